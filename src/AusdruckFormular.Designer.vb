<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AusdruckFormular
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AusdruckFormular))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.AusdruckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LadenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadButton = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DruckenButton = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.FlowDocViewerUserControl11 = New KrEditor_Mini_1_9_5.FlowDocViewerUserControl1()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AusdruckToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(863, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AusdruckToolStripMenuItem
        '
        Me.AusdruckToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DruckenToolStripMenuItem, Me.SpeichernToolStripMenuItem, Me.LadenToolStripMenuItem, Me.ToolStripSeparator1, Me.BeendenToolStripMenuItem})
        Me.AusdruckToolStripMenuItem.Name = "AusdruckToolStripMenuItem"
        Me.AusdruckToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.AusdruckToolStripMenuItem.Text = "&Datei"
        '
        'DruckenToolStripMenuItem
        '
        Me.DruckenToolStripMenuItem.Image = My.Resources.printer
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        Me.DruckenToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.DruckenToolStripMenuItem.Text = "&Drucken"
        Me.DruckenToolStripMenuItem.ToolTipText = "Ausdruck des Tilgungsplanes über Ihren Drucker."
        '
        'SpeichernToolStripMenuItem
        '
        Me.SpeichernToolStripMenuItem.Image = My.Resources.save_accept
        Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        Me.SpeichernToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.SpeichernToolStripMenuItem.Text = "&Speichern"
        Me.SpeichernToolStripMenuItem.ToolTipText = "Der Tilgungsplan wird als XAML-Dokument (Flussdokument) abgespeichert."
        '
        'LadenToolStripMenuItem
        '
        Me.LadenToolStripMenuItem.Image = My.Resources.folder_open_document_text
        Me.LadenToolStripMenuItem.Name = "LadenToolStripMenuItem"
        Me.LadenToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.LadenToolStripMenuItem.Text = "&Laden"
        Me.LadenToolStripMenuItem.ToolTipText = "Hier können Sie einen abgespeicherten Tilgungsplan in die" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Druckansi" & _
    "cht laden."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(123, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Image = My.Resources.fileclose
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.BeendenToolStripMenuItem.Text = "&Beenden"
        Me.BeendenToolStripMenuItem.ToolTipText = "Schließt des Ausdruck-Fenster."
        '
        'LoadButton
        '
        Me.LoadButton.Image = My.Resources.folder_open_document_text
        Me.LoadButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LoadButton.Location = New System.Drawing.Point(85, 536)
        Me.LoadButton.Name = "LoadButton"
        Me.LoadButton.Size = New System.Drawing.Size(178, 23)
        Me.LoadButton.TabIndex = 2
        Me.LoadButton.Text = "XAML &Laden"
        Me.LoadButton.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.save_accept
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(331, 536)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(175, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "XAML &Speichern"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DruckenButton
        '
        Me.DruckenButton.Image = My.Resources.printer
        Me.DruckenButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DruckenButton.Location = New System.Drawing.Point(574, 536)
        Me.DruckenButton.Name = "DruckenButton"
        Me.DruckenButton.Size = New System.Drawing.Size(175, 23)
        Me.DruckenButton.TabIndex = 4
        Me.DruckenButton.Text = "&Drucken"
        Me.DruckenButton.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xaml"
        Me.SaveFileDialog1.Filter = "XAML-Datei|*.xaml"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "XAML-Datei|*.xaml"
        '
        'ElementHost1
        '
        Me.ElementHost1.AutoSize = True
        Me.ElementHost1.Location = New System.Drawing.Point(22, 27)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(802, 472)
        Me.ElementHost1.TabIndex = 0
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Me.FlowDocViewerUserControl11
        '
        'AusdruckFormular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(863, 570)
        Me.Controls.Add(Me.DruckenButton)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.LoadButton)
        Me.Controls.Add(Me.ElementHost1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "AusdruckFormular"
        Me.Text = "Ausdruck"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents AusdruckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DruckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LadenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend FlowDocViewerUserControl11 As KrEditor_Mini_1_9_5.FlowDocViewerUserControl1
    Friend WithEvents LoadButton As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DruckenButton As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
