Imports System.Configuration

''' <summary>
''' Base of every data class: holds the application's connection string, read from the
''' config key ConnectSQLString before any subclass field initialiser runs.
''' </summary>
Public Class DataObject
    Private mConnectionString As String

    Public Sub New()
        mConnectionString = ConfigurationManager.AppSettings("ConnectSQLString")
        If mConnectionString Is Nothing Then mConnectionString = ""
    End Sub

    Public ReadOnly Property ConnectionString() As String
        Get
            Return mConnectionString
        End Get
    End Property

    ''' <summary>
    ''' The Server (or Data Source) part of the connection string, "" when it has none.
    ''' "(local)" and "." name the machine the program runs on.
    ''' </summary>
    Public Function ServerName() As String
        For Each strPart As String In mConnectionString.Split(";"c)
            Dim i As Integer = strPart.IndexOf("="c)
            If i > 0 Then
                Dim strKey As String = strPart.Substring(0, i).Trim.ToLower
                If strKey = "server" OrElse strKey = "data source" Then
                    Return strPart.Substring(i + 1).Trim
                End If
            End If
        Next
        Return ""
    End Function
End Class
