''' <summary>
''' Lets the user edit a list of NonICS titles read from a file and pick one colour for them, then
''' writes both back encrypted. On load, lboNonICS is filled through
''' frmNonCommandStructure.LoadNonICSFile, and the file's last line is read as a KnownColor number
''' that GetColor turns into a pending colour. Edits, moves, default reloads and colour acceptance
''' change only the list box and the pending fields mNonICSColorsKnownColor and mNonICSColors,
''' setting Edited and enabling Save. Save encrypts every title plus the colour number, writes them
''' with FileOperations.SaveEditedNonICSFile, and only after that succeeds copies the colour into
''' the globals and refreshes the titles, labels and label colours on frmNonCommandStructure.
''' </summary>
Public Class frmEditNonICS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removed and Edited are the unsaved-change flags that btnCancel_Click checks before closing
    ''' without a prompt; a successful save resets both.
    ''' </summary>
    Private Removed As Boolean = False
    Private Edited As Boolean = False
    ''' <summary>
    ''' SelectedIndex and SelectedItem mirror the list box selection, kept current by
    ''' lboResource_SelectedIndexChanged; DoOpenClick replaces the entry at this stored index rather
    ''' than reading the list box again.
    ''' </summary>
    Private SelectedIndex As Integer
    Private SelectedItem As String
    ''' <summary>
    ''' Path of the titles file that is written on save; the Load handler overwrites any value
    ''' passed to the constructor with NonICSFilename.
    ''' </summary>
    Private NonICS As String

    ''' <summary>
    ''' Pending colour as a KnownColor number, set by GetColor or btnAcceptColor_Click_1; it reaches
    ''' the global NonICSColorsKnownColor only on a successful save.
    ''' </summary>
    Private mNonICSColorsKnownColor As Integer
    Private mNonICSColors As Color
    '!<summary>Creates frmEditNonICS</summary>
    '!<eventType></eventType>
    '!<eventDescription></eventDescription>

    Public Sub New()
        MyBase.New()

        'This call is required by the Win Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    '!<summary>Overloaded Constructor for frmEditNonICS</summary>
    '!<eventType></eventType>
    '!<eventDescription></eventDescription>
    '!<parameterList>
    '! <parameter name="_NonICS"></parameter>
    '!</parameterList>

    Public Sub New(ByVal _NonICS As String)
        MyBase.New()

        InitializeComponent()

        NonICS = _NonICS


    End Sub

    '!<summary>Load Help Interface</summary>
    '!<eventType>Button Click</eventType>
    '!<eventDescription>Help Interface activated</eventDescription>
    '!<parameterList>
    '! <parameter name="sender"></parameter>
    '! <parameter name="e"></parameter>
    '!</parameterList>
    Private Sub btnHelpInitializeIncident_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Show the help page for this form.
        Globals.Form.CreateControl()
        ' Passes Globals.Form as the help owner, which is why CreateControl is called on it first;
        ' focus then goes back to the list.
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "editNonICS.htm") 'gets help file from global variable
        lboNonICS.Select()
    End Sub

    '!<summary>Cancel Button</summary>
    '!<eventType>Button Click</eventType>
    '!<eventDescription>Does not accept edits</eventDescription>
    '!<parameterList>
    '! <parameter name="sender"></parameter>
    '! <parameter name="e"></parameter>
    '!</parameterList>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Any unsaved edit needs a Yes to discard it; answering No keeps the form open with the
        ' list focused.
        If Edited _
       Or Removed Then
            If MsgBox("The defaults have changed. Are you sure you want to discard the changes?", MsgBoxStyle.YesNo, Title) <> MsgBoxResult.Yes Then
                lboNonICS.Select()
                Exit Sub
            Else

                Me.Close()
            End If
        Else

            Me.Close()
        End If

    End Sub

    '!<summary>Load Event for Form class frmEditNonICS</summary>
    '!<eventType>Form Load.</eventType>
    '!<eventDescription>Calls the relevent modules to populate the form with data.</eventDescription>
    '!<parameterList>
    '! <parameter name="sender">Object, system generated</parameter>
    '! <parameter name="e">EventArgs, system generated</parameter>
    '!</parameterList>
    '!<notes>Upon Completion app will be showing form</notes>

    Private Sub frmAccessForms_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        NonICS = NonICSFilename
        ' Sets an initial pending colour from the global value; FillNonICSBox below calls GetColor
        ' again with the number stored in the file, so the file's colour wins.
        GetColor(NonICSColorsKnownColor)
        'Disable the close
        CloseButton.Disable(Me)
        btnHelp.Enabled = HelpExists

        ' The box is not cleared here, so this relies on the form opening with an empty list.
        FillNonICSBox(NonICSFilename)
        FillColors()

        ' Selecting the first entry fires lboResource_SelectedIndexChanged, which fills txtEdit
        ' and lblColor with that title.
        lboNonICS.SelectedIndex = 0
        lboNonICS.Select()
        lboNonICS.Focus()
        btnSave.Enabled = False
        ' Cleared here and set again only by a successful save, so a caller can tell whether the
        ' file was rewritten.
        NonICSEdited = False

    End Sub

    ''' <summary>
    ''' Shows the current global colour of each resource type in its own panel, Panel1 through
    ''' Panel15.
    ''' </summary>
    Private Sub FillColors()
        Panel1.BackColor = Command
        Panel2.BackColor = Aircraft
        Panel3.BackColor = ATV
        Panel4.BackColor = Crew
        Panel5.BackColor = Dozer
        Panel6.BackColor = Engine
        Panel7.BackColor = GroundSearcher
        Panel8.BackColor = GroundVehicle
        Panel9.BackColor = Helicopter
        Panel10.BackColor = HorsePatrol
        Panel11.BackColor = K9
        Panel12.BackColor = Miscellaneous
        Panel13.BackColor = Personnel
        Panel14.BackColor = WaterCraft
        Panel15.BackColor = Empty

    End Sub
    '!<summary>Updates the NonICS listbox</summary>
    '!<eventType>Form Load.</eventType>
    '!<eventDescription>Calls the relevent modules to populate the form with data.</eventDescription>
    '!<parameterList>
    '! <parameter name="strFilename"></parameter>
    '!</parameterList>
    Private Sub FillNonICSBox(ByVal strFilename As String)
        Dim int As Integer
        Dim strNonICS As String = frmNonCommandStructure.LoadNonICSFile(strFilename)

        ' The file text is one title per line with the colour number on the last line. For "A",
        ' "B", "141" each followed by a new line, Split gives A, B, 141 and a trailing empty
        ' string.
        Dim nonarray() As String = Split(strNonICS, ControlChars.NewLine)
        ' Drops the final element, the empty string after the last new line, leaving A, B, 141.
        ReDim Preserve nonarray(nonarray.Length - 2)
        ' Stops one short of the end so the colour line is not added as a title; in the example
        ' only A and B are listed.
        For int = 0 To nonarray.Length - 2
            lboNonICS.Items.Add(nonarray(int))
        Next
        ' The remaining last element is the colour number; CInt raises an exception if that line
        ' is not numeric.
        GetColor(CInt(nonarray(nonarray.Length - 1)))
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DoOpenClick()

    End Sub
    '!<summary>Handles the edit button</summary>
    '!<eventType>Button Click.</eventType>
    '!<eventDescription>Edits the selected item in the listbox.</eventDescription>
    '!<parameterList>
    '! <parameter name="sender"></parameter>
    '! <parameter name="e"></parameter>
    '!</parameterList>
    Private Sub DoOpenClick()

        Dim strBin As String
        Dim lintIndex As Integer

        ' A replacement needs a target, so with no selection the first entry is selected instead
        ' and nothing changes.
        If lboNonICS.SelectedIndex < 0 Then
            MsgBox("Nothing selected", MsgBoxStyle.Information, Title)
            lboNonICS.SelectedIndex = 0
            lboNonICS.Select()
            lboNonICS.Focus()
            Exit Sub
        End If
        ' Leading spaces and tabs are removed before the check, so input made only of whitespace
        ' counts as nothing entered.
        strBin = StringManipulation.StripLeadingSpaces(txtEdit.Text)
        strBin = StringManipulation.RemoveTabs(strBin)

        If strBin = "" _
     Or strBin.Length = 0 Then
            MsgBox("Nothing entered", MsgBoxStyle.Information, Title)
            txtEdit.Focus()
            Exit Sub
        End If

        ' Copied first because RemoveAt can fire SelectedIndexChanged and overwrite the
        ' SelectedIndex field before the insert uses it.
        lintIndex = SelectedIndex
        lboNonICS.Items.RemoveAt(SelectedIndex)
        lboNonICS.Items.Insert(lintIndex, strBin)
        ' Reselecting the new text fires the change handler, which refreshes txtEdit and lblColor
        ' with the stored value.
        lboNonICS.SelectedIndex = lintIndex
        lboNonICS.Select()
        lboNonICS.Focus()

        Edited = True
        btnSave.Enabled = True

    End Sub

    '!<summary>Handles the save button</summary>
    '!<eventType>Button Click.</eventType>
    '!<eventDescription>Saves the edited list</eventDescription>
    '!<parameterList>
    '! <parameter name="sender"></parameter>
    '! <parameter name="e"></parameter>
    '!</parameterList>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' An empty list would give a file holding only a colour line, so saving is refused.
        If lboNonICS.Items.Count <= 0 Then
            MsgBox("Cannot save a file with no Headers.", MsgBoxStyle.Information, Title)
            Return
        End If
        Dim i As Integer
        Dim items As Object
        ' One slot per title plus one more; for 3 titles the array has indices 0 to 3, and index 3
        ' holds the colour.
        Dim str(lboNonICS.Items.Count - 1 + 1) As String

        ' The last slot of str is written from the pending colour.

        i = 0
        For Each items In lboNonICS.Items
            str(i) = frmCommandStructure.Crypt(CStr(items))
            i += 1
        Next
        ' Writes the pending colour number, in the same encrypted form, as the last line, which is
        ' where FillNonICSBox expects it on the next load.
        str(i) = frmCommandStructure.Crypt(CStr(mNonICSColorsKnownColor))
        i += 1

        ' On a failed write the method returns with the form open and the globals and flags
        ' unchanged.
        If Not FileOperations.SaveEditedNonICSFile(NonICS, str) Then Exit Sub

        'set the global file name and color to the new file
        'names 
        NonICSColorsKnownColor = mNonICSColorsKnownColor
        ' The pending colour becomes global only here, after the file has been written.
        NonICSColors = mNonICSColors

        Removed = False
        Edited = False
        NonICSEdited = True
        frmNonCommandStructure.ReLoadNonICSTitles(NonICSFilename)
        ReLoadNonICSLabels()
        frmNonCommandStructure.ColorNonICSLabels()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rewrites the text of every occupied cell in the NonCommandLabels grid with its title from
    ''' NonICSTitles, looked up by the cell's numeric ID. Cells with an empty ID are skipped.
    ''' </summary>
    Private Sub ReLoadNonICSLabels()
        Dim i As Integer
        Dim id As String
        Dim level As Integer
        Dim item As String
        Dim prefix As String = ""

        For i = 0 To NumberOfNonCommandLabels - 1
            For level = 0 To NumberOfNonCommandColumns - 1


                If NonCommandLabels(i, level).ID <> "" Then


                    item = TestInput.ExtractFromParenthesesOn(NonCommandLabels(i, level).NonICSLabel.Text, prefix)
                    id = NonICSTitles(CInt(NonCommandLabels(i, level).ID))
                    ' When prefix holds text after the extraction call, it is kept after the
                    ' title, separated by a space; otherwise the label shows the title alone.
                    If prefix.Length > 0 Then
                        NonCommandLabels(i, level).NonICSLabel.Text = id & " " & prefix

                    Else
                        NonCommandLabels(i, level).NonICSLabel.Text = id
                    End If
                End If
            Next
        Next
    End Sub

 
    '!<summary>Handles the nonICS listbox</summary>
    '!<eventType>List Box Selected Index Changed</eventType>
    '!<eventDescription>Sets the selected item on the listbox to the selected value.</eventDescription>
    '!<parameterList>
    '! <parameter name="sender"></parameter>
    '! <parameter name="e"></parameter>
    '!</parameterList>
    Private Sub lboResource_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboNonICS.SelectedIndexChanged
        ' Runs on every selection change, including the ones the code makes itself, and keeps the
        ' stored index and text used by DoOpenClick in step.
        SelectedIndex = lboNonICS.SelectedIndex
        SelectedItem = CStr(lboNonICS.SelectedItem)
        txtEdit.Text = SelectedItem
        lblColor.Text = SelectedItem
    End Sub

    Private Sub txtEdit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdit.KeyUp

        ' Enter in the text box commits the edit, the same as the Edit button.
        If e.KeyCode = Keys.Enter Then
            DoOpenClick()
        End If
    End Sub
    ''' <summary>
    ''' Scratch indexes shared by the move routines and reassigned at the start of each move.
    ''' </summary>
    Private mSelectedIndex As Integer
    Private mOtherIndex As Integer

    '!<summary>Handles the up button</summary>
    '!<eventType>Button Click.</eventType>
    '!<eventDescription>Moves the selected item up</eventDescription>
    '!<parameterList>
    '! <parameter name="sender"></parameter>
    '! <parameter name="e"></parameter>
    '!</parameterList>
    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MoveUp()
    End Sub
    ''' <summary>
    ''' Swaps the selected entry with the one above it. With index 2 selected, the entry at 1 is
    ''' copied to 3 and the original at 1 is removed, so the entries at 1 and 2 trade places and the
    ''' selection moves to 1.
    ''' </summary>
    Private Sub MoveUp()
        ' The first entry cannot move up; it beeps instead.
        If Me.lboNonICS.SelectedIndex = 0 Then
            Beep()
            Exit Sub
        End If
        mSelectedIndex = Me.lboNonICS.SelectedIndex
        mOtherIndex = mSelectedIndex - 1
        Me.lboNonICS.Items.Insert(mSelectedIndex + 1, Me.lboNonICS.Items.Item(mOtherIndex))
        Me.lboNonICS.Items.RemoveAt(mOtherIndex)
        UpdateNonICS()
        Me.lboNonICS.SelectedIndex = mSelectedIndex - 1
        Edited = True
        btnSave.Enabled = True
        btnEdit.Enabled = True
        SelectedIndex = mSelectedIndex - 1

    End Sub
    '!<summary>Handles the down button</summary>
    '!<eventType>Button Click.</eventType>
    '!<eventDescription>Moves the selected item down</eventDescription>
    '!<parameterList>
    '! <parameter name="sender"></parameter>
    '! <parameter name="e"></parameter>
    '!</parameterList>
    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MoveDown()
    End Sub
    ''' <summary>
    ''' Swaps the selected entry with the one below it. With index 2 selected, the entry at 3 is
    ''' inserted at 2, which pushes the old copy to 4, and that copy is removed.
    ''' </summary>
    Private Sub MoveDown()
        If Me.lboNonICS.SelectedIndex = Me.lboNonICS.Items.Count - 1 Then
            Beep()
            Exit Sub
        End If
        mSelectedIndex = Me.lboNonICS.SelectedIndex
        mOtherIndex = mSelectedIndex + 1
        Me.lboNonICS.Items.Insert(mSelectedIndex, Me.lboNonICS.Items.Item(mOtherIndex))
        Me.lboNonICS.Items.RemoveAt(mOtherIndex + 1)
        UpdateNonICS()
        Me.lboNonICS.SelectedIndex = mSelectedIndex + 1
        Edited = True
        btnSave.Enabled = True
        btnEdit.Enabled = True
        SelectedIndex = mSelectedIndex + 1
    End Sub
    ''' <summary>
    ''' Rebuilds lboNonICS from a copy in ListBox1 without changing the order. Clearing drops the
    ''' selection, so every caller sets SelectedIndex again afterwards.
    ''' </summary>
    Private Sub UpdateNonICS()
        Dim i As Integer
        ListBox1.Items.Clear()

        For i = 0 To Me.lboNonICS.Items.Count - 1
            Me.ListBox1.Items.Add(Me.lboNonICS.Items.Item(i))
        Next

        Me.lboNonICS.Items.Clear()
        For i = 0 To Me.ListBox1.Items.Count - 1
            Me.lboNonICS.Items.Add(Me.ListBox1.Items.Item(i))
        Next


    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MoveUp()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MoveDown()
    End Sub

    ''' <summary>
    ''' Moves the selected entry to the top. With index 3 selected, a copy goes to 0, the original
    ''' shifts to 4, and RemoveAt(4) deletes it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.lboNonICS.SelectedIndex = 0 Then
            Beep()
            Exit Sub
        End If
        mSelectedIndex = Me.lboNonICS.SelectedIndex
        mOtherIndex = mSelectedIndex
        Me.lboNonICS.Items.Insert(0, lboNonICS.Items.Item(mOtherIndex))
        Me.lboNonICS.Items.RemoveAt(mOtherIndex + 1)
        UpdateNonICS()
        Me.lboNonICS.SelectedIndex = 0
        Edited = True
        btnSave.Enabled = True
        btnEdit.Enabled = True
        SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Moves the selected entry to the bottom by appending a copy and removing the original at its
    ''' unchanged index; the last entry beeps instead.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.lboNonICS.SelectedIndex = Me.lboNonICS.Items.Count - 1 Then
            Beep()
            Exit Sub
        End If
        mSelectedIndex = Me.lboNonICS.SelectedIndex
        mOtherIndex = mSelectedIndex + 1
        Me.lboNonICS.Items.Insert(Me.lboNonICS.Items.Count, lboNonICS.Items.Item(mSelectedIndex))
        Me.lboNonICS.Items.RemoveAt(mSelectedIndex)
        UpdateNonICS()
        Me.lboNonICS.SelectedIndex = Me.lboNonICS.Items.Count - 1
        Edited = True
        btnSave.Enabled = True
        btnEdit.Enabled = True
        SelectedIndex = Me.lboNonICS.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Reloads the list from the file named by NonICS with every ".txt" in the path replaced by
    ''' ".org", after confirmation; the colour stored in that file becomes the pending colour.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If MsgBox("Confirm you want to load the default list of NonICS Titles?", MsgBoxStyle.YesNo, Title) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        lboNonICS.Items.Clear()
        Dim strTemp As String = NonICS
        strTemp = strTemp.Replace(".txt", ".org")
        FillNonICSBox(strTemp)
        lboNonICS.SelectedIndex = 0
        Edited = True
        btnSave.Enabled = True
        btnEdit.Enabled = True
        SelectedIndex = 0
    End Sub


    Private Sub btnEdit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        DoOpenClick()
    End Sub

    ''' <summary>
    ''' Reloads the defaults from NonICSFilename with ".crs" replaced by ".org". The result only
    ''' counts as an edit, so nothing is written until Save.
    ''' </summary>
    Private Sub btnDefault_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        If MsgBox("Confirm you want to load the default list of Field Resource titles?", MsgBoxStyle.YesNo, Title) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        lboNonICS.Items.Clear()
        Dim strTemp As String = NonICSFilename
        strTemp = strTemp.Replace(".crs", ".org")
        FillNonICSBox(strTemp)
        lboNonICS.SelectedIndex = 0
        Edited = True
        btnSave.Enabled = True
        btnEdit.Enabled = True
        SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills ListBox2 with KnownColor values 28 to 167, so list position n always stands for
    ''' KnownColor n + 28. NonColor is selected when it falls in that range; otherwise 28 is used.
    ''' </summary>
    Private Sub GetColor(ByVal NonColor As Integer)
        Dim strColor As String
        'default setting enum value
        Dim clr As Integer = 28

        Dim index As Integer
        ListBox2.Items.Clear()
        For index = 28 To 167
            strColor = Convert.ToString(Color.FromKnownColor(CType(index, System.Drawing.KnownColor)))
            ' Color.ToString gives "Color [Name]"; cutting the first 7 characters and the closing
            ' bracket leaves the name. For "Color [Red]", 11 characters long, Substring(7, 3)
            ' gives "Red".
            strColor = strColor.Substring(7, strColor.Length - 8)
            If index = NonColor Then clr = index
            ListBox2.Items.Add(strColor)

        Next

        ' Setting the index also fires ListBox2_SelectedIndexChanged, which previews the same
        ' colour on lblColor.
        ListBox2.SelectedIndex = clr - 28
        lblColor.BackColor = Color.FromKnownColor(CType(clr, System.Drawing.KnownColor))
        mNonICSColorsKnownColor = clr
        mNonICSColors = Color.FromKnownColor(CType(clr, System.Drawing.KnownColor))

    End Sub
    ''' <summary>
    ''' Only previews the highlighted colour; the choice is not kept until btnAcceptColor_Click_1.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        lblColor.BackColor = Color.FromKnownColor(CType(ListBox2.SelectedIndex + 28, System.Drawing.KnownColor))

    End Sub

    Private Sub btnAcceptColor_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptColor.Click
        Edited = True
        btnSave.Enabled = True
        ' Converts the list position back to a KnownColor number with the same offset of 28 that
        ' GetColor uses. It marks the form edited so the colour is written on save.
        mNonICSColorsKnownColor = ListBox2.SelectedIndex + 28
        mNonICSColors = Color.FromKnownColor(CType(ListBox2.SelectedIndex + 28, System.Drawing.KnownColor))

    End Sub



End Class
