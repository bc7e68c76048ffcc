''' <summary>
''' Holds one parsed coordinate entry for display in the reader's panels and passes its link click
''' outward. The numeric properties only store values, while setting MyItem also puts the name on
''' L1. A click on L1 is raised again as MyClick with this item as sender, which lets the reader's
''' Clicked handler cast the sender back and read the values.
''' </summary>
Public Class LatLongItem

    Public Event MyClick As EventHandler(Of LinkLabelLinkClickedEventArgs)

    Private mMyLatDegree As Integer
    Public Property MyLatDegree() As Integer
        Get
            Return mMyLatDegree
        End Get
        Set(ByVal v As Integer)
            mMyLatDegree = v
        End Set
    End Property
    Private mMyLatSeconds As Integer
    Public Property MyLatSeconds() As Integer
        Get
            Return mMyLatSeconds
        End Get
        Set(ByVal v As Integer)
            mMyLatSeconds = v
        End Set
    End Property
    Private mMyLongDegree As Integer
    Public Property MyLongDegree() As Integer
        Get
            Return mMyLongDegree
        End Get
        Set(ByVal v As Integer)
            mMyLongDegree = v
        End Set
    End Property
    Private mMyLongSeconds As Integer
    Public Property MyLongSeconds() As Integer
        Get
            Return mMyLongSeconds
        End Get
        Set(ByVal v As Integer)
            mMyLongSeconds = v
        End Set
    End Property
    Private mMyUTC As Integer
    Public Property MyUTC() As Integer
        Get
            Return mMyUTC
        End Get
        Set(ByVal v As Integer)
            mMyUTC = v
        End Set
    End Property
    ''' <summary>
    ''' Only this property has a side effect: the text shown stays in step with the stored name.
    ''' </summary>
    Private mMyItem As String
    Public Property MyItem() As String
        Get
            Return mMyItem
        End Get
        Set(ByVal v As String)
            mMyItem = v
            L1.Text = v
        End Set
    End Property

    Private Sub L1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles L1.LinkClicked
        RaiseEvent MyClick(Me, e)
    End Sub
End Class
