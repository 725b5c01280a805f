''' <summary>
''' Asks once for a password, with no second box to confirm it. Load takes main off the top so this
''' dialog can sit above it. Enter or the button hashes the text into the shared CryptPW and closes.
''' Closing puts main back on top if its option is checked and clears the box.
''' </summary>
Public Class EnCryptPW
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SendPW()
    End Sub


    Private Sub EnCryptPW_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If main.ImmerImVordergrundHaltenToolStripMenuItem.Checked = True Then main.TopMost = True
        pw.Text = Nothing
    End Sub

    Private Sub pw_KeyDown(sender As Object, e As KeyEventArgs) Handles pw.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendPW()
        End If
    End Sub


    Private Sub SendPW()
        ' Whatever the box holds, even an empty text, replaces CryptPW.
        CryptPW = ComputeHashofText(pw.Text, 4)
        Me.Close() 'Form schließen und zurück zum Main
    End Sub

    Private Sub EnCryptPW_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        main.TopMost = False 'Main vorerst in den Hintergrund schieben
    End Sub

    Private Sub EnCryptPW_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Text = "Passwort - " & PrgName
    End Sub
End Class
