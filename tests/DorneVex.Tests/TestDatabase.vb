Imports System.Data.SqlClient
Imports System.IO
Imports NUnit.Framework

''' <summary>
''' Before any test, a fresh database, the one the test config's ConnectSQLString names, is made
''' on the SQL Server stand-in from the installer's script, through the installer's own SQLHelper,
''' as the installer's OK button does; the tests then run in the program's folder.
''' </summary>
<SetUpFixture>
Public Class TestDatabase

    Private ReadOnly Name As String = New SqlConnectionStringBuilder(Configuration.ConfigurationManager.AppSettings("ConnectSQLString")).InitialCatalog

    <OneTimeSetUp>
    Public Sub CreateDatabase()
        Dim helper As New InstallDataBase.SQLHelper
        helper.AuthMode = "2" : helper.LoginUser = "sa" : helper.Password = "sa" : helper.Server = New SqlConnectionStringBuilder(Configuration.ConfigurationManager.AppSettings("ConnectSQLString")).DataSource
        Using cn As New SqlConnection(helper.GetConnectionString("master"))
            cn.Open()
            Try
                Call New SqlCommand("DROP DATABASE " & Name, cn).ExecuteNonQuery()
            Catch ex As SqlException
                ' not there yet
            End Try
        End Using
        InstallDataBase.sqlScript.sqlString = File.ReadAllText(Path.Combine(TestContext.CurrentContext.TestDirectory, "DorneVex.sql"))
        Assert.IsTrue(helper.AppendData(Name, "DorneVex.sql"), "the database script runs")
        ' The program runs in its own folder, where the shells find their Resources folder.
        Environment.CurrentDirectory = Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "jalroNexDorneVex")
    End Sub

End Class
