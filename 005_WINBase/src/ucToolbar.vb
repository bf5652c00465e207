''' <summary>
''' Declares the public class ucToolbar; this declaration itself contributes no members, fields or
''' code.
''' </summary>
Public Class ucToolbar

End Class
