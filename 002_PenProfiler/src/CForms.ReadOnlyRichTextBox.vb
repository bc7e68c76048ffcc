Namespace Global.CForms

    ''' <summary>
    ''' A rich text box the user cannot edit; the program still sets its text and formats it.
    ''' </summary>
    Public Class ReadOnlyRichTextBox
        Inherits RichTextBox

        Public Sub New()
            Me.ReadOnly = True
        End Sub
    End Class

End Namespace
