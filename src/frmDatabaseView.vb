' Shows every resource held in mypersonDatabase as one ListView row and lets the user edit,
' delete, filter, import, print and export those rows. Rows are built by AddToDatbaseListView,
' which reaches the list through Globals.lvwDatabase, so the Load handler must publish the control
' before any row is added. Column 0 holds the row's index into mypersonDatabase, and the other
' fifteen columns hold the resource fields in a fixed order that every other method reads by
' number. Filters only remove rows from the list, and ShowAllResources rebuilds it from the array.
' Edits and deletions are saved by writing the list to a temporary file, replacing the resource
' file with it and reloading mypersonDatabase, while exports to T-Cards go through ExportPerson
' and are limited by NumberOfLabels.
Imports System.ComponentModel

Public Class frmDatabaseView

    Dim _ResurceNumbers As ArrayList

    ''' <summary>
    ''' Leaves the window title as set in the designer; the Load handler still appends
    ''' ResourceFileName to it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Used after a search. The title names the searched text and where it was searched, and the
    ''' Load handler then appends ResourceFileName: for searchstring smith and wheresearched Name
    ''' the title begins " Results of Search for 'smith' in Name".
    ''' </summary>
    Public Sub New(ByVal searchstring As String, ByVal wheresearched As String, ByVal ResurceNumbers As ArrayList)
        MyBase.New()
        InitializeComponent()
        _ResurceNumbers = ResurceNumbers
        Me.Text = " Results of Search for '" & searchstring & "' in " & wheresearched
    End Sub

    Private Sub frmDatabaseView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnHelp.Enabled = HelpExists
        DatabaseViewFormOpen = True
        ' AddToDatbaseListView is shared and the column-click handler also uses
        ' Globals.lvwDatabase, so the control must be published here before the first row is
        ' added.
        Globals.lvwDatabase = lvwDatabase
        Me.Text = Me.Text & ResourceFileName
        ' Clear removes the columns as well as the rows, which is why the full header set is added
        ' again on the next line.
        lvwDatabase.Clear()
        lvwDatabase.BeginUpdate()
        ' The order of these sixteen headers is the column order that every SubItems(n) index in
        ' this class assumes: 0 row index, 1 Name, 2 FirstName, 3 Agency, 4 Kind, 5
        ' Skills/Equipment, 6 Qualifications, 7 Active, 8 Landline, 9 Mobile, 10 Rx, 11 Tx, 12
        ' Channel Name, 13 Tone, 14 Comment, 15 ID.
        lvwDatabase.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ID, Name1, FirstName, Agency, Kind, SkillEquipment, Qualifications, Active, Landline, Mobile, Rx, Tx, ChannelName, Tone, Comment, IDResouce})

        ' Row i is written with the text i, so while the list is unfiltered and unsorted a row's
        ' first column is its index into mypersonDatabase. An empty array gives no rows.
        For i As Integer = 0 To (mypersonDatabase.Length - 1)
            AddToDatbaseListView(i)
        Next

        ResizeColumns(lvwDatabase, 1)
        ' Assigning a comparer makes the ListView sort at once, here by column 1 (Name). Clearing
        ' it straight after keeps that order but stops later Items.Add calls from being sorted
        ' into place.
        lvwDatabase.ListViewItemSorter = New ListViewComparer(1)
        lvwDatabase.ListViewItemSorter = Nothing
        lvwDatabase.EndUpdate()
        ColorItems(lvwDatabase)
        ' In a single-line If every statement after Then, the Focus call included, runs only when
        ' the condition holds, so Items(0) is never read from an empty list.
        If mypersonDatabase.Length > 0 Then lvwDatabase.Items(0).Selected = True : lvwDatabase.Focus()
        lvwDatabase.Update()
        ShowMenus()

    End Sub

    ''' <summary>
    ''' Rebuilds the list from the whole of mypersonDatabase, undoing any filter, and puts the rows
    ''' back in array order so each row's first column again equals its array index. Unlike the Load
    ''' handler it does not sort by Name, and it colours the rows before EndUpdate.
    ''' </summary>
    Private Sub ShowAllResources()

        ' The sorter is removed first so the rows added below stay in array order.
        lvwDatabase.ListViewItemSorter = Nothing
        lvwDatabase.Clear()
        lvwDatabase.BeginUpdate()
        lvwDatabase.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ID, Name1, FirstName, Agency, Kind, SkillEquipment, Qualifications, Active, Landline, Mobile, Rx, Tx, ChannelName, Tone, Comment, IDResouce})

        For i As Integer = 0 To (mypersonDatabase.Length - 1)
            AddToDatbaseListView(i)
        Next

        ResizeColumns(lvwDatabase, 1)
        ColorItems(lvwDatabase)
        lvwDatabase.EndUpdate()
        If mypersonDatabase.Length > 0 Then lvwDatabase.Items(0).Selected = True : lvwDatabase.Focus()
        lvwDatabase.Update()
        ShowMenus()

    End Sub

    ''' <summary>
    ''' The menus and buttons that need data are enabled from the size of mypersonDatabase, not from
    ''' the rows now shown, so a filter that leaves no rows still leaves them enabled.
    ''' </summary>
    Private Sub ShowMenus()
        Dim EnableIt As Boolean
        If mypersonDatabase.Length > 0 Then EnableIt = True Else EnableIt = False
        mnuPrint.Enabled = EnableIt
        mnuFind.Enabled = EnableIt
        mnuCheck.Enabled = EnableIt
        btnEdit.Enabled = EnableIt
        btnDeleteResource.Enabled = EnableIt
        mnuExport.Enabled = EnableIt
    End Sub

    ''' <summary>
    ''' Appends one row for mypersonDatabase(i) to Globals.lvwDatabase in the column order set up in
    ''' the Load handler. i must be a valid array index and the global must already point at the
    ''' form's list.
    ''' </summary>
    Public Shared Sub AddToDatbaseListView(ByVal i As Integer)
        ' Clearing the sorter keeps the new row at the end instead of having it sorted into place.
        Globals.lvwDatabase.ListViewItemSorter = Nothing
        Dim lgi As System.Windows.Forms.ListViewItem = Globals.lvwDatabase.Items.Add(i.ToString)
        lgi.SubItems.Add(mypersonDatabase(i).Name)
        lgi.SubItems.Add(mypersonDatabase(i).FirstName)
        lgi.SubItems.Add(mypersonDatabase(i).Agency)
        lgi.SubItems.Add(mypersonDatabase(i).KindOfResource)
        lgi.SubItems.Add(mypersonDatabase(i).SkillsEquipment)
        lgi.SubItems.Add(mypersonDatabase(i).Qualifications)
        lgi.SubItems.Add(mypersonDatabase(i).Active.ToString)
        lgi.SubItems.Add(mypersonDatabase(i).PhoneNumber)
        lgi.SubItems.Add(mypersonDatabase(i).MobilePhoneNumber)
        lgi.SubItems.Add(mypersonDatabase(i).RadioFrequencyReceive)
        lgi.SubItems.Add(mypersonDatabase(i).RadioFrequencyTransmit)
        lgi.SubItems.Add(mypersonDatabase(i).ChannelName)
        lgi.SubItems.Add(mypersonDatabase(i).Tone)
        lgi.SubItems.Add(mypersonDatabase(i).Comments)
        lgi.SubItems.Add(mypersonDatabase(i).IDResource)
    End Sub
    ''' <summary>
    ''' Clicking a header sorts the rows by that column and recolours them; the sorter is then
    ''' removed so rows added later are not re-sorted. After such a sort the rows are no longer in
    ''' array order, and only their first column still ties them to the array.
    ''' </summary>
    Private Sub lvwResults_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwDatabase.ColumnClick
        lvwDatabase.ListViewItemSorter = New ListViewComparer(e.Column)
        ColorItems(lvwDatabase)

        ' Once the Load handler has run, Globals.lvwDatabase is the same control as lvwDatabase.
        Globals.lvwDatabase.ListViewItemSorter = Nothing
    End Sub
    Private Sub lvwResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwDatabase.DoubleClick
        Edit()
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Help.ShowHelp needs a parent control. The shared Form with its handle created serves as that
        ' parent.
        Globals.Form.CreateControl()
        ' The help file is looked up under ApplicationFolder and opened at the resource-file
        ' topic.
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "mnuResourceFile.htm")
    End Sub
    ''' <summary>
    ''' Shows the add-card dialog again and again, one new resource per pass, and refreshes the menu
    ''' state after each pass.
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddResource.Click
        DialogReturn = 1        'any number would do as long as not zero
        While DialogReturn = 1        'DialogReturn is set if you change and accept
            ' The loop ends only when code outside this method sets DialogReturn to a value other
            ' than 1 while the dialog is open.
            Dim frmnewcard = New frmAddNewCard
            frmnewcard.Icon = Me.Icon
            frmnewcard.ShowDialog()
            ShowMenus()
        End While
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Edit()
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the selected row's resource and, on OK, writes the edited record
    ''' back through the list into the resource file.
    ''' </summary>
    Private Sub Edit()
        If lvwDatabase.SelectedItems.Count = 0 Then Exit Sub
        ' The index read from column 0 is replaced on the next line by a lookup on Name, First
        ' Name and Agency, so the array index comes from those three fields even after a sort or
        ' filter has moved the row.
        Dim da As Integer = CType(lvwDatabase.SelectedItems(0).SubItems(0).Text, Integer)
        da = FindDatabaseNumber(lvwDatabase.SelectedItems(0).SubItems(1).Text, lvwDatabase.SelectedItems(0).SubItems(2).Text, lvwDatabase.SelectedItems(0).SubItems(3).Text)
        ' -1 means no array entry has these three values.
        If da = -1 Then
            MsgBox("Problem in Edit")
            Exit Sub
        End If
        Dim frmAddNewCard_frmAddNewCard As New frmAddNewCard(da)
        frmAddNewCard_frmAddNewCard.Icon = Me.Icon
        frmAddNewCard_frmAddNewCard.ShowDialog()
        If frmAddNewCard_frmAddNewCard.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The selected row is brought up to date from the edited array entry before the list
            ' is rebuilt.
            lvwDatabase.SelectedItems(0).SubItems(1).Text = mypersonDatabase(da).Name
            lvwDatabase.SelectedItems(0).SubItems(2).Text = mypersonDatabase(da).FirstName
            lvwDatabase.SelectedItems(0).SubItems(3).Text = mypersonDatabase(da).Agency
            lvwDatabase.SelectedItems(0).SubItems(4).Text = mypersonDatabase(da).KindOfResource
            lvwDatabase.SelectedItems(0).SubItems(5).Text = mypersonDatabase(da).SkillsEquipment
            lvwDatabase.SelectedItems(0).SubItems(6).Text = mypersonDatabase(da).Qualifications
            lvwDatabase.SelectedItems(0).SubItems(7).Text = mypersonDatabase(da).Active.ToString
            lvwDatabase.SelectedItems(0).SubItems(8).Text = mypersonDatabase(da).PhoneNumber
            lvwDatabase.SelectedItems(0).SubItems(9).Text = mypersonDatabase(da).MobilePhoneNumber
            lvwDatabase.SelectedItems(0).SubItems(10).Text = mypersonDatabase(da).RadioFrequencyReceive
            lvwDatabase.SelectedItems(0).SubItems(11).Text = mypersonDatabase(da).RadioFrequencyTransmit
            lvwDatabase.SelectedItems(0).SubItems(12).Text = mypersonDatabase(da).ChannelName
            lvwDatabase.SelectedItems(0).SubItems(13).Text = mypersonDatabase(da).Tone
            lvwDatabase.SelectedItems(0).SubItems(14).Text = mypersonDatabase(da).Comments
            lvwDatabase.SelectedItems(0).SubItems(15).Text = mypersonDatabase(da).IDResource
            ' The list is rebuilt from the whole array before saving, so the file written next
            ' holds every resource and any filter in effect is cleared.
            ShowAllResources()
            UpdateAfterDeletingOrEditing()
        End If

    End Sub

    ''' <summary>
    ''' Linear search for the first array entry whose Name, FirstName and Agency all equal the given
    ''' texts; returns its index, or -1 if none does. When two entries share all three values, the
    ''' earlier one is the one returned.
    ''' </summary>
    Private Function FindDatabaseNumber(ByVal Name As String, ByVal First As String, ByVal Agency As String) As Integer

        For i As Integer = 0 To mypersonDatabase.Length - 1
            If Name = mypersonDatabase(i).Name AndAlso First = mypersonDatabase(i).FirstName AndAlso Agency = mypersonDatabase(i).Agency Then Return i
        Next
        Return -1
    End Function

    Private Sub btnDeleteResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteResource.Click
        If lvwDatabase.SelectedItems.Count = 0 Then Exit Sub
        Dim show As String
        ' show starts as Nothing, which & treats as empty. The text is 'Name, First Name' on one
        ' line, then each non-empty column from Agency onward, one per line; for Smith, Jo of
        ' agency Fire with only Active filled in besides, it reads Smith, Jo then Fire then False.
        ' Active always appears, as its text is never empty.
        show = show & lvwDatabase.SelectedItems(0).SubItems(1).Text & ", " & lvwDatabase.SelectedItems(0).SubItems(2).Text & ControlChars.CrLf
        For i As Integer = 3 To lvwDatabase.SelectedItems(0).SubItems.Count - 1
            If lvwDatabase.SelectedItems(0).SubItems(i).Text.Length <> 0 Then
                show = show & lvwDatabase.SelectedItems(0).SubItems(i).Text & ControlChars.CrLf
            End If
        Next
        If MsgBox("Confirm delete:" & ControlChars.CrLf & show, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The list is refilled with every resource and only the matching row is removed. The
            ' resource file and mypersonDatabase are then rebuilt from the rows in the list.
            Dim da As Integer = FindDatabaseNumber(lvwDatabase.SelectedItems(0).SubItems(1).Text, lvwDatabase.SelectedItems(0).SubItems(2).Text, lvwDatabase.SelectedItems(0).SubItems(3).Text)
            ' The rebuild puts every row back with its first column equal to its array index, so
            ' the row whose text equals da.ToString is the one for that entry. If da is -1 no row
            ' matches, nothing is removed and the full list is still saved.
            ShowAllResources()
            For Each lvi As ListViewItem In lvwDatabase.Items
                ' Exit For runs together with Remove, since the single-line If covers both;
                ' leaving the loop at once is needed because the collection being enumerated has
                ' just changed.
                If lvi.Text = da.ToString Then lvwDatabase.Items.Remove(lvi) : Exit For
            Next
            UpdateAfterDeletingOrEditing()
        End If
        ShowMenus()
    End Sub

    ''' <summary>
    ''' Saves the current rows as the new resource file and reloads mypersonDatabase from it. The
    ''' rows go to a temporary file first, and only if CopyListViewToFile reports success is the old
    ''' resource file passed to Recycle, overwritten with the temporary copy and read back, so a
    ''' failed write leaves the resource file untouched.
    ''' </summary>
    Private Sub UpdateAfterDeletingOrEditing()
        Dim file As String = GetTempFilename()
        If CopyListViewToFile(file, lvwDatabase) Then
            ResizeColumns(lvwDatabase, 1)
            ColorItems(lvwDatabase)
            Recycle(ResourceFileName)
            CopyFile(file, ResourceFileName)
            CopyFileToDatabase(ResourceFileName)
            DeleteFile(file)
        End If
    End Sub

    ''' <summary>
    ''' Any-field search: rows that do not match the text entered in the find dialog are removed
    ''' from the list shown.
    ''' </summary>
    Private Sub mnuFindInAnyField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindInAnyField.Click
        Dim frmFind As New frmFindInDatabase
        frmFind.Icon = Me.Icon
        frmFind.ShowDialog()
        ShowAnyMatches(frmFind.StringToMatch)
    End Sub

    Private Sub mnuFindActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindActive.Click
        FindActive(True)
    End Sub

    Private Sub mnuFindInactive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindInactive.Click
        FindActive(False)
    End Sub

    ''' <summary>
    ''' Filters on column 3 (Agency). Each find handler pairs a dialog argument with a column: 0
    ''' with 3, 2 with 4 (Kind), 3 with 6 (Qualifications) and 4 with 5 (Skills/Equipment), while
    ''' the name search uses frmFindInDatabase(1) with column 1.
    ''' </summary>
    Private Sub mnuFindInAgency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindInAgency.Click
        Dim frmFind As New frmFindInDatabaseList(0)
        frmFind.Icon = Me.Icon
        frmFind.ShowDialog()
        ' Filters act on the rows now shown, so successive finds narrow the list further until
        ' Show All Resources rebuilds it.
        ShowMatches(frmFind.StringToMatch, 3)
    End Sub

    Private Sub mnuFindInKindOfResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindInKindOfResource.Click
        Dim frmFind As New frmFindInDatabaseList(2)
        frmFind.Icon = Me.Icon
        frmFind.ShowDialog()
        ShowMatches(frmFind.StringToMatch, 4)
    End Sub

    Private Sub mnuFindInQualifications_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindInQualifications.Click
        Dim frmFind As New frmFindInDatabaseList(3)
        frmFind.Icon = Me.Icon
        frmFind.ShowDialog()
        ShowMatches(frmFind.StringToMatch, 6)
    End Sub

    Private Sub mnuFindInSkillsEquipment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindInSkillsEquipment.Click
        Dim frmFind As New frmFindInDatabaseList(4)
        frmFind.Icon = Me.Icon
        frmFind.ShowDialog()
        ShowMatches(frmFind.StringToMatch, 5)
    End Sub

    Private Sub mnuFindInName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindInName.Click
        Dim frmFind As New frmFindInDatabase(1)
        frmFind.Icon = Me.Icon
        frmFind.ShowDialog()
        ShowMatches(frmFind.StringToMatch, 1)
    End Sub

    Private Sub mnuCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckAllItems(lvwDatabase, True)
    End Sub

    ''' <summary>
    ''' Sets the Checked state of every row in lvw. ExportDatabase and the file exports act only on
    ''' checked rows, so the export handlers call this before and after exporting.
    ''' </summary>
    Public Shared Sub CheckAllItems(ByVal lvw As ListView, ByVal Check As Boolean)
        For i As Integer = 0 To lvw.Items.Count - 1
            lvw.Items(i).Checked = Check
        Next

    End Sub

    Private Sub mnuUncheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckAllItems(lvwDatabase, False)
    End Sub

    ''' <summary>
    ''' Column 0 (the ID header) carries the row index and, when the list shows check boxes, the
    ''' check box itself; a width of 25 reveals it and a width of 0 hides it. All rows are unchecked
    ''' first.
    ''' </summary>
    Private Sub mnuShowCheckboxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowCheckboxes.Click
        CheckAllItems(lvwDatabase, False)
        ID.Width = 25
    End Sub

    ''' <summary>
    ''' Does nothing but call ResizeColumns with the given list and start column.
    ''' </summary>
    Public Shared Sub ShowCheckboxes(ByVal lvw As ListView, ByVal startcolumn As Integer)
        ResizeColumns(lvw, startcolumn)
    End Sub

    Private Sub mnuHideCheckboxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHideCheckboxes.Click
        ID.Width = 0
    End Sub

    ''' <summary>
    ''' Checks every row and reveals column 0 so the checks can be seen and changed before
    ''' exporting.
    ''' </summary>
    Private Sub mnuSelectCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectCheckAll.Click
        CheckAllItems(lvwDatabase, True)
        ID.Width = 25
    End Sub

    ''' <summary>
    ''' Unchecks every row and reveals column 0 so the user can tick only the rows wanted.
    ''' </summary>
    Private Sub mnuSelectCheckSome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectCheckSome.Click
        CheckAllItems(lvwDatabase, False)
        ID.Width = 25
    End Sub

    ''' <summary>
    ''' Undoes any filter by rebuilding the list from the array.
    ''' </summary>
    Private Sub mnuShowAllResources_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowAllResources.Click
        ShowAllResources()
    End Sub

    Private Sub mnuExportAllToTCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportAllToTCards.Click
        If lvwDatabase.Items.Count = 0 Then
            Dim strmessage As String = "No resources"
            MsgBox(strmessage, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If
        ' The rows to add plus the resources already loaded must fit into NumberOfLabels: for 10
        ' rows, 95 resources and 100 labels, 105 > 100, so MessageRestart is called and nothing is
        ' exported. Both statements after Then run only when the limit is exceeded.
        If lvwDatabase.Items.Count + NumberOfResources > NumberOfLabels Then MessageRestart(lvwDatabase.Items.Count + NumberOfResources, NumberOfLabels) : Exit Sub
        ' SearchInProgress is read before exporting because ExportPerson sets it to True on each
        ' successful export; the operational period dialog below is shown only when it was False
        ' beforehand.
        Dim searches As Boolean = SearchInProgress
        Dim strMessage2 As String
        ' The counters are zeroed here and read after ExportDatabase returns, so the messages
        ' report only this export's counts.
        NumberExportedIntoTCards = 0
        NumberDuplicatesIntoTCards = 0
        CheckAllItems(lvwDatabase, True) 'first check all items
        ExportDatabase(lvwDatabase, False) 'then export them
        CheckAllItems(lvwDatabase, False) 'then uncheck them all
        ' With a non-empty list, zero exported is reported as all duplicates.
        If NumberExportedIntoTCards = 0 Then
            strMessage2 = "No resources exported. All duplicates."
            MsgBox(strMessage2, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
        Else
            AddToLog("Exported " & NumberExportedIntoTCards & " resources to T-Cards from " & ResourceFileName, True)

            strMessage2 = NumberExportedIntoTCards & " resources exported." & ControlChars.CrLf & NumberDuplicatesIntoTCards & " duplicates not exported."
            MsgBox(strMessage2, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            If searches = False Then
                Dim frm As New frmOperationalPeriod
                frm.Icon = Me.Icon
                frm.ShowDialog()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Exports only the rows the user has checked, with the same counting, logging and operational
    ''' period dialog as the export of all rows.
    ''' </summary>
    Private Sub mnuExportCheckedToTCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportCheckedToTCards.Click
        Dim searches As Boolean = SearchInProgress
        Dim strMessage2 As String

        If lvwDatabase.CheckedItems.Count = 0 Then
            Dim strmessage As String = "No resources checked"
            MsgBox(strmessage, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If
        NumberExportedIntoTCards = 0
        NumberDuplicatesIntoTCards = 0
        ' Only checked rows count toward the label limit here; for 3 checked rows, 98 resources
        ' and 100 labels, 101 > 100 and the export stops.
        If lvwDatabase.CheckedItems.Count + NumberOfResources > NumberOfLabels Then MessageRestart(lvwDatabase.CheckedItems.Count + NumberOfResources, NumberOfLabels) : Exit Sub

        ExportDatabase(lvwDatabase, False) 'then export them
        CheckAllItems(lvwDatabase, False) 'then uncheck them all
        If NumberExportedIntoTCards = 0 Then
            strMessage2 = "No resources exported. All duplicates."
            MsgBox(strMessage2, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
        Else
            AddToLog("Exported " & NumberExportedIntoTCards & " resources to T-Cards from " & ResourceFileName, True)
            strMessage2 = NumberExportedIntoTCards & " resources exported." & ControlChars.CrLf & NumberDuplicatesIntoTCards & " duplicates not exported."
            MsgBox(strMessage2, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            If searches = False Then
                Dim frm As New frmOperationalPeriod
                frm.Icon = Me.Icon
                frm.ShowDialog()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Checks every row first, because ExportDatabaseToFile writes only checked rows; the checks
    ''' stay set afterwards.
    ''' </summary>
    Private Sub mnuExportAllToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportAllToFile.Click
        CheckAllItems(lvwDatabase, True)
        ExportDatabaseToFile(lvwDatabase, False)
    End Sub

    Private Sub mnuExportCheckedToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportCheckedToFile.Click
        ' Writes only the rows already checked by the user.
        ExportDatabaseToFile(lvwDatabase, False)
    End Sub

    Private Sub mnuImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImport.Click
        Dim strResourcefile As String
        Dim strTextArray As New ArrayList
        Dim openFile As New Windows.Forms.OpenFileDialog
        Dim FO As FileOpsReadWriteText
        NumberImportedIntoDatabase = 0
        NumberDuplicatesIntoDatabase = 0
        FO = New FileOpsReadWriteText(ResourceFileExtension, "Text", openFile)
        ' A False result from FileOpenAndReadTextArray stops the import before ResourceFileName or
        ' the array is changed.
        If FO.FileOpenAndReadTextArray = False Then MsgBox("Unable to import resource file " & strResourcefile, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title) : Exit Sub
        strResourcefile = FO.FileNameAndPath
        ' ResourceFileName now names the imported file; the save step below replaces it with the
        ' path the user saves to.
        ResourceFileName = strResourcefile
        strTextArray = FO.TextLoadArray
        ' When no database is loaded the array is reset to zero length, since ReDim with an upper
        ' bound of -1 gives an empty array; otherwise the existing array is left for
        ' ExtractResourcesFromDatabaseLoad to work on.
        If NumberOfDatabaseResources = 0 Then ReDim mypersonDatabase(-1)
        If ExtractResourcesFromDatabaseLoad(strTextArray, True) = False Then Exit Sub
        If NumberImportedIntoDatabase = 0 Then
            Dim strMessage As String = "No resources imported. All duplicates."
            MsgBox(strMessage, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
        Else

            Me.Cursor = Cursors.WaitCursor
            ShowAllResources()
            ' Sorts the rebuilt list once by Name and then removes the sorter, as the Load handler
            ' does.
            lvwDatabase.ListViewItemSorter = New ListViewComparer(1)
            lvwDatabase.ListViewItemSorter = Nothing
            Me.Cursor = Cursors.Default

            Dim strMessage As String = NumberImportedIntoDatabase & " resources imported." & ControlChars.CrLf & NumberDuplicatesIntoDatabase & " duplicates not imported."
            strMessage = strMessage & ControlChars.CrLf & ControlChars.CrLf & "Now, in the next window, SAVE the new database."
            MsgBox(strMessage, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            ' All rows are checked so the whole list is saved, and Importing True makes the saved
            ' file the new ResourceFileName.
            CheckAllItems(lvwDatabase, True)
            ExportDatabaseToFile(lvwDatabase, True)
            CheckAllItems(lvwDatabase, False)
            Me.Text = " Resource File: " & ResourceFileName

        End If
    End Sub

    ''' <summary>
    ''' Filters the shown rows to those whose text in the given column matches str as a regular
    ''' expression. An empty or missing str leaves the list unchanged.
    ''' </summary>
    Private Sub ShowMatches(ByVal str As String, ByVal column As Integer)
        Dim rcMatch As System.Text.RegularExpressions.Match
        Dim rcRegex As System.Text.RegularExpressions.Regex
        Dim pattern As String
        Dim found As Boolean = False
        If str Is Nothing OrElse str.Length = 0 Then Exit Sub

        pattern = str
        ' The user's text is used as a regular expression, so characters such as . ( or * act as
        ' regex syntax. An invalid pattern is reported and the search stops.
        Try
            ' The Regex object only validates the pattern; the matching below uses the shared
            ' Regex.Match with the same pattern.
            rcRegex = New System.Text.RegularExpressions.Regex(pattern)
        Catch ex As ArgumentException
            MsgBox("'" & str & "' is not a valid search", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End Try
        Dim lvi As ListViewItem
        Dim temp As String
        ' A copy of the rows is walked, because rows are removed on the way.
        For Each lvi In New ArrayList(lvwDatabase.Items)
            temp = lvi.SubItems(column).Text
            ' The column text is lowercased before matching; the pattern is used as entered.
            rcMatch = System.Text.RegularExpressions.Regex.Match(temp.ToLower, pattern)
            If rcMatch.Success Then
                found = True
            Else
                lvwDatabase.Items.Remove(lvi)
            End If
        Next
        ' When nothing matched, every row has been removed, so the list stays empty until Show All
        ' Resources refills it.
        If found = False Then
            MsgBox("'" & str & "' not found", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
        Else
            ' Resizing and colouring are skipped when no rows remain.
            If lvwDatabase.Items.Count <= 0 Then Exit Sub
            ResizeColumns(lvwDatabase, 1)
            ColorItems(lvwDatabase)
        End If
    End Sub

    ''' <summary>
    ''' Same filter as ShowMatches, but each row is tested as one string built from all fifteen
    ''' fields in resource file order, so a match in any field keeps the row.
    ''' </summary>
    Private Sub ShowAnyMatches(ByVal str As String)
        Dim rcMatch As System.Text.RegularExpressions.Match
        Dim rcRegex As System.Text.RegularExpressions.Regex
        Dim pattern As String
        Dim found As Boolean = False

        pattern = str
        Try
            rcRegex = New System.Text.RegularExpressions.Regex(pattern)
        Catch ex As ArgumentException
            MsgBox("'" & str & "' is not a valid search", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End Try
        Dim lvi As ListViewItem
        Dim temp As String
        For Each lvi In New ArrayList(lvwDatabase.Items)
            'check match in any field
            'if match then say so
            temp = MakeResourceStringForPerson(lvi, False).ToLower
            ' The joined string has FileSeperator between fields, so a pattern can also match
            ' across the end of one field and the start of the next.
            rcMatch = System.Text.RegularExpressions.Regex.Match(temp, pattern)
            If rcMatch.Success Then
                found = True
            Else
                lvwDatabase.Items.Remove(lvi)
            End If
        Next
        If found = False Then
            MsgBox("'" & str & "' not found", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
        Else
            If lvwDatabase.Items.Count <= 0 Then Exit Sub
            ResizeColumns(lvwDatabase, 1)
            ColorItems(lvwDatabase)
        End If
    End Sub

    ''' <summary>
    ''' Keeps only the rows whose Active column reads True or False as requested. These are the
    ''' texts Boolean.ToString writes into column 7 when rows are built or edited, so an exact
    ''' comparison is enough.
    ''' </summary>
    Private Sub FindActive(ByVal Active As Boolean)
        Dim found As Boolean = False
        Dim lvi As ListViewItem
        Dim strActive As String = "False"
        If Active Then strActive = "True"
        For Each lvi In New ArrayList(lvwDatabase.Items)

            If lvi.SubItems(7).Text <> strActive Then
                lvwDatabase.Items.Remove(lvi)
            Else
                found = True
            End If
        Next
        If found = False Then
            ' The message names the Boolean text searched for, for example 'No True matches
            ' found'.
            MsgBox("No " & strActive & " matches found", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
        Else
            If lvwDatabase.Items.Count <= 0 Then Exit Sub
            ResizeColumns(lvwDatabase, 1)
            ColorItems(lvwDatabase)

        End If
    End Sub

    ''' <summary>
    ''' Exports every checked row, by its position in lvw, through ExportPerson, then rebuilds the
    ''' frmSARTCards menu once after all rows are done.
    ''' </summary>
    Public Shared Sub ExportDatabase(ByVal lvw As ListView, ByVal ShowMessage As Boolean)
        Dim itrue As Boolean = True
        For i As Integer = 0 To lvw.Items.Count - 1
            If lvw.Items(i).Checked Then
                ExportPerson(lvw, i, ShowMessage)
                itrue = False
            End If
        Next

        frmSARTCards.InitializeMenu()
    End Sub

    ''' <summary>
    ''' Writes the checked rows in resource file format, one CRLF-ended line each, to a file the
    ''' user picks in a save dialog. When Importing is True the saved path becomes ResourceFileName,
    ''' so later edits and deletions are written there. Nothing is written if no row is checked.
    ''' </summary>
    Private Sub ExportDatabaseToFile(ByVal lvw As ListView, ByVal Importing As Boolean)
        Dim FO As FileOpsReadWriteText
        Dim openFile As New Windows.Forms.SaveFileDialog
        Dim strResourcefile As String
        Dim strResourceText As String
        Dim lvi As ListViewItem
        If lvw.CheckedItems.Count = 0 Then MsgBox("Nothing to Export", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, Title) : Exit Sub
        For Each lvi In lvw.Items
            ' strResourceText starts as Nothing, which & treats as an empty string.
            If lvi.Checked Then strResourceText = strResourceText & MakeResourceStringForPerson(lvi, True) & ControlChars.CrLf
        Next
        FreeSpaceWarning()
        FO = New FileOpsReadWriteText(ResourceFileExtension, "Text", openFile)
        FO.TextSave = strResourceText
        If FO.FileSaveText Then
            strResourcefile = FO.FileNameAndPath
            MsgBox(strResourcefile & " created", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            If Importing Then ResourceFileName = strResourcefile
        Else
            MsgBox("Unable to save resource file" & strResourcefile, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' databasenumber is a row position in lvw, not an index into mypersonDatabase. The row's
    ''' columns are read by number and passed to Resource.MakeNewPerson in that method's own
    ''' argument order, with Active turned back from its True/False text.
    ''' </summary>
    Public Shared Sub ExportPerson(ByVal lvw As ListView, ByVal databasenumber As Integer, ByVal ShowMessage As Boolean)
        Dim strName As String = lvw.Items(databasenumber).SubItems(1).Text
        Dim strFirst As String = lvw.Items(databasenumber).SubItems(2).Text
        Dim strAgency As String = lvw.Items(databasenumber).SubItems(3).Text
        Dim strKind As String = lvw.Items(databasenumber).SubItems(4).Text
        Dim strSkillsEquipment As String = lvw.Items(databasenumber).SubItems(5).Text
        Dim strQualifications As String = lvw.Items(databasenumber).SubItems(6).Text
        Dim blnActive As Boolean = ConvertStringToBoolean(lvw.Items(databasenumber).SubItems(7).Text)
        Dim strPhone As String = lvw.Items(databasenumber).SubItems(8).Text
        Dim strMobile As String = lvw.Items(databasenumber).SubItems(9).Text
        Dim strRF_Rx As String = lvw.Items(databasenumber).SubItems(10).Text
        Dim strRF_Tx As String = lvw.Items(databasenumber).SubItems(11).Text
        Dim strChannelName As String = lvw.Items(databasenumber).SubItems(12).Text
        Dim strTone As String = lvw.Items(databasenumber).SubItems(13).Text
        Dim strcomment As String = lvw.Items(databasenumber).SubItems(14).Text
        Dim strID As String = lvw.Items(databasenumber).SubItems(15).Text
        If Resource.MakeNewPerson(strName, strFirst, strAgency, strKind, strRF_Rx, strRF_Tx, strChannelName, strTone, strMobile, strSkillsEquipment, strQualifications, strcomment, strPhone, blnActive, strID, ShowMessage) Then
            ' On success the newest resource, at NumberOfResources - 1, is appended to the T-Card
            ' display, and SearchInProgress is set, which the export handlers read to decide
            ' whether to show the operational period dialog.
            frmSARTCards.AppendToDisplay((NumberOfResources - 1))
            SearchInProgress = True
        End If
    End Sub
    ''' <summary>
    ''' Writes the resource file field order: Name, First Name, Agency, Kind, Rx, Tx, Channel Name,
    ''' Tone, Mobile, Skills/Equipment, Qualifications, Comments, Landline, Active, ID. Every field,
    ''' the last one included, is followed by FileSeperator. Both branches of ForFile write the same
    ''' text.
    ''' </summary>
    Private Function MakeResourceStringForPerson(ByVal li As ListViewItem, ByVal ForFile As Boolean) As String
        Dim strResourceText As String
        ' strResourceText starts as Nothing; & treats it as empty, so the first field begins the
        ' string.
        strResourceText = strResourceText & li.SubItems(1).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(2).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(3).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(4).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(10).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(11).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(12).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(13).Text & FileSeperator

        strResourceText = strResourceText & li.SubItems(9).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(5).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(6).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(14).Text & FileSeperator
        strResourceText = strResourceText & li.SubItems(8).Text & FileSeperator
        If ForFile Then
            strResourceText = strResourceText & li.SubItems(7).Text & FileSeperator
        Else
            strResourceText = strResourceText & li.SubItems(7).Text & FileSeperator
        End If
        strResourceText = strResourceText & li.SubItems(15).Text & FileSeperator
        Return strResourceText

    End Function

    ''' <summary>
    ''' Formats one row as labelled lines, one field per line, in a reading order that differs from
    ''' the file order: Active follows Agency, and Mobile comes before Landline.
    ''' </summary>
    Private Function MakeResourceStringForPrinter(ByVal li As ListViewItem) As String
        Dim strResourceText As String
        strResourceText = strResourceText & "Name: " & li.SubItems(1).Text & ControlChars.CrLf
        strResourceText = strResourceText & "First Name: " & li.SubItems(2).Text & ControlChars.CrLf
        strResourceText = strResourceText & "Agency: " & li.SubItems(3).Text & ControlChars.CrLf

        strResourceText = strResourceText & "Active: " & li.SubItems(7).Text & ControlChars.CrLf
        strResourceText = strResourceText & "Kind Of Resource: " & li.SubItems(4).Text & ControlChars.CrLf
        strResourceText = strResourceText & "Skills/Equipment: " & li.SubItems(5).Text & ControlChars.CrLf
        strResourceText = strResourceText & "Qualifications/Certification: " & li.SubItems(6).Text & ControlChars.CrLf
        strResourceText = strResourceText & "Mobile/Cell: " & li.SubItems(9).Text & ControlChars.CrLf
        strResourceText = strResourceText & "Landline: " & li.SubItems(8).Text & ControlChars.CrLf
        strResourceText = strResourceText & "RF Receive: " & li.SubItems(10).Text & ControlChars.CrLf
        strResourceText = strResourceText & "RF Transmit: " & li.SubItems(11).Text & ControlChars.CrLf
        strResourceText = strResourceText & "RF Channel Name: " & li.SubItems(12).Text & ControlChars.CrLf
        strResourceText = strResourceText & "RF CTCSS/PL/ChannelGuard or Digital Squelch Code: " & li.SubItems(13).Text & ControlChars.CrLf
        strResourceText = strResourceText & "Comments: " & li.SubItems(14).Text & ControlChars.CrLf
        strResourceText = strResourceText & "ID: " & li.SubItems(15).Text & ControlChars.CrLf
        Return strResourceText

    End Function

    ''' <summary>
    ''' Returns the fifteen CSV headers, comma-joined, in the same order as the fields of
    ''' MakeResourceStringForCSVFile. The row argument is not needed for the header, and
    ''' PrintDatabaseToCSVFile passes Nothing.
    ''' </summary>
    Private Function MakeResourceStringTitleForCSVFile(ByVal li As ListViewItem) As String
        Dim strResourceTitle As String
        Dim comma As String = ","
        Dim strarray(14) As String

        strarray(0) = "Name"

        strarray(1) = "First Name"
        strarray(2) = "Agency"
        strarray(3) = "Active"
        strarray(4) = "Kind Of Resource"
        strarray(5) = "Skills/Equipment"
        strarray(6) = "Qualifications/Certification"
        strarray(7) = "Mobile/Cell"
        strarray(8) = "Landline"
        strarray(9) = "RF Receive"
        strarray(10) = "RF Transmit"
        strarray(11) = "RF Channel Name"
        strarray(12) = "Tone"
        strarray(13) = "Comments"
        strarray(14) = "ID"
        strResourceTitle = String.Join(comma, strarray)
        Return strResourceTitle
    End Function

    ''' <summary>
    ''' Builds one CSV record in reading order. Every field is wrapped in double quotes and any
    ''' quote inside it is doubled, so Jo "JJ" is written as "Jo ""JJ""", and a comma inside a field
    ''' stays within that field.
    ''' </summary>
    Private Function MakeResourceStringForCSVFile(ByVal li As ListViewItem) As String
        Dim phonefix As String
        Dim mobilefix As String
        Dim comma As String = ","
        Dim strarray(14) As String
        strarray(0) = """" & li.SubItems(1).Text.Replace("""", """""") & """"

        strarray(1) = """" & li.SubItems(2).Text.Replace("""", """""") & """"
        strarray(2) = """" & li.SubItems(3).Text.Replace("""", """""") & """"
        strarray(3) = """" & li.SubItems(7).Text.Replace("""", """""") & """"
        strarray(4) = """" & li.SubItems(4).Text.Replace("""", """""") & """"
        strarray(5) = """" & li.SubItems(5).Text.Replace("""", """""") & """"
        strarray(6) = """" & li.SubItems(6).Text.Replace("""", """""") & """"
        ' A phone value made only of digits is reformatted by digit groups. 5551234567 becomes
        ' "555 123 4567". 1234567 gives " 123 4567", and Trim removes the leading space left by
        ' the empty first group. A value with a leading zero is kept as it is, zero included.
        If li.SubItems(9).Text.Length > 0 AndAlso TestInput.IsWholeNumber(li.SubItems(9).Text) = True AndAlso Not li.SubItems(9).Text.StartsWith("0") Then
            mobilefix = CLng(li.SubItems(9).Text).ToString("###### ### ####").Trim
        Else
            mobilefix = li.SubItems(9).Text
        End If
        strarray(7) = """" & mobilefix.Replace("""", """""") & """"
        ' The landline in column 8 gets the same digit-group formatting as the mobile number
        ' above.
        If li.SubItems(8).Text.Length > 0 AndAlso TestInput.IsWholeNumber(li.SubItems(8).Text) = True AndAlso Not li.SubItems(8).Text.StartsWith("0") Then
            phonefix = CLng(li.SubItems(8).Text).ToString("###### ### ####").Trim
        Else
            phonefix = li.SubItems(8).Text
        End If
        strarray(8) = """" & phonefix.Replace("""", """""") & """"
        strarray(9) = """" & li.SubItems(10).Text.Replace("""", """""") & """"
        strarray(10) = """" & li.SubItems(11).Text.Replace("""", """""") & """"
        strarray(11) = """" & li.SubItems(12).Text.Replace("""", """""") & """"
        strarray(12) = """" & li.SubItems(13).Text.Replace("""", """""") & """"
        ' Comments are the only field passed through ReplaceCRLFWithTwiddle before quoting.
        strarray(13) = """" & ReplaceCRLFWithTwiddle(li.SubItems(14).Text).Replace("""", """""") & """"
        strarray(14) = """" & li.SubItems(15).Text.Replace("""", """""") & """"
        Dim strResource As String = String.Join(comma, strarray)

        Return strResource
    End Function

    ''' <summary>
    ''' Clearing these globals marks the view as closed and the database count as zero; mnuImport
    ''' reads NumberOfDatabaseResources = 0 as the sign to start from an empty array.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        DatabaseViewFormOpen = False
        NumberOfDatabaseResources = 0
    End Sub

    ''' <summary>
    ''' Builds one text of the AddTitle heading, the resource file name and a labelled block per
    ''' shown row, with a blank line between blocks, and hands it to PrintListView. Only the rows
    ''' now shown are printed, so a filter limits the printout.
    ''' </summary>
    Private Sub PrintDatabaseToPrinter(ByVal lvw As ListView)
        'this procedure grabs the ListView database and sends it to the printer
        If lvw.Items.Count = 0 Then MsgBox("Nothing to print", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, Title) : Exit Sub
        Dim strResourceText As String
        Dim largeItem As ListViewItem
        strResourceText = AddTitle()
        strResourceText = strResourceText & "Resource Filename: " & ResourceFileName & ControlChars.CrLf & ControlChars.CrLf
        For Each largeItem In lvw.Items
            strResourceText = strResourceText & MakeResourceStringForPrinter(largeItem) & ControlChars.CrLf
        Next

        PrintListView(strResourceText)

    End Sub

    Private Sub PrintListView(ByVal strtext As String)
        ' Print database to Printer
        Dim frm As New frmSelectPrinter
        frm.Icon = Me.Icon
        ' Nothing is printed unless the printer selection dialog returns OK.
        If frm.ShowDialog <> DialogResult.OK Then Exit Sub
        frmLog.PrintListViewNow(strtext, False)
    End Sub

    Private Sub mnuPrintToPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintToPrinter.Click
        PrintDatabaseToPrinter(lvwDatabase)
    End Sub

    Private Sub mnuPrintToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintToFile.Click
        PrintDatabaseToFile(lvwDatabase)
    End Sub

    ''' <summary>
    ''' Writes the same labelled text as PrintDatabaseToPrinter to a .txt file chosen in a save
    ''' dialog. The file name in the heading is ResourceFileName, not the output file.
    ''' </summary>
    Private Sub PrintDatabaseToFile(ByVal lvw As ListView)
        'this procedure grabs the ListView database and sends it to a file
        Dim FO As FileOpsReadWriteText

        Dim openFile As New Windows.Forms.SaveFileDialog
        If lvw.Items.Count = 0 Then MsgBox("Nothing to print", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, Title) : Exit Sub

        Dim strResourceText As String = AddTitle()
        strResourceText = strResourceText & "Resource Filename: " & ResourceFileName & ControlChars.CrLf & ControlChars.CrLf
        Dim Resource As ListViewItem
        For Each Resource In lvw.Items
            strResourceText = strResourceText & MakeResourceStringForPrinter(Resource) & ControlChars.CrLf
        Next
        Dim strfilename As String
        FreeSpaceWarning()

        FO = New FileOpsReadWriteText("txt", "Text", openFile)
        FO.TextSave = strResourceText
        If FO.FileSaveText Then
            strfilename = FO.FileNameAndPath
            MsgBox(strfilename & " created", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
        Else
            MsgBox("Unable to save file" & strfilename, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If

    End Sub

    Private Sub mnuToCSVFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToCSVFile.Click
        PrintDatabaseToCSVFile(lvwDatabase)
    End Sub

    ''' <summary>
    ''' Writes the header from MakeResourceStringTitleForCSVFile and then one record per shown row,
    ''' checked or not, to a .csv file the user picks.
    ''' </summary>
    Private Sub PrintDatabaseToCSVFile(ByVal lvw As ListView)
        'this procedure grabs the ListView database and sends it to a file
        Dim FO As FileOpsReadWriteText

        Dim openFile As New Windows.Forms.SaveFileDialog
        If lvw.Items.Count = 0 Then MsgBox("Nothing to print", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, Title) : Exit Sub

        Dim strResourceText As String
        strResourceText = strResourceText & MakeResourceStringTitleForCSVFile(Nothing) & ControlChars.CrLf
        Dim Resource As ListViewItem
        For Each Resource In lvw.Items
            strResourceText = strResourceText & MakeResourceStringForCSVFile(Resource) & ControlChars.CrLf
        Next
        Dim strfilename As String
        FreeSpaceWarning()
        FO = New FileOpsReadWriteText("csv", "Text", openFile)
        FO.TextSave = strResourceText
        If FO.FileSaveText Then
            strfilename = FO.FileNameAndPath
            MsgBox(strfilename & " created", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
        Else
            MsgBox("Unable to save file" & strfilename, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
        End If

    End Sub

    Private Sub mnuExportToCSVFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportToCSVFile.Click
        ' All rows are checked first, since ExportDatabaseToCSVFile writes only checked rows; the
        ' checks are left set afterwards.
        CheckAllItems(lvwDatabase, True)
        ExportDatabaseToCSVFile(lvwDatabase, False)
    End Sub

    ''' <summary>
    ''' Writes the checked rows as CSV in resource file order under a header naming those fields in
    ''' that order. Unlike PrintDatabaseToCSVFile it uses file order rather than reading order and
    ''' skips unchecked rows; when Importing is True the saved path becomes ResourceFileName.
    ''' </summary>
    Private Sub ExportDatabaseToCSVFile(ByVal lvw As ListView, ByVal Importing As Boolean)
        Dim FO As FileOpsReadWriteText
        Dim openFile As New Windows.Forms.SaveFileDialog
        Dim strResourcefile As String
        Dim strResourceText As String
        Dim lvi As ListViewItem
        If lvw.CheckedItems.Count = 0 Then MsgBox("Nothing to Export to CSV File", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, Title) : Exit Sub
        strResourceText = "Name,First Name,Agency,Kind Of Resource,Radio Frequency Receive,Radio Frequency Transmit,Channel Name,Tone,Mobile Phone Number," & _
         "Skills/Equipment,Qualifications,Comments,Phone Number,Active,ID" & ControlChars.CrLf

        For Each lvi In lvw.Items
            If lvi.Checked Then strResourceText = strResourceText & MakeResourceStringForCSVPerson(lvi) & ControlChars.CrLf
        Next
        FreeSpaceWarning()
        FO = New FileOpsReadWriteText("csv", "Text", openFile)
        FO.TextSave = strResourceText
        If FO.FileSaveText Then
            strResourcefile = FO.FileNameAndPath
            MsgBox(strResourcefile & " created", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            If Importing Then ResourceFileName = strResourcefile
        Else
            MsgBox("Unable to save resource file" & strResourcefile, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, Title)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same order as MakeResourceStringForPerson.
    ''' The header written in ExportDatabaseToCSVFile follows this order.
    ''' </summary>
    Private Function MakeResourceStringForCSVPerson(ByVal li As ListViewItem) As String
        Dim strResourceText As String
        Dim comma As String = ","

        ' Each field is quoted with inner quotes doubled, and every field, the last one included,
        ' is followed by a comma.
        strResourceText = strResourceText & """" & li.SubItems(1).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(2).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(3).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(4).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(10).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(11).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(12).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(13).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(9).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(5).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(6).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(14).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(8).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(7).Text.Replace("""", """""") & """" & comma
        strResourceText = strResourceText & """" & li.SubItems(15).Text.Replace("""", """""") & """" & comma
        Return strResourceText

    End Function


End Class
