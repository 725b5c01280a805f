Imports Microsoft.Win32

Public Class StartTests
    <Fact>
    Public Sub StartAppliesTheStoredConfig()
        Run(Sub()
                Reset()
                ' Retention sets the list maximum shown in MaxEntries, and TopMost=0 clears both
                ' the menu check and the form's TopMost.
                WriteConfig("Retention=5" & vbNewLine & "TopMost=0")
                Dim M = StartMain()
                Assert.Equal("5", M.MaxEntries.Text)
                Assert.False(M.ImmerImVordergrundHaltenToolStripMenuItem.Checked)
                Assert.False(M.TopMost)
                ' A fresh start keeps the main form hidden until the tray icon is clicked.
                Assert.False(M.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub TrayIconShowsAndClosingAsks()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                ClickTrayIcon(M)
                Assert.True(M.Visible)
                ' Button4 only hides the form: it is shown again below and is still not disposed
                ' at the end.
                M.Button4.PerformClick()
                Assert.False(M.Visible)
                ' No dead copy of the window stays on the screen.
                Pump(500)
                ' The window search matches the exact title, anchored with ^ and $, and counts
                ' only visible windows.
                Assert.Empty(Command("xdotool", "search --onlyvisible --name ^ZA-Manager$"))
                ClickTrayIcon(M)
                ' The answer is queued before the click that raises the exit question, and No
                ' keeps the form alive without writing any config.
                AnswerWith(DialogResult.No)
                M.BeendenToolStripMenuItem.PerformClick()
                Assert.False(M.IsDisposed)
                Assert.False(File.Exists(Path.Combine(AppDataPath, "config.zam")))
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsRoundTrip()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                ClickTrayIcon(M)
                ' TopMost starts on, so one click turns it off.
                M.ImmerImVordergrundHaltenToolStripMenuItem.PerformClick()
                Assert.False(M.TopMost)
                M.AusblendenStattMinimierenToolStripMenuItem.PerformClick()
                M.QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.PerformClick()
                M.InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.PerformClick()
                M.EintragOhneBestätigungZurückkopierenToolStripMenuItem.PerformClick()
                M.BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.PerformClick()
                ' Clicking BilderBlende hides pictures; this is stored as ShowPics=0 and comes
                ' back as a hidden BilderGroup.
                M.BilderBlende.PerformClick()
                M.MaxEntries.Text = "7"
                AnswerWith(DialogResult.Yes)
                M.BeendenToolStripMenuItem.PerformClick()
                Dim Config = File.ReadAllLines(Path.Combine(AppDataPath, "config.zam"))
                ' The expected lines can appear in any order, because Assert.Contains checks each
                ' one on its own.
                For Each Setting In {"TopMost=0", "HideIfMini=1", "ShowPics=0", "Retention=7", "AutoSavePicture=1", "QuickInfo=0", "AutoSave=0", "Confirmation=1", "Hide=1"}
                    Assert.Contains(Setting, Config)
                Next

                ' A second StartMain reads the file written above, so each setting must reappear
                ' on the new form: AutoSave=0 disables Save, Confirmation=1 sets SkipConfirm and
                ' QuickInfo=0 deactivates the tooltip.
                M = StartMain()
                Assert.False(M.ImmerImVordergrundHaltenToolStripMenuItem.Checked)
                Assert.False(M.TopMost)
                Assert.True(M.AusblendenStattMinimierenToolStripMenuItem.Checked)
                Assert.False(M.QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Checked)
                Assert.False(M.ListBoxToolTip.Active)
                Assert.False(M.Save.Enabled)
                Assert.True(SkipConfirm)
                Assert.True(M.BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Checked)
                Assert.False(M.BilderGroup.Visible)
                Assert.Equal("7", M.MaxEntries.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AutostartWritesAndDeletesTheRunValue()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                ' The expected Run value is the path of za-manager.exe inside AppDataPath, so the
                ' assembly is copied there first.
                Dim Copy = AppDataPath & "\za-manager.exe"
                File.Copy(GetType(ZAManager.Main).Assembly.Location, Copy)
                ' The lambda opens the key again on each call, so it sees later writes and
                ' deletions of the ZA-Manager value.
                Dim Run = Function() Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run").GetValue("ZA-Manager")
                M.AutomatischMitWindowsStartenToolStripMenuItem.PerformClick()
                Assert.Equal(Copy, Run())
                ' After a restart the menu check has to reflect the stored Run value.
                M = StartMain()
                Assert.True(M.AutomatischMitWindowsStartenToolStripMenuItem.Checked)
                M.AutomatischMitWindowsStartenToolStripMenuItem.PerformClick()
                ' Unchecking removes the value, so GetValue returns Nothing.
                Assert.Null(Run())
            End Sub)
    End Sub

    <Fact>
    Public Sub InfoShowsNameVersionAndCopyright()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                M.InfoToolStripMenuItem.PerformClick()
                ' Pumping lets the Info window finish showing before its labels are read.
                Pump(200)
                Dim I = ZAManager.My.MyProject.Forms.Info
                Assert.True(I.Visible)
                ' The title label joins PrgName and AppVersInfo with a single space.
                Assert.Equal(PrgName & " " & AppVersInfo, I.ProgName.Text)
                Assert.Equal(ZAManager.My.MyProject.Application.Info.Copyright, I.lblCbr.Text)
            End Sub)
    End Sub
End Class
