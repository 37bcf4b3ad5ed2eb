<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents rtxtLog As System.Windows.Forms.RichTextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuSearch = New System.Windows.Forms.MenuItem
        Me.mnuHighlightFind = New System.Windows.Forms.MenuItem
        Me.mnuClearHighlight = New System.Windows.Forms.MenuItem
        Me.mnuClose = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.rtxtLog = New System.Windows.Forms.RichTextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSearch, Me.mnuPrint, Me.mnuSave, Me.mnuHelp})
        '
        'mnuSearch
        '
        Me.mnuSearch.Index = 0
        Me.mnuSearch.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHighlightFind, Me.mnuClearHighlight, Me.mnuClose})
        Me.mnuSearch.Text = "&Find"
        '
        'mnuHighlightFind
        '
        Me.mnuHighlightFind.Index = 0
        Me.mnuHighlightFind.Text = "&Highlight Find"
        '
        'mnuClearHighlight
        '
        Me.mnuClearHighlight.Index = 1
        Me.mnuClearHighlight.Text = "Clear Highligh&t"
        '
        'mnuClose
        '
        Me.mnuClose.Index = 2
        Me.mnuClose.Text = "&Close"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 1
        Me.mnuPrint.Text = "&Print"
        '
        'mnuSave
        '
        Me.mnuSave.Index = 2
        Me.mnuSave.Text = "&Save"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 3
        Me.mnuHelp.Text = "&Help"
        '
        'rtxtLog
        '
        Me.rtxtLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtxtLog.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtLog.Location = New System.Drawing.Point(0, 0)
        Me.rtxtLog.Name = "rtxtLog"
        Me.rtxtLog.ReadOnly = True
        Me.rtxtLog.Size = New System.Drawing.Size(792, 504)
        Me.rtxtLog.TabIndex = 1
        Me.rtxtLog.Text = ""
        '
        'frmLog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 504)
        Me.Controls.Add(Me.rtxtLog)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Log "
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHighlightFind As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClearHighlight As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem


End Class
