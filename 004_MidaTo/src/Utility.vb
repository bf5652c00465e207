' Shared helpers for codes and formatted values: a connection string read from app settings, a
' code incrementer, date-to-text converters, zero-padding and decimal rounding. The methods are
' independent, and none keeps state between calls.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports SBPDAL

Public Class Utility

   Public Shared ReadOnly Property DefaultConnDBString() As String
       Get
           Return System.Configuration.ConfigurationSettings.AppSettings("ConnectSQLString")
       End Get
   End Property

   ''' <summary>
   ''' Increments the trailing number of a code after dropping any trailing non-digits. Empty or
   ''' digitless input returns Nothing.
   ''' </summary>
   Friend Function AutoIncreseNo(ByVal xNumber As String) As String
       Dim xStrI, xStrJ, xStrV As String
       Dim xStrL As Integer
       xNumber = Trim(xNumber)
       xStrI = xNumber
       xStrL = Len(xNumber)
       If xStrL < 1 Then
           Exit Function
       Else
           xStrJ = Mid(xNumber, xStrL, 1)
           
       End If
       'find a number
       While Not (xStrJ >= Chr(48) And xStrJ <= Chr(57))
           xNumber = Left(xNumber, xStrL - 1)
           xStrL = Len(xNumber)
           If xStrL < 1 Then
               Exit Function
           Else
               xStrJ = Mid(xNumber, xStrL, 1)
               
           End If
       End While
       xStrV = xNumber
       ' Adds one to the rightmost digit, carrying left through nines and stopping at a non-digit,
       ' so "A19" becomes "A20".
       While (xStrL >= 1)
           xStrJ = Mid(xNumber, xStrL, 1)
           If (xStrJ >= Chr(48) And xStrJ <= Chr(57)) Then
               Mid(xNumber, xStrL, 1) = Right(Str(Val(xStrJ) + 1), 1)
               If xStrJ <> Chr(57) Then
                   xStrL = 0
               Else
                   xStrL = xStrL - 1
                   
               End If
           Else
               xStrL = 0
           End If
       End While
       ' When every digit carried, as "X9" to "X0", the result sorts no higher than the original.
       ' A "0" is then appended to the original instead, giving "X90".
       If (xNumber <= xStrV) Then
           xNumber = xStrV & Chr(48)
       End If

       AutoIncreseNo = xNumber
   End Function

   Friend Function AutoDateToString(ByVal Value As Date) As String
       Dim xMonth, xDay, xYear As String
       xYear = CType(Value.Year, String)
       xMonth = CType(Value.Month, String)
       xDay = CType(Value.Day, String)
       ' Month and day are zero-padded to give yyyyMMdd, so month 3 becomes "03".
       If xMonth.Length = 1 Then
           xMonth = "0" & xMonth
       End If
       If xDay.Length = 1 Then
           xDay = "0" & xDay
       End If
       Return xYear & xMonth & xDay
   End Function

   Friend Function FullString(ByVal Value As String, ByVal MaxLength As Integer) As String
       ' Shorter values are padded with zeros to MaxLength-1 characters and then end in "1", so
       ' "AB" with 5 gives "AB001". Longer values return unchanged.
       If Value.Length <= MaxLength - 1 Then
           For i As Integer = 1 To MaxLength - 1
               If i > Value.Length Then
                   Value = Value & "0"
               End If
           Next
           Value = Value & "1"
       End If
       Return Value
   End Function

   Public Function FormatDateString(ByVal Value As String) As String
       Return Format(CType(Value, DateTime), "yyyy/MM/dd")
   End Function

   '2003.06.03 小数点第~位，四舍五入
   Public Function RoundValue(ByVal Value As Double, Optional ByVal myDecimal As Integer = 0) As Double
       Dim myUnit As Long
       RoundValue = Value
       If Value <> 0 Then
           myUnit = CType(10 ^ myDecimal, Long)
           ' A negative myDecimal makes 10^myDecimal truncate to 0, so rounding falls back to
           ' whole units.
           If myUnit <= 0.000001 Then
               myUnit = 1
           End If
           ' Int floors, so adding just over 0.5 rounds halves upward. For example, 2.5 gives
           ' Int(3.0000001) = 3 and -2.5 gives -2.
           RoundValue = Int(Value * myUnit + 0.5000001) / myUnit
       End If
   End Function


End Class
