' Shows one entry of the main form's Ausgabe list in ZAPreview and lets the keyboard step through
' the list, with ItemStateCount holding the index of the entry shown. Load starts at index 1, or
' at index 0 when the list has only one entry. The arrow keys move the index while keeping it
' inside the list. Enter copies the shown text to the clipboard and closes the form, and Escape
' just closes it.
Imports System.Windows.Forms
Public Class ShortZA

    ''' <summary>
    ''' Index into Main.Ausgabe.Items of the entry shown in ZAPreview; Load resets it, so each
    ''' opening starts at the same place.
    ''' </summary>
    Dim ItemStateCount As Integer = 1

    Private Sub ShortZA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "Schnellzugriff - " & PrgName

        ItemStateCount = 1
        If Main.Ausgabe.Items.Count > 1 Then
            'Letzte ZA
            ZAPreview.Text = Main.Ausgabe.Items.Item(1).ToString
        Else

            'Wenn nur ein Eintrag dann erste ZA anz.
            ZAPreview.Text = Main.Ausgabe.Items.Item(0).ToString
        End If
        ZAPreview.Focus()
    End Sub

    Private Sub ZAPreview_KeyDown(sender As Object, e As KeyEventArgs) Handles ZAPreview.KeyDown
        If e.KeyCode = Keys.Enter Then
            My.Computer.Clipboard.SetText(ZAPreview.Text)
            Me.Close()
        End If

        If e.KeyCode = Keys.Right Then
            'Richtung unten
            ItemStateCount = ItemStateCount + 1
            ' Stepping past the end is undone: with 3 entries at index 2, Right gives 3, the test
            ' 3 > 3 fails, the index goes back to 2 and the text stays the same.
            If Main.Ausgabe.Items.Count > ItemStateCount Then
                ZAPreview.Text = Main.Ausgabe.Items.Item(ItemStateCount).ToString
            Else

                'Wenn Listenende erreicht dann Position zurücksetzen
                ItemStateCount = ItemStateCount - 1
            End If

        End If

        If e.KeyCode = Keys.Left Then
            'Richtung oben
            ItemStateCount = ItemStateCount - 1
            ' Same clamp at the top: Left at index 0 gives -1, which is put back to 0.
            If ItemStateCount >= 0 Then
                ZAPreview.Text = Main.Ausgabe.Items.Item(ItemStateCount).ToString
            Else

                'Wenn in Liste oben besdingung nicht erfüllt
                ItemStateCount = ItemStateCount + 1
            End If

        End If

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        e.SuppressKeyPress = False
        ' Marks every key as handled, so this handler decides what each key does in ZAPreview.
        e.Handled = True

    End Sub

    Private Sub ShortZA_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

        ' Fixed margins of 62 and 40 pixels leave room around the preview; a 400x300 form gives a
        ' preview of 360x238.
        Dim FormHeight As Integer = Me.Size.Height - 62

        Dim FormWidth As Integer = Me.Size.Width - 40

        ZAPreview.Size = New System.Drawing.Size(FormWidth, FormHeight)
    End Sub
End Class
