' Lists a supplier's purchases whose AccountPayable and Paid amounts differ, ordered by date and
' then ID, as a single PurchaseMaster table.
Imports SBPDAL
Imports System.Text
Imports System.Data.SqlClient

Public Class SelectPurchaseID
    Inherits DataObject
    Private strSupplierID As String = ""

    Public WriteOnly Property SupplierID() As String
        Set(ByVal Value As String)
            strSupplierID = Value
        End Set
    End Property

    Public Function CreateDataSet() As DataSet
        Dim dts As New DataSet, sb As New StringBuilder

        sb.Remove(0, sb.Length)
        sb.Append("SELECT PurchaseID , PurchaseDate, PurchaseProperty, AccountPayable , Paid , LimitDate ")
        sb.Append("FROM PurchaseMaster ")
        sb.Append("WHERE SupplierID = @SupplierID ")
        ' Only purchases whose paid amount differs from the amount payable are returned; an unset
        ' SupplierID stays "", which matches only a supplier with an empty ID.
        sb.Append("AND (AccountPayable <> Paid) ")
        sb.Append("Order by PurchaseDate,PurchaseID ")

        ' Contain PurchaseMaster SELECT string
        Dim sdaMaster As SqlDataAdapter = New SqlDataAdapter(sb.ToString, ConnectionString)
        ' SourceColumn plays no part in Fill; the value assigned on the next line is what gets
        ' sent.
        sdaMaster.SelectCommand.Parameters.Add("@SupplierID", SqlDbType.VarChar, 8, "SupplierID")
        sdaMaster.SelectCommand.Parameters("@SupplierID").Value = strSupplierID

        sdaMaster.Fill(dts, "PurchaseMaster")
        Return dts
    End Function
End Class
