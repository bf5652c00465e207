Imports System.Data.SqlClient

''' <summary>
''' Password change of one user (frmSY140, the signed-in user). The old password is compared
''' exactly (case-sensitive) in code; a user without a password has "".
''' </summary>
Public Class SY140
    Inherits DataObject
    Public UserID As String = ""
    Public OldPassword As String = ""
    Public NewPassword As String = ""

    ''' <summary>True when UserID exists and OldPassword is its password.</summary>
    Public Function CheckUserPassword() As Boolean
        Dim sqlCon As New SqlConnection(ConnectionString)
        Dim sqlCmd As New SqlCommand("SELECT PasswordCode FROM Users WHERE UserID = @UserID", sqlCon)
        sqlCmd.Parameters.Add("@UserID", SqlDbType.VarChar, 10).Value = UserID
        Try
            sqlCon.Open()
            Dim objPassword As Object = sqlCmd.ExecuteScalar()
            If objPassword Is Nothing Then Return False
            Return String.Equals(objPassword.ToString.Trim, OldPassword)
        Finally
            sqlCon.Close()
        End Try
    End Function

    ''' <summary>Stores NewPassword, only when OldPassword is right; True when one row changed.</summary>
    Public Function UpdatePassword() As Boolean
        If Not CheckUserPassword() Then Return False
        Dim sqlCon As New SqlConnection(ConnectionString)
        Dim sqlCmd As New SqlCommand("UPDATE Users SET PasswordCode = @NewPassword WHERE UserID = @UserID", sqlCon)
        sqlCmd.Parameters.Add("@NewPassword", SqlDbType.VarChar, 10).Value = NewPassword
        sqlCmd.Parameters.Add("@UserID", SqlDbType.VarChar, 10).Value = UserID
        Try
            sqlCon.Open()
            Return sqlCmd.ExecuteNonQuery() = 1
        Finally
            sqlCon.Close()
        End Try
    End Function
End Class
