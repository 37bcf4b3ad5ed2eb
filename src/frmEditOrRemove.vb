' A dialog for one team resource that lists the team's crew members, followed by the team itself.
' On Accept it removes the chosen member, disbands the whole team, or records the chosen resource
' for the caller to edit. FillComboBox fills the ID array in step with the combo items, so a
' selected index maps straight to an ID, which GetResourceNumber turns back into a resource
' number. After the form closes, the caller reads ResourceNumberToEdit.
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Public Class frmEditOrRemove
    Inherits System.Windows.Forms.Form
    Private _resourcenumber As Integer
    Private ID() As Integer
    ''' <summary>
    ''' Holds -1 until a choice is made; Cancel resets it so the caller sees no edit target.
    ''' </summary>
    Private ResourceToEdit As Integer = -1
    
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Sub New(ByVal resourcenumber As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me._resourcenumber = resourcenumber
    End Sub

    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnHelp.Enabled = HelpExists
        FillComboBox()
    End Sub
    Private Sub FillComboBox()
        ' ReDim takes an upper bound, so this gives Count+1 slots: members fill 0 to Count-1 and
        ' the team takes the last. With 3 members, ID(0..2) hold members and ID(3) holds the team.
        ReDim ID(myperson(_resourcenumber).CrewMembers.Count)
        Dim index As Integer
        Dim J As Integer
        For index = 0 To myperson(_resourcenumber).CrewMembers.Count - 1
            J = GetResourceNumber(CInt(myperson(_resourcenumber).CrewMembers.Item(index)))
            cboList.Items.Add(MakeName(J))
            ID(index) = myperson(J).ID
        Next
        cboList.Items.Add(myperson(_resourcenumber).Name)
        index = myperson(_resourcenumber).CrewMembers.Count
        ID(index) = myperson(_resourcenumber).ID

        ' Selecting index 0 keeps cboList.Text non-empty, unless the list is empty, so the
        ' empty-text check in Accept passes.
        cboList.SelectedIndex = 0
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Resetting here makes ResourceNumberToEdit return -1 even when the Edit option is
        ' checked.
        ResourceToEdit = -1
        Me.Close()

    End Sub

    Private Sub btnAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        Dim DeletingFromTeam As Boolean = False
        If cboList.Text = "" Then
            Exit Sub
        End If
        Dim Index As Integer
        Dim MemberNumber As Integer = cboList.SelectedIndex
        ResourceToEdit = GetResourceNumber(ID(MemberNumber))
        Dim TeamFullName As String = MakeName(_resourcenumber)
        ' The team entry is recognised by comparing display names, and a team cannot be removed
        ' from itself.
        If MakeName(ResourceToEdit) = TeamFullName Then
            DeletingFromTeam = True
        End If
        TeamFullName = RemoveParentheses(TeamFullName)
        If rdoRemove.Checked = True Then
            If DeletingFromTeam Then
                MsgBox("Cannot delete team from itself", 48, Title)
            Else
                If MsgBox("Confirm remove " & MakeName(ResourceToEdit) & " from the team '" & TeamFullName & "'?", 4) = MsgBoxResult.Yes Then
                    RemoveResourceFromTeam(_resourcenumber, ID(MemberNumber).ToString)
                    myperson(ResourceToEdit).TeamName = ""
                    AddToLog(ResourceToEdit, MakeName(_resourcenumber), " Removed from " & myperson(_resourcenumber).KindOfResource & " team ")
                End If
            End If
        End If
        If rdoRemoveAllFromTeam.Checked = True Then
            If MsgBox("Confirm disband the team '" & TeamFullName & "'?", 4) = MsgBoxResult.Yes Then
                ' The extra -1 stops before the last item, the team itself. ID is not rebuilt as
                ' members leave CrewMembers, so each index still names the same member.
                For Index = 0 To cboList.Items.Count - 1 - 1
                    MemberNumber = Index
                    ResourceToEdit = GetResourceNumber(ID(MemberNumber))
                    RemoveResourceFromTeam(_resourcenumber, ID(MemberNumber).ToString)
                    myperson(ResourceToEdit).TeamName = ""
                    AddToLog(ResourceToEdit, MakeName(_resourcenumber), " Removed from " & myperson(_resourcenumber).KindOfResource & " team ")
                Next
            End If
        End If
        Me.Close()

    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Globals.Form.CreateControl()
        System.Windows.Forms.Help.ShowHelp(Globals.Form, ApplicationFolder & HelpFileName, "editorremove.htm")
    End Sub
    Private Sub RemoveResourceFromTeam(ByVal resourcenumber As Integer, ByVal CrewIDtoRemove As String)
        Dim I, J As Integer
        myperson(resourcenumber).CrewMembers.Remove(CrewIDtoRemove)
        Dim name As String = myperson(resourcenumber).Name
        name = RemoveParentheses(name)

        ' The name is rebuilt with the new member count. A team shown with "(4)" becomes "(3)"
        ' after one removal.
        myperson(resourcenumber).Name = name & " (" & myperson(resourcenumber).CrewMembers.Count & ")"
        CopyPersonToLabel(resourcenumber, myperson(resourcenumber).Row, myperson(resourcenumber).Column)

        J = myperson(resourcenumber).Column
        I = GetResourceNumber(CInt(CrewIDtoRemove))
        ' The leader is cleared when the removed member's name matches the stored leader name.
        If myperson(resourcenumber).LeadersName = myperson(I).Name Then myperson(resourcenumber).LeadersName = ""
        InsertLabel(I, J)


    End Sub
    Public ReadOnly Property ResourceNumberToEdit() As Integer
        Get
            ' Only the Edit option exposes the chosen resource. Remove and disband return -1 here.
            If rdoEdit.Checked Then
                Return ResourceToEdit
            Else
                Return -1
            End If
        End Get
    End Property
End Class
