Imports SBPIDAL

''' <summary>
''' Base of the maintenance classes. UpdateData sends deleted rows first, then added, then
''' modified ones, each through the subclass's Run*Data, and accepts the changes when all
''' succeed. Failures are kept for GetMessage instead of being thrown.
''' </summary>
Public MustInherit Class DALBase
    Inherits DataObject
    Implements IDAL

    Private mErrMsg As String = ""
    Private mErrNo As Integer = 0

    Public MustOverride Function CreateDataSet() As DataSet
    Protected MustOverride Function RunAddData(ByRef inDS As DataSet) As Boolean
    Protected MustOverride Function RunDeleteData(ByRef inDS As DataSet) As Boolean
    Protected MustOverride Function RunModifyData(ByRef inDS As DataSet) As Boolean
    Protected MustOverride Function UpdateDataSet(ByRef inDS As DataSet) As Boolean

    Public Function UpdateData(ByRef ds As DataSet) As Boolean Implements IDAL.UpdateData
        SetErrorMsg("", 0)
        If ds Is Nothing OrElse Not ds.HasChanges Then Return True
        Dim blnResult As Boolean = True
        Try
            If ds.HasChanges(DataRowState.Deleted) Then blnResult = RunDeleteData(ds)
            If blnResult AndAlso ds.HasChanges(DataRowState.Added) Then blnResult = RunAddData(ds)
            If blnResult AndAlso ds.HasChanges(DataRowState.Modified) Then blnResult = RunModifyData(ds)
            If blnResult Then ds.AcceptChanges()
        Catch sqlEx As SqlClient.SqlException
            SetErrorMsg(sqlEx.Message, sqlEx.Number)
            blnResult = False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            blnResult = False
        End Try
        If Not blnResult AndAlso mErrMsg = "" Then SetErrorMsg("資料更新失敗!!")
        Return blnResult
    End Function

    ''' <summary>
    ''' The last failure, translated by ErrorCatch when it came with an SQL error number.
    ''' flag True clears it after reading.
    ''' </summary>
    Public Function GetMessage(ByVal flag As Boolean) As String Implements IDAL.GetMessage
        Dim strMsg As String = mErrMsg
        If mErrNo <> 0 Then strMsg = New ErrorCatch().ShowErrorMsgBox(mErrNo, mErrMsg)
        If flag Then SetErrorMsg("", 0)
        Return strMsg
    End Function

    Protected Sub SetErrorMsg(ByVal msg As String)
        SetErrorMsg(msg, 0)
    End Sub

    Protected Sub SetErrorMsg(ByVal msg As String, ByVal errNo As Integer)
        mErrMsg = msg
        mErrNo = errNo
    End Sub

    ''' <summary>A relation (with its constraints) on the same column of both tables.</summary>
    Protected Function CreateDataRelation(ByVal parent As DataTable, ByVal child As DataTable, ByVal columnName As String, ByVal relationName As String) As DataRelation
        Return New DataRelation(relationName, parent.Columns(columnName), child.Columns(columnName))
    End Function
End Class
