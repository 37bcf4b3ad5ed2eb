Partial Class frmUsedRF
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
    Friend WithEvents lvwAlreadyUsed As ExtListView.ExtListView
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents ChannelName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Receive As System.Windows.Forms.ColumnHeader
    Friend WithEvents Transmit As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tone As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lvwAlreadyUsed = New ExtListView.ExtListView
        Me.ChannelName = New System.Windows.Forms.ColumnHeader
        Me.Receive = New System.Windows.Forms.ColumnHeader
        Me.Transmit = New System.Windows.Forms.ColumnHeader
        Me.Tone = New System.Windows.Forms.ColumnHeader
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAccept = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvwAlreadyUsed
        '
        Me.lvwAlreadyUsed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwAlreadyUsed.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ChannelName, Me.Receive, Me.Transmit, Me.Tone})
        Me.lvwAlreadyUsed.FullRowSelect = True
        Me.lvwAlreadyUsed.GridLines = True
        Me.lvwAlreadyUsed.Location = New System.Drawing.Point(16, 16)
        Me.lvwAlreadyUsed.MultiSelect = False
        Me.lvwAlreadyUsed.Name = "lvwAlreadyUsed"
        Me.lvwAlreadyUsed.Size = New System.Drawing.Size(368, 184)
        Me.lvwAlreadyUsed.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwAlreadyUsed.TabIndex = 0
        Me.lvwAlreadyUsed.View = System.Windows.Forms.View.Details
        '
        'ChannelName
        '
        Me.ChannelName.Text = "Channel Name"
        Me.ChannelName.Width = 161
        '
        'Receive
        '
        Me.Receive.Text = "Receive"
        '
        'Transmit
        '
        Me.Transmit.Text = "Transmit"
        '
        'Tone
        '
        Me.Tone.Text = "Tone"
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHelp.Location = New System.Drawing.Point(280, 216)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(81, 23)
        Me.btnHelp.TabIndex = 7
        Me.btnHelp.Text = "&Help"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Location = New System.Drawing.Point(160, 216)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(81, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        '
        'btnAccept
        '
        Me.btnAccept.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAccept.Location = New System.Drawing.Point(40, 216)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(81, 23)
        Me.btnAccept.TabIndex = 5
        Me.btnAccept.Text = "&Accept"
        '
        'frmUsedRF
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 254)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.lvwAlreadyUsed)
        Me.Name = "frmUsedRF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Used RF "
        Me.ResumeLayout(False)

    End Sub

End Class
