''' <summary>
''' Exercises the main form's text list. Clipboard text is captured by the CheckClipBoard timer,
''' with the newest entry on top, a size limit and no duplicates. Entries can be copied back with or
''' without the Bestätigung window, and entries and the clipboard can be deleted. The list can be
''' saved to a file and loaded again, and it can be searched without regard to case. The Copy helper
''' sets the clipboard and then pumps messages so the timer can react, which is why captures run one
''' after another with waits in between.
''' </summary>
Public Class TextListTests
    ''' <summary>Puts text on the clipboard and lets the CheckClipBoard timer see it.</summary>
    Private Sub Copy(Text As String)
        Clipboard.SetText(Text)
        ' The wait gives the timer time to run before the next Copy changes the clipboard again.
        Pump(1300)
    End Sub

    <Fact>
    Public Sub CaptureKeepsNewTextOnTop()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                ' With a maximum of 3, a fourth distinct capture drops the oldest entry from the
                ' bottom.
                M.MaxEntries.Text = "3"
                Copy("a") : Copy("b") : Copy("c")
                Assert.Equal({"c", "b", "a"}, Items(M))
                ' Copying text already in the list moves it to the top instead of adding it twice,
                ' so c,b,a becomes a,c,b.
                Copy("a")
                Assert.Equal({"a", "c", "b"}, Items(M))
                ' Whitespace-only text, such as a space or a line break, is not captured, so the
                ' list stays the same.
                Copy(" ") : Copy(vbCrLf)
                Assert.Equal({"a", "c", "b"}, Items(M))
                ' d goes on top and b, now fourth, is dropped, so a,c,b becomes d,a,c.
                Copy("d")
                Assert.Equal({"d", "a", "c"}, Items(M))

                ' A non-number as the maximum brings an error, then an InputBox for a new one.
                M.MaxEntries.Text = "viele"
                ' The inner handler is registered from within the error box's handler, so it
                ' answers the InputBox that follows the error and enters 2 as the new maximum.
                Answer(Sub(ErrorBox)
                           Answer(Sub(Input)
                                      Input.Controls.OfType(Of TextBox)().First().Text = "2"
                                      Input.DialogResult = DialogResult.OK
                                  End Sub)
                           ErrorBox.DialogResult = DialogResult.OK
                       End Sub)
                ' Once the new maximum of 2 is applied, capturing e trims the list d,a,c down to
                ' e,d.
                Copy("e")
                Assert.Equal("2", M.MaxEntries.Text)
                Assert.Equal({"e", "d"}, Items(M))
            End Sub)
    End Sub

    <Fact>
    Public Sub CopyBackThroughConfirmation()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                M.Ausgabe.Items.AddRange({"eins", "zwei"})
                M.Ausgabe.SelectedIndex = 1
                ' Ausgabe_KeyDown is private, so it is reached through CallPrivate; Enter on the
                ' selected entry opens Bestätigung with that entry's text for editing.
                CallPrivate(M, "Ausgabe_KeyDown", M.Ausgabe, New KeyEventArgs(Keys.Enter))
                Pump(200)
                Dim B = ZAManager.My.MyProject.Forms.Bestätigung
                Assert.Equal("zwei", B.BAusgabe.Text)
                ' An empty edit is refused: OK answers the message box and the confirmation window
                ' stays open.
                B.BAusgabe.Text = ""
                AnswerWith(DialogResult.OK)
                B.Button1.PerformClick()
                Assert.True(B.Visible)
                ' The edited text, not the list entry, is what goes to the clipboard.
                B.BAusgabe.Text = "zwei bearbeitet"
                B.Button1.PerformClick()
                Assert.Equal("zwei bearbeitet", ClipboardText())
                Assert.False(B.Visible)
                ' Bestätigung is fetched again because the default form instance can be recreated
                ' after the window closes.
                CallPrivate(M, "Ausgabe_KeyDown", M.Ausgabe, New KeyEventArgs(Keys.Enter))
                Pump(200)
                B = ZAManager.My.MyProject.Forms.Bestätigung
                ' Escape dismisses the confirmation window.
                PressKey(B, "Escape")
                Assert.False(B.Visible)

                ' With copy-without-confirmation turned on, a double-click copies the entry
                ' directly and Bestätigung stays hidden.
                M.EintragOhneBestätigungZurückkopierenToolStripMenuItem.PerformClick()
                M.Ausgabe.SelectedItem = "eins"
                CallPrivate(M, "Ausgabe_DoubleClick", M.Ausgabe, EventArgs.Empty)
                Pump(200)
                Assert.Equal("eins", ClipboardText())
                Assert.False(ZAManager.My.MyProject.Forms.Bestätigung.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteEntriesAndClipboard()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                ClickTrayIcon(M)
                M.Ausgabe.Items.AddRange({"a", "b", "c", "d"})
                ' Button2 deletes every selected entry at once: indices 0 and 2 remove a and c.
                M.Ausgabe.SetSelected(0, True) : M.Ausgabe.SetSelected(2, True)
                M.Button2.PerformClick()
                Assert.Equal({"b", "d"}, Items(M))

                ' An entry that is on the clipboard is deleted only when the warning is answered Yes.
                Clipboard.SetText("b")
                ' Index 0 now holds b, the text that is currently on the clipboard.
                M.Ausgabe.SetSelected(0, True)
                AnswerWith(DialogResult.No)
                M.Button2.PerformClick()
                Assert.Equal({"b", "d"}, Items(M))
                AnswerWith(DialogResult.Yes)
                M.Button2.PerformClick()
                ' Answering Yes deletes b and also empties the clipboard.
                Assert.Equal({"d"}, Items(M))
                Assert.Equal("", ClipboardText())

                ' After the full clear, only x, which is still on the clipboard, is left in the
                ' list.
                Copy("x")
                AnswerWith(DialogResult.Yes)
                M.ListeKomplettLöschenToolStripMenuItem.PerformClick()
                Assert.Equal({"x"}, Items(M))
                ' Emptying the clipboard makes ClipboardText return an empty string.
                M.AktuelleZwischenablageLeerenToolStripMenuItem.PerformClick()
                Assert.Equal("", ClipboardText())
            End Sub)
    End Sub

    <Fact>
    Public Sub ListToFileAndBack()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                M.Ausgabe.Items.AddRange({"eins", "zwei" & vbCrLf & "Zeilen"})
                ' A fresh GUID name keeps the file from clashing with other runs.
                Dim FileName = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".zamtxt")
                ChooseFile(FileName)
                M.TextlisteSpeichernToolStripMenuItem.PerformClick()
                ' Each entry is written as one line, with an embedded CR LF turned into the marker
                ' <crlf>, so multi-line entries survive the line-based format.
                Assert.Equal({"eins", "zwei<crlf>Zeilen"}, File.ReadAllLines(FileName))
                ' Cancel writes and loads nothing, though the dialogs keep the last file name.
                M.Ausgabe.Items.Clear()
                AnswerWith(DialogResult.Cancel)
                M.TextlisteSpeichernToolStripMenuItem.PerformClick()
                Assert.Equal({"eins", "zwei<crlf>Zeilen"}, File.ReadAllLines(FileName))
                ChooseFile(FileName)
                ' Loading the chosen file restores both entries and turns the <crlf> marker back
                ' into a line break.
                M.TextlisteLadenToolStripMenuItem.PerformClick()
                AnswerWith(DialogResult.Cancel)
                ' A cancelled second load must not add the entries again, so the list still holds
                ' two.
                M.TextlisteLadenToolStripMenuItem.PerformClick()
                ' The file is deleted before the assert, so a failing check does not leave it
                ' behind.
                File.Delete(FileName)
                Assert.Equal({"eins", "zwei" & vbCrLf & "Zeilen"}, Items(M))
            End Sub)
    End Sub

    <Fact>
    Public Sub SearchIgnoresCase()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                M.Ausgabe.Items.AddRange({"Apfel", "Birne", "apfelbaum"})
                M.TextlisteDurchsuchenToolStripMenuItem.PerformClick()
                Dim S = ZAManager.My.MyProject.Forms.Suche
                ' The upper-case term still matches Apfel and apfelbaum, and the results keep the
                ' list order.
                S.SuchBegriff.Text = "APFEL"
                S.Button1.PerformClick()
                Assert.Equal({"Apfel", "apfelbaum"}, S.SuchErg.Items.Cast(Of String)().ToArray())
                S.SuchErg.SelectedIndex = 1
                ' Double-clicking a hit opens the confirmation window with that entry, just as it
                ' does from the main list.
                CallPrivate(S, "SuchErg_DoubleClick", S.SuchErg, EventArgs.Empty)
                Pump(200)
                Assert.Equal("apfelbaum", ZAManager.My.MyProject.Forms.Bestätigung.BAusgabe.Text)
            End Sub)
    End Sub
End Class
