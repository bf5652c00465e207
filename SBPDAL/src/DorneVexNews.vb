Imports System.Data.SqlClient

''' <summary>
''' The product news shown by frmProductNews: rows of DorneVexNews not yet closed, oldest first.
''' Closing a message (or all) keeps the row but hides it.
''' </summary>
Public Class DorneVexNews
    Inherits DataObject
    Private mOriginalNewsID As Integer

    Public Property Original_News_ID() As Integer
        Get
            Return mOriginalNewsID
        End Get
        Set(ByVal Value As Integer)
            mOriginalNewsID = Value
        End Set
    End Property

    Public Function CreateDataset() As DataSet
        Dim ds As New dsDorneVexNews
        Dim sda As New SqlDataAdapter("SELECT News_ID, CONVERT(varchar, News_Date, 111) AS News_Date, News_Description, News_LinkUrl, News_LinkType FROM DorneVexNews WHERE News_Closed = 0 ORDER BY News_Date, News_ID", ConnectionString)
        sda.Fill(ds, "DorneVexNews")
        Return ds
    End Function

    ''' <summary>Closes the message Original_News_ID; True when it was open.</summary>
    Public Function UpdateNews_Closed() As Boolean
        Return RunUpdate("UPDATE DorneVexNews SET News_Closed = 1 WHERE News_ID = @News_ID AND News_Closed = 0") = 1
    End Function

    ''' <summary>Closes every message.</summary>
    Public Function DeleteAll() As Boolean
        Return RunUpdate("UPDATE DorneVexNews SET News_Closed = 1 WHERE News_Closed = 0") >= 0
    End Function

    Private Function RunUpdate(ByVal sql As String) As Integer
        Dim sqlCon As New SqlConnection(ConnectionString)
        Dim sqlCmd As New SqlCommand(sql, sqlCon)
        sqlCmd.Parameters.Add("@News_ID", SqlDbType.Int).Value = mOriginalNewsID
        Try
            sqlCon.Open()
            Return sqlCmd.ExecuteNonQuery()
        Catch ex As SqlException
            Return -1
        Finally
            sqlCon.Close()
        End Try
    End Function
End Class
