' Shows a command structure as a grid of labels kept in the shared CommandLabels array, with
' position titles read from an encoded file and placed at configured cells. InitializeICSLabels
' builds the labels, their handlers and positions; this form's Load then puts them on Panel1,
' links them to its context menu and image list, and clears assignments whose resource is not in
' the ID list given to the constructor. A label's Tag holds the assigned resource number, or -1
' when there is none, and its Name holds "row column", which the handlers parse back into array
' indices. A left click on a filled label picks it up and a left click on an empty label drops it
' there, while a double click opens a picker to assign, replace or remove a resource. The context
' menu acts on the label last right-clicked, which is kept in shared fields.
Imports System.Text
Imports System.ComponentModel

Public Class frmCommandStructure

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Stores the list in the shared mArrayOfIds, which TestForMissingPersons and the assign dialog
    ''' read; the parameterless constructor leaves the list from any earlier instance in place.
    ''' </summary>
    Public Sub New(ByVal ArrayOfIds As ArrayList)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        mArrayOfIds = ArrayOfIds
    End Sub

    ''' <summary>
    ''' Created again on each load with landscape pages; mnuPrint fires its PrintPage, which draws
    ''' the captured form image.
    ''' </summary>
    Private WithEvents pd As Printing.PrintDocument

#Region "Variables"
    ''' <summary>
    ''' Non-empty while a label has been picked up for a move; with mfromCommandLabel it records the
    ''' move's source, and it goes back to empty after a drop or after a second click on a filled
    ''' label.
    ''' </summary>
    Public Shared mFromCommandLabelText As String = ""
    Public Shared mfromCommandLabel As New Label
    Public Shared mfromCommandColumn As Integer
    Public Shared mCommandLabelName As String
    ''' <summary>
    ''' Shared handlers reach the current form through these fields: myForm's cursor shows whether a
    ''' move is in progress, and myImageList supplies the unassigned icon.
    ''' </summary>
    Public Shared myForm As Form
    Public Shared myImageList As ImageList
    Public Shared mContextMenu1 As ContextMenu
    ''' <summary>
    ''' Set by a right click to the clicked label's text, or to empty for an empty label; the popup
    ''' hides the move and information items when it is empty.
    ''' </summary>
    Public Shared mLabelName As String
    Public Shared mArrayOfIds As New ArrayList
    Public Shared tt As New ToolTip
    ''' <summary>
    ''' Last right-clicked label with text; the context menu handlers act on it.
    ''' </summary>
    Public Shared mLabel As New Label
#End Region

