Imports System.Reflection
Imports System.Threading

''' <summary>
''' Test helper: starts the program once for the whole run, through StartModule.Main on a UI thread
''' of its own, runs test code on that thread, and answers the program's dialogs. A dialog is
''' answered by the first queued answer (Expect) whose text it shows; one that no answer fits is
''' recorded in Unexpected and dismissed.
''' </summary>
Public Module Ui
    Public ReadOnly Property Main As frmSARTCards
        Get
            Return CType(Globals.frmSARTCards, frmSARTCards)
        End Get
    End Property

    ''' <summary>
    ''' Every dialog seen, as "caption: message" (a form's caption alone when it is not a message box).
    ''' </summary>
    Public ReadOnly Seen As New List(Of String)
    Public ReadOnly Unexpected As New List(Of String)
    Private ReadOnly Answers As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private mStarted As Boolean

    ''' <summary>
    ''' Starts the program as a user does and answers the start-up dialogs: the Windows version
    ''' question, the splash, the number of T-cards.
    ''' </summary>
    Public Sub Start()
        SyncLock Answers
            If mStarted Then Return
            mStarted = True
        End SyncLock
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US", False)
        ' Mono's file dialogs open in the folder used last, or on the desktop when that folder is
        ' gone (an earlier run's test folder): the desktop must be there.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Expect("Windows XP", "OK")
        Expect(GetType(frmSplash).Name, "Continue")
        Expect(GetType(frmNumberOfTCards).Name, "Accept")
        Dim shown As New ManualResetEvent(False)
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US", False)
                                    Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                                    AddHandler timer.Tick, AddressOf Answer
                                    timer.Start()
                                    ' As StartModule.Main does, but with the program's folder where the build puts it:
                                    ' the test host runs from a folder of its own.
                                    ApplicationFolder = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\"
                                    FolderSaveName = ApplicationFolder
                                    Dim form As New frmSARTCards()
                                    AddHandler form.Shown, Sub() shown.Set()
                                    Application.Run(form)
                                Catch ex As Exception
                                    failure = ex
                                    shown.Set()
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not shown.WaitOne(60000) OrElse failure IsNot Nothing Then
            Throw New Exception("The program did not start: " & String.Join("; ", Seen) & " open: " & String.Join("; ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType.Name & " " & f.Text)), failure)
        End If
    End Sub

    ''' <summary>
    ''' Starts the program if need be and empties the board, as File > Clear Resources does, so that
    ''' a test begins with no incident.
    ''' </summary>
    Public Sub NewIncident()
        Start()
        Run(Sub() [Call](Main, "ClearResources"))
        Unexpected.Clear()
    End Sub

    ''' <summary>
    ''' File > Open Demo, with the operational period it asks for.
    ''' </summary>
    Public Sub OpenDemo(Optional ByVal period As Integer = 1)
        Expect(GetType(frmOperationalPeriod).Name, Sub(f)
                                                       CType(Field(f, "NumericUpDown1"), NumericUpDown).Value = period
                                                       Click(f, "Accept")
                                                   End Sub)
        Menu("mnuOpenDemo")
    End Sub

    ''' <summary>
    ''' Queues an answer: the next dialog whose caption, message or type name holds the text gets
    ''' the button of that caption pressed.
    ''' </summary>
    Public Sub Expect(ByVal text As String, ByVal button As String)
        Expect(text, Sub(f) Click(f, button))
    End Sub

    Public Sub Expect(ByVal text As String, ByVal action As Action(Of Form))
        SyncLock Answers
            Answers.Add(New KeyValuePair(Of String, Action(Of Form))(text, action))
        End SyncLock
    End Sub

    ''' <summary>
    ''' Queues the answer to the next file dialog (Open, Save As): the path typed, then its Open or
    ''' Save button.
    ''' </summary>
    Public Sub ExpectFile(ByVal file As String)
        Expect("DialogForm", Sub(f)
                                 Find(Of ComboBox)(f, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                 Click(f, If(f.Text.StartsWith("Save"), "Save", "Open"))
                             End Sub)
    End Sub

    ''' <summary>
    ''' Runs code on the UI thread, as the user's click would, and waits until it and the dialogs it
    ''' opens are done. Answers that nothing used are dropped and reported.
    ''' </summary>
    Public Sub Run(ByVal code As Action)
        Dim failure As Exception = Nothing
        Main.Invoke(New MethodInvoker(Sub()
                                          Try
                                              code()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub))
        Dim unused As String = ""
        SyncLock Answers
            For Each a In Answers
                unused &= a.Key & "; "
            Next
            Answers.Clear()
        End SyncLock
        If failure IsNot Nothing Then Throw New Exception("The program failed: " & failure.Message, failure)
        If unused <> "" Then Throw New Exception("No dialog came for: " & unused & " seen: " & String.Join(" | ", Seen))
    End Sub

    Public Function Run(Of T)(ByVal code As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = code())
        Return result
    End Function

    ''' <summary>
    ''' Clicks a menu item of the main window by its name, as a user's click does.
    ''' </summary>
    Public Sub Menu(ByVal name As String)
        Run(Sub() CType(Field(Main, name), MenuItem).PerformClick())
    End Sub

    ''' <summary>
    ''' The value of a field of an object, public or not (the forms keep their controls in fields).
    ''' </summary>
    Public Function Field(ByVal o As Object, ByVal name As String) As Object
        Dim t As Type = o.GetType
        Do While t IsNot Nothing
            Dim fi = t.GetField(name, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            Dim pi = t.GetProperty(name, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase)
            If pi IsNot Nothing AndAlso pi.GetIndexParameters.Length = 0 Then Return pi.GetValue(o, Nothing)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(o.GetType.Name, name)
    End Function

    ''' <summary>
    ''' Calls a method of an object, public or not.
    ''' </summary>
    Public Function [Call](ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return o.GetType.InvokeMember(name, BindingFlags.InvokeMethod Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, o, args)
    End Function

    ''' <summary>
    ''' Presses the button of a dialog whose text is the caption given ("&amp;" ignored).
    ''' </summary>
    Public Sub Click(ByVal f As Form, ByVal caption As String)
        Dim b = Find(Of ButtonBase)(f, Function(c) c.Text.Replace("&", "") = caption)
        If b Is Nothing Then Throw New Exception("No button " & caption & " on " & f.Text)
        CType(b, Object).PerformClick()
    End Sub

    ''' <summary>
    ''' The first control of the type under the parent that fits.
    ''' </summary>
    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal fits As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            Dim x = TryCast(c, T)
            If x IsNot Nothing AndAlso fits(x) Then Return x
            Dim inner = Find(Of T)(c, fits)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The text a dialog shows: for a message box its caption and message.
    ''' </summary>
    Private Function Describe(ByVal f As Form) As String
        Dim text As String = f.GetType.Name & " " & f.Text
        For Each fi In f.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If fi.FieldType Is GetType(String) AndAlso f.GetType.Name = "MessageBoxForm" Then text &= ": " & CStr(fi.GetValue(f))
        Next
        Return text
    End Function

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Visible OrElse Not f.Modal OrElse Handled.Contains(f) Then Continue For
            Handled.Add(f)
            Dim text = Describe(f)
            Seen.Add(text)
            Dim action As Action(Of Form) = Nothing
            SyncLock Answers
                For i = 0 To Answers.Count - 1
                    If text.IndexOf(Answers(i).Key, StringComparison.OrdinalIgnoreCase) >= 0 Then
                        action = Answers(i).Value
                        Answers.RemoveAt(i)
                        Exit For
                    End If
                Next
            End SyncLock
            If action Is Nothing Then
                Unexpected.Add(text)
                action = Sub(x) x.Close()
            End If
            ' Run after this tick, so that the dialogs the answer opens are answered in turn.
            Dim answer = action
            f.BeginInvoke(New MethodInvoker(Sub()
                                                Try
                                                    answer(f)
                                                Catch ex As Exception
                                                    Unexpected.Add(text & " (" & ex.Message & ")")
                                                    f.Close()
                                                End Try
                                            End Sub))
        Next
    End Sub
End Module
