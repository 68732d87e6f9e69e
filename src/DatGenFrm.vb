''' <summary>
''' Form for editing six shared settings: pillar count, count nCC, Btra, Itra, Etra and kWnkl. On
''' load it fills the text boxes with the current values. On OK it validates the entries, stores
''' each through Assegna, resizes the shared arrays to the new counts, calls TraveFon.AttivaMenu and
''' closes. Cancel closes without storing anything.
''' </summary>
Public Class DatGenFrm

    Private Sub DatGenFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nPilTxt.Text = Val_Null(nPil)
        nCCTxt.Text = Val_Null(nCC)
        BtraTxt.Text = Val_Null(Btra)
        ItraTxt.Text = Val_Null(Itra)
        EtraTxt.Text = Val_Null(Etra)
        kWnklTxt.Text = Val_Null(kWnkl)
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Dim npili As Short
        Dim ncci As Short
        Dim bi As Single
        Dim ii As Single
        Dim ei As Single
        Dim kWnkli As Single

        ' Int truncates the counts, so "3.7" becomes 3.
        npili = Int(VirgPunt(nPilTxt.Text))
        ncci = Int(VirgPunt(nCCTxt.Text))

        bi = Val(VirgPunt(BtraTxt.Text))
        ii = Val(VirgPunt(ItraTxt.Text))
        ei = Val(VirgPunt(EtraTxt.Text))
        kWnkli = Val(VirgPunt(kWnklTxt.Text))

        ' Any zero or negative value rejects the whole entry before anything is stored.
        If npili < 1 Or ncci < 1 Or bi <= 0 Or ii <= 0 Or ei <= 0 Or kWnkli <= 0 Then
            MsgBox("Attenzione: indicare un valore maggiore di 0")
            Exit Sub
        End If
        If npili > nPilMax Then
            MsgBox("Attenzione: il massimo numero previsto di pilastri è" + Str(nPilMax))
            Exit Sub
        End If

        Assegna(nPil, npili, DatiDaSalvare)
        Assegna(nCC, ncci, DatiDaSalvare)

        Assegna(Btra, bi, DatiDaSalvare)
        Assegna(Itra, ii, DatiDaSalvare)
        Assegna(Etra, ei, DatiDaSalvare)
        Assegna(kWnkl, kWnkli, DatiDaSalvare)
        ' Preserve keeps existing values. With nPil = 4, Ltra gets indices 0 to 5.
        ReDim Preserve Ltra(nPil + 1) 'array di   nPil+2 elementi 
        ReDim Preserve NumP(nPilMax)
        ReDim Preserve Q(nCC)
        ReDim Preserve Fpil(nPilMax, nCC)
        ReDim Preserve Mpil(nPilMax, nCC)

        ' This runs only after every array matches the new counts.
        TraveFon.AttivaMenu()
        Me.Close()
    End Sub

    Private Sub EscBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscBtn.Click
        'se non premo ok annullo e basta
        Me.Close()
    End Sub
End Class
