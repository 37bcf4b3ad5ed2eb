Imports System.Drawing.Printing
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' Print Screen, printing through frmSelectPrinter and TextPrint, the Help menu and the crash report.
''' The printer is the CUPS queue of cups-pdf (README), which writes each job as a PDF in ~/PDF;
''' pdftotext reads it back.
''' </summary>
Public Class PrintHelpTests
    Implements IDisposable

    Private ReadOnly Temp As String = Path.Combine(Path.GetTempPath(), "PrintHelpTests")
    Private Shared ReadOnly PdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    Public Sub New()
        Directory.CreateDirectory(Temp)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Temp, True)
    End Sub

    <Fact>
    Public Sub PrintScreenToJpgFileSavesAPictureOfTheWindow()
        Ui.NewIncident()
        Dim file = Path.Combine(Temp, "board.jpg")
        Ui.ExpectFile(file)
        Ui.Menu("mnuPrintToBMPFile")
        Using picture As New Bitmap(file)
            ' Sized to the window's right and bottom edges; the window is in its top left corner.
            Assert.Equal(New Size(Ui.Main.Right, Ui.Main.Bottom), picture.Size)
            Dim colours As New HashSet(Of Integer)
            For x = 0 To Ui.Main.Width - 1 Step 7
                For y = 0 To Ui.Main.Height - 1 Step 7
                    colours.Add(picture.GetPixel(x, y).ToArgb)
                Next
            Next
            Assert.True(colours.Count > 20, "The picture is blank")
        End Using
    End Sub

    <Fact>
    Public Sub PrintScreenToPrinterPrintsThePictureOfTheWindow()
        Ui.NewIncident()
        Ui.Expect(GetType(frmSelectPrinter).Name, "Accept")
        Ui.Expect("Page Setup", "OK")
        ' Mono's preview has no working Print button: its document is printed as that button would.
        Ui.Expect(GetType(PrintPreviewDialog).Name, Sub(f)
                                                        CType(f, PrintPreviewDialog).Document.Print()
                                                        f.Close()
                                                    End Sub)
        Dim images = Printed(Sub() Ui.Menu("mnuPrintToPrinter"), "pdfimages -list {0}")
        Assert.Matches("\s" & Ui.Main.Right & "\s+" & Ui.Main.Bottom & "\s", images)
    End Sub

    <Fact>
    Public Sub ViewLogPrintPrintsTheWholeLogInPages()
        Ui.NewIncident()
        For i = 1 To 120
            strLog.Add("Log line " & i)
        Next
        Ui.Expect(GetType(frmLog).Name, Sub(f) Later(f, "mnuPrint"))
        Ui.Expect(GetType(frmSelectPrinter).Name, "Accept")
        Dim text = Printed(Sub() Ui.Menu("mnuViewLog"), "pdftotext {0} -", "Log line 120")
        Assert.StartsWith("Created by " & Title, text)
        ' Each line once and in order, over several pages.
        Dim numbers = Regex.Matches(text, "Log line (\d+)").Cast(Of Match).Select(Function(m) CInt(m.Groups(1).Value))
        Assert.Equal(Enumerable.Range(1, 120), numbers)
        Assert.True(text.Split(ChrW(12)).Length > 3, "Printed on one or two pages only")
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub ColumnPrintToPrinterPrintsThatColumnsTCards()
        Ui.NewIncident()
        Ui.OpenDemo()
        Ui.Run(Sub() Ui.Call(Ui.Main, "lblLabelMouseDown", ColumnTitle(Columns.Resource), New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
        Ui.Expect(GetType(frmSelectPrinter).Name, "Accept")
        Dim text = Printed(Sub() Ui.Menu("mnuPrintTCardToPrinter"), "pdftotext {0} -", "Sciuto")
        Assert.Contains("T-Cards in the Resource column", text)
        Assert.Empty(Ui.Unexpected)
    End Sub

    <Fact>
    Public Sub DatabaseListPrintToPrinterPrintsTheResources()
        Ui.NewIncident()
        Dim file = Path.Combine(Temp, "people." & ResourceFileExtension)
        IO.File.WriteAllText(file, MakeString.MakeResourceStringForDataBase("Holmes", "Sherlock", "Baker Street SAR", "Ground Searcher", "", "", "", "", "", "Tracking", "", "", "", True, "7"))
        Ui.ExpectFile(file)
        Ui.Expect(GetType(frmDatabaseView).Name, Sub(f) Later(f, "mnuPrintToPrinter"))
        Ui.Expect(GetType(frmSelectPrinter).Name, "Accept")
        Dim text = Printed(Sub() Ui.Menu("mnuViewResourceFile"), "pdftotext {0} -", "Holmes")
        Assert.Contains("Resource Filename: " & file, text)
        Assert.Contains("Skills/Equipment: Tracking", text)
    End Sub

    ''' <summary>
    ''' With Ctrl held the printer dialog accepts the default printer at once.
    ''' </summary>
    <Fact>
    Public Sub SelectPrinterWithCtrlHeldTakesTheDefaultPrinter()
        Ui.Start()
        SelectedPrinter = ""
        HoldCtrl(True)
        Try
            Assert.Equal(DialogResult.OK, Ui.Run(Function() New frmSelectPrinter().ShowDialog()))
        Finally
            HoldCtrl(False)
        End Try
        Assert.Equal(New PrinterSettings().PrinterName, SelectedPrinter)
    End Sub

    ''' <summary>
    ''' The update site's stand-in (stubs/update-site) is served through a proxy on this machine, as
    ''' the program asks for the version file by its host name.
    ''' </summary>
    <Fact>
    Public Sub CheckForUpdatesReadsTheVersionFileOfTheUpdateSite()
        Ui.Start()
        Dim site = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(site, "stubs", "update-site"))
            site = Path.GetDirectoryName(site.TrimEnd("/"c))
        Loop
        Dim proxy As New TcpListener(IPAddress.Loopback, 0)
        proxy.Start()
        Dim requested As String = Nothing
        Dim serve = Threading.Tasks.Task.Run(
            Sub()
                Using client = proxy.AcceptTcpClient(), stream = client.GetStream()
                    Dim reader As New StreamReader(stream)
                    requested = reader.ReadLine()
                    Do While reader.ReadLine() <> ""
                    Loop
                    Dim body = IO.File.ReadAllBytes(Path.Combine(site, "stubs", "update-site", New Uri(requested.Split(" "c)(1)).AbsolutePath.TrimStart("/"c)))
                    Dim head = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(body, 0, body.Length)
                End Using
            End Sub)
        Dim direct = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(proxy.LocalEndpoint, IPEndPoint).Port)
        Try
            Ui.Expect("You have the latest version", "OK")
            Ui.Menu("mnuCheckForUpdates")
        Finally
            WebRequest.DefaultWebProxy = direct
            proxy.Stop()
        End Try
        Assert.Equal("GET http://updates.example/Documents/SARTCardsVersion.txt HTTP/1.1", requested)
        ' At start the check says nothing, even when the site cannot be reached.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
        Try
            Ui.Run(Sub() Ui.Call(Ui.Main, "CheckForUpdates", True))
        Finally
            WebRequest.DefaultWebProxy = direct
        End Try
        Assert.Empty(Ui.Unexpected)
    End Sub

    ''' <summary>
    ''' Help Topics and Credits open the help file beside the program in Mono's help viewer
    ''' (MONO_HELP_VIEWER), Magnifier starts the magnifier beside it; each is offered only when its
    ''' file is there.
    ''' </summary>
    <Fact>
    Public Sub HelpFileAndMagnifierBesideTheProgramAreOpened()
        Ui.Start()
        Dim shown = Path.Combine(Temp, "shown.txt")
        Dim script = "#!/bin/sh" & vbLf & "echo ""$0 $@"" >> " & shown & vbLf
        IO.File.WriteAllText(Path.Combine(Temp, "viewer"), script)
        IO.File.WriteAllText(Path.Combine(Temp, "MagnifierXP.exe"), script)
        IO.File.WriteAllText(Path.Combine(Temp, HelpFileName), "")
        Process.Start("chmod", "+x " & Temp & "/viewer " & Temp & "/MagnifierXP.exe").WaitForExit()
        Dim folder = ApplicationFolder
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Path.Combine(Temp, "viewer"))
        Try
            ApplicationFolder = Temp & "/"
            Ui.Run(Sub()
                       Ui.Call(Ui.Main, "CheckHelpExists")
                       Ui.Call(Ui.Main, "CheckForMagnifier")
                   End Sub)
            Ui.Menu("mnuHelpTopics")
            Ui.Menu("mnuCredits")
            Ui.Menu("mnuMagnifier")
        Finally
            ApplicationFolder = folder
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
            Ui.Run(Sub()
                       Ui.Call(Ui.Main, "CheckHelpExists")
                       Ui.Call(Ui.Main, "CheckForMagnifier")
                   End Sub)
        End Try
        Dim until = Now.AddSeconds(20)
        Do While (Not IO.File.Exists(shown) OrElse IO.File.ReadAllLines(shown).Length < 3) AndAlso Now < until
            Threading.Thread.Sleep(200)
        Loop
        Dim lines = IO.File.ReadAllLines(shown)
        Assert.Equal(3, lines.Length)
        Assert.Contains(Temp & "/viewer " & Temp & "/" & HelpFileName & "::/main.htm", lines)
        Assert.Contains(Temp & "/viewer " & Temp & "/" & HelpFileName & "::/Credits.htm", lines)
        Assert.Contains(Temp & "/MagnifierXP.exe ", lines)
        ' Without those files (as here beside the build) they are not offered.
        Assert.False(Ui.Run(Function() CType(Ui.Field(Ui.Main, "mnuHelpTopics"), MenuItem).Enabled OrElse CType(Ui.Field(Ui.Main, "mnuMagnifier"), MenuItem).Enabled))
        Assert.False(Ui.Run(Function() CType(Ui.Field(Ui.Main, "mnuRunClueManager"), MenuItem).Visible OrElse CType(Ui.Field(Ui.Main, "mnuRunWC3"), MenuItem).Visible))
    End Sub

    ''' <summary>
    ''' No mail program or browser is installed here: the program says so for the e-mail and both
    ''' web links.
    ''' </summary>
    <Fact>
    Public Sub EmailWebLinksAndAboutRun()
        Ui.Start()
        Ui.Expect("Unable to open the e-mail program", "OK")
        Ui.Menu("mnuSendEmailToSARTCardsAuthor")
        Ui.Expect("Unable to connect to the web", "OK")
        Ui.Menu("mnuNORVAREX")
        Ui.Expect("Unable to connect to the web", "OK")
        Ui.Menu("mnuOtherSARSoftwareOnTheWeb")
        Ui.Expect(GetType(frmAbout).Name, Sub(f) f.Close())
        Ui.Menu("mnuAbout")
    End Sub

    <Fact>
    Public Sub CrashReportIsShownWrittenAndZippedWithTheIncidentFolder()
        Ui.NewIncident()
        Ui.OpenDemo()
        IO.File.WriteAllText(Path.Combine(Temp, "incident.sts"), "status")
        Dim folder = FolderSaveName
        Try
            FolderSaveName = Temp & "/"
            Ui.Expect("Sorry, you have uncovered a bug", "OK")
            Ui.Run(Sub() mydebug.m("Something failed", "   at SomeWhere()", True))
        Finally
            FolderSaveName = folder
        End Try
        Dim report = IO.File.ReadAllText(Path.Combine(Temp, "SART-CardsBugReport.txt"))
        Assert.Contains("You are logged on as " & Environment.UserName & " with", report)
        Assert.Contains(" under " & Environment.OSVersion.VersionString & "." & vbNewLine, report)
        Assert.Contains("Something failed", report)
        Assert.Contains("   at SomeWhere()", report)
        Using zip As New ICSharpCode.SharpZipLib.Zip.ZipFile(Path.Combine(Temp, "SART-CardsBugReport.rar"))
            Assert.Equal({"SART-CardsBugReport.txt", "incident.sts"}, zip.Cast(Of ICSharpCode.SharpZipLib.Zip.ZipEntry).Select(Function(e) e.Name).OrderBy(Function(n) n, StringComparer.Ordinal))
        End Using
    End Sub

    ''' <summary>
    ''' Runs the printing and returns what the tool (pdftotext, pdfimages) tells of the PDF that
    ''' cups-pdf writes for it, once that holds the marker; the PDF is then removed.
    ''' </summary>
    Private Shared Function Printed(ByVal print As Action, ByVal tool As String, Optional ByVal marker As String = "") As String
        Dim before = If(Directory.Exists(PdfFolder), Directory.GetFiles(PdfFolder, "*.pdf"), {})
        print()
        Dim until = Now.AddSeconds(60)
        Do While Now < until
            For Each pdf In If(Directory.Exists(PdfFolder), Directory.GetFiles(PdfFolder, "*.pdf"), {}).Except(before)
                Dim command = String.Format(tool, """" & pdf & """").Split({" "c}, 2)
                Dim run = Process.Start(New ProcessStartInfo(command(0), command(1)) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Dim result = run.StandardOutput.ReadToEnd()
                run.WaitForExit()
                If run.ExitCode = 0 AndAlso result.Contains(marker) AndAlso result.Trim(ChrW(12), " "c, vbLf(0)) <> "" Then
                    IO.File.Delete(pdf)
                    Return result
                End If
            Next
            Threading.Thread.Sleep(500)
        Loop
        Throw New Exception("No PDF came from the printer")
    End Function

    ''' <summary>
    ''' Clicks the dialog's menu item, then closes it, once the answer is over: the dialog that the
    ''' item opens is answered by the same timer, which Mono does not run again inside its own tick.
    ''' </summary>
    Private Shared Sub Later(ByVal dialog As Form, ByVal item As String)
        dialog.BeginInvoke(New MethodInvoker(Sub()
                                                 CType(Ui.Field(dialog, item), MenuItem).PerformClick()
                                                 dialog.Close()
                                             End Sub))
    End Sub

    ''' <summary>
    ''' Holds or lets go of Ctrl in Mono's record of the keyboard, which Control.ModifierKeys reads.
    ''' </summary>
    Private Shared Sub HoldCtrl(ByVal down As Boolean)
        Dim keyboard = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim state = CType(Ui.Field(keyboard, "key_state_table"), Byte())
        state(Keys.ControlKey) = If(down, CByte(&H80), CByte(0))
    End Sub
End Class
