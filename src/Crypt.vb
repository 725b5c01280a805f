''' <summary>
''' Asks for a new password twice and accepts it only when both boxes match. Enter in either box or
''' the button runs SendPW, which hashes the text with ComputeHashofText into the shared CryptPW and
''' closes the form. Any other close counts as cancelling and turns off the main form's
''' always-save-encrypted option. On every close, main is put back on top if its stay-on-top option
''' is checked.
''' </summary>
Public Class Crypt
    ''' <summary>
    ''' Stays True unless SendPW accepted a matching pair, so closing by the window button counts as
    ''' cancelling.
    ''' </summary>
    Dim OnExitNoPW As Boolean = True
    Private Sub Crypt_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If main.ImmerImVordergrundHaltenToolStripMenuItem.Checked = True Then main.TopMost = True
        If OnExitNoPW = True Then
            main.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Checked = False
        End If
        ' Reset so a reused form never shows the previous entry nor keeps its match.
        pw1text.Text = Nothing
        pw2text.Text = Nothing
        ' Reset last, after the check above has read it, so the next showing starts as cancelled
        ' again.
        OnExitNoPW = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SendPW()
    End Sub
    Private Sub pw1text_KeyDown(sender As Object, e As KeyEventArgs) Handles pw1text.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendPW()
        End If
    End Sub
    Private Sub pw2text_KeyDown(sender As Object, e As KeyEventArgs) Handles pw2text.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendPW()
        End If
    End Sub
    Private Sub SendPW()
        ' Two empty boxes also match, so an empty text is hashed and accepted.
        If pw1text.Text = pw2text.Text Then
            CryptPW = ComputeHashofText(pw1text.Text, 4)
            OnExitNoPW = False
            Me.Close()
        Else
            MsgBox("Dein Passwort stimmt nicht überein!", vbOKOnly + vbExclamation + vbDefaultButton1)
        End If
    End Sub

    Private Sub Crypt_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Text = "Verschlüsselung - " & PrgName
    End Sub

End Class