#Region "Form-wide Procedures"
#Region "Form Load Procedure"
    ''' <summary>
    ''' Order matters: myForm, myImageList and mContextMenu1 must point at this form before
    ''' InitializeCommandLabels, because AddImageToLabel reads myImageList. The labels must already
    ''' exist in CommandLabels, since this handler only places them on the panel.
    ''' </summary>
    Private Sub frmCommandStructure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' mLabel is Shared and outlives earlier forms. A fresh label with no name stops rename from
        ' acting on a label left over from another instance, and leaves that grid label its name.
        mLabel = New Label

        mnuHelp.Enabled = HelpExists

        pd = New Drawing.Printing.PrintDocument()
        pd.DefaultPageSettings.Landscape = True

        myForm = Me
        myImageList = ImageList1
        mContextMenu1 = ContextMenu1
        AutoScroll = True
        tt = ToolTip1

        InitializeCommandLabels()
        tt = ToolTip1

        AddCommandToLog("Entering", True)
        TestForMissingPersons()
    End Sub

    ''' <summary>
    ''' Walks every cell. For a filled label that carries a resource, it looks for a matching
    ''' GetResourceNumber among mArrayOfIds. If none matches, the label takes the text returned by
    ''' ExtractFromParenthesesOn, goes back to unassigned with its icon, and Text, after
    ''' RemoveParenthesesNew, names the released resource in the log.
    ''' </summary>
    Private Sub TestForMissingPersons()
        Dim test As Boolean = False
        Dim i As Integer
        Dim Text As String = ""

        For row As Integer = 0 To NumberOfCommandLabels - 1
            For column As Integer = 0 To NumberOfCommandColumns - 1
                If CommandLabels(row, column).ICSLabel.Text.Length > 0 Then
                    ' Tags are set both as the string "-1" and as integers; the late-bound
                    ' comparison converts either to a number, so both count as unassigned.
                    If CommandLabels(row, column).ICSLabel.Tag <> -1 Then
                        test = False
                        ' Stops at the first match; an empty ID list leaves test False, so every
                        ' assigned label is cleared.
                        For i = 0 To mArrayOfIds.Count - 1
                            If CommandLabels(row, column).ICSLabel.Tag = GetResourceNumber(CType(mArrayOfIds.Item(i), Integer)) Then
                                test = True
                                Exit For
                            End If
                        Next

                        If (Not test) Then
                            CommandLabels(row, column).ICSLabel.Text = ExtractFromParenthesesOn(CommandLabels(row, column).ICSLabel.Text, Text)
                            CommandLabels(row, column).ICSLabel.Tag = -1
                            AddImageToLabel(CommandLabels(row, column).ICSLabel)
                            Text = RemoveParenthesesNew(Text)
                            AddCommandToLog(Text & " no longer Assigned. Removed as " & CommandLabels(row, column).ICSLabel.Text, True)
                        End If
                    End If
                End If
            Next column
        Next row
    End Sub

    Private Sub InitializeCommandLabels()
        Dim row As Integer
        Dim column As Integer

        ' One row more than there are titles, so the loops below also cover a spare row under the
        ' last title.
        NumberOfCommandLabels = ICSTitles.Length + 1

        ' initialize the CommandLabels array
        For row = 0 To NumberOfCommandLabels - 1
            For column = 0 To NumberOfCommandColumns - 1
                AddImageToLabel(CommandLabels(row, column).ICSLabel)
                CommandLabels(row, column).ICSLabel.ContextMenu = ContextMenu1
                ' The labels live in shared storage rather than on the form, so each load moves
                ' them onto this form's panel; adding a control to a new parent takes it off its
                ' old one.
                Panel1.Controls.Add(CommandLabels(row, column).ICSLabel)
            Next column
        Next row

    End Sub
#End Region
#Region "Load T-Card Titles"
    ''' <summary>
    ''' Reads the titles file from the application folder and turns it back to plain text with
    ''' Crypt; an empty file shows a message and returns an empty string.
    ''' </summary>
    Public Shared Function LoadICSFile(ByVal ICSFilename As String) As String
        Dim filetotranslate As String, returntext As String

        filetotranslate = CombinePathAndBaseFileName(ApplicationFolder, ICSFilename)
        returntext = ReadTextFile(filetotranslate)
        If returntext = "" Then
            MsgBox("Nothing in file.")
            LoadICSFile = ""
        Else
            returntext = Crypt(returntext)
            LoadICSFile = returntext
        End If
    End Function
    ''' <summary>
    ''' Characters from 33 to 126 are rotated by 47 around "O" (79): "A" (65) becomes "p" (112), and
    ''' "p" turns back into "A". "O" itself, space, control characters and anything above 126 are
    ''' left as they are.
    ''' </summary>
    Public Shared Function Crypt(ByVal Text As String) As String
        'This function encrypts quickly any text passed too it.
        'it works both ways, so passing it encrypted text will decrypt it
        Dim Sb As New System.Text.StringBuilder(Text)
        Dim TmpChar As Char, index As Integer, TmpText As String
        For index = 0 To Sb.Length - 1
            TmpChar = Sb(index)
            If Asc(TmpChar) <= 32 Or Asc(TmpChar) > 126 Then TmpText = TmpChar : GoTo notflip
            If Asc(TmpChar) < Asc("O") Then TmpChar = ChrW(Asc(TmpChar) + 47) : GoTo notflip
            If Asc(TmpChar) > Asc("O") Then TmpChar = ChrW(Asc(TmpChar) - 47) : GoTo notflip
            TmpText = Asc(TmpChar) : TmpChar = ChrW(Asc(TmpChar))
