<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Ausgabe = New System.Windows.Forms.ListBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Ico = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.UpdateMeldung = New System.ComponentModel.BackgroundWorker()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmerImVordergrundHaltenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusblendenStattMinimierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VorschauUeberspringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EintragOhneBestätigungZurückkopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaxEntries = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextlisteBeimBeendenSpeichernToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutomatischMitWindowsStartenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextlisteLadenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextlisteSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeKomplettLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextlisteDurchsuchenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchnellzugriffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AktuelleZwischenablageLeerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Hilfe = New System.Windows.Forms.ToolStripMenuItem()
        Me.AufUpdatesPrüfenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FehlerMeldenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextGroupe = New System.Windows.Forms.GroupBox()
        Me.BilderGroup = New System.Windows.Forms.GroupBox()
        Me.bPic6 = New System.Windows.Forms.Button()
        Me.bPic5 = New System.Windows.Forms.Button()
        Me.bPic4 = New System.Windows.Forms.Button()
        Me.bPic3 = New System.Windows.Forms.Button()
        Me.bPic2 = New System.Windows.Forms.Button()
        Me.bPic1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.BilderBlende = New System.Windows.Forms.Button()
        Me.CheckClipBoard = New System.Windows.Forms.Timer(Me.components)
        Me.Restarttest = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TextSaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.UpdateSaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Save = New System.Windows.Forms.Timer(Me.components)
        Me.ListBoxToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TextGroupe.SuspendLayout()
        Me.BilderGroup.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ausgabe
        '
        Me.Ausgabe.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ausgabe.FormattingEnabled = True
        Me.Ausgabe.HorizontalExtent = 3
        Me.Ausgabe.HorizontalScrollbar = True
        Me.Ausgabe.ItemHeight = 16
        Me.Ausgabe.Location = New System.Drawing.Point(7, 19)
        Me.Ausgabe.Name = "Ausgabe"
        Me.Ausgabe.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.Ausgabe.Size = New System.Drawing.Size(340, 388)
        Me.Ausgabe.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 418)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(342, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Ausgewähltes löschen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Ico
        '
        Me.Ico.Icon = CType(resources.GetObject("Ico.Icon"), System.Drawing.Icon)
        Me.Ico.Text = "CBoardManager"
        Me.Ico.Visible = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(19, 480)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(165, 23)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Ausblenden"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'UpdateMeldung
        '
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.ExtrasToolStripMenuItem, Me.HilfeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(1069, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImmerImVordergrundHaltenToolStripMenuItem, Me.AusblendenStattMinimierenToolStripMenuItem, Me.QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem, Me.VorschauUeberspringenToolStripMenuItem, Me.EintragOhneBestätigungZurückkopierenToolStripMenuItem, Me.BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripSeparator2, Me.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem, Me.TextlisteBeimBeendenSpeichernToolStripMenuItem1, Me.InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem, Me.AutomatischMitWindowsStartenToolStripMenuItem, Me.ToolStripSeparator3, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.DateiToolStripMenuItem.Text = "Programm"
        '
        'ImmerImVordergrundHaltenToolStripMenuItem
        '
        Me.ImmerImVordergrundHaltenToolStripMenuItem.Checked = True
        Me.ImmerImVordergrundHaltenToolStripMenuItem.CheckOnClick = True
        Me.ImmerImVordergrundHaltenToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ImmerImVordergrundHaltenToolStripMenuItem.Name = "ImmerImVordergrundHaltenToolStripMenuItem"
        Me.ImmerImVordergrundHaltenToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.ImmerImVordergrundHaltenToolStripMenuItem.Text = "Immer im Vordergrund halten"
        '
        'AusblendenStattMinimierenToolStripMenuItem
        '
        Me.AusblendenStattMinimierenToolStripMenuItem.CheckOnClick = True
        Me.AusblendenStattMinimierenToolStripMenuItem.Name = "AusblendenStattMinimierenToolStripMenuItem"
        Me.AusblendenStattMinimierenToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.AusblendenStattMinimierenToolStripMenuItem.Text = "Ausblenden statt minimieren"
        '
        'QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem
        '
        Me.QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Checked = True
        Me.QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.CheckOnClick = True
        Me.QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Name = "QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem"
        Me.QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem.Text = "Quickinfo für ausgewählte Texteinträge anzeigen"
        '
        'VorschauUeberspringenToolStripMenuItem
        '
        Me.VorschauUeberspringenToolStripMenuItem.CheckOnClick = True
        Me.VorschauUeberspringenToolStripMenuItem.Name = "VorschauUeberspringenToolStripMenuItem"
        Me.VorschauUeberspringenToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.VorschauUeberspringenToolStripMenuItem.Text = "Bildvorschau überspringen"
        '
        'EintragOhneBestätigungZurückkopierenToolStripMenuItem
        '
        Me.EintragOhneBestätigungZurückkopierenToolStripMenuItem.CheckOnClick = True
        Me.EintragOhneBestätigungZurückkopierenToolStripMenuItem.Name = "EintragOhneBestätigungZurückkopierenToolStripMenuItem"
        Me.EintragOhneBestätigungZurückkopierenToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.EintragOhneBestätigungZurückkopierenToolStripMenuItem.Text = "Texteintrag ohne Bestätigung zurückkopieren"
        '
        'BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem
        '
        Me.BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Name = "BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem"
        Me.BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem.Text = "Bilder immer sofort als JPEG speichern"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaxEntries})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(330, 22)
        Me.ToolStripMenuItem1.Text = "Maximal zu haltende Einträge"
        '
        'MaxEntries
        '
        Me.MaxEntries.Name = "MaxEntries"
        Me.MaxEntries.Size = New System.Drawing.Size(100, 23)
        Me.MaxEntries.Text = "1000"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(327, 6)
        '
        'TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem
        '
        Me.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.CheckOnClick = True
        Me.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Name = "TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem"
        Me.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem.Text = "Textliste immer verschlüsselt speichern"
        '
        'TextlisteBeimBeendenSpeichernToolStripMenuItem1
        '
        Me.TextlisteBeimBeendenSpeichernToolStripMenuItem1.CheckOnClick = True
        Me.TextlisteBeimBeendenSpeichernToolStripMenuItem1.Name = "TextlisteBeimBeendenSpeichernToolStripMenuItem1"
        Me.TextlisteBeimBeendenSpeichernToolStripMenuItem1.Size = New System.Drawing.Size(330, 22)
        Me.TextlisteBeimBeendenSpeichernToolStripMenuItem1.Text = "Textliste beim Beenden speichern"
        '
        'InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem
        '
        Me.InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.Checked = True
        Me.InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.CheckOnClick = True
        Me.InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.Name = "InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem"
        Me.InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem.Text = "Inhalte gegen Verlust bei Absturz sichern"
        '
        'AutomatischMitWindowsStartenToolStripMenuItem
        '
        Me.AutomatischMitWindowsStartenToolStripMenuItem.CheckOnClick = True
        Me.AutomatischMitWindowsStartenToolStripMenuItem.Name = "AutomatischMitWindowsStartenToolStripMenuItem"
        Me.AutomatischMitWindowsStartenToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.AutomatischMitWindowsStartenToolStripMenuItem.Text = "Automatisch mit Windows starten"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(327, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TextlisteLadenToolStripMenuItem, Me.TextlisteSpeichernToolStripMenuItem, Me.ListeKomplettLöschenToolStripMenuItem, Me.TextlisteDurchsuchenToolStripMenuItem, Me.SchnellzugriffToolStripMenuItem, Me.ToolStripSeparator1, Me.AktuelleZwischenablageLeerenToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'TextlisteLadenToolStripMenuItem
        '
        Me.TextlisteLadenToolStripMenuItem.Name = "TextlisteLadenToolStripMenuItem"
        Me.TextlisteLadenToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.TextlisteLadenToolStripMenuItem.Text = "Textliste laden"
        '
        'TextlisteSpeichernToolStripMenuItem
        '
        Me.TextlisteSpeichernToolStripMenuItem.Name = "TextlisteSpeichernToolStripMenuItem"
        Me.TextlisteSpeichernToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.TextlisteSpeichernToolStripMenuItem.Text = "Textliste speichern"
        '
        'ListeKomplettLöschenToolStripMenuItem
        '
        Me.ListeKomplettLöschenToolStripMenuItem.Name = "ListeKomplettLöschenToolStripMenuItem"
        Me.ListeKomplettLöschenToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ListeKomplettLöschenToolStripMenuItem.Text = "Textliste komplett löschen"
        '
        'TextlisteDurchsuchenToolStripMenuItem
        '
        Me.TextlisteDurchsuchenToolStripMenuItem.Name = "TextlisteDurchsuchenToolStripMenuItem"
        Me.TextlisteDurchsuchenToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.TextlisteDurchsuchenToolStripMenuItem.Text = "Textliste durchsuchen"
        '
        'SchnellzugriffToolStripMenuItem
        '
        Me.SchnellzugriffToolStripMenuItem.Name = "SchnellzugriffToolStripMenuItem"
        Me.SchnellzugriffToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.SchnellzugriffToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SchnellzugriffToolStripMenuItem.Text = "Schnellzugriff"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(237, 6)
        '
        'AktuelleZwischenablageLeerenToolStripMenuItem
        '
        Me.AktuelleZwischenablageLeerenToolStripMenuItem.Name = "AktuelleZwischenablageLeerenToolStripMenuItem"
        Me.AktuelleZwischenablageLeerenToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AktuelleZwischenablageLeerenToolStripMenuItem.Text = "Aktuelle Zwischenablage leeren"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Hilfe, Me.AufUpdatesPrüfenToolStripMenuItem, Me.FehlerMeldenToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'Hilfe
        '
        Me.Hilfe.Name = "Hilfe"
        Me.Hilfe.Size = New System.Drawing.Size(177, 22)
        Me.Hilfe.Text = "Hilfe"
        '
        'AufUpdatesPrüfenToolStripMenuItem
        '
        Me.AufUpdatesPrüfenToolStripMenuItem.Name = "AufUpdatesPrüfenToolStripMenuItem"
        Me.AufUpdatesPrüfenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AufUpdatesPrüfenToolStripMenuItem.Text = "Auf Updates prüfen"
        '
        'FehlerMeldenToolStripMenuItem
        '
        Me.FehlerMeldenToolStripMenuItem.Name = "FehlerMeldenToolStripMenuItem"
        Me.FehlerMeldenToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.FehlerMeldenToolStripMenuItem.Text = "Fehler melden"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'TextGroupe
        '
        Me.TextGroupe.Controls.Add(Me.Ausgabe)
        Me.TextGroupe.Controls.Add(Me.Button2)
        Me.TextGroupe.Location = New System.Drawing.Point(12, 27)
        Me.TextGroupe.Name = "TextGroupe"
        Me.TextGroupe.Size = New System.Drawing.Size(354, 447)
        Me.TextGroupe.TabIndex = 15
        Me.TextGroupe.TabStop = False
        Me.TextGroupe.Text = "Text"
        '
        'BilderGroup
        '
        Me.BilderGroup.Controls.Add(Me.bPic6)
        Me.BilderGroup.Controls.Add(Me.bPic5)
        Me.BilderGroup.Controls.Add(Me.bPic4)
        Me.BilderGroup.Controls.Add(Me.bPic3)
        Me.BilderGroup.Controls.Add(Me.bPic2)
        Me.BilderGroup.Controls.Add(Me.bPic1)
        Me.BilderGroup.Controls.Add(Me.PictureBox1)
        Me.BilderGroup.Controls.Add(Me.PictureBox2)
        Me.BilderGroup.Controls.Add(Me.PictureBox6)
        Me.BilderGroup.Controls.Add(Me.PictureBox3)
        Me.BilderGroup.Controls.Add(Me.PictureBox5)
        Me.BilderGroup.Controls.Add(Me.PictureBox4)
        Me.BilderGroup.Location = New System.Drawing.Point(372, 27)
        Me.BilderGroup.Name = "BilderGroup"
        Me.BilderGroup.Size = New System.Drawing.Size(684, 476)
        Me.BilderGroup.TabIndex = 16
        Me.BilderGroup.TabStop = False
        Me.BilderGroup.Text = "Bilder"
        '
        'bPic6
        '
        Me.bPic6.BackColor = System.Drawing.Color.Transparent
        Me.bPic6.BackgroundImage = My.Resources.Resources.delete
        Me.bPic6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bPic6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bPic6.ForeColor = System.Drawing.Color.Black
        Me.bPic6.Location = New System.Drawing.Point(655, 245)
        Me.bPic6.Name = "bPic6"
        Me.bPic6.Size = New System.Drawing.Size(23, 23)
        Me.bPic6.TabIndex = 23
        Me.bPic6.UseVisualStyleBackColor = False
        '
        'bPic5
        '
        Me.bPic5.BackColor = System.Drawing.Color.Transparent
        Me.bPic5.BackgroundImage = My.Resources.Resources.delete
        Me.bPic5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bPic5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bPic5.ForeColor = System.Drawing.Color.Black
        Me.bPic5.Location = New System.Drawing.Point(429, 245)
        Me.bPic5.Name = "bPic5"
        Me.bPic5.Size = New System.Drawing.Size(23, 23)
        Me.bPic5.TabIndex = 22
        Me.bPic5.UseVisualStyleBackColor = False
        '
        'bPic4
        '
        Me.bPic4.BackColor = System.Drawing.Color.Transparent
        Me.bPic4.BackgroundImage = My.Resources.Resources.delete
        Me.bPic4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bPic4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bPic4.ForeColor = System.Drawing.Color.Black
        Me.bPic4.Location = New System.Drawing.Point(203, 245)
        Me.bPic4.Name = "bPic4"
        Me.bPic4.Size = New System.Drawing.Size(23, 23)
        Me.bPic4.TabIndex = 21
        Me.bPic4.UseVisualStyleBackColor = False
        '
        'bPic3
        '
        Me.bPic3.BackColor = System.Drawing.Color.Transparent
        Me.bPic3.BackgroundImage = My.Resources.Resources.delete
        Me.bPic3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bPic3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bPic3.ForeColor = System.Drawing.Color.Black
        Me.bPic3.Location = New System.Drawing.Point(655, 19)
        Me.bPic3.Name = "bPic3"
        Me.bPic3.Size = New System.Drawing.Size(23, 23)
        Me.bPic3.TabIndex = 20
        Me.bPic3.UseVisualStyleBackColor = False
        '
        'bPic2
        '
        Me.bPic2.BackColor = System.Drawing.Color.Transparent
        Me.bPic2.BackgroundImage = My.Resources.Resources.delete
        Me.bPic2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bPic2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bPic2.ForeColor = System.Drawing.Color.Black
        Me.bPic2.Location = New System.Drawing.Point(429, 19)
        Me.bPic2.Name = "bPic2"
        Me.bPic2.Size = New System.Drawing.Size(23, 23)
        Me.bPic2.TabIndex = 19
        Me.bPic2.UseVisualStyleBackColor = False
        '
        'bPic1
        '
        Me.bPic1.BackColor = System.Drawing.Color.Transparent
        Me.bPic1.BackgroundImage = My.Resources.Resources.delete
        Me.bPic1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.bPic1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bPic1.ForeColor = System.Drawing.Color.Black
        Me.bPic1.Location = New System.Drawing.Point(203, 19)
        Me.bPic1.Name = "bPic1"
        Me.bPic1.Size = New System.Drawing.Size(23, 23)
        Me.bPic1.TabIndex = 18
        Me.bPic1.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(6, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(220, 220)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(232, 19)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(220, 220)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.White
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Location = New System.Drawing.Point(458, 245)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(220, 220)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox6.TabIndex = 14
        Me.PictureBox6.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(458, 19)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(220, 220)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Location = New System.Drawing.Point(232, 245)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(220, 220)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 13
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Location = New System.Drawing.Point(6, 245)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(220, 220)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 12
        Me.PictureBox4.TabStop = False
        '
        'BilderBlende
        '
        Me.BilderBlende.Location = New System.Drawing.Point(195, 480)
        Me.BilderBlende.Name = "BilderBlende"
        Me.BilderBlende.Size = New System.Drawing.Size(165, 23)
        Me.BilderBlende.TabIndex = 17
        Me.BilderBlende.Text = "Bilder ausblenden <<"
        Me.BilderBlende.UseVisualStyleBackColor = True
        '
        'CheckClipBoard
        '
        Me.CheckClipBoard.Enabled = True
        Me.CheckClipBoard.Interval = 1000
        '
        'Restarttest
        '
        Me.Restarttest.AutoSize = True
        Me.Restarttest.Location = New System.Drawing.Point(980, 4)
        Me.Restarttest.Name = "Restarttest"
        Me.Restarttest.Size = New System.Drawing.Size(77, 17)
        Me.Restarttest.TabIndex = 15
        Me.Restarttest.Text = "Restarttest"
        Me.Restarttest.UseVisualStyleBackColor = True
        Me.Restarttest.Visible = False
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "zamtxt"
        Me.OpenFileDialog.Filter = "ZA-Manager Textlisten|*.zamtxt; *zamtxt-enc|Alle Dateien|*.*"
        '
        'TextSaveDialog
        '
        Me.TextSaveDialog.DefaultExt = "zamtxt"
        Me.TextSaveDialog.Filter = "ZA-Manager Textlisten|*.zamtxt"
        '
        'UpdateSaveDialog
        '
        Me.UpdateSaveDialog.AddExtension = False
        Me.UpdateSaveDialog.FileName = "ZA-Manager.exe"
        Me.UpdateSaveDialog.Filter = "Alle Dateien|*.*"
        '
        'Save
        '
        Me.Save.Enabled = True
        Me.Save.Interval = 60000
        '
        'ListBoxToolTip
        '
        Me.ListBoxToolTip.AutoPopDelay = 5000
        Me.ListBoxToolTip.InitialDelay = 2000
        Me.ListBoxToolTip.ReshowDelay = 100
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1069, 517)
        Me.Controls.Add(Me.Restarttest)
        Me.Controls.Add(Me.BilderBlende)
        Me.Controls.Add(Me.BilderGroup)
        Me.Controls.Add(Me.TextGroupe)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Button4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZA-Manager"
        Me.TopMost = True
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TextGroupe.ResumeLayout(False)
        Me.BilderGroup.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Ausgabe As ListBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Ico As NotifyIcon
    Friend WithEvents Button4 As Button
    Friend WithEvents UpdateMeldung As System.ComponentModel.BackgroundWorker
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents DateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExtrasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListeKomplettLöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents TextGroupe As GroupBox
    Friend WithEvents BilderGroup As GroupBox
    Friend WithEvents AktuelleZwischenablageLeerenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Hilfe As ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BilderBlende As Button
    Friend WithEvents CheckClipBoard As Timer
    Friend WithEvents Restarttest As CheckBox
    Friend WithEvents TextlisteSpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextlisteLadenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents TextSaveDialog As SaveFileDialog
    Friend WithEvents AusblendenStattMinimierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents AutomatischMitWindowsStartenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents TextlisteBeimBeendenSpeichernToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents TextlisteImmerVerschlüsseltSpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpdateSaveDialog As SaveFileDialog
    Friend WithEvents AufUpdatesPrüfenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextlisteDurchsuchenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SchnellzugriffToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FehlerMeldenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents MaxEntries As ToolStripTextBox
    Friend WithEvents Save As Timer
    Friend WithEvents ImmerImVordergrundHaltenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents BilderImmerSofortAlsJPEGSpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents bPic1 As Button
    Friend WithEvents bPic6 As Button
    Friend WithEvents bPic5 As Button
    Friend WithEvents bPic4 As Button
    Friend WithEvents bPic3 As Button
    Friend WithEvents bPic2 As Button
    Friend WithEvents ListBoxToolTip As ToolTip
    Friend WithEvents QuickinfoFürAusgewählteTexteinträgeAnzeigenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InhalteGegenVerlustBeiAbsturzSichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VorschauUeberspringenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EintragOhneBestätigungZurückkopierenToolStripMenuItem As ToolStripMenuItem
End Class
