' Puts a named principal with the single role GenericUser on the current thread, and reads that
' name back as the current user number.
Imports System.Security.Principal
''' <summary>
''' 可包含WinApp所需要使用的共通方法
''' </summary>
Public Class WinAppHelper

    ''' <summary>
    ''' 設定目前user的身份資訊，名稱設定為此程式傳入的name。所屬角色議定為GenericUser。
    ''' </summary>
    ''' <param name="name">身份識別資訊。</param>
    Public Sub SetPrincipal(ByVal name As String)
        Dim GI As New GenericIdentity(name)
        Dim GP As GenericPrincipal
        Dim roles() As String = New String(0) {"GenericUser"}
        GP = New GenericPrincipal(GI, roles)
        System.Threading.Thread.CurrentPrincipal = GP
    End Sub

    Public Shared ReadOnly Property GetCurrentUserNo() As String
        Get
            ' Returns the name of whatever principal the current thread holds. It is the
            ' SetPrincipal name only after that call.
            Return System.Threading.Thread.CurrentPrincipal.Identity.Name
        End Get
    End Property
End Class
