Public Class StartTests
    <Fact>
    Public Sub StartAppliesTheStoredConfig()
        Run(Sub()
                Reset()
                WriteConfig("Retention=5" & vbNewLine & "TopMost=0")
                Dim M = StartMain()
                Assert.Equal("5", M.MaxEntries.Text)
                Assert.False(M.ImmerImVordergrundHaltenToolStripMenuItem.Checked)
                Assert.False(M.TopMost)
                Assert.False(M.Visible)
            End Sub)
    End Sub
End Class
