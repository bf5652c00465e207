''' <summary>
''' Menu item carrying an extra ProgramID string, which is stored and returned unchanged.
''' </summary>
Public Class MyMenuItem
    Inherits System.Windows.Forms.MenuItem
    Dim _ProgramID As String

    Public Property ProgramID() As String
        Get
            Return Me._ProgramID
        End Get
        Set(ByVal Value As String)
            Me._ProgramID = Value
        End Set
    End Property

End Class
