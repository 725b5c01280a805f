''' <summary>
''' Runs a clipboard history window. A timer polls the clipboard and puts new text at the top of the
''' Ausgabe list. New images rotate through six stream slots, Pic1 to Pic6, with matching MD5
''' strings kept in PicChecksum. On closing, settings are written as key=value lines to config.zam
''' and read back in Main_Shown. The list, the six pictures and their hashes go to the
''' AppRestartStore folder through SaveCapturedData and are reloaded in Main_Load. Flags such as
''' ExitNoMsg, ForceNoSave, RestartApp and UpdateAv are set before Me.Close, so the closing handlers
''' can tell whether to ask, save, start a downloaded update or relaunch this executable.
''' </summary>
Public Class Main
    ''' <summary>
    ''' Last text taken from the clipboard. CheckClipBoard_Tick skips any poll whose text equals it,
    ''' so one copy is not added again on every tick.
    ''' </summary>
    Dim zwvgl As String
    ''' <summary>
    ''' Whether the picture panel is shown. ProcPicShow toggles it, so the config import sets the
    ''' opposite value first and then calls ProcPicShow to land on the stored state.
    ''' </summary>
    Dim ShowPics As Boolean = True
    ''' <summary>
    ''' Set when the command line holds the argument noupdate; it is passed as the first argument of
    ''' CheckUpdate.
    ''' </summary>
    Dim cmdnoupdate As Boolean = False
    ''' <summary>
    ''' When True, FormClosing closes without the confirmation question. It is set before an update
    ''' restart and before End after a refused password.
    ''' </summary>
    Dim ExitNoMsg As Boolean = False
    Dim ChkAPIStrings(1) As String
    ''' <summary>
    ''' True until Main_Shown finishes. Main_Load returns at once when it is False, so the
    ''' restart-store import and the update check run only on the first Load.
    ''' </summary>
    Dim AppStarting As Boolean = True
    ''' <summary>
    ''' Set in Main_Load when the working directory differs from AppDataPath. Only then do the
    ''' autostart paths copy or refresh the executable in AppDataPath.
    ''' </summary>
    Dim NotAutoStarted As Boolean = False
    ''' <summary>
    ''' Set only when a refused password ends the program. FormClosing then neither writes the
    ''' restart store nor deletes it.
    ''' </summary>
    Dim ForceNoSave As Boolean = False
    ''' <summary>
    ''' Set after a verified download. It keeps the restart store on closing and makes FormClosed
    ''' relaunch this executable when UpdateAv is not also set.
    ''' </summary>
    Dim RestartApp As Boolean = False
    ''' <summary>
    ''' Set when CheckUpdate returns 3 and cleared on refusal or a failed hash check. FormClosed
    ''' tests it first to start the downloaded file.
    ''' </summary>
    Dim UpdateAv As Boolean = False
    ''' <summary>
    ''' Set by the manual update command. It lets the check run even after a restart and makes a
    ''' negative result produce a message.
    ''' </summary>
    Dim ManCheckUpdate As Boolean = False
    ''' <summary>
    ''' File chosen in UpdateSaveDialog; the download is written there, and FormClosed starts it
    ''' from there.
    ''' </summary>
    Dim NewVersUpdatePath As String = Nothing
    Dim PcCryptKey As String = Nothing
    ''' <summary>
    ''' Mirrors Visible through Main_VisibleChanged.
    ''' </summary>
    Dim PrgShown As Boolean = False
    ''' <summary>
    ''' Mirrors the skip-preview menu item. When True, a picture double-click copies the image to
    ''' the clipboard instead of opening BildBest.
    ''' </summary>
    Dim SkipPreview As Boolean = False

    ''' <summary>
    ''' Stores the selected entry in Auswahl before Bestätigung is shown; with no selection nothing
    ''' happens.
    ''' </summary>
    Private Sub Ausgabe_DoubleClick(sender As Object, e As EventArgs) Handles Ausgabe.DoubleClick
        If Ausgabe.SelectedItem <> vbNullString Then
            Auswahl = Ausgabe.SelectedItem
            Bestätigung.Show()
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DeleteSelectedItemsFromList()
    End Sub

    Private Sub Ico_Click(sender As Object, e As EventArgs) Handles Ico.Click
        setVisible()
    End Sub

    ''' <summary>
    ''' Brings the window back from the tray: visible, not minimised and back on the taskbar. It is
    ''' called from the tray icon click.
    ''' </summary>
    Private Sub setVisible()
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Hides both the window and its taskbar button, leaving the tray icon as the way back through
    ''' setVisible.
    ''' </summary>
    Private Sub setHide()
        Me.ShowInTaskbar = False
        Me.Visible = False
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        setHide()
    End Sub

    ''' <summary>
    ''' Runs only after FormClosing allowed the close. It disposes the six picture streams and the
    ''' tray icon, then may launch another process.
    ''' </summary>
    Private Sub Main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Pic1.Dispose()
        Pic1.Close()
        Pic2.Dispose()
        Pic2.Close()
        Pic3.Dispose()
        Pic3.Close()
        Pic4.Dispose()
        Pic4.Close()
        Pic5.Dispose()
        Pic5.Close()
        Pic6.Dispose()
        Pic6.Close()
        Ico.Dispose()

        ' UpdateAv takes precedence. After a verified download both flags are True, yet only the
        ' downloaded file is started; an error there is reported and nothing else is launched.
        If UpdateAv Then
            Try
                Dim upd As New Process
                upd.StartInfo.FileName = NewVersUpdatePath
                upd.Start()
            Catch ex As Exception
                MsgBox(ex.Message & vbNewLine & vbNewLine & "Das Update war nicht erfolgreich!", MsgBoxStyle.Critical)
            End Try
        ElseIf RestartApp Then
            Dim restart As New Process
            restart.StartInfo.FileName = Application.ExecutablePath
            restart.Start()
        End If
    End Sub

    Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is set first, so a No answer or any exception while writing files keeps the form
        ' open. Only the last line of this handler lets the close go through.
        e.Cancel = True
        ' The question is asked only for a user close and only while ExitNoMsg is False, so update
        ' restarts close without it.
        If e.CloseReason = CloseReason.UserClosing And Not ExitNoMsg = True Then
            Dim AppCloseCheck As Byte = MsgBox("ZA-Manager wirklich schließen?", MsgBoxStyle.YesNo)
            If AppCloseCheck = vbNo Then
                Exit Sub
            End If
        End If

        ' Each option below is written as 1 or 0 from its menu item or flag. SaveSC, SaveSCSZA and
        ' SCf1 to SCf3 are never assigned here and go out as empty values.
        Dim OnTop As String = Nothing
        Dim HideMini As String = Nothing
        Dim PosX As String = Nothing
        Dim PosY As String = Nothing
        Dim StrtMode As String = Nothing
        Dim App As String = Nothing
        Dim ShPic As String = Nothing
        Dim ConfigData As String = Nothing
        Dim SvPic As String = Nothing
        Dim SaveSC As String = Nothing
        Dim SaveSCSZA As String = Nothing
        Dim SCf1 As String = Nothing
        Dim SCf2 As String = Nothing
        Dim SCf3 As String = Nothing
        Dim Qinfo As String = Nothing
        Dim ABSave As String = Nothing
        Dim NeedConf As String = Nothing

        'Reading Config
        If ImmerImVordergrundHaltenToolStripMenuItem.Checked Then
            OnTop = "1"
        Else
            OnTop = "0"
        End If
        If AusblendenStattMinimierenToolStripMenuItem.Checked Then
            HideMini = "1"
        Else
            HideMini = "0"
        End If
        If ShowPics Then
            ShPic = "1"
        Else
            ShPic = "0"
        End If

        ' StartMode records whether the window is minimised at this moment; Main_Shown restores
        ' that window state on the next start.
        If Me.WindowState = FormWindowState.Minimized Then
            StrtMode = "minimized"
        Else
            StrtMode = "normal"
        End If

        ' Hide is 1 when the window is visible at closing. Main_Shown uses it to show the window
        ' again only after a restart.
        If Me.Visible = True Then
            App = "1"
        Else
            App = "0"
        End If

        ' The coordinates are converted to text implicitly, and Main_Shown parses them back with
        ' Integer.Parse.
        PosX = Me.Location.X
        PosY = Me.Location.Y

        If BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Checked Then
            SvPic = "1"
        Else
            SvPic = "0"
        End If

        If QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Checked Then
            Qinfo = "1"
        Else
            Qinfo = "0"
        End If

        If InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.Checked Then
            ABSave = "1"
        Else
            ABSave = "0"
        End If

        If EintragOhneBestätigungZurückkopierenToolStripMenuItem.Checked Then
            NeedConf = "1"
        Else
            NeedConf = "0"
        End If

        ' Produces one key=value pair per line, for example x=100 then y=50 then StartMode=normal,
        ' in the form Main_Shown parses. Retention is copied raw from MaxEntries and is validated
        ' only when CheckClipBoard_Tick next needs it.
        ConfigData = "x=" & PosX & vbNewLine & "y=" & PosY & vbNewLine & "StartMode=" & StrtMode & vbNewLine & "TopMost=" & OnTop & vbNewLine & "ShowPics=" & ShPic & vbNewLine & "HideIfMini=" & HideMini & vbNewLine & "Hide=" & App & vbNewLine & "Retention=" & MaxEntries.Text & vbNewLine & "AutoSavePicture=" & SvPic & vbNewLine & "SCopen=" & SaveSC & vbNewLine & "SCopenSZA=" & SaveSCSZA & vbNewLine & "SCf1=" & SCf1 & vbNewLine & "SCf2=" & SCf2 & vbNewLine & "SCf3=" & SCf3 & vbNewLine & "QuickInfo=" & Qinfo & vbNewLine & "AutoSave=" & ABSave & vbNewLine & "Confirmation=" & NeedConf
        ' The password hash goes under TK only when a password is set and saving on exit is off.
        ' With saving on exit, LoadTextList asks for the password instead when it meets the
        ' encrypted restart file on the next start.
        If Not CryptPW = vbNullString And Not TextlisteBeimBeendenSpeichernToolStripMenuItem1.Checked Then
            ConfigData = ConfigData & vbNewLine & "TK=" & ComputeHashofText(CryptPW, 3)
        End If
        ' config.zam is replaced in full on every close.
        IO.File.WriteAllText(AppDataPath & "\config.zam", ConfigData)


        'Write List
        If TextlisteBeimBeendenSpeichernToolStripMenuItem1.Checked And ForceNoSave = False Then
            SaveCapturedData()
        ElseIf ForceNoSave = False And Not RestartApp Then
            If IO.Directory.Exists(AppDataPath & "\AppRestartStore") Then
                IO.Directory.Delete(AppDataPath & "\AppRestartStore", True)
            End If
        End If

        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Runs before the window is shown. It reads command-line switches, creates AppDataPath if
    ''' missing and reloads list, hashes and pictures from AppRestartStore when that folder exists.
    ''' It then starts the update check in the background and adds the current clipboard text.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Mono raises Load again each time the window's handle is made anew (ShowInTaskbar changes).
        If Not AppStarting Then Exit Sub
        ' Arguments are matched exactly. noupdate is forwarded to CheckUpdate; restarttest makes
        ' the Restarttest box visible, and ticking that box pauses clipboard polling.
        For Each Arg As String In System.Environment.GetCommandLineArgs
            If Arg = "noupdate" Then
                cmdnoupdate = True
            End If
            If Arg = "restarttest" Then
                Restarttest.Visible = True
            End If
        Next

        'Check ApplicationData
        If Not IO.Directory.Exists(AppDataPath) Then
            IO.Directory.CreateDirectory(AppDataPath)
        End If

        'Check for AutoCopyLoad
        If Not IO.Directory.GetCurrentDirectory = AppDataPath Then
            NotAutoStarted = True
        End If

        'Check for RestartMSG
        If IO.Directory.Exists(AppDataPath & "\AppRestartStore") Then
            TextlisteBeimBeendenSpeichernToolStripMenuItem1.Checked = True
            Dim restartdir As String = AppDataPath & "\AppRestartStore"

            ' restarted.tmp is written only by the update path. It carries the session password
            ' across one restart and is deleted right after reading.
            If IO.File.Exists(AppDataPath & "\AppRestartStore\restarted.tmp") Then
                Restarted = True
                CryptPW = IO.File.ReadAllText(AppDataPath & "\AppRestartStore\restarted.tmp")
                IO.File.Delete(AppDataPath & "\AppRestartStore\restarted.tmp")
            End If

            ' UserDat False lets LoadTextList prefer Text.zam-enc when it exists, and makes a
            ' refused password end the program.
            LoadTextList(restartdir & "\Text.zam", False)

            ' Hash.zam must hold at least six lines, one per slot in the order SaveCapturedData
            ' writes them, with empty slots as empty lines. Fewer lines throw here.
            Dim LoadArrayFromFile() As String = IO.File.ReadAllLines(restartdir & "\Hash.zam")
            PicChecksum(0) = LoadArrayFromFile(0)
            PicChecksum(1) = LoadArrayFromFile(1)
            PicChecksum(2) = LoadArrayFromFile(2)
            PicChecksum(3) = LoadArrayFromFile(3)
            PicChecksum(4) = LoadArrayFromFile(4)
            PicChecksum(5) = LoadArrayFromFile(5)

            ' Each picture file is read whole and appended to its slot stream, in step with
            ' PicChecksum, so slot N pairs with PicChecksum(N-1).
            Dim LoadBytesFromFile As IO.BinaryReader = New IO.BinaryReader(IO.File.OpenRead(restartdir & "\Pic1.zam"))
            Dim PicBytesHolder As Byte() = LoadBytesFromFile.ReadBytes(LoadBytesFromFile.BaseStream.Length)
            Pic1.Write(PicBytesHolder, 0, PicBytesHolder.Length)
            LoadBytesFromFile.Close()

            LoadBytesFromFile = New IO.BinaryReader(IO.File.OpenRead(restartdir & "\Pic2.zam"))
            PicBytesHolder = LoadBytesFromFile.ReadBytes(LoadBytesFromFile.BaseStream.Length)
            Pic2.Write(PicBytesHolder, 0, PicBytesHolder.Length)
            LoadBytesFromFile.Close()

            LoadBytesFromFile = New IO.BinaryReader(IO.File.OpenRead(restartdir & "\Pic3.zam"))
            PicBytesHolder = LoadBytesFromFile.ReadBytes(LoadBytesFromFile.BaseStream.Length)
            Pic3.Write(PicBytesHolder, 0, PicBytesHolder.Length)
            LoadBytesFromFile.Close()

            LoadBytesFromFile = New IO.BinaryReader(IO.File.OpenRead(restartdir & "\Pic4.zam"))
            PicBytesHolder = LoadBytesFromFile.ReadBytes(LoadBytesFromFile.BaseStream.Length)
            Pic4.Write(PicBytesHolder, 0, PicBytesHolder.Length)
            LoadBytesFromFile.Close()

            LoadBytesFromFile = New IO.BinaryReader(IO.File.OpenRead(restartdir & "\Pic5.zam"))
            PicBytesHolder = LoadBytesFromFile.ReadBytes(LoadBytesFromFile.BaseStream.Length)
            Pic5.Write(PicBytesHolder, 0, PicBytesHolder.Length)
            LoadBytesFromFile.Close()

            LoadBytesFromFile = New IO.BinaryReader(IO.File.OpenRead(restartdir & "\Pic6.zam"))
            PicBytesHolder = LoadBytesFromFile.ReadBytes(LoadBytesFromFile.BaseStream.Length)
            Pic6.Write(PicBytesHolder, 0, PicBytesHolder.Length)
            LoadBytesFromFile.Close()

            ' Builds the six thumbnails from the refilled streams.
            ArrangePic()
        End If

        ' The check runs off the UI thread; its result is handled in
        ' UpdateMeldung_RunWorkerCompleted.
        UpdateMeldung.RunWorkerAsync()
        SetCBTextToList()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it only sets UpdateAv and shows nothing. After a restart the
    ''' check is skipped unless it was started by hand. Any exception is swallowed, so a failed
    ''' check counts as no update.
    ''' </summary>
    Private Sub UpdateMeldung_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles UpdateMeldung.DoWork
        Try
            If Not Restarted Or ManCheckUpdate Then
                Dim UpdateMSG As Integer = CheckUpdate(cmdnoupdate, False, "za-manager", AppVersInfo, PrgName, "http://www.zam-tools.example/?g=za-manager", "", "", "")
                ' Only a result of 3 marks an update as available; every other value leaves
                ' UpdateAv False.
                If UpdateMSG = 3 Then
                    UpdateAv = True
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork ends. With UpdateAv set, it shows the change text, asks
    ''' where to save, downloads the file and checks it against a hash from the server. When they
    ''' agree, it saves the session and closes the form. Any exception offers to open the download
    ''' page in the default browser instead.
    ''' </summary>
    Private Sub UpdateMeldung_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UpdateMeldung.RunWorkerCompleted
        Try
            If UpdateAv Then
                Dim ChangeMSG As String = HTTPStringGet("http://www.zam-tools.example/api/appvers.php", "a=za-manager&v=msg", "", "", "")

                Dim DoUpdate As Integer = MsgBox("Eine neue Version ist verfügbar!" & vbNewLine & vbNewLine & ChangeMSG & vbNewLine & vbNewLine & "Jetzt automatisch herunterladen?", MsgBoxStyle.YesNo)

                If DoUpdate = vbYes Then
                    'Indicating User to copy downloadet file onto unprotected location - Potential source of bug
                    If UpdateSaveDialog.ShowDialog = DialogResult.Cancel Then
                        Exit Sub
                    End If

                    'Update
                    Dim DwlPath As String = HTTPStringGet("https://www.zam-tools.example/api/appvers.php", "a=za-manager&v=dwl", "", "", "")
                    Dim DwlId As String = HTTPStringGet("https://www.zam-tools.example/api/appvers.php", "a=za-manager&v=id", "", "", "")

                    'Get new Version as String
                    Dim VerG As String = Nothing
                    'Get Download path of old Version
                    NewVersUpdatePath = UpdateSaveDialog.FileName()

                    'Download to specified File
                    My.Computer.Network.DownloadFile(DwlPath, NewVersUpdatePath, "", "", True, 1000, True)

                    'Get new Version as Hash
                    VerG = ComputeHashofFile(NewVersUpdatePath, 3)
                    VerG = ComputeHashofText(VerG, 2)
                    VerG = ComputeHashofText(VerG, 0)
                    VerG = ComputeHashofText(VerG, 4)

                    'Check if Hash is Equal to Version Control Group & delete if downloaded File not match
                    If Not DwlId = VerG Then
                        IO.File.Delete(NewVersUpdatePath)
                        MsgBox("Das heruntergeladene Update konnte nicht verifiziert werden! Der Updatevorgang ist fehlgeschlagen!", MsgBoxStyle.Critical)
                        UpdateAv = False
                        NewVersUpdatePath = Nothing
                        Exit Sub
                    End If

                    'Finish Download
                    MsgBox("Der Download wurde erfolgreich abgeschlossen!" & vbNewLine & "Der ZA-Manager wird nun neu gestartet um das Update abzuschließen.", MsgBoxStyle.Information)

                    ' SaveCapturedData runs first because it creates AppRestartStore, which
                    ' WriteAllText needs for restarted.tmp. The two flags make FormClosing close
                    ' without asking and keep the store.
                    SaveCapturedData()
                    ExitNoMsg = True
                    RestartApp = True
                    IO.File.WriteAllText(AppDataPath & "\AppRestartStore\restarted.tmp", CryptPW)
                    ' Closing leads to FormClosed, which starts NewVersUpdatePath because UpdateAv
                    ' is still True.
                    Me.Close()

                Else
                    UpdateAv = False
                    Exit Sub
                End If

            ElseIf ManCheckUpdate Then
                MsgBox("Kein Update verfügbar!", MsgBoxStyle.Information)
                ManCheckUpdate = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

            Dim NoAutoUp As Integer = MsgBox("Jetzt manuell herunterladen?", MsgBoxStyle.YesNo, PrgName)

            If NoAutoUp = vbYes Then
                Dim UD As New Process
                UD.StartInfo.FileName = "http://www.zam-tools.example/?g=za-manager"
                UD.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                UD.Start()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Finishes start-up after the first Load: window titles, autostart detection, config import
    ''' and the save-dialog filter. AppStarting is cleared only at its end.
    ''' </summary>
    Private Sub Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Set TrayIcon Text/Form Title
        Me.Visible = False
        Me.Text = PrgName
        Ico.Text = PrgName
        Bestätigung.Text = "Bestätigung - " & PrgName
        BildBest.Text = "Zwischengespeicherte Bilder - Bestätigung - " & PrgName
        ShortZA.Text = "Schnellzugriff - " & PrgName
        Crypt.Text = "Verschlüsselung - " & PrgName
        EnCryptPW.Text = "Passwort - " & PrgName
        Suche.Text = "Textliste durchsuchen - " & PrgName
        Info.Text = "Info - " & PrgName
        Info.ProgName.Text = PrgName

        'Check for Autostart
        If Not My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).GetValue("ZA-Manager") = Nothing Then
            AutomatischMitWindowsStartenToolStripMenuItem.Checked = True
        End If

        'Check AutoCopyLoad Vers vs Copied
        If NotAutoStarted And AutomatischMitWindowsStartenToolStripMenuItem.Checked Then
            CheckAutoStartAppVers()
        End If

        'Reading Config
        If IO.File.Exists(AppDataPath & "\config.zam") Then
            Dim ConfImport As String = IO.File.ReadAllText(AppDataPath & "\config.zam")
            ' The pieces can keep CR or LF characters at their edges, so both key and value are
            ' stripped of them below. Every line must contain an equals sign, or cfP(1) does not
            ' exist and an exception is thrown. Text after a second equals sign is dropped.
            Dim CfgParse() As String = ConfImport.Split(vbNewLine)

            For Each cfC As String In CfgParse
                Dim cfP() As String = cfC.Split("=")
                cfP(0) = cfP(0).Replace(vbCrLf, "")
                cfP(0) = cfP(0).Replace(vbCr, "")
                cfP(0) = cfP(0).Replace(vbLf, "")
                cfP(1) = cfP(1).Replace(vbCrLf, "")
                cfP(1) = cfP(1).Replace(vbCr, "")
                cfP(1) = cfP(1).Replace(vbLf, "")
                Select Case cfP(0)
                    Case "x"
                        ' A stored coordinate of -32000 is replaced by 10 before parsing; any
                        ' other value must be an integer, or Integer.Parse throws.
                        If cfP(1) = "-32000" Then cfP(1) = "10"
                        Me.Location = New Point(Integer.Parse(cfP(1)), Me.Location.Y)
                    Case "y"
                        If cfP(1) = "-32000" Then cfP(1) = "10"
                        Me.Location = New Point(Me.Location.X, Integer.Parse(cfP(1)))
                    Case "StartMode"
                        If cfP(1) = "minimized" Then
                            Me.WindowState = FormWindowState.Minimized
                        Else : Me.WindowState = FormWindowState.Normal
                        End If
                    Case "TopMost"
                        If cfP(1) = "1" Then
                            ImmerImVordergrundHaltenToolStripMenuItem.Checked = True
                            Me.TopMost = True
                        Else
                            ImmerImVordergrundHaltenToolStripMenuItem.Checked = False
                            Me.TopMost = False
                        End If
                    Case "HideIfMini"
                        If cfP(1) = "1" Then
                            AusblendenStattMinimierenToolStripMenuItem.Checked = True
                        Else : AusblendenStattMinimierenToolStripMenuItem.Checked = False
                        End If
                    ' A stored Hide=1 makes the window visible again only after a restart; a
                    ' normal start stays in the tray.
                    Case "Hide"
                        If cfP(1) = "1" And Restarted Then
                            Me.Visible = True
                        End If
                    ' ShowPics is set to the opposite of the stored state because ProcPicShow
                    ' toggles it. A stored 1 sets False, then ProcPicShow shows the panel, widens
                    ' the form to 1075 and sets ShowPics back to True.
                    Case "ShowPics"
                        If cfP(1) = "1" Then
                            ShowPics = False
                            ProcPicShow()
                        Else
                            ShowPics = True
                            ProcPicShow()
                        End If
                    ' The password dialog repeats until CryptPW hashes to the stored TK value.
                    ' Answering No clears CryptPW, which leaves the encrypted-save item unticked
                    ' further down.
                    Case "TK"
                        Dim PWHash As String = cfP(1)
                        Dim FoundPW As Boolean = False
                        Do
                            EnCryptPW.ShowDialog()
                            If Not ComputeHashofText(CryptPW, 3) = PWHash Then
                                Dim TryAgain As Byte = MsgBox("Das eingegebene Passwort stimmt nicht überein!" & vbNewLine & vbNewLine & "Nochmal versuchen? Ansonsten wird das ursprüngliche Passwort gelöscht!", MsgBoxStyle.YesNo)
                                If TryAgain = vbNo Then
                                    CryptPW = vbNullString
                                    FoundPW = True
                                End If
                            Else
                                FoundPW = True
                            End If
                        Loop Until FoundPW
                    ' Copied unchecked; CheckClipBoard_Tick asks again when the text is not an
                    ' integer.
                    Case "Retention"
                        MaxEntries.Text = cfP(1)
                    Case "AutoSavePicture"
                        If cfP(1) = "1" Then
                            BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Checked = True
                        Else : BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Checked = False
                        End If
                    Case "QuickInfo"
                        If cfP(1) = "1" Then
                            QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Checked = True
                            ListBoxToolTip.Active = True
                        Else
                            QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Checked = False
                            ListBoxToolTip.Active = False
                        End If
                    Case "AutoSave"
                        If cfP(1) = "1" Then
                            InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.Checked = True
                            Save.Enabled = True
                        Else
                            InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.Checked = False
                            Save.Enabled = False
                        End If
                    ' The menu item is ticked only for 1 and otherwise left as it is, while
                    ' SkipConfirm follows the stored value either way.
                    Case "Confirmation"
                        If cfP(1) = "1" Then
                            EintragOhneBestätigungZurückkopierenToolStripMenuItem.Checked = True
                            SkipConfirm = True
                        Else
                            SkipConfirm = False
                        End If
                End Select
                cfP(0) = Nothing
                cfP(1) = Nothing
            Next
        End If

        'Set KeangetType
        If Not CryptPW = vbNullString Then
            TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Checked = True
        End If

        If TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Checked Then
            TextSaveDialog.Filter = "ZA-Manager Textlisten (verschlüsselt)|*.zamtxt-enc"
        Else
            TextSaveDialog.Filter = "ZA-Manager Textlisten|*.zamtxt"
        End If

        ' From here on, repeated Load events no longer run Main_Load.
        AppStarting = False
    End Sub

    Private Sub ImmerImVordergrundHaltenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImmerImVordergrundHaltenToolStripMenuItem.Click
        If ImmerImVordergrundHaltenToolStripMenuItem.Checked Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' The clear is followed by re-adding the current clipboard text, so the list ends up empty
    ''' only if the clipboard holds no text.
    ''' </summary>
    Private Sub ListeKomplettLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListeKomplettLöschenToolStripMenuItem.Click
        Dim DeleteConfMSG As Integer = MsgBox("Wirklich die gesamte Liste löschen?", MsgBoxStyle.YesNo)
        If DeleteConfMSG = vbYes Then
            Ausgabe.Items.Clear()
            SetCBTextToList()
        End If
    End Sub

    Private Sub AktuelleZwischenablageLeerenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuelleZwischenablageLeerenToolStripMenuItem.Click
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub InfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InfoToolStripMenuItem.Click
        ' TopMost is turned off before Info opens and stays off until the menu item or the config
        ' sets it again.
        TopMost = False
        Info.Show()
    End Sub

    ''' <summary>
    ''' Polls the clipboard on each timer tick, handling text and images in separate branches. Every
    ''' exception is swallowed, so a busy clipboard only costs one tick.
    ''' </summary>
    Private Sub CheckClipBoard_Tick(sender As Object, e As EventArgs) Handles CheckClipBoard.Tick
        Try
            If Restarttest.Checked Then
                Exit Sub
            End If
            If Not My.Computer.Clipboard.ContainsText() And Not My.Computer.Clipboard.ContainsImage() Then
                Exit Sub
            End If

            ' Text wins when the clipboard holds both text and an image.
            If My.Computer.Clipboard.ContainsText() Then

                Dim akt As String = My.Computer.Clipboard.GetText
                Dim AktleerVar As Boolean = True 'Sonstiger Zeichencheck

                'Leerzeichencheck 1
                If akt = " " Then
                    Exit Sub
                End If
                'Check 2
                If akt = zwvgl Then
                    Exit Sub
                End If

                'Sonstiger Zeichencheck
                For I As Integer = 0 To akt.Length - 1
                    ' AktleerVar becomes False at the first character that is neither CR nor LF.
                    ' Text made only of line breaks, such as CR LF CR LF, stays True and is
                    ' ignored.
                    If Not akt(I) = vbCrLf And Not akt(I) = vbCr And Not akt(I) = vbLf Then
                        AktleerVar = False
                    End If

                Next
                'Leerzeichencheck 2
                If AktleerVar Then
                    Exit Sub
                End If

                ' A repeat of an older entry is moved to index 0 instead of being added twice. The
                ' count does not change, so the retention limit is not applied in this branch.
                If Ausgabe.Items.Contains(akt) Then
                    Ausgabe.Items.Remove(akt)
                    Ausgabe.Items.Insert(0, akt)
                    zwvgl = akt

                Else


                    'Zwischenablage/Vergleichsvariable
                    zwvgl = akt

                    'Längenberechnung
                    Ausgabe.HorizontalExtent = TextRenderer.MeasureText(akt, Ausgabe.Font).Width

                    'Höchstbeschränkung/Circle
                    Ausgabe.Items.Insert(0, akt)
                    Dim Retention As Integer

                    Dim RetInt As Boolean = False
                    ' Keeps asking through an InputBox until MaxEntries holds an integer; the loop
                    ' does not end on an invalid value.
                    Do
                        Try
                            Retention = Integer.Parse(MaxEntries.Text)
                            RetInt = True
                        Catch ex As Exception
                            MsgBox("Ungültige Eingabe für die maximale Anzahl an zu haltenden Einträgen! Bitte korrigieren!", MsgBoxStyle.Critical)
                            MaxEntries.Text = InputBox("Maximale Anzahl an zu haltenden Einträgen:")
                            RetInt = False
                        End Try
                    Loop Until RetInt
                    ' Trims the list from the end back to Retention items. With Retention 10 and
                    ' 12 items, X runs from 9 to 10, so index 10 is removed twice and 10 items
                    ' remain.
                    If Ausgabe.Items.Count > Retention Then
                        For X As Integer = Retention - 1 To Ausgabe.Items.Count - 2
                            Try
                                Ausgabe.Items.RemoveAt(Retention)
                            Catch ex As Exception

                            End Try

                        Next
                    End If
                End If

            Else
                ' The image is encoded as JPEG in memory and MD5-hashed. The hash becomes a
                ' 32-character lowercase hex string, each byte padded to two digits: byte 10 gives
                ' A, then 0A, then 0a.
                Dim md As New System.Security.Cryptography.MD5CryptoServiceProvider
                Dim hash As Byte()
                Dim str As String = ""
                Dim tmp As String = ""
                Dim sum As String

                Dim picStream As New IO.MemoryStream
                My.Computer.Clipboard.GetImage.Save(picStream, System.Drawing.Imaging.ImageFormat.Jpeg)

                md.ComputeHash(picStream.GetBuffer)
                picStream.Dispose()
                picStream.Close()

                hash = md.Hash
                For i As Integer = 0 To hash.Length - 1
                    tmp = Hex(hash(i))
                    If Len(tmp) = 1 Then tmp = "0" & tmp
                    str &= tmp
                Next
                sum = LCase(str)

                ' An image whose hash is already in one of the six slots is ignored.
                If PicChecksum.Contains(sum) Then
                    Exit Sub
                End If

                ' Slots shift from the oldest end: slot 6 is cleared and receives slot 5, and so
                ' on down to slot 1, each hash moving with its stream. The old slot 6 is dropped,
                ' and working from 6 down keeps each slot from being overwritten before it is
                ' copied on.
                ClearPic6()
                Pic5.WriteTo(Pic6)
                PicChecksum(5) = PicChecksum(4)

                ClearPic5()
                Pic4.WriteTo(Pic5)
                PicChecksum(4) = PicChecksum(3)

                ClearPic4()
                Pic3.WriteTo(Pic4)
                PicChecksum(3) = PicChecksum(2)

                ClearPic3()
                Pic2.WriteTo(Pic3)
                PicChecksum(2) = PicChecksum(1)

                ClearPic2()
                Pic1.WriteTo(Pic2)
                PicChecksum(1) = PicChecksum(0)

                ClearPic1()
                ' Slot 1 receives a fresh JPEG encoding of the clipboard image, and PicChecksum(0)
                ' receives its hash.
                My.Computer.Clipboard.GetImage.Save(Pic1, System.Drawing.Imaging.ImageFormat.Jpeg)
                PicChecksum(0) = sum
                ArrangePic()

                If BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Checked Then
                    Try
                        If Not IO.Directory.Exists(PicSavePath) Then
                            IO.Directory.CreateDirectory(PicSavePath)
                        End If
                        ' The file name joins day, month, year, hour, minute and second without
                        ' zero padding, so two images captured within the same second get the same
                        ' name.
                        Dim ImgFilePath As String = PicSavePath & "\" & Now.Day & "-" & Now.Month & "-" & Now.Year & "_" & Now.Hour & "-" & Now.Minute & "-" & Now.Second & ".jpg"
                        My.Computer.Clipboard.GetImage.Save(ImgFilePath)
                    Catch ex As Exception
                        MsgBox(ex.Message, vbCritical)
                    End Try
                End If

            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub BilderBlende_Click(sender As Object, e As EventArgs) Handles BilderBlende.Click
        ProcPicShow()
    End Sub

    Private Sub TextlisteSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextlisteSpeichernToolStripMenuItem.Click
        ' A user save keeps the exact chosen name; the text is still encrypted whenever a password
        ' is set.
        If TextSaveDialog.ShowDialog = DialogResult.Cancel Then Exit Sub

        SaveTextList(TextSaveDialog.FileName, True)

    End Sub

    Private Sub TextlisteLadenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextlisteLadenToolStripMenuItem.Click
        ' A name containing -enc is treated as encrypted, and the loaded entries are inserted
        ' above the current ones.
        If OpenFileDialog.ShowDialog = DialogResult.Cancel Then Exit Sub

        LoadTextList(OpenFileDialog.FileName, True)

    End Sub

    Private Sub Main_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' With hide-on-minimise ticked, minimising also hides the window, leaving only the tray
        ' icon.
        If AusblendenStattMinimierenToolStripMenuItem.Checked And Me.WindowState = FormWindowState.Minimized Then
            Me.Visible = False
        End If
    End Sub

    Private Sub WieFunktioniertDasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Hilfe.Click
        WindowState = FormWindowState.Minimized
        Process.Start("http://www.zam-tools.example/downloads/za-manager/hilfe/")
    End Sub

    ''' <summary>
    ''' Toggles autostart. A manually started copy first makes sure an executable exists in
    ''' AppDataPath, either copying itself after confirmation or refreshing an older copy. The Run
    ''' entry then points at that copy, or is removed when the item is unticked. Declining the copy
    ''' unticks the item and leaves the registry untouched.
    ''' </summary>
    Private Sub AutomatischMitWindowsStartenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutomatischMitWindowsStartenToolStripMenuItem.Click
        If NotAutoStarted And AutomatischMitWindowsStartenToolStripMenuItem.Checked = True Then
            If Not IO.File.Exists(AppDataPath & "\za-manager.exe") Then
                Dim CopyConfirm As Byte = MsgBox("Um automatisch starten zu können, wird der ZA-Manager sich nach " & AppDataPath & "\za-manager.exe kopieren." & vbNewLine & vbNewLine & "Fortfahren?", MsgBoxStyle.YesNo)
                If CopyConfirm = vbYes Then
                    IO.File.Copy(Application.ExecutablePath, AppDataPath & "\za-manager.exe")
                Else
                    If AutomatischMitWindowsStartenToolStripMenuItem.Checked = True Then
                        AutomatischMitWindowsStartenToolStripMenuItem.Checked = False
                        Exit Sub
                    End If
                End If
            Else
                CheckAutoStartAppVers()
            End If
        End If

        If AutomatischMitWindowsStartenToolStripMenuItem.Checked Then
            Dim starter As String = AppDataPath & "\za-manager.exe"
            My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).SetValue("ZA-Manager", starter)
        Else
            My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue("ZA-Manager")
        End If
    End Sub

    ''' <summary>
    ''' Ticking warns that only texts get encrypted, then on Yes opens Crypt and switches the save
    ''' filter. Unticking clears CryptPW, so later saves and the restart store are written
    ''' unencrypted.
    ''' </summary>
    Private Sub TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Click
        If TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Checked Then
            Dim PWConfirm As Byte = MsgBox("In dieser Version werden lediglich die zwischengespeicherten Texte verschlüsselt! Die Bilder sind nicht davon betroffen und werden im Klartext gespeichert!" & vbNewLine & vbNewLine & "Fortfahren?", MsgBoxStyle.YesNo)
            If PWConfirm = vbYes Then
                TopMost = False
                Crypt.ShowDialog()
                TextSaveDialog.Filter = "ZA-Manager Textlisten (verschlüsselt)|*.zamtxt-enc"
            Else
                TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Checked = False
            End If
        Else
            CryptPW = vbNullString
            TextSaveDialog.Filter = "ZA-Manager Textlisten|*.zamtxt"
        End If
    End Sub

    Private Sub AufUpdatesPrüfenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AufUpdatesPrüfenToolStripMenuItem.Click
        ' Marks the check as manual, so DoWork runs it even after a restart and RunWorkerCompleted
        ' reports a negative result.
        ManCheckUpdate = True
        UpdateMeldung.RunWorkerAsync()
    End Sub

    Private Sub TextlisteDurchsuchenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TextlisteDurchsuchenToolStripMenuItem.Click
        TopMost = False
        Suche.Show()
    End Sub

    Private Sub SchnellzugriffToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchnellzugriffToolStripMenuItem.Click
        ' The quick-access window opens only when the list has at least one entry, with this form
        ' as its owner.
        If Ausgabe.Items.Count > 0 Then
            ShortZA.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' The timer is enabled only while crash protection is ticked; each tick rewrites the whole
    ''' restart store.
    ''' </summary>
    Private Sub Save_Tick(sender As Object, e As EventArgs) Handles Save.Tick
        SaveCapturedData()
    End Sub

    Private Sub Ausgabe_KeyDown(sender As Object, e As KeyEventArgs) Handles Ausgabe.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                Dim KeyDel As Integer = MsgBox("Ausgewählte Einträge wirklich löschen?", MsgBoxStyle.YesNo)
                If KeyDel = vbYes Then
                    DeleteSelectedItemsFromList()
                End If
            ' Enter does the same as a double-click on the selected entry.
            Case Keys.Enter
                If Ausgabe.SelectedItem <> vbNullString Then
                    Auswahl = Ausgabe.SelectedItem
                    Bestätigung.Show()
                End If
        End Select
    End Sub

    Private Sub BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Click
        ' The item's Checked state is flipped here by hand.
        If BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Checked Then
            BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Checked = False
        Else
            BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub FehlerMeldenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FehlerMeldenToolStripMenuItem.Click
        Process.Start("https://www.zam-tools.example/bugs")
    End Sub

    Private Sub Main_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            PrgShown = True
        Else
            PrgShown = False
        End If
    End Sub

    Private Sub Ausgabe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Ausgabe.SelectedIndexChanged
        Try
            ' The tooltip shows at most the first 500 characters of the selection; errors from
            ' reading the selection are ignored.
            If QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Checked And Not Ausgabe.SelectedItem = vbNullString Then
                ListBoxToolTip.SetToolTip(Ausgabe, "Im Moment ausgewählt:" & vbNewLine & vbNewLine & Mid(Ausgabe.SelectedItem.ToString, 1, 500))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Click
        If QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Checked Then
            ListBoxToolTip.Active = True
        Else
            ListBoxToolTip.Active = False
        End If
    End Sub

    Private Sub InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.Click
        If InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.Checked Then
            Save.Enabled = True
        Else
            Save.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles the picture panel, resizes the form between 387 and 1075 pixels wide and updates the
    ''' button caption. ShowPics always ends as the opposite of its value on entry.
    ''' </summary>
    Private Sub ProcPicShow()
        If ShowPics Then
            'Hide
            BilderGroup.Visible = False
            Me.Width = 387
            ShowPics = False
            BilderBlende.Text = "Bilder einblenden >>"
        Else
            'Show
            Me.Width = 1075
            BilderGroup.Visible = True
            ShowPics = True
            BilderBlende.Text = "Bilder ausblenden <<"
        End If
    End Sub

    ''' <summary>
    ''' Tries up to five times, 300 ms apart. Success leaves through Exit Do; each failure raises
    ''' the counter, the loop goes on while it is between 1 and 4, and the fifth failure shows the
    ''' error. New text is appended at the bottom, while text already listed or an empty clipboard
    ''' adds nothing.
    ''' </summary>
    Public Sub SetCBTextToList() 'Workaround to retrieve clipboard content, as this can fail short time after initializing
        Dim ClipBoardRetry As Byte = 0
        Do
            Try
                If Ausgabe.Items.Contains(My.Computer.Clipboard.GetText) = False And My.Computer.Clipboard.GetText <> vbNullString Then
                    Ausgabe.Items.Add(My.Computer.Clipboard.GetText)
                End If
                Exit Do
            Catch ex As Exception
                ClipBoardRetry = ClipBoardRetry + 1
                Threading.Thread.Sleep(300)
                If ClipBoardRetry = 5 Then
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End If
            End Try
        Loop While ClipBoardRetry < 5 And ClipBoardRetry > 0
    End Sub

    ''' <summary>
    ''' Reads one escaped entry per line and inserts the entries at the top of Ausgabe in file
    ''' order. UserDat True means a file picked by the user: a refused password only aborts, and the
    ''' session password is restored afterwards. UserDat False means the restart store: a
    ''' Text.zam-enc beside the name is preferred, and a refused password ends the program.
    ''' </summary>
    Private Sub LoadTextList(LoadFile As String, UserDat As Boolean)
        If LoadFile <> vbNullString Then
            Dim CryptType As Boolean = False
            Dim PWEntered As Boolean = False
            Dim CurrentPW As String = CryptPW
            Dim ErrorMsg As String = Nothing
            If Not UserDat Then
                ErrorMsg = "Das eingegebene Passwort war falsch!" & vbNewLine & vbNewLine & "Nochmal versuchen?"
            Else
                ErrorMsg = "Die einzulesende Textliste wurde mit einem anderen Passwort verschlüsselt!" & vbNewLine & "Dieses muss anschließend eingegeben werden." & vbNewLine & vbNewLine & "Fortfahren?"
            End If

            ' Encryption is inferred from the file name only: any path containing -enc is
            ' decrypted line by line.
            If LoadFile.Contains("-enc") Then
                CryptType = True
            ElseIf Not UserDat Then
                If IO.File.Exists(LoadFile & "-enc") Then
                    LoadFile = LoadFile & "-enc"
                    CryptType = True
                End If
            End If

            Dim Loading() As String = IO.File.ReadAllLines(LoadFile)
            Dim LoadData As String = Nothing
            Dim LdVoid As Integer = 0

            ' Blank lines are skipped, and LdVoid keeps the insert index contiguous: lines a,
            ' blank, b insert a at index 0 and b at index 1.
            For I As Integer = 0 To Loading.Length - 1
                If Not Loading(I) = vbNullString Then
                    LoadData = Loading(I)
                    If CryptType Then
                        ' The password dialog opens only before the first line is decrypted and
                        ' only when no password is set. DecrypString returning -1 counts as
                        ' failure. On Yes, CryptPW is cleared and the raw line is tried again. The
                        ' loop ends when the result is neither -1 nor the unchanged line.
                        Do
                            If PWEntered = False And CryptPW = vbNullString Then
                                TopMost = False
                                EnCryptPW.ShowDialog()
                            End If
                            LoadData = DecrypString(CryptPW, LoadData)
                            If LoadData = "-1" Then
                                Dim CrypRetry As Integer = MsgBox(ErrorMsg, MsgBoxStyle.YesNo)
                                If CrypRetry = vbNo Then
                                    If UserDat Then
                                        Exit Sub
                                    Else
                                        ' Both flags are set just before End stops the program
                                        ' outright.
                                        ForceNoSave = True
                                        ExitNoMsg = True
                                        End
                                    End If
                                Else : CryptPW = Nothing
                                    LoadData = Loading(I)
                                End If
                            End If
                        Loop Until Not LoadData = "-1" And Not LoadData = Loading(I)
                        PWEntered = True
                    End If

                    ' Undoes the escaping done by SaveTextList, so multi-line entries come back
                    ' intact.
                    LoadData = LoadData.Replace("<crlf>", vbNewLine)
                    LoadData = LoadData.Replace("<lf>", vbLf)
                    LoadData = LoadData.Replace("<cr>", vbCr)

                    Ausgabe.Items.Insert(I - LdVoid, LoadData)
                Else : LdVoid = LdVoid + 1
                End If
            Next

            ' A password typed for a user file is dropped again, so the session keeps its own
            ' password.
            If UserDat Then
                CryptPW = CurrentPW
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes every entry of Ausgabe as one line, with line breaks escaped and each line encrypted
    ''' when CryptPW is set. For the restart store (UserDat False), the name gets -enc when
    ''' encrypting; otherwise any old -enc file is deleted. LoadTextList prefers the -enc name, so a
    ''' stale encrypted file would be loaded instead.
    ''' </summary>
    Private Sub SaveTextList(FileName As String, UserDat As Boolean)
        Dim SaveFile As String = FileName

        If Not SaveFile = vbNullString Then

            If Not UserDat And Not CryptPW = vbNullString Then
                SaveFile &= "-enc"
            ElseIf Not UserDat Then
                IO.File.Delete(SaveFile & "-enc")
            End If

            ' An empty list gives a zero-length array and therefore an empty file.
            Dim SaveData(Ausgabe.Items.Count - 1) As String

            For X As Double = 0 To Ausgabe.Items.Count - 1
                SaveData(X) = Ausgabe.Items.Item(X)
                ' CRLF is replaced as one token first, so a Windows line break becomes <crlf>
                ' rather than <cr><lf>; LoadTextList reverses all three tokens.
                SaveData(X) = SaveData(X).Replace(vbCrLf, "<crlf>")
                SaveData(X) = SaveData(X).Replace(vbLf, "<lf>")
                SaveData(X) = SaveData(X).Replace(vbCr, "<cr>")
                If Not CryptPW = vbNullString Then
                    SaveData(X) = EncrypString(CryptPW, SaveData(X))
                End If
            Next

            IO.File.WriteAllLines(SaveFile, SaveData)
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the autostart copy in AppDataPath with the running executable when its
    ''' FileVersion differs from AppVersInfo. Nothing happens when no copy exists, and errors are
    ''' only shown.
    ''' </summary>
    Private Sub CheckAutoStartAppVers()
        Try
            Dim AutoStartExistingApp As String = AppDataPath & "\za-manager.exe"
            If IO.File.Exists(AutoStartExistingApp) Then
                Dim fileverAutoStart As FileVersionInfo = FileVersionInfo.GetVersionInfo(AutoStartExistingApp)
                If Not AppVersInfo = fileverAutoStart.FileVersion Then
                    IO.File.Copy(Application.ExecutablePath, AppDataPath & "\za-manager.exe", True)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the whole session to AppRestartStore in the layout Main_Load reads back: the text
    ''' list, Pic1.zam to Pic6.zam from the picture buffers, and the six hashes as Hash.zam. It is
    ''' called on closing, before an update restart and by the autosave timer.
    ''' </summary>
    Private Sub SaveCapturedData()
        Dim RestartDir As String = AppDataPath & "\AppRestartStore"
        If Not IO.Directory.Exists(RestartDir) Then
            IO.Directory.CreateDirectory(RestartDir)
        End If

        SaveTextList(RestartDir & "\Text.zam", False)

        IO.File.WriteAllBytes(RestartDir & "\Pic1.zam", Pic1.GetBuffer)
        IO.File.WriteAllBytes(RestartDir & "\Pic2.zam", Pic2.GetBuffer)
        IO.File.WriteAllBytes(RestartDir & "\Pic3.zam", Pic3.GetBuffer)
        IO.File.WriteAllBytes(RestartDir & "\Pic4.zam", Pic4.GetBuffer)
        IO.File.WriteAllBytes(RestartDir & "\Pic5.zam", Pic5.GetBuffer)
        IO.File.WriteAllBytes(RestartDir & "\Pic6.zam", Pic6.GetBuffer)

        IO.File.WriteAllLines(RestartDir & "\Hash.zam", PicChecksum)
    End Sub

    ''' <summary>
    ''' Collects the selection first and removes afterwards, because removing from Items while
    ''' enumerating SelectedItems would change the collection being walked. An entry equal to the
    ''' clipboard text needs confirmation: Yes also clears the clipboard, and No cancels the whole
    ''' deletion before anything is removed.
    ''' </summary>
    Private Sub DeleteSelectedItemsFromList()
        Dim ConfQuots(Ausgabe.SelectedItems.Count - 1) As String
        Dim ClpVar As Integer = 0

        For Each Quot As String In Ausgabe.SelectedItems
            If My.Computer.Clipboard.ContainsText() Then
                If Quot = My.Computer.Clipboard.GetText Then
                    Dim returnvar As Integer = MsgBox("Eines der ausgewählten Einträge befindet sich in der Zwischenablage:" & vbNewLine & vbNewLine & Quot & vbNewLine & vbNewLine & "Beim Löschen dieses Eintrags, wird auch die Zwischenablage geleert. Fortfahren?", MsgBoxStyle.YesNo)
                    If returnvar = vbYes Then
                        My.Computer.Clipboard.Clear()
                    Else
                        Exit Sub
                    End If
                End If
            End If
            ConfQuots(ClpVar) = Quot
            ClpVar = ClpVar + 1
        Next

        ' Remove deletes the first item equal to each collected string.
        For Each ConfirmedQuot As String In ConfQuots
            Ausgabe.Items.Remove(ConfirmedQuot)
        Next
    End Sub

    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        ' An empty PicChecksum entry marks an empty slot, so double-clicking it does nothing.
        ' Otherwise the image goes to BildBest for confirmation, or straight to the clipboard when
        ' previews are skipped; the other five boxes repeat this for their own slots.
        If Not PicChecksum(0) = vbNullString Then
            If SkipPreview = False Then
                BildBest.PictureBox1.Image = PictureBox1.Image
                BildBest.Show()
            Else
                My.Computer.Clipboard.SetImage(PictureBox1.Image)
            End If
        End If
    End Sub

    Private Sub PictureBox2_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox2.DoubleClick
        If Not PicChecksum(1) = vbNullString Then
            If SkipPreview = False Then
                BildBest.PictureBox1.Image = PictureBox2.Image
                BildBest.Show()
            Else
                My.Computer.Clipboard.SetImage(PictureBox2.Image)
            End If
        End If
    End Sub

    Private Sub PictureBox3_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox3.DoubleClick
        If Not PicChecksum(2) = vbNullString Then
            If SkipPreview = False Then
                BildBest.PictureBox1.Image = PictureBox3.Image
                BildBest.Show()
            Else
                My.Computer.Clipboard.SetImage(PictureBox3.Image)
            End If
        End If
    End Sub

    Private Sub PictureBox4_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox4.DoubleClick
        If Not PicChecksum(3) = vbNullString Then
            If SkipPreview = False Then
                BildBest.PictureBox1.Image = PictureBox4.Image
                BildBest.Show()
            Else
                My.Computer.Clipboard.SetImage(PictureBox4.Image)
            End If
        End If
    End Sub

    Private Sub PictureBox5_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox5.DoubleClick
        If Not PicChecksum(4) = vbNullString Then
            If SkipPreview = False Then
                BildBest.PictureBox1.Image = PictureBox5.Image
                BildBest.Show()
            Else
                My.Computer.Clipboard.SetImage(PictureBox5.Image)
            End If
        End If
    End Sub

    Private Sub PictureBox6_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox6.DoubleClick
        If Not PicChecksum(5) = vbNullString Then
            If SkipPreview = False Then
                BildBest.PictureBox1.Image = PictureBox6.Image
                BildBest.Show()
            Else
                My.Computer.Clipboard.SetImage(PictureBox6.Image)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Also handles Load, but without the AppStarting guard, so the thumbnails are rebuilt every
    ''' time Load is raised.
    ''' </summary>
    Private Sub BildZA_Load(sender As Object, e As EventArgs) Handles Me.Load
        ArrangePic()
    End Sub

    ''' <summary>
    ''' Rebuilds the six thumbnails from their streams and leaves a box blank when its stream is
    ''' empty. Image.FromStream keeps reading from the stream, so the streams must stay open while
    ''' the images are shown.
    ''' </summary>
    Public Sub ArrangePic()
        If Not Pic1.Length = 0 Then
            PictureBox1.Image = Image.FromStream(Pic1)
        Else
            PictureBox1.Image = Nothing
        End If

        If Not Pic2.Length = 0 Then
            PictureBox2.Image = Image.FromStream(Pic2)
        Else
            PictureBox2.Image = Nothing
        End If

        If Not Pic3.Length = 0 Then
            PictureBox3.Image = Image.FromStream(Pic3)
        Else
            PictureBox3.Image = Nothing
        End If

        If Not Pic4.Length = 0 Then
            PictureBox4.Image = Image.FromStream(Pic4)
        Else
            PictureBox4.Image = Nothing
        End If

        If Not Pic5.Length = 0 Then
            PictureBox5.Image = Image.FromStream(Pic5)
        Else
            PictureBox5.Image = Nothing
        End If

        If Not Pic6.Length = 0 Then
            PictureBox6.Image = Image.FromStream(Pic6)
        Else
            PictureBox6.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Compacts the picture slots so the occupied ones are 1 to k with no gaps, moving each hash
    ''' with its stream, then redraws the thumbnails.
    ''' </summary>
    Public Sub RemoveEmptySlots()
        Dim PicEmptyCounter As Integer = 0
        Dim ExistingStream As String = Nothing
        Dim CompatStream As String = Nothing
        Dim PicNowExistInStream As Boolean = False

        Do
            ' One pass moves each slot down into an empty slot below it and clears the source; the
            ' loop relies on ClearPicN leaving Length at 0.
            If Pic1.Length = 0 Then
                Pic2.WriteTo(Pic1)
                ClearPic2()
                PicChecksum(0) = PicChecksum(1)
                PicChecksum(1) = Nothing
            End If

            If Pic2.Length = 0 Then
                Pic3.WriteTo(Pic2)
                ClearPic3()
                PicChecksum(1) = PicChecksum(2)
                PicChecksum(2) = Nothing
            End If

            If Pic3.Length = 0 Then
                Pic4.WriteTo(Pic3)
                ClearPic4()
                PicChecksum(2) = PicChecksum(3)
                PicChecksum(3) = Nothing
            End If

            If Pic4.Length = 0 Then
                Pic5.WriteTo(Pic4)
                ClearPic5()
                PicChecksum(3) = PicChecksum(4)
                PicChecksum(4) = Nothing
            End If

            If Pic5.Length = 0 Then
                Pic6.WriteTo(Pic5)
                ClearPic6()
                PicChecksum(4) = PicChecksum(5)
                PicChecksum(5) = Nothing
            End If

            ' ExistingStream lists the digits of occupied slots, and CompatStream lists 1 to k for
            ' k occupied slots; the loop stops when the two match. With slots 2, 4, 5 and 6
            ' filled, the first pass gives 1345 and the second 1234. With every slot empty, both
            ' stay Nothing and the loop ends at once.
            PicEmptyCounter = 0
            ExistingStream = Nothing

            If Pic1.Length = 0 Then
                PicEmptyCounter = PicEmptyCounter + 1
            Else : ExistingStream = ExistingStream & "1"
            End If

            If Pic2.Length = 0 Then
                PicEmptyCounter = PicEmptyCounter + 1
            Else : ExistingStream = ExistingStream & "2"
            End If

            If Pic3.Length = 0 Then
                PicEmptyCounter = PicEmptyCounter + 1
            Else : ExistingStream = ExistingStream & "3"
            End If

            If Pic4.Length = 0 Then
                PicEmptyCounter = PicEmptyCounter + 1
            Else : ExistingStream = ExistingStream & "4"
            End If

            If Pic5.Length = 0 Then
                PicEmptyCounter = PicEmptyCounter + 1
            Else : ExistingStream = ExistingStream & "5"
            End If

            If Pic6.Length = 0 Then
                PicEmptyCounter = PicEmptyCounter + 1
            Else : ExistingStream = ExistingStream & "6"
            End If

            CompatStream = Nothing

            For cmpctr As Byte = 1 To 6 - PicEmptyCounter
                CompatStream = CompatStream & cmpctr
            Next

            If CompatStream = ExistingStream Then
                PicNowExistInStream = True
            End If

        Loop Until PicNowExistInStream

        ArrangePic()
    End Sub

    Private Sub bPic1_Click(sender As Object, e As EventArgs) Handles bPic1.Click
        ' Each remove button clears its own slot and then compacts the rest.
        ClearPic1()
        RemoveEmptySlots()
    End Sub

    Private Sub bPic2_Click(sender As Object, e As EventArgs) Handles bPic2.Click
        ClearPic2()
        RemoveEmptySlots()
    End Sub

    Private Sub bPic3_Click(sender As Object, e As EventArgs) Handles bPic3.Click
        ClearPic3()
        RemoveEmptySlots()
    End Sub

    Private Sub bPic4_Click(sender As Object, e As EventArgs) Handles bPic4.Click
        ClearPic4()
        RemoveEmptySlots()
    End Sub

    Private Sub bPic5_Click(sender As Object, e As EventArgs) Handles bPic5.Click
        ClearPic5()
        RemoveEmptySlots()
    End Sub

    Private Sub bPic6_Click(sender As Object, e As EventArgs) Handles bPic6.Click
        ClearPic6()
        RemoveEmptySlots()
    End Sub

    Private Sub VorschauUeberspringenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VorschauUeberspringenToolStripMenuItem.Click
        SkipPreview = VorschauUeberspringenToolStripMenuItem.Checked
    End Sub

    Private Sub EintragOhneBestätigungZurückkopierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EintragOhneBestätigungZurückkopierenToolStripMenuItem.Click
        ' SkipConfirm is the same flag the Confirmation config key sets at start-up.
        SkipConfirm = EintragOhneBestätigungZurückkopierenToolStripMenuItem.Checked
    End Sub
End Class
