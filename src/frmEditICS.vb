' Lets the user edit, reorder and reset the list of ICS titles held in the file named by
' ICSFilename, then write it back. Load reads the file through frmCommandStructure.LoadICSFile
' into lboICS, one line per item. Choosing an item copies it into txtEdit, and Enter or the Edit
' button puts the edited text back in its place. The move buttons reorder items and the Default
' button reloads a ".org" list; each of these sets Edited and enables Save. Save passes every item
' through frmCommandStructure.Crypt, writes the file, asks frmCommandStructure to reload its
' titles, relabels CommandLabels and sets ICSEdited.
Imports System.IO


Public Class frmEditICS

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The value stored in ICS here is replaced by ICSFilename in the Load handler, so saves go to
    ''' ICSFilename.
    ''' </summary>
    Public Sub New(ByVal _ICS As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ICS = _ICS
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Edited and Removed decide whether Cancel asks before discarding changes; a successful save
    ''' resets both.
    ''' </summary>
    Private Removed As Boolean = False
    Private Edited As Boolean = False
    ''' <summary>
    ''' SelectedIndex and SelectedItem mirror the list selection and are kept up to date by
    ''' lboResource_SelectedIndexChanged; mSelectedIndex and mOtherIndex are scratch positions used
    ''' by the move routines.
    ''' </summary>
    Private SelectedIndex As Integer
    Private SelectedItem As String
    Private ICS As String
    Private mSelectedIndex As Integer
    Private mOtherIndex As Integer

    Private Sub btnHelpInitializeIncident_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim strWhatsThisHelpName As String  'help file
        With Globals.Form
            ' Globals.Form is created before it is used as the owner window of the help viewer.
            .CreateControl()
            strWhatsThisHelpName = "editics.htm"
            Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, strWhatsThisHelpName)
            ' After the help opens, focus returns to the list.
            lboICS.Select()
        End With
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If Edited Or Removed Then
            If MsgBox("This list has changed. Are you sure you want to discard the changes?", MsgBoxStyle.YesNo, Title) <> MsgBoxResult.Yes Then
                lboICS.Select()
            Else
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub frmAccessForms_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ICS = ICSFilename
        ' Because the close button is disabled, Cancel or a successful Save is how the form
        ' closes.
        Call CloseButton.Disable(Me)
        btnHelp.Enabled = HelpExists
        FillICSBox(ICSFilename)
        ' Selecting item 0 raises SelectedIndexChanged, which fills txtEdit; an empty list would
        ' make this assignment throw.
        lboICS.SelectedIndex = 0
        lboICS.Select()
        lboICS.Focus()
        btnSave.Enabled = False
        ICSEdited = False
    End Sub

    Private Sub FillICSBox(ByVal strFilename As String)
        Dim i As Integer
        Dim strT As String = frmCommandStructure.LoadICSFile(strFilename)
        ' The text is expected to end every line with CrLf. For example, "A" CrLf "B" CrLf splits
        ' into {"A","B",""}, and the ReDim keeps upper bound 1, which drops the trailing empty
        ' piece.
        Dim strS() As String = Split(strT, vbCrLf)
        ReDim Preserve strS(strS.Length - 2)
        For i = 0 To strS.Length - 1
            ' Items are only appended, so callers clear the list first when replacing its
            ' contents.
            lboICS.Items.Add(strS(i))
        Next
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call DoOpenClick()
    End Sub

    Private Sub DoOpenClick()
        Dim strInput As String
        Dim idx As Integer
        With lboICS
            If .SelectedIndex < 0 Then
                MsgBox("Nothing selected", MsgBoxStyle.Information, Title)
                lboICS.SelectedIndex = 0
                lboICS.Select()
                lboICS.Focus()
            Else
                strInput = StripLeadingSpaces(txtEdit.Text)
                strInput = RemoveTabs(strInput)
                ' Input is checked after leading spaces and tabs are removed, so text made only of
                ' those characters counts as empty.
                If strInput = "" Or strInput.Length = 0 Then
                    MsgBox("Nothing entered", MsgBoxStyle.Information, Title)
                    txtEdit.Focus()
                Else
                    ' The position comes from the SelectedIndex field, and idx holds it because
                    ' removing the selected item can change the selection and re-run the handler
                    ' that updates that field.
                    idx = SelectedIndex
                    lboICS.Items.RemoveAt(SelectedIndex)
                    lboICS.Items.Insert(idx, strInput)
                    ' Reselecting the item fires SelectedIndexChanged, which reloads txtEdit with
                    ' the stored text.
                    lboICS.SelectedIndex = idx
                    lboICS.Select()
                    lboICS.Focus()
                    Edited = True
                    btnSave.Enabled = True
                End If
            End If
        End With
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim obj As Object
        Dim s() As String
        Dim i As Integer
        With lboICS
            If .Items.Count <= 0 Then
                MsgBox("Cannot save a file with no ICS Titles.", MsgBoxStyle.Information, Title)
            Else
                ReDim s(lboICS.Items.Count - 1)
                i = 0
                For Each obj In lboICS.Items
                    ' Each title is passed through Crypt before writing, so s holds the form that
                    ' goes to disk, not the text shown in the list.
                    s(i) = frmCommandStructure.Crypt(CStr(obj))
                    i += 1
                Next obj
                ' The flags are reset and the form closed only when SaveEditedICSFile returns
                ' True; otherwise the edits stay open.
                If SaveEditedICSFile(ICS, s) Then
                    Removed = False
                    Edited = False
                    ICSEdited = True
                    ' Titles are reloaded before ReLoadICSLabels because that routine reads
                    ' ICSTitles.
                    frmCommandStructure.ReLoadICSTitles(ICSFilename)
                    ReLoadICSLabels()
                    Me.Close()
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Walks every row and column of CommandLabels and skips cells with an empty ID. ID is a
    ''' numeric index into ICSTitles, so ID "3" shows ICSTitles(3). If ExtractFromParenthesesOn
    ''' leaves strTT non-empty, that text follows the new title after a space.
    ''' </summary>
    Private Sub ReLoadICSLabels()
        Dim i As Integer
        Dim j As Integer
        Dim strT As String
        Dim strICSTitle As String
        Dim strTT As String = ""
        For j = 0 To NumberOfCommandLabels - 1
            For i = 0 To NumberOfCommandColumns - 1
                If CommandLabels(j, i).ID <> "" Then
                    strICSTitle = TestInput.ExtractFromParenthesesOn(CommandLabels(j, i).ICSLabel.Text, strTT)
                    strT = ICSTitles(CInt(CommandLabels(j, i).ID))
                    If strTT.Length > 0 Then
                        CommandLabels(j, i).ICSLabel.Text = strT & " " & strTT
                    Else
                        CommandLabels(j, i).ICSLabel.Text = strT
                    End If
                End If
            Next i
        Next j
    End Sub

    Private Sub lboResource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboICS.SelectedIndexChanged
        SelectedIndex = lboICS.SelectedIndex
        SelectedItem = CStr(lboICS.SelectedItem)
        txtEdit.Text = SelectedItem
    End Sub

    Private Sub txtEdit_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdit.KeyUp
        ' KeyUp lets Enter in the edit box commit the text the same way as the Edit button.
        If e.KeyCode = Keys.Enter Then
            Call DoOpenClick()
        End If
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call MoveUp()
    End Sub

    ''' <summary>
    ''' Moves the selected item up one place. For example, with [A,B,C] and C selected (2), B is
    ''' copied to position 3, giving [A,B,C,B], and RemoveAt(1) leaves [A,C,B], with index 1
    ''' selected. At the top the routine only beeps.
    ''' </summary>
    Private Sub MoveUp()
        If lboICS.SelectedIndex = 0 Then
            Beep()
        Else
            mSelectedIndex = lboICS.SelectedIndex
            mOtherIndex = mSelectedIndex - 1
            lboICS.Items.Insert(mSelectedIndex + 1, lboICS.Items.Item(mOtherIndex))
            lboICS.Items.RemoveAt(mOtherIndex)
            UpdateICS()
            lboICS.SelectedIndex = mSelectedIndex - 1
            Edited = True
            btnSave.Enabled = True
            btnEdit.Enabled = True
            SelectedIndex = mSelectedIndex - 1
        End If

    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call MoveDown()
    End Sub

    ''' <summary>
    ''' Moves the selected item down one place. With [A,B,C] and A selected (0), B is copied to
    ''' position 0, giving [B,A,B,C], and RemoveAt(2) leaves [B,A,C], with index 1 selected.
    ''' </summary>
    Private Sub MoveDown()
        If lboICS.SelectedIndex = lboICS.Items.Count - 1 Then
            Beep()
        Else
            mSelectedIndex = lboICS.SelectedIndex
            mOtherIndex = mSelectedIndex + 1
            lboICS.Items.Insert(mSelectedIndex, lboICS.Items.Item(mOtherIndex))
            lboICS.Items.RemoveAt(mOtherIndex + 1)
            UpdateICS()
            lboICS.SelectedIndex = mSelectedIndex + 1
            Edited = True
            btnSave.Enabled = True
            btnEdit.Enabled = True
            SelectedIndex = mSelectedIndex + 1
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds lboICS from a copy held in ListBox1. Clearing the list drops the selection, so
    ''' every caller sets SelectedIndex again afterward.
    ''' </summary>
    Private Sub UpdateICS()

        ListBox1.Items.Clear()
        Dim Idx As Integer
        For Idx = 0 To lboICS.Items.Count - 1
            ListBox1.Items.Add(lboICS.Items.Item(Idx))
        Next
        lboICS.Items.Clear()
        For Idx = 0 To ListBox1.Items.Count - 1
            lboICS.Items.Add(ListBox1.Items.Item(Idx))
        Next

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call MoveUp()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call MoveDown()
    End Sub

    ''' <summary>
    ''' Moves the selected item to the top. With [A,B,C] and C selected, C is inserted at 0, giving
    ''' [C,A,B,C], and RemoveAt(3) leaves [C,A,B].
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lboICS.SelectedIndex = 0 Then
            Beep()
        Else
            mSelectedIndex = lboICS.SelectedIndex
            mOtherIndex = mSelectedIndex
            lboICS.Items.Insert(0, lboICS.Items.Item(mOtherIndex))
            lboICS.Items.RemoveAt(mOtherIndex + 1)
            UpdateICS()
            lboICS.SelectedIndex = 0
            Edited = True
            btnSave.Enabled = True
            btnEdit.Enabled = True
            SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Moves the selected item to the bottom. With [A,B,C] and A selected, A is appended, giving
    ''' [A,B,C,A], and RemoveAt(0) leaves [B,C,A].
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lboICS.SelectedIndex = lboICS.Items.Count - 1 Then
            Beep()
        Else
            mSelectedIndex = lboICS.SelectedIndex
            mOtherIndex = mSelectedIndex + 1
            lboICS.Items.Insert(lboICS.Items.Count, lboICS.Items.Item(mSelectedIndex))
            lboICS.Items.RemoveAt(mSelectedIndex)
            UpdateICS()
            lboICS.SelectedIndex = lboICS.Items.Count - 1
            Edited = True
            btnSave.Enabled = True
            btnEdit.Enabled = True
            SelectedIndex = lboICS.Items.Count - 1
        End If
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Confirm you want to load the default list of ICS Titles?", MsgBoxStyle.YesNo, Title) <> MsgBoxResult.Yes Then Exit Sub
        lboICS.Items.Clear()
        Dim strF As String = ICS.Replace(".txt", ".org")
        FillICSBox(strF)
        lboICS.SelectedIndex = 0
        Edited = True
        btnSave.Enabled = True
        btnEdit.Enabled = True
        SelectedIndex = 0
    End Sub

    Private Sub btnEdit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Call DoOpenClick()
    End Sub

    Private Sub btnDefault_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        If MsgBox("Confirm you want to load the default list of ICS Titles?", MsgBoxStyle.YesNo, Title) <> MsgBoxResult.Yes Then Exit Sub
        lboICS.Items.Clear()
        ' The default list is read from a file with the same name but ".org" in place of ".crs",
        ' so "x.crs" becomes "x.org". Nothing is written until Save, and Edited makes Cancel ask
        ' first.
        Dim strf As String = ICSFilename.Replace(".crs", ".org")
        FillICSBox(strf)
        lboICS.SelectedIndex = 0
        Edited = True
        btnSave.Enabled = True
        btnEdit.Enabled = True
        SelectedIndex = 0
    End Sub
End Class
