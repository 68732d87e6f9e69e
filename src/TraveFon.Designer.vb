<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TraveFon
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NuovoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SalvaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DatiGeneraliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LunghezzaTrattiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CarichiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RisultatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreaFileDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgrLbl = New System.Windows.Forms.Label
        Me.VersLbl = New System.Windows.Forms.Label
        Me.SalvaRisultatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.DatiToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(292, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoToolStripMenuItem, Me.ApriToolStripMenuItem, Me.SalvaToolStripMenuItem1, Me.EsciToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NuovoToolStripMenuItem
        '
        Me.NuovoToolStripMenuItem.Name = "NuovoToolStripMenuItem"
        Me.NuovoToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.NuovoToolStripMenuItem.Text = "Nuovo file dati"
        '
        'ApriToolStripMenuItem
        '
        Me.ApriToolStripMenuItem.Name = "ApriToolStripMenuItem"
        Me.ApriToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ApriToolStripMenuItem.Text = "Apri file dati"
        '
        'SalvaToolStripMenuItem1
        '
        Me.SalvaToolStripMenuItem1.Name = "SalvaToolStripMenuItem1"
        Me.SalvaToolStripMenuItem1.Size = New System.Drawing.Size(154, 22)
        Me.SalvaToolStripMenuItem1.Text = "Salva file dati"
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.EsciToolStripMenuItem.Text = "Esci"
        '
        'DatiToolStripMenuItem
        '
        Me.DatiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatiGeneraliToolStripMenuItem, Me.LunghezzaTrattiToolStripMenuItem, Me.CarichiToolStripMenuItem, Me.RisultatiToolStripMenuItem, Me.SalvaRisultatiToolStripMenuItem, Me.CreaFileDXFToolStripMenuItem})
        Me.DatiToolStripMenuItem.Name = "DatiToolStripMenuItem"
        Me.DatiToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.DatiToolStripMenuItem.Text = "Dati"
        '
        'DatiGeneraliToolStripMenuItem
        '
        Me.DatiGeneraliToolStripMenuItem.Name = "DatiGeneraliToolStripMenuItem"
        Me.DatiGeneraliToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.DatiGeneraliToolStripMenuItem.Text = "Dati generali"
        '
        'LunghezzaTrattiToolStripMenuItem
        '
        Me.LunghezzaTrattiToolStripMenuItem.Enabled = False
        Me.LunghezzaTrattiToolStripMenuItem.Name = "LunghezzaTrattiToolStripMenuItem"
        Me.LunghezzaTrattiToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.LunghezzaTrattiToolStripMenuItem.Text = "Lunghezza tratti"
        '
        'CarichiToolStripMenuItem
        '
        Me.CarichiToolStripMenuItem.Enabled = False
        Me.CarichiToolStripMenuItem.Name = "CarichiToolStripMenuItem"
        Me.CarichiToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CarichiToolStripMenuItem.Text = "Carichi sulla trave"
        '
        'RisultatiToolStripMenuItem
        '
        Me.RisultatiToolStripMenuItem.Enabled = False
        Me.RisultatiToolStripMenuItem.Name = "RisultatiToolStripMenuItem"
        Me.RisultatiToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RisultatiToolStripMenuItem.Text = "Visualizza risultati"
        '
        'CreaFileDXFToolStripMenuItem
        '
        Me.CreaFileDXFToolStripMenuItem.Enabled = False
        Me.CreaFileDXFToolStripMenuItem.Name = "CreaFileDXFToolStripMenuItem"
        Me.CreaFileDXFToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CreaFileDXFToolStripMenuItem.Text = "Crea file DXF"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.InfoToolStripMenuItem.Text = "Informazioni su..."
        '
        'ProgrLbl
        '
        Me.ProgrLbl.AutoSize = True
        Me.ProgrLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgrLbl.Location = New System.Drawing.Point(20, 40)
        Me.ProgrLbl.MinimumSize = New System.Drawing.Size(254, 0)
        Me.ProgrLbl.Name = "ProgrLbl"
        Me.ProgrLbl.Size = New System.Drawing.Size(254, 17)
        Me.ProgrLbl.TabIndex = 1
        Me.ProgrLbl.Text = "TraveFon"
        Me.ProgrLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VersLbl
        '
        Me.VersLbl.AutoSize = True
        Me.VersLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersLbl.Location = New System.Drawing.Point(12, 57)
        Me.VersLbl.MinimumSize = New System.Drawing.Size(268, 0)
        Me.VersLbl.Name = "VersLbl"
        Me.VersLbl.Size = New System.Drawing.Size(268, 15)
        Me.VersLbl.TabIndex = 5
        Me.VersLbl.Text = "versione 2"
        Me.VersLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalvaRisultatiToolStripMenuItem
        '
        Me.SalvaRisultatiToolStripMenuItem.Enabled = False
        Me.SalvaRisultatiToolStripMenuItem.Name = "SalvaRisultatiToolStripMenuItem"
        Me.SalvaRisultatiToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SalvaRisultatiToolStripMenuItem.Text = "Salva risultati"
        '
        'TraveFon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.VersLbl)
        Me.Controls.Add(Me.ProgrLbl)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "TraveFon"
        Me.Text = "TraveFon 2011"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatiGeneraliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LunghezzaTrattiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CarichiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreaFileDXFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgrLbl As System.Windows.Forms.Label
    Friend WithEvents RisultatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersLbl As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaRisultatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
