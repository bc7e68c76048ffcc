Namespace Global.CForms

    ''' <summary>
    ''' The text box of the CForms controls.
    ''' </summary>
    Public Class CTextBox
        Inherits TextBox
    End Class

End Namespace
