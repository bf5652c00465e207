Imports System.Threading

''' <summary>The logged-in user, as set on the thread principal at login.</summary>
Public Class SecUser
    Public Shared Function GetUserName() As String
        Return Thread.CurrentPrincipal.Identity.Name
    End Function
End Class
