''' <summary>
''' Lists resources, one row per ID passed to the constructor, and lets the user pick a single one.
''' Each row has the resource number as its item text in a hidden first column, a name in a
''' 150-pixel column headed by the NonICS text, and a background color taken from the person record.
''' A double-click stores that row's number in ResourceNumber and closes the dialog, and the caller
''' reads the property afterwards. If the dialog is closed any other way, ResourceNumber keeps its
''' starting value of -1.
''' </summary>
Public Class frmNonCommandListOld
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal ArrayOfIds As ArrayList, ByVal NonICS As String, ByVal Name As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        mNonICS = NonICS
        mArrayOfIds = ArrayOfIds
        mName = Name
    End Sub

#End Region
#Region "Variables"
    Private mArrayOfIds As New ArrayList
    Private mResourceNumber As Integer = -1
    Private mName As String
    Private mNonICS As String

#End Region
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub AddTitles()
        ' The zero-width column keeps the resource number as the item text, and the double-click
        ' handler reads it back.
        lvwCPOD.Columns.Add("", 0, HorizontalAlignment.Center)
        lvwCPOD.Columns.Add(mNonICS, 150, HorizontalAlignment.Left)
    End Sub

    Private Sub AddEntry(ByVal passNumber As Integer, ByVal POA As String)
        With lvwCPOD
            Dim lvi As ListViewItem = .Items.Add(passNumber.ToString)
            lvi.SubItems.Add(POA)
            lvi.BackColor = myperson(passNumber).Color
        End With
    End Sub

    Private Sub frmCPODListView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddTitles()
        Dim j, resnum, i As Integer

        For j = 0 To mArrayOfIds.Count - 1
            resnum = GetResourceNumber(mArrayOfIds.Item(j))
            AddEntry(resnum, MakeName(resnum))
        Next

        For i = 1 To lvwCPOD.Columns.Count - 1
            ' The autosize loop starts at 1 and nothing else widens column 0, so it stays at zero
            ' width.
            lvwCPOD.Columns.Item(i).Width = -2
        Next

        lvwCPOD.Focus()
        lvwCPOD.Items.Item(0).Selected = True
    End Sub

    Private Sub lvwCPOD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCPOD.DoubleClick
        Dim NumberText As String
        With lvwCPOD
            ' The number comes from the first selected row, and a blank value leaves the dialog
            ' open with ResourceNumber unchanged.
            NumberText = .SelectedItems.Item(0).SubItems.Item(0).Text
            If NumberText = "" Or NumberText.Length = 0 Then Exit Sub
            mResourceNumber = CInt(NumberText)
        End With
        Me.Close()
    End Sub

    Public Property ResourceNumber() As Integer
        Get
            Return mResourceNumber
        End Get
        Set(ByVal Value As Integer)
            mResourceNumber = Value
        End Set
    End Property

End Class
