' Shared helpers for the rest of the program's file and folder work: reading text and binary
' files, writing or appending them, copying, renaming, recycling, and probing whether a folder can
' be written. Many methods catch their own exceptions and report failure as a False or Nothing
' result, often after a message box titled with Globals.Title. WriteFile, AppendToFile and
' NewClueNumberFile each call FreeSpaceWarning before writing; it checks the drive that holds
' Globals.FolderSaveName against Globals.LowDriveSize and only warns. The two list-saving routines
' check DriveIsWritable on Globals.ApplicationFolder first and keep one .bak copy of the file they
' replace.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Math
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic


''' <summary>
''' Every member is Shared, so callers use the class name and no instance state exists beyond the
''' shared counter field.
''' </summary>
Public Class FileOperations
    Declare Function GetDriveType Lib "kernel32" _
            Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    ''' <summary>
    ''' Members take their positional values 0 to 5, not the Win32 drive codes; IdentifyDrive does
    ''' the mapping between the two.
    ''' </summary>
    Public Enum DriveType
        Removable
        Fixed
        Remote
        CdRom
        RamDisk
        Unrecognized
    End Enum
    Private Declare Function GetDiskFreeSpaceEx Lib "kernel32" _
                            Alias "GetDiskFreeSpaceExA" _
                            (ByVal lpDirectoryName As String, _
                            ByRef lpFreeBytesAvailableToCaller As Long, _
                            ByRef lpTotalNumberOfBytes As Long, _
                            ByRef lpTotalNumberOfFreeBytes As Long _
                            ) As Long
    Public Shared mNumberOfImportedCards As Integer = 0
    ''' <summary>
    ''' Counts CRLF pairs in a file inside Globals.ApplicationFolder, which equals the number of
    ''' terminated lines. A missing or unreadable file gives 0, and a last line with no CRLF after
    ''' it is not counted.
    ''' </summary>
    Public Shared Function GetOneNumber(ByVal filename As String) As Integer
        Dim FullFileName As String = CombinePathAndBaseFileName(Globals.ApplicationFolder, filename)
        Dim mytext As String = ReadTextFile(FullFileName)
        If mytext Is Nothing Then
            Return 0
        End If
        Return CountCRLF(mytext)
    End Function
    ''' <summary>
    ''' Scans with IndexOf and restarts just past each match, so pairs never overlap. For "a" CR LF
    ''' "b" CR LF the scan finds 1, then 4, then -1, giving 2. A lone LF or a lone CR is not
    ''' counted.
    ''' </summary>
    Public Shared Function CountCRLF(ByVal strTemp As String) As Integer
        Dim CRLFPos As Integer = 0
        Dim CRLFCount As Integer = 0
        Dim crlf As String = ControlChars.NewLine
        Do
            CRLFPos = strTemp.IndexOf(crlf, CRLFPos)
            If CRLFPos <> -1 Then         ' does it find instr?
                CRLFCount += 1                    ' increment counter
                CRLFPos = CRLFPos + crlf.Length           ' reset starting position
            End If
        Loop Until CRLFPos = -1
        Return CRLFCount
    End Function

    Public Shared Function GetFileNameWithoutExtension(ByVal FullPath As String) As String
        Return Path.GetFileNameWithoutExtension(FullPath)
    End Function
    Public Shared Function CombinePathAndBaseFileName(ByVal sPath As String, ByVal BaseFileName As String) As String
        Return Path.Combine(sPath, BaseFileName)
    End Function
    Public Shared Function DeleteFile(ByVal FileName As String) As Boolean
        Try
            IO.File.Delete(FileName)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Path.GetDirectoryName returns everything before the last separator, so "C:\Data\x.txt" gives
    ''' "C:\Data".
    ''' </summary>
    Public Shared Function GetDirectory(ByVal flname As String) As String
        Return Path.GetDirectoryName(flname)
    End Function
    ''' <summary>
    ''' Drops the last backslash and what follows by reversing the text, cutting at the first
    ''' backslash in the reversed copy, and reversing back. "C:\Data\Cards" reverses to
    ''' "sdraC\ataD\:C"; the cut at 5 keeps "ataD\:C", which becomes "C:\Data". With a trailing
    ''' backslash only that backslash goes, so "C:\Data\" also gives "C:\Data". With no backslash,
    ''' IndexOf returns -1 and Substring(0) returns the input unchanged.
    ''' </summary>
    Public Shared Function GetParentFromFolder(ByVal FolderSaveName As String) As String
        Dim s1() As Char
        Dim s2() As Char
        Dim pos As Integer
        Dim temp As String
        Dim temp2 As String
        s1 = FolderSaveName.ToCharArray
        Array.Reverse(s1)
        temp = New String(s1, 0, s1.Length())
        pos = temp.IndexOf("\", 0)
        temp = temp.Substring(pos + 1)
        s2 = temp.ToCharArray
        Array.Reverse(s2)
        temp2 = New String(s2, 0, s2.Length())
        Return temp2
    End Function
    ''' <summary>
    ''' Like with a bracket list matches any one of the listed characters, so a name containing / \
    ''' : * ? " &lt; &gt; or a dot anywhere is rejected. Because of the dot, names passed here must
    ''' be given without an extension.
    ''' </summary>
    Public Shared Function FileNameOK(ByVal Filename As String) As Boolean
        If Filename <> "" Or Filename <> Nothing Then
            If Filename Like "*[/\:*?""<>.]*" Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' FileInfo.Exists returns False rather than throwing for a path that is missing or that names
    ''' a directory.
    ''' </summary>
    Public Shared Function FileExists(ByVal FullFileName As String) As Boolean
        Dim fl As FileInfo
        fl = New FileInfo(FullFileName)
        Return fl.Exists
    End Function
    Public Shared Function DirectoryExists(ByVal FullDirectoryPath As String) As Boolean
        Dim dir As DirectoryInfo
        dir = New DirectoryInfo(FullDirectoryPath)
        Return dir.Exists
    End Function
    ''' <summary>
    ''' When CreateSubdirectory throws, the message box is shown and the function ends without a
    ''' Return, so Visual Basic returns the default value False.
    ''' </summary>
    Public Shared Function CreateDirectory(ByVal sPath As String, ByVal sFolder As String) As Boolean    ' sPath is parent folder; sFolder is new folder name
        Dim dirInfo As DirectoryInfo
        dirInfo = New DirectoryInfo(sPath)
        Try
            dirInfo = dirInfo.CreateSubdirectory(sFolder)
            Return True
        Catch ex As Exception
            MsgBox("Unable to create folder " & sFolder & ". " & ex.Message, MsgBoxStyle.Critical, Globals.Title)
        End Try
    End Function
    ''' <summary>
    ''' Space is checked before the folder is. An unreadable free-space figure also counts as too
    ''' little room, because EnoughSpaceOnDrive returns False when it cannot tell.
    ''' </summary>
    Public Shared Function ReadyToSaveFiles() As Boolean
        If EnoughSpaceOnDrive(CurrentDrive(Globals.FolderSaveName)) = False Then
            MsgBox("Insufficient room on drive " & CurrentDrive(Globals.FolderSaveName) & ".", MsgBoxStyle.Critical, Globals.Title)
            Return False
        End If
        If DirectoryExists(Globals.FolderSaveName) = False Then
            MsgBox("The folder " & Chr(34) & Globals.FolderSaveName & " no longer exists.", MsgBoxStyle.Critical, Globals.Title)
            Return False
        End If
        Return True       ' everything seems ready
    End Function
    ''' <summary>
    ''' Returns Nothing when the file is missing or reading fails. Otherwise it returns the whole
    ''' text, since concatenating Nothing with a string gives just that string.
    ''' </summary>
    Public Shared Function ReadTextFile(ByVal FullPathAndFilename As String) As String
        Dim ByvalDataArray As String = Nothing
        Try
            If FileExists(FullPathAndFilename) = False Then
                ByvalDataArray = Nothing
            Else
                Dim sr As StreamReader = New StreamReader(FullPathAndFilename)
                ByvalDataArray = ByvalDataArray & sr.ReadToEnd
                sr.Close()
            End If
            Return ByvalDataArray
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Lines come back without their line endings. A missing file or a read error gives Nothing
    ''' instead of a list, and an empty file gives an empty list.
    ''' </summary>
    Public Shared Function ReadTextFileAsArrayList(ByVal FullPathAndFilename As String) As ArrayList
        Dim DataArrayList As New ArrayList
        Try
            If FileExists(FullPathAndFilename) = False Then
                Return Nothing
            Else
                Dim sr As StreamReader = New StreamReader(FullPathAndFilename)
                Dim DataText As String
                DataText = sr.ReadLine
                Do Until DataText Is Nothing
                    DataArrayList.Add(DataText)
                    DataText = sr.ReadLine
                Loop
                sr.Close()
                sr = Nothing
                Return DataArrayList
            End If

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Copies FromFile to ToFile with its first line swapped for FirstLine and every line ended
    ''' with CRLF, then deletes FromFile. The whole text is built in memory before the write, so
    ''' FromFile must be fully readable first. A read failure returns False before anything is
    ''' written. A write failure returns False and leaves FromFile in place.
    ''' </summary>
    Public Shared Function NewClueNumberFile(ByVal FromFile As String, ByVal ToFile As String, ByVal FirstLine As String) As Boolean
        Dim sourcetext As String
        ' First copy the file's text, replacing its first line
        Try
            Dim sr As StreamReader = New StreamReader(FromFile)
            Dim DataText As String
            DataText = sr.ReadLine
            ' The line just read is discarded and replaced, so even an empty source file yields
            ' output consisting of FirstLine followed by a newline.
            DataText = FirstLine
            Do Until DataText Is Nothing
                sourcetext &= DataText & ControlChars.NewLine
                DataText = sr.ReadLine
            Loop
            sr.Close()
            sr = Nothing
        Catch ex As Exception
            Return False
        End Try
        ' hard disk or thumb drive in a desktop??
        FileOperations.FreeSpaceWarning()
        ' Now write the text with the new first record to the new file
        Try
            Dim sw As StreamWriter = New StreamWriter(ToFile)
            sw.Write(sourcetext)
            sw.Close()
            sw = Nothing
        Catch ex As Exception
            MsgBox("Unable to write " & ToFile & " ." & ex.Message, MsgBoxStyle.Critical, Globals.Title)
            Return False
        End Try
        ' now delete the original file
        Try
            ' The original is deleted only after the new file has been written and closed, so a
            ' failure earlier never loses the source text.
            File.Delete(FromFile)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Both checks run before MoveTo, so an existing target is reported by name and is never
    ''' overwritten. MoveTo also moves the file when ToFile names another folder.
    ''' </summary>
    Public Shared Function RenameFile(ByVal FromFile As String, ByVal ToFile As String) As Boolean
        Dim fl As FileInfo
        Try
            If FileExists(FromFile) = False Then
                MsgBox("File " & FromFile & " does not exist.", MsgBoxStyle.Critical, Globals.Title)
                Return False
            End If
            If FileExists(ToFile) = True Then
                MsgBox("File " & ToFile & " already exists.", MsgBoxStyle.Critical, Globals.Title)
                Return False
            End If
            fl = New FileInfo(FromFile)
            fl.MoveTo(ToFile)
            Return True
        Catch ex As Exception
            MsgBox("Problem creating file " & ToFile, MsgBoxStyle.Critical, Globals.Title)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' A bare letter gains ":\" so the API gets a root path, for example "D" becomes "D:\". The
    ''' Win32 codes 2 to 6 map to the enum. Every other code, including 0 for unknown and 1 for no
    ''' root directory, falls to Unrecognized.
    ''' </summary>
    Public Shared Function IdentifyDrive(ByVal strMyDrive As String) As FileOperations.DriveType
        If strMyDrive.IndexOf("\") = -1 Then
            strMyDrive = strMyDrive + ":\"
        End If

        Select Case GetDriveType(strMyDrive)
            Case 2
                Return FileOperations.DriveType.Removable
            Case 3
                Return FileOperations.DriveType.Fixed
            Case 4
                MessageBox.Show("Drive type: Remote")
                Return FileOperations.DriveType.Remote
            Case 5
                Return FileOperations.DriveType.CdRom
            Case 6
                Return FileOperations.DriveType.RamDisk
            Case Else
                Return FileOperations.DriveType.Unrecognized
        End Select
    End Function
    ''' <summary>
    ''' Writes to the save folder when resources exist, otherwise to the desktop on XP or to the root
    ''' of the program's drive (C:\ as a rule, / under Mono). FileMode.Append creates the file when it
    ''' is missing.
    ''' </summary>
    Public Shared Function WriteToBugFile(ByVal strMessage As String) As Boolean
        Dim fsBugReport As FileStream
        Dim strBugFilename As String
        Dim strFolder As String
        Dim sw As StreamWriter

        ' When resources exist the report goes beside the user's saved files. Otherwise the folder
        ' is the desktop on XP or the drive root returned by CurrentDrive.
        If Globals.ResourcesExist = True Then
            strFolder = Globals.FolderSaveName
        Else
            If mydebug.IsXP = True Then
                strFolder = Environment.GetEnvironmentVariable("USERPROFILE") & "\Desktop"
            Else
                strFolder = CurrentDrive(Globals.ApplicationFolder)
            End If
        End If
        ' The name is fixed, so every report accumulates in the same file, one message per line.
        strBugFilename = CombinePathAndBaseFileName(strFolder, "SART-CardsBugReport.txt")
        Try
            fsBugReport = New FileStream(strBugFilename, FileMode.Append)
            sw = New StreamWriter(fsBugReport)

            sw.WriteLine(strMessage)
            ' Closing the writer flushes its buffered text to the file before the stream is
            ' closed.
            sw.Close()
            fsBugReport.Close()
            Return True
        Catch ex As Exception
            MsgBox("Unable to write to SART-CardsBugReport file. " & ex.Message, MsgBoxStyle.Critical, Globals.Title)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' StreamWriter with only a path creates the file or truncates an existing one, so earlier
    ''' contents are replaced. The free-space check only warns and never stops the write.
    ''' </summary>
    Public Shared Function WriteFile(ByVal strFilename As String, ByVal strToWrite As String) As Boolean
        Dim myStreamWriter As StreamWriter


        ' hard disk or thumb drive in a desktop??
        FileOperations.FreeSpaceWarning()
        Try
            myStreamWriter = New StreamWriter(strFilename)
            myStreamWriter.Write(strToWrite)
            myStreamWriter.Close()
            myStreamWriter = Nothing
            Return True
        Catch ex As Exception
            MsgBox("Unable to write " & strFilename & " ." & ex.Message, MsgBoxStyle.Critical, Globals.Title)
            Return False
        End Try
    End Function
    Public Shared Function AppendToFile(ByVal strFilename As String, ByVal strToWrite As String) As Boolean
        Dim myStreamWriter As StreamWriter


        ' hard disk or thumb drive in a desktop??
        FileOperations.FreeSpaceWarning()
        Try
            ' The True argument opens the file for appending and creates it when it is missing.
            myStreamWriter = New StreamWriter(strFilename, True)
            myStreamWriter.Write(strToWrite)
            myStreamWriter.Close()
            myStreamWriter = Nothing
            Return True
        Catch ex As Exception
            MsgBox("Unable to write " & strFilename & " ." & ex.Message, MsgBoxStyle.Critical, Globals.Title)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' FileInfo.Length throws for a missing file, and this method does not catch that exception.
    ''' </summary>
    Public Shared Function GetFileSize(ByVal MyFilePath As String) As Long
        Dim fi As FileInfo
        fi = New FileInfo(MyFilePath)
        Return fi.Length
    End Function
    ''' <summary>
    ''' Copies the files of sourceDir into destDir, creating destDir as needed. When fRecursive is
    ''' set, each subfolder is handled first by a recursive call. An existing destination file of
    ''' the same length is always left alone, whatever its contents.
    ''' </summary>
    Public Shared Sub RecursiveDirectoryCopy(ByVal sourceDir As String, ByVal destDir As String, ByVal fRecursive As Boolean, ByVal overWrite As Boolean)
        Dim dirInfo As DirectoryInfo
        Dim fileInfoDest As FileInfo
        Dim strSubDir As String
        Dim dirSrc As DirectoryInfo
        Dim strFileName As String
        Dim fiSrc As FileInfo

        Dim sSource As String = sourceDir
        Dim sDestin As String = destDir
        ' Both paths must end in a separator. Later code builds each target by text substitution,
        ' and each child folder by appending a name to destDir. With "C:\A" and "D:\B" the file
        ' "C:\A\x.txt" maps to "D:\B\x.txt".
        If sSource.EndsWith(Path.DirectorySeparatorChar.ToString()) = False Then
            sourceDir &= Path.DirectorySeparatorChar
        End If

        If sDestin.EndsWith(Path.DirectorySeparatorChar.ToString()) = False Then
            destDir &= Path.DirectorySeparatorChar
        End If
        dirInfo = New DirectoryInfo(destDir)
        If dirInfo.Exists = False Then      ' create destination directory if it doesn't exist
            dirInfo.Create()
        End If
        dirInfo = Nothing
        If fRecursive = True Then
            For Each strSubDir In Directory.GetDirectories(sourceDir)
                dirSrc = New DirectoryInfo(strSubDir)
                dirInfo = New DirectoryInfo(destDir & dirSrc.Name)

                If dirInfo.Exists = False Then
                    dirInfo.Create()
                End If
                RecursiveDirectoryCopy(dirSrc.FullName, dirInfo.FullName, fRecursive, overWrite)
                dirSrc = Nothing
                dirInfo = Nothing
            Next
        End If
        For Each strFileName In Directory.GetFiles(sourceDir)
            fiSrc = New FileInfo(strFileName)
            ' Directory.GetFiles returns paths that begin with sourceDir as passed, so replacing
            ' that prefix yields the matching path under destDir.
            fileInfoDest = New FileInfo(Replace(strFileName, sourceDir, destDir))

            If fileInfoDest.Exists = False Then     ' if dest file doesn't exist, copy it.
                fiSrc.CopyTo(fileInfoDest.FullName, overWrite)
            Else
                ' if file sizes don't match and we want to overwrite then copy file.
                If fiSrc.Length <> fileInfoDest.Length And overWrite = True Then
                    fiSrc.CopyTo(fileInfoDest.FullName, overWrite)
                ElseIf fiSrc.Length <> fileInfoDest.Length And overWrite = False Then
                    Debug.WriteLine(fiSrc.FullName & " Not copied.")
                End If
            End If
            fiSrc = Nothing
            fileInfoDest = Nothing
        Next
    End Sub
    ''' <summary>
    ''' Has no existence check and no error handling, unlike ReadTextFileAsArrayList. A missing or
    ''' unreadable file throws to the caller.
    ''' </summary>
    Public Shared Function LoadFunctionArray(ByVal Filename As String) As ArrayList
        Dim currentline As String
        Dim myArrayList As New ArrayList
        Dim sr As StreamReader = New StreamReader(Filename)
        ' Read the first record to see if it's null
        currentline = sr.ReadLine

        Do Until currentline Is Nothing
            myArrayList.Add(currentline)
            currentline = sr.ReadLine
        Loop
        sr.Close()
        sr = Nothing
        Return myArrayList
    End Function
    ''' <summary>
    ''' The figure comes back through the ByRef argument as text. True means a non-empty figure was
    ''' obtained, and any exception becomes False with FreeSpace left unchanged.
    ''' </summary>
    Public Shared Function GetFreeSpace(ByVal Drive As String, ByRef FreeSpace As String) As Boolean
        Try
            FreeSpace = FreeDiskSpace.Drive(Drive)
            If FreeSpace <> "" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The text from GetFreeSpace is compared with Globals.MinimumDriveSize. When the figure cannot
    ''' be read, the result is False.
    ''' </summary>
    Public Shared Function EnoughSpaceOnDrive(ByVal Drive As String) As Boolean
        Dim FreeSpace As String
        If GetFreeSpace(Drive, FreeSpace) Then
            If FreeSpace > Globals.MinimumDriveSize Then
                Return True
            Else
                Return False
            End If
        Else
            Return False            ' can't tell
        End If
    End Function
    ''' <summary>
    ''' Same shape as EnoughSpaceOnDrive but against Globals.LowDriveSize, the lower warning level
    ''' that FreeSpaceWarning uses.
    ''' </summary>
    Public Shared Function CheckDiskSpace(ByVal Drive As String) As Boolean
        Dim FreeSpace As String
        If GetFreeSpace(Drive, FreeSpace) Then
            If FreeSpace > Globals.LowDriveSize Then
                Return True
            Else
                Return False
            End If
        Else
            Return False            ' can't tell
        End If
    End Function
    ''' <summary>
    ''' Path.GetPathRoot keeps only the root, so "C:\Data\x.txt" gives "C:\".
    ''' </summary>
    Public Shared Function CurrentDrive(ByVal CurrentPath As String) As String
        Dim pathKeeper As String = Path.GetPathRoot(CurrentPath)
        Return pathKeeper
    End Function
    ''' <summary>
    ''' Proves write access by creating, closing and deleting a probe file named "abcdef123456" in
    ''' the folder. FileMode.Create would overwrite a file of that name already there. Any
    ''' exception, such as access denied, gives False.
    ''' </summary>
    Public Shared Function DriveIsWritable(ByVal CurrentPath As String) As Boolean
        Dim fs As FileStream
        Dim FullFileName As String

        FullFileName = CombinePathAndBaseFileName(CurrentPath, "abcdef123456")
        Try
            fs = New FileStream(FullFileName, FileMode.Create)
            fs.Close()
            If FileExists(FullFileName) Then
                Dim fl As FileInfo
                fl = New FileInfo(FullFileName)
                fl.Delete()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' GetTempFileName creates a zero-byte file in the temp folder and returns a unique name. That
    ''' file is removed at once and only its name is reused for the probe in CurrentPath, which
    ''' makes a clash with an existing file unlikely.
    ''' </summary>
    Public Shared Function DriveIsWritableToFile(ByVal CurrentPath As String) As Boolean
        Dim fs As FileStream
        Dim tempname As String
        Dim FullFileName As String

        Dim tempfull As String = IO.Path.GetTempFileName
        tempname = IO.Path.GetFileName(tempfull)
        DeleteFile(tempfull)
        FullFileName = CurrentPath
        FullFileName = CombinePathAndBaseFileName(CurrentPath, tempname)

        Try
            fs = New FileStream(FullFileName, FileMode.Create)
            fs.Close()
            If FileExists(FullFileName) Then
                Dim fl As FileInfo
                fl = New FileInfo(FullFileName)
                fl.Delete()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            If fs IsNot Nothing Then
                fs.Close()
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Informational only: callers continue writing whatever this finds. The "n2" format prints the
    ''' threshold with digit grouping and two decimals, for example 1,048,576.00.
    ''' </summary>
    Public Shared Sub FreeSpaceWarning()
        ' hard disk or thumb drive in a desktop??
        If CheckDiskSpace(CurrentDrive(Globals.FolderSaveName)) = False Then
            MsgBox("Warning. This disk has less than " & Globals.LowDriveSize.ToString("n2") & " bytes free.  You should think about moving the files to a drive with more free space.", MsgBoxStyle.Information, Globals.Title)
        End If
    End Sub
    Public Shared Function WriteBinaryFile(ByVal FilenameAndPath As String, ByVal input As Byte()) As Boolean
        Dim myStreamWriter As BinaryWriter
        Dim thebyte As Byte
        Dim ind As Integer
        ' hard disk or thumb drive in a desktop??
        If FileOperations.GetPermission(FilenameAndPath) = False Then

            Return False
        End If
        Try
            If FileExists(FilenameAndPath) Then
                FileOperations.DeleteFile(FilenameAndPath)
            End If
            ' FileMode.CreateNew throws when the file exists, which is why any existing file is
            ' deleted first. DeleteFile swallows its own errors, so a file that could not be
            ' deleted surfaces here as the write error message.
            Dim str As New FileStream(FilenameAndPath, FileMode.CreateNew, FileAccess.Write)
            myStreamWriter = New BinaryWriter(str)
            For ind = 0 To input.Length - 1
                thebyte = CType(input(ind), Byte)
                myStreamWriter.Write(thebyte)
            Next
            ' Closing the BinaryWriter also closes the FileStream under it.
            myStreamWriter.Close()
            Return True
        Catch ex As Exception
            MsgBox("Unable to write " & FilenameAndPath & " ." & ex.Message, MsgBoxStyle.Critical, Globals.Title)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Missing files return Nothing silently, while read errors show a message and return Nothing.
    ''' An empty file gives a zero-length array, because ReDim to -1 makes no elements and the loop
    ''' does not run.
    ''' </summary>
    Public Shared Function ReadBinaryFile(ByVal FilenameAndPath As String) As Byte()
        Dim myStreamReader As BinaryReader
        ' hard disk or thumb drive in a desktop??
        Dim DataArray As Byte()
        Dim b As Byte
        Dim ind As Integer

        Try
            If FileExists(FilenameAndPath) Then
                Dim str As New FileStream(FilenameAndPath, FileMode.Open, FileAccess.Read)
                myStreamReader = New BinaryReader(str)
                ReDim DataArray(myStreamReader.BaseStream.Length - 1)
                For ind = 0 To (myStreamReader.BaseStream.Length - 1)
                    b = myStreamReader.ReadByte()
                    DataArray(ind) = b
                Next
                myStreamReader.Close()
                Return DataArray
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox("Unable to read " & FilenameAndPath & " ." & ex.Message, MsgBoxStyle.Critical, Globals.Title)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' File.Copy without an overwrite flag throws when ToFullPath exists, so an existing target
    ''' gives False and stays untouched.
    ''' </summary>
    Public Shared Function CopyFile(ByVal FromFullPath As String, ByVal ToFullPath As String) As Boolean
        Try
            If File.Exists(FromFullPath) Then
                File.Copy(FromFullPath, ToFullPath)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Copies only the top level of Globals.FolderSaveName, because fRecursive is False, and only
    ''' after the user answers Yes. With overWrite True, a target whose length differs is replaced,
    ''' while one of equal length is kept.
    ''' </summary>
    Public Shared Function CopyAllFiles(ByVal ToFolderName As String) As Boolean

        If MsgBox("This copies all files from " & Globals.FolderSaveName & " to " & ToFolderName & "." & vbCrLf & "IT WILL OVERWRITE EXISTING FILES OF THE SAME NAME." & vbCrLf _
                & "Continue?", MsgBoxStyle.YesNo, Globals.Title) = MsgBoxResult.Yes Then
            RecursiveDirectoryCopy(Globals.FolderSaveName, ToFolderName, False, True)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Rewrites a list file in Globals.ApplicationFolder with one line per string. The current file
    ''' is kept as the .bak copy and any older .bak is discarded. Without the existing file nothing
    ''' is written and False is returned. ParamArray lets callers pass an array or separate strings,
    ''' and passing none writes an empty file.
    ''' </summary>
    Public Shared Function SaveEditedICSFile(ByVal strICSFilename As String, ByVal ParamArray stringsToAdd() As String) As Boolean
        Dim str As FileStream
        Dim ind As Integer
        Dim OldICSFileName As String
        Dim strMessage As String
        Dim strBackupICSFilename As String
        Dim swFile As StreamWriter
        Dim fl As FileInfo
        Dim delFl As FileInfo

        ' hard disk or thumb drive in a desktop??
        If FileOperations.DriveIsWritable(Globals.ApplicationFolder) = False Then
            MsgBox("Unable to update ICS file.", MsgBoxStyle.Critical, Globals.Title)
            Return False
        End If
        Try
            OldICSFileName = CombinePathAndBaseFileName(Globals.ApplicationFolder, strICSFilename)
            If FileExists(OldICSFileName) Then
                ' ChangeExtension swaps only the last extension, so "titles.crs" becomes
                ' "titles.bak".
                strBackupICSFilename = Path.ChangeExtension(OldICSFileName, "bak")
                ' MoveTo throws when the target exists, so the older backup has to go before the
                ' rename.
                If FileExists(strBackupICSFilename) Then
                    ' if there's already a backup file, delete it.
                    delFl = New FileInfo(strBackupICSFilename)
                    delFl.Delete()
                End If
                fl = New FileInfo(OldICSFileName)
                ' After this move the original name is free, and a failure while writing the new
                ' file leaves the previous list safe under .bak.
                fl.MoveTo(strBackupICSFilename)

                ' Now create the new ICS file.
                str = New FileStream(OldICSFileName, FileMode.Create)
                swFile = New StreamWriter(str)
                ' The readers split on CRLF, whatever the machine's own newline.
                swFile.NewLine = vbCrLf

                For ind = 0 To UBound(stringsToAdd)
                    swFile.WriteLine(stringsToAdd(ind))
                Next
                swFile.Close()
                str.Close()

                strMessage = "The ICS Titles file, '" & strICSFilename & "', has been successfully created." & vbCr & vbCr & "The previous list is now named '" & strICSFilename.Replace(".crs", ".bak") & "'"
                MsgBox(strMessage, MsgBoxStyle.OkOnly, Globals.Title)
                Return True
            Else
                MsgBox(OldICSFileName & " does not exist.", MsgBoxStyle.Critical, Globals.Title)
                Return False
            End If

        Catch ex As Exception
            MsgBox("Unable to update " & strICSFilename & " file.", MsgBoxStyle.Critical, Globals.Title)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Follows SaveEditedICSFile step for step, including the backup rotation, the CRLF line
    ''' endings and the same success message text, but for a list named by the caller.
    ''' </summary>
    Public Shared Function SaveEditedNonICSFile(ByVal strNonICSFilename As String, ByVal ParamArray stringsToAdd() As String) As Boolean
        Dim str As FileStream
        Dim ind As Integer
        Dim OldNonICSFilename As String
        Dim strMessage As String
        Dim strBakupNonICSFilename As String
        Dim swFile As StreamWriter
        Dim fl As FileInfo
        Dim delFl As FileInfo

        ' hard disk or thumb drive in a desktop??
        If FileOperations.DriveIsWritable(Globals.ApplicationFolder) = False Then
            MsgBox("Unable to update NonICS file.", MsgBoxStyle.Critical, Globals.Title)
            Return False
        End If
        Try
            OldNonICSFilename = FileOperations.CombinePathAndBaseFileName(Globals.ApplicationFolder, strNonICSFilename)
            If FileOperations.FileExists(OldNonICSFilename) Then
                strBakupNonICSFilename = Path.ChangeExtension(OldNonICSFilename, "bak")
                If FileOperations.FileExists(strBakupNonICSFilename) Then
                    ' if there's already a backup file, delete it.
                    delFl = New FileInfo(strBakupNonICSFilename)
                    delFl.Delete()
                End If
                fl = New FileInfo(OldNonICSFilename)
                fl.MoveTo(strBakupNonICSFilename)
                ' Now create the new file.
                str = New FileStream(OldNonICSFilename, FileMode.Create)
                swFile = New StreamWriter(str)
                ' The readers split on CRLF, whatever the machine's own newline.
                swFile.NewLine = vbCrLf
                For ind = 0 To UBound(stringsToAdd)
                    swFile.WriteLine(stringsToAdd(ind))
                Next
                swFile.Close()
                str.Close()
                strMessage = "The ICS Titles file, '" & strNonICSFilename & "', has been successfully created." & vbCr & vbCr & "The previous list is now named '" & strNonICSFilename.Replace(".crs", ".bak") & "'"
                MsgBox(strMessage, MsgBoxStyle.OkOnly, Globals.Title)
                Return True
            Else
                MsgBox(OldNonICSFilename & " does not exist.", MsgBoxStyle.Critical, Globals.Title)
                Return False
            End If

        Catch ex As Exception
            MsgBox("Unable to update " & strNonICSFilename & " file.", MsgBoxStyle.Critical, Globals.Title)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Path.GetTempFileName creates a zero-byte file with a unique name in the temp folder and
    ''' returns its path; deleting it is up to the caller.
    ''' </summary>
    Public Shared Function GetTempFilename() As String
        Return System.IO.Path.GetTempFileName()
    End Function
    Public Shared Function GetBaseFileName(ByVal flname As String) As String
        Return Path.GetFileName(flname)
    End Function
    ''' <summary>
    ''' The source length is divided by 1024 and rounded to a whole number, while the free-space
    ''' figure is multiplied by 1024 before the two are compared. For a 2048-byte file and a figure
    ''' of "10", the check is 2 against 10240, so it returns True.
    ''' </summary>
    Public Shared Function EnoughRoomToCopy(ByVal FromFile As String, ByVal ToFile As String) As Boolean
        Dim FCount As String
        Dim FileSizeSeed As FileInfo
        Dim FileSizeSeedNum As Long
        Dim FreeSpaceOnDrive As Double
        FileSizeSeed = New FileInfo(FromFile)
        FileSizeSeedNum = (FileSizeSeed.Length / 1024)
        FileOperations.GetFreeSpace(FileOperations.CurrentDrive(ToFile), FCount)
        FreeSpaceOnDrive = CType(FCount, Double) * 1024
        If (FileSizeSeedNum > FreeSpaceOnDrive) Then
            MsgBox("Insufficient room to copy " & FromFile & " to " & ToFile,
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Globals.Title)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Splits on CR and then strips any remaining CR or LF from each piece, so "a" CR LF "b" gives
    ''' "a" and "b". Text ending in CR LF yields an extra empty last entry. Pieces go into the
    ''' caller's array from index 0, so the array must already hold at least as many elements as
    ''' there are pieces.
    ''' </summary>
    Public Shared Sub SplitEntries(ByVal strTemp As String, ByRef myarray() As String)
        Dim strTempToo As String
        Dim SplitCount As Integer = 0
        Dim split() As Char = {ControlChars.Cr}
        Dim temp As String
        Dim temparray() As String
        temparray = strTemp.Split(split)
        For Each temp In temparray
            strTempToo = temp.Replace(vbCrLf, "")
            strTempToo = strTempToo.Replace(vbCr, "")
            strTempToo = strTempToo.Replace(vbLf, "")
            myarray(SplitCount) = strTempToo
            SplitCount += 1
        Next
    End Sub
    ''' <summary>
    ''' Checks more than simple creation: after DriveIsWritable passes, it creates "DoNotDelete" in
    ''' the application folder, renames it to "DoNotDelete.org" after removing any older copy,
    ''' recreates it and deletes it. So create, rename and delete must all work for True. The
    ''' renamed .org file is left in the folder afterwards.
    ''' </summary>
    Public Shared Function TestVistaWritable() As Boolean
        Dim fs As FileStream
        Dim FullFileName As String
        Dim tempo As String
        Dim BaseFileName As String = "DoNotDelete"

        If DriveIsWritable(Globals.ApplicationFolder) = False Then
            Return False
        End If

        Try
            FullFileName = CombinePathAndBaseFileName(Globals.ApplicationFolder, BaseFileName)
            fs = New FileStream(FullFileName, FileMode.Create)
            fs.Close()
            If FileExists(FullFileName) Then
                tempo = Path.ChangeExtension(FullFileName, "org")
                If FileExists(tempo) Then
                    Dim deletFL As FileInfo
                    deletFL = New FileInfo(tempo)
                    deletFL.Delete()
                End If
                Dim myFl As FileInfo
                myFl = New FileInfo(FullFileName)
                ' rename the test file
                myFl.MoveTo(tempo)
                ' recreate the test file
                fs = New FileStream(FullFileName, FileMode.Create)
                fs.Close()

                Dim fl As FileInfo
                fl = New FileInfo(FullFileName)
                fl.Delete()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Shared Function GetPermission(ByVal Path As String) As Boolean
        Return True

    End Function

    ''' <summary>
    ''' Any exception from Assert is shown in a message box. The Finally block always reverts the
    ''' assertion, so it does not outlast this call.
    ''' </summary>
    Public Shared Sub PermissionTest(ByVal Path As String)
        Dim f As New FileIOPermission(FileIOPermissionAccess.AllAccess, Path)

        Try
            f.Assert()
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        Finally
            Security.CodeAccessPermission.RevertAssert()
            f = Nothing
        End Try
    End Sub
    Private Structure SHFILEOPSTRUCT
        Dim hwnd As Integer
        Dim wFunc As Integer
        Dim pFrom As String
        Dim pTo As String
        Dim fFlags As Short
        Dim fAnyOperationsAborted As Boolean
        Dim hNameMappings As Integer
        Dim lpszProgressTitle As String
    End Structure
    'FO_Constants; 
    'allowed values for SHFILEOPSTRUCT.wFunc, pFrom and fFlags
    Private Declare Function SHFileOperation Lib "shell32.dll" Alias "SHFileOperationA" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
    Private Const FO_DELETE As Short = &H3
    'FILEOP_FLAGS
    Private Const FOF_ALLOWUNDO As Short = &H40
    Private Const FOF_NOCONFIRMATION As Short = &H10
    ''' <summary>
    ''' Returns -1 only when the file does not exist and 0 on every other path, including a failed
    ''' move or delete, whose message is shown instead. ByRef does not matter here, since sPath is
    ''' never reassigned.
    ''' </summary>
    Public Shared Function Recycle(ByRef sPath As String) As Integer        ' put in recycle bin
        If Not System.IO.File.Exists(sPath) Then
            MsgBox("Could not find " & sPath & "." & vbCrLf & "Please verify the path.")
            Return -1
        End If
        Try
            ' shell32 is not to be had everywhere (Mono): the Framework's own call recycles the file.
            ' Where it has no recycle bin (Unix) the file is set aside in the desktop's trash.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Dim trash As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Trash", "files")
                Directory.CreateDirectory(trash)
                ' The suffix holds the current time from year down to milliseconds, so recycling
                ' the same file name twice produces two distinct entries. File.Move throws when
                ' the target exists, and that case lands in the Catch.
                File.Move(sPath, Path.Combine(trash, Path.GetFileName(sPath) & "." & Now.ToString("yyyyMMddHHmmssfff")))
            Else
                ' OnlyErrorDialogs skips the confirmation prompt, while the shell still reports
                ' errors itself.
                FileIO.FileSystem.DeleteFile(sPath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return 0
    End Function
End Class
