Public Class Info
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://www.melbetro.de")
    End Sub

    Private Sub Info_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If main.ImmerImVordergrundHaltenToolStripMenuItem.Checked = True Then main.TopMost = True
    End Sub

    Private Sub Info_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Text = PrgName & " - Info"
        ' Set in Shown so the texts follow PrgName and AppVersInfo at run time.
        ProgName.Text = PrgName & " " & AppVersInfo
        lblCbr.Text = My.Application.Info.Copyright
    End Sub

    Private Sub Spende_Click(sender As Object, e As EventArgs) Handles Spende.Click
        Process.Start("https://www.paypal.com/cgi-bin/webscr/?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

End Class
