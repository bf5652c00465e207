''' <summary>
''' Message texts of the program. frmDeliveryOrder imports this module; no member is used yet.
''' </summary>
Public Module SBPMsg
End Module
