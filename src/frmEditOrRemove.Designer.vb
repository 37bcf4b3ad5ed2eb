Partial Class frmEditOrRemove
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents cboList As System.Windows.Forms.ComboBox
    Friend WithEvents rdoEdit As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRemove As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRemoveAllFromTeam As System.Windows.Forms.RadioButton
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAccept = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.cboList = New System.Windows.Forms.ComboBox
        Me.rdoEdit = New System.Windows.Forms.RadioButton
        Me.rdoRemove = New System.Windows.Forms.RadioButton
        Me.rdoRemoveAllFromTeam = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(26, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Team/Member"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAccept
        '
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAccept.Location = New System.Drawing.Point(39, 96)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.TabIndex = 1
        Me.btnAccept.Text = "&Accept"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(139, 96)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(239, 96)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "&Help"
        '
        'cboList
        '
        Me.cboList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboList.Location = New System.Drawing.Point(114, 24)
        Me.cboList.Name = "cboList"
        Me.cboList.Size = New System.Drawing.Size(212, 21)
        Me.cboList.TabIndex = 0
        '
        'rdoEdit
        '
        Me.rdoEdit.Checked = True
        Me.rdoEdit.Location = New System.Drawing.Point(24, 64)
        Me.rdoEdit.Name = "rdoEdit"
        Me.rdoEdit.Size = New System.Drawing.Size(48, 24)
        Me.rdoEdit.TabIndex = 4
        Me.rdoEdit.TabStop = True
        Me.rdoEdit.Text = "Edit"
        '
        'rdoRemove
        '
        Me.rdoRemove.Location = New System.Drawing.Point(82, 64)
        Me.rdoRemove.Name = "rdoRemove"
        Me.rdoRemove.Size = New System.Drawing.Size(128, 24)
        Me.rdoRemove.TabIndex = 5
        Me.rdoRemove.Text = "Remove From Team"
        '
        'rdoRemoveAllFromTeam
        '
        Me.rdoRemoveAllFromTeam.Location = New System.Drawing.Point(220, 64)
        Me.rdoRemoveAllFromTeam.Name = "rdoRemoveAllFromTeam"
        Me.rdoRemoveAllFromTeam.Size = New System.Drawing.Size(108, 24)
        Me.rdoRemoveAllFromTeam.TabIndex = 6
        Me.rdoRemoveAllFromTeam.Text = "Disband Team"
        '
        'frmEditOrRemove
        '
        Me.AcceptButton = Me.btnAccept
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(352, 134)
        Me.Controls.Add(Me.rdoRemoveAllFromTeam)
        Me.Controls.Add(Me.rdoRemove)
        Me.Controls.Add(Me.rdoEdit)
        Me.Controls.Add(Me.cboList)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmEditOrRemove"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Edit Or Remove Team Member "
        Me.ResumeLayout(False)

    End Sub

End Class
