<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShortZA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShortZA))
        Me.ZAPreview = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'ZAPreview
        '
        Me.ZAPreview.BackColor = System.Drawing.Color.White
        Me.ZAPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ZAPreview.Location = New System.Drawing.Point(12, 12)
        Me.ZAPreview.Name = "ZAPreview"
        Me.ZAPreview.ReadOnly = True
        Me.ZAPreview.Size = New System.Drawing.Size(379, 305)
        Me.ZAPreview.TabIndex = 0
        Me.ZAPreview.Text = ""
        '
        'ShortZA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 329)
        Me.Controls.Add(Me.ZAPreview)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(409, 357)
        Me.Name = "ShortZA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Schnellzugriff"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ZAPreview As RichTextBox
End Class
