' A pick-list form that is built with a list of ids, a column title and a name, and lets the user
' choose one resource number. On load it fills a two-column list view with one row per id, after
' turning each id into a resource number through MakeString. When the name is longer than one
' character, a removal row numbered -4 comes first. Double-clicking a row stores its number in
' ResourceNumber and closes the form, and the caller then reads that property.
Option Strict Off
Option Explicit On
Partial Public Class frmCommandList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Me.New() runs InitializeComponent first. The Load handler reads mName.Length, so Name must
    ''' not be Nothing when the form is shown.
    ''' </summary>
    Public Sub New(ByVal ArrayOfIds As ArrayList, ByVal ICS As String, ByVal Name As String)
        Me.New()
        mICS = ICS
        mArrayOfIds = ArrayOfIds
        mName = Name
    End Sub

    Private mArrayOfIds As New ArrayList
    ''' <summary>
    ''' The caller sees -1 unless a row was double-clicked or the property was set.
    ''' </summary>
    Private mResourceNumber As Integer = -1
    Private mName As String
    Private mICS As String

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    Private Sub AddTitles()
        ' The zero-width first column hides the number, but its text is still read on
        ' double-click.
        lvwCPOD.Columns.Add("", 0, HorizontalAlignment.Center)
        lvwCPOD.Columns.Add(mICS, 150, HorizontalAlignment.Left)
    End Sub

    Private Sub AddEntry(ByVal passNumber As Integer, ByVal POA As String)
        Dim item As ListViewItem

        item = lvwCPOD.Items.Add(passNumber.ToString)
        item.SubItems.Add(POA)

        Dim tagstring As String
        tagstring = MakeString.ForTooltip(passNumber)
        tagstring &= MakeString.MakeTeamMembersString(passNumber)
        item.Tag = tagstring
    End Sub


    Private Sub frmCPODListView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim j As Integer
        Dim index As Integer

        AddTitles()
        ' For example, the name "Bob" adds row -4 showing " REMOVE Bob".
        If mName.Length > 1 Then AddEntry(-4, " REMOVE " + mName)

        For i = 0 To mArrayOfIds.Count - 1
            index = MakeString.GetResourceNumber(CType(mArrayOfIds(i), Integer))
            AddEntry(index, MakeString.MakeName(index))
        Next

        For j = 1 To lvwCPOD.Columns.Count - 1
            lvwCPOD.Columns.Item(j).Width = -2
        Next

        lvwCPOD.Focus()
        If lvwCPOD.Items.Count > 0 Then
            lvwCPOD.Items.Item(0).Selected = True
        End If
    End Sub

    Private Sub lvwCPOD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCPOD.DoubleClick
        Dim temp As String
        ' This reads the hidden number text, and CInt turns "-4" back into -4.
        temp = lvwCPOD.SelectedItems.Item(0).SubItems.Item(0).Text
        If temp = vbNullString Or temp.Length = 0 Then
            Exit Sub
        End If
        mResourceNumber = CInt(temp)
        Close()
    End Sub

    Public Property ResourceNumber() As Integer
        Get
            ResourceNumber = mResourceNumber
        End Get
        Set(ByVal Value As Integer)
            mResourceNumber = Value
        End Set
    End Property

    Private m_HoveredItem As ListViewItem
    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwCPOD.MouseMove
        Dim t As ListViewItem = lvwCPOD.GetItemAt(e.X, e.Y)

        ' The tooltip is reset only when the cursor moves onto a different item or off all items.
        If t Is m_HoveredItem Then
            Return
        End If

        m_HoveredItem = t

        If (t Is Nothing) Then
            ToolTip1.SetToolTip(lvwCPOD, "")
        Else
            ToolTip1.SetToolTip(lvwCPOD, CStr(t.Tag))
        End If
    End Sub
End Class
