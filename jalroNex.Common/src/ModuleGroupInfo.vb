''' <summary>
''' One menu group of the main window: Code is the one-character group code (the label is named
''' "lbGroup" &amp; Code), Name its caption.
''' </summary>
Public Class ModuleGroupInfo
    Private mCode As String
    Private mName As String

    Public Sub New(ByVal code As String, ByVal name As String)
        mCode = code
        mName = name
    End Sub

    Public ReadOnly Property Code() As String
        Get
            Return mCode
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return mName
        End Get
    End Property
End Class
