Imports System.Data.SqlClient

' frmTestConnection reaches SQLHelper through Imports WINBase.BaseClass.
Namespace BaseClass

    ''' <summary>
    ''' Builds and tests the connection string of one database in the format DBBase.LoadEvent
    ''' reads back: Server, Database, then Integrated Security=SSPI or uid and pwd.
    ''' </summary>
    Public Class SQLHelper
        ''' <summary>"1" = Windows login, "2" = SQL Server login.</summary>
        Public AuthMode As String = "2"
        Public LoginUser As String = ""
        Public Password As String = ""
        Public Server As String = ""

        Public Function GetConnectionString(ByVal dbName As String) As String
            If AuthMode = "1" Then
                Return "Server=" & Server & ";Database=" & dbName & ";Integrated Security=SSPI"
            End If
            Return "Server=" & Server & ";Database=" & dbName & ";uid=" & LoginUser & ";pwd=" & Password
        End Function

        ''' <summary>True when the database opens with these settings; False on any failure.</summary>
        Public Function TestConnection(ByVal dbName As String) As Boolean
            Try
                Using cn As New SqlConnection(GetConnectionString(dbName))
                    cn.Open()
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class

End Namespace
