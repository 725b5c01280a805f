<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Info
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Info))
        Me.lblCbr = New System.Windows.Forms.Label()
        Me.ProgName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Spende = New System.Windows.Forms.PictureBox()
        CType(Me.Spende, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCbr
        '
        Me.lblCbr.AutoSize = True
        Me.lblCbr.Location = New System.Drawing.Point(13, 29)
        Me.lblCbr.Name = "lblCbr"
        Me.lblCbr.Size = New System.Drawing.Size(51, 13)
        Me.lblCbr.TabIndex = 0
        Me.lblCbr.Text = "Copyright"
        '
        'ProgName
        '
        Me.ProgName.AutoSize = True
        Me.ProgName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgName.Location = New System.Drawing.Point(12, 9)
        Me.ProgName.Name = "ProgName"
        Me.ProgName.Size = New System.Drawing.Size(108, 20)
        Me.ProgName.TabIndex = 1
        Me.ProgName.Text = "ZA-Manager"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Webseite:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(64, 62)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(123, 13)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "https://www.melbetro.de"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(13, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(207, 78)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Dieses Programm ist Freeware und darf unbegrentzt weitergeben werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Veränderungen/Mo" &
    "difizierungen an dieser Software sind verboten."
        '
        'Spende
        '
        Me.Spende.BackColor = System.Drawing.Color.Transparent
        Me.Spende.BackgroundImage = My.Resources.Resources.Spende
        Me.Spende.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Spende.Location = New System.Drawing.Point(16, 174)
        Me.Spende.Name = "Spende"
        Me.Spende.Size = New System.Drawing.Size(204, 70)
        Me.Spende.TabIndex = 6
        Me.Spende.TabStop = False
        '
        'Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(232, 261)
        Me.Controls.Add(Me.Spende)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ProgName)
        Me.Controls.Add(Me.lblCbr)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Info"
        CType(Me.Spende, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCbr As Label
    Friend WithEvents ProgName As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label4 As Label
    Friend WithEvents Spende As PictureBox
End Class
