Public Class frmAbout

    Private Sub frmAbout_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter (13) or Escape closes the dialog.
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(13)) Or (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape)) Then Me.Close()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ascii As Integer = 169
        ' A failure while loading the icon only shows a message. The labels below are still
        ' filled.
        Try
            Me.Text = " About " & Title
            picIcon.Image = Me.Icon.ToBitmap()
        Catch ex As Exception
            MsgBox(ex.Message, 16, Me.Text)
        End Try

        lblTitle.Text = Title

        Dim mychar As Char = Convert.ToChar(ascii)
        ' The doubled vbCrLf leaves one blank line before the version line.
        lblCopyright.Text = "Copyright " & mychar.ToString & " 2009, 2010, 2013, 2014" & vbCrLf & _
                                "Sam Porter" & vbCrLf & vbCrLf & _
                                "Version " & Globals.Version & vbCrLf & VersionDate

    End Sub

    Private Sub lblCopyright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCopyright.Click

    End Sub

End Class
