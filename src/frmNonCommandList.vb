''' <summary>
''' Shows a list of resources, one row per ID passed to the constructor, and lets the user pick one
''' or several. Each row holds the resource number as its item text in a narrow first column and a
''' name in a second column headed by the NonICS text, with its color and tooltip text taken from
''' the person record. The caller shows the dialog and reads the results afterwards. A double-click
''' stores that row's number in ResourceNumber, while Accept appends the IDs of the checked rows to
''' ArrayOfSubIds and copies the insert-vertically check box into Vertically. Cancel closes without
''' changing any of them.
''' </summary>
Public Class frmNonCommandList
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The arguments are stored for the Load handler, and ArrayOfIds replaces the empty default
    ''' list.
    ''' </summary>
    Public Sub New(ByVal ArrayOfIds As ArrayList, ByVal NonICS As String, ByVal Name As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        mNonICS = NonICS
        mArrayOfIds = ArrayOfIds
        mName = Name
    End Sub

#End Region
#Region "Variables"
    Private mArrayOfIds As New ArrayList
    ''' <summary>
    ''' -1 means no row was picked by double-click, and it stays so after Cancel or Accept.
    ''' </summary>
    Private mResourceNumber As Integer = -1
    Private mName As String
    Private mNonICS As String
    ''' <summary>
    ''' Accept appends to this list, so a list supplied through the property keeps its earlier
    ''' entries.
    ''' </summary>
    Private mArrayOfSubIds As New ArrayList
    Private mVertically As Boolean = True
#End Region
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub AddTitles()
        ' A zero-width first column holds the resource number as the item text, and the
        ' double-click and Accept handlers parse that number back with CInt.
        lvwCPOD.Columns.Add("", 0, HorizontalAlignment.Center)
        lvwCPOD.Columns.Add(mNonICS, 100, HorizontalAlignment.Left)
    End Sub

    Private Sub AddEntry(ByVal passNumber As Integer, ByVal POA As String)
        With lvwCPOD
            ' The resource number is both the visible key of the row and the index into myperson
            ' for its color and tooltip.
            Dim lvi As ListViewItem = .Items.Add(passNumber.ToString)
            lvi.SubItems.Add(POA)
            lvi.BackColor = myperson(passNumber).Color
            ' The tooltip text is built once here and kept in Tag, so MouseMove only has to read
            ' it.
            Dim tString As String = MakeString.ForTooltip(passNumber)
            tString &= MakeString.MakeTeamMembersString(passNumber)
            lvi.Tag = tString
        End With

    End Sub

    Private Sub frmCPODListView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnHelp.Enabled = HelpExists
        AddTitles()
        Dim j, resnum, i As Integer

        For j = 0 To mArrayOfIds.Count - 1
            ' Each ID is turned into a resource number before it is added, so rows follow the
            ' order of the ID list.
            resnum = GetResourceNumber(mArrayOfIds.Item(j))
            AddEntry(resnum, MakeName(resnum))
        Next

        For i = 1 To lvwCPOD.Columns.Count - 1
            ' A width of -2 sizes each column from 1 upward to fit the larger of its header and
            ' its contents.
            lvwCPOD.Columns.Item(i).Width = -2
        Next
        ' Column 0 is skipped by the autosize loop and is set here instead, which widens it from 0
        ' to 25 pixels.
        lvwCPOD.Columns(0).Width = 25
        lvwCPOD.Focus()
        lvwCPOD.Items.Item(0).Selected = True

    End Sub

    Private Sub lvwCPOD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCPOD.DoubleClick
        Dim NumberText As String
        With lvwCPOD
            NumberText = .SelectedItems.Item(0).SubItems.Item(0).Text
            ' A blank number leaves ResourceNumber unchanged and keeps the dialog open.
            If NumberText = "" Or NumberText.Length = 0 Then Exit Sub
            mResourceNumber = CInt(NumberText)
        End With
        Me.Close()
    End Sub

    Public Property ResourceNumber() As Integer
        Get
            Return mResourceNumber
        End Get
        Set(ByVal Value As Integer)
            mResourceNumber = Value
        End Set
    End Property

    Public Property Vertically() As Boolean
        Get
            Return mVertically
        End Get
        Set(ByVal Value As Boolean)
            mVertically = Value
        End Set
    End Property

    Public Property ArrayOfSubIds() As ArrayList
        Get
            Return mArrayOfSubIds
        End Get
        Set(ByVal Value As ArrayList)
            mArrayOfSubIds = Value
        End Set
    End Property

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' ShowHelp is given the shared form with its handle created as the parent, not this dialog.
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "NonCommandstructure.htm")
    End Sub

    Private Sub btnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckAll.Click
        Call frmDatabaseView.CheckAllItems(lvwCPOD, True)
    End Sub

    Private Sub btnUncheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUncheckAll.Click
        Call frmDatabaseView.CheckAllItems(lvwCPOD, False)
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        Dim NumberText As String
        Dim num, j As Integer
        ' With nothing checked, the user is told so and the dialog stays open for checking or
        ' Cancel.
        If lvwCPOD.CheckedItems.Count = 0 Then
            Dim Msg As String = "No resources checked"
            MsgBox(Msg, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If
        For num = 0 To lvwCPOD.CheckedItems.Count - 1
            NumberText = lvwCPOD.CheckedItems(num).SubItems.Item(0).Text
            ' Rows with a blank number are skipped, and each other row adds its person's ID, not
            ' its resource number.
            If NumberText = "" Or NumberText.Length = 0 Then Continue For
            j = CInt(NumberText)
            mArrayOfSubIds.Add(myperson(j).ID)
        Next
        ' Vertically changes only here, so after Cancel it keeps its earlier value, True by
        ' default.
        mVertically = cboInsertVertically.Checked
        Me.Close()
    End Sub

    Private Sub btnCancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The item under the pointer is kept so that the tooltip is reset only when the pointer moves
    ''' to another item or off all items.
    ''' </summary>
    Private m_HoveredItem As ListViewItem
    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwCPOD.MouseMove
        Dim item As ListViewItem = lvwCPOD.GetItemAt(e.X, e.Y)

        ' Check whether we're hovering over a different ListViewItem.
        If Not item Is m_HoveredItem Then
            m_HoveredItem = item

            ' Check whether we're hovering over an actual item.
            If item Is Nothing Then

                ' Hide the ToolTip.
                ToolTip1.SetToolTip(lvwCPOD, "")
            Else

                ' Show the ToolTip.
                ToolTip1.SetToolTip(lvwCPOD, item.Tag)
            End If
        End If
    End Sub

End Class
