''' <summary>
''' Lets the user edit Q, Fpil and Mpil for each of nCC conditions through the copies TmpQ, TmpFpil
''' and TmpMpil, so the shared arrays change only when Ok is pressed. Load copies the arrays, builds
''' one grid row per item up to nPil and shows condition 1. Changing the up-down control first
''' stores the grid and text box into the copies for the old nDiagr, then shows the new one. Ok does
''' the same store and passes every value back through Assegna. RigheDaEliminare records whether the
''' grid rows still have to be removed when the form closes.
''' </summary>
Public Class CarichiFrm
    Public RigheDaEliminare As Boolean

    Private Sub Carichi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim p As Point
        Dim AltDat, AltMax As Short
        Dim iPil, iDiagr As Short

        ' Loops start at 1, so index 0 of each copy stays unused.
        ReDim TmpQ(nCC)
        ReDim TmpFpil(nPilMax, nCC)
        ReDim TmpMpil(nPilMax, nCC)

        For iDiagr = 1 To nCC
            TmpQ(iDiagr) = Q(iDiagr)
            For iPil = 1 To nPil
                TmpFpil(iPil, iDiagr) = Fpil(iPil, iDiagr)
                TmpMpil(iPil, iDiagr) = Mpil(iPil, iDiagr)
            Next iPil
        Next iDiagr

        AltMax = 450
        ' Example: nPil = 5 gives 22 * 6 + 15 = 147; nPil = 20 gives 477, capped to 450.
        AltDat = Math.Min(22 * (nPil + 1) + 15, AltMax)

        With CarichiDgv
            .Width = 303
            ' At the cap the grid scrolls, so column 2 gives up the scroll bar's width to keep the
            ' grid within 303.
            If AltDat = AltMax Then
                .Columns.Item(2).Width = 100 - SystemInformation.VerticalScrollBarWidth
            Else
                .Columns.Item(2).Width = 100
            End If

            .Height = AltDat
            For iPil = 1 To nPil
                ' Row iPil - 1 holds item iPil, with empty value cells and NumP in the third
                ' column.
                .Rows.Insert(iPil - 1, "", "", Str(NumP(iPil)))
            Next iPil
            .AllowUserToAddRows = False
        End With
        p.X = 20
        p.Y = AltDat + 80
        OkBtn.Location = p
        p.X = 320
        EscBtn.Location = p

        Me.Height = AltDat + 150
        ' nDiagr must be set before the up-down value, because ValueChanged stores the grid into
        ' the condition nDiagr names.
        nDiagr = 1
        VisualizzaQFM()
        ContaDiagrUd.Value = nDiagr
        Me.Visible = True
        RigheDaEliminare = True
    End Sub
    Private Sub ContaDiagrUd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContaDiagrUd.ValueChanged
        Dim iPil As Short

        If ContaDiagrUd.Value = 0 Then
            ContaDiagrUd.Value = 1
        ElseIf ContaDiagrUd.Value >= nCC Then
            ContaDiagrUd.Value = nCC
        End If

        ' The store must come before nDiagr changes. Going from 2 to 3, the grid still holds
        ' condition 2.
        For iPil = 1 To nPil
            TmpFpil(iPil, nDiagr) = Val(VirgPunt(CarichiDgv.Item(0, iPil - 1).Value))
            TmpMpil(iPil, nDiagr) = Val(VirgPunt(CarichiDgv.Item(1, iPil - 1).Value))
        Next iPil
        TmpQ(nDiagr) = Val(VirgPunt(QTxt.Text))
        nDiagr = ContaDiagrUd.Value
        VisualizzaQFM()
    End Sub
    Private Sub OkBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Dim iPil, iDiagr As Short

        ' The shown condition's edits live only in the grid and text box until this store.
        For iPil = 1 To nPil
            TmpFpil(iPil, nDiagr) = Val(VirgPunt(CarichiDgv.Item(0, iPil - 1).Value))
            TmpMpil(iPil, nDiagr) = Val(VirgPunt(CarichiDgv.Item(1, iPil - 1).Value))
        Next iPil
        TmpQ(nDiagr) = Val(VirgPunt(QTxt.Text))

        For iDiagr = 1 To nCC
            Assegna(Q(iDiagr), TmpQ(iDiagr), DatiDaSalvare)
            For iPil = 1 To nPil
                Assegna(Fpil(iPil, iDiagr), TmpFpil(iPil, iDiagr), DatiDaSalvare)
                Assegna(Mpil(iPil, iDiagr), TmpMpil(iPil, iDiagr), DatiDaSalvare)
            Next iPil
        Next iDiagr

        EliminaRighe(CarichiDgv, nPil)
        RigheDaEliminare = False
        TraveFon.AttivaMenu()
        Me.Close()
    End Sub
    Private Sub EscBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EscBtn.Click
        ' FormClosing empties the grid, as it does for Esc and the title bar.
        Me.Close()
    End Sub

    Private Sub Carichi_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        ' Ok has already emptied the grid, so rows are never removed twice.
        If RigheDaEliminare Then EliminaRighe(CarichiDgv, nPil)
        RigheDaEliminare = False
    End Sub
    Private Sub VisualizzaQFM()
        Dim iPil As Short
        Dim StrQDiagrCorr, StrFpiliDiagrCorr, StrMpiliDiagrCorr As String

        NumDiagrLbl.Text = "Condizione di carico" & Str(nDiagr)
        StrQDiagrCorr = IIf(TmpQ(nDiagr) = 0, "", Str(TmpQ(nDiagr)))

        For iPil = 1 To nPil
            ' Zero is shown as a blank cell rather than as 0.
            StrFpiliDiagrCorr = IIf(TmpFpil(iPil, nDiagr) = 0, "", Str(TmpFpil(iPil, nDiagr)))
            StrMpiliDiagrCorr = IIf(TmpMpil(iPil, nDiagr) = 0, "", Str(TmpMpil(iPil, nDiagr)))
            CarichiDgv.Item(0, iPil - 1).Value = StrFpiliDiagrCorr
            CarichiDgv.Item(1, iPil - 1).Value = StrMpiliDiagrCorr
        Next iPil

        QTxt.Text = StrQDiagrCorr
    End Sub
End Class
