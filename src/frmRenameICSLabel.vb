Option Strict On
Option Explicit On

''' <summary>
''' Asks for a new title for a position card. NewName holds the trimmed title after Accept, and ""
''' after Cancel or when the box is closed, so the caller renames nothing then.
''' </summary>
Public Class frmRenameICSLabel

    Private mNewName As String = ""

    ''' <summary>
    ''' The box starts with the current title, all of it selected.
    ''' </summary>
    Public Sub New(ByVal OldName As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        txtName.Text = OldName

    End Sub

    Public ReadOnly Property NewName() As String
        Get
            Return mNewName
        End Get
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        mNewName = ""
        Me.Close()

    End Sub

    ''' <summary>
    ''' A title of only spaces trims to "" and so counts as no new name.
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        mNewName = txtName.Text.Trim
        Me.Close()

    End Sub

    Private Sub frmRenameICSLabel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtName.SelectAll()
        txtName.Focus()

    End Sub

End Class
