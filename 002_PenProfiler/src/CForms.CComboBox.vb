Namespace Global.CForms

    ''' <summary>
    ''' The combo box of the CForms controls.
    ''' </summary>
    Public Class CComboBox
        Inherits ComboBox
    End Class

End Namespace
