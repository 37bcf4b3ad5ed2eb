' Shows a chosen set of resources as rows in a list view, one row per entry in a list of resource
' numbers, reading each row's fields from the shared Globals.myperson table. Each constructor
' picks a mode (search, titled list, en route, or one board column) that sets the window title and
' decides what the eighth column holds. Load builds the rows, double-click edits a resource and
' refreshes its row with the same mode rules, column clicks re-sort through ListViewComparer, and
' menu items export a CSV file or switch row coloring. ListViewNumberComparer orders a column
' numerically, largest first.
Option Strict On
Option Explicit On 

Imports System.IO
Public Class frmSearchResults
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Indexes into Globals.myperson, shown in the order given; a duplicate entry produces a
    ''' duplicate row.
    ''' </summary>
    Dim _ResurceNumbers As ArrayList
    ''' <summary>
    ''' Set only by the single-argument constructor; when True it takes precedence over mColumn both
    ''' in Load and on double-click.
    ''' </summary>
    Private EnRoute As Boolean = False
    ''' <summary>
    ''' -1 means the eighth column shows status; 1 to 5 choose which date field it shows instead.
    ''' </summary>
    Dim mColumn As Integer = -1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal searchstring As String, ByVal wheresearched As String, ByVal ResurceNumbers As ArrayList)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _ResurceNumbers = ResurceNumbers
        ' For example searchstring "smith" and wheresearched "Names" give the title " Results of
        ' Search for 'smith' in Names".
        Me.Text = " Results of Search for '" & searchstring & "' in " & wheresearched
    End Sub
    Public Sub New(ByVal Title As String, ByVal ResurceNumbers As ArrayList)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _ResurceNumbers = ResurceNumbers
        Me.Text = Title
        Me.Width = 800
    End Sub
    Public Sub New(ByVal ResurceNumbers As ArrayList)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _ResurceNumbers = ResurceNumbers
        EnRoute = True

        Me.Text = " Resources En Route "

        Me.Width = 800
    End Sub

    Public Sub New(ByVal ResurceNumbers As ArrayList, ByVal column As Int32)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _ResurceNumbers = ResurceNumbers
        mColumn = column
        ' The title reuses the caption of that column's title control, so column must be a valid
        ' index into Globals.ColumnTitle.
        Me.Text = " Resources In " & DirectCast(Globals.ColumnTitle(column), Control).Text & " Column"

        Me.Width = 800
    End Sub

    Private Sub frmSearchResults_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        If EnRoute Then
            Status.Text = "Left 'Home'/ETA"
        End If
        ' Only a positive column renames the Status header, so a column of 0 keeps the default
        ' header and later reaches the Case Else below.
        If mColumn > 0 Then
            Status.Text = DirectCast(Globals.ColumnTitle(mColumn), Control).Text
        End If
        ' Clear drops the columns as well as the items, so the designer headers are re-added in
        ' this fixed order; sub-item indexes 0 to 8 used by double-click, CSV export and the
        ' comparers follow from it.
        Me.lvwResults.Clear()
        Me.lvwResults.BeginUpdate()
        Me.lvwResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.Name1, Me.Team, Me.Agency, Me.Kind, Me.SkillEquipment, Me.Qualifications, Me.Status, Me.Comments})
        Dim i As Integer
        For i = 0 To Me._ResurceNumbers.Count - 1
            Dim li As ListViewItem
            ' Each entry is boxed, so CInt needs it to be convertible to an Integer.
            Dim ResourceNumber As Integer = CInt(_ResurceNumbers(i))
            ' The first column holds the person's ID, which double-click later turns back into a
            ' resource number.
            li = lvwResults.Items.Add(Globals.myperson(ResourceNumber).ID.ToString)
            Dim s As String = MakeString.MakeNameAndID(ResourceNumber)
            li.SubItems.Add(s)
            li.SubItems.Add(Globals.myperson(ResourceNumber).TeamName)
            li.SubItems.Add(Globals.myperson(ResourceNumber).Agency)
            li.SubItems.Add(Globals.myperson(ResourceNumber).KindOfResource)
            li.SubItems.Add(Globals.myperson(ResourceNumber).SkillsEquipment)
            li.SubItems.Add(Globals.myperson(ResourceNumber).Qualifications)
            ' The eighth column is the ETA in en route mode, otherwise the status when no column
            ' was given, otherwise the date belonging to that column.
            If EnRoute Then
                li.SubItems.Add(MakeString.GetETA(ResourceNumber))
            Else
                If mColumn = -1 Then
                    li.SubItems.Add(MakeString.GetStatus(ResourceNumber))
                Else

                    Select Case mColumn
                        Case 1
                            li.SubItems.Add(Globals.myperson(ResourceNumber).DateCheckIn.ToString(Globals.DateTimeFormat))
                        Case 2
                            li.SubItems.Add(Globals.myperson(ResourceNumber).DateAssigned.ToString(Globals.DateTimeFormat))
                        Case 3
                            li.SubItems.Add(Globals.myperson(ResourceNumber).DateAvailable.ToString(Globals.DateTimeFormat))
                        Case 4
                            li.SubItems.Add(Globals.myperson(ResourceNumber).DateOutOfService.ToString(Globals.DateTimeFormat))
                        Case 5
                            li.SubItems.Add(Globals.myperson(ResourceNumber).DateCheckOut.ToString(Globals.DateTimeFormat))
                        Case Else
                            ' Leaves Load at once, so later resources get no row and the sizing,
                            ' sorting and selection steps below are not reached.
                            MsgBox("Problem in Search Results")
                            Return
                    End Select
                End If
            End If
            li.SubItems.Add(MakeString.ReplaceCRLFWithTwiddle(Globals.myperson(ResourceNumber).Comments))
        Next

        ' A width of -2 sizes each column to fit its header text; starting at 1 leaves the ID
        ' column at its designer width.
        For sar As Integer = 1 To Me.lvwResults.Columns.Count - 1
            Me.lvwResults.Columns(sar).Width = -2
        Next sar
        ' The first sort is on sub-item 1, the name-and-ID text, ascending and ignoring case.
        Me.lvwResults.ListViewItemSorter = New ListViewComparer(1)
        Me.lvwResults.EndUpdate()
        Me.lvwResults.Update()
        ' Coloring runs after the rows exist and are sorted.
        CheckColor(Me.lvwResults)
        ' Selecting the first row and focusing the list lets keyboard use start straight away; an
        ' empty result skips this.
        If Me.lvwResults.Items.Count > 0 Then
            Me.lvwResults.Items(0).Selected = True
            Me.lvwResults.Focus()
        End If
    End Sub


    Private Sub lvwResults_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwResults.ColumnClick
        ' Assigning a new sorter re-sorts at once; order is always ascending, so clicking the same
        ' column twice does not reverse it, and colors are reapplied for the new order.
        Me.lvwResults.ListViewItemSorter = New ListViewComparer(e.Column)
        CheckColor(Me.lvwResults)
    End Sub

    Private Sub lvwResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwResults.DoubleClick
        ' Reads the ID from the first selected row and maps it to a resource number, which need
        ' not equal the ID.
        Dim ResourceNumber As Integer = MakeString.GetResourceNumber(CType(Me.lvwResults.SelectedItems(0).SubItems(0).Text, Integer))
        ' Editing may change the record, so every shown field is reread afterwards.
        frmSARTCards.EditResource(ResourceNumber)
        ' Refreshes the row in place after editing. Sub-item 7 is refilled the same way the
        ' current mode filled it at load.
        Me.lvwResults.SelectedItems(0).SubItems(1).Text = MakeString.MakeNameAndID(ResourceNumber)
        Me.lvwResults.SelectedItems(0).SubItems(2).Text = Globals.myperson(ResourceNumber).TeamName
        Me.lvwResults.SelectedItems(0).SubItems(3).Text = Globals.myperson(ResourceNumber).Agency
        Me.lvwResults.SelectedItems(0).SubItems(4).Text = Globals.myperson(ResourceNumber).KindOfResource
        Me.lvwResults.SelectedItems(0).SubItems(5).Text = Globals.myperson(ResourceNumber).SkillsEquipment
        Me.lvwResults.SelectedItems(0).SubItems(6).Text = Globals.myperson(ResourceNumber).Qualifications
        If EnRoute Then
            Me.lvwResults.SelectedItems(0).SubItems(7).Text = MakeString.GetETA(ResourceNumber)
        ElseIf mColumn = -1 Then
            Me.lvwResults.SelectedItems(0).SubItems(7).Text = MakeString.GetStatus(ResourceNumber)
        Else
            ' No Case Else here, so a column outside 1 to 5 leaves the eighth column unchanged.
            Select Case mColumn
                Case 1
                    Me.lvwResults.SelectedItems(0).SubItems(7).Text = Globals.myperson(ResourceNumber).DateCheckIn.ToString(Globals.DateTimeFormat)
                Case 2
                    Me.lvwResults.SelectedItems(0).SubItems(7).Text = Globals.myperson(ResourceNumber).DateAssigned.ToString(Globals.DateTimeFormat)
                Case 3
                    Me.lvwResults.SelectedItems(0).SubItems(7).Text = Globals.myperson(ResourceNumber).DateAvailable.ToString(Globals.DateTimeFormat)
                Case 4
                    Me.lvwResults.SelectedItems(0).SubItems(7).Text = Globals.myperson(ResourceNumber).DateOutOfService.ToString(Globals.DateTimeFormat)
                Case 5
                    Me.lvwResults.SelectedItems(0).SubItems(7).Text = Globals.myperson(ResourceNumber).DateCheckOut.ToString(Globals.DateTimeFormat)
            End Select
        End If
        Me.lvwResults.SelectedItems(0).SubItems(8).Text = MakeString.ReplaceCRLFWithTwiddle(Globals.myperson(ResourceNumber).Comments)
    End Sub

    Private Sub mnuSaveToCSVFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveToCSVFile.Click
        PrintResultsToCSVFile(Me.lvwResults)
    End Sub

    ''' <summary>
    ''' Builds the whole file as one string: a header row, then one row per item, each ending with
    ''' CRLF.
    ''' </summary>
    Private Sub PrintResultsToCSVFile(ByVal lvw As ListView)
        Dim s As String

        Dim SaveFileDialog1 As System.Windows.Forms.SaveFileDialog = _
            New System.Windows.Forms.SaveFileDialog

        ' With no rows, only a warning is shown and no save dialog is created for use.
        If lvw.Items.Count = 0 Then
            MsgBox("Nothing to save", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Globals.Title)
            Return
        End If

        Dim li As ListViewItem
        Dim stmp As String
        ' s starts as Nothing, which concatenation treats as an empty string; li is still Nothing
        ' here and the header function does not read it.
        s = s & MakeResourceStringTitleForCSVFile(li) & vbCrLf
        For Each li In lvw.Items
            s = s & MakeResourceStringForCSVFile(li) & vbCrLf
        Next

        FileOperations.FreeSpaceWarning()
        ' The dialog is handed to the helper; on success FileNameAndPath gives the path reported
        ' to the user.
        Dim ff As New FileOpsReadWriteText("csv", "Text", SaveFileDialog1)
        ff.TextSave = s
        If ff.FileSaveText Then
            stmp = ff.FileNameAndPath
            MsgBox(stmp & " created", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, Globals.Title)
        Else
            ' stmp is never set on this path, so the message reads just "Unable to save file".
            MsgBox("Unable to save file" & stmp, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, Globals.Title)
        End If
    End Sub
    ''' <summary>
    ''' The header row takes the column header texts for sub-items 1 to 8, leaving out the ID; the
    ''' Status header may have been renamed in Load, so it matches the current mode.
    ''' </summary>
    Private Function MakeResourceStringTitleForCSVFile(ByVal li As ListViewItem) As String
        Dim s, stmp As String
        Dim sa(7) As String
        stmp = ","

        sa(0) = Name1.Text
        sa(1) = Team.Text
        sa(2) = Agency.Text
        sa(3) = Kind.Text
        sa(4) = SkillEquipment.Text
        sa(5) = Qualifications.Text
        sa(6) = Status.Text
        sa(7) = Comments.Text

        s = Join(sa, stmp)
        Return s
    End Function

    ''' <summary>
    ''' Each field is wrapped in double quotes with inner quotes doubled, e.g. He said "hi" becomes
    ''' "He said ""hi""", so commas inside a field do not split it; line breaks in comments were
    ''' already replaced when the row was filled.
    ''' </summary>
    Private Function MakeResourceStringForCSVFile(ByVal li As ListViewItem) As String
        Dim s, stmp As String
        Dim sa(7) As String
        stmp = ","

        sa(0) = """" & li.SubItems(1).Text.Replace("""", """""") & """"
        sa(1) = """" & li.SubItems(2).Text.Replace("""", """""") & """"
        sa(2) = """" & li.SubItems(3).Text.Replace("""", """""") & """"
        sa(3) = """" & li.SubItems(4).Text.Replace("""", """""") & """"
        sa(4) = """" & li.SubItems(5).Text.Replace("""", """""") & """"
        sa(5) = """" & li.SubItems(6).Text.Replace("""", """""") & """"
        sa(6) = """" & li.SubItems(7).Text.Replace("""", """""") & """"
        sa(7) = """" & li.SubItems(8).Text.Replace("""", """""") & """"

        s = Join(sa, stmp)
        Return s
    End Function

    Private Sub mnuColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuColor.Click
        ' Flips the menu check first, because CheckColor reads it to choose the coloring style.
        mnuColor.Checked = Not mnuColor.Checked
        CheckColor(Me.lvwResults)
    End Sub
    Private Sub CheckColor(ByVal lvw As ListView)
        ' Checked uses ListViews.ColorRows, unchecked uses ListViews.ColorItems, both on
        ' lvwResults.
        If mnuColor.Checked Then
            ListViews.ColorRows(Me.lvwResults)
        Else
            ListViews.ColorItems(Me.lvwResults)
        End If
    End Sub

