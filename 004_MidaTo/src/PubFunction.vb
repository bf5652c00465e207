''' <summary>
''' Shared helper functions. frmAR280Dlg imports this module; no member is used yet.
''' </summary>
Public Module PubFunction
End Module
