Namespace Global.CForms

    ''' <summary>
    ''' A TabControl whose page tabs can be hidden. With HideTabPages the pages fill the whole control,
    ''' no tab is shown, and the page changes only through SelectTab.
    ''' </summary>
    Public Class CTabControl
        Inherits TabControl

        Private _hideTabPages As Boolean
        Private _selectingByCode As Boolean

        ''' <summary>
        ''' Whether closing a page from its tab asks first. The pages here show no close button, so
        ''' the value is only kept.
        ''' </summary>
        Public Property ConfirmOnClose() As Boolean

        Public Property HideTabPages() As Boolean
            Get
                Return _hideTabPages
            End Get
            Set(ByVal value As Boolean)
                _hideTabPages = value
                ' The pages take their bounds from DisplayRectangle.
                For Each page As TabPage In TabPages
                    page.Bounds = DisplayRectangle
                Next
                Invalidate()
            End Set
        End Property

        Public Overrides ReadOnly Property DisplayRectangle() As Rectangle
            Get
                If _hideTabPages Then Return New Rectangle(0, 0, Width, Height)
                Return MyBase.DisplayRectangle
            End Get
        End Property

        Public Shadows Sub SelectTab(ByVal tabPage As TabPage)
            _selectingByCode = True
            Try
                MyBase.SelectTab(tabPage)
            Finally
                _selectingByCode = False
            End Try
        End Sub

        Protected Overrides Sub OnSelecting(ByVal e As TabControlCancelEventArgs)
            ' With hidden tabs the keyboard cannot change the page either.
            If _hideTabPages AndAlso Not _selectingByCode Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub
    End Class

End Namespace