notflip:    Sb(index) = TmpChar
        Next index
        Crypt = Sb.ToString
    End Function
    ''' <summary>
    ''' Splits the decoded text on CR LF and drops the piece after the last line break, which is
    ''' empty when the file ends with one, so "A", CR LF, "B", CR LF gives the titles A and B.
    ''' ICSTitles is not resized here and must already hold a slot for every line.
    ''' </summary>
    Public Shared Sub ReLoadICSTitles(ByVal ICSFilename As String)
        Dim TestName As String
        Dim i As Integer
        Dim s() As String

        TestName = LoadICSFile(ICSFilename)
        s = Split(TestName, Chr(13) & Chr(10))
        ReDim Preserve s(s.Length - 2)
        For i = 0 To s.Length - 1
            ICSTitles(i) = s(i)
        Next

    End Sub
#End Region
#Region "Initialize CommandLabels"
    ''' <summary>
    ''' Rebuilds the whole grid. It reloads the titles, then creates a new Label for every cell with
    ''' Tag "-1", a Name of "row column" and handlers. Column 0 of the title rows gets the titles
    ''' and their level colours, and every other cell starts empty. Finally each title is moved to
    ''' the cell given by ICSRows and ICSColumns.
    ''' </summary>
    Public Shared Sub InitializeICSLabels()
        Dim row As Integer
        Dim column As Integer
        Dim left As Integer
        Dim top As Integer = 0
        Dim Width As Integer = 104

        ReLoadICSTitles(ICSFilename)

        ' ReDim without Preserve replaces the array, so every cell below is built from scratch.
        ReDim CommandLabels(NumberOfCommandLabels, NumberOfCommandColumns - 1)

        For row = 0 To NumberOfCommandLabels - 1
            For column = 0 To NumberOfCommandColumns - 1
                ' row column label
                If column = 0 Then
                    CommandLabels(row, 0).ICSLabel = New Label
                    CommandLabels(row, 0).ICSLabel.Tag = "-1"
                    CommandLabels(row, 0).ICSLabel.Image = Nothing
                    CommandLabels(row, 0).ICSLabel.TextAlign = ContentAlignment.MiddleLeft
                    ' Handlers find the cell again from this name, which GetRowColumnFromLabelName
                    ' splits on the space.
                    CommandLabels(row, 0).ICSLabel.Name = row.ToString & " " & column.ToString
                    CommandLabels(row, 0).row = row
                    CommandLabels(row, 0).column = 0
                    CommandLabels(row, 0).ID = ""

                    ' A title row keeps its index as ID, which mnuRenamePosition later uses to
                    ' write into ICSTitles, and its index as color; rows past the last title stay
                    ' blank with color -1.
                    If row < ICSTitles.Length Then
                        CommandLabels(row, 0).ICSLabel.Text = ICSTitles(row)
                        CommandLabels(row, 0).ICSLabel.BackColor = SetLabelColor(row)
                        CommandLabels(row, 0).color = row
                        CommandLabels(row, 0).ID = row.ToString
                    Else
                        CommandLabels(row, 0).ICSLabel.Text = ""
                        CommandLabels(row, 0).ICSLabel.BackColor = Empty
                        CommandLabels(row, 0).color = -1
                    End If
                Else
                    CommandLabels(row, column).ICSLabel = New Label
                    CommandLabels(row, column).ICSLabel.BackColor = Empty
                    CommandLabels(row, column).color = -1
                    CommandLabels(row, column).ICSLabel.Tag = "-1"
                    CommandLabels(row, column).ICSLabel.Text = ""
                    CommandLabels(row, column).ICSLabel.Image = Nothing
                    CommandLabels(row, column).ID = ""
                    CommandLabels(row, column).ICSLabel.Name = row.ToString & " " & column.ToString
                End If


                If column = 0 Then
                    left = 0
                Else
                    left = 0
                End If


                CommandLabels(row, column).ICSLabel.Height = 38
                ' Cells are 104 pixels apart across and 40 down, offset 8 from the left, so cell
                ' (2, 3) sits at (8 + 3 * 104, 80) = (320, 80).
                CommandLabels(row, column).ICSLabel.Location = New System.Drawing.Point(8 + left + column * Width, top)
                ' Shared handlers, so they work through myForm and the other shared fields rather
                ' than an instance.
                AddHandler CommandLabels(row, column).ICSLabel.MouseDown, AddressOf lblLabelMouseDown
                AddHandler CommandLabels(row, column).ICSLabel.DoubleClick, AddressOf lblLabelDoubleClick
                AddHandler CommandLabels(row, column).ICSLabel.MouseHover, AddressOf Label_MouseHover

                ' Default hint for every cell; Label_MouseHover replaces it with resource details
                ' once a label carries a resource.
                tt.SetToolTip(CommandLabels(row, column).ICSLabel, "Right-click for various options." & vbNewLine & "Double-click on a T-Card to assign a resource.")
            Next column
            ' Together these advance 40 pixels per row, leaving a 2-pixel gap under each 38-pixel
            ' label.
            top += 24
            top += 16
        Next row

        ' CopyICSLabelFromTo empties the source afterwards and does nothing when a title's
        ' configured cell is its own starting cell.
        For row = 0 To ICSTitles.Length - 1
            CopyICSLabelFromTo(row, 0, ICSRows(row), ICSColumns(row))
        Next row

    End Sub

#End Region
    ''' <summary>
    ''' Ignored while a move is in progress (the form shows myCursor) and on empty labels. Opens
    ''' frmCommandList with the ID list, the label text and the current name, then acts on its
    ''' ResourceNumber. On an unassigned label, any result other than -1 assigns it. On an assigned
    ''' label, a result of 0 or more replaces it after confirmation when the name differs, and -4
    ''' removes it after confirmation.
    ''' </summary>
    Public Shared Sub lblLabelDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        If myForm.Cursor Is myCursor Then
            Exit Sub
        End If

        Dim resourcenumber As Integer
        Dim lbl As Label

        lbl = CType(sender, Label)
        If lbl.Text = Nothing Then
            Exit Sub
        End If
        If lbl.Text.Length = 0 Then
            Exit Sub
        End If

        ' Converts the Tag from either the string "-1" or an assigned integer.
        resourcenumber = lbl.Tag

        Dim clickedname As String
        If resourcenumber = -1 Then
            clickedname = ""
        Else
            clickedname = MakeName(resourcenumber)
        End If
        Dim newid As Integer
        Dim newtext As String
        Dim myfrmCommandList As New frmCommandList(mArrayOfIds, lbl.Text, clickedname)
        myfrmCommandList.Icon = myForm.Icon
        myfrmCommandList.ShowDialog()
        newid = myfrmCommandList.ResourceNumber
        If resourcenumber = -1 Then
            If newid <> -1 Then
                lbl.Tag = newid
                lbl.Image = Nothing
                ' Strips any earlier name, so title T becomes "T (name)".
                newtext = RemoveFromParenthesesOn(lbl.Text)
                lbl.Text = newtext & " (" & MakeName(newid) & ")"
                AddCommandToLog(MakeName(newid) & " assignment: " & newtext, True)
            End If
        Else
            If newid > -1 Then
                ' Picking the resource already shown changes nothing and asks nothing.
                If MakeName(resourcenumber) <> MakeName(newid) Then
                    If MsgBox("Confirm replace " & MakeName(resourcenumber) & " with " & MakeName(newid) & " as " & RemoveFromParenthesesOn(lbl.Text) & "?", MsgBoxStyle.YesNo, Title) = MsgBoxResult.Yes Then
                        lbl.Tag = newid
                        lbl.Image = Nothing
                        newtext = RemoveFromParenthesesOn(lbl.Text)
                        lbl.Text = newtext & " (" & MakeName(newid) & ")"
                        AddCommandToLog(MakeName(resourcenumber) & " replaced with " & MakeName(newid) & " as " & RemoveFromParenthesesOn(lbl.Text), True)
                    End If
                End If
            Else
                If newid = -4 Then
                    If MsgBox("Confirm remove " & MakeName(resourcenumber) & " as " & RemoveFromParenthesesOn(lbl.Text) & "?", MsgBoxStyle.YesNo, Title) = MsgBoxResult.Yes Then
                        ' The text is stripped first, so the log line applies
                        ' RemoveFromParenthesesOn to plain text; the Tag then returns to "-1" and
                        ' the unassigned icon comes back.
                        lbl.Text = RemoveFromParenthesesOn(lbl.Text)
                        AddCommandToLog(MakeName(resourcenumber) & " removed as " & RemoveFromParenthesesOn(lbl.Text), True)
                        lbl.Tag = "-1"
                        AddImageToLabel(lbl)
                    End If
                End If
            End If
        End If
    End Sub

