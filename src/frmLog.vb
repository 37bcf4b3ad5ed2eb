' Shows the in-memory log strLog in a rich text box and lets the user highlight search results,
' print, save or open help. Loading appends each entry followed by a line break and disables
' searching and printing when the result is empty. Printing and saving both prepend AddTitle to
' the box's text. Printing first passes through a printer-selection dialog and then hands off to
' the shared PrintListViewNow, which other forms can call directly.
Imports System.Drawing.Printing

Public Class frmLog


    Private Sub frmLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mnuHelp.Enabled = HelpExists
        For x As Int32 = 0 To strLog.Count - 1
            rtxtLog.Text += CStr(strLog(x)) & vbCrLf
        Next
        ' Empty only when strLog has no entries, since every entry adds a line break.
        If rtxtLog.Text.Length = 0 Then
            mnuHighlightFind.Enabled = False
            mnuClearHighlight.Enabled = False
            mnuPrint.Enabled = False
        End If
    End Sub

    Private Sub mnuprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Dim strprint As String = AddTitle()
        strprint += rtxtLog.Text
        PrintListView(strprint)
    End Sub

    Private Sub PrintListView(ByVal strtext As String)
        Using frmprint As New frmSelectPrinter
            frmprint.Icon = Me.Icon
            ' Cancelling the printer dialog ends here; only an OK result reaches the print call,
            ' which takes the printer from SelectedPrinter.
            If frmprint.ShowDialog <> DialogResult.OK Then Exit Sub
        End Using
        PrintListViewNow(strtext, True)
    End Sub
    ''' <summary>
    ''' Prints the text as a TextPrint document on the printer named by SelectedPrinter. Horizontal
    ''' duplex is offered only when that printer reports it can duplex, and any exception is shown
    ''' in a message box instead of propagating.
    ''' </summary>
    Public Shared Sub PrintListViewNow(ByVal strtext As String, ByVal Landscape As Boolean)
        Dim newPrintDocument As TextPrint
        Try
            newPrintDocument = New TextPrint(strtext)
            newPrintDocument.DefaultPageSettings.Landscape = Landscape
            newPrintDocument.PrinterSettings.PrinterName = SelectedPrinter
            If newPrintDocument.PrinterSettings.CanDuplex = True Then
                If MsgBox("Use duplex printing?", MsgBoxStyle.YesNo, Title) = MsgBoxResult.Yes Then
                    newPrintDocument.PrinterSettings.Duplex = Duplex.Horizontal
                End If
            End If
            ' A fixed-width font keeps the columns of log lines aligned on paper.
            newPrintDocument.Font = New Font("courier new", 9)
            newPrintDocument.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mnuClear_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        rtxtLog.Text = ""
        For x As Int32 = 0 To strLog.Count - 1
            rtxtLog.Text += CStr(strLog(x)) & vbCrLf
        Next
    End Sub

    Private Sub mnuHighlightFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHighlightFind.Click
        ' The search form is handed the rich text box itself rather than a copy of its text.
        Dim frmsearch As New frmSearchLog(rtxtLog)
        frmsearch.Icon = Me.Icon
        frmsearch.ShowDialog()
    End Sub

    Private Sub mnuClearHighlight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearHighlight.Click
        ' Replacing the text with a fresh plain rebuild from strLog discards any highlighting left
        ' by the search.
        rtxtLog.Text = ""
        For x As Int32 = 0 To strLog.Count - 1
            rtxtLog.Text += CStr(strLog(x)) & vbCrLf
        Next
    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Dim savefile As String = Nothing
        Dim fs As FileOpsReadWriteText
        Dim strprint As String = AddTitle()
        strprint += rtxtLog.Text
        FreeSpaceWarning()
        ' The helper gets the log extension, the label "Text" and this form's save dialog.
        ' FileSaveText reports success, and on failure the message falls back to the dialog's file
        ' name.
        fs = New FileOpsReadWriteText(LogFileExtension, "Text", SaveFileDialog1)

        fs.TextSave = strprint
        If fs.FileSaveText = True Then
            savefile = fs.FileNameAndPath
            MsgBox(savefile & " saved", MsgBoxStyle.Information, Title)
        Else
            MsgBox("Unable to save " & SaveFileDialog1.FileName, MsgBoxStyle.Information, Title)
        End If
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ' The shared, unshown form serves as the parent for the help window.
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "log.htm")
    End Sub

    
End Class
