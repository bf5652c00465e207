''' <summary>
''' What a maintenance form needs from its data object: save the pending changes of a DataSet
''' and tell why a save failed.
''' </summary>
Public Interface IDAL
    ''' <summary>Saves every pending change in ds; False when the save failed.</summary>
    Function UpdateData(ByRef ds As DataSet) As Boolean
    ''' <summary>The text of the last failure; True clears it once read.</summary>
    Function GetMessage(ByVal flag As Boolean) As String
End Interface
