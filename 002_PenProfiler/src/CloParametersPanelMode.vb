''' <summary>
''' An enum to display the mode of the representation of the data in the CloParametersPanel
''' </summary>
Public Enum CloParametersPanelMode

    ''' <summary>
    ''' None is 0, the value an unassigned field of this type holds.
    ''' </summary>
    None = 0
    FindProductMode = 1
    InsertProductMode = 2
    ReadMode = 3

End Enum