End Class

''' <summary>
''' Orders list items by the text of one sub-item, lowercased before comparing so letter case does
''' not change the order.
''' </summary>
Friend Class ListViewComparer 
    Implements IComparer

    Private m_ColumnNumber As Integer
    Public Sub New(ByVal column_number As Integer)
        m_ColumnNumber = column_number
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) _
        As Integer Implements IComparer.Compare


        ' DirectCast requires both arguments to be ListViewItems.
        Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
        Dim item_y As ListViewItem = DirectCast(y, ListViewItem)

        ' Get the sub-item values.
        Dim string_x As String = item_x.SubItems(m_ColumnNumber).Text.ToLower
        Dim string_y As String = item_y.SubItems(m_ColumnNumber).Text.ToLower

        ' Compare them.
        If string_x > string_y Then
            Return 1
        ElseIf string_x < string_y Then
            Return -1
        Else
            Return 0
        End If
    End Function

End Class

''' <summary>
''' Orders list items by one sub-item read as an Integer; text that is not a whole number makes
''' CType throw.
''' </summary>
Friend Class ListViewNumberComparer 
    Implements IComparer

    Private m_ColumnNumber As Integer
    Public Sub New(ByVal column_number As Integer)
        m_ColumnNumber = column_number
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) _
        As Integer Implements IComparer.Compare

        Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
        Dim item_y As ListViewItem = DirectCast(y, ListViewItem)

        ' Get the sub-item values.
        Dim string_x As Integer = CType(item_x.SubItems(m_ColumnNumber).Text, Integer)
        Dim string_y As Integer = CType(item_y.SubItems(m_ColumnNumber).Text, Integer)

        ' Compare them.
        If string_x < string_y Then
            Return 1
        ElseIf string_x > string_y Then
            Return -1
        Else
            Return 0
        End If
    End Function

End Class
