<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CarichiFrm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.CarichiDgv = New System.Windows.Forms.DataGridView
        Me.Carico = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MomSin = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tratto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NumDiagrLbl = New System.Windows.Forms.Label
        Me.ContaDiagrUd = New System.Windows.Forms.NumericUpDown
        Me.EscBtn = New System.Windows.Forms.Button
        Me.OkBtn = New System.Windows.Forms.Button
        Me.SelDiagrLbl = New System.Windows.Forms.Label
        Me.Q1Lbl = New System.Windows.Forms.Label
        Me.QTxt = New System.Windows.Forms.TextBox
        Me.Q2Lbl = New System.Windows.Forms.Label
        Me.Q3lbl = New System.Windows.Forms.Label
        CType(Me.CarichiDgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContaDiagrUd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CarichiDgv
        '
        Me.CarichiDgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CarichiDgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Carico, Me.MomSin, Me.tratto})
        Me.CarichiDgv.Location = New System.Drawing.Point(20, 60)
        Me.CarichiDgv.Name = "CarichiDgv"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CarichiDgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.CarichiDgv.RowHeadersVisible = False
        Me.CarichiDgv.Size = New System.Drawing.Size(303, 87)
        Me.CarichiDgv.TabIndex = 0
        '
        'Carico
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Carico.DefaultCellStyle = DataGridViewCellStyle2
        Me.Carico.HeaderText = "forza F       (kN)"
        Me.Carico.Name = "Carico"
        Me.Carico.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Carico.ToolTipText = "positiva se verso il basso"
        '
        'MomSin
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MomSin.DefaultCellStyle = DataGridViewCellStyle3
        Me.MomSin.HeaderText = "momento M (kNm)"
        Me.MomSin.Name = "MomSin"
        Me.MomSin.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MomSin.ToolTipText = "positivo se antiorario"
        '
        'tratto
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tratto.DefaultCellStyle = DataGridViewCellStyle4
        Me.tratto.HeaderText = "pilastro"
        Me.tratto.Name = "tratto"
        Me.tratto.ReadOnly = True
        Me.tratto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tratto.Width = 60
        '
        'NumDiagrLbl
        '
        Me.NumDiagrLbl.AutoSize = True
        Me.NumDiagrLbl.Location = New System.Drawing.Point(17, 20)
        Me.NumDiagrLbl.Name = "NumDiagrLbl"
        Me.NumDiagrLbl.Size = New System.Drawing.Size(102, 13)
        Me.NumDiagrLbl.TabIndex = 1
        Me.NumDiagrLbl.Text = "Condizione di carico"
        '
        'ContaDiagrUd
        '
        Me.ContaDiagrUd.Location = New System.Drawing.Point(386, 18)
        Me.ContaDiagrUd.Name = "ContaDiagrUd"
        Me.ContaDiagrUd.Size = New System.Drawing.Size(37, 20)
        Me.ContaDiagrUd.TabIndex = 3
        '
        'EscBtn
        '
        Me.EscBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.EscBtn.Location = New System.Drawing.Point(300, 209)
        Me.EscBtn.Name = "EscBtn"
        Me.EscBtn.Size = New System.Drawing.Size(93, 23)
        Me.EscBtn.TabIndex = 12
        Me.EscBtn.Text = "Annulla"
        Me.EscBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(20, 209)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(93, 23)
        Me.OkBtn.TabIndex = 11
        Me.OkBtn.Text = "Ok"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'SelDiagrLbl
        '
        Me.SelDiagrLbl.AutoSize = True
        Me.SelDiagrLbl.Location = New System.Drawing.Point(260, 20)
        Me.SelDiagrLbl.Name = "SelDiagrLbl"
        Me.SelDiagrLbl.Size = New System.Drawing.Size(112, 13)
        Me.SelDiagrLbl.TabIndex = 13
        Me.SelDiagrLbl.Text = "Seleziona cond.carico"
        '
        'Q1Lbl
        '
        Me.Q1Lbl.AutoSize = True
        Me.Q1Lbl.Location = New System.Drawing.Point(352, 60)
        Me.Q1Lbl.Name = "Q1Lbl"
        Me.Q1Lbl.Size = New System.Drawing.Size(89, 13)
        Me.Q1Lbl.TabIndex = 14
        Me.Q1Lbl.Text = "Carico uniforme q"
        '
        'QTxt
        '
        Me.QTxt.Location = New System.Drawing.Point(378, 91)
        Me.QTxt.Name = "QTxt"
        Me.QTxt.Size = New System.Drawing.Size(45, 20)
        Me.QTxt.TabIndex = 15
        '
        'Q2Lbl
        '
        Me.Q2Lbl.AutoSize = True
        Me.Q2Lbl.Location = New System.Drawing.Point(352, 94)
        Me.Q2Lbl.Name = "Q2Lbl"
        Me.Q2Lbl.Size = New System.Drawing.Size(13, 13)
        Me.Q2Lbl.TabIndex = 16
        Me.Q2Lbl.Text = "q"
        '
        'Q3lbl
        '
        Me.Q3lbl.AutoSize = True
        Me.Q3lbl.Location = New System.Drawing.Point(429, 94)
        Me.Q3lbl.Name = "Q3lbl"
        Me.Q3lbl.Size = New System.Drawing.Size(34, 13)
        Me.Q3lbl.TabIndex = 17
        Me.Q3lbl.Text = "kN/m"
        '
        'CarichiFrm
        '
        Me.AcceptButton = Me.OkBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.EscBtn
        Me.ClientSize = New System.Drawing.Size(492, 266)
        Me.Controls.Add(Me.Q3lbl)
        Me.Controls.Add(Me.Q2Lbl)
        Me.Controls.Add(Me.QTxt)
        Me.Controls.Add(Me.Q1Lbl)
        Me.Controls.Add(Me.SelDiagrLbl)
        Me.Controls.Add(Me.EscBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.ContaDiagrUd)
        Me.Controls.Add(Me.NumDiagrLbl)
        Me.Controls.Add(Me.CarichiDgv)
        Me.Name = "CarichiFrm"
        Me.Text = "Carichi e momenti flettenti"
        CType(Me.CarichiDgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContaDiagrUd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CarichiDgv As System.Windows.Forms.DataGridView
    Friend WithEvents NumDiagrLbl As System.Windows.Forms.Label
    Friend WithEvents ContaDiagrUd As System.Windows.Forms.NumericUpDown
    Friend WithEvents EscBtn As System.Windows.Forms.Button
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents SelDiagrLbl As System.Windows.Forms.Label
    Friend WithEvents Q1Lbl As System.Windows.Forms.Label
    Friend WithEvents QTxt As System.Windows.Forms.TextBox
    Friend WithEvents Q2Lbl As System.Windows.Forms.Label
    Friend WithEvents Q3lbl As System.Windows.Forms.Label
    Friend WithEvents Carico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MomSin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tratto As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
