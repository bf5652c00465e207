Imports System.Data.SqlClient

''' <summary>
''' Shared helper functions. frmAR280Dlg imports this module; the document classes use SetLimitDate.
''' </summary>
Public Module PubFunction

    ''' <summary>
    ''' LimitDate (付款期限 / 收款期限) of the master rows to write: their date + the PayDays of their
    ''' customer or supplier (partyTable, keyed by partyTable & "ID").
    ''' </summary>
    Friend Sub SetLimitDate(ByVal connectionString As String, ByVal rows As DataRow(), ByVal dateColumn As String, ByVal partyTable As String)
        Using cnn As New SqlConnection(connectionString)
            cnn.Open()
            For Each dr As DataRow In rows
                Dim cmd As New SqlCommand("SELECT ISNULL(MAX(PayDays), 0) FROM " & partyTable & " WHERE " & partyTable & "ID = @ID", cnn)
                cmd.Parameters.Add("@ID", SqlDbType.VarChar, 8).Value = dr(partyTable & "ID")
                If IsDate(dr(dateColumn)) Then dr("LimitDate") = Format(CDate(dr(dateColumn)).AddDays(CDbl(cmd.ExecuteScalar)), "yyyy/MM/dd")
            Next
        End Using
    End Sub

End Module
