''' <summary>
''' Checks the quick-access window opened from the main form's menu: it stays hidden on an empty
''' list, opens on the second entry otherwise, and Enter copies the shown entry and hides it.
''' </summary>
Public Class ShortZATests
    <Fact>
    Public Sub QuickAccessStepsAndCopies()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                Dim S = ZAManager.My.MyProject.Forms.ShortZA
                M.Ausgabe.Items.Clear()
                M.SchnellzugriffToolStripMenuItem.PerformClick()
                Assert.False(S.Visible)

                M.Ausgabe.Items.AddRange({"eins", "zwei", "drei"})
                M.SchnellzugriffToolStripMenuItem.PerformClick()
                Assert.True(S.Visible)
                Assert.Equal("zwei", S.ZAPreview.Text)
                ' Right steps from zwei to drei, so Enter must copy drei.
                CallPrivate(S, "ZAPreview_KeyDown", S.ZAPreview, New KeyEventArgs(Keys.Right))
                CallPrivate(S, "ZAPreview_KeyDown", S.ZAPreview, New KeyEventArgs(Keys.Enter))
                Assert.Equal("drei", ClipboardText())
                Assert.False(S.Visible)
            End Sub)
    End Sub
End Class
