''' <summary>
''' Builds a colour legend of resource kinds. On load, one label is stacked down the form for each
''' ResourceName entry, and rows 0 to 13 each get a name, a fixed back colour from the globals and
''' an image from AddImageToLabel under the same index. The labels stay in the shared Table array so
''' that ChangeTableImages can refresh their images from outside the form once AddTable has run.
''' </summary>
Public Class frmKindOfResource

    ''' <summary>
    ''' Vertical offset added to the first row; at zero the first label sits at y=24.
    ''' </summary>
    Private YStartPosition As Int32 = 0
    ''' <summary>
    ''' Shared, so each load of the form replaces the array and ChangeTableImages acts on the most
    ''' recently built labels.
    ''' </summary>
    Public Shared Table() As Label

    Private Sub frmKindOfResource_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddTable()
    End Sub

    Private Sub AddTable()

        Dim rw As Int32

        ' Rows are 24 pixels apart at x=26: with YStartPosition 0, row 3 sits at y=24+3*24=96.
        Dim iYPosition As Int32 = 24 + YStartPosition
        Dim iXPosition As Int32 = 26

        ' Sized from ResourceName, but the assignments below address rows 0 to 13 directly, so
        ' ResourceName needs at least 14 entries.
        ReDim Table(ResourceName.Length - 1)

        For rw = 0 To ResourceName.Length - 1
            Table(rw) = New Label
            Table(rw).Location = New System.Drawing.Point(iXPosition, iYPosition)
            Table(rw).Tag = "-2"
            Table(rw).TextAlign = ContentAlignment.MiddleLeft
            Me.Controls.Add(Table(rw))
            iYPosition += 24
        Next

        rw = 0
        ' Row, name and image indices must stay in step, and each row's colour is chosen by hand,
        ' so reordering ResourceName means reordering these blocks.
        Table(rw).Text = ResourceName(0)
        Table(rw).BackColor = Aircraft
        AddImageToLabel(Table(rw), 0)
        rw += 1
        Table(rw).Text = ResourceName(1)
        Table(rw).BackColor = ATV
        AddImageToLabel(Table(rw), 1)
        rw += 1
        Table(rw).Text = ResourceName(2)
        Table(rw).BackColor = Globals.Command
        AddImageToLabel(Table(rw), 2)
        rw += 1
        Table(rw).Text = ResourceName(3)
        Table(rw).BackColor = Crew
        AddImageToLabel(Table(rw), 3)
        rw += 1
        Table(rw).Text = ResourceName(4)
        Table(rw).BackColor = Dozer
        AddImageToLabel(Table(rw), 4)
        rw += 1
        Table(rw).Text = ResourceName(5)
        Table(rw).BackColor = Engine
        AddImageToLabel(Table(rw), 5)
        rw += 1
        Table(rw).Text = ResourceName(6)
        Table(rw).BackColor = GroundSearcher
        AddImageToLabel(Table(rw), 6)
        rw += 1
        Table(rw).Text = ResourceName(7)
        Table(rw).BackColor = GroundVehicle
        AddImageToLabel(Table(rw), 7)
        rw += 1
        Table(rw).Text = ResourceName(8)
        Table(rw).BackColor = Helicopter
        AddImageToLabel(Table(rw), 8)
        rw += 1
        Table(rw).Text = ResourceName(9)
        Table(rw).BackColor = HorsePatrol
        AddImageToLabel(Table(rw), 9)
        rw += 1
        Table(rw).Text = ResourceName(10)
        Table(rw).BackColor = K9
        AddImageToLabel(Table(rw), 10)
        rw += 1
        Table(rw).Text = ResourceName(11)
        Table(rw).BackColor = Miscellaneous
        AddImageToLabel(Table(rw), 11)
        rw += 1
        Table(rw).Text = ResourceName(12)
        Table(rw).BackColor = Personnel
        AddImageToLabel(Table(rw), 12)
        rw += 1
        Table(rw).Text = ResourceName(13)
        Table(rw).BackColor = WaterCraft
        AddImageToLabel(Table(rw), 13)
    End Sub

    ''' <summary>
    ''' Reapplies the images of rows 0 to 13 with the same indices as AddTable, leaving text and
    ''' colour as they are; Table must already hold 14 labels.
    ''' </summary>
    Public Shared Sub ChangeTableImages()
        Dim rw As Int32
        rw = 0
        AddImageToLabel(Table(rw), 0)
        rw += 1
        AddImageToLabel(Table(rw), 1)
        rw += 1
        AddImageToLabel(Table(rw), 2)
        rw += 1
        AddImageToLabel(Table(rw), 3)
        rw += 1
        AddImageToLabel(Table(rw), 4)
        rw += 1
        AddImageToLabel(Table(rw), 5)
        rw += 1
        AddImageToLabel(Table(rw), 6)
        rw += 1
        AddImageToLabel(Table(rw), 7)
        rw += 1
        AddImageToLabel(Table(rw), 8)
        rw += 1
        AddImageToLabel(Table(rw), 9)
        rw += 1
        AddImageToLabel(Table(rw), 10)
        rw += 1
        AddImageToLabel(Table(rw), 11)
        rw += 1
        AddImageToLabel(Table(rw), 12)
        rw += 1
        AddImageToLabel(Table(rw), 13)
    End Sub


End Class
