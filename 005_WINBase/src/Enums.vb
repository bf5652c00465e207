''' <summary>
''' SingleFormBase sets only None, Brows, Adding, AddingDetail, Editing and Cancel. The other names
''' are the forms' own words for those states and share their values; Delete, DirectAdd,
''' FirstAddNew, IniAdd, eExitForm and eLookUpData name states the base never enters.
''' </summary>
Public Enum FormActionMode
    None = 0
    Brows = 1
    Adding = 2
    AddingDetail = 3
    Editing = 4
    Cancel = 5
    Delete = 6
    DirectAdd = 7
    FirstAddNew = 8
    IniAdd = 9
    eExitForm = 10
    eLookUpData = 11
    Non = None
    [Nothing] = None
    NoRecord = None
    Browse = Brows
    View = Brows
    ViewData = Brows
    Read = Brows
    [ReadOnly] = Brows
    Query = Brows
    QueryData = Brows
    Inquiry = Brows
    Back = Brows
    EditReady = Brows
    Add = Adding
    AddData = Adding
    NewMode = Adding
    eAdd = Adding
    eCopyAdd = Adding
    ClickAdd = Adding
    ReadLookup = AddingDetail
    Edit = Editing
    Modify = Editing
    Update = Editing
    eCancel = Cancel
End Enum

Public Enum FormControlMode
    Open
    Close
End Enum

''' <summary>
''' Index into SingleFormBase's PanelBar.Controls, in the designer's Add order. BarcodeBtn,
''' SignBtn and CopyBtn name no button of that toolbar, so they lie past its end.
''' </summary>
Public Enum ButtonType
    Lookup = 0
    Load = 1
    First = 2
    Prior = 3
    [Next] = 4
    Last = 5
    Add = 6
    Edit = 7
    Delete = 8
    Cancel = 9
    Update = 10
    Print = 11
    BarcodeBtn = 12
    SignBtn = 13
    CopyBtn = 14
    Insert = Add
    btnCRE = Add
End Enum

''' <summary>
''' The older names for the modes, which frmAdjustProcess uses unqualified.
''' </summary>
Public Module ActionModes
    Public Const ActionModeUndefined As FormActionMode = FormActionMode.None
    Public Const ActionModeDisplay As FormActionMode = FormActionMode.Brows
    Public Const ActionModeInsert As FormActionMode = FormActionMode.Adding
    Public Const ActionModeUpdate As FormActionMode = FormActionMode.Editing
End Module
