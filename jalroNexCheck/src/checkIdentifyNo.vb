''' <summary>
''' 身分證字號 (Taiwan national ID / resident certificate number) check digit: a letter and nine
''' digits, the second character 1 or 2 (8 or 9 on resident certificates). The letter becomes two
''' digits (A=10 ... with I=34, O=35, W=32, X=30, Y=31, Z=33); the eleven digits weighted
''' 1,9,8,7,6,5,4,3,2,1,1 must sum to a multiple of 10.
''' </summary>
Public Class checkIdentifyNo

    Private Const Letters As String = "ABCDEFGHJKLMNPQRSTUVXYWZIO"

    Public Function IdentifyCheck(ByVal ID As String) As Boolean
        Dim i As Integer
        If ID Is Nothing Then Return False
        ID = ID.Trim.ToUpper
        If ID.Length <> 10 Then Return False
        Dim code As Integer = Letters.IndexOf(ID.Chars(0)) + 10
        If code < 10 Then Return False
        If "1289".IndexOf(ID.Chars(1)) < 0 Then Return False
        Dim sum As Integer = code \ 10 + (code Mod 10) * 9
        For i = 1 To 9
            If ID.Chars(i) < "0"c OrElse ID.Chars(i) > "9"c Then Return False
            sum += (AscW(ID.Chars(i)) - 48) * IIf(i = 9, 1, 9 - i)
        Next
        Return sum Mod 10 = 0
    End Function

End Class
