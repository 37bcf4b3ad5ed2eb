''' <summary>
''' Shows a dialog listing the channel names already used by resources, each with its receive
''' frequency, transmit frequency and tone, so the user can pick one. On load it takes channel names
''' from the database resource array if any database resources exist, and otherwise from the other
''' resource array. It removes duplicates through CreateList and fills the list view with values
''' from the first matching record. Accept or a double-click copies the selected row into private
''' fields, which callers read through the Return properties after the form closes. Cancel closes
''' without setting those fields, so they keep their empty-string defaults.
''' </summary>
Public Class frmUsedRF

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' These four fields hold the chosen row and stay empty unless a row was selected when Accept
    ''' or a double-click closed the form.
    ''' </summary>
    Dim strChannelName As String = ""
    Dim strReceive As String = ""
    Dim strTransmit As String = ""
    Dim strTone As String = ""
    Dim NumberInList As Integer = 0
    ''' <summary>
    ''' Filled from CreateList after duplicates are removed; each entry becomes one list row.
    ''' </summary>
    Dim UniqueMembers() As String

    Private Sub FrmUsedSkillsAndQuals_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillRFListView()
    End Sub

    Public ReadOnly Property ReturnChannelName() As String
        Get
            Return strChannelName
        End Get
    End Property

    Public ReadOnly Property ReturnReceive() As String
        Get
            Return strReceive
        End Get
    End Property
    Public ReadOnly Property ReturnTransmit() As String
        Get
            Return strTransmit
        End Get
    End Property
    Public ReadOnly Property ReturnTone() As String
        Get
            Return strTone
        End Get
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' CreateControl gives the shared form a window handle to act as the help window's
        ' parent.
        Globals.Form.CreateControl()
        Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "usedRF.htm")
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        SelectedItem()
    End Sub

    Private Sub FillRFListView()
        ' When both counts are zero the list stays empty and the form stays open, unlike the "No
        ' previous channel names" paths below.
        If NumberOfDatabaseResources = 0 And NumberOfResources = 0 Then
            Exit Sub
        End If
        Dim strChannelName() As String
        Dim i As Integer
        Dim item As ListViewItem
        ' The database array wins whenever its count is positive; the other array is read only
        ' when that count is zero. The matching loop below follows the same rule.
        If NumberOfDatabaseResources > 0 Then
            ReDim strChannelName(mypersonDatabase.Length - 1)
            For i = 0 To mypersonDatabase.Length - 1
                strChannelName(i) = mypersonDatabase(i).ChannelName
            Next
        Else
            ReDim strChannelName(myperson.Length - 1)
            For i = 0 To myperson.Length - 1
                strChannelName(i) = myperson(i).ChannelName
            Next
        End If
        If strChannelName.Length = 0 Then
            MsgBox("No previous channel names", MsgBoxStyle.Information, Title)
            ' Opacity is set to 0 before closing from within Load, so the form is not shown.
            Me.Opacity = 0
            Me.Close()
            Exit Sub
        End If
        ' RemoveRFDuplicates sets CreateList.NumberInList and CreateList.UniqueMembers, which are
        ' read next; a count of -1 is treated as nothing to list.
        CreateList.RemoveRFDuplicates(strChannelName)
        NumberInList = CreateList.NumberInList
        If NumberInList = -1 Then
            MsgBox("No previous channel names", MsgBoxStyle.Information, Title)
            Me.Opacity = 0
            Me.Close()
            Exit Sub
        End If
        ReDim UniqueMembers(NumberInList - 1)
        UniqueMembers = CreateList.UniqueMembers
        For i = 0 To UniqueMembers.Length - 1
            Dim j As Integer
            item = lvwAlreadyUsed.Items.Add(UniqueMembers(i))
            If NumberOfDatabaseResources > 0 Then
                For j = 0 To mypersonDatabase.Length - 1
                    ' Names are compared case-insensitively, so "Ops" matches "OPS". Only the
                    ' first matching record supplies the three subitems, because of Exit For. Null
                    ' names are skipped before ToLower is called.
                    If Not UniqueMembers(i) Is Nothing AndAlso Not mypersonDatabase(j).ChannelName Is Nothing AndAlso UniqueMembers(i).ToLower = mypersonDatabase(j).ChannelName.ToLower Then
                        item.SubItems.Add(mypersonDatabase(j).RadioFrequencyReceive)
                        item.SubItems.Add(mypersonDatabase(j).RadioFrequencyTransmit)
                        item.SubItems.Add(mypersonDatabase(j).Tone)
                        Exit For
                    End If
                Next
            Else
                For j = 0 To myperson.Length - 1
                    If Not UniqueMembers(i) Is Nothing AndAlso Not myperson(j).ChannelName Is Nothing AndAlso UniqueMembers(i).ToLower = myperson(j).ChannelName.ToLower Then
                        item.SubItems.Add(myperson(j).RadioFrequencyReceive)
                        item.SubItems.Add(myperson(j).RadioFrequencyTransmit)
                        item.SubItems.Add(myperson(j).Tone)
                        Exit For
                    End If
                Next
            End If
        Next i
    End Sub

    Private Sub SelectedItem()
        'get name selected from list
        If lvwAlreadyUsed.SelectedItems.Count > 0 Then
            ' SubItems(0) is the item's own text, so indexes 1 to 3 are receive, transmit and
            ' tone, in the order FillRFListView added them.
            strChannelName = lvwAlreadyUsed.SelectedItems(0).Text
            strReceive = lvwAlreadyUsed.SelectedItems(0).SubItems(1).Text
            strTransmit = lvwAlreadyUsed.SelectedItems(0).SubItems(2).Text
            strTone = lvwAlreadyUsed.SelectedItems(0).SubItems(3).Text
        End If
        ' The form closes even when nothing is selected, leaving the fields unchanged.
        Me.Close()
    End Sub

    ''' <summary>
    ''' A double-click does the same as Accept.
    ''' </summary>
    Private Sub lvwAlreadyUsed_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAlreadyUsed.DoubleClick
        SelectedItem()
    End Sub
End Class
