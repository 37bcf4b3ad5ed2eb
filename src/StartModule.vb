Option Explicit On
Option Strict On
Imports System.Threading
Public Module StartModule
#Region "Global Variables"
    Private m As Mutex ' Single instancing
    ''' <summary>
    ''' Name of a file to be opened from the command line if any.
    ''' </summary>
    Public glbFileName As String = ""
#End Region
#Region "main program entry point"
    ''' <summary>
    ''' Application entry point.
    ''' </summary>
    <STAThread()> _
    Public Sub Main(ByVal args As String())
        ' Only the first argument is used; the rest are ignored.
        If args.Length <> 0 Then glbFileName = args(0)
        ' Add the event handler for handling non-UI thread exceptions to the event.
        Dim d As AppDomain = AppDomain.CurrentDomain
        ' Handlers are registered first so that failures in the checks below are also logged.
        AddHandler d.UnhandledException, AddressOf MYExceptionHandler
        ' Add the event handler for handling UI thread exceptions to the event.
        AddHandler Application.ThreadException, AddressOf MYThreadHandler

        ' The path ends with a backslash so file names can be appended directly.
        ApplicationFolder = Application.StartupPath & "\" ' Memory to this in case user deletes the folder
        FolderSaveName = ApplicationFolder
        ' Check for missing modules
        If DLLsMissing() Then End
        Dim result As Boolean
        ' The name is shared across processes. result is False when another process already
        ' created it, and then this copy does not own the mutex.
        m = New Mutex(True, "SARTCards.exe", result) ' Mutex to allow only one copy running.
        If Not result Then
            ' Answering Yes lets a second copy run alongside the first.
            If MsgBox("SAR T-Cards is already running. Do you want to open another copy?", MsgBoxStyle.YesNo, Title) <> MsgBoxResult.Yes Then Return
        End If
        Application.Run(New frmSARTCards())
        ' The mutex stays owned until the main form closes and Run returns.
        GC.KeepAlive(m)
    End Sub
    ''' <summary>
    ''' Event handler for handling non-UI thread exceptions. Write error log and terminates program.
    ''' </summary>
    Private Sub MYExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        Dim ex As Exception = CType(e.ExceptionObject, Exception)
        mydebug.m(ex.Message, ex.StackTrace, True)
        End
    End Sub
    ''' <summary>
    ''' Event handler for handling UI thread exceptions. Write error log and terminates program.
    ''' </summary>
    Private Sub MYThreadHandler(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        mydebug.m(e.Exception.Message, e.Exception.StackTrace, True)
        End
    End Sub
#End Region
#Region "Test for stdmods"
    ''' <returned>
    ''' True if Any module is missing
    ''' </returned>
    Private Function DLLsMissing() As Boolean
        ' OrElse stops at the first missing file, so each start shows at most one missing-file
        ' message.
        Return _
            DLLMissing("Simplicit.Net.Lzo.dll") OrElse _
            DLLMissing("ICSharpCode.SharpZipLib.dll") OrElse _
            DLLMissing("lzo.dll") OrElse _
            DLLMissing("ICS.crs") OrElse _
            DLLMissing("ICS.org") OrElse _
            DLLMissing("Headers.crs") OrElse _
            DLLMissing("Headers.org") OrElse _
            DLLMissing("ExtListView.dll") OrElse _
            DLLMissing("Interop.Scripting.dll") OrElse _
            DLLMissing("Interop.MSScriptControl.dll")
    End Function

    ''' <param name="strDLLFilename">Full filename</param>
    ''' <returns>True if module is missing</returns>
    Private Function DLLMissing(ByVal strDLLFilename As String) As Boolean
        Dim DLLFileName As String = CombinePathAndBaseFileName(ApplicationFolder, strDLLFilename)
        If Not System.IO.File.Exists(DLLFileName) Then
            MsgBox( _
                Globals.Title & " is unable to run " & _
                    "because the file '" & strDLLFilename & _
                    "' is missing." & vbCr & _
                    "It should be in the same folder as SARTCards.exe:" & vbCr & ApplicationFolder, _
                MsgBoxStyle.Critical, Title)
            Return True
        End If
        Return False
    End Function
#End Region
End Module
