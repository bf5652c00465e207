Imports System.Data.SqlClient

''' <summary>
''' Product registration (frmSY150) and the demo limit (WINBase.SingleFormBase.ControlDataCount).
''' The company name and the stored code are read from CompanyData when the object is made. The
''' algorithm that decides a registration code is not part of this program, so no code is
''' accepted: UpdateRegisterData refuses each one and CheckRegisterCode is always False, which
''' keeps the demo limit on DataCount in force.
''' </summary>
Public Class SY150
    Inherits DataObject
    Private Const InvalidCode As String = "授權碼無效!!"
    Private mCompanyName As String = ""
    Private mRegisterCode As String = ""

    Public Sub New()
        Dim sqlCon As New SqlConnection(ConnectionString)
        Dim sqlCmd As New SqlCommand("SELECT CompanyName, RegisterCode FROM CompanyData", sqlCon)
        Try
            sqlCon.Open()
            Dim dr As SqlDataReader = sqlCmd.ExecuteReader()
            If dr.Read() Then
                mCompanyName = dr("CompanyName").ToString
                mRegisterCode = dr("RegisterCode").ToString
            End If
            dr.Close()
        Catch ex As Exception
            ' No database yet: the form shows empty fields, and the code stays unregistered.
        Finally
            sqlCon.Close()
        End Try
    End Sub

    Public Property CompanyName() As String
        Get
            Return mCompanyName
        End Get
        Set(ByVal Value As String)
            mCompanyName = Value
        End Set
    End Property

    Public Property RegisterCode() As String
        Get
            Return mRegisterCode
        End Get
        Set(ByVal Value As String)
            mRegisterCode = Value
        End Set
    End Property

    ''' <summary>Would register CompanyName with RegisterCode; every code is refused and nothing is stored.</summary>
    Public Function UpdateRegisterData() As String
        Return InvalidCode
    End Function

    ''' <summary>Stores the company name with an empty registration code.</summary>
    Public Function UpdateRegisterData2() As String
        Dim sqlCon As New SqlConnection(ConnectionString)
        Dim sqlCmd As New SqlCommand("UPDATE CompanyData SET CompanyName = @CompanyName, RegisterCode = @RegisterCode", sqlCon)
        sqlCmd.Parameters.Add("@CompanyName", SqlDbType.NVarChar, 100).Value = mCompanyName
        sqlCmd.Parameters.Add("@RegisterCode", SqlDbType.VarChar, 20).Value = ""
        Try
            sqlCon.Open()
            If sqlCmd.ExecuteNonQuery() < 1 Then Return "更新失敗!!"
            mRegisterCode = ""
            Return "更新成功!!"
        Catch ex As Exception
            Return ex.Message
        Finally
            sqlCon.Close()
        End Try
    End Function

    Public ReadOnly Property CheckRegisterCode() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The documents the demo limit counts: purchases and adjustment slips, deliveries, receipts,
    ''' payments, stocktakes and quotations (the forms that call ControlDataCount).
    ''' </summary>
    Public ReadOnly Property DataCount() As Integer
        Get
            Dim sqlCon As New SqlConnection(ConnectionString)
            Dim sqlCmd As New SqlCommand("SELECT (SELECT COUNT(*) FROM PurchaseMaster) + (SELECT COUNT(*) FROM DeliveryMaster) + (SELECT COUNT(*) FROM AccountReceivableMaster) + (SELECT COUNT(*) FROM AccountPayableMaster) + (SELECT COUNT(*) FROM AdjustMaster) + (SELECT COUNT(*) FROM QuotationMaster)", sqlCon)
            Try
                sqlCon.Open()
                Return CInt(sqlCmd.ExecuteScalar())
            Finally
                sqlCon.Close()
            End Try
        End Get
    End Property
End Class
