' Presents a grid of Label controls held in the shared NonCommandLabels array, each named "row
' column". Column 0 holds position titles read from a shifted-text file, and the other cells hold
' resource cards taken from the shared pool mArrayOfIds. The label handlers are Shared and reach
' the open form through shared fields that the Load handler sets, so InitializeNonICSLabels must
' build the labels and Load must run before any click is handled. Cards are placed from a dialog
' or the insert menus starting at a chosen empty cell, moved with a two-click middle-button
' pick-up and drop, and removed back into the pool. The grid can also be printed or saved as a
' JPEG image of the form.
#Region " Imports "

Imports System.Drawing.Printing

#End Region     ' Imports

''' <summary>
''' Most members are Shared because InitializeNonICSLabels attaches Shared handlers to labels it
''' creates without a form, so the shared fields below point at whichever instance last ran Load.
''' </summary>
Public Class frmNonCommandStructure

    ''' <summary>
    ''' Print job for the Print menu; created in Load and filled by pd_PrintPage with the image
    ''' PrintForm captured just before printing.
    ''' </summary>
    Private WithEvents pd As PrintDocument

    ''' <summary>
    ''' Shared handlers cannot use Me, so Load stores the open form here; the mouse and double-click
    ''' handlers read and set its Cursor, and Cursor Is myCursor is the flag for "a label is being
    ''' carried".
    ''' </summary>
    Public Shared myForm As Form
    ''' <summary>
    ''' Set in Load from the designer's ImageList1 and ContextMenu1 so shared code can reach them
    ''' without an instance.
    ''' </summary>
    Public Shared myImageList As ImageList
    Public Shared mContextMenu1 As ContextMenu
    ''' <summary>
    ''' Starts as a fresh ToolTip, but Load replaces it with the designer's ToolTip1, which
    ''' InitializeToolTip configures; Label_MouseHover sets text on whatever this holds.
    ''' </summary>
    Public Shared tt As New ToolTip
    ''' <summary>
    ''' The label last double-clicked, or last right-clicked while empty; InsertAllFieldResourcesH
    ''' and InsertAllFieldResourcesV start filling from its "row column" name, so it must be a grid
    ''' cell when an insert runs.
    ''' </summary>
    Public Shared myLabel As New Label

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The caller's ArrayList object itself becomes the shared pool, so ids removed here as cards
    ''' are placed are also gone from the caller's list, and every open instance sees the same pool.
    ''' </summary>
    Public Sub New(ByVal ArrayOfIds As ArrayList)
        InitializeComponent()
        mArrayOfIds = ArrayOfIds
    End Sub

    ''' <summary>
    ''' Wires this instance into the shared state, attaches the prebuilt labels to the panel, and
    ''' then reconciles the cards already on the grid with the current pool.
    ''' </summary>
    Private Sub frmNonCommandStructure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mnuHelp.Enabled = HelpExists

        ' intitialize the print document
        pd = New PrintDocument
        pd.DefaultPageSettings.Landscape = True

        ' save perent form, contextmenu and Panel...
        myForm = Me                       ' ... and need the form that contians it and ...
        myImageList = ImageList1          ' ... it's imagelist ...
        mContextMenu1 = ContextMenu1       ' ... and contextmenu ...

        Me.AutoScroll = True

        tt = ToolTip1
        ' Only attaches labels that InitializeNonICSLabels already created; if that has not run,
        ' the array holds no labels to attach.
        InitializeNonCommandLabels()

        tt = ToolTip1

        ' The three checks below must run in this order: missing cards are judged against the full
        ' pool before TestForExistingPersons removes placed ids from it, and reversed, every
        ' placed card would look missing and be cleared.
        MakeString.AddNonCommandToLog("Entering", True)

        ' Test for persons being missing from roster (that is, removed).
        TestForMissingPersons()

        ' resource might be being used for a different purpose, e.g., a engine is now member of a ground team.
        TestForCorrectKindOfResource()

        ' Remove cards that are already inserted so the same card can't be inserted twice.
        TestForExistingPersons()

        ' Focus starts on the top-left cell so the scrolled view begins at the top of the grid.
        NonCommandLabels(0, 0).NonICSLabel.Focus()

        InitializeToolTip()
    End Sub

    Private Sub InitializeToolTip()

        ' Tooltips appear 100 ms after the pointer rests, stay for 10 s, and take 500 ms to
        ' reappear when the pointer moves to another label.
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.InitialDelay = 100
        ToolTip1.ReshowDelay = 500

    End Sub

    ''' <summary>
    ''' Gives each prebuilt label the context menu and adds it to Panel1. The name "row column"
    ''' written here is what GetRowColumnFromLabelName later parses back into array indexes, for
    ''' example "3 2" gives row 3, column 2.
    ''' </summary>
    Private Sub InitializeNonCommandLabels()
        For row As Integer = 0 To NumberOfNonCommandLabels - 1
            For column As Integer = 0 To NumberOfNonCommandColumns - 1

                ' initialize context menu
                NonCommandLabels(row, column).NonICSLabel.ContextMenu = ContextMenu1

                ' set the name of the label
                NonCommandLabels(row, column).NonICSLabel.Name = row.ToString & " " & column.ToString

                ' add the lables
                Panel1.Controls.Add(NonCommandLabels(row, column).NonICSLabel)
            Next column
        Next row


    End Sub

    ''' <summary>
    ''' Rebuilds the shared grid: reloads titles and the title color from the file, creates one
    ''' Label per cell, lays it out and hooks the shared mouse handlers. It adds the labels to no
    ''' form; InitializeNonCommandLabels does that when a form loads.
    ''' </summary>
    Public Shared Sub InitializeNonICSLabels()
        Dim column As Integer
        Dim row As Integer
        Dim topAdds As Integer
        Dim X As Integer
        Dim Y As Integer
        ' Each column is 104 pixels wide and each row 24 pixels high, with an 8-pixel left margin;
        ' cell (2,3) lands at (8 + 3*104, 2*24) = (320, 48).
        X = 104
        Y = 0

        ' Must run before the loop, because column 0 text and color come from NonICSTitles and
        ' NonICSColors, which this fills.
        ReLoadNonICSTitles(NonICSFilename)

        ' ReDim without Preserve discards the previous grid, so every cell is recreated below.
        ReDim NonCommandLabels(NumberOfNonCommandLabels, NumberOfNonCommandColumns - 1)

        For row = 0 To NumberOfNonCommandLabels - 1
            For column = 0 To NumberOfNonCommandColumns - 1
                'Create New Label and Keep track of it.
                If column = 0 Then
                    NonCommandLabels(row, column).NonICSLabel = New Label
                    ' Tag "-1" marks a cell with no resource card; other code reads it back with
                    ' CType to Integer, and an Integer resource number replaces it when a card is
                    ' placed.
                    NonCommandLabels(row, column).NonICSLabel.Tag = "-1"
                    NonCommandLabels(row, column).NonICSLabel.Image = Nothing
                    NonCommandLabels(row, column).NonICSLabel.TextAlign = ContentAlignment.MiddleLeft
                    NonCommandLabels(row, column).NonICSLabel.Name = row.ToString & " " & column.ToString
                    NonCommandLabels(row, column).row = row
                    NonCommandLabels(row, column).column = 0
                    NonCommandLabels(row, column).ID = ""

                    ' Title rows get the file's text, the shared color, a border, centered text
                    ' and an ID equal to the row index; mnuRenamePosition later uses that ID to
                    ' index NonICSTitles. Rows beyond the title count stay blank like card cells.
                    If row < NonICSTitles.Length Then
                        NonCommandLabels(row, column).NonICSLabel.Text = NonICSTitles(row)
                        NonCommandLabels(row, column).NonICSLabel.BackColor = SetLabelColor()
                        NonCommandLabels(row, column).color = row
                        NonCommandLabels(row, column).ID = row.ToString
                        NonCommandLabels(row, column).NonICSLabel.BorderStyle = BorderStyle.FixedSingle
                        NonCommandLabels(row, column).NonICSLabel.TextAlign = ContentAlignment.MiddleCenter
                    Else
                        NonCommandLabels(row, column).NonICSLabel.Text = ""
                        NonCommandLabels(row, column).NonICSLabel.BackColor = Empty
                        NonCommandLabels(row, column).color = -1
                        NonCommandLabels(row, column).NonICSLabel.TextAlign = ContentAlignment.MiddleLeft
                    End If
                Else
                    ' Card cells start blank: no text or image, color -1, Tag "-1" and an empty
                    ' ID.
                    NonCommandLabels(row, column).NonICSLabel = New Label
                    NonCommandLabels(row, column).NonICSLabel.BackColor = Empty
                    NonCommandLabels(row, column).NonICSLabel.TextAlign = ContentAlignment.MiddleLeft
                    NonCommandLabels(row, column).color = -1
                    NonCommandLabels(row, column).NonICSLabel.Tag = "-1"
                    NonCommandLabels(row, column).NonICSLabel.Text = ""
                    NonCommandLabels(row, column).NonICSLabel.Image = Nothing
                    NonCommandLabels(row, column).ID = ""
                    NonCommandLabels(row, column).NonICSLabel.Name = row.ToString & " " & column.ToString
                End If
                'Calculate new positions for label.

                If column = 0 Then
                    ' topAdds is 0 in both branches and is added to X, so every column uses only
                    ' the 104-pixel step.
                    topAdds = 0
                Else
                    topAdds = 0
                End If
                NonCommandLabels(row, column).NonICSLabel.Location = New Point(8 + topAdds + (column * X), Y)


                'Add our new label into the panel.
                AddHandler NonCommandLabels(row, column).NonICSLabel.MouseDown, AddressOf lblLabelMouseDown
                ' Shared handlers are hooked here, so they work on any form the labels are later
                ' added to.
                AddHandler NonCommandLabels(row, column).NonICSLabel.DoubleClick, AddressOf lblLabelDoubleClick
                AddHandler NonCommandLabels(row, column).NonICSLabel.MouseHover, AddressOf Label_MouseHover
            Next column

            Y = Y + 24
        Next row

    End Sub


    ''' <summary>
    ''' Creates one bold header label per column at the grid's 104-pixel spacing, with Tag "-2" to
    ''' tell headers from cells, then captions, names and menus only as many headers as
    ''' NonCommandColumnNames has entries. Header names are column names rather than "row column",
    ''' so they cannot be parsed as grid positions.
    ''' </summary>
    Private Sub InitializeNonCommandColumns()
        Dim Y As Integer
        Dim count As Integer

        Y = 0
        count = 104
        For x As Integer = 0 To NumberOfNonCommandColumns - 1
            NonCommandColumnTitle(x) = New Label
            NonCommandColumnTitle(x).Location = New Point(8 + (x * count), Y)
            NonCommandColumnTitle(x).Tag = "-2"
            NonCommandColumnTitle(x).Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            NonCommandColumnTitle(x).TextAlign = ContentAlignment.MiddleCenter ' 5/1/09

            Me.Panel1.Controls.Add(NonCommandColumnTitle(x))
        Next
        For x As Integer = 0 To NonCommandColumnNames.Length - 1
            NonCommandColumnTitle(x).Text = NonCommandColumnNames(x)
            NonCommandColumnTitle(x).Name = NonCommandColumnNames(x)
            NonCommandColumnTitle(x).ContextMenu = ContextMenu1
        Next x


    End Sub
    ''' <summary>
    ''' Single-card variant of the double-click handler: on an empty label it asks
    ''' frmNonCommandListOld for one resource number and places that card. The dialog's
    ''' ResourceNumber is -1 when nothing was chosen and -4 to remove the card on a full slot; any
    ''' other number on a full slot replaces the card after confirmation and logs the change.
    ''' </summary>
    Public Shared Sub lblLabelDoubleClickOld(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As frmNonCommandListOld
        Dim resourceNumber As Integer
        Dim IsEmpty As String = ""
        Dim myLabel As Label
        Dim ext As String = ""
        Dim lblName As String

        ' Check my form's cursor.
        '        -- if already in drop mode, abort
        If myForm.Cursor Is myCursor Then Exit Sub

        ' find label
        myLabel = CType(sender, System.Windows.Forms.Label)
        ' Only empty labels open the dialog, and only while the pool still has ids; otherwise the
        ' user is told all resources are inserted.
        If myLabel.Text.Length = 0 Then

            ' test for empty list
            If mArrayOfIds.Count = 0 Then
                MsgBox("All resources have been inserted.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)

                Exit Sub
            End If

            ' Tag holds either the string "-1" or an Integer resource number, and both convert
            ' here.
            Dim resourcenumberFromTag As Integer = CType(myLabel.Tag, Integer) ' save resource number (id) of currently assigned resource
            Dim myResource As String
            If resourcenumberFromTag = -1 Then
                myResource = ""
            Else
                myResource = MakeString.MakeName(resourcenumberFromTag)
            End If

            ' pop up a select form
            frm = New frmNonCommandListOld(mArrayOfIds, myLabel.Text, myResource)
            frm.Icon = myForm.Icon

            frm.ShowDialog()
            resourceNumber = frm.ResourceNumber

            ' if empty label, add resource card
            If resourcenumberFromTag = -1 Then
                ' Placing a card: the label takes the resource number as Tag, the person's color,
                ' images and formatted name; with UseCardsOnlyOnce the id also leaves the pool so
                ' the dialog will not offer it again.
                If resourceNumber <> -1 Then
                    ' Add resource number as tag, add background color, add name and add resource to use card once list

                    myLabel.Tag = resourceNumber
                    myLabel.BackColor = myperson(resourceNumber).Color
                    AddImages(resourceNumber, myLabel)
                    myLabel.Text = MakeName(resourceNumber)

                    ' now remove the ID from the list if in list
                    If UseCardsOnlyOnce = True Then
                        mArrayOfIds.Remove(myperson(resourceNumber).ID)
                    End If

                End If

                ' full slot
            Else
                If resourceNumber > -1 Then
                    ' Formatted names are compared rather than numbers, so choosing a resource
                    ' that displays the same name counts as no change and asks nothing.
                    If MakeString.MakeName(resourcenumberFromTag) <> MakeString.MakeName(resourceNumber) Then

                        If MsgBox("Confirm replace " _
                                  & MakeString.MakeName(resourcenumberFromTag) _
                                  & " with " & MakeString.MakeName(resourceNumber) & " as " _
                                  & TestInput.RemoveFromParenthesesOn(myLabel.Text) _
                                  & "?", MsgBoxStyle.YesNo, Title) = MsgBoxResult.Yes Then

                            myLabel.Tag = resourceNumber
                            myLabel.Image = Nothing
                            Dim s As String = TestInput.RemoveFromParenthesesOn(myLabel.Text)
                            myLabel.Text = s & " (" & MakeString.MakeName(resourceNumber) & ")"
                            MakeString.AddNonCommandToLog(MakeString.MakeName(resourcenumberFromTag) & " replaced with " & _
                                                          MakeString.MakeName(resourceNumber) & " as " & _
                                                          TestInput.RemoveFromParenthesesOn(myLabel.Text), True)
                        End If
                    End If
                ElseIf resourceNumber = -4 Then

                    ' remove name and change color to black
                    If MsgBox("Confirm remove " _
                              & MakeString.MakeName(resourcenumberFromTag) & " as " & _
                              TestInput.RemoveFromParenthesesOn(myLabel.Text) _
                              & "?", MsgBoxStyle.YesNo, Title) = MsgBoxResult.Yes Then

                        myLabel.Text = TestInput.RemoveFromParenthesesOn(myLabel.Text)
                        MakeString.AddNonCommandToLog(MakeString.MakeName(resourcenumberFromTag) & _
                                                       " removed as " & _
                                                       TestInput.RemoveFromParenthesesOn(myLabel.Text), True)


                        ' Tag goes back to "-1" so the slot counts as free again; the text keeps
                        ' only what RemoveFromParenthesesOn returned.
                        myLabel.Tag = "-1"

                    End If
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Pool of ids still available for placing; shared by every handler and passed to the dialogs
    ''' and insert methods. Entries are turned into resource numbers with GetResourceNumber before
    ''' indexing myperson.
    ''' </summary>
    Public Shared mArrayOfIds As New ArrayList            ' global list of peoples id's

    ''' <summary>
    ''' Current double-click handler: on an empty label it opens frmNonCommandList with the whole
    ''' pool and inserts the subset of ids the dialog returns, down the columns when the dialog's
    ''' Vertically flag is set and across the rows otherwise. Labels that already show text do
    ''' nothing.
    ''' </summary>
    Public Shared Sub lblLabelDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As frmNonCommandList
        Dim ArrayOfSubIds As New ArrayList          ' ids for each kind of resource
        Dim resourceNumber As Integer
        Dim IsEmpty As String = ""
        Dim myLabel As Label
        Dim ext As String = ""
        Dim lblName As String
        Dim nameOfResource As String

        ' Check my form's cursor.
        '        -- if already in drop mode, abort

        If myForm.Cursor Is myCursor Then Exit Sub

        ' find label
        myLabel = CType(sender, System.Windows.Forms.Label)
        ' Must be stored before the insert call below, because both insert methods take their
        ' starting cell from myLabel's name.
        frmNonCommandStructure.myLabel = myLabel    ' save for later use

        If myLabel.Text.Length = 0 Then

            ' test for empty list
            If mArrayOfIds.Count = 0 Then
                MsgBox("All resources have been inserted.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)
                Exit Sub
            End If

            Dim resourcenumberFromTag As Integer = CType(myLabel.Tag, Integer) ' save resource number (id) of currently assigned resource
            If resourcenumberFromTag = -1 Then
                nameOfResource = ""
            Else
                nameOfResource = MakeString.MakeName(resourcenumberFromTag)
            End If

            ' bring up non command list
            frm = New frmNonCommandList(mArrayOfIds, myLabel.Text, nameOfResource)
            frm.Icon = myForm.Icon
            frm.ShowDialog()
            resourceNumber = frm.ResourceNumber

            ArrayOfSubIds = frm.ArrayOfSubIds
            ' An empty selection from the dialog ends here without changing the grid or the pool.
            If ArrayOfSubIds.Count = 0 Then
                Exit Sub
            End If

            If frm.Vertically Then
                ' The pool goes in ByRef and the subset ByVal, but both are list objects, so
                ' removals made by the insert methods change these same lists.
                InsertAllFieldResourcesV(mArrayOfIds, ArrayOfSubIds)
            Else
                InsertAllFieldResourcesH(mArrayOfIds, ArrayOfSubIds)
            End If

        Else
            ' not now enabled
        End If

    End Sub
    ''' <summary>
    ''' Middle-button carry state: the picked-up label's text, the label itself and its column; text
    ''' "" means nothing is being carried.
    ''' </summary>
    Public Shared mFromNonCommandLabelText As String = ""
    Public Shared mfromNonCommandLabel As New Label
    Public Shared mfromNonCommandColumn As Integer
    Public Shared mNonCommandLabelName As String

    ''' <summary>
    ''' Middle button implements pick-up and drop in two clicks; right button records which label
    ''' the context menu acts on. Example: a middle-click on a filled label stores its text and
    ''' label and switches the cursor; a middle-click on an empty label then copies text, color,
    ''' Tag, image, border and alignment there, moves the record's ID, empties the source and
    ''' restores the cursor.
    ''' </summary>
    Public Shared Sub lblLabelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim mLabel As System.Windows.Forms.Label

        mLabel = CType(sender, System.Windows.Forms.Label)
        mNonCommandLabelName = "" ' clear out so the right-click isn't confused about selected resource
        If e.Button = Windows.Forms.MouseButtons.Middle Then

            ' first test to see if we are dragging to a non occupied label
            If mLabel.Text = "" AndAlso myForm.Cursor Is myCursor Then
                ' Dropping on an empty label; if nothing was picked up, the click only resets the
                ' cursor.
                If mFromNonCommandLabelText <> "" Then

                    Dim oldRow As Integer
                    Dim oldColumn As Integer
                    Dim mycolumn As Integer

                    mycolumn = mfromNonCommandLabel.Tag
                    Dim newRow As Integer
                    Dim newColumn As Integer

                    mLabel.Text = mFromNonCommandLabelText
                    mfromNonCommandLabel.Text = ""

                    mLabel.BackColor = mfromNonCommandLabel.BackColor
                    mLabel.Tag = mfromNonCommandLabel.Tag
                    mLabel.Image = mfromNonCommandLabel.Image
                    mLabel.ImageAlign = mfromNonCommandLabel.ImageAlign
                    mLabel.BorderStyle = mfromNonCommandLabel.BorderStyle
                    mfromNonCommandLabel.BorderStyle = BorderStyle.None
                    mLabel.TextAlign = mfromNonCommandLabel.TextAlign
                    mfromNonCommandLabel.TextAlign = ContentAlignment.MiddleLeft

                    ' oldRow and oldColumn hold the drop target's position and newRow and
                    ' newColumn the source's, so the ID moves from the source record to the target
                    ' record and the source ID is cleared.
                    GetRowColumnFromLabelName(mLabel.Name, oldRow, oldColumn)
                    NonCommandLabels(oldRow, oldColumn).row = oldRow
                    NonCommandLabels(oldRow, oldColumn).column = oldColumn

                    GetRowColumnFromLabelName(mfromNonCommandLabel.Name, newRow, newColumn)
                    NonCommandLabels(oldRow, oldColumn).ID = NonCommandLabels(newRow, newColumn).ID
                    NonCommandLabels(newRow, newColumn).ID = ""

                    EmptyLabel(mfromNonCommandLabel)

                    mFromNonCommandLabelText = ""
                    mfromNonCommandColumn = 0
                    myForm.Cursor = Cursors.Default

                Else

                    myForm.Cursor = Cursors.Default

                End If
            Else
                ' Any other middle-click picks up this label when nothing is carried, or cancels
                ' the carry otherwise; clicking a filled label while carrying therefore cancels
                ' rather than swaps.
                If mFromNonCommandLabelText = "" Then
                    mFromNonCommandLabelText = mLabel.Text
                    mfromNonCommandLabel = mLabel
                    myForm.Cursor = myCursor
                Else
                    mFromNonCommandLabelText = ""
                    myForm.Cursor = Windows.Forms.Cursors.Default
                End If
            End If
        End If
        ' Right-click runs before the context menu pops up, so these fields decide what
        ' ContextMenu1_Popup shows. The local mLabel hides the shared field, hence the
        ' class-qualified name; an empty label goes to myLabel instead, making it the starting
        ' cell for the insert menu commands.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If mLabel.Text.Length > 0 Then
                myForm.Cursor = Cursors.Default
                mLabelName = mLabel.Text
                frmNonCommandStructure.mLabel = mLabel
            Else
                myForm.Cursor = Cursors.Default
                mLabelName = ""
                myLabel = mLabel
            End If
        End If

    End Sub


    ''' <summary>
    ''' A label with text and a resource number in Tag shows that resource's details and team
    ''' members; every other label shows usage hints. A title's Tag "-1" converts to -1 and takes
    ''' the hint branch.
    ''' </summary>
    Public Shared Sub Label_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mLabel As System.Windows.Forms.Label
        Dim id As Integer
        Dim strTooltip As String

        mLabel = CType(sender, System.Windows.Forms.Label)
        If mLabel.Text <> Nothing AndAlso mLabel.Text.Length > 0 Then
            id = CType(mLabel.Tag, Integer)
            If id <> -1 Then
                strTooltip = MakeString.ForTooltip(id)
                strTooltip &= MakeString.MakeTeamMembersString(id)
                tt.SetToolTip(mLabel, strTooltip)
            Else    ' no resource assigned
                strTooltip = "Right-click for various options." & vbCrLf & _
                              "Double-click on an empty slot to assign a resource."

                tt.SetToolTip(mLabel, strTooltip)

            End If
        Else
            strTooltip = "Right-click for various options." & vbCrLf & _
                        "Double-click on an empty slot to assign a resource."
            tt.SetToolTip(mLabel, strTooltip)

        End If
    End Sub

    ''' <summary>
    ''' Clears all card cells and puts titles back in their configured cells through EmptyAllSlots.
    ''' </summary>
    Private Sub mnuDeployAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        EmptyAllSlots()
    End Sub


    ''' <summary>
    ''' Empties every card column from 1 onward and rewrites column 0 from ICSTitles, so titles end
    ''' up stacked in column 0 rather than moved to configured cells.
    ''' </summary>
    Private Sub mnuDeployNone_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim column As Integer
        Dim row As Integer

        For row = 0 To NumberOfNonCommandLabels - 1
            For column = 1 To NumberOfNonCommandColumns - 1
                EmptyNonCommandLabel(row, column)
            Next
        Next row

        FillInitialNonCommandLabels()

    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ' CreateControl gives the parent form a handle before Help.ShowHelp uses it as the owner
        ' window.
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "NonCommandstructure.htm")
    End Sub

    ''' <summary>
    ''' Each menu pair inserts one kind of resource named by ResourceName(n): the H item fills
    ''' across rows and the V item down columns. Index 4 is on MenuItem43 and MenuItem44, and index
    ''' 0 on the Aircraft items further down.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        InsertFieldResourcesH(ResourceName(1))
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        InsertFieldResourcesV(ResourceName(1))
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        InsertFieldResourcesH(ResourceName(2))
    End Sub

    Private Sub MenuItem40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        InsertFieldResourcesV(ResourceName(2))
    End Sub
    Private Sub MenuItem26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        InsertFieldResourcesH(ResourceName(3))
    End Sub

    Private Sub MenuItem39_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        InsertFieldResourcesV(ResourceName(3))
    End Sub
    Private Sub MenuItem25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        InsertFieldResourcesH(ResourceName(5))
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        InsertFieldResourcesV(ResourceName(5))
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        InsertFieldResourcesH(ResourceName(6))
    End Sub

    Private Sub MenuItem37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        InsertFieldResourcesV(ResourceName(6))
    End Sub
    Private Sub MenuItem23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        InsertFieldResourcesH(ResourceName(7))
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        InsertFieldResourcesV(ResourceName(7))
    End Sub
    Private Sub MenuItem22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        InsertFieldResourcesH(ResourceName(8))
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        InsertFieldResourcesV(ResourceName(8))
    End Sub
    Private Sub MenuItem21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        InsertFieldResourcesH(ResourceName(9))
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        InsertFieldResourcesV(ResourceName(9))
    End Sub
    Private Sub MenuItem20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        InsertFieldResourcesH(ResourceName(10))
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        InsertFieldResourcesV(ResourceName(10))
    End Sub
    Private Sub MenuItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        InsertFieldResourcesH(ResourceName(11))
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        InsertFieldResourcesV(ResourceName(11))
    End Sub
    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        InsertFieldResourcesH(ResourceName(12))
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        InsertFieldResourcesV(ResourceName(12))
    End Sub
    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        InsertFieldResourcesH(ResourceName(13))
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        InsertFieldResourcesV(ResourceName(13))
    End Sub
    Private Sub MenuItem43_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        InsertFieldResourcesH(ResourceName(4))
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        InsertFieldResourcesV(ResourceName(4))
    End Sub

    ''' <summary>
    ''' Label and text from the last right-click; ContextMenu1_Popup and the menu handlers act on
    ''' them. mLabelName is "" after right-clicking an empty label.
    ''' </summary>
    Public Shared mLabelName As String
    Public Shared mLabel As Label

    ''' <summary>
    ''' With no label selected, the move, rename and remove items and both separators are hidden.
    ''' For a label with a card (Tag not -1) remove is shown, rename and mnuBar4 hidden; for a
    ''' title-only label rename is shown, remove and mnuBar2 hidden.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup

        ' hide 'move to top' and 'Move to bottom' if no label is selected.
        If mLabelName.Length = 0 Then
            mnuMoveToBottomOfColumn.Visible = False
            mnuMoveToTopOfColumn.Visible = False
            mnuBar2.Visible = False
            mnuBar4.Visible = False
            mnuRenamePosition.Visible = False
            mnuRemoveCard.Visible = False


        Else

            mnuMoveToBottomOfColumn.Visible = True
            mnuMoveToTopOfColumn.Visible = True
            mnuBar2.Visible = True
            mnuBar4.Visible = True

            If CType(mLabel.Tag, Integer) <> -1 Then
                ' clear out since card is inserted for Aircraft and Person

                mnuRenamePosition.Visible = False
                mnuRemoveCard.Visible = True
                mnuBar4.Visible = False

            Else
                mnuRenamePosition.Visible = True
                mnuRemoveCard.Visible = False
                mnuBar2.Visible = False
            End If

        End If

    End Sub

    Private Sub mnuMoveToBottomOfColumn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveToBottomOfColumn.Click
        ' mLabelName is "" when the right-clicked label was empty, so there is nothing to move.
        If mLabelName.Length = 0 Then
            Exit Sub
        End If
        MoveToBottomOfColumn(mLabel)
    End Sub

    Private Sub mnuMoveToTopOfColumn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveToTopOfColumn.Click
        If mLabelName.Length = 0 Then
            Exit Sub
        End If
        MoveToTopOfColumn(mLabel)
    End Sub
    ''' <summary>
    ''' Moves the label's content to the lowest empty cell of its column, but only when that cell is
    ''' below it. With 10 rows, source row 3 and rows 8 and 9 empty give target 9, so row 3 moves to
    ''' row 9 and row 3 is emptied; if the only empty row were 2, nothing moves.
    ''' </summary>
    Private Sub MoveToBottomOfColumn(ByVal lbl As Label)

        Dim column As Integer
        Dim row As Integer
        Dim target As Integer
        Dim sourceRow As Integer
        Dim sourceColumn As Integer

        GetRowColumnFromLabelName((lbl.Name), sourceRow, sourceColumn)

        If sourceRow = NumberOfNonCommandLabels Then
            Exit Sub
        End If
        ' Find empty spot from bottom
        target = -1

        For row = NumberOfNonCommandLabels - 1 To 0 Step -1

            If NonCommandLabels(row, sourceColumn).NonICSLabel.Text.Length = 0 Then
                target = row
                Exit For
            End If
        Next row

        ' target stays -1 when the column is full, which this test also covers, since -1 is never
        ' above a valid source row.
        If target <= sourceRow Then
            ' nothing to do
        Else
            CopyNonICSLabelFromTo(sourceRow, sourceColumn, target, sourceColumn)

        End If
    End Sub

    ''' <summary>
    ''' Mirror of MoveToBottomOfColumn: finds the first empty cell from the top and moves the
    ''' content there only if it is above the source. Source row 5 with row 1 empty moves to row 1;
    ''' a source already in row 0 exits at once.
    ''' </summary>
    Private Sub MoveToTopOfColumn(ByVal lbl As Label)

        Dim column As Integer
        Dim row As Integer
        Dim target As Integer
        Dim sourceRow As Integer
        Dim sourceColumn As Integer

        GetRowColumnFromLabelName((lbl.Name), sourceRow, sourceColumn)

        If sourceRow = 0 Then
            Exit Sub
        End If
        ' Find empty spot from top
        target = -1

        For row = 0 To NumberOfNonCommandLabels - 1

            If NonCommandLabels(row, sourceColumn).NonICSLabel.Text.Length = 0 Then
                target = row
                Exit For
            End If
        Next row

        If target = -1 OrElse target >= sourceRow Then
            ' nothing to do... no empty spot or target is after source
        Else
            CopyNonICSLabelFromTo(sourceRow, sourceColumn, target, sourceColumn)

        End If
    End Sub


    ''' <summary>
    ''' Moves every title-only label (text present, Tag -1) in the right-clicked label's column
    ''' toward the bottom, scanning top-down; cards stay put. Example with 10 rows: titles in rows 0
    ''' and 1 and rows 8 and 9 empty leave row 0's title in row 9 and row 1's in row 8.
    ''' </summary>
    Private Sub mnuMoveAllToBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim row As Integer
        Dim column As Integer
        ' use label from context menu to get column
        GetRowColumnFromLabelName((mLabel.Name), row, column)

        For row = 0 To NumberOfNonCommandLabels - 1
            If NonCommandLabels(row, column).NonICSLabel.Text.Length > 0 AndAlso _
               CType(NonCommandLabels(row, column).NonICSLabel.Tag, Integer) = -1 Then

                ' don't move up Aircraft or Team

                MoveToBottomOfColumn(NonCommandLabels(row, column).NonICSLabel)
            End If
        Next row

    End Sub

    ''' <summary>
    ''' Same for moving up, scanning bottom-up so each title takes the highest free cell above it;
    ''' titles in rows 8 and 9 with rows 0 and 1 empty go 9 to 0 and then 8 to 1.
    ''' </summary>
    Private Sub mnuMoveAllToTop_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim row As Integer
        Dim column As Integer
        ' use label from context menu to get column
        GetRowColumnFromLabelName((mLabel.Name), row, column)

        For row = NumberOfNonCommandLabels - 1 To 0 Step -1
            If NonCommandLabels(row, column).NonICSLabel.Text.Length > 0 AndAlso _
               CType(NonCommandLabels(row, column).NonICSLabel.Tag, Integer) = -1 Then

                ' don't move up Aircraft or Team

                MoveToTopOfColumn(NonCommandLabels(row, column).NonICSLabel)
            End If
        Next row

    End Sub
    ''' <summary>
    ''' Shows the same details as the hover tooltip in a message box; an empty label or one without
    ''' a card gets a notice instead.
    ''' </summary>
    Private Sub mnuInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInformation.Click
        If mLabel.Text.Length = 0 OrElse CType(mLabel.Tag, Integer) = -1 Then
            MsgBox("No resource assigned to this position.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)
        Else
            ' Get resource id and put info into a string
            Dim resourceId As Integer
            Dim strData As String

            resourceId = CType(mLabel.Tag, Integer)
            If resourceId <> -1 Then
                ' get information string

                strData = MakeString.ForTooltip(resourceId)

                ' add team members
                strData = strData & MakeString.MakeTeamMembersString(resourceId)

                ' show a message box
                MsgBox(strData, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)
            End If
        End If
    End Sub
    Private Sub mnuGoToBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGoToBottom.Click
        ' Focusing the first-column cell of the last or first row scrolls the view there.
        NonCommandLabels(NumberOfNonCommandLabels - 1, 0).NonICSLabel.Focus()
    End Sub

    Private Sub mnuGoToTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGoToTop.Click
        NonCommandLabels(0, 0).NonICSLabel.Focus()
    End Sub


    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        ' Draws the captured form image at 100,100 on the landscape page; HasMorePages stays
        ' false, so the job is one page.
        e.Graphics.DrawImage(PrintForm.formImage, 100, 100)

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' The capture must come first, because the PrintPage handler draws whatever image
        ' PrintForm holds at that moment.
        PrintForm.GetFormImage(Me)
        pd.Print()
    End Sub


    Private Sub mnuSaveToJPGFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveToJPGFile.Click
        Dim myDialogResult As Integer

        Dim saveDialog As New SaveFileDialog
        'now set initial filename to save as and extension filter
        With saveDialog
            .DefaultExt = "jpg"
            .Filter = "JPEG files (*.jpg)|*.jpg"
        End With

        myDialogResult = saveDialog.ShowDialog()
        ' 1 is DialogResult.OK; cancelling the dialog saves nothing.
        If myDialogResult = 1 Then
            Dim strName As String = saveDialog.FileName
            ' Processes pending paint messages so the area the dialog covered is redrawn before
            ' the form is captured. The first DoEvents sends the close to the display (Mono under
            ' X), and the pause lets the display expose that area again.
            Application.DoEvents()
            Threading.Thread.Sleep(200)
            Application.DoEvents()
            PrintForm.GetFormImage(Me)
            Cursor.Current = Cursors.WaitCursor
            PrintForm.formImage.Save(strName, System.Drawing.Imaging.ImageFormat.Jpeg)
            Cursor.Current = Cursors.Arrow

        End If

    End Sub

    ''' <summary>
    ''' Renames a title cell only (Tag "-1"). ExtractFromParenthesesOn yields the value given to the
    ''' rename dialog and fills oldname by reference; the new title is stored in NonICSTitles at the
    ''' index held in the cell's ID and shown on the label, followed by oldname when there is one.
    ''' The ID is the row index InitializeNonICSLabels gave the title, so it must hold a number.
    ''' </summary>
    Private Sub mnuRenamePosition_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRenamePosition.Click

        Dim row As Integer
        Dim column As Integer
        Dim oldname As String = ""
        Dim newname As String = "Test"
        Dim kindOfResource As String

        ' Compared as a string because Tag may hold "-1" or an Integer, and Integer -1 also
        ' converts to "-1".
        If CType(mLabel.Tag, String) <> "-1" Then
            Exit Sub
        End If

        If mLabel.Name.Length > 0 Then

            ' Convert name of label into row and columnindex.
            GetRowColumnFromLabelName(mLabel.Name, row, column)

            kindOfResource = TestInput.ExtractFromParenthesesOn(mLabel.Text, oldname)

            ' get new name from user
            Dim frm As New frmRenameNonICSLabel(kindOfResource)
            frm.Icon = Icon
            frm.ShowDialog()
            ' An empty name from the dialog means no change.
            If frm.NewName.Length = 0 Then
                Exit Sub
            End If
            newname = frm.NewName

            ' add new name to list of titles
            NonICSTitles(CInt(NonCommandLabels(row, column).ID)) = newname

            If oldname.Length > 0 Then
                NonCommandLabels(row, column).NonICSLabel.Text = newname & " " & oldname
            Else
                NonCommandLabels(row, column).NonICSLabel.Text = newname
            End If

        End If

    End Sub

    Private Sub mnuSaveStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveStatus.Click
        MakeString.SaveStatus()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub

    Private Sub mnuExposeAllFieldResources_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExposeAllFieldResources.Click

    End Sub

    ''' <summary>
    ''' Fills empty cells with the ids in ArrayOfSubIDs, row by row from the starting cell to the
    ''' grid's end, then wraps to the rows above the starting row; cells left of the start in its
    ''' own row are not visited. Each card gets its resource number as Tag plus the person's color,
    ''' images and name. With UseCardsOnlyOnce the id leaves both lists, so the next id is always at
    ''' index 0; otherwise counter walks the list while myTotal counts down to 0.
    ''' </summary>
    Public Shared Sub InsertAllFieldResourcesH(ByRef ArrayOfIDs As ArrayList, ByVal ArrayOfSubIDs As ArrayList)
        Dim column As Integer
        Dim counter As Integer
        Dim keepgoing As Boolean = True
        Dim myTotal As Integer
        Dim startingColumn As Integer
        Dim startingRow As Integer
        Dim resource As Integer
        Dim row As Integer

        ' insert all cards in pool to the right, below starting at current card position

        ' Get row and colmun of current label in which we are going
        ' to insert a resource card

        If ArrayOfSubIDs.Count = 0 Then
            MsgBox("All resources have been inserted.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)
            Exit Sub
        End If
        ' myLabel must be a grid cell named "row column", because GetRowColumnFromLabelName below
        ' splits that name into the starting position.
        If myLabel.Name Is Nothing Or myLabel.Name.Length = 0 Then
            MsgBox("Cannot insert on a header card", MsgBoxStyle.Exclamation, Title)
            Exit Sub
        End If

        GetRowColumnFromLabelName(myLabel.Name, startingRow, startingColumn)

        'backwards insertion 
        ' because list is reversed, the last added card (the card to use) is  at the top of list
        ' we want to insert the last added card first so that the next to last added card is next, so on and so forth
        ' so that the most recently added card ends up at top of last label in pile

        ' put as many cards on the page, in pool to the right
        counter = 0
        ' Trace with 4 columns and 5 rows, start (2,3): the first pass visits (2,3) and then rows
        ' 3 and 4 from column 0, since column resets to 0 after each row; the second pass visits
        ' rows 0 and 1.
        column = startingColumn
        myTotal = ArrayOfSubIDs.Count

        For row = startingRow To NumberOfNonCommandLabels - 1
            If Not keepgoing Then Exit For
            For column = column To NumberOfNonCommandColumns - 1
                If Not keepgoing Then Exit For
                If NonCommandLabels(row, column).NonICSLabel.Text.Length = 0 Then
                    resource = GetResourceNumber(ArrayOfSubIDs(counter))
                    NonCommandLabels(row, column).NonICSLabel.Tag = resource
                    NonCommandLabels(row, column).NonICSLabel.BackColor = myperson(resource).Color
                    AddImages(resource, NonCommandLabels(row, column).NonICSLabel)
                    NonCommandLabels(row, column).NonICSLabel.Text = MakeName(resource)


                    ' remove if in list so the same person doesn't get added to cards twice
                    If UseCardsOnlyOnce = True Then
                        ' remove from both lists
                        ArrayOfIDs.Remove(myperson(resource).ID)
                        ' When both arguments are the same list, as from the Insert All menus, the
                        ' first Remove already took the id and this one finds nothing, which
                        ' ArrayList.Remove ignores.
                        ArrayOfSubIDs.Remove(myperson(resource).ID)

                        ' stop if used list is empty
                        If ArrayOfSubIDs.Count = 0 Then
                            keepgoing = False
                        End If
                    Else
                        myTotal = myTotal - 1

                        counter += 1
                        If myTotal = 0 Then keepgoing = False
                    End If
                End If
            Next column
            column = 0
        Next row



        ' did all fit to the right?
        If ArrayOfSubIDs.Count = 0 Then
            ' In once-only mode the subset shrinks to empty when everything fit; in reuse mode it
            ' keeps its size, and myTotal reaching 0 below signals the same.
            Exit Sub
        End If

        ' did we add any cards?
        If myTotal = 0 Then
            Exit Sub
        End If

        ' Leftover cards continue from the same counter in the rows above the starting row, from
        ' column 0.
        keepgoing = True


        ' Add remaining persons in pool...
        ' all rows above starting row, starting from column 0
        column = 0
        For row = 0 To startingRow - 1
            If Not keepgoing Then Exit For
            For column = column To NumberOfNonCommandColumns - 1
                If Not keepgoing Then Exit For
                If NonCommandLabels(row, column).NonICSLabel.Text.Length = 0 Then

                    resource = GetResourceNumber(ArrayOfSubIDs(counter))
                    NonCommandLabels(row, column).NonICSLabel.Tag = resource
                    NonCommandLabels(row, column).NonICSLabel.BackColor = myperson(resource).Color
                    AddImages(resource, NonCommandLabels(row, column).NonICSLabel)
                    NonCommandLabels(row, column).NonICSLabel.Text = MakeName(resource)

                    If UseCardsOnlyOnce = True Then
                        ' remove from both lists
                        ArrayOfIDs.Remove(myperson(resource).ID)
                        ArrayOfSubIDs.Remove(myperson(resource).ID)

                        ' stop if used list is empty
                        If ArrayOfSubIDs.Count = 0 Then
                            keepgoing = False
                        End If
                    Else

                        counter += 1
                        myTotal = myTotal - 1
                        If myTotal = 0 Then keepgoing = False
                    End If
                End If
            Next column
            column = 0
        Next row

    End Sub
    ''' <summary>
    ''' Column-wise twin of InsertAllFieldResourcesH: fills empty cells down each column from the
    ''' starting cell, moving right, then wraps to the columns left of the start from row 0; cells
    ''' above the start in its own column are not visited. Trace with 4 columns and 5 rows, start
    ''' (2,1): rows 2 to 4 of column 1, all rows of columns 2 and 3, then all rows of column 0.
    ''' </summary>
    Public Shared Sub InsertAllFieldResourcesV(ByRef ArrayOfIDs As ArrayList, ByVal ArrayOfSubIDs As ArrayList)
        Dim column As Integer
        Dim counter As Integer
        Dim keepgoing As Boolean = True
        Dim myTotal As Integer
        Dim startingColumn As Integer
        Dim startingRow As Integer
        Dim resource As Integer
        Dim row As Integer

        ' insert all cards in pool below, to the right starting at current card position

        ' Get row and colmun of current label in which we are going
        ' to insert a resource card

        If ArrayOfSubIDs.Count = 0 Then
            MsgBox("All resources have been inserted.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)
            Exit Sub
        End If
        ' can't insert if null card is selected or selected card is occupied
        If myLabel.Name Is Nothing Or myLabel.Name.Length = 0 Then

            MsgBox("Cannot insert on an occupied slot", MsgBoxStyle.Exclamation, Title)
            Exit Sub
        End If

        GetRowColumnFromLabelName(myLabel.Name, startingRow, startingColumn)

        'backwards insertion 
        ' because list is reversed, the last added card (the card to use) is  at the top of list
        ' we want to insert the last added card first so that the next to last added card is next, so on and so forth
        ' so that the most recently added card ends up at top of last label in pile

        ' put as many cards on the page, in pool below
        counter = 0
        ' row starts at the starting row only for the first column; it is reset to 0 after each
        ' column.
        row = startingRow
        myTotal = ArrayOfSubIDs.Count

        For column = startingColumn To NumberOfNonCommandColumns - 1
            If Not keepgoing Then Exit For
            For row = row To NumberOfNonCommandLabels - 1
                If Not keepgoing Then Exit For
                If NonCommandLabels(row, column).NonICSLabel.Text.Length = 0 Then
                    resource = GetResourceNumber(ArrayOfSubIDs(counter))
                    NonCommandLabels(row, column).NonICSLabel.Tag = resource
                    NonCommandLabels(row, column).NonICSLabel.BackColor = myperson(resource).Color
                    AddImages(resource, NonCommandLabels(row, column).NonICSLabel)
                    NonCommandLabels(row, column).NonICSLabel.Text = MakeName(resource)


                    ' remove if in list so the same person doesn't get added to cards twice
                    If UseCardsOnlyOnce = True Then
                        ' remove from both lists
                        ArrayOfIDs.Remove(myperson(resource).ID)
                        ArrayOfSubIDs.Remove(myperson(resource).ID)

                        ' stop if used list is empty
                        If ArrayOfSubIDs.Count = 0 Then
                            keepgoing = False
                        End If
                    Else
                        myTotal = myTotal - 1
                        counter += 1
                        If myTotal = 0 Then keepgoing = False
                    End If
                End If
            Next row
            row = 0
        Next column


        ' did all fit?
        If ArrayOfSubIDs.Count = 0 Then
            Exit Sub
        End If

        ' did we add any cards?
        If myTotal = 0 Then
            Exit Sub
        End If

        keepgoing = True


        ' Add remaining persons in pool...
        ' all columns left of starting column, starting from row 0
        row = 0
        For column = 0 To startingColumn - 1
            If Not keepgoing Then Exit For
            For row = row To NumberOfNonCommandLabels - 1
                If Not keepgoing Then Exit For
                If NonCommandLabels(row, column).NonICSLabel.Text.Length = 0 Then

                    resource = GetResourceNumber(ArrayOfSubIDs(counter))
                    NonCommandLabels(row, column).NonICSLabel.Tag = resource
                    NonCommandLabels(row, column).NonICSLabel.BackColor = myperson(resource).Color
                    AddImages(resource, NonCommandLabels(row, column).NonICSLabel)
                    NonCommandLabels(row, column).NonICSLabel.Text = MakeName(resource)

                    If UseCardsOnlyOnce = True Then
                        ' remove from both lists
                        ArrayOfIDs.Remove(myperson(resource).ID)
                        ArrayOfSubIDs.Remove(myperson(resource).ID)

                        ' stop if used list is empty
                        If ArrayOfSubIDs.Count = 0 Then
                            keepgoing = False
                        End If
                    Else
                        myTotal = myTotal - 1
                        counter += 1
                        If myTotal = 0 Then keepgoing = False
                    End If
                End If
            Next row
            row = 0
        Next column

    End Sub

    Private Sub mnuInsertAllFieldResourcesH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInsertAllFieldResourcesH.Click
        ' Passes the pool as both lists, so every pooled id is inserted across the rows from
        ' myLabel's cell.
        InsertAllFieldResourcesH(mArrayOfIds, mArrayOfIds)

    End Sub

    Private Sub mnuInsertAllFieldResourcesV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInsertAllFieldResourcesV.Click
        ' Same as the horizontal command, filling down the columns from myLabel's cell.
        InsertAllFieldResourcesV(mArrayOfIds, mArrayOfIds)
    End Sub
    ''' <summary>
    ''' Per-kind insert working straight on mArrayOfIds: each empty cell from the start onward takes
    ''' the pooled id at index, and the card is placed only when that person's KindOfResource equals
    ''' ResourceName, so a cell stays empty when the id at that index is of another kind. A message
    ''' follows when the first pass placed no matching card.
    ''' </summary>
    Private Sub InsertFieldResourcesHOld(ByVal ResourceName As String)
        Dim column As Integer
        Dim keepgoing As Boolean = True
        Dim foundResource As Boolean = False
        Dim index As Integer
        Dim myTotal As Integer
        Dim Resource As Integer
        Dim startingColumn As Integer
        Dim startingRow As Integer
        Dim row As Integer

        ' insert all cards in pool to the right, below starting at current card position


        ' Get row and colmun of current label in which we are going
        ' to insert a resource card

        If mArrayOfIds.Count = 0 Then
            MsgBox("All resources have been inserted.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)
            Exit Sub
        End If

        If myLabel.Name Is Nothing Or myLabel.Name.Length = 0 Then
            MsgBox("Cannot insert on a header card", MsgBoxStyle.Exclamation, Title)
            Exit Sub
        End If

        GetRowColumnFromLabelName(myLabel.Name, startingRow, startingColumn)

        'backwards insertion 
        ' because list is reversed, the last added card (the card to use) is  at the top of list
        ' we want to insert the last added card first so that the next to last added card is next, so on and so forth
        ' so that the most recently added card ends up at top of last label in pile

        ' put as many cards on the page, in pool to the right
        index = 0
        column = startingColumn
        myTotal = mArrayOfIds.Count
        For row = startingRow To NumberOfNonCommandLabels - 1
            If Not keepgoing Then Exit For
            For column = column To NumberOfNonCommandColumns - 1
                If Not keepgoing Then Exit For
                If NonCommandLabels(row, column).NonICSLabel.Text.Length = 0 Then
                    Resource = GetResourceNumber(mArrayOfIds(index))
                    If myperson(Resource).KindOfResource = ResourceName Then
                        foundResource = True
                        NonCommandLabels(row, column).NonICSLabel.Tag = Resource
                        NonCommandLabels(row, column).NonICSLabel.BackColor = myperson(Resource).Color
                        AddImages(Resource, NonCommandLabels(row, column).NonICSLabel)
                        NonCommandLabels(row, column).NonICSLabel.Text = MakeName(Resource)


                        ' remove if in list so the same person doesn't get added to cards twice
                        If UseCardsOnlyOnce = True Then
                            mArrayOfIds.Remove(myperson(Resource).ID)
                            If mArrayOfIds.Count = 0 Then keepgoing = False
                        Else
                        End If
                    End If
                    myTotal = myTotal - 1
                    ' index and myTotal advance for every empty cell visited, whether or not a
                    ' card was placed there.
                    index += 1

                    If myTotal = 0 Then keepgoing = False
                End If
            Next column
            column = 0
        Next row

        ' report if not found
        If foundResource = False Then
            MsgBox("No " & ResourceName & " are assigned.")
        End If


        ' did all fit to the right?
        If mArrayOfIds.Count = 0 Then
            Exit Sub
        End If

        ' did we add any cards?
        If myTotal = 0 Then
            Exit Sub
        End If

        keepgoing = True


        ' Add remaining persons in pool...
        ' all rows above starting row, starting from column 0
        column = 0
        For row = 0 To startingRow - 1
            If Not keepgoing Then Exit For
            For column = column To NumberOfNonCommandColumns - 1
                If Not keepgoing Then Exit For
                If NonCommandLabels(row, column).NonICSLabel.Text.Length = 0 Then

                    If myperson(Resource).KindOfResource = ResourceName Then

                        Resource = GetResourceNumber(mArrayOfIds(index))
                        NonCommandLabels(row, column).NonICSLabel.Tag = Resource
                        NonCommandLabels(row, column).NonICSLabel.BackColor = myperson(Resource).Color
                        AddImages(Resource, NonCommandLabels(row, column).NonICSLabel)
                        NonCommandLabels(row, column).NonICSLabel.Text = MakeName(Resource)

                        ' remove if in list so the same person doesn't get added to cards twice

                        If UseCardsOnlyOnce = True Then
                            mArrayOfIds.Remove(myperson(Resource).ID)
                            If mArrayOfIds.Count = 0 Then keepgoing = False
                        Else
                            index += 1
                            myTotal = myTotal - 1
                            If myTotal = 0 Then keepgoing = False
                        End If
                    End If
                End If
            Next column
            column = 0
        Next row

    End Sub

    ''' <summary>
    ''' Narrows the pool to one kind and inserts across the rows; the full pool is still passed so
    ''' once-only removals reach it.
    ''' </summary>
    Private Sub InsertFieldResourcesH(ByVal ResourceName As String)

        Dim CurrentArrayOfSubIDs As New ArrayList

        CurrentArrayOfSubIDs = GetArrayOfSubIDs(ResourceName)

        If CurrentArrayOfSubIDs.Count = 0 Then
            MsgBox("No " & ResourceName & " cards to insert", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)
        Else
            InsertAllFieldResourcesH(mArrayOfIds, CurrentArrayOfSubIDs)
        End If


    End Sub
    ''' <summary>
    ''' Same narrowing as InsertFieldResourcesH, inserting down the columns instead.
    ''' </summary>
    Private Sub InsertFieldResourcesV(ByVal ResourceName As String)

        Dim CurrentArrayOfSubIDs As New ArrayList

        CurrentArrayOfSubIDs = GetArrayOfSubIDs(ResourceName)

        If CurrentArrayOfSubIDs.Count = 0 Then
            MsgBox("No " & ResourceName & " cards to insert", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)
        Else
            InsertAllFieldResourcesV(mArrayOfIds, CurrentArrayOfSubIDs)
        End If


    End Sub

    ''' <summary>
    ''' Keeps pool order: a pool of four ids whose second and fourth entries are of this kind yields
    ''' a two-item list holding those persons' myperson(...).ID values.
    ''' </summary>
    Private Function GetArrayOfSubIDs(ByVal ResourceName As String) As ArrayList

        Dim ArrayOfSubIDs As New ArrayList
        Dim resourceNumber As Integer
        Dim index As Integer

        For index = 0 To mArrayOfIds.Count - 1
            resourceNumber = GetResourceNumber(CType(mArrayOfIds(index), Integer))
            If myperson(resourceNumber).KindOfResource = ResourceName Then
                ArrayOfSubIDs.Add(myperson(resourceNumber).ID)
            End If
        Next index
        Return ArrayOfSubIDs

    End Function


    Private Sub mnuAircraftH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAircraftH.Click
        ' The Aircraft kind is ResourceName(0); the vertical item is wired through MenuItem29.
        InsertFieldResourcesH(ResourceName(0))
    End Sub

    Private Sub mnuAircraftV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        InsertFieldResourcesV(ResourceName(0))
    End Sub

    ''' <summary>
    ''' Empties the right-clicked cell, restoring Tag "-1", and returns the person's id to the pool
    ''' unless it is already there, so the card can be inserted again and never appears twice in the
    ''' pool.
    ''' </summary>
    Private Sub mnuRemoveCard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRemoveCard.Click

        If mLabel Is Nothing Then
            Exit Sub
        End If
        ' can't remove cards from Aircraft truck
        If mLabel.Text.Length > 0 AndAlso CType(mLabel.Tag, Integer) <> -1 Then
            Dim resourceNumber As Integer
            Dim row As Integer
            Dim column As Integer

            resourceNumber = CType(mLabel.Tag, Integer)
            If resourceNumber <> -1 Then
                GetRowColumnFromLabelName((mLabel.Name), row, column)
                EmptyNonCommandLabel(row, column)
                ' when removing card, put back in the list of cards
                ' make sure it isn't already in the list
                If mArrayOfIds.Contains(myperson(resourceNumber).ID) = False Then
                    mArrayOfIds.Add(myperson(resourceNumber).ID)
                End If
            End If
        Else
            MsgBox("No resource assigned to this position.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Title)
        End If
    End Sub




    ''' <summary>
    ''' Refreshes color and images of every placed card whose resource number still appears in the
    ''' pool. The loop variable named column walks rows and the one named row walks columns,
    ''' matching the index order in NonCommandLabels(column, row).
    ''' </summary>
    Private Sub TestForCorrectKindOfResource()
        Dim found As Boolean = False

        Dim row As Integer
        Dim column As Integer
        Dim name As String = ""
        Dim index As Integer
        Dim resource As Integer

        For column = 0 To NumberOfNonCommandLabels - 1
            For row = 0 To NumberOfNonCommandColumns - 1

                ' if it is not empty
                If NonCommandLabels(column, row).NonICSLabel.Text.Length > 0 AndAlso _
                        CType(NonCommandLabels(column, row).NonICSLabel.Tag, Integer) <> -1 Then

                    ' get every person's id
                    For index = 0 To mArrayOfIds.Count - 1
                        ' Each pool entry is turned into a resource number so it can be compared
                        ' with the Integer in the label's Tag.
                        resource = GetResourceNumber(CType(mArrayOfIds(index), Integer))

                        If CType(NonCommandLabels(column, row).NonICSLabel.Tag, Integer) = resource Then
                            NonCommandLabels(column, row).NonICSLabel.BackColor = myperson(resource).Color
                            AddImages(resource, NonCommandLabels(column, row).NonICSLabel)
                        End If
                    Next index
                End If
            Next row
        Next column

    End Sub

    ''' <summary>
    ''' Clears every placed card whose resource number matches no id in the pool, comparing Tag with
    ''' GetResourceNumber of each pool entry. Load calls it while placed ids are still in the pool,
    ''' so only cards whose person left the pool are cleared.
    ''' </summary>
    Private Sub TestForMissingPersons()
        Dim found As Boolean = False

        Dim row As Integer
        Dim column As Integer
        Dim name As String = ""
        Dim index As Integer

        For row = 0 To NumberOfNonCommandLabels - 1
            For column = 0 To NumberOfNonCommandColumns - 1

                ' if it is not empty
                If NonCommandLabels(row, column).NonICSLabel.Text.Length > 0 AndAlso _
                        CType(NonCommandLabels(row, column).NonICSLabel.Tag, Integer) <> -1 Then
                    ' Reset per cell so one cell's match cannot carry over to the next.
                    found = False

                    ' get every person's id
                    For index = 0 To mArrayOfIds.Count - 1

                        ' if you find the person then make it black again
                        If CType(NonCommandLabels(row, column).NonICSLabel.Tag, Integer) = GetResourceNumber(CType(mArrayOfIds(index), Integer)) Then
                            found = True
                            Exit For
                        End If

                    Next index
                    ' if not found, then remove name from label

                    If found = False Then

                        NonCommandLabels(row, column).NonICSLabel.Text = TestInput.ExtractFromParenthesesOn(NonCommandLabels(row, column).NonICSLabel.Text, name)
                        NonCommandLabels(row, column).NonICSLabel.Text = ""
                        NonCommandLabels(row, column).NonICSLabel.Tag = -1
                        Labels.EmptyLabel(NonCommandLabels(row, column).NonICSLabel)

                    End If
                End If

            Next column
        Next row

    End Sub
    ''' <summary>
    ''' In once-only mode, removes from the pool the first id matching each placed card so that card
    ''' cannot be inserted a second time. In reuse mode the pool is left whole.
    ''' </summary>
    Private Sub TestForExistingPersons()
        Dim found As Boolean = False

        If UseCardsOnlyOnce Then
            Dim row As Integer
            Dim column As Integer
            Dim name As String = ""
            Dim index As Integer
            Dim resource As Integer

            For row = 0 To NumberOfNonCommandLabels - 1
                For column = 0 To NumberOfNonCommandColumns - 1

                    ' if it is not empty
                    If NonCommandLabels(row, column).NonICSLabel.Text.Length > 0 AndAlso _
                            CType(NonCommandLabels(row, column).NonICSLabel.Tag, Integer) <> -1 Then
                        found = False

                        ' get every person's id
                        For index = 0 To mArrayOfIds.Count - 1

                            ' if you find the person by his id number
                            ' then remove his id from the list
                            ' so he won't get inserted again

                            If CType(NonCommandLabels(row, column).NonICSLabel.Tag, Integer) = GetResourceNumber(CType(mArrayOfIds(index), Integer)) Then
                                mArrayOfIds.Remove(mArrayOfIds(index))
                                ' Leaving right after Remove keeps the index loop from running
                                ' past the shortened list.
                                Exit For
                            End If

                        Next index
                    End If
                Next column
            Next row
        End If
    End Sub

    ''' <summary>
    ''' Reads the titles file from ApplicationFolder and reverses the character shift with Crypt; an
    ''' empty file shows a message and returns "", which ReLoadNonICSTitles treats as having no
    ''' titles.
    ''' </summary>
    Public Shared Function LoadNonICSFile(ByVal NonICSFilename As String) As String

        ' Combine path and pathname

        Dim strNonICSFile As String = CombinePathAndBaseFileName(ApplicationFolder, NonICSFilename)

        ' Read file

        Dim strNonICSText As String = ReadTextFile(strNonICSFile)


        If strNonICSText = "" Then
            MsgBox("Nothing in file.")
            Return ""
        End If

        ' Decrypt

        strNonICSText = Crypt(strNonICSText)

        Return strNonICSText

    End Function

    ''' <summary>
    ''' Characters with codes 33 through 126 are shifted by 47: codes below 79 go up, codes above 79
    ''' go down, and 79, spaces, control and non-ASCII characters stay as they are. Example: 'A'
    ''' (65) becomes 'p' (112) and 'p' becomes 'A'. For codes 33 through 125 applying it twice
    ''' restores the original, so one function both shifts and unshifts them.
    ''' </summary>
    Public Shared Function Crypt(ByVal Text As String) As String
        ' Rudimentary. Will hopefully simply keep the casual user
        ' from casually viewing the names.
        Dim a As Char
        Dim i As Integer
        Dim h As String
        Dim sb As New System.Text.StringBuilder(Text)

        For i = 0 To sb.Length - 1
            a = sb(i)
            If Asc(a) <= 32 Or Asc(a) > 126 Then
                h = CStr(a)
            Else
                If Asc(a) < 79 Then
                    a = ChrW(Asc(a) + 47)
                ElseIf Asc(a) > 79 Then
                    a = ChrW(Asc(a) - 47)
                Else
                    h = CStr(Asc(a))
                    a = ChrW(Asc(a))
                End If
            End If
            sb(i) = a
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' The file holds one title per vbCrLf-ended line, and its last line is an Integer KnownColor
    ''' value. Example: A, B and N each followed by vbCrLf split into four items; the ReDim drops
    ''' the trailing empty one, titles become A and B, and the color is KnownColor N. An empty file
    ''' gives one empty item, which the ReDim reduces to none, so titles and color stay unchanged.
    ''' </summary>
    Public Shared Sub ReLoadNonICSTitles(ByVal NonICSFilename As String)
        Dim totalNonICS As Integer
        Dim strNonICSText As String
        Dim strNonICSSplitText() As String
        Dim i As Integer

        'Read the contents of NonCommand.nonics file.

        strNonICSText = LoadNonICSFile(NonICSFilename)
        strNonICSSplitText = Split(strNonICSText, vbCrLf)

        'Strip off any empty strings on the end of the array.
        ReDim Preserve strNonICSSplitText(strNonICSSplitText.Length - 2)
        If strNonICSSplitText.Length = 0 Then Exit Sub

        For i = 0 To strNonICSSplitText.Length - 2
            ' NonICSTitles must already have room for every title line, since it is assigned by
            ' index and never resized here.
            NonICSTitles(i) = strNonICSSplitText(i)
        Next

        'Store the last selected color in the array.
        NonICSColorsKnownColor = CInt(strNonICSSplitText(strNonICSSplitText.Length - 1))
        NonICSColors = Drawing.Color.FromKnownColor(NonICSColorsKnownColor)

    End Sub

    ''' <summary>
    ''' Applies the current NonICSColors to every title-only label (text present, Tag below 0) and
    ''' leaves cards with their person's color; CInt accepts both the "-1" string and Integer tags.
    ''' </summary>
    Public Shared Sub ColorNonICSLabels()
        Dim column As Integer
        Dim row As Integer

        For row = 0 To NumberOfNonCommandLabels - 1
            For column = 0 To NumberOfNonCommandColumns - 1
                If NonCommandLabels(row, column).NonICSLabel.Text.Length > 0 AndAlso _
                    CInt(NonCommandLabels(row, column).NonICSLabel.Tag) < 0 Then
                    NonCommandLabels(row, column).NonICSLabel.BackColor = SetLabelColor()
                End If
            Next column
        Next row
    End Sub

    ''' <summary>
    ''' Resets one cell to the empty state the rest of the code tests for: no text, color or image,
    ''' Tag "-1", empty ID, and the record's row and column set to its array position. Border and
    ''' alignment keep their previous values.
    ''' </summary>
    Public Shared Sub EmptyNonCommandLabel(ByVal row As Integer, ByVal column As Integer)

        NonCommandLabels(row, column).NonICSLabel.Text = ""


        NonCommandLabels(row, column).NonICSLabel.BackColor = Empty
        NonCommandLabels(row, column).NonICSLabel.Tag = "-1"
        NonCommandLabels(row, column).NonICSLabel.Image = Nothing
        NonCommandLabels(row, column).ID = ""
        NonCommandLabels(row, column).row = row
        NonCommandLabels(row, column).column = column

    End Sub


    ''' <summary>
    ''' Resets a cell through its record rather than its position; unlike the Shared version it
    ''' leaves the row and column fields alone.
    ''' </summary>
    Private Sub EmptyNonCommandLabel(ByRef lbl As NonICSLabels)

        lbl.NonICSLabel.Text = ""
        lbl.NonICSLabel.BackColor = Empty
        lbl.NonICSLabel.Tag = "-1"
        lbl.NonICSLabel.Image = Nothing
        lbl.ID = ""

    End Sub
    ''' <summary>
    ''' Writes ICSTitles into column 0 from row 0 with the shared title color; cells past the title
    ''' count keep what they had.
    ''' </summary>
    Private Sub FillInitialNonCommandLabels()

        For x As Integer = 0 To ICSTitles.Length - 1
            CopyNonICSTitlesToInitialLabel(ICSTitles(x), x, 0)
        Next x

    End Sub

    Private Sub CopyNonICSTitlesToInitialLabel(ByVal text As String, ByVal whichrow As Integer, ByVal whichcolumn As Integer)
        Dim lbl As Label = NonCommandLabels(whichrow, whichcolumn).NonICSLabel

        NonCommandLabels(whichrow, whichcolumn).NonICSLabel.BackColor = SetLabelColor()
        NonCommandLabels(whichrow, whichcolumn).NonICSLabel.Text = text

    End Sub

    ''' <summary>
    ''' Single source of the title color, which ReLoadNonICSTitles loads from the last line of the
    ''' titles file.
    ''' </summary>
    Public Shared Function SetLabelColor() As Color

        Return NonICSColors
    End Function


    ''' <summary>
    ''' Parses names built as row &amp; " " &amp; column, for example "4 1" gives row 4 and column
    ''' 1, relying on implicit String-to-Integer conversion; a name must therefore have both parts.
    ''' </summary>
    Public Shared Sub GetRowColumnFromLabelName(ByVal name As String, ByRef row As Integer, ByRef column As Integer)
        Dim s As String
        Dim sarray() As String

        s = name

        sarray = s.Split(New [Char]() {" "c})


        row = sarray(0)
        column = sarray(1)
    End Sub

    ''' <summary>
    ''' Moves rather than copies: after the target takes color, text, Tag, image and ID, the source
    ''' is emptied. Same source and target exit first so the cell is not wiped. The target always
    ''' gets no border and a right-aligned image, whatever the source had.
    ''' </summary>
    Public Shared Sub CopyNonICSLabelFromTo(ByVal fromrow As Integer, ByVal fromcolumn As Integer, ByVal torow As Integer, ByVal tocolumn As Integer)
        If fromrow = torow AndAlso fromcolumn = tocolumn Then Exit Sub

        Dim lbl As Label = NonCommandLabels(fromrow, fromcolumn).NonICSLabel

        NonCommandLabels(torow, tocolumn).NonICSLabel.BackColor = lbl.BackColor
        NonCommandLabels(torow, tocolumn).NonICSLabel.Text = lbl.Text
        NonCommandLabels(torow, tocolumn).NonICSLabel.Tag = lbl.Tag
        NonCommandLabels(torow, tocolumn).NonICSLabel.Image = lbl.Image
        NonCommandLabels(torow, tocolumn).NonICSLabel.BorderStyle = BorderStyle.None
        NonCommandLabels(torow, tocolumn).NonICSLabel.ImageAlign = ContentAlignment.MiddleRight
        NonCommandLabels(torow, tocolumn).ID = NonCommandLabels(fromrow, fromcolumn).ID
        NonCommandLabels(torow, tocolumn).row = torow
        NonCommandLabels(torow, tocolumn).column = tocolumn

        ' clean this one up, by setting to empty
        EmptyNonCommandLabel(fromrow, fromcolumn)
    End Sub

    ''' <summary>
    ''' Moves focus to the top-left cell, then logs the leaving entry that pairs with the entering
    ''' entry written in Load.
    ''' </summary>
    Protected Overrides Sub OnClosing( _
    ByVal e As System.ComponentModel.CancelEventArgs)

        NonCommandLabels(0, 0).NonICSLabel.Focus()

        MakeString.AddNonCommandToLog("Leaving", True)
    End Sub

    ''' <summary>
    ''' Empties the card columns, rewrites the column 0 titles, then moves each title from its row
    ''' in column 0 to its configured cell from ICSRows and ICSColumns; a title whose configured
    ''' cell is its own cell stays, because CopyNonICSLabelFromTo skips same-cell moves.
    ''' </summary>
    Private Sub EmptyAllSlots()
        Dim column As Integer
        Dim row As Integer

        For row = 0 To NumberOfNonCommandLabels - 1
            For column = 1 To NumberOfNonCommandColumns - 1
                EmptyNonCommandLabel(row, column)
            Next
        Next row
        FillInitialNonCommandLabels()
        For row = 0 To ICSTitles.Length - 1
            CopyNonICSLabelFromTo(row, 0, ICSRows(row), ICSColumns(row))

        Next row
    End Sub
End Class