#Region "EmptyCommandLabel"
    ''' <summary>
    ''' Blanks a cell but keeps its Label object and handlers, and resets row and column to the
    ''' cell's own indices; it is shared so CopyICSLabelFromTo can clear the source cell.
    ''' </summary>
    Public Shared Sub EmptyCommandLabel(ByVal row As Integer, ByVal column As Integer)
        CommandLabels(row, column).ICSLabel.Text = ""
        CommandLabels(row, column).ICSLabel.BackColor = Empty
        CommandLabels(row, column).ICSLabel.Tag = "-1"
        CommandLabels(row, column).ICSLabel.Image = Nothing
        CommandLabels(row, column).ID = ""
        CommandLabels(row, column).row = row
        CommandLabels(row, column).column = column
    End Sub
    ''' <summary>
    ''' Same reset on an entry passed in, leaving its row and column as they were.
    ''' </summary>
    Private Sub EmptyCommandLabel(ByRef lbl As ICSLabels)
        lbl.ICSLabel.Text = ""
        lbl.ICSLabel.BackColor = Empty
        lbl.ICSLabel.Tag = "-1"
        lbl.ICSLabel.Image = Nothing
        lbl.ID = ""
    End Sub
#End Region
    ''' <summary>
    ''' Puts each title back into column 0 at its own row index, before any move to configured
    ''' cells.
    ''' </summary>
    Private Sub FillInitialCommandLabels()
        Dim i As Integer
        ' fill initial labels
        For i = 0 To ICSTitles.Length - 1
            CopyICSTitlesToInitialLabel(ICSTitles(i), i, 0)
        Next
    End Sub
    Private Sub CopyICSTitlesToInitialLabel(ByVal text As String, ByVal whichrow As Integer, ByVal whichcolumn As Integer)
        Dim lbl As Label

        lbl = CommandLabels(whichrow, whichcolumn).ICSLabel
        CommandLabels(whichrow, whichcolumn).ICSLabel.BackColor = SetLabelColor(whichrow)
        CommandLabels(whichrow, whichcolumn).ICSLabel.Text = text
        ' The title card is unassigned again, and its ID is the title's index, as at load.
        CommandLabels(whichrow, whichcolumn).ICSLabel.Tag = "-1"
        CommandLabels(whichrow, whichcolumn).ID = whichrow.ToString
        AddImageToLabel(CommandLabels(whichrow, whichcolumn).ICSLabel)

    End Sub
#Region "Set ICS Color"
    ''' <summary>
    ''' Two lookups: the title index picks a level from ICSTitlesLevel, and that level indexes
    ''' ICSColors, so both arrays must cover the index.
    ''' </summary>
    Public Shared Function SetLabelColor(ByVal ICSTitle As Integer) As Color

        Dim level As Integer

        level = ICSTitlesLevel(ICSTitle)
        Return ICSColors(level)
    End Function
#End Region

#Region "Right Click on CommandLabel"
    ''' <summary>
    ''' Left clicks run a two-step move. A click on a filled label records it and its text and
    ''' switches to myCursor. A later click on an empty label takes the source's text, colour, Tag
    ''' and image, moves the ID across and empties the source. A click on a filled label during a
    ''' move cancels it. A right click only records which label the context menu will act on.
    ''' </summary>
    Public Shared Sub lblLabelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lbl As Label

        lbl = CType(sender, Label)
        mCommandLabelName = ""

        If e.Button = Windows.Forms.MouseButtons.Left Then ' left mouse
            If lbl.Text = "" Then

                ' test for moving resource
                If Not mFromCommandLabelText = "" Then                  ' move resource
                    Dim fromrow, fromcolumn As Integer
                    Dim torow, tocolumn As Integer

                    fromrow = mfromCommandLabel.Tag
                    lbl.Text = mFromCommandLabelText
                    mfromCommandLabel.Text = ""
                    lbl.BackColor = mfromCommandLabel.BackColor
                    lbl.Tag = mfromCommandLabel.Tag
                    lbl.Image = mfromCommandLabel.Image
                    lbl.ImageAlign = mfromCommandLabel.ImageAlign

                    ' Indices come from the label names, not from a search, so both labels must
                    ' still carry their "row column" names.
                    GetRowColumnFromLabelName(lbl.Name, torow, tocolumn)
                    CommandLabels(torow, tocolumn).row = torow
                    CommandLabels(torow, tocolumn).column = tocolumn
                    GetRowColumnFromLabelName(mfromCommandLabel.Name, fromrow, fromcolumn)
                    CommandLabels(torow, tocolumn).ID = CommandLabels(fromrow, fromcolumn).ID
                    CommandLabels(fromrow, fromcolumn).ID = ""

                    EmptyLabel(mfromCommandLabel)
                    mFromCommandLabelText = ""
                    mfromCommandColumn = 0

                    myForm.Cursor = Cursors.Default
                Else
                    myForm.Cursor = Cursors.Default
                    ' no valid move
                End If
            Else
                ' test for moving resource
                If mFromCommandLabelText = "" Then
                    mFromCommandLabelText = lbl.Text
                    mfromCommandLabel = lbl
                    myForm.Cursor = myCursor
                Else
                    mFromCommandLabelText = ""
                    myForm.Cursor = Cursors.Default
                End If
            End If
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lbl.Text.Length > 0 Then
                myForm.Cursor = Cursors.Default
                ' Only a filled label updates mLabel; an empty one leaves mLabel as it was, while
                ' the empty mLabelName makes the popup hide the move and information items.
                mLabelName = lbl.Text
                mLabel = lbl
            Else
                myForm.Cursor = Cursors.Default
                mLabelName = ""
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Parses names of the form "row column", so "3 2" gives row 3 and column 2; a name without a
    ''' space, or with parts that are not numbers, throws.
    ''' </summary>
    Public Shared Sub GetRowColumnFromLabelName(ByVal name As String, ByRef row As Integer, ByRef column As Integer)
        Dim s() As String

        s = name.Split(CType(" ", Char()))

        row = CType(s(0), Integer)
        column = CType(s(1), Integer)
    End Sub

#Region "'Deploy all' click"
    Private Sub mnuDeployAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmptyAllSlots()
    End Sub
    ''' <summary>
    ''' Clears every column but 0, restores the titles to column 0, then repeats the final placement
    ''' step of InitializeICSLabels on the existing labels.
    ''' </summary>
    Private Sub EmptyAllSlots()
        Dim row As Integer
        Dim column As Integer

        For row = 0 To NumberOfCommandLabels - 1
            For column = 1 To NumberOfCommandColumns - 1
                EmptyCommandLabel(row, column)
            Next column
        Next row

        FillInitialCommandLabels()

        For row = 0 To ICSTitles.Length - 1
            CopyICSLabelFromTo(row, 0, ICSRows(row), ICSColumns(row))
        Next row
    End Sub
#End Region
    ''' <summary>
    ''' Moves rather than copies: the target takes the source's colour, text, Tag, image and ID,
    ''' with the image aligned right, and the source is then emptied. Same source and target return
    ''' first, since emptying the source would then erase the card.
    ''' </summary>
    Public Shared Sub CopyICSLabelFromTo(ByVal fromrow As Integer, ByVal fromcolumn As Integer, ByVal torow As Integer, ByVal tocolumn As Integer)
        Dim lbl As Label

        If fromrow = torow Then
            If fromcolumn = tocolumn Then
                Exit Sub
            End If
        End If
        lbl = CommandLabels(fromrow, fromcolumn).ICSLabel
        CommandLabels(torow, tocolumn).ICSLabel.BackColor = lbl.BackColor
        CommandLabels(torow, tocolumn).ICSLabel.Text = lbl.Text
        CommandLabels(torow, tocolumn).ICSLabel.Tag = lbl.Tag
        CommandLabels(torow, tocolumn).ICSLabel.Image = lbl.Image
        CommandLabels(torow, tocolumn).ICSLabel.ImageAlign = ContentAlignment.MiddleRight
        CommandLabels(torow, tocolumn).ID = CommandLabels(fromrow, fromcolumn).ID
        CommandLabels(torow, tocolumn).row = torow
        CommandLabels(torow, tocolumn).column = tocolumn
        EmptyCommandLabel(fromrow, fromcolumn)
    End Sub
    ''' <summary>
    ''' Like EmptyAllSlots but stops once the titles are back in column 0, so no title goes to its
    ''' configured cell.
    ''' </summary>
    Private Sub mnuDeployNone_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim row, column As Integer

        For row = 0 To NumberOfCommandLabels - 1
            For column = 1 To NumberOfCommandColumns - 1
                EmptyCommandLabel(row, column)
            Next column
        Next row

        FillInitialCommandLabels()
    End Sub
