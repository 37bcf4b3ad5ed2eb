' Runs the T-card board and its menus. Right or middle clicks on card labels work as cut and
' paste: the first click on a card picks it up, and a second click drops it on an empty slot or
' onto a team card. The pending pick lives in mFromLabelText (non-empty means a card is held),
' mfromLabel, mfromColumn and the custom cursor myCursor, and each finishing or cancelling path
' resets the text to "" and the cursor to default. Column sorts run Copy, Array.Sort over the
' whole myperson array, CloseUpSorted on the chosen column, then UndoSort. Labels are named "row
' column", and their Tag holds the number GetResourceNumber maps into myperson, with -1 treated as
' an empty slot.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.DateTime
Imports System.Drawing

Partial Public Class frmSARTCards
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checked by the transparent-icons toggle, which refreshes the kind-of-resource table images
    ''' only when this is set.
    ''' </summary>
    Dim WithEvents F2 As frmKindOfResource

    ''' <summary>
    ''' Acts only on right or middle clicks and splits each label's Name on a space, so part 0 is
    ''' the row and part 1 the column. A click on a card with nothing held picks it up. A click on
    ''' an empty slot drops the held card there after status checks. A click on another card adds
    ''' the held resource to that card if it is a team.
    ''' </summary>
    Private Sub lblLabelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lblLabel As Label = CType(sender, Label)
        ' mLabelName is what ColumnSelected and the sort menus match against the column titles; it
        ' is cleared on every click and set again only by a label tagged -2.
        mLabelName = ""
        Dim LabelName() As String
        If e.Button = MouseButtons.Right Or e.Button = MouseButtons.Middle Then
            ' A -2 tagged label cancels any pending pick and records its own Name for the sort
            ' menus instead of taking part in a move.
            If lblLabel.Tag Is "-2" Then 'Right mouse
                Me.Cursor = Cursors.Default
                mFromLabelText = ""
                mLabelName = lblLabel.Name
                Return
            End If
            ' An empty target pastes the held card if there is one; with nothing held, the click
            ' only restores the default cursor.
            If lblLabel.Text = "" Then
                If mFromLabelText <> "" Then
                    Dim name As String
                    Dim resourceNumber As Integer
                    Dim resourceNumberToEdit As Integer
                    ' The held card is found through the Tag of the label it was cut from, not
                    ' through the target, which has no resource yet.
                    resourceNumberToEdit = GetResourceNumber(CInt(mfromLabel.Tag))

                    LabelName = lblLabel.Name.Split(" "c)
                    'Move the row

                    If CInt(LabelName(1)) <> 1 Then
                        ' Any column other than 1 needs a check-in date, so column 0 needs both
                        ' dates and column 5 needs check-in before its own test. CheckedIn shows
                        ' its own message, so this path only cancels the pick.
                        If CheckedIn(resourceNumberToEdit) = False Then
                            Me.Cursor = Cursors.Default
                            mFromLabelText = ""
                            lblLabel.Focus()
                            Return
                        End If
                    End If

                    ' Column 0 additionally needs a check-out date; CheckedOut reports the failure
                    ' itself.
                    If CInt(LabelName(1)) = 0 Then
                        If CheckedOut(resourceNumberToEdit) = False Then
                            Me.Cursor = Cursors.Default
                            mFromLabelText = ""
                            lblLabel.Focus()
                            Return
                        End If
                    End If

                    ' Column 5 does not refuse a resource without an out-of-service date but asks
                    ' first. Yes stamps a CheckedOut time via AddTime before the move proceeds; No
                    ' cancels the pick.
                    If CInt(LabelName(1)) = 5 Then
                        If OutOfService(resourceNumberToEdit) = False Then
                            If MsgBox(MakeName(resourceNumberToEdit) + " is not Out Of Service.  Checkout anyway?", MsgBoxStyle.YesNo, Title) <> MsgBoxResult.Yes Then
                                Me.Cursor = Cursors.Default
                                mFromLabelText = ""
                                lblLabel.Focus()
                                Return
                            Else
                                AddTime(resourceNumberToEdit, Columns.CheckedOut)
                            End If
                        End If
                    End If
                    ' The source label's text, colour and Tag are read into the target before
                    ' EmptyLabel is called on the source, so the target keeps the card's label
                    ' number.
                    lblLabel.Text = mFromLabelText
                    mfromLabel.Text = "" 'delete label cut from
                    lblLabel.BackColor = mfromLabel.BackColor
                    lblLabel.Tag = mfromLabel.Tag 'Label number of cut from label
                    EmptyLabel(mfromLabel)

                    mFromLabelText = ""

                    ' Row and column are re-read from the target's name, and the resource is
                    ' looked up through the Tag just copied, so the person record matches the slot
                    ' the card now occupies.
                    LabelName = lblLabel.Name.Split(" "c)
                    resourceNumberToEdit = GetResourceNumber(CInt(lblLabel.Tag))
                    myperson(resourceNumberToEdit).Row = CInt(LabelName(0))
                    myperson(resourceNumberToEdit).Column = CInt(LabelName(1))
                    AddTime(resourceNumberToEdit)
                    ' Logging and the team-member update both need the column the card left;
                    ' mfromColumn is cleared only after these calls.
                    AddToLog(resourceNumberToEdit, mfromColumn)
                    AddTimeToTeamMembers(resourceNumberToEdit, mfromColumn, GetStatus(resourceNumberToEdit), myperson(resourceNumberToEdit).Column)
                    AddImages(resourceNumberToEdit, lblLabel)
                    mfromColumn = Nothing
                    Me.Cursor = Cursors.Default
                Else
                    Me.Cursor = Cursors.Default
                    Return
                End If
            Else
                ' A first click on a card records its text, label and column and switches to
                ' myCursor, which the double-click and table-button handlers test to see that a
                ' pick is pending.
                If mFromLabelText = "" Then
                    mFromLabelText = lblLabel.Text
                    mfromLabel = lblLabel
                    LabelName = lblLabel.Name.Split(" "c)
                    mfromColumn = CInt(LabelName(1))
                    Me.Cursor = myCursor
                Else
                    'Add the label cut from to the label pasted to
                    Dim fromResourceNumber As Integer
                    Dim toResourceNumber As Integer
                    Dim name As String

                    ' The second click landed on another card. A negative resource number on
                    ' either side stops with a message but leaves the pick held.
                    toResourceNumber = GetResourceNumber(CInt(lblLabel.Tag))
                    If toResourceNumber < 0 Then
                        MsgBox("Problem A")
                        Return
                    End If

                    fromResourceNumber = GetResourceNumber(CInt(mfromLabel.Tag))
                    If fromResourceNumber < 0 Then
                        MsgBox("Problem B")
                        Return
                    End If

                    ' Clicking the held card itself simply cancels the pick.
                    If toResourceNumber = fromResourceNumber Then
                        mFromLabelText = ""
                        Me.Cursor = Cursors.Default
                        Return
                    End If
                    ' A held team can never be dropped onto another card, whether the target is a
                    ' team or not.
                    If myperson(fromResourceNumber).IsTeam Then
                        Dim msg As String
                        msg = "Cannot add a team to another resource or team."
                        MsgBox(msg, MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, Title)
                        mFromLabelText = ""
                        Me.Cursor = Cursors.Default
                        Return
                    End If
                    'Is toResource a team?
                    If myperson(toResourceNumber).IsTeam Then
                        LabelName = lblLabel.Name.Split(" "c)
                        ' Only a checked-in resource may join a team; the failure message comes
                        ' from CheckedIn.
                        If CheckedIn(fromResourceNumber) = False Then
                            Me.Cursor = Cursors.Default
                            mFromLabelText = ""
                            lblLabel.Focus()
                            Return
                        End If

                        'Add from resource to the team
                        frmCreateTeam.AddPersonToTeam(fromResourceNumber, toResourceNumber)
                        ' The team name is rebuilt with its crew count in parentheses after
                        ' RemoveParentheses is applied, e.g. a team that now has 3 crew members
                        ' ends in " (3)". The team's card is then redrawn in its own slot.
                        name = myperson(toResourceNumber).Name
                        name = RemoveParentheses(name)
                        myperson(toResourceNumber).Name = name + " (" + System.Convert.ToString(myperson(toResourceNumber).CrewMembers.Count) + ")"

                        'Copy to table everything for the team
                        CopyPersonToLabel(toResourceNumber, myperson(toResourceNumber).Row, myperson(toResourceNumber).Column)
                    End If
                    ' When the target is not a team the drop changes nothing; either way the pick
                    ' ends here.
                    mFromLabelText = ""
                    Me.Cursor = Cursors.Default
                End If
            End If
            Return
        End If
    End Sub

    ''' <summary>
    ''' A right or middle click on the form or board background cancels a pending move.
    ''' </summary>
    Private Sub Form1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, Panel1.MouseDown
        If e.Button = MouseButtons.Right Or e.Button = MouseButtons.Middle Then
            ' A label sender cancels only when tagged -2, while the form or Panel1 as sender
            ' always cancels.
            If TypeOf (sender) Is Label Then
                Dim mylabel As Label
                mylabel = CType(sender, Label)
                If mylabel.Tag Is "-2" Then
                    Me.Cursor = Cursors.Default
                    mFromLabelText = ""
                End If
            Else
                Me.Cursor = Cursors.Default
                mFromLabelText = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Double-click opens the add dialog on an empty slot (Tag -1) or an edit dialog on a filled
    ''' card. It is ignored while a pick is pending, so editing cannot disturb a move in progress.
    ''' </summary>
    Private Sub lblLabelDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.Cursor Is myCursor Then
            Return
        End If
        ' Under Option Strict Off the length converts to Boolean, so any non-zero length means a
        ' card is held.
        If mFromLabelText.Length Then
            Return
        End If

        Dim mylabel As Label
        mylabel = CType(sender, Label)
        If CInt(mylabel.Tag) = -1 Then
            Dim formAdd As New frmAddNewCard(True)
            formAdd.Icon = Icon
            formAdd.ShowDialog()
        Else

            If mylabel.Text <> Nothing AndAlso mylabel.Text.Length > 0 Then
                Dim resourceNumberToEdit As Integer
                resourceNumberToEdit = GetResourceNumber(CInt(mylabel.Tag))
                ' A resource with crew members first goes through frmEditOrRemove to choose which
                ' resource to edit; a choice of -1 means the user backed out.
                If myperson(resourceNumberToEdit).CrewMembers.Count > 0 Then
                    Dim form As New frmEditOrRemove(resourceNumberToEdit)
                    form.Icon = Icon
                    form.ShowDialog()
                    If form.ResourceNumberToEdit = -1 Then
                        Return
                    Else
                        resourceNumberToEdit = form.ResourceNumberToEdit
                    End If
                End If
                EditResource(resourceNumberToEdit)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the team editor or the searcher editor modally depending on IsTeam, then calls
    ''' FocusLabel for the same resource once the dialog closes.
    ''' </summary>
    Public Shared Sub EditResource(ByVal resourcenumber As Integer)
        If myperson(resourcenumber).IsTeam Then
            Dim form2 As New frmEditTeam(resourcenumber)
            form2.ShowDialog()
            FocusLabel(resourcenumber)
        Else
            Dim form2 As New frmEditSearcher(resourcenumber)
            form2.ShowDialog()
            FocusLabel(resourcenumber)
        End If
    End Sub

    ''' <summary>
    ''' NoDate marks an unset check-in. On failure this shows its own message, so callers only reset
    ''' the pick and return.
    ''' </summary>
    Private Function CheckedIn(ByVal resourcenumber As Integer) As Boolean
        If myperson(resourcenumber).DateCheckIn = NoDate Then
            MsgBox(MakeName(resourcenumber) + " is not checked in.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Title)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same pattern as CheckedIn but tests the check-out date and reports a missing one.
    ''' </summary>
    Private Function CheckedOut(ByVal resourcenumber As Integer) As Boolean
        If myperson(resourcenumber).DateCheckOut = NoDate Then
            MsgBox(MakeName(resourcenumber) + " is not checked out.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Title)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Unlike the two checks above, this shows no message, leaving the caller to ask the user.
    ''' </summary>
    Private Function OutOfService(ByVal resourcenumber As Integer) As Boolean
        If myperson(resourcenumber).DateOutOfService = NoDate Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' A right or middle click on a table button while a card is held starts a new team from the
    ''' held resource. The button's Tag is used as the team name for frmCreateTeam.
    ''' </summary>
    Private Sub TableButton_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> MouseButtons.Right And e.Button <> MouseButtons.Middle Then
            Return
        End If

        ' myCursor is set only when lblLabelMouseDown picks up a card, so without a held card this
        ' handler does nothing.
        If Me.Cursor Is myCursor Then
            mLabelName = ""
            Dim middleButton As Button
            middleButton = CType(sender, Button)
            Dim name As String
            Dim resourceNumber As Integer
            Dim FromName As String
            Dim resourceNumberToEdit As Integer
            resourceNumberToEdit = GetResourceNumber(CInt(mfromLabel.Tag))
            Dim arr() As String
            arr = mfromLabel.Name.Split(CChar(" "))
            ' The column comes from the source label's name; a card outside column 1 must be
            ' checked in before it can form a team.
            If CInt(arr(1)) <> 1 Then
                If CheckedIn(resourceNumberToEdit) = False Then
                    Me.Cursor = Cursors.Default
                    mFromLabelText = ""
                    Return
                End If
            End If
            If myperson(resourceNumberToEdit).IsTeam Then
                MsgBox("Cannot add a team to a team.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, Title)
                Me.Cursor = Cursors.Default
                mFromLabelText = ""
                Return
            End If

            ' The button's Tag supplies the name that frmCreateTeam is constructed with.
            name = CStr(middleButton.Tag)
            Dim displayMessage As String
            arr = mfromLabel.Name.Split(" "c)
            If CInt(arr(1)) <> 1 Then
                If CheckedIn(resourceNumberToEdit) = False Then
                    Me.Cursor = Cursors.Default
                    mFromLabelText = ""
                    Return
                End If

            End If
            ' The dialog receives the resource and the label it came from. After it closes, the
            ' pick is cleared whatever the dialog did.
            Dim form2 As New frmCreateTeam(name)
            form2.Icon = Icon
            form2.Create = True
            form2.MemberResourceNumber = resourceNumberToEdit
            form2.FromLabel = mfromLabel
            form2.ShowDialog()
            mFromLabelText = ""
            mfromColumn = Nothing
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Copy must run before Array.Sort, because the sort reorders the whole myperson array and
    ''' Restore relies on the snapshot.
    ''' </summary>
    Private Sub mnuSortByResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSortByResource.Click
        Dim whichcolumn As Integer
        whichcolumn = ColumnSelected()

        Copy(whichcolumn)
        Array.Sort(myperson, New ResourceComparer)
        CloseUpSorted(whichcolumn)
        UndoSort(whichcolumn)

    End Sub

    ''' <summary>
    ''' Maps mLabelName to a column index by matching the six column title texts in order. Example:
    ''' a name equal to ColumnTitle(3).Text gives 3. With no match it shows a message and returns 1.
    ''' </summary>
    Private Function ColumnSelected() As Integer
        Dim column As Integer

        column = -1
        Select Case mLabelName
            Case ColumnTitle(0).Text
                column = 0
            Case ColumnTitle(1).Text
                column = 1
            Case ColumnTitle(2).Text
                column = 2
            Case ColumnTitle(3).Text
                column = 3
            Case ColumnTitle(4).Text
                column = 4
            Case ColumnTitle(5).Text
                column = 5
        End Select
        If column = -1 Then
            MsgBox("Problem in Column Selected")
            Return 1
        End If
        Return column
    End Function

    ''' <summary>
    ''' Repacks one column in sorted order from row 0. Example: cards at rows 2, 5 and 9 end up at
    ''' rows 0, 1 and 2, and rows 3 up to the last row are emptied.
    ''' </summary>
    Private Sub CloseUpSorted(ByVal whichcolumn As Integer)
        Dim i As Integer
        Dim k As Integer
        Dim index As Integer

        index = 0
        ' The array is already sorted, so walking it in order and counting placed cards in index
        ' lays the column out in sort order from row 0.
        For i = 0 To myperson.Length - 1
            k = i
            'Myperson sorted may contain a -1 if it was a deleted resource
            If k = -1 Then
            Else
                If myperson(k).Column = whichcolumn Then
                    CopyPersonToLabel(k, index, whichcolumn)
                    myperson(k).Row = index
                    myperson(k).Column = whichcolumn
                    index = index + 1
                End If
            End If
        Next
        ' Slots below the last placed card, up to NumberOfLabels - 1, are cleared so no stale
        ' cards remain.
        For i = index To NumberOfLabels - 1
            EmptyLabel(i, whichcolumn)
        Next
    End Sub

    ''' <summary>
    ''' Shifts every card in a column down one row and leaves row 0 empty. It refuses an empty
    ''' column or one whose last slot is already used.
    ''' </summary>
    Private Sub MoveDown(ByVal whichcolumn As Integer)
        Dim i As Integer
        Dim matched As Integer
        Dim resourceNumber As Integer
        Dim startAtRow As Integer

        matched = 0
        startAtRow = -1
        ' One pass counts the column's cards and finds its highest occupied row. Example: cards at
        ' rows 0 and 2 give a count of 2 and startAtRow 2.
        For i = 0 To myperson.Length - 1
            If myperson(i).Column = whichcolumn Then
                matched = matched + 1
                If myperson(i).Row > startAtRow Then
                    startAtRow = myperson(i).Row
                End If
            End If
        Next
        If matched = 0 Then
            MsgBox("That column is empty.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Return
        End If
        ' startAtRow is the highest occupied row; the column is refused when that row is the last
        ' one, NumberOfLabels - 1.
        If startAtRow = NumberOfLabels - 1 Then
            MsgBox("The last slot is not empty.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Title)
            Return
        End If
        ' Working bottom-up moves each card into the row below before that row could be
        ' overwritten. Example, rows 0 and 2 filled: row 2 goes to 3, empty row 1 clears row 2,
        ' row 0 goes to 1, and row 0 is emptied last.
        For i = startAtRow To 0 Step -1
            If CStr(Globals.labels(i, whichcolumn).Tag) = "-1" Then
                EmptyLabel(i + 1, whichcolumn)
            Else
                resourceNumber = GetResourceNumberFromRow(i, whichcolumn)
                If i <> -1 Then
                    CopyPersonToLabel(resourceNumber, i + 1, whichcolumn)
                    myperson(resourceNumber).Row = i + 1
                    myperson(resourceNumber).Column = whichcolumn
                Else
                    MsgBox("Error in MoveDown")
                End If
            End If
        Next
        EmptyLabel(0, whichcolumn)
        Return
    End Sub

    Private Sub mnuSortByName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSortByName.Click
        Dim whichcolumn As Integer
        whichcolumn = ColumnSelected()
        Copy(whichcolumn)
        Array.Sort(myperson, New NameComparer)
        CloseUpSorted(whichcolumn)
        UndoSort(whichcolumn)
    End Sub

    ''' <summary>
    ''' Shown right after every sort; Yes puts back the snapshot taken by Copy.
    ''' </summary>
    Private Sub UndoSort(ByVal whichcolumn As Integer)
        Dim answer As MsgBoxResult
        answer = MsgBox("Sorted.  Undo sort?", MsgBoxStyle.YesNo, Title)
        If answer = MsgBoxResult.Yes Then
            Restore(whichcolumn)
        End If
    End Sub

    ''' <summary>
    ''' The cards as they stood before the last sort; Restore puts them back.
    ''' </summary>
    Private mSortedFrom() As Person

    ''' <summary>
    ''' Keeps the cards before a sort of the column, which reorders the whole myperson array.
    ''' </summary>
    Private Sub Copy(ByVal whichcolumn As Integer)
        mSortedFrom = CType(myperson.Clone, Person())
    End Sub

    ''' <summary>
    ''' Undoes the sort: the cards and the column's slots return to where they were at Copy.
    ''' </summary>
    Private Sub Restore(ByVal whichcolumn As Integer)
        ' After the snapshot replaces myperson, only the sorted column is cleared and redrawn,
        ' since only that column was repacked. Each card whose Column matches is placed at its
        ' stored Row.
        myperson = mSortedFrom
        EmptyColumn(whichcolumn)
        For i As Integer = 0 To NumberOfResources - 1
            If myperson(i).Column = whichcolumn Then CopyPersonToLabel(i, myperson(i).Row, whichcolumn)
        Next
    End Sub

    ''' <summary>
    ''' Works like the other sort handlers but maps the column inline. If mLabelName matches no
    ''' title, whichcolumnOZ keeps its default 0 and column 0 is sorted.
    ''' </summary>
    Private Sub mnuSortByAgency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSortByAgency.Click
        'Sorted page 1=0, page 2=1 etc
        Dim whichcolumnOZ As Integer

        Select Case mLabelName
            Case ColumnTitle(0).Text
                whichcolumnOZ = 0
            Case ColumnTitle(1).Text
                whichcolumnOZ = 1
            Case ColumnTitle(2).Text
                whichcolumnOZ = 2
            Case ColumnTitle(3).Text
                whichcolumnOZ = 3
            Case ColumnTitle(4).Text
                whichcolumnOZ = 4
            Case ColumnTitle(5).Text
                whichcolumnOZ = 5
        End Select

        Copy(whichcolumnOZ)
        Array.Sort(myperson, New AgencyComparer)
        CloseUpSorted(whichcolumnOZ)
        UndoSort(whichcolumnOZ)
    End Sub

    ''' <summary>
    ''' Imports resources from a text file. Each line is counted against the free slots, and the run
    ''' reports how many were imported and how many were skipped as duplicates.
    ''' </summary>
    Private Sub mnuOpenResourceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenResourceFile.Click
        Dim status As Boolean
        Dim fileText As New System.Collections.ArrayList()
        Dim fileNameAndPath As String

        Dim dlg As OpenFileDialog
        dlg = New OpenFileDialog

        Dim search As Boolean
        ' SearchInProgress is captured before the import, so the operational period dialog depends
        ' on the state before this load.
        search = SearchInProgress
        NumberImportedIntoDatabase = 0
        NumberDuplicatesIntoDatabase = 0

        Dim f As New FileOpsReadWriteText(ResourceFileExtension, "Text", dlg)
        status = f.FileOpenAndReadTextArray()
        If status = True Then
            fileNameAndPath = f.FileNameAndPath
            ResourceFileName = fileNameAndPath
            fileText = f.TextLoadArray 'arraylist containing file text
            Dim msg As String
            'Resize myperson resource array and populate it
            If NumberOfResources = 0 Then
                ' With no resources yet, myperson is reset to a zero-length array before the
                ' import fills it.
                ReDim myperson(-1)
            End If
            ' The import is refused when the total would exceed the slot count. Example: 40 lines
            ' plus 70 existing resources against 100 labels gives 110, so MessageRestart is shown
            ' and nothing is loaded.
            If fileText.Count + NumberOfResources > NumberOfLabels Then
                MessageRestart(fileText.Count + NumberOfResources, NumberOfLabels)
                Return
            End If
            status = ExtractResourcesFromResourceLoad(fileText)
            If status = False Then
                Return
            End If
            If NumberImportedIntoDatabase = 0 Then
                msg = "No resources imported. All duplicates."
                MsgBox(msg, MsgBoxStyle.Information, Title)
            Else
                AddToLog("Imported " + CStr(NumberImportedIntoDatabase) + " resources to T-Cards from " + ResourceFileName, True)
                msg = CStr(NumberImportedIntoDatabase) + " resources imported." + vbCrLf + CStr(NumberDuplicatesIntoDatabase) + " duplicates not imported."
                MsgBox(msg, MsgBoxStyle.Information, Title)
            End If
            If Not search Then 'First resource load for searching
                Dim form As New frmOperationalPeriod
                form.Icon = Icon
                form.ShowDialog()
            End If
        Else
            MsgBox("Unable to open resource file" + fileNameAndPath, MsgBoxStyle.Information, Title)
        End If

    End Sub

    ''' <summary>
    ''' Saving the resource file only shows the under-construction notice, using the clicked menu
    ''' item's text.
    ''' </summary>
    Private Sub mnuSaveResourceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveResourceFile.Click
        Dim menuItem As String
        menuItem = CType(sender, MenuItem).Text
        UnderConstruction(menuItem)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuSearchByLastName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearchByLastName.Click
        Dim form As frmSearch
        form = New frmSearch(SearchByEnum.Name)
        form.Icon = Icon
        form.ShowDialog()
    End Sub

    Private Sub mnuSearchByAgency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearchByAgency.Click
        Dim form As New frmSearchList(SearchByEnum.Agency)
        form.Icon = Icon
        form.ShowDialog()
    End Sub

    Private Sub mnuSearchByKindOfResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearchByKindOfResource.Click
        Dim form As New frmSearchList(SearchByEnum.KindOfResource)
        form.Icon = Icon
        form.ShowDialog()
    End Sub

    Private Sub mnuSearchBySkillEquipment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearchBySkillEquipment.Click
        Dim form As frmSearchList
        form = New frmSearchList(SearchByEnum.SkillsAndEquipment)
        form.Icon = Icon
        form.ShowDialog()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim form As New frmAbout
        form.Icon = Icon
        form.ShowDialog()
    End Sub

    Private Sub mnuPrintToBMPFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintToBMPFile.Click
        SaveScreenToBMPFile()
    End Sub

    Private Sub mnuPrintToPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintToPrinter.Click

        Dim form As frmSelectPrinter
        form = New frmSelectPrinter

        ' DoEvents lets pending repaints run, and the capture is taken before the printer dialog
        ' opens, so the dialog is not in the image.
        System.Windows.Forms.Application.DoEvents()
        bmp = CreateScreenshot(captureArea.Form)
        form.Icon = Icon
        If form.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        PrintBMP()
    End Sub

    ''' <summary>
    ''' The toggle picks the transparent or white image list. The table, the table buttons and the
    ''' card icons are then refreshed, with card icons skipped while icons are hidden.
    ''' </summary>
    Private Sub mnuTransparentIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTransparentIcons.Click
        mnuTransparentIcons.Checked = Not mnuTransparentIcons.Checked 'toggle the checked value
        If mnuTransparentIcons.Checked = True Then
            myImageList = ImageListTrans
        Else
            myImageList = ImageListWhite
        End If
        ChangeTableImages()
        ChangeTableButtonImages()
        If Not mnuHideIcons.Checked Then
            ChangeLabelImages()
        End If

        If Not IsNothing(F2) Then
            frmKindOfResource.ChangeTableImages()
        End If
    End Sub

    ''' <summary>
    ''' Applies image n to Table(n) for n from 0 to 13, one image per table entry.
    ''' </summary>
    Private Sub ChangeTableImages()
        Dim index As Integer

        Dim item As Label
        index = 0
        AddImageToLabel(Table(index), 0)
        index = index + 1
        AddImageToLabel(Table(index), 1)
        index = index + 1
        AddImageToLabel(Table(index), 2)
        index = index + 1
        AddImageToLabel(Table(index), 3)
        index = index + 1
        AddImageToLabel(Table(index), 4)
        index = index + 1
        AddImageToLabel(Table(index), 5)
        index = index + 1
        AddImageToLabel(Table(index), 6)
        index = index + 1
        AddImageToLabel(Table(index), 7)
        index = index + 1
        AddImageToLabel(Table(index), 8)
        index = index + 1
        AddImageToLabel(Table(index), 9)
        index = index + 1
        AddImageToLabel(Table(index), 10)
        index = index + 1
        AddImageToLabel(Table(index), 11)
        index = index + 1
        AddImageToLabel(Table(index), 12)
        index = index + 1
        AddImageToLabel(Table(index), 13)
        Return
    End Sub

    ''' <summary>
    ''' Applies image n to TableButton(n) for n from 0 to 13, matching ChangeTableImages.
    ''' </summary>
    Private Sub ChangeTableButtonImages()
        Dim i As Integer

        Dim index As Integer

        Dim item As Button
        index = 0
        AddImageToButton(TableButton(index), 0)
        index = index + 1
        AddImageToButton(TableButton(index), 1)
        index = index + 1
        AddImageToButton(TableButton(index), 2)
        index = index + 1
        AddImageToButton(TableButton(index), 3)
        index = index + 1
        AddImageToButton(TableButton(index), 4)
        index = index + 1
        AddImageToButton(TableButton(index), 5)
        index = index + 1
        AddImageToButton(TableButton(index), 6)
        index = index + 1
        AddImageToButton(TableButton(index), 7)
        index = index + 1
        AddImageToButton(TableButton(index), 8)
        index = index + 1
        AddImageToButton(TableButton(index), 9)
        index = index + 1
        AddImageToButton(TableButton(index), 10)
        index = index + 1
        AddImageToButton(TableButton(index), 11)
        index = index + 1
        AddImageToButton(TableButton(index), 12)
        index = index + 1
        AddImageToButton(TableButton(index), 13)
        Return
    End Sub

    ''' <summary>
    ''' Only resources whose row and column are both non-negative have a card on the board, so only
    ''' those get images.
    ''' </summary>
    Private Sub ChangeLabelImages()
        Dim i As Integer
        Dim row As Integer
        Dim column As Integer

        If NumberOfResources = 0 Then
            Return
        End If

        For i = 0 To myperson.Length - 1
            row = myperson(i).Row
            column = myperson(i).Column
            If row >= 0 AndAlso column >= 0 Then
                AddImages(i, Globals.labels(row, column))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors ChangeLabelImages, removing images from the same set of placed cards.
    ''' </summary>
    Private Sub HideLabelImages()
        Dim i As Integer
        Dim row As Integer
        Dim column As Integer

        If NumberOfResources = 0 Then
            Return
        End If

        For i = 0 To myperson.Length - 1
            row = myperson(i).Row
            column = myperson(i).Column
            If row >= 0 AndAlso column >= 0 Then
                RemoveImageFromLabel(Globals.labels(row, column))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Restoring a status replaces the current incident, so an incident in progress must be cleared
    ''' first or the open is abandoned.
    ''' </summary>
    Private Sub mnuOpenStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenStatus.Click
        Dim log As New System.Collections.ArrayList()

        If SearchInProgress Then
            Dim result As MsgBoxResult
            result = MsgBox("You already have an incident in progress.  Do you want to clear all resources?", MsgBoxStyle.YesNo, Title)
            If result = MsgBoxResult.Yes Then
                ClearResources()
            Else
                Return
            End If
        End If

        Dim fileNameAndPath As String
        Dim status As Boolean
        Dim f As New FileOpsReadWriteText(StatusFileExtension, "Text", OpenFileDialog1)
        status = f.FileOpenAndReadTextArray()
        If status = True Then
            fileNameAndPath = f.FileNameAndPath
            log = f.TextLoadArray
            status = ExtractResourcesFromStatusLoad(log)
            If status = False Then
                MsgBox(fileNameAndPath + " is not a valid file", MsgBoxStyle.Information, Title)
                Return
            End If
            SearchInProgress = True
            InitializeMenu()
        Else
            MsgBox("Unable to open status file" + fileNameAndPath, MsgBoxStyle.Information, Title)
            Return
        End If

        ' The log and incident-info files share the status file's base name with their own
        ' extensions. The log is appended to the board log, and the info file's text becomes the
        ' form title.
        fileNameAndPath = RemoveExtension(fileNameAndPath, StatusFileExtension) + "." + LogStatusFileExtension
        If FileExists(fileNameAndPath) = False Then
            MsgBox(fileNameAndPath + " does not exist", MsgBoxStyle.Exclamation, Title)
            Return
        End If
        Dim strText As String

        'Open the incident log file and add all entries to the log
        strText = ReadTextFile(fileNameAndPath)
        AddToLog(strText)

        'Open the incident info file and put the data into the form title
        fileNameAndPath = RemoveExtension(fileNameAndPath, LogStatusFileExtension) + "." + OPFileExtension
        If FileExists(fileNameAndPath) = False Then
            MsgBox(fileNameAndPath + " does not exist", MsgBoxStyle.Exclamation, Title)
            Return
        End If
        strText = ReadTextFile(fileNameAndPath)
        Globals.frmSARTCards.Text = strText

    End Sub

    Private Sub mnuSaveStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveStatus.Click
        SaveStatus()

    End Sub

    ''' <summary>
    ''' Loads the demo resources and draws them. The operational period dialog appears only when no
    ''' incident was running, and the board is then marked as in progress.
    ''' </summary>
    Private Sub mnuOpenDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenDemo.Click
        Setup()
        AddToLog("Copied " + CStr(NumberOfResources) + " resources to T-Cards from Demo", True)
        Display()
        If SearchInProgress = False Then 'First resource load for searching
            Dim form2 As New frmOperationalPeriod
            form2.Icon = Icon
            form2.ShowDialog()
        End If
        SearchInProgress = True
        InitializeMenu()
    End Sub

    ''' <summary>
    ''' Nothing is cleared unless an incident is in progress. After confirming, the user may save
    ''' the status first.
    ''' </summary>
    Private Sub mnuClearResources_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearResources.Click

        If SearchInProgress = True Then
            Dim answer As MsgBoxResult
            answer = MsgBox("Confirm, clear all resources and the log file?", MsgBoxStyle.YesNo, Title)
            If answer = MsgBoxResult.Yes Then
                answer = MsgBox("Would you like to save the status before clearing the resources?", MsgBoxStyle.YesNo, Title)
                If answer = MsgBoxResult.Yes Then
                    SaveStatus()
                End If
                ClearResources()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the title, slots, resources and the command and non-command structure labels. It also
    ''' clears both flags and the log, so the next load counts as a first load.
    ''' </summary>
    Private Sub ClearResources()
        Globals.frmSARTCards.Text = " SAR T-Cards "
        EmptyLabels()
        DeleteResources()
        frmCommandStructure.InitializeICSLabels()
        frmNonCommandStructure.InitializeNonICSLabels()
        SearchInProgress = False
        OutOfRoom = False
        'Log
        strLog.Clear()
        InitializeMenu()
    End Sub

End Class
