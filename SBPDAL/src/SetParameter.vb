Imports System.Data.SqlClient

''' <summary>
''' The company data (table CompanyData, one row) and the parameter store (table SysParameter,
''' written through sp_ParamUpdate).
''' </summary>
Public Class SetParameter
    Inherits DataObject

    Private Const HyperWebKey As String = "HyperWebString"
    ''' <summary>
    ''' Nothing marks "not loaded"; after the first read it holds the stored text or "", so the
    ''' store is read once unless the setter puts Nothing back.
    ''' </summary>
    Private mHyperWebString As String = Nothing
    ''' <summary>
    ''' Nothing likewise means not loaded; the value then comes from CompanyData's UseHyperWeb
    ''' column.
    ''' </summary>
    Private mUseHyperWeb As Object = Nothing
    ''' <summary>
    ''' These ten fields feed UpdateSetParameter; a field left Nothing is written as "".
    ''' </summary>
    Public UnifyNo, AttribName, Address, TaxNo, Tel, Fax, IndustryID, Boss, Email, Site As String

    ''' <summary>The stored value of a parameter, "" when it is not set.</summary>
    Public Function GetCompanyData(ByVal ParName As String) As String
        Dim cnn As New SqlConnection(ConnectionString)
        ' The value comes from SysParameter, not from CompanyData.
        Dim cmd As New SqlCommand("SELECT ParValue FROM SysParameter WHERE ParName = @ParName", cnn)
        cmd.Parameters.Add("@ParName", SqlDbType.VarChar, 20).Value = ParName
        Try
            cnn.Open()
            Dim objResult As Object = cmd.ExecuteScalar()
            ' No row gives Nothing and a NULL value gives DBNull; both become "".
            If objResult Is Nothing OrElse IsDBNull(objResult) Then Return ""
            Return CStr(objResult)
        Finally
            cnn.Close()
        End Try
    End Function

    ''' <summary>Stores a parameter; returns "更新成功!!", "更新失敗!!" or the error text.</summary>
    Public Function UpdateSingleParameter(ByVal ParName As String, ByVal ParValue As String) As String
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As New SqlCommand("sp_ParamUpdate", cnn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@ParName", SqlDbType.VarChar, 20).Value = ParName
        cmd.Parameters.Add("@ParValue", SqlDbType.VarChar, 200).Value = ParValue
        Try
            cnn.Open()
            ' Success means the stored procedure reported at least one affected row.
            Return CStr(IIf(cmd.ExecuteNonQuery >= 1, "更新成功!!", "更新失敗!!"))
        Catch ex As Exception
            Return ex.Message
        Finally
            cnn.Close()
        End Try
    End Function

    ''' <summary>Stores HyperWebString.</summary>
    Public Function UpdateSingleParameter() As String
        ' Writes the current HyperWebString; if it was never set, the getter loads the stored
        ' value first and the same value is written back.
        Return UpdateSingleParameter(HyperWebKey, HyperWebString)
    End Function

    ''' <summary>The connection string of the HyperWeb database; "" when none is stored.</summary>
    Public Property HyperWebString() As String
        Get
            If mHyperWebString Is Nothing Then mHyperWebString = GetCompanyData(HyperWebKey)
            Return mHyperWebString
        End Get
        Set(ByVal Value As String)
            mHyperWebString = Value
        End Set
    End Property

    Public Property UseHyperWeb() As Object
        Get
            If mUseHyperWeb Is Nothing Then
                ' Reads the first CompanyData row; an empty table makes Rows(0) throw.
                Dim dr As DataRow = CreateDataset().Tables("CompanyData").Rows(0)
                ' A NULL column becomes 0, which CBool turns into False when saving.
                mUseHyperWeb = IIf(IsDBNull(dr("UseHyperWeb")), 0, dr("UseHyperWeb"))
            End If
            Return mUseHyperWeb
        End Get
        Set(ByVal Value As Object)
            mUseHyperWeb = Value
        End Set
    End Property

    Public Function CreateDataset() As DataSet
        Dim ds As New DataSet
        Dim sda As New SqlDataAdapter("SELECT * FROM CompanyData", ConnectionString)
        sda.Fill(ds, "CompanyData")
        Return ds
    End Function

    ''' <summary>Saves the company fields set above (not CompanyName).</summary>
    Public Function UpdateSetParameter() As String
        Dim cnn As New SqlConnection(ConnectionString)
        ' The UPDATE has no WHERE, so it changes every CompanyData row.
        Dim cmd As New SqlCommand("UPDATE CompanyData SET UnifyNo = @UnifyNo, AttribName = @AttribName, Address = @Address, TaxNo = @TaxNo, Tel = @Tel, Fax = @Fax, IndustryID = @IndustryID, Boss = @Boss, Email = @Email, Site = @Site, UseHyperWeb = @UseHyperWeb", cnn)
        ' strValues and strNames must stay in the same order, since parameter i takes name i and
        ' value i.
        Dim strValues() As String = {UnifyNo, AttribName, Address, TaxNo, Tel, Fax, IndustryID, Boss, Email, Site}
        Dim strNames() As String = {"UnifyNo", "AttribName", "Address", "TaxNo", "Tel", "Fax", "IndustryID", "Boss", "Email", "Site"}
        For i As Integer = 0 To strNames.Length - 1
            cmd.Parameters.Add("@" & strNames(i), SqlDbType.NVarChar, 100).Value = IIf(strValues(i) Is Nothing, "", strValues(i))
        Next
        ' Reading UseHyperWeb here loads it from CompanyData if it was never set, so an untouched
        ' flag is saved unchanged.
        cmd.Parameters.Add("@UseHyperWeb", SqlDbType.Bit).Value = CBool(UseHyperWeb)
        Try
            cnn.Open()
            ' Success when at least one row was updated; errors come back as their message text
            ' instead of throwing.
            Return CStr(IIf(cmd.ExecuteNonQuery >= 1, "更新成功!!", "更新失敗!!"))
        Catch ex As Exception
            Return ex.Message
        Finally
            cnn.Close()
        End Try
    End Function
End Class
