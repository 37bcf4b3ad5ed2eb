' Menu, toolbar and context-menu handlers for the main T-Card form, most of which act on the
' shared myperson array of resource cards. Text printouts go through GetTcardsForPrintOrFile and
' CreateTCardsForPrinting, keyed by mLabelName, the title of the column label last clicked.
' Removing the Resource column's entries is a file round trip: the state is saved as a partial
' status under a temporary base name, every card is cleared, and the files are read back and
' deleted. Screenshots are kept in the form-level bmp, which PD_PrintPage later centres on the
' page. The update check compares a version number fetched from the web with Globals.Version and
' stays silent at startup unless a newer version exists.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports System.Resources
Imports System.Net
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports Simplicit.Net.Lzo
Imports Microsoft.Win32

Partial Public Class frmSARTCards
	Inherits System.Windows.Forms.Form


#Region " Print Preview "

	''' <summary>
	''' Walks myperson in array order and keeps only cards whose Column equals whichcolumn. Each
	''' kept card adds its ForPrinter line, then its team members' text. Example: with index 0 in
	''' column 2 and index 1 in column 0, whichcolumn 2 returns only the text for index 0. If no
	''' card matches, the result is an empty string.
	''' </summary>
	Private Function CreateTCardsForPrinting(ByVal whichcolumn As Integer) As String
		Dim k, m As Integer
		Dim str1, str2 As String
		str1 = ""
		str2 = ""

		For k = 0 To myperson.Length - 1
			'check only status cards that are in the whichcolumn column
			m = k
			If m <> -1 Then
				If myperson(m).Column <> whichcolumn Then
					Continue For
				End If
				str1 = str1 & MakeString.ForPrinter(m) & ControlChars.NewLine
				'Each resource status card will be followed by that of members of its team (if any).
				str2 = MakeString.MakeTeamMembersStringForPrinting(m)
				If str2.Length > 0 Then
					str1 = str1 & str2
				End If
			End If
		Next

		Return str1
	End Function

