''' <summary>
''' Previews the image already placed in PictureBox1 and lets the user copy it to the clipboard,
''' save it to a file or close the form. Load chooses a display mode from the image size. The copy
''' button sets the shared PicSaveBack flag only while the clipboard write runs.
''' </summary>
Public Class BildBest

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The Finally block resets PicSaveBack to False even when SetImage throws, so the flag
        ' never stays raised after this handler.
        PicSaveBack = True
        Try
            My.Computer.Clipboard.SetImage(PictureBox1.Image)
        Finally
            PicSaveBack = False
        End Try
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub BildBest_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' PictureBox1.Image must already be set before the form loads, because its size is read here.
    ''' </summary>
    Private Sub BildBest_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' A limit of 610 by 540 pixels applies. For example, an 800x400 image is zoomed to fit,
        ' while a 600x500 image is shown at its actual size.
        If PictureBox1.Image.Width > 610 Or PictureBox1.Image.Height > 540 Then
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        Else
            PictureBox1.SizeMode = PictureBoxSizeMode.Normal
        End If
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Try
            ' Cancelling returns without closing the form. A failed save is reported in a message
            ' box, and the form stays open.
            If SaveFileDialog.ShowDialog() = DialogResult.Cancel Then Exit Sub
            PictureBox1.Image.Save(SaveFileDialog.FileName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub BildBest_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Text = "Zwischengespeicherte Bilder - Bestätigung - " & PrgName
    End Sub

End Class
