''' <summary>
''' Searches the main form's Ausgabe list for entries that contain the text in SuchBegriff, ignoring
''' case by lower-casing both sides, and lists the matches in SuchErg after clearing earlier
''' results. The search runs from the button or on Enter in the search box. Double-clicking a result
''' stores it in the shared Auswahl variable and shows the Bestätigung form. Closing sets
''' Main.TopMost again when the always-on-top menu item is checked.
''' </summary>
Public Class Suche
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SearchInText()
    End Sub

    Private Sub SuchBegriff_KeyDown(sender As Object, e As KeyEventArgs) Handles SuchBegriff.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchInText()
        End If

    End Sub

    Private Sub SearchInText()
        Dim x As Double
        Dim temp As String = Nothing
        SuchErg.Items.Clear()

        For x = 0 To Main.Ausgabe.Items.Count - 1

            temp = CStr(Main.Ausgabe.Items.Item(CInt(x)))
            If LCase(temp).Contains(LCase(SuchBegriff.Text)) Then
                SuchErg.Items.Add(temp)
            End If
        Next
    End Sub

    Private Sub Suche_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Main.ImmerImVordergrundHaltenToolStripMenuItem.Checked = True Then
            Main.TopMost = True
        End If
    End Sub

    Private Sub SuchErg_DoubleClick(sender As Object, e As EventArgs) Handles SuchErg.DoubleClick
        If SuchErg.SelectedItem <> Nothing Then


            'ZA kopieren
            Auswahl = SuchErg.SelectedItem
            Bestätigung.Show()
        End If
    End Sub

    Private Sub Suche_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Text = "Textliste durchsuchen - " & PrgName
    End Sub
End Class
