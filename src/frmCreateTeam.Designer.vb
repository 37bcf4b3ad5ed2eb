Partial Class frmCreateTeam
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
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtTeamName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSkillsEquipment As System.Windows.Forms.TextBox
    Friend WithEvents cboList As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRadioFrequencyReceive As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents txtRadioFrequencyTransmit As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTone As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtChannelName As _2gs_ExtendedTextbox.ExtendedTextbox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents btnRF As System.Windows.Forms.Button
    Friend WithEvents btnSkills As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnAccept = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtTeamName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSkillsEquipment = New System.Windows.Forms.TextBox
        Me.cboList = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnRF = New System.Windows.Forms.Button
        Me.txtChannelName = New _2gs_ExtendedTextbox.ExtendedTextbox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTone = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtRadioFrequencyTransmit = New _2gs_ExtendedTextbox.ExtendedTextbox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtRadioFrequencyReceive = New _2gs_ExtendedTextbox.ExtendedTextbox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.btnSkills = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAccept
        '
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAccept.Location = New System.Drawing.Point(99, 216)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.TabIndex = 6
        Me.btnAccept.Text = "&Accept"
        '
        'btnHelp
        '
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHelp.Location = New System.Drawing.Point(531, 216)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TabIndex = 8
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(315, 216)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        '
        'txtTeamName
        '
        Me.txtTeamName.Location = New System.Drawing.Point(140, 24)
        Me.txtTeamName.MaxLength = 15
        Me.txtTeamName.Name = "txtTeamName"
        Me.txtTeamName.TabIndex = 0
        Me.txtTeamName.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(44, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Team Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(260, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Agency"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 23)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Skills/Equipment"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSkillsEquipment
        '
        Me.txtSkillsEquipment.Location = New System.Drawing.Point(120, 64)
        Me.txtSkillsEquipment.Name = "txtSkillsEquipment"
        Me.txtSkillsEquipment.Size = New System.Drawing.Size(248, 20)
        Me.txtSkillsEquipment.TabIndex = 2
        Me.txtSkillsEquipment.Text = ""
        '
        'cboList
        '
        Me.cboList.Location = New System.Drawing.Point(324, 24)
        Me.cboList.Name = "cboList"
        Me.cboList.Size = New System.Drawing.Size(121, 21)
        Me.cboList.Sorted = True
        Me.cboList.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnRF)
        Me.GroupBox1.Controls.Add(Me.txtChannelName)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtTone)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtRadioFrequencyTransmit)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtRadioFrequencyReceive)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(20, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(660, 96)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Radio Frequency "
        '
        'btnRF
        '
        Me.btnRF.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRF.Location = New System.Drawing.Point(528, 64)
        Me.btnRF.Name = "btnRF"
        Me.btnRF.Size = New System.Drawing.Size(88, 23)
        Me.btnRF.TabIndex = 4
        Me.btnRF.Text = "Previously U&sed"
        '
        'txtChannelName
        '
        Me.txtChannelName._DecimalPoint = False
        Me.txtChannelName._HighlightText = False
        Me.txtChannelName._KeyStrokes = _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption.None
        Me.txtChannelName._MinusSign = False
        Me.txtChannelName._ThousandsSeparator = False
        Me.txtChannelName._TrimSpaces = True
        Me.txtChannelName.Location = New System.Drawing.Point(523, 24)
        Me.txtChannelName.Name = "txtChannelName"
        Me.txtChannelName.TabIndex = 2
        Me.txtChannelName.Text = ""
        Me.txtChannelName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(427, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 23)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Channel Name"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTone
        '
        Me.txtTone.Location = New System.Drawing.Point(320, 64)
        Me.txtTone.Name = "txtTone"
        Me.txtTone.TabIndex = 3
        Me.txtTone.Text = ""
        Me.txtTone.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(296, 23)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "CTCSS/PL/ChannelGuard or Digital Squelch Code (Tone)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRadioFrequencyTransmit
        '
        Me.txtRadioFrequencyTransmit._DecimalPoint = False
        Me.txtRadioFrequencyTransmit._HighlightText = False
        Me.txtRadioFrequencyTransmit._KeyStrokes = _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption.None
        Me.txtRadioFrequencyTransmit._MinusSign = False
        Me.txtRadioFrequencyTransmit._ThousandsSeparator = False
        Me.txtRadioFrequencyTransmit._TrimSpaces = True
        Me.txtRadioFrequencyTransmit.Location = New System.Drawing.Point(291, 25)
        Me.txtRadioFrequencyTransmit.Name = "txtRadioFrequencyTransmit"
        Me.txtRadioFrequencyTransmit.TabIndex = 1
        Me.txtRadioFrequencyTransmit.Text = ""
        Me.txtRadioFrequencyTransmit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(235, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 23)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Transmit"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRadioFrequencyReceive
        '
        Me.txtRadioFrequencyReceive._DecimalPoint = False
        Me.txtRadioFrequencyReceive._HighlightText = False
        Me.txtRadioFrequencyReceive._KeyStrokes = _2gs_ExtendedTextbox.ExtendedTextbox.KeystrokeOption.None
        Me.txtRadioFrequencyReceive._MinusSign = False
        Me.txtRadioFrequencyReceive._ThousandsSeparator = False
        Me.txtRadioFrequencyReceive._TrimSpaces = True
        Me.txtRadioFrequencyReceive.Location = New System.Drawing.Point(93, 25)
        Me.txtRadioFrequencyReceive.Name = "txtRadioFrequencyReceive"
        Me.txtRadioFrequencyReceive.TabIndex = 0
        Me.txtRadioFrequencyReceive.Text = ""
        Me.txtRadioFrequencyReceive.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(37, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 23)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Receive"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtComments)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(472, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(216, 88)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Comments/Assignment "
        '
        'txtComments
        '
        Me.txtComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComments.Location = New System.Drawing.Point(3, 16)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(210, 69)
        Me.txtComments.TabIndex = 0
        Me.txtComments.Text = ""
        '
        'btnSkills
        '
        Me.btnSkills.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSkills.Location = New System.Drawing.Point(376, 64)
        Me.btnSkills.Name = "btnSkills"
        Me.btnSkills.Size = New System.Drawing.Size(88, 23)
        Me.btnSkills.TabIndex = 3
        Me.btnSkills.Text = "&Previously Used"
        '
        'frmCreateTeam
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(704, 254)
        Me.Controls.Add(Me.btnSkills)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cboList)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSkillsEquipment)
        Me.Controls.Add(Me.txtTeamName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnAccept)
        Me.Name = "frmCreateTeam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Create Team "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