#Region " Image Procedures"
    ''' <summary>
    ''' Shows the first image of myImageList only on a label that has text but no resource; empty or
    ''' assigned labels get no image.
    ''' </summary>
    Public Shared Sub AddImageToLabel(ByVal lbl As Label)

        If lbl.Tag = -1 Then
            If lbl.Text.Length > 0 Then
                lbl.Image = myImageList.Images(0)
            Else
                lbl.Image = Nothing
            End If
        Else
            lbl.Image = Nothing
        End If
        lbl.ImageAlign = ContentAlignment.MiddleRight
    End Sub
    Private Sub HideImageOnLabel()
        Dim row, column As Integer

        For row = 0 To NumberOfCommandLabels - 1
            For column = 0 To NumberOfCommandColumns - 1
                CommandLabels(row, column).ICSLabel.Image = Nothing
            Next column
        Next row
    End Sub
    ''' <summary>
    ''' Restores icons by the AddImageToLabel rule, undoing HideImageOnLabel.
    ''' </summary>
    Private Sub ShowImageOnLabel()
        Dim row, column As Integer

        For row = 0 To NumberOfCommandLabels - 1
            For column = 0 To NumberOfCommandColumns - 1
                AddImageToLabel(CommandLabels(row, column).ICSLabel)
            Next column
        Next row
    End Sub
#End Region
    ''' <summary>
    ''' Replaces the hint with details from MakeString.ForICSTooltip when the label carries a
    ''' resource; otherwise the tooltip is left as last set.
    ''' </summary>
    Public Shared Sub Label_MouseHover(ByVal sender As Object, ByVal e As EventArgs)
        Dim lbl As Label
        Dim resourcenumber As Integer
        Dim content As String

        lbl = CType(sender, Label)
        If lbl.Text = Nothing Then
            Exit Sub
        End If
        If lbl.Text.Length = 0 Then
            Exit Sub
        End If

        resourcenumber = lbl.Tag

        If resourcenumber <> -1 Then

            content = MakeString.ForICSTooltip(resourcenumber)

            tt.SetToolTip(lbl, content)
        End If
    End Sub
#Region "ContextMenu"
    ''' <summary>
    ''' Driven by mLabelName, which the right-click MouseDown sets before the menu opens; items not
    ''' named here keep whatever visibility they have.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        If mLabelName.Length = 0 Then
            mnuMoveToBottomOfColumn.Visible = False
            mnuMoveToTopOfColumn.Visible = False
            mnuMoveAllToBottom.Visible = False
            mnuMoveAllToTop.Visible = False

            mnuBar1.Visible = False
            mnuBar2.Visible = False
            mnuBar3.Visible = False
            mnuBar4.Visible = False

            mnuInformation.Visible = False
        Else
            mnuMoveToBottomOfColumn.Visible = True
            mnuMoveToTopOfColumn.Visible = True
            mnuMoveAllToBottom.Visible = True
            mnuMoveAllToTop.Visible = True

            mnuBar1.Visible = True
            mnuBar2.Visible = True
            mnuBar3.Visible = True
            mnuBar4.Visible = True

            mnuInformation.Visible = True
        End If
    End Sub

