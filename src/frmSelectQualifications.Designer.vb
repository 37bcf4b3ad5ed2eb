Partial Class frmSelectQualifications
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

    Friend WithEvents cboMedics As System.Windows.Forms.CheckBox
    Friend WithEvents cboNASAR As System.Windows.Forms.CheckBox
    Friend WithEvents cboK9 As System.Windows.Forms.CheckBox
    Friend WithEvents cboWater As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboOther As System.Windows.Forms.CheckBox
    Friend WithEvents rdoSelectAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSelectNone As System.Windows.Forms.RadioButton
    Friend WithEvents cboICS As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboMedics = New System.Windows.Forms.CheckBox
        Me.cboNASAR = New System.Windows.Forms.CheckBox
        Me.cboK9 = New System.Windows.Forms.CheckBox
        Me.cboWater = New System.Windows.Forms.CheckBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAccept = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboOther = New System.Windows.Forms.CheckBox
        Me.rdoSelectAll = New System.Windows.Forms.RadioButton
        Me.rdoSelectNone = New System.Windows.Forms.RadioButton
        Me.cboICS = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboMedics
        '
        Me.cboMedics.Location = New System.Drawing.Point(16, 56)
        Me.cboMedics.Name = "cboMedics"
        Me.cboMedics.Size = New System.Drawing.Size(64, 24)
        Me.cboMedics.TabIndex = 2
        Me.cboMedics.Text = "Medics"
        '
        'cboNASAR
        '
        Me.cboNASAR.Location = New System.Drawing.Point(16, 88)
        Me.cboNASAR.Name = "cboNASAR"
        Me.cboNASAR.Size = New System.Drawing.Size(64, 24)
        Me.cboNASAR.TabIndex = 4
        Me.cboNASAR.Text = "NASAR"
        '
        'cboK9
        '
        Me.cboK9.Location = New System.Drawing.Point(112, 24)
        Me.cboK9.Name = "cboK9"
        Me.cboK9.Size = New System.Drawing.Size(96, 24)
        Me.cboK9.TabIndex = 1
        Me.cboK9.Text = "K9 (NASAR)"
        '
        'cboWater
        '
        Me.cboWater.Location = New System.Drawing.Point(112, 88)
        Me.cboWater.Name = "cboWater"
        Me.cboWater.Size = New System.Drawing.Size(64, 24)
        Me.cboWater.TabIndex = 5
        Me.cboWater.Text = "Water"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(215, 184)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(115, 184)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'btnAccept
        '
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAccept.Location = New System.Drawing.Point(15, 184)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.TabIndex = 3
        Me.btnAccept.Text = "&Accept"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboICS)
        Me.GroupBox1.Controls.Add(Me.cboOther)
        Me.GroupBox1.Controls.Add(Me.cboMedics)
        Me.GroupBox1.Controls.Add(Me.cboNASAR)
        Me.GroupBox1.Controls.Add(Me.cboK9)
        Me.GroupBox1.Controls.Add(Me.cboWater)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(44, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 120)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Select "
        '
        'cboOther
        '
        Me.cboOther.Location = New System.Drawing.Point(112, 56)
        Me.cboOther.Name = "cboOther"
        Me.cboOther.Size = New System.Drawing.Size(96, 24)
        Me.cboOther.TabIndex = 3
        Me.cboOther.Text = "Miscellaneous"
        '
        'rdoSelectAll
        '
        Me.rdoSelectAll.Location = New System.Drawing.Point(56, 16)
        Me.rdoSelectAll.Name = "rdoSelectAll"
        Me.rdoSelectAll.Size = New System.Drawing.Size(88, 24)
        Me.rdoSelectAll.TabIndex = 0
        Me.rdoSelectAll.Text = "Select All"
        '
        'rdoSelectNone
        '
        Me.rdoSelectNone.Checked = True
        Me.rdoSelectNone.Location = New System.Drawing.Point(168, 16)
        Me.rdoSelectNone.Name = "rdoSelectNone"
        Me.rdoSelectNone.Size = New System.Drawing.Size(88, 24)
        Me.rdoSelectNone.TabIndex = 1
        Me.rdoSelectNone.TabStop = True
        Me.rdoSelectNone.Text = "Select None"
        '
        'cboICS
        '
        Me.cboICS.Location = New System.Drawing.Point(16, 24)
        Me.cboICS.Name = "cboICS"
        Me.cboICS.Size = New System.Drawing.Size(64, 24)
        Me.cboICS.TabIndex = 0
        Me.cboICS.Text = "ICS"
        '
        'frmSelectQualifications
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(304, 222)
        Me.Controls.Add(Me.rdoSelectNone)
        Me.Controls.Add(Me.rdoSelectAll)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAccept)
        Me.Name = "frmSelectQualifications"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Select Qualifications/Certification "
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
