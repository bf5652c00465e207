' Sends one parameter name and value to the sp_ParamUpdate stored procedure and reports the
' outcome as a message string.
Imports SBPDAL
Imports System.Data.SqlClient
Public Class MidaToObj
    Inherits DataObject
    Private objGetData As New GetData
    Public Function UpdateSingleParameter(ByVal xParName As String, ByVal xParValue As String) As String
        Dim sqlCmd As SqlCommand
        Dim ErrMsg As String = ""
        Dim sqlCon As New SqlConnection(ConnectionString)
        sqlCmd = New SqlCommand("sp_ParamUpdate", sqlCon)

        sqlCon.Open()
        With sqlCmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("@ParName", SqlDbType.VarChar, 20).Value = xParName
            .Parameters.Add("@ParValue", SqlDbType.VarChar, 200).Value = xParValue
            Try
                ' One or more affected rows gives the success message and zero gives the failure
                ' one; an execution error returns the exception text, but the Open above runs
                ' outside this Try.
                ErrMsg = CStr(IIf(.ExecuteNonQuery >= 1, "更新成功!!", "更新失敗!!"))
            Catch exc As Exception
                ErrMsg = exc.Message
            End Try
        End With
        sqlCon.Close()
        Return ErrMsg
    End Function
End Class
