''' <summary>
''' An enum to represents the different type of dialog result
''' </summary>
Public Enum QuanorexDialogResultEnum

    ''' <summary>
    ''' No action
    ''' </summary>
    None = 0

    ''' <summary>
    ''' Import/Export data from/to the CLO-editor
    ''' </summary>
    Archive = 1

    ''' <summary>
    ''' USB Connection
    ''' </summary>
    PenDrive = 2

    ''' <summary>
    ''' Values are explicit, so reordering members still leaves Close at 3 and the others unchanged.
    ''' </summary>
    Close = 3

End Enum
