''' <summary>
''' An enumerator to represents the different types of guzzibutton
''' </summary>
Public Enum LordalorButtonType

    ''' <summary>
    ''' The most used type of button
    ''' </summary>
    DefaultType = 0

    ''' <summary>
    ''' Toolbar style button
    ''' </summary>
    Toolbar = 1
End Enum
