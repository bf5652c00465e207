Imports System.Data.SqlClient

''' <summary>
''' Shared helper functions. frmAR280Dlg imports this module; the document classes use SetLimitDate,
''' the payment and receipt classes ChangedParties and UpdatePartyBalances.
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

    ''' <summary>
    ''' The customers or suppliers (partyTable & "ID") of the rows of table, a deleted row by its
    ''' original value, taken before a write removes deleted rows.
    ''' </summary>
    Friend Function ChangedParties(ByVal table As DataTable, ByVal partyTable As String) As ArrayList
        Dim al As New ArrayList, v As Object
        For Each dr As DataRow In table.Rows
            v = dr(partyTable & "ID", If(dr.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Current))
            If Not IsDBNull(v) AndAlso Not al.Contains(v) Then al.Add(v)
        Next
        Return al
    End Function

    ''' <summary>Runs the balance procedure (sp_APBalance, sp_ARBalance) for each customer or supplier of ids.</summary>
    Friend Sub UpdatePartyBalances(ByVal connectionString As String, ByVal procedure As String, ByVal partyTable As String, ByVal ids As ArrayList)
        Using cn As New SqlConnection(connectionString)
            cn.Open()
            For Each id As String In ids
                Dim cmd As New SqlCommand(procedure, cn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@" & partyTable & "ID", SqlDbType.VarChar, 8).Value = id
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

End Module
