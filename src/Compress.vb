Option Strict On
Option Explicit On

Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

''' <summary>
''' Packs the files of a folder into one zip archive, used for the bug report.
''' </summary>
Public Class Compress

    ''' <summary>
    ''' Only the files directly in the folder are packed, not its subfolders. The archive may lie
    ''' in that folder itself; it is left out of its own contents.
    ''' </summary>
    Public Shared Sub ZipIt(ByVal Folder As String, ByVal ZipFileName As String)
        Dim zipPath As String = Path.GetFullPath(ZipFileName)
        Dim filename As String
        Dim entry As ZipEntry
        Dim zip As New ZipOutputStream(File.Create(zipPath))
        Try
            For Each filename In Directory.GetFiles(Folder)
                If String.Compare(Path.GetFullPath(filename), zipPath, True) = 0 Then Continue For
                entry = New ZipEntry(Path.GetFileName(filename))
                entry.DateTime = File.GetLastWriteTime(filename)
                zip.PutNextEntry(entry)
                ' Files still open elsewhere in the program are read through their sharing.
                Using source As New FileStream(filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    source.CopyTo(zip)
                End Using
                zip.CloseEntry()
            Next
        Finally
            zip.Close()
        End Try
    End Sub

End Class
