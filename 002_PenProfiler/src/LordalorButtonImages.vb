''' <summary>
''' Holds twelve images for a button, one for each pairing of four states (up, down, disabled,
''' clicked) with three parts (arrow, label, right-hand label). The object only stores references:
''' every property is a plain get/set with no checks, so Nothing can be stored and read back, and
''' nothing here draws, copies or disposes the images. Callers either pass all twelve to the full
''' constructor, or take the defaults from the parameterless one and then replace single images
''' through the properties.
''' </summary>
Public Class LordalorButtonImages
    Private _upArrowImg As System.Drawing.Image
    Private _downArrowImg As System.Drawing.Image
    Private _disabledArrowImg As System.Drawing.Image
    Private _clickedArrowImg As System.Drawing.Image
    Private _upLabelImg As System.Drawing.Image
    Private _downLabelImg As System.Drawing.Image
    Private _disabledLabelImg As System.Drawing.Image
    Private _clickedLabelImg As System.Drawing.Image
    Private _upLabelRightImg As System.Drawing.Image
    Private _downLabelRightImg As System.Drawing.Image
    Private _disabledLabelRightImg As System.Drawing.Image
    Private _clickedLabelRightImg As System.Drawing.Image

    ''' <summary>
    ''' Setting a property replaces only this reference; the previous image is neither disposed nor
    ''' otherwise touched here.
    ''' </summary>
    Public Property UpArrowImg() As System.Drawing.Image
        Get
            Return _upArrowImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _upArrowImg = Value
        End Set
    End Property
    Public Property DownArrowImg() As System.Drawing.Image
        Get
            Return _downArrowImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _downArrowImg = Value
        End Set
    End Property
    Public Property DisabledArrowImg() As System.Drawing.Image
        Get
            Return _disabledArrowImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _disabledArrowImg = Value
        End Set
    End Property
    Public Property ClickedArrowImg() As System.Drawing.Image
        Get
            Return _clickedArrowImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _clickedArrowImg = Value
        End Set
    End Property
    ''' <summary>
    ''' Label images are kept apart from the arrow images, so a button can change its arrow and its
    ''' label independently for the same state.
    ''' </summary>
    Public Property UpLabelImg() As System.Drawing.Image
        Get
            Return _upLabelImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _upLabelImg = Value
        End Set
    End Property
    Public Property DownLabelImg() As System.Drawing.Image
        Get
            Return _downLabelImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _downLabelImg = Value
        End Set
    End Property
    Public Property DisabledLabelImg() As System.Drawing.Image
        Get
            Return _disabledLabelImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _disabledLabelImg = Value
        End Set
    End Property

    Public Property ClickedLabelImg() As System.Drawing.Image
        Get
            Return _clickedLabelImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _clickedLabelImg = Value
        End Set
    End Property
    Public Property UpLabelRightImg() As System.Drawing.Image
        Get
            Return _upLabelRightImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _upLabelRightImg = Value
        End Set
    End Property
    Public Property DownLabelRightImg() As System.Drawing.Image
        Get
            Return _downLabelRightImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _downLabelRightImg = Value
        End Set
    End Property
    Public Property DisabledLabelRightImg() As System.Drawing.Image
        Get
            Return _disabledLabelRightImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _disabledLabelRightImg = Value
        End Set
    End Property

    Public Property ClickedLabelRightImg() As System.Drawing.Image
        Get
            Return _clickedLabelRightImg
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _clickedLabelRightImg = Value
        End Set
    End Property

    ''' <summary>
    ''' Arguments are positional and all share one type, so order matters: three groups (arrow,
    ''' label, right-hand label), each in the order up, down, disabled, clicked. Swapping two
    ''' arguments still compiles and silently assigns the wrong image.
    ''' </summary>
    Public Sub New(ByVal upArrow As System.Drawing.Image, ByVal downArrow As System.Drawing.Image, ByVal disabledArrow As System.Drawing.Image, ByVal clickedArrow As System.Drawing.Image, ByVal upLabel As System.Drawing.Image, ByVal downLabel As System.Drawing.Image, ByVal disabledLabel As System.Drawing.Image, ByVal clickedLabel As System.Drawing.Image, ByVal upLabelRight As System.Drawing.Image, ByVal downLabelRight As System.Drawing.Image, ByVal disabledLabelRight As System.Drawing.Image, ByVal clickedLabelRight As System.Drawing.Image)
        _upArrowImg = upArrow
        _downArrowImg = downArrow
        _disabledArrowImg = disabledArrow
        _clickedArrowImg = clickedArrow
        _upLabelImg = upLabel
        _downLabelImg = downLabel
        _disabledLabelImg = disabledLabel
        _clickedLabelImg = clickedLabel
        _upLabelRightImg = upLabelRight
        _downLabelRightImg = downLabelRight
        _disabledLabelRightImg = disabledLabelRight
        _clickedLabelRightImg = clickedLabelRight
    End Sub
    ''' <summary>
    ''' Fills defaults from the project resources. Only two images are used per part, so the
    ''' disabled state reuses the up image and the clicked state reuses the down image.
    ''' </summary>
    Public Sub New()
        _upArrowImg = My.Resources.quanorex_up_arrow_toolbar
        _downArrowImg = My.Resources.quanorex_down_arrow_toolbar
        ' Disabled takes the same resource as up, so a disabled arrow looks the same as an idle
        ' one unless the property is set afterwards.
        _disabledArrowImg = My.Resources.quanorex_up_arrow_toolbar
        _clickedArrowImg = My.Resources.quanorex_down_arrow_toolbar
        _upLabelImg = My.Resources.quanorex_up_label_toolbar
        _downLabelImg = My.Resources.quanorex_down_label_toolbar
        _disabledLabelImg = My.Resources.quanorex_up_label_toolbar
        _clickedLabelImg = My.Resources.quanorex_down_label_toolbar
        ' No right-hand label defaults are set. These four stay Nothing, so code reading
        ' UpLabelRightImg and its siblings must handle Nothing, or the caller must assign them
        ' first.
        _upLabelRightImg = Nothing
        _downLabelRightImg = Nothing
        _disabledLabelRightImg = Nothing
        _clickedLabelRightImg = Nothing

    End Sub
End Class
