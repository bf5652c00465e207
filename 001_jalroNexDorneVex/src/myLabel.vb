' Label that carries a ProgramID string and starts every instance with a fixed bold font.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Public Class myLabel
    Inherits System.Windows.Forms.Label
    Private _ProgramID As String

    Public Property ProgramID() As String
        Get
            Return Me._ProgramID
        End Get
        Set(ByVal Value As String)
            Me._ProgramID = Value
        End Set
    End Property

    Sub New()
        ' The font is set in the constructor, so properties assigned afterwards, such as designer
        ' settings, can still override it.
        Me.Font = New Font("新細明體", 10, FontStyle.Bold, GraphicsUnit.Point, 136)
    End Sub
End Class
