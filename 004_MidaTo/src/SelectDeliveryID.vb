' Lists a customer's deliveries whose receivable amount still differs from the amount received,
' for the CustomerID set beforehand, in a DataSet table named DeliveryMaster.
Imports System.Text
Imports System.Data.SqlClient

Imports SBPDAL.DataObject

Public Class SelectDeliveryID
  Inherits SBPDAL.DataObject

  Private strCustomerID As String = ""

  Public WriteOnly Property CustomerID() As String
    Set(ByVal Value As String)
      strCustomerID = Value
    End Set
  End Property

  Public Function CreateDataSet() As DataSet
    Dim strSQL As StringBuilder = New StringBuilder
    Dim dsDelivery As DataSet = New DataSet

    With strSQL
      .Append("SELECT DeliveryID , DeliveryDate, DeliveryProperty, AccountReceivable , Received , LimitDate ")
      .Append("FROM DeliveryMaster ")
      .Append("WHERE CustomerID = @CustomerID ")
      ' Deliveries are included only while AccountReceivable and Received differ; fully received
      ' deliveries are left out.
      .Append("AND AccountReceivable <> Received")
    End With

    Dim sda As SqlDataAdapter = New SqlDataAdapter(strSQL.ToString, ConnectionString)

    With sda.SelectCommand
      .Parameters.Add("@CustomerID", SqlDbType.VarChar, 8, "CustomerID")
      ' An unset CustomerID stays empty, so the query matches only deliveries stored with an empty
      ' customer ID.
      .Parameters("@CustomerID").Value = strCustomerID
    End With

    sda.Fill(dsDelivery, "DeliveryMaster")
    Return dsDelivery

  End Function

End Class
