''' <summary>
''' Shows the text held in Auswahl in BAusgabe and copies whatever the field holds to the clipboard
''' when Button1 is clicked, then closes the form. If SkipConfirm is True, the Shown handler copies
''' Auswahl at once and closes the form without waiting for input. Escape or Button2 closes the form
''' without copying.
''' </summary>
Public Class Bestätigung

    Private Sub Bestätigung_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub Copy2Clip(ByVal txtAuswahl As String)
        My.Computer.Clipboard.SetText(txtAuswahl)
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' VB treats Nothing as an empty string when it compares strings, so an empty field is
        ' rejected here as well.
        If BAusgabe.Text = Nothing Then
            MsgBox("Feld darf nicht leer sein!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Copy2Clip(BAusgabe.Text)
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Bestätigung_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Text = "Bestätigung - " & PrgName
        If SkipConfirm = True Then
            Copy2Clip(Auswahl)
            Exit Sub
        End If

        BAusgabe.Text = Auswahl

    End Sub
End Class
