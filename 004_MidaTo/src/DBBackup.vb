Imports System.Data.SqlClient

' DBBase reaches the class through Imports MidaTo.DBBackup, so it sits in a namespace of that name.
Namespace DBBackup

    ''' <summary>
    ''' Backs up and restores a whole database with SQL Server's BACKUP DATABASE / RESTORE
    ''' DATABASE, working from master on the server set by Server, AuthMode, LoginUser and Password.
    ''' </summary>
    Public Class DBBackup
        Private mIntAuthMode As Integer = 2
        Private mStrLoginUser As String = ""
        Private mStrPassword As String = ""
        Private mStrServer As String = ""
        Private mStrErrorMsg As String = ""

        ''' <summary>1 = Windows login, 2 = SQL Server login.</summary>
        Public WriteOnly Property AuthMode() As Integer
            Set(ByVal Value As Integer)
                mIntAuthMode = Value
            End Set
        End Property

        Public WriteOnly Property LoginUser() As String
            Set(ByVal Value As String)
                mStrLoginUser = Value
            End Set
        End Property

        Public WriteOnly Property Password() As String
            Set(ByVal Value As String)
                mStrPassword = Value
            End Set
        End Property

        Public WriteOnly Property Server() As String
            Set(ByVal Value As String)
                mStrServer = Value
            End Set
        End Property

        ''' <summary>The server's message for the last failed restore.</summary>
        Public ReadOnly Property ErrorMsg() As String
            Get
                Return mStrErrorMsg
            End Get
        End Property

        Private Function MasterConnectionString() As String
            If mIntAuthMode = 1 Then
                Return "Server=" & mStrServer & ";Database=master;Integrated Security=SSPI"
            End If
            Return "Server=" & mStrServer & ";Database=master;uid=" & mStrLoginUser & ";pwd=" & mStrPassword
        End Function

        ''' <summary>True when master opens; a failed login throws its SqlException.</summary>
        Public Function TestConnection() As Boolean
            Using cn As New SqlConnection(MasterConnectionString())
                cn.Open()
            End Using
            Return True
        End Function

        ''' <summary>Writes the whole database to FileName, replacing any earlier backup there.</summary>
        Public Function BackupDataBase(ByVal DataBaseName As String, ByVal FileName As String, ByVal UsePassword As Boolean, ByVal DBPassword As String) As Boolean
            RunBackupCommand("BACKUP DATABASE [" & DataBaseName.Replace("]", "]]") & "] TO DISK = @File WITH INIT", FileName, UsePassword, DBPassword)
            Return True
        End Function

        ''' <summary>
        ''' 1 = restored; -1 = the backup's password was wrong or missing; -2 = any other failure,
        ''' with the server's message in ErrorMsg. This program's pooled connections are closed
        ''' first so that the database can be replaced.
        ''' </summary>
        Public Function RestoreDataBase(ByVal DataBaseName As String, ByVal FileName As String, ByVal UsePassword As Boolean, ByVal DBPassword As String) As Integer
            mStrErrorMsg = ""
            SqlConnection.ClearAllPools()
            Try
                RunBackupCommand("RESTORE DATABASE [" & DataBaseName.Replace("]", "]]") & "] FROM DISK = @File WITH REPLACE", FileName, UsePassword, DBPassword)
                Return 1
            Catch ex As SqlException
                For Each err As SqlError In ex.Errors
                    ' 3279: access denied due to a password failure.
                    If err.Number = 3279 Then Return -1
                Next
                mStrErrorMsg = ex.Message
                Return -2
            End Try
        End Function

        ''' <summary>True when the application's own connection string opens after a restore.</summary>
        Public Function TestDBConnection() As Boolean
            Try
                Using cn As New SqlConnection(New SBPDAL.DataObject().ConnectionString)
                    cn.Open()
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Sub RunBackupCommand(ByVal sql As String, ByVal FileName As String, ByVal UsePassword As Boolean, ByVal DBPassword As String)
            Using cn As New SqlConnection(MasterConnectionString())
                Dim cmd As New SqlCommand(sql & If(UsePassword, ", PASSWORD = @Password", ""), cn)
                cmd.CommandTimeout = 0
                cmd.Parameters.Add("@File", SqlDbType.NVarChar, 260).Value = FileName
                If UsePassword Then cmd.Parameters.Add("@Password", SqlDbType.NVarChar, 128).Value = DBPassword
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Namespace