#End Region

	Private Sub mnuHelpTopics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpTopics.Click
		' Makes sure the form's handle exists before the form is passed to ShowHelp as the parent
		' window.
		Globals.Form.CreateControl()
		Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "main.htm")

	End Sub

	''' <summary>
	''' Writes an empty text file with the resource extension through the save dialog. On success
	''' the path becomes ResourceFileName and the in-memory database is reset before
	''' ExtractResourcesFromDatabaseLoad(0) runs. On failure ResourceFileName is cleared.
	''' </summary>
	Private Sub mnuCreateResourceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateResourceFile.Click
		Call FreeSpaceWarning()
		Dim filespec, str1 As String
		Dim fsrwt As FileOpsReadWriteText
		str1 = ""

		fsrwt = New FileOpsReadWriteText(ResourceFileExtension, "Text", SaveFileDialog1)
		fsrwt.TextSave = str1
		If fsrwt.FileSaveText Then
			filespec = fsrwt.FileNameAndPath
			ResourceFileName = filespec
			MsgBox(filespec & " created", MsgBoxStyle.Information, Title)
			' ReDim to -1 gives a zero-length array rather than Nothing, so loops over Length - 1
			' run zero times.
			ReDim mypersonDatabase(-1)
			NumberOfDatabaseResources = 0
			Call MakeString.ExtractResourcesFromDatabaseLoad(0)
		Else
			MsgBox("Unable to save resource file" & filespec, MsgBoxStyle.Information, Title)
			ResourceFileName = ""
		End If

	End Sub

	Private Sub mnuAddResourceToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddResourceToFile.Click
		Dim str As String
		' The menu item's own caption is passed to UnderConstruction, so this handler and the Edit
		' handler show their own item names.
		str = CType(sender, MenuItem).Text
		Call MakeString.UnderConstruction(str)

	End Sub

	Private Sub mnuEditResourceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditResourceFile.Click
		Dim str As String
		str = CType(sender, MenuItem).Text
		Call MakeString.UnderConstruction(str)

	End Sub

	Private Sub mnuCredits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCredits.Click
		Globals.Form.CreateControl()
		Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "Credits.htm")

	End Sub

	Private Sub mnuViewResourceFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewResourceFile.Click
		Dim strarr As New ArrayList
		Dim filespec As String
		Dim fsrwt As FileOpsReadWriteText
		Dim frm As frmDatabaseView
		fsrwt = New FileOpsReadWriteText(ResourceFileExtension, "Text", OpenFileDialog1)

		' The chosen file is read as an ArrayList of lines, the database is emptied, and the lines
		' are parsed. frmDatabaseView opens only if parsing reports success.
		If fsrwt.FileOpenAndReadTextArray Then
			filespec = fsrwt.FileNameAndPath
			ResourceFileName = filespec
			strarr = fsrwt.TextLoadArray
			ReDim mypersonDatabase(-1)
			NumberOfDatabaseResources = 0
			If MakeString.ExtractResourcesFromDatabaseLoad(strarr, False) = False Then
				Exit Sub

			End If
			frm = New frmDatabaseView
			frm.Icon = Me.Icon
			frm.ShowDialog()

		Else
			MsgBox("Unable to open " & filespec, MsgBoxStyle.Information, Title)

		End If

	End Sub

	''' <summary>
	''' One handler serves all four autosave items and picks the case by the clicked item's Index
	''' within its menu. Index 0 gives 5 entries, 1 gives 10, 2 gives 20 and 3 turns autosave off.
	''' Reordering the items in the menu changes this mapping. Every case checks only its own item
	''' and resets NumberOfOperations, so counting restarts from zero.
	''' </summary>
	Private Sub mnuDoNotAutosave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDoNotAutosave.Click, mnuEvery20LogEntries.Click, mnuEvery5LogEntries.Click, mnuEvery10LogEntries.Click
		Dim indexnumber As String = CType(sender, MenuItem).Index.ToString
		Select Case indexnumber
			Case "3"
				mnuDoNotAutosave.Checked = True
				mnuEvery20LogEntries.Checked = False
				mnuEvery5LogEntries.Checked = False
				mnuEvery10LogEntries.Checked = False
				' -1 is the value used here for no autosave.
				MaximumNumberOfOperations = -1
				NumberOfOperations = 0
			Case "2"
				mnuEvery20LogEntries.Checked = True
				mnuDoNotAutosave.Checked = False
				mnuEvery5LogEntries.Checked = False
				mnuEvery10LogEntries.Checked = False
				MaximumNumberOfOperations = 20
				NumberOfOperations = 0
			Case "0"
				mnuEvery5LogEntries.Checked = True
				mnuDoNotAutosave.Checked = False
				mnuEvery20LogEntries.Checked = False
				mnuEvery10LogEntries.Checked = False
				MaximumNumberOfOperations = 5
				NumberOfOperations = 0
			Case "1"
				mnuEvery10LogEntries.Checked = True
				mnuDoNotAutosave.Checked = False
				mnuEvery20LogEntries.Checked = False
				mnuEvery5LogEntries.Checked = False
				MaximumNumberOfOperations = 10
				NumberOfOperations = 0
		End Select

	End Sub

	Private Sub mnuFindInQualifications_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindInQualifications.Click
		Dim frm As frmSearchList
		frm = New frmSearchList(3)
		frm.Icon = Me.Icon
		frm.ShowDialog()

	End Sub

	Private Sub mnuDisplayKindsOfResources_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDisplayKindsOfResources.Click
		DisplayKindsOfResources()

	End Sub

	''' <summary>
	''' Reuses the open frmKindOfResource window held in F2 by restoring it and bringing it to the
	''' front. If F2 was never set or has been closed, a new one is made. It is placed against this
	''' form's right edge only if it fits inside the primary screen's working width. Example: this
	''' form at X=100 with width 600, and F2 width 300, needs 1000, so on a 1280-wide area F2 goes
	''' to X=700. Otherwise it keeps its default location. It is shown modeless.
	''' </summary>
	Private Sub DisplayKindsOfResources()
		If Not IsNothing(F2) Then
			If F2.IsDisposed() = False Then
				F2.WindowState = FormWindowState.Normal
				F2.BringToFront()
			Else
				F2 = New frmKindOfResource
				F2.Icon = Me.Icon
				If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width > Me.Location.X + Me.Width + F2.Width Then
					F2.Location = New Point(Me.Location.X + Me.Width, Me.Location.Y)
				End If
				F2.Show()
			End If
		Else
			F2 = New frmKindOfResource
			F2.Icon = Me.Icon
			If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width > Me.Location.X + Me.Width + F2.Width Then
				F2.Location = New Point(Me.Location.X + Me.Width, Me.Location.Y)
			End If
			F2.Show()
		End If

	End Sub

	''' <summary>
	''' Each group of items is handled on its own: the Resource group is tested against column 0 and
	''' the Command group against column 2. A group shows only when its column's title was clicked
	''' and SearchInProgress is True; otherwise it is hidden.
	''' </summary>
	Private Sub ContextMenu1_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
		'Only add popup context menus other places as seen fit
		If mLabelName <> ColumnTitle(0).Text Then
			'Not right mouse click on Resource column
			mnuRemoveEntriesInResourceColumn.Visible = False
			mnuBar1.Visible = False
		Else
			If SearchInProgress = True Then
				mnuRemoveEntriesInResourceColumn.Visible = True
				mnuRemoveEntriesInResourceColumn.Enabled = True
				mnuBar1.Visible = True
			Else
				mnuRemoveEntriesInResourceColumn.Visible = False
				mnuBar1.Visible = False
			End If
		End If

		If mLabelName <> ColumnTitle(2).Text Then
			'Not right mouse click on Command column
			mnuIsolateCommand.Visible = False
			mnuFieldResources.Visible = False
			mnuBar.Visible = False
		Else
			If SearchInProgress = True Then
				mnuIsolateCommand.Visible = True
				mnuIsolateCommand.Enabled = True
				mnuFieldResources.Visible = True
				mnuFieldResources.Enabled = True
				mnuBar.Visible = True
			Else
				mnuIsolateCommand.Visible = False
				mnuFieldResources.Visible = False
				mnuBar.Visible = False
			End If
		End If

	End Sub

	Private Sub mnuIsolateCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIsolateCommand.Click
		Dim blnAnyCommand As Boolean = True
		Dim arraymyid As New ArrayList
		Dim i, j, k As Integer
		Dim frm As frmCommandStructure

		' Collects IDs of cards in column 2 whose kind is ResourceName(2). A team card contributes
		' its CrewMembers entries, converted to Integer, instead of its own ID.
		For j = 0 To myperson.Length - 1
			If myperson(j).KindOfResource = ResourceName(2) Then
				If myperson(j).Column = 2 Then
					If myperson(j).IsTeam Then
						For k = 0 To myperson(j).CrewMembers.Count - 1
							i = CInt(myperson(j).CrewMembers(k))
							arraymyid.Add(i)
							blnAnyCommand = False
						Next k
					Else
						arraymyid.Add(myperson(j).ID)
						blnAnyCommand = False
					End If
				End If
			End If
		Next j

		' The flag stays True only if nothing was added, so a team with no crew members adds no
		' IDs.
		If blnAnyCommand Then
			MsgBox("No Command T-Cards are Assigned", MsgBoxStyle.Exclamation, Title)
			Exit Sub
		End If

		frm = New frmCommandStructure(arraymyid)
		frm.Icon = Me.Icon
		frm.ShowDialog()

	End Sub

	''' <summary>
	''' Ends early if no card is in column 0 or the user does not confirm. Otherwise it saves a
	''' partial status, clears every card and reloads the saved status.
	''' </summary>
	Private Sub mnuRemoveEntriesInResourceColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveEntriesInResourceColumn.Click
		Dim alist As New ArrayList
		Dim blnNoResourceInResource As Boolean = True
		Dim i As Integer
		Dim tempname, tempstring As String

		For i = 0 To myperson.Length - 1
			If myperson(i).Column = 0 Then
				blnNoResourceInResource = False
				Exit For
			End If
		Next i

		If blnNoResourceInResource = True Then
			MsgBox("Resource column is empty.", MsgBoxStyle.Information, Title)
			Exit Sub
		End If

		If MsgBox("Confirm remove all entries in Resource column?", MsgBoxStyle.YesNo, Title) <> MsgBoxResult.Yes Then
			Exit Sub
		End If

		' AllBits gets the bits of every column except the Resource column (0); a partial status
		' saved earlier may have left other bits in it.
		AllBits = 0
		For i = 1 To NumberOfColumns - 1
			AllBits = AllBits Or Bits(i)
		Next i


		' Only the unique name is kept: the file is deleted and the "tmp" extension dropped. The
		' status, log and OP files are then found by adding their own extensions to this base
		' name, as the later steps do.
		tempname = GetTempFilename()
		DeleteFile(tempname)
		tempname = RemoveExtension(tempname, "tmp")
		tempstring = MakeResourceStringForPartialStatus()
		' An empty partial-status string leaves nothing to reload, so all resources are simply
		' cleared.
		If tempstring.Length = 0 Then
			ClearResources() 'no resources are assigned to columns
			Exit Sub
		End If


		If SavePartialStatus(tempname, tempstring) = False Then
			MsgBox("Problem in mnuRemove")
			Exit Sub
		End If

		' Clearing happens only after the save succeeded, so a failed save leaves the current
		' cards in place.
		ClearResources()

		tempname = tempname & "." & StatusFileExtension
		alist = LoadFunctionArray(tempname)
		If ExtractResourcesFromStatusLoad(alist) = False Then
			MsgBox(tempname & " does not exist", MsgBoxStyle.Exclamation, Title)
		Else
			' Each temporary file is deleted as soon as it has been read, so none are left behind
			' on the normal path.
			DeleteFile(tempname)
			SearchInProgress = True
			InitializeMenu()
			' The log file shares the base name with the status file, and only the extension is
			' swapped.
			tempname = RemoveExtension(tempname, StatusFileExtension) & "." & LogStatusFileExtension
			If FileExists(tempname) = False Then
				MsgBox(tempname & " does not exist", MsgBoxStyle.Exclamation, Title)
			Else
				tempstring = ReadTextFile(tempname)
				DeleteFile(tempname)
				AddToLog(tempstring)
				tempname = RemoveExtension(tempname, LogStatusFileExtension) & "." & OPFileExtension
				If FileExists(tempname) = False Then
					MsgBox(tempname & " does not exist", MsgBoxStyle.Exclamation, Title)
				Else
					tempstring = ReadTextFile(tempname)
					DeleteFile(tempname)
					' The OP file's text becomes the main form's caption.
					Globals.frmSARTCards.Text = tempstring
				End If
			End If
		End If

	End Sub

#Region "Screenshot Printout"

	''' <summary>
	''' The capture rectangle is either the form's bounds in screen coordinates or the primary
	''' screen's bounds. The bitmap is sized rc.Right by rc.Bottom, and the copy fills its top-left
	''' rc.Size area. Example: a form at (100,50) sized 800x600 gives a 900x650 bitmap with the
	''' capture in its top-left 800x600.
	''' </summary>
	Public Function CreateScreenshot(ByVal Capture As captureArea) As Bitmap

		Dim g As Drawing.Graphics
		Dim rc As Rectangle
		Dim bmp As Bitmap

		If Capture = captureArea.Form Then
			' just the application
			rc = New Rectangle(Me.Left, Me.Top, Me.Width, Me.Height)
		Else
			rc = Screen.PrimaryScreen.Bounds
		End If

		bmp = New Bitmap(rc.Right, rc.Bottom)
		g = Graphics.FromImage(bmp)
		' CopyFromScreen copies from the whole screen, so the capture holds whatever is drawn
		' on screen there, including windows lying over the form.
		If Capture = captureArea.Form Then
			g.CopyFromScreen(Me.Left, Me.Top, 0, 0, rc.Size)
		Else
			g.CopyFromScreen(Screen.PrimaryScreen.Bounds.Left, Screen.PrimaryScreen.Bounds.Top, 0, 0, New Size(rc.Right, rc.Bottom))
		End If

		Return bmp
	End Function

#Region " print picture "

	''' <summary>
	''' Builds a new PrintDocument each call, set to landscape and SelectedPrinter. The page setup
	''' dialog edits that same DefaultPageSettings object. Cancelling it stops before the preview;
	''' otherwise the preview draws pages through PD_PrintPage.
	''' </summary>
	Private Sub PrintBMP()
		PD = New System.Drawing.Printing.PrintDocument

		'first use the Windows page setup dialog to see how to print the page
		Dim setup As New PageSetupDialog

		'landscape is better for screenshots of tables
		PD.DefaultPageSettings.Landscape = True

		PD.PrinterSettings.PrinterName = SelectedPrinter

		setup.PageSettings = PD.DefaultPageSettings

		If setup.ShowDialog <> Windows.Forms.DialogResult.OK Then
			Exit Sub
		End If

		Dim ppvw As New PrintPreviewDialog
		ppvw.Document = PD
		ppvw.ShowDialog()

	End Sub

	''' <summary>
	''' Declared WithEvents so the PrintPage handler follows whichever document is assigned to PD,
	''' including the new one made on each PrintBMP call.
	''' </summary>
	Private WithEvents PD As System.Drawing.Printing.PrintDocument

	Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage

		' Draws the form-level bmp, so a screenshot must be stored there before printing.
		Dim img As System.Drawing.Image = bmp
		' Centres the image, and Math.Max keeps the offset at 0 when the image is larger than the
		' page. Example: a page 1100 wide and an image 900 wide give x = 100. CInt rounds a half
		' such as 99.5 to the even value 100.
		Dim x As Integer = CInt(Math.Max(0, (e.PageSettings.Bounds.Width - img.Width) / 2))
		Dim y As Integer = CInt(Math.Max(0, (e.PageSettings.Bounds.Height - img.Height) / 2))

		e.Graphics.DrawImage(img, x, y)

	End Sub

	''' <summary>
	''' Saves a JPEG capture of this form to the chosen path and also keeps it in bmp, where
	''' PD_PrintPage reads it. Nothing happens on cancel or an empty file name.
	''' </summary>
	Private Sub SaveScreenToBMPFile()
		Dim dlg As New SaveFileDialog
		dlg.DefaultExt = "jpg"
		dlg.Filter = "JPEG files (*.jpg)|*.jpg"
		If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
			Dim file As String = dlg.FileName
			If file.Length > 0 Then
				' The pause and DoEvents let the save dialog close and the form repaint before
				' the pixels are copied. Without them, parts of the dialog can end up in the
				' image. The first DoEvents sends the close to the display (Mono under X).
				Application.DoEvents()
				Thread.Sleep(1000)
				Application.DoEvents()

				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

				bmp = CreateScreenshot(captureArea.Form)
				bmp.Save(file, Imaging.ImageFormat.Jpeg)

				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
			End If
		End If

	End Sub

