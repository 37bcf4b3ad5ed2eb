Option Strict On
Option Explicit On 
 
Imports System.IO
Imports System.Collections
 
Public Class frmCreateOrAppendCard

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The record text and the name, first name and agency passed in are kept here until Accept
    ''' uses them for the chosen action.
    ''' </summary>
    Dim mstrResourceToAdd As String
    Dim mName As String
    Dim mFirstName As String
    Dim mAgency As String

Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    End Sub

''' <summary>
''' The name, first name and agency are only used when appending, to check the chosen file for an
''' existing entry.
''' </summary>
Public Sub New(ByVal strResourceToAdd As String, ByVal Name As String, ByVal FirstName As String, ByVal Agency As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        mstrResourceToAdd = strResourceToAdd
        mName = Name
        mFirstName = FirstName
        mAgency = Agency
End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancelling clears the duplicate flag, so a caller reading it sees no duplicate.
        NameToAddIsDuplicate = False
        Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        ' The main form's handle is created before that form is used as the help window's parent.
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, _
            "createorappend.htm")

    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        ' Select Case True: the first Case whose Checked value is True runs; if neither button is
        ' checked, nothing happens and the form stays open.
        Dim NotClicked As Boolean = True

        Select Case NotClicked
            Case rdoAdd.Checked
                Call CreateResourceFile(mstrResourceToAdd)
                NameToAddIsDuplicate = False
                SearchInProgress = True
                Sartcards.frmSARTCards.InitializeMenu()
                Close()

            Case rdoAppend.Checked
                ' The flag is cleared before the call, so only the append's duplicate check can
                ' leave it True.
                NameToAddIsDuplicate = False
                Call AppendToResourceFile(mstrResourceToAdd, mName, mFirstName, mAgency)
                SearchInProgress = True
                Sartcards.frmSARTCards.InitializeMenu()
                Close()
        End Select

    End Sub


    ''' <summary>
    ''' Asks for a new file name, writes the whole record text to it, then parses the same text into
    ''' a person and shows that person on the main form.
    ''' </summary>
    Public Shared Sub CreateResourceFile(ByVal str As String)
        Dim FileName As String

        Dim NewResourceSaveFileDialog As New SaveFileDialog
        FreeSpaceWarning()

        Dim frofr As New FileOpsReadWriteText(ResourceFileExtension, "Text", NewResourceSaveFileDialog)
        frofr.TextSave = str

        If frofr.FileSaveText() = True Then
            FileName = frofr.FileNameAndPath
            MsgBox(FileName & " created", MsgBoxStyle.Information, Title)
            If MakeNewPersonFromInputString(str) Then
                ' NumberOfResources - 1 is the index of the last resource, e.g. 4 when there are
                ' 5.
                Sartcards.frmSARTCards.AppendToDisplay(NumberOfResources - 1)
                SearchInProgress = True
            End If
        Else
            MsgBox("Unable to save resource file" & FileName, MsgBoxStyle.Information, Title)
        End If
    End Sub


    ''' <summary>
    ''' Asks for an existing file, reads its lines and checks them against the name, first name and
    ''' agency; the record is only written after that check passes.
    ''' </summary>
    Public Shared Sub AppendToResourceFile(ByVal str As String, ByVal Name As String, ByVal FirstName As String, ByVal Agency As String)
        Dim FileName As String
        Dim AppendOpenFileDialog As New OpenFileDialog
        Dim ResourceArrayList As New ArrayList
        FreeSpaceWarning()

        Dim frofr As New FileOpsReadWriteText(ResourceFileExtension, "Text", AppendOpenFileDialog)

        If frofr.FileOpenAndReadTextArray() Then
            FileName = frofr.FileNameAndPath
            ResourceArrayList = frofr.TextLoadArray
            ' When the check returns False, the flag is set to True and the method returns without
            ' writing anything.
            If MakeString.CheckAddedNameExistsInExistingResourceFile(ResourceArrayList, Name, FirstName, Agency) = False Then
                NameToAddIsDuplicate = True
                Exit Sub
            End If

        Else
            MsgBox("Unable to open resource file " & FileName, MsgBoxStyle.Information, Title)
            NameToAddIsDuplicate = False
            Exit Sub
        End If

        ' The record text is appended to the file that was read and checked above.
        If FileOperations.AppendToFile(FileName, str) = True Then
            MsgBox(FileName & " appended", MsgBoxStyle.Information, Title)
            If MakeNewPersonFromInputString(str) Then
                Sartcards.frmSARTCards.AppendToDisplay(NumberOfResources - 1)
                SearchInProgress = True
            End If
            NameToAddIsDuplicate = False
        Else
            MsgBox("Unable to save resource file" & FileName, MsgBoxStyle.Information, Title)
            NameToAddIsDuplicate = False
        End If
    End Sub

    Private Sub frmCreateOrAppendCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The Help button is enabled only when the help file exists.
        btnHelp.Enabled = HelpExists
    End Sub
End Class