#End Region
#End Region

    Private Sub mnuMoveToBottomOfColumn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveToBottomOfColumn.Click
        If mLabelName.Length > 0 Then
            MoveToBottomOfColumn(mLabel)
        End If
    End Sub
    Private Sub mnuMoveToTopOfColumn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveToTopOfColumn.Click
        If mLabelName.Length > 0 Then
            MoveToTopOfColumn(mLabel)
        End If
    End Sub
    ''' <summary>
    ''' Searches upward from the last row for the lowest empty cell in the label's column and moves
    ''' the label there only if that cell lies below it. With 8 rows, the label in row 2 and rows 5
    ''' and 7 empty, emptyrow is 7 and the label moves from 2 to 7. A full column leaves emptyrow at
    ''' -1, and nothing moves.
    ''' </summary>
    Private Sub MoveToBottomOfColumn(ByVal lbl As Label)
        Dim emptyrow As Integer = -1
        Dim row, column As Integer

        GetRowColumnFromLabelName(lbl.Name, row, column)


        If row = NumberOfCommandLabels Then
            Exit Sub
        End If

        For i As Integer = NumberOfCommandLabels - 1 To 0 Step -1
            If CommandLabels(i, column).ICSLabel.Text.Length = 0 Then
                emptyrow = i
                Exit For
            End If
        Next i

        If emptyrow > row Then
            CopyICSLabelFromTo(row, column, emptyrow, column)
        End If
    End Sub
    ''' <summary>
    ''' Finds the first empty cell from the top and moves the label there only if that cell is above
    ''' it; a label in row 6 with rows 1 and 4 empty moves to row 1.
    ''' </summary>
    Private Sub MoveToTopOfColumn(ByVal lbl As Label)
        Dim emptyrow As Integer = -1
        Dim row, column As Integer

        GetRowColumnFromLabelName(lbl.Name, row, column)

        If row = 0 Then
            Exit Sub
        End If

        For i As Integer = 0 To NumberOfCommandLabels - 1
            If CommandLabels(i, column).ICSLabel.Text.Length = 0 Then
                emptyrow = i
                Exit For
            End If
        Next i

        If emptyrow < row Then
            CopyICSLabelFromTo(row, column, emptyrow, column)
        End If
    End Sub

    ''' <summary>
    ''' Works on the column of the last right-clicked label and moves only filled labels without a
    ''' resource, scanning from the top.
    ''' </summary>
    Private Sub mnuMoveAllToBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveAllToBottom.Click
        Dim column, row As Integer

        GetRowColumnFromLabelName(mLabel.Name, row, column)

        For row = 0 To NumberOfCommandLabels - 1
            If CommandLabels(row, column).ICSLabel.Text.Length > 0 Then
                If CommandLabels(row, column).ICSLabel.Tag = -1 Then
                    MoveToBottomOfColumn(CommandLabels(row, column).ICSLabel)
                End If
            End If
        Next row
    End Sub
    ''' <summary>
    ''' Same as moving all to the bottom, but scans from the bottom up and moves each unassigned
    ''' label to the first empty row above it.
    ''' </summary>
    Private Sub mnuMoveAllToTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveAllToTop.Click
        Dim column, row As Integer
        GetRowColumnFromLabelName(mLabel.Name, row, column)

        For row = NumberOfCommandLabels - 1 To 0 Step -1
            If CommandLabels(row, column).ICSLabel.Text.Length > 0 Then
                If CommandLabels(row, column).ICSLabel.Tag = -1 Then
                    MoveToTopOfColumn(CommandLabels(row, column).ICSLabel)
                End If
            End If
        Next row

    End Sub
    ''' <summary>
    ''' Shows resource details and team members when mLabel carries a resource; every other case
    ''' falls through to the "no resource" message.
    ''' </summary>
    Private Sub mnuInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInformation.Click
        Dim resourcenumber As Integer
        Dim text As String
        Dim TeamMembers As String

        If mLabel.Text.Length > 0 Then

            If mLabel.Tag <> -1 Then
                resourcenumber = mLabel.Tag
                If resourcenumber <> -1 Then

                    text = MakeString.ForTooltip(resourcenumber)

                    TeamMembers = MakeString.MakeTeamMembersString(resourcenumber)
                    text = text & TeamMembers
                    MsgBox(text, MsgBoxStyle.Information, Title)
                    Exit Sub
                End If
            End If
        End If
        MsgBox("No resource assigned to this position.", MsgBoxStyle.Information, Title)
    End Sub
    Private Sub mnuGoToBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGoToBottom.Click
        CommandLabels(NumberOfCommandLabels - 1, 0).ICSLabel.Focus()
    End Sub
    Private Sub mnuGoToTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGoToTop.Click
        CommandLabels(0, 0).ICSLabel.Focus()
    End Sub