#End Region

#End Region

	''' <summary>
	''' The text is the title, a column header and that column's cards, saved as a .txt file through
	''' the save dialog.
	''' </summary>
	Private Sub mnuPrintTCardToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTCardToFile.Click
		Dim str1 As String = AddTitle()
		Dim filespec As String
		str1 = str1 & GetTcardsForPrintOrFile()

		If str1.Length > 0 Then
			FreeSpaceWarning()
			Dim fsrwt As New FileOpsReadWriteText("txt", "Text", SaveFileDialog1)
			fsrwt.TextSave = str1
			If fsrwt.FileSaveText Then
				filespec = fsrwt.FileNameAndPath
				MsgBox(filespec & " created", MsgBoxStyle.Information, Title)
			Else
				MsgBox("Unable to save file" & filespec, MsgBoxStyle.Information, Title)
			End If
		Else
			MsgBox("Nothing to save", MsgBoxStyle.Information, Title)
		End If

	End Sub

	Private Sub mnuPrintTCardToPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTCardToPrinter.Click
		Dim str1 As String = AddTitle()
		str1 = str1 & GetTcardsForPrintOrFile()

		If str1.Length = 0 Then
			MsgBox("Nothing to print", MsgBoxStyle.Information, Title)
			Exit Sub
		End If

		PrintListView(str1)

	End Sub

	''' <summary>
	''' Printing goes ahead only if the printer selection dialog returns OK. frmLog.PrintListViewNow
	''' then prints the text.
	''' </summary>
	Private Sub PrintListView(ByVal strtext As String)
		Dim frmPr As frmSelectPrinter
		frmPr = New frmSelectPrinter
		frmPr.Icon = Me.Icon
		If frmPr.ShowDialog <> Windows.Forms.DialogResult.OK Then
			Exit Sub
		End If

		frmLog.PrintListViewNow(strtext, False)

	End Sub

	''' <summary>
	''' Maps mLabelName to a column index by comparing it with the six column titles. Example:
	''' mLabelName equal to ColumnTitle(3).Text gives i = 3. If no title matches, i keeps its
	''' default 0, the Resource column. The header line carries the current time in TimeFormat.
	''' </summary>
	Private Function GetTcardsForPrintOrFile() As String
		Dim str As String = ""
		Dim i As Integer
		Select Case mLabelName
			Case ColumnTitle(0).Text
				i = 0
			Case ColumnTitle(1).Text
				i = 1
			Case ColumnTitle(2).Text
				i = 2
			Case ColumnTitle(3).Text
				i = 3
			Case ColumnTitle(4).Text
				i = 4
			Case ColumnTitle(5).Text
				i = 5
		End Select
		str = "T-Cards in the " & mLabelName & " column at " & Now.ToString(TimeFormat) & " hrs" & ControlChars.NewLine & ControlChars.NewLine
		str = str & CreateTCardsForPrinting(i)

		Return str
	End Function

#Region "Check for Updates on the Internet"

	''' <summary>
	''' blnStartup True keeps every outcome silent except the offer of a newer version. A
	''' non-numeric Globals.Version is treated as a special build and is not checked.
	''' </summary>
	Private Sub CheckForUpdates(ByVal blnStartup As Boolean)
		If TestInput.IsNumber(Globals.Version) = False Then
			'special version
			If blnStartup = False Then
				MsgBox("This is a special version. Cannot check for update.", MsgBoxStyle.Information, Title)
			End If
			Exit Sub
		End If

		Dim strVersion As String = CheckForUpdate(blnStartup)
		' In VB an empty string also equals Nothing, so an empty response ends here silently, just
		' like a failed download.
		If strVersion = Nothing Then
			Exit Sub
		End If

		If TestInput.IsNumber(strVersion) = False Then
			If blnStartup = False Then
				MsgBox("Unable to connect to the web to check for update.", MsgBoxStyle.Information, Title)
			End If
			Exit Sub
		End If

		' Versions are compared as Doubles, so "2.10" is read as 2.1 and counts as older than
		' "2.9".
		Dim webVersion As Double = CDbl(strVersion)
		Dim myVersion As Double = CDbl(Globals.Version)
		Dim str As String = "Your version of SAR T-Cards: " & Globals.Version & "."
		str = str & vbCr
		str = str & "Latest version of SAR T-Cards: " & strVersion & "."
		str = str & vbCr

		If webVersion <= myVersion Then
			If blnStartup = False Then
				str = str & "You have the latest version."
				MsgBox(str, vbInformation, Title)
			End If
			Exit Sub
		End If

		str = str & "A later version of SAR T-Cards is available. Do you wish to download it?"
		If (MsgBox(str, vbYesNo, Title)) <> vbYes Then
			Exit Sub
		End If

		Try
			MsgBox("After you download the latest version, you should close this version before installing the new version.", vbInformation, Title)
			' Process.Start hands the link to the system's default handler. Any exception it
			' throws is reported as a web connection failure.
			System.Diagnostics.Process.Start("http://downloads.example/SARTCards/InstallSARTCards.zip")
		Catch ex As Exception
			MsgBox("Unable to connect to the web.", vbInformation, Title)
		End Try

	End Sub

	''' <summary>
	''' Shared, so it needs no form instance. It returns the whole response text unchanged, set
	''' through the function name. On any exception it shows Err.Description, only when not at
	''' startup, and returns Nothing.
	''' </summary>
	Public Shared Function CheckForUpdate(ByVal blnStartup As Boolean) As String
		Dim Page As New System.Net.WebClient
		Try
			Dim str As System.IO.StreamReader
			str = New StreamReader(Page.OpenRead("http://updates.example/Documents/SARTCardsVersion.txt"))
			CheckForUpdate = str.ReadToEnd()
			str.Close()
		Catch ex As Exception
			If blnStartup = False Then
				MsgBox(Err.Description)
			End If
			Return Nothing
		End Try
	End Function

	Private Sub mnuCheckForUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckForUpdates.Click
		CheckForUpdates(False)
	End Sub

