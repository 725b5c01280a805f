''' <summary>
''' Drives the real forms on the shared UI thread from Programm, so each test starts with Reset and
''' StartMain and queues its answers to modal windows before the click that opens them. Nested
''' Answer calls follow the order in which windows appear: the handler for a message box first
''' queues the answer for the dialog that comes next, then closes the box. The tests check three
''' things: the password is kept only as its SHA512 hex, encrypted lists are saved under the list
''' name with "-enc" and read back, and wrong keys or damaged lines give "-1". A password is entered
''' in Crypt for a new setting and in EnCryptPW when it is asked for again.
''' </summary>
Public Class CryptTests
    <Fact>
    Public Sub EncryptedListRoundTrip()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                ' The menu click first opens a message box answered Yes and then the Crypt dialog;
                ' the inner Answer is queued before Yes is set, so it is waiting when Crypt opens.
                Answer(Sub(Box)
                           Answer(Sub(Dialog)
                                      Dim C = DirectCast(Dialog, ZAManager.Crypt)
                                      C.pw1text.Text = "geheim" : C.pw2text.Text = "geheim"
                                      C.Button1.PerformClick()
                                  End Sub)
                           Box.DialogResult = DialogResult.Yes
                       End Sub)
                M.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.PerformClick()
                ' The program keeps only the SHA512 hex of the password, never the password
                ' itself.
                Assert.Equal(ComputeHashofText("geheim", 4), CryptPW)

                ' The middle entry holds a line break, yet the saved file must still have exactly
                ' three lines, one per entry.
                Dim Entries = {"erste", "zwei" & vbCrLf & "Zeilen", "dritte"}
                M.Ausgabe.Items.Clear()
                M.Ausgabe.Items.AddRange(Entries)
                Dim FileName = Path.Combine(AppDataPath, "liste.zamtxt")
                CallPrivate(M, "SaveTextList", FileName, False)
                ' With a password set, the list is written to the given name plus "-enc", not to
                ' the plain name.
                Dim Lines = File.ReadAllLines(FileName & "-enc")
                Assert.Equal(3, Lines.Length)
                Assert.DoesNotContain(Lines, Function(L) L.Contains("erste") Or L.Contains("Zeilen"))

                M.Ausgabe.Items.Clear()
                CallPrivate(M, "LoadTextList", FileName, False)
                ' Loading by the plain name finds and decrypts the "-enc" file, and the entry with
                ' the line break comes back whole.
                Assert.Equal(Entries, Items(M))

                ' Turned off and on again, Crypt closed without an entry turns it off.
                M.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.PerformClick()
                Answer(Sub(Box)
                           ' Closing Crypt without entering anything must leave encryption off and
                           ' clear the stored hash.
                           Answer(Sub(Dialog) Dialog.Close())
                           Box.DialogResult = DialogResult.Yes
                       End Sub)
                M.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.PerformClick()
                Assert.False(M.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Checked)
                Assert.Null(CryptPW)

                ' Saved later without a password, the list replaces the encrypted one.
                M.Ausgabe.Items.RemoveAt(0)
                CallPrivate(M, "SaveTextList", FileName, False)
                ' A save without a password removes the "-enc" file, so the stale encrypted list
                ' cannot be loaded in place of the new one.
                Assert.False(File.Exists(FileName & "-enc"))
                M.Ausgabe.Items.Clear()
                CallPrivate(M, "LoadTextList", FileName, False)
                Assert.Equal(Entries.Skip(1), Items(M))
            End Sub)
    End Sub

    Private Sub AnswerPassword(Password As String)
        Answer(Sub(Dialog)
                   DirectCast(Dialog, ZAManager.EnCryptPW).pw.Text = Password
                   DirectCast(Dialog, ZAManager.EnCryptPW).Button1.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub PasswordIsAskedAgainAndChecked()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                ' Two different entries are refused; closing the dialog then turns encryption off.
                M.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Checked = True
                Dim C = ZAManager.My.MyProject.Forms.Crypt
                C.Show()
                C.pw1text.Text = "eins" : C.pw2text.Text = "zwei"
                ' Answers the message box that refuses two different passwords.
                AnswerWith(DialogResult.OK)
                C.Button1.PerformClick()
                Assert.Null(CryptPW)
                C.Close()
                Assert.False(M.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Checked)

                ' A list saved with one password: a wrong one brings "Fortfahren?", then the right one loads it.
                CryptPW = ComputeHashofText("geheim", 4)
                M.Ausgabe.Items.AddRange({"vertraulich"})
                Dim FileName = Path.Combine(AppDataPath, "liste.zamtxt-enc")
                CallPrivate(M, "SaveTextList", FileName, True)
                M.Ausgabe.Items.Clear()
                CryptPW = Nothing
                ' Both answers are queued in order: the first fills the password dialog with the
                ' wrong password, and the second answers the retry box by queueing the right
                ' password before continuing with Yes.
                AnswerPassword("falsch")
                Answer(Sub(Retry)
                           AnswerPassword("geheim")
                           Retry.DialogResult = DialogResult.Yes
                       End Sub)
                CallPrivate(M, "LoadTextList", FileName, True)
                Assert.Equal({"vertraulich"}, Items(M))

                ' The hash stored at exit (TK) asks for the password at the next start.
                CryptPW = ComputeHashofText("geheim", 4)
                AnswerWith(DialogResult.Yes)
                M.BeendenToolStripMenuItem.PerformClick()
                ' At exit, config.zam stores TK as the SHA384 hex of the stored SHA512 hash, not
                ' of the password.
                Assert.Contains("TK=" & ComputeHashofText(CryptPW, 3), File.ReadAllLines(Path.Combine(AppDataPath, "config.zam")))
                ' Queued before the start because Main asks for the password while it loads.
                AnswerPassword("geheim")
                M = StartMain()
                Assert.Equal(ComputeHashofText("geheim", 4), CryptPW)
                Assert.True(M.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub HashesAndDecryptionRules()
        ' Expected digests of "abc" for MD5, SHA256, SHA384 and SHA512; they also fix the output
        ' as lowercase hex without separators.
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", ComputeHashofText("abc", 0))
        Assert.Equal("ba7816bf8f01cfea414140de5dae2223b00361a396177a9cb410ff61f20015ad", ComputeHashofText("abc", 2))
        Assert.Equal("cb00753f45a35e8bb5a03d699ac65007272c32ab0eded1631a8b605a43ff5bed8086072ba1e7cc2358baeca134c825a7", ComputeHashofText("abc", 3))
        Assert.Equal("ddaf35a193617abacc417349ae20413112e6fa4e89a97ea20a9eeee64b55d39a2192992a274fc1a836ba3c23a3feebbd454d4423643ce80e2a9ac94fa54ca49f", ComputeHashofText("abc", 4))
        Dim FileName = Path.GetTempFileName()
        File.WriteAllText(FileName, "abc")
        ' WriteAllText writes UTF-8 without a BOM, so the file holds the same three bytes that are
        ' hashed as text.
        Assert.Equal(ComputeHashofText("abc", 3), ComputeHashofFile(FileName, 3))
        File.Delete(FileName)

        ' "Text" gives 32 MD5 hex characters plus 4 = 36 bytes, padded to 48, which is 64 Base64
        ' characters.
        Dim Line = EncrypString("schluessel", "Text")
        Assert.Equal("Text", DecrypString("schluessel", Line))
        ' Padding alone would let some wrong keys through: none may.
        For I As Integer = 0 To 599
            ' Each key gives a different AES key and IV; the result either fails on padding or
            ' decrypts to text whose MD5 prefix does not match.
            Assert.Equal("-1", DecrypString("falsch" & I, Line))
        Next
        ' A changed first character alters the first cipher block, which garbles the decrypted MD5
        ' prefix.
        Assert.Equal("-1", DecrypString("schluessel", "x" & Line.Substring(1)))
        ' Dropping 4 Base64 characters removes 3 bytes and leaves 45, which is not a whole number
        ' of 16-byte AES blocks, so decryption throws.
        Assert.Equal("-1", DecrypString("schluessel", Line.Substring(4)))
    End Sub
End Class
