Imports System.Drawing
Imports System.Reflection
Imports PenProfiler

''' <summary>
''' The program's own controls alone: the LordalorButton's images, arrow and click.
''' </summary>
<Collection("Program")>
Public Class ControlsTests

    ''' <summary>The program's resources, each image tagged with its name: the stand-in art looks all alike.</summary>
    Private Class NamingResourceManager
        Inherits Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Exercises LordalorButton on its own: which label image it shows after being checked and
        ''' unchecked, whether the hover and pressed arrows follow ArrowDirection, and which mouse
        ''' releases count as a click. NamingResourceManager wraps the program's resource set and
        ''' tags every image it returns with its resource name, so a test can tell images apart by
        ''' Tag. It is put into the generated Resources class's cached resourceMan field, and reset
        ''' to Nothing afterwards so that the next resource access builds the usual manager again.
        ''' Private handlers are invoked by name through StandardJobTests' reflection helpers.
        ''' </summary>
        Public Sub New()
            MyBase.New("PenProfiler.Resources", GetType(LordalorButton).Assembly)
        End Sub

        ''' <summary>
        ''' The base class performs the lookup; only Image results get a Tag, and every other object
        ''' passes through unchanged.
        ''' </summary>
        Public Overrides Function GetObject(ByVal name As String, ByVal culture As Globalization.CultureInfo) As Object
            Dim o As Object = MyBase.GetObject(name, culture)
            If TypeOf o Is Image Then DirectCast(o, Image).Tag = name
            Return o
        End Function
    End Class

    <Fact>
    Public Sub LordalorButton_DefaultTypeCheckedThenUnchecked_ShowsItsOwnUpLabel()
        ' resourceMan is the private Shared field behind My.Resources, which is why Static and
        ' NonPublic are needed to find it.
        Dim resourceMan As FieldInfo = GetType(LordalorButton).Assembly.GetType("PenProfiler.My.Resources.Resources").GetField("resourceMan", BindingFlags.Static Or BindingFlags.NonPublic)
        ' This is set before the button is built, so every image the button fetches passes through
        ' the tagging manager.
        resourceMan.SetValue(Nothing, New NamingResourceManager())
        Try
            Using b As New LordalorButton()
                b.Checked = True
                b.Checked = False
                ' After the check and uncheck, Panel1's background must be the default type's own
                ' up label, identified by the resource name held in its Tag.
                Assert.Equal("quanorex_label_up_round2", b.Panel1.BackgroundImage.Tag)
            End Using
        Finally
            ' The Finally restores the field even when the assertion fails, so later tests in the
            ' "Program" collection get the untagged resources.
            resourceMan.SetValue(Nothing, Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub LordalorButton_ArrowTurned_HoverAndPressedArrowsTurnToo()
        Using b As New LordalorButton()
            ' images is an array of LordalorButtonImages indexed by LordalorButtonType; the entry
            ' for DefaultType is the one changed here.
            Dim images As LordalorButtonImages = DirectCast(StandardJobTests.GetField(b, "images"), LordalorButtonImages())(LordalorButtonType.DefaultType)
            ' Wide images, so that a quarter turn shows in their size
            images.DownArrowImg = New Bitmap(2, 1)
            ' A 2×1 image becomes 1×2 after a quarter turn, so the Size checks below show whether
            ' the hover and pressed arrows were turned.
            images.ClickedArrowImg = New Bitmap(2, 1)
            b.ArrowDirection = ArrowDirectionMode.Up

            StandardJobTests.CallMethod(b, "Label1_MouseEnter", b.Label1, EventArgs.Empty)
            Assert.Equal(New Size(1, 2), b.PictureBox1.Image.Size)
            StandardJobTests.CallMethod(b, "Label1_MouseDown", b.Label1, New MouseEventArgs(MouseButtons.Left, 1, 20, 10, 0))
            Assert.Equal(New Size(1, 2), b.PictureBox1.Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub LordalorButton_TallerThan33_ReleaseOnItsLowerPartClicks()
        Using b As New LordalorButton()
            b.Height = 66
            Dim clicks As Integer = 0
            AddHandler b.Click, Sub(s, e) clicks += 1

            ' The release at y = 50 lies inside the 66-pixel height but below its first 33 pixels,
            ' and it must raise Click once; the release at y = 70 is past the height and must
            ' leave the count at 1.
            StandardJobTests.CallMethod(b, "Label1_MouseUp", b.Label1, New MouseEventArgs(MouseButtons.Left, 1, 20, 50, 0))
            Assert.Equal(1, clicks)
            ' Below the button
            StandardJobTests.CallMethod(b, "Label1_MouseUp", b.Label1, New MouseEventArgs(MouseButtons.Left, 1, 20, 70, 0))
            Assert.Equal(1, clicks)
        End Using
    End Sub

End Class
