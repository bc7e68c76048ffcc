''' <summary>
''' Carries the numeric value a panel field was set to.
''' </summary>
Public Class NumericFieldSelectedEventArgs
    Inherits EventArgs

    Private ReadOnly _value As Integer

    Public Sub New(ByVal value As Integer)
        _value = value
    End Sub

    Public ReadOnly Property Value() As Integer
        Get
            Return _value
        End Get
    End Property
End Class
