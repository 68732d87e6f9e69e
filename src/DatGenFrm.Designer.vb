<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatGenFrm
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.nCCTxt = New System.Windows.Forms.TextBox()
        Me.nPilTxt = New System.Windows.Forms.TextBox()
        Me.nCCLbl = New System.Windows.Forms.Label()
        Me.nPilLbl = New System.Windows.Forms.Label()
        Me.EscBtn = New System.Windows.Forms.Button()
        Me.TraveLbl = New System.Windows.Forms.Label()
        Me.ItraTxt = New System.Windows.Forms.TextBox()
        Me.BtraTxt = New System.Windows.Forms.TextBox()
        Me.ItraLbl = New System.Windows.Forms.Label()
        Me.BtraLbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.kWnklTxt = New System.Windows.Forms.TextBox()
        Me.kWnklLbl = New System.Windows.Forms.Label()
        Me.TerrenoLbl = New System.Windows.Forms.Label()
        Me.EtraTxt = New System.Windows.Forms.TextBox()
        Me.EtraLbl = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(29, 290)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(93, 23)
        Me.OkBtn.TabIndex = 6
        Me.OkBtn.Text = "Ok"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'nCCTxt
        '
        Me.nCCTxt.Location = New System.Drawing.Point(209, 47)
        Me.nCCTxt.Name = "nCCTxt"
        Me.nCCTxt.Size = New System.Drawing.Size(65, 20)
        Me.nCCTxt.TabIndex = 1
        '
        'nPilTxt
        '
        Me.nPilTxt.Location = New System.Drawing.Point(209, 14)
        Me.nPilTxt.Name = "nPilTxt"
        Me.nPilTxt.Size = New System.Drawing.Size(65, 20)
        Me.nPilTxt.TabIndex = 0
        '
        'nCCLbl
        '
        Me.nCCLbl.AutoSize = True
        Me.nCCLbl.Location = New System.Drawing.Point(26, 50)
        Me.nCCLbl.Name = "nCCLbl"
        Me.nCCLbl.Size = New System.Drawing.Size(160, 13)
        Me.nCCLbl.TabIndex = 7
        Me.nCCLbl.Text = "numero di combinazioni di carico"
        '
        'nPilLbl
        '
        Me.nPilLbl.AutoSize = True
        Me.nPilLbl.Location = New System.Drawing.Point(26, 17)
        Me.nPilLbl.Name = "nPilLbl"
        Me.nPilLbl.Size = New System.Drawing.Size(85, 13)
        Me.nPilLbl.TabIndex = 6
        Me.nPilLbl.Text = "numero di pilastri"
        '
        'EscBtn
        '
        Me.EscBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.EscBtn.Location = New System.Drawing.Point(181, 290)
        Me.EscBtn.Name = "EscBtn"
        Me.EscBtn.Size = New System.Drawing.Size(93, 23)
        Me.EscBtn.TabIndex = 7
        Me.EscBtn.Text = "Annulla"
        Me.EscBtn.UseVisualStyleBackColor = True
        '
        'TraveLbl
        '
        Me.TraveLbl.AutoSize = True
        Me.TraveLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TraveLbl.Location = New System.Drawing.Point(26, 83)
        Me.TraveLbl.Name = "TraveLbl"
        Me.TraveLbl.Size = New System.Drawing.Size(127, 13)
        Me.TraveLbl.TabIndex = 9
        Me.TraveLbl.Text = "dati relativi alla trave"
        '
        'ItraTxt
        '
        Me.ItraTxt.Location = New System.Drawing.Point(209, 146)
        Me.ItraTxt.Name = "ItraTxt"
        Me.ItraTxt.Size = New System.Drawing.Size(65, 20)
        Me.ItraTxt.TabIndex = 3
        '
        'BtraTxt
        '
        Me.BtraTxt.Location = New System.Drawing.Point(209, 113)
        Me.BtraTxt.Name = "BtraTxt"
        Me.BtraTxt.Size = New System.Drawing.Size(65, 20)
        Me.BtraTxt.TabIndex = 2
        '
        'ItraLbl
        '
        Me.ItraLbl.AutoSize = True
        Me.ItraLbl.Location = New System.Drawing.Point(26, 149)
        Me.ItraLbl.Name = "ItraLbl"
        Me.ItraLbl.Size = New System.Drawing.Size(170, 13)
        Me.ItraLbl.TabIndex = 13
        Me.ItraLbl.Text = "I = momento d'inerzia della sezione"
        '
        'BtraLbl
        '
        Me.BtraLbl.AutoSize = True
        Me.BtraLbl.Location = New System.Drawing.Point(26, 116)
        Me.BtraLbl.Name = "BtraLbl"
        Me.BtraLbl.Size = New System.Drawing.Size(174, 13)
        Me.BtraLbl.TabIndex = 12
        Me.BtraLbl.Text = "B = larghezza della sottofondazione"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(280, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "m"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(280, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "m4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(280, 248)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "N/cm3"
        '
        'kWnklTxt
        '
        Me.kWnklTxt.Location = New System.Drawing.Point(209, 245)
        Me.kWnklTxt.Name = "kWnklTxt"
        Me.kWnklTxt.Size = New System.Drawing.Size(65, 20)
        Me.kWnklTxt.TabIndex = 5
        '
        'kWnklLbl
        '
        Me.kWnklLbl.AutoSize = True
        Me.kWnklLbl.Location = New System.Drawing.Point(26, 248)
        Me.kWnklLbl.Name = "kWnklLbl"
        Me.kWnklLbl.Size = New System.Drawing.Size(130, 13)
        Me.kWnklLbl.TabIndex = 20
        Me.kWnklLbl.Text = "k = costante di sottofondo"
        '
        'TerrenoLbl
        '
        Me.TerrenoLbl.AutoSize = True
        Me.TerrenoLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TerrenoLbl.Location = New System.Drawing.Point(26, 218)
        Me.TerrenoLbl.Name = "TerrenoLbl"
        Me.TerrenoLbl.Size = New System.Drawing.Size(128, 13)
        Me.TerrenoLbl.TabIndex = 18
        Me.TerrenoLbl.Text = "dati relativi al terreno"
        '
        'EtraTxt
        '
        Me.EtraTxt.Location = New System.Drawing.Point(209, 179)
        Me.EtraTxt.Name = "EtraTxt"
        Me.EtraTxt.Size = New System.Drawing.Size(65, 20)
        Me.EtraTxt.TabIndex = 4
        '
        'EtraLbl
        '
        Me.EtraLbl.AutoSize = True
        Me.EtraLbl.Location = New System.Drawing.Point(26, 182)
        Me.EtraLbl.Name = "EtraLbl"
        Me.EtraLbl.Size = New System.Drawing.Size(115, 13)
        Me.EtraLbl.TabIndex = 17
        Me.EtraLbl.Text = "E = modulo di elasticità"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(280, 182)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "MPa"
        '
        'DatGenFrm
        '
        Me.AcceptButton = Me.OkBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.EscBtn
        Me.ClientSize = New System.Drawing.Size(330, 325)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.kWnklTxt)
        Me.Controls.Add(Me.kWnklLbl)
        Me.Controls.Add(Me.TerrenoLbl)
        Me.Controls.Add(Me.EtraTxt)
        Me.Controls.Add(Me.EtraLbl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ItraTxt)
        Me.Controls.Add(Me.BtraTxt)
        Me.Controls.Add(Me.ItraLbl)
        Me.Controls.Add(Me.BtraLbl)
        Me.Controls.Add(Me.TraveLbl)
        Me.Controls.Add(Me.EscBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.nCCTxt)
        Me.Controls.Add(Me.nPilTxt)
        Me.Controls.Add(Me.nCCLbl)
        Me.Controls.Add(Me.nPilLbl)
        Me.Name = "DatGenFrm"
        Me.Text = "Dati generali"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents nCCTxt As System.Windows.Forms.TextBox
    Friend WithEvents nPilTxt As System.Windows.Forms.TextBox
    Friend WithEvents nCCLbl As System.Windows.Forms.Label
    Friend WithEvents nPilLbl As System.Windows.Forms.Label
    Friend WithEvents EscBtn As System.Windows.Forms.Button
    Friend WithEvents TraveLbl As System.Windows.Forms.Label
    Friend WithEvents ItraTxt As System.Windows.Forms.TextBox
    Friend WithEvents BtraTxt As System.Windows.Forms.TextBox
    Friend WithEvents ItraLbl As System.Windows.Forms.Label
    Friend WithEvents BtraLbl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents kWnklTxt As System.Windows.Forms.TextBox
    Friend WithEvents kWnklLbl As System.Windows.Forms.Label
    Friend WithEvents TerrenoLbl As System.Windows.Forms.Label
    Friend WithEvents EtraTxt As System.Windows.Forms.TextBox
    Friend WithEvents EtraLbl As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