#End Region

	Private Sub mnuOperationalPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOperationalPeriod.Click
		Dim frm As frmOperationalPeriod
		frm = New frmOperationalPeriod
		frm.Icon = Me.Icon
		frm.ShowDialog()
	End Sub

	''' <summary>
	''' Collects array indexes, not IDs, of non-team cards whose DateCheckOut differs from NoDate.
	''' The empty If and ElseIf branches skip cards without a checkout and team cards. The report
	''' opens only if at least one card qualifies.
	''' </summary>
	Private Sub mnuAllCompleted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllCompleted.Click
		Dim blnPositive As Boolean = False
		Dim i As Integer
		Dim arraymyid As New ArrayList

		'only resources who have checked out
		For i = 0 To myperson.Length - 1
			If myperson(i).DateCheckOut = NoDate Then
			ElseIf myperson(i).IsTeam = True Then
			Else
				blnPositive = True
				arraymyid.Add(i)
			End If
		Next i

		If blnPositive = False Then
			MsgBox("No resources have checked out.", MsgBoxStyle.Information, Title)
			Exit Sub

		End If
		Dim frm As frmReportHours
		frm = New frmReportHours(arraymyid)
		frm.Icon = Me.Icon
		frm.ShowDialog()

	End Sub

	Private Sub mnuByAgency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuByAgency.Click
		Dim frm As frmSelectByAgency
		frm = New frmSelectByAgency
		frm.Icon = Me.Icon
		frm.ShowDialog()

	End Sub

	Private Sub mnuSavePartialStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavePartialStatus.Click
		Dim frm As frmSavePatialStatus
		frm = New frmSavePatialStatus
		frm.Icon = Me.Icon
		frm.ShowDialog()
		' The dialog reports its result through the shared Success value, and the save runs only
		' on MenuReturnValues.Success.
		If Success <> MenuReturnValues.Success Then
			Exit Sub
		End If
		MakeString.SavePartialStatus()

	End Sub

	Private Sub mnuShowAllResources_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowAllResources.Click
		Dim frm As frmSearchResults
		Dim arraymyid As New ArrayList
		Dim k As Integer
		' Passes the array indexes of all non-team cards. There is no empty check, so the results
		' form opens even when the list is empty.
		For k = 0 To myperson.Length - 1
			If myperson(k).IsTeam = False Then
				arraymyid.Add(k)
			End If
		Next k
		frm = New frmSearchResults(" Show All Resources ", arraymyid)
		frm.Icon = Me.Icon
		frm.ShowDialog()

	End Sub

	Private Sub mnuShowAllTeams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowAllTeams.Click
		Dim i As Integer
		Dim arraymyid As New ArrayList
		For i = 0 To myperson.Length - 1
			If myperson(i).IsTeam = True Then
				arraymyid.Add(i)
			End If
		Next i
		If arraymyid.Count = 0 Then
			MsgBox("No teams created", MsgBoxStyle.Information, Title)
			Exit Sub
		End If

		Dim frm As frmSearchResults
		frm = New frmSearchResults(" Show All Teams ", arraymyid)
		frm.Icon = Me.Icon
		frm.ShowDialog()

	End Sub

	Private Sub mnuResources_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResources.Click
		Dim frm As frmReportResources
		frm = New frmReportResources
		frm.Icon = Me.Icon
		frm.ShowDialog()

	End Sub

	''' <summary>
	''' Acts only while the cursor is myCursor, which marks a pending move from mfromLabel. The
	''' button's tooltip, minus " team", must match a ResourceName to give the team kind y.
	''' </summary>
	Private Sub ToolBar1_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		Dim j, z As Integer
		Dim tempstring, strKindOfResource As String
		Dim words() As String
		Dim y As Integer = -1 'kind of resource for Team
		Dim frm As frmCreateTeam
		If CType(Me.Cursor, System.Windows.Forms.Cursor) Is myCursor Then
		Else
			Exit Sub
		End If

		strKindOfResource = e.Button.ToolTipText.Replace(" team", "")
		For j = 0 To ResourceName.Length - 1
			If strKindOfResource = ResourceName(j) Then
				y = j
				Exit For
			End If
		Next j
		If y = -1 Then
			MsgBox("Problem in Toolbar Toolips")
			Exit Sub
		End If

		mLabelName = ""
		' z is the resource number for the source label's Tag, and it indexes myperson and
		' CheckedIn.
		z = GetResourceNumber(CInt(mfromLabel.Tag))

		' The label's Name holds two space-separated integers, which index Globals.labels.
		' Example: "4 1" gives labels(4,1). A second value of 1 lets the team be created even when
		' CheckedIn(z) is False.
		words = mfromLabel.Name.Split(CType(" ", Char))

		If CType(words(1), Integer) = 1 OrElse CheckedIn(z) = True Then
		Else
			' On refusal the pending move is cancelled by restoring the default cursor, clearing
			' mFromLabelText and focusing the source label again.
			Me.Cursor = System.Windows.Forms.Cursors.Default
			mFromLabelText = ""
			Globals.labels(CType(words(0), Integer), CType(words(1), Integer)).Focus()
			Exit Sub
		End If
		If myperson(z).IsTeam Then
			MsgBox("Cannot add a team to a team.", MsgBoxStyle.Information, Title)
			Me.Cursor = System.Windows.Forms.Cursors.Default
			mFromLabelText = ""
			Globals.labels(CType(words(0), Integer), CType(words(1), Integer)).Focus()
			Exit Sub
		End If

		strKindOfResource = ResourceName(y)

		words = mfromLabel.Name.Split(CType(" ", Char))

		If CType(words(1), Integer) = 1 OrElse CheckedIn(z) = True Then
		Else
			Me.Cursor = System.Windows.Forms.Cursors.Default
			mFromLabelText = ""
			Globals.labels(CType(words(0), Integer), CType(words(1), Integer)).Focus()
			Exit Sub
		End If


		' Opens the team dialog in create mode with the source card as its member and the source
		' label for reference.
		frm = New frmCreateTeam(strKindOfResource)
		frm.Icon = Me.Icon
		frm.Create = True
		frm.MemberResourceNumber = z
		frm.FromLabel = mfromLabel
		frm.ShowDialog()


		' Clears the pending-move state whatever the dialog returned. Focus then goes to the label
		' of the last resource index.
		mFromLabelText = ""
		mfromColumn = 0
		Me.Cursor = System.Windows.Forms.Cursors.Default

		Call FocusLabel(NumberOfResources - 1)

	End Sub

	Private Sub mnuViewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLog.Click
		Dim frm As frmLog
		frm = New frmLog
		frm.Icon = Me.Icon
		frm.ShowDialog()

	End Sub

	Private Sub mnuAddCommentToLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddCommentToLog.Click
		Dim frm As frmAddCommentToLog
		frm = New frmAddCommentToLog
		frm.Icon = Me.Icon
		frm.ShowDialog()

	End Sub

End Class
