Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports NUnit.Framework

<TestFixture>
Public Class InstallDataBaseTests

    ' The installer's OK button as a user presses it after a successful connection test: the script
    ' goes into a new database and the main program's config gets ConnectSQLString.
    <Test>
    Public Sub OkCreatesDatabaseWithStartRowsAndWritesConnectionString()
        ' The time to the millisecond makes both the database and folder names new on each run.
        Dim db As String = "DorneVexSetup" & DateTime.Now.ToString("HHmmssfff")
        ' The trailing separator matters because the config path is built by joining the folder
        ' and file name as strings.
        Dim folder As String = Path.Combine(Path.GetTempPath(), db) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        ' What the form's Load reads from the script file beside the exe.
        InstallDataBase.sqlScript.sqlString = File.ReadAllText(Path.Combine(TestContext.CurrentContext.TestDirectory, "DorneVex.sql"))

        Dim form As New InstallDataBase.fmSetupDataBase2()
        ' The settings the form reads from InstallDataBase.exe.config.
        SetMember(form, "DATABASE", db)
        ' SetMember writes the form's private setting fields and the Text of its boxes, matching
        ' what the form would hold after its Load.
        SetMember(form, "sourceData_Type", "script")
        SetMember(form, "sourceData_FILE", db & ".sql")
        SetMember(form, "CONFIG_TAG", "ConnectSQLString")
        SetMember(form, "config_OutputFile", "jalroNex.DorneVex.exe.config")
        form.strTargetdir = folder
        SetMember(form, "txtServer", "(local)")
        SetMember(form, "txtUser", "sa")
        SetMember(form, "txtPwd", "sa")
        SetMember(form, "txtDataBase", db)
        ' butTest_Click would show its modal message; its SQLHelper call is made directly.
        Dim helper As New InstallDataBase.SQLHelper
        helper.AuthMode = "2" : helper.LoginUser = "sa" : helper.Password = "sa" : helper.Server = "(local)"
        Assert.IsTrue(helper.TestConnection(db), "connection test")
        ' The handler is called with the form as sender, as a button click would pass it.
        Invoke(form, "butOK_Click")

        Dim doc As New XmlDocument
        doc.Load(folder & "jalroNex.DorneVex.exe.config")
        Dim connStr As String = doc.SelectSingleNode("/configuration/appSettings/add[@key='ConnectSQLString']/@value").Value
        ' The written value is built from the server, database, user and password fields set
        ' above.
        Assert.AreEqual("Server=(local);Database=" & db & ";uid=sa;pwd=sa", connStr)
        Using cn As New SqlConnection(connStr)
            cn.Open()
            ' The script's start rows: one admin user, 60 authority rows marked Running, one
            ' CompanyData row and no customers.
            Assert.AreEqual(1, Scalar(cn, "SELECT COUNT(*) FROM Users WHERE UserID = 'admin' AND PasswordCode = 'admin' AND IsAdmin = 1"))
            Assert.AreEqual(60, Scalar(cn, "SELECT COUNT(*) FROM UserAuthority WHERE UserID = 'admin' AND Running = 1"))
            Assert.AreEqual(1, Scalar(cn, "SELECT COUNT(*) FROM CompanyData"))
            Assert.AreEqual(0, Scalar(cn, "SELECT COUNT(*) FROM Customer"))
            ' The new database must also hold the sp_ParamUpdate procedure, and a call to it must
            ' change SysParameter.
            Dim cmd As New SqlCommand("sp_ParamUpdate", cn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@ParName", SqlDbType.VarChar, 20).Value = "comCostType"
            cmd.Parameters.Add("@ParValue", SqlDbType.VarChar, 200).Value = "1"
            Assert.GreaterOrEqual(cmd.ExecuteNonQuery(), 1)
            Assert.AreEqual("1", Scalar(cn, "SELECT ParValue FROM SysParameter WHERE ParName = 'comCostType'"))
        End Using
        ' Pooled connections to the new database would block the DROP, so the pools are cleared
        ' first.
        SqlConnection.ClearAllPools()
        ' The drop is issued from master, because a connection to the database itself would keep
        ' it in use.
        Using cn As New SqlConnection(helper.GetConnectionString("master"))
            cn.Open()
            Scalar(cn, "DROP DATABASE [" & db & "]")
        End Using
        Directory.Delete(folder, True)
    End Sub

    Private Shared Function Scalar(ByVal cn As SqlConnection, ByVal sql As String) As Object
        Return New SqlCommand(sql, cn).ExecuteScalar()
    End Function

    ' Designer controls are Friend WithEvents properties; the settings are private fields.
    Private Shared Function GetMember(ByVal o As Object, ByVal name As String) As Object
        ' Designer controls are looked up as properties first; any other name falls back to a
        ' field.
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p As PropertyInfo = o.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(o, Nothing)
        ' A name that is neither property nor field leaves GetField returning Nothing, so the call
        ' fails there.
        Return o.GetType().GetField(name, flags).GetValue(o)
    End Function

    Private Shared Sub SetMember(ByVal o As Object, ByVal name As String, ByVal value As String)
        Dim control As Object = GetMember(o, name)
        ' Controls get their Text set; any other name must be a private instance field, which
        ' receives the string directly.
        If TypeOf control Is Control Then
            CType(control, Control).Text = value
        Else
            o.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(o, value)
        End If
    End Sub

    Private Shared Sub Invoke(ByVal o As Object, ByVal handler As String)
        ' Event handlers take a sender and EventArgs, so both are passed, with the form as sender.
        o.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(o, New Object() {o, EventArgs.Empty})
    End Sub

End Class
