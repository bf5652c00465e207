''' <summary>
''' 統一編號 (Taiwan unified business number) check digit: 8 digits weighted 1-2-1-2-1-2-4-1,
''' the digits of each product summed. Valid when the sum is divisible by 5 (the rule since 2023,
''' which still accepts every number valid under the older divisible-by-10 rule); when the 7th
''' digit is 7 its product 28 may count as 1 or 0, so sum + 1 is tried too.
''' </summary>
Public Class checkUnifyNo

    Public Function UnifyNoCheck(ByVal No As String) As Boolean
        Dim weights() As Integer = {1, 2, 1, 2, 1, 2, 4, 1}
        Dim sum As Integer = 0
        Dim i As Integer
        If No Is Nothing Then Return False
        No = No.Trim
        If No.Length <> 8 Then Return False
        For i = 0 To 7
            If Not Char.IsDigit(No.Chars(i)) OrElse AscW(No.Chars(i)) > 127 Then Return False
            Dim p As Integer = (AscW(No.Chars(i)) - 48) * weights(i)
            sum += p \ 10 + p Mod 10
        Next
        If sum Mod 5 = 0 Then Return True
        Return No.Chars(6) = "7"c AndAlso (sum + 1) Mod 5 = 0
    End Function

End Class
