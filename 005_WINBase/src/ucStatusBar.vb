''' <summary>
''' Declares the public class ucStatusBar; this declaration itself contributes no members, fields or
''' code.
''' </summary>
Public Class ucStatusBar

End Class
