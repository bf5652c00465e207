' Namespaces that some forms name only in Imports (WINBase.Utility, WINBase.clsDataConvert,
' WINBase.FunctionControl). They stay namespaces, so that New Utility keeps meaning
' SBPDAL.Utility; each holds one Friend marker so that it exists.
Namespace Utility
    Friend Module UtilityNamespace
    End Module
End Namespace

Namespace clsDataConvert
    Friend Module clsDataConvertNamespace
    End Module
End Namespace

Namespace FunctionControl
    Friend Module FunctionControlNamespace
    End Module
End Namespace
