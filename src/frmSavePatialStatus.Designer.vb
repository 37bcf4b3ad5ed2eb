Partial Public Class frmSavePatialStatus
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboResource As System.Windows.Forms.CheckBox
    Friend WithEvents cboCheckedIn As System.Windows.Forms.CheckBox
    Friend WithEvents cboCheckedOut As System.Windows.Forms.CheckBox
    Friend WithEvents cboAssigned As System.Windows.Forms.CheckBox
    Friend WithEvents cboAvailable As System.Windows.Forms.CheckBox
    Friend WithEvents cboOutOfService As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboResource = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboOutOfService = New System.Windows.Forms.CheckBox()
        Me.cboAvailable = New System.Windows.Forms.CheckBox()
        Me.cboAssigned = New System.Windows.Forms.CheckBox()
        Me.cboCheckedOut = New System.Windows.Forms.CheckBox()
        Me.cboCheckedIn = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAccept = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboResource
        '
        Me.cboResource.Checked = True
        Me.cboResource.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cboResource.Enabled = False
        Me.cboResource.Location = New System.Drawing.Point(25, 24)
        Me.cboResource.Name = "cboResource"
        Me.cboResource.Size = New System.Drawing.Size(72, 24)
        Me.cboResource.TabIndex = 0
        Me.cboResource.Text = "Resource"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboOutOfService)
        Me.GroupBox1.Controls.Add(Me.cboAvailable)
        Me.GroupBox1.Controls.Add(Me.cboAssigned)
        Me.GroupBox1.Controls.Add(Me.cboCheckedOut)
        Me.GroupBox1.Controls.Add(Me.cboCheckedIn)
        Me.GroupBox1.Controls.Add(Me.cboResource)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(640, 56)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Check To Save"
        '
        'cboOutOfService
        '
        Me.cboOutOfService.Checked = True
        Me.cboOutOfService.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cboOutOfService.Location = New System.Drawing.Point(393, 24)
        Me.cboOutOfService.Name = "cboOutOfService"
        Me.cboOutOfService.Size = New System.Drawing.Size(112, 24)
        Me.cboOutOfService.TabIndex = 5
        Me.cboOutOfService.Text = "Out Of Service"
        '
        'cboAvailable
        '
        Me.cboAvailable.Checked = True
        Me.cboAvailable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cboAvailable.Location = New System.Drawing.Point(299, 24)
        Me.cboAvailable.Name = "cboAvailable"
        Me.cboAvailable.Size = New System.Drawing.Size(80, 24)
        Me.cboAvailable.TabIndex = 4
        Me.cboAvailable.Text = "Available"
        '
        'cboAssigned
        '
        Me.cboAssigned.Checked = True
        Me.cboAssigned.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cboAssigned.Location = New System.Drawing.Point(205, 24)
        Me.cboAssigned.Name = "cboAssigned"
        Me.cboAssigned.Size = New System.Drawing.Size(80, 24)
        Me.cboAssigned.TabIndex = 3
        Me.cboAssigned.Text = "Assigned"
        '
        'cboCheckedOut
        '
        Me.cboCheckedOut.Location = New System.Drawing.Point(519, 24)
        Me.cboCheckedOut.Name = "cboCheckedOut"
        Me.cboCheckedOut.Size = New System.Drawing.Size(96, 24)
        Me.cboCheckedOut.TabIndex = 2
        Me.cboCheckedOut.Text = "Checked Out"
        '
        'cboCheckedIn
        '
        Me.cboCheckedIn.Location = New System.Drawing.Point(111, 24)
        Me.cboCheckedIn.Name = "cboCheckedIn"
        Me.cboCheckedIn.Size = New System.Drawing.Size(80, 24)
        Me.cboCheckedIn.TabIndex = 1
        Me.cboCheckedIn.Text = "Checked In"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(471, 80)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(291, 80)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "&Cancel"
        '
        'btnAccept
        '
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAccept.Location = New System.Drawing.Point(111, 80)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.TabIndex = 4
        Me.btnAccept.Text = "&Accept"
        '
        'frmSavePatialStatus
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 118)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmSavePatialStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Save Partial Status "
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
