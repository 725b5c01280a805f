Public Class CryptTests
    <Fact>
    Public Sub EncryptedListRoundTrip()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                Answer(Sub(Box)
                           Answer(Sub(Dialog)
                                      Dim C = DirectCast(Dialog, ZAManager.Crypt)
                                      C.pw1text.Text = "geheim" : C.pw2text.Text = "geheim"
                                      C.Button1.PerformClick()
                                  End Sub)
                           Box.DialogResult = DialogResult.Yes
                       End Sub)
                M.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.PerformClick()
                Assert.Equal(ComputeHashofText("geheim", 4), CryptPW)

                Dim Entries = {"erste", "zwei" & vbCrLf & "Zeilen", "dritte"}
                M.Ausgabe.Items.Clear()
                M.Ausgabe.Items.AddRange(Entries)
                Dim FileName = Path.Combine(AppDataPath, "liste.zamtxt")
                CallPrivate(M, "SaveTextList", FileName, False)
                Dim Lines = File.ReadAllLines(FileName & "-enc")
                Assert.Equal(3, Lines.Length)
                Assert.DoesNotContain(Lines, Function(L) L.Contains("erste") Or L.Contains("Zeilen"))

                M.Ausgabe.Items.Clear()
                CallPrivate(M, "LoadTextList", FileName, False)
                Assert.Equal(Entries, M.Ausgabe.Items.Cast(Of String)().ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub HashesAndDecryptionRules()
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", ComputeHashofText("abc", 0))
        Assert.Equal("ba7816bf8f01cfea414140de5dae2223b00361a396177a9cb410ff61f20015ad", ComputeHashofText("abc", 2))
        Assert.Equal("cb00753f45a35e8bb5a03d699ac65007272c32ab0eded1631a8b605a43ff5bed8086072ba1e7cc2358baeca134c825a7", ComputeHashofText("abc", 3))
        Assert.Equal("ddaf35a193617abacc417349ae20413112e6fa4e89a97ea20a9eeee64b55d39a2192992a274fc1a836ba3c23a3feebbd454d4423643ce80e2a9ac94fa54ca49f", ComputeHashofText("abc", 4))
        Dim FileName = Path.GetTempFileName()
        File.WriteAllText(FileName, "abc")
        Assert.Equal(ComputeHashofText("abc", 3), ComputeHashofFile(FileName, 3))
        File.Delete(FileName)

        Dim Line = EncrypString("schluessel", "Text")
        Assert.Equal("Text", DecrypString("schluessel", Line))
        ' Padding alone would let some wrong keys through: none may.
        For I As Integer = 0 To 599
            Assert.Equal("-1", DecrypString("falsch" & I, Line))
        Next
        Assert.Equal("-1", DecrypString("schluessel", "x" & Line.Substring(1)))
        Assert.Equal("-1", DecrypString("schluessel", Line.Substring(4)))
    End Sub
End Class
