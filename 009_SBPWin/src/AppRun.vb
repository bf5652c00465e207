' Defines a class whose shared Main routine returns immediately without doing anything.
Option Explicit On 
Option Strict On

Public Class AppRun

    Public Shared Sub Main()
    End Sub

End Class
