''' <summary>
''' Carries the on/off value a panel field was set to.
''' </summary>
Public Class BooleanFieldSelectedEventArgs
    Inherits EventArgs

    Private ReadOnly _value As Boolean

    Public Sub New(ByVal value As Boolean)
        _value = value
    End Sub

    Public ReadOnly Property Value() As Boolean
        Get
            Return _value
        End Get
    End Property
End Class
