''' <summary>
''' Sets and reads the thread's current principal. SetPrincipal installs a generic identity with the
''' single role GenericUser, and GetCurrentUserNo returns that identity's name.
''' </summary>
Public Class WinAppHelper

    Public Shared ReadOnly Property GetCurrentUserNo() As String
        Get
            Return System.Threading.Thread.CurrentPrincipal.Identity.Name
        End Get
    End Property

    Public Sub SetPrincipal(ByVal name As String)
        Dim ident As New System.Security.Principal.GenericIdentity(name)
        Dim roles() As String = {"GenericUser"}
        Dim principal As New System.Security.Principal.GenericPrincipal(ident, roles)
        System.Threading.Thread.CurrentPrincipal = principal
    End Sub

End Class
