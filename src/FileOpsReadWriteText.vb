' Shows a standard Windows open or save dialog filtered to one file extension, then reads the
' chosen file into a string or a list of lines, or writes a stored string to it by replacing or
' appending. Each constructor fixes the extension, the type label used in the filter and which
' dialog the instance builds, plus an optional starting folder applied before each dialog opens.
' Callers set TextSave before a save and read TextLoad, TextLoadArray, FileName and
' FileNameAndPath after a call returns True. The four read and write methods catch any exception,
' show it in a message box and return False.
Option Strict On
Option Explicit On

Imports System.IO

Public Class FileOpsReadWriteText

    Private _FileExtension As String
    Private _TypeOfFile As String
    ''' <summary>
    ''' Created here, so every instance has an open dialog even when a constructor builds only a
    ''' save dialog.
    ''' </summary>
    Private _OpenFileDialog As New OpenFileDialog
    ''' <summary>
    ''' Stays Nothing unless a constructor that creates a save dialog ran; FileSaveText,
    ''' FileSaveTextAppend and GetFileSaveName all use it, so they need such an instance.
    ''' </summary>
    Private _SaveFileDialog As SaveFileDialog
    Private _TextSave As String
    Private _TextLoad As String
    ''' <summary>
    ''' Lines filled by LoadFunctionArray; nothing clears it, so each later load adds its lines
    ''' after those already held.
    ''' </summary>
    Private _TextLoadArray As New ArrayList
    Private _FileName As String
    Private _FileNameAndPath As String
    ''' <summary>
    ''' Starts empty so the Length tests before each dialog succeed when no starting folder was
    ''' given; in that case the dialog's InitialDirectory is left untouched.
    ''' </summary>
    Private _InitialDirectory As String = ""

    Public ReadOnly Property TextLoad() As String
        Get
            Return _TextLoad
        End Get
    End Property

    ''' <summary>
    ''' Returns the object's own list, so changes the caller makes to it show up here too.
    ''' </summary>
    Public ReadOnly Property TextLoadArray() As ArrayList
        Get
            Return _TextLoadArray
        End Get
    End Property

    ''' <summary>
    ''' Text written by the next FileSaveText or FileSaveTextAppend; if it was never set, nothing is
    ''' written and the file ends up empty or unchanged.
    ''' </summary>
    Public WriteOnly Property TextSave() As String
        Set(ByVal Value As String)
            _TextSave = Value
        End Set
    End Property

    Public ReadOnly Property FileNameAndPath() As String
        Get
            Return _FileNameAndPath
        End Get
    End Property

    Public ReadOnly Property FileName() As String
        Get
            Return _FileName
        End Get
    End Property

    ''' <summary>
    ''' The dialog argument is not stored; its type only selects this overload, which builds a fresh
    ''' open dialog.
    ''' </summary>
    Public Sub New(ByVal FileExtension As String, ByVal TypeOfFile As String, ByVal OpenFileDialog As OpenFileDialog)

        MyBase.New()
        _FileExtension = FileExtension
        _TypeOfFile = TypeOfFile
        _OpenFileDialog = New System.Windows.Forms.OpenFileDialog

    End Sub

    Public Sub New(ByVal FileExtension As String, ByVal TypeOfFile As String, ByVal SaveFileDialog As SaveFileDialog)

        MyBase.New()
        _FileExtension = FileExtension
        _TypeOfFile = TypeOfFile
        _SaveFileDialog = New System.Windows.Forms.SaveFileDialog

    End Sub

    ''' <summary>
    ''' Without a dialog argument the instance gets a save dialog, as with the SaveFileDialog
    ''' overloads.
    ''' </summary>
    Public Sub New(ByVal FileExtension As String, ByVal TypeOfFile As String)

        MyBase.New()
        _FileExtension = FileExtension
        _TypeOfFile = TypeOfFile
        _SaveFileDialog = New System.Windows.Forms.SaveFileDialog

    End Sub

    Public Sub New(ByVal FileExtension As String, ByVal TypeOfFile As String, ByVal OpenFileDialog As OpenFileDialog, ByVal InitialDirectory As String)

        MyBase.New()
        _FileExtension = FileExtension
        _TypeOfFile = TypeOfFile
        _OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        _InitialDirectory = InitialDirectory

    End Sub

    Public Sub New(ByVal FileExtension As String, ByVal TypeOfFile As String, ByVal SaveFileDialog As SaveFileDialog, ByVal InitialDirectory As String)

        MyBase.New()
        _FileExtension = FileExtension
        _TypeOfFile = TypeOfFile
        _SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        _InitialDirectory = InitialDirectory


    End Sub


    Public Function FileOpenAndReadText() As Boolean

        Try

            ' Applied only when non-empty, so a blank starting folder leaves the dialog's own
            ' folder in place.
            If _InitialDirectory.Length <> 0 Then
                _OpenFileDialog.InitialDirectory = _InitialDirectory
            End If

            _OpenFileDialog.DefaultExt = _FileExtension
            ' For a type label of "Log" and extension "txt" this yields "Log Files (*.txt)|*.txt":
            ' the text shown, a bar, then the pattern; FilterIndex 1 selects this single entry.
            _OpenFileDialog.Filter = _TypeOfFile & " Files (*." & _FileExtension & ")|*." & _FileExtension
            _OpenFileDialog.FilterIndex = 1

            ' Cancel or any non-OK result clears TextLoad and returns False; FileName and
            ' FileNameAndPath keep their earlier values.
            If _OpenFileDialog.ShowDialog <> DialogResult.OK Then
                _TextLoad = ""
                Return False
            End If

            If _OpenFileDialog.FileName.Length = 0 Then
                _TextLoad = ""
                Return False
            End If

            ' Lower-casing both sides makes the check case-insensitive, so "Data.TXT" passes for
            ' extension "txt"; a name typed into the dialog with another extension is refused here
            ' even though the filter hid such files.
            If GetExtension(_OpenFileDialog.FileName).ToLower <> (_FileExtension.ToLower) Then
                MsgBox("Not a valid file.")
                _TextLoad = ""
                Return False
            End If

            ' Exceptions from reading, such as a locked or vanished file, fall into the Catch
            ' below and give False.
            LoadFunction(_OpenFileDialog.FileName)
            _FileNameAndPath = _OpenFileDialog.FileName
            _FileName = GetFileName(_OpenFileDialog.FileName)
            Return True

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Globals.Title)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Same checks as FileOpenAndReadText, but the file ends up as a list of lines in
    ''' TextLoadArray; TextLoad is cleared on failure yet not filled on success.
    ''' </summary>
    Public Function FileOpenAndReadTextArray() As Boolean

        Try

            If _InitialDirectory.Length <> 0 Then
                _OpenFileDialog.InitialDirectory = _InitialDirectory
            End If

            _OpenFileDialog.DefaultExt = _FileExtension
            _OpenFileDialog.Filter = _TypeOfFile & " Files (*." & _FileExtension & ")|*." & _FileExtension
            _OpenFileDialog.FilterIndex = 1

            If _OpenFileDialog.ShowDialog <> DialogResult.OK Then
                _TextLoad = ""
                Return False
            End If

            If _OpenFileDialog.FileName.Length = 0 Then
                _TextLoad = ""
                Return False
            End If

            If GetExtension(_OpenFileDialog.FileName).ToLower <> (_FileExtension.ToLower) Then
                MsgBox("Not a valid file.")
                _TextLoad = ""
                Return False
            End If

            LoadFunctionArray(_OpenFileDialog.FileName)
            _FileNameAndPath = _OpenFileDialog.FileName
            _FileName = GetFileName(_OpenFileDialog.FileName)
            Return True

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Globals.Title)
            Return False
        End Try

    End Function

    Public Sub LoadFunction(ByVal Filename As String)

        ' No Try here: a missing or unreadable file throws to the caller, and the two open methods
        ' catch it.
        Dim FileToLoad As New StreamReader(Filename)

        _TextLoad = FileToLoad.ReadToEnd
        FileToLoad.Close()
        FileToLoad = Nothing

        _FileNameAndPath = Filename
        _FileName = GetFileName(Filename)

    End Sub

    Public Sub LoadFunctionArray(ByVal Filename As String)

        Dim FileStream As StreamReader = New StreamReader(Filename)
        Dim line As String = FileStream.ReadLine

        ' ReadLine gives Nothing only at end of file, so empty lines are kept as empty strings; an
        ' empty file adds nothing.
        Do While Not line Is Nothing
            _TextLoadArray.Add(line)
            line = FileStream.ReadLine
        Loop
        FileStream.Close()
        FileStream = Nothing

        _FileNameAndPath = Filename
        _FileName = GetFileName(Filename)

    End Sub

    ''' <summary>
    ''' Only picks and checks a file name; nothing is read. Unlike the load methods, FileName here
    ''' holds the full path, FileNameAndPath is not changed, and dialog errors are not caught.
    ''' </summary>
    Public Function GetFileOpenName() As Boolean

        If _InitialDirectory.Length <> 0 Then
            _OpenFileDialog.InitialDirectory = _InitialDirectory
        End If

        _OpenFileDialog.DefaultExt = _FileExtension
        _OpenFileDialog.Filter = _TypeOfFile & " Files (*." & _FileExtension & ")|*." & _FileExtension
        _OpenFileDialog.FilterIndex = 1

        If _OpenFileDialog.ShowDialog <> DialogResult.OK Then
            _TextLoad = ""
            Return False
        End If

        If _OpenFileDialog.FileName.Length = 0 Then
            _TextLoad = ""
            Return False
        End If

        If GetExtension(_OpenFileDialog.FileName).ToLower <> (_FileExtension.ToLower) Then
            MsgBox("Not a valid file.")
            _TextLoad = ""
            Return False
        End If

        _FileName = _OpenFileDialog.FileName
        Return True


    End Function

    Public Function FileSaveText() As Boolean

        Try

            If _InitialDirectory.Length <> 0 Then
                _SaveFileDialog.InitialDirectory = _InitialDirectory
            End If

            _SaveFileDialog.DefaultExt = _FileExtension
            _SaveFileDialog.Filter = _TypeOfFile & " Files (*." & _FileExtension & ")|*." & _FileExtension
            _SaveFileDialog.FilterIndex = 1
            ' The StreamWriter below replaces the file's contents, so the dialog asks before an
            ' existing file is overwritten.
            _SaveFileDialog.OverwritePrompt = True

            If _SaveFileDialog.ShowDialog <> DialogResult.OK Then Return False

            ' Creates the file if missing and truncates it if present; Write then Close put the
            ' text on disk.
            Dim FileToSave As New StreamWriter(_SaveFileDialog.FileName)

            FileToSave.Write(_TextSave)
            FileToSave.Close()
            FileToSave = Nothing

            _FileNameAndPath = _SaveFileDialog.FileName
            _FileName = GetFileName(_SaveFileDialog.FileName)
            Return True

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Globals.Title)
            Return False
        End Try


    End Function


    Public Function FileSaveTextAppend() As Boolean

        Try

            If _InitialDirectory.Length <> 0 Then
                _SaveFileDialog.InitialDirectory = _InitialDirectory
            End If

            _SaveFileDialog.DefaultExt = _FileExtension
            _SaveFileDialog.Filter = _TypeOfFile & " Files (*." & _FileExtension & ")|*." & _FileExtension
            _SaveFileDialog.FilterIndex = 1

            ' Text is appended, so no overwrite warning is needed; FileSaveText turns it back on
            ' for its own saves.
            _SaveFileDialog.OverwritePrompt = False

            If _SaveFileDialog.ShowDialog <> DialogResult.OK Then Return False

            Dim FileToSave As New StreamWriter(_SaveFileDialog.FileName, True)

            FileToSave.Write(_TextSave)
            FileToSave.Close()
            FileToSave = Nothing

            _FileNameAndPath = _SaveFileDialog.FileName
            _FileName = GetFileName(_SaveFileDialog.FileName)
            Return True

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Globals.Title)
            Return False
        End Try


    End Function


    ''' <summary>
    ''' Chooses a save name without writing. OverwritePrompt is not set here, so it keeps whatever
    ''' the last save method left; FileName gets the full path and FileNameAndPath stays as it was.
    ''' </summary>
    Public Function GetFileSaveName() As Boolean

        If _InitialDirectory.Length <> 0 Then
            _SaveFileDialog.InitialDirectory = _InitialDirectory
        End If

        _SaveFileDialog.DefaultExt = _FileExtension
        _SaveFileDialog.Filter = _TypeOfFile & " Files (*." & _FileExtension & ")|*." & _FileExtension
        _SaveFileDialog.FilterIndex = 1

        If _SaveFileDialog.ShowDialog() <> DialogResult.OK Then Return False

        If _SaveFileDialog.FileName.Length = 0 Then Return False
        _FileName = _SaveFileDialog.FileName
        Return True

    End Function


    ''' <summary>
    ''' Name after the last backslash or slash, cut at its last dot: "C:\Data\notes.old.txt" gives
    ''' "notes.old". A path with neither is used whole.
    ''' </summary>
    Private Function GetFileName(ByVal flname As String) As String

        Dim i As Int32
        Dim LastBackslashLocation As Int32 = -1

        For i = 0 To flname.Length - 1
            ' The Like pattern matches one backslash or slash; the loop keeps overwriting, so it
            ' ends on the last separator, or stays -1 when there is none.
            If flname.Substring(i, 1) Like "[\/]" Then LastBackslashLocation = i
        Next

        GetFileName = flname.Substring(LastBackslashLocation + 1)

        LastBackslashLocation = GetFileName.LastIndexOf(".")
        If LastBackslashLocation <> -1 Then
            GetFileName = GetFileName.Substring(0, LastBackslashLocation)
        End If

    End Function

    ''' <summary>
    ''' Text after the last dot of the last path part: "notes.TXT" gives "TXT", "notes.old.txt"
    ''' gives "txt", no dot gives "". Dots in folder names are ignored.
    ''' </summary>
    Private Function GetExtension(ByVal flname As String) As String

        Dim i As Int32
        Dim LastBackslashLocation As Int32 = -1

        ' For "C:\my.dir\readme" the scan stops at index 9, leaving "readme", which has no dot, so
        ' the result is "".
        For i = 0 To flname.Length - 1
            If flname.Substring(i, 1) Like "[\/]" Then LastBackslashLocation = i
        Next

        GetExtension = flname.Substring(LastBackslashLocation + 1)

        LastBackslashLocation = GetExtension.LastIndexOf(".")
        If LastBackslashLocation <> -1 Then
            GetExtension = GetExtension.Substring(LastBackslashLocation + 1)
        Else
            GetExtension = ""
        End If

    End Function

End Class