#Region "Printing Procedures"
    ''' <summary>
    ''' Draws on one page the form image that PrintForm.GetFormImage captured, at 100, 100; mnuPrint
    ''' captures before printing.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        e.Graphics.DrawImage(PrintForm.formImage, 100, 100)
    End Sub
    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        PrintForm.GetFormImage(Me)
        pd.Print()
    End Sub
    Private Sub mnuSaveToJPGFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveToJPGFile.Click
        Dim answer As Integer
        Dim filename As String

        Dim myFileDialog As New SaveFileDialog()
        myFileDialog.DefaultExt = "jpg"
        myFileDialog.Filter = "JPEG files (*.jpg)|*.jpg"
        answer = myFileDialog.ShowDialog()
        If answer <> DialogResult.OK Then
            Exit Sub
        Else
            filename = myFileDialog.FileName
        End If
        ' Processes pending paint messages, so the area under the closed dialog is redrawn before
        ' the form is captured. The first DoEvents sends the close to the display (Mono under X),
        ' and the pause lets the display expose that area again.
        Application.DoEvents()
        Threading.Thread.Sleep(200)
        Application.DoEvents()

        PrintForm.GetFormImage(Me)

        ' Saves the Image in JPEG format.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Saved as JPEG whatever extension the chosen name has.
        PrintForm.formImage.Save(filename, Imaging.ImageFormat.Jpeg)
        System.Windows.Forms.Cursor.Current = Cursors.Arrow
    End Sub
#End Region

    ''' <summary>
    ''' Offers the text returned by ExtractFromParenthesesOn for editing in frmRenameICSLabel. The
    ''' new name is written into ICSTitles at the cell's ID, so FillInitialCommandLabels uses it
    ''' later. Whatever the call put into OriginalICSTitle is appended after the new name on the
    ''' label.
    ''' </summary>
    Private Sub mnuRenamePosition_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRenamePosition.Click
        Dim newname As String = "Test"

        If mLabel.Name.Length > 0 Then
            Dim row As Integer
            Dim column As Integer
            Dim OriginalICSTitle As String = ""
            Dim ReturnValue As String
            GetRowColumnFromLabelName(mLabel.Name, row, column)
            ReturnValue = ExtractFromParenthesesOn(mLabel.Text, OriginalICSTitle)
            If ReturnValue.Length = 0 Then
                Exit Sub
            End If
            Dim myfrmRenameICSLabel As New frmRenameICSLabel(ReturnValue)
            myfrmRenameICSLabel.Icon = Icon
            myfrmRenameICSLabel.ShowDialog()

            If myfrmRenameICSLabel.NewName.Length = 0 Then
                Exit Sub
            End If
            newname = myfrmRenameICSLabel.NewName
            ' The cell's ID must hold a title index here, as it does for title cards set by
            ' InitializeICSLabels and FillInitialCommandLabels and carried along by moves.
            ICSTitles(CType(CommandLabels(row, column).ID, Integer)) = newname
            If OriginalICSTitle.Length > 0 Then
                CommandLabels(row, column).ICSLabel.Text = newname & " " & OriginalICSTitle
            Else
                CommandLabels(row, column).ICSLabel.Text = newname
            End If

        End If

    End Sub

    Private Sub mnuHideUnusedIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHideUnusedIcon.Click
        ' The check is toggled first, so Checked is the new state: checked hides every icon, and
        ' unchecked restores them by the unassigned rule.
        mnuHideUnusedIcon.Checked = Not mnuHideUnusedIcon.Checked
        If mnuHideUnusedIcon.Checked = False Then
            ShowImageOnLabel()
        Else
            HideImageOnLabel()
        End If

    End Sub
    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click

        ' Makes sure Globals.Form has been created before it is passed as the parent to
        ' Help.ShowHelp, which opens the topic in the help file from the application folder.
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "commandstructure.htm")
    End Sub

    ''' <summary>
    ''' Runs whenever the form closes, including through mnuClose, and writes the "Leaving" entry
    ''' that matches "Entering" from Load.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        CommandLabels(0, 0).ICSLabel.Focus()
        AddCommandToLog("Leaving", True)
    End Sub

    Private Sub mnuSaveStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveStatus.Click
        SaveStatus()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Close()
    End Sub
End Class
