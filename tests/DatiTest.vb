''' <summary>
''' Checks the data-entry dialogs reached from the Dati menu: Dati generali, Lunghezza tratti and
''' Carichi. Each test seeds the shared module state, clicks a menu item and answers the modal
''' windows in order through Con. It then reads the globals each dialog fills, the unsaved flag and
''' the menus that AttivaMenu enables. The Annulla and refusal paths check that the stored values
''' are left as they were.
''' </summary>
Public Class DatiTest

    <Fact>
    Public Sub DatiGeneraliOkMemorizzaIValori()
        ' Cleared first so that Nuovo does not stop on a save prompt.
        DatiDaSalvare = False
        Principale.NuovoToolStripMenuItem.PerformClick()
        Con(Sub() Principale.DatiGeneraliToolStripMenuItem.PerformClick(),
            Sub(f)
                Scrivi(f, "nPilTxt", "2") : Scrivi(f, "nCCTxt", "1")
                ' One value is typed with a comma and one with a point, and both must be read as
                ' decimals, 1.5 and 0.05.
                Scrivi(f, "BtraTxt", "1,5") : Scrivi(f, "ItraTxt", "0.05")
                Scrivi(f, "EtraTxt", "30000") : Scrivi(f, "kWnklTxt", "5")
                Premi("Ok")(f)
            End Sub)
        Assert.Equal({2S, 1S}, {nPil, nCC})
        Assert.Equal({1.5!, 0.05!, 30000.0!, 5.0!}, {Btra, Itra, Etra, kWnkl})
        Assert.True(DatiDaSalvare)
        Assert.True(Principale.LunghezzaTrattiToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub DatiGeneraliRifiutaUnValoreNulloELasciaIDatiPrecedenti()
        DatiEsempio({10, 500, 500})
        Con(Sub() Principale.DatiGeneraliToolStripMenuItem.PerformClick(),
            Sub(f)
                ' Zero in kWnklTxt is refused: the message gets OK, the dialog stays open and
                ' Annulla closes it, so the pier count 3 typed beside it must not be kept either.
                Scrivi(f, "nPilTxt", "3") : Scrivi(f, "kWnklTxt", "0")
                Premi("Ok")(f)
            End Sub,
            Premi("OK"),
            Premi("Annulla"))
        Assert.Equal(2S, nPil)
        Assert.Equal(5.0!, kWnkl)
    End Sub

    <Fact>
    Public Sub LunghezzaTrattiOkMemorizzaEAnnullaLasciaIDati()
        DatiEsempio({10, 500, 500})
        Con(Sub() Principale.LunghezzaTrattiToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim Num = Controllo(Of DataGridView)(f, "NumPDgv"), Lung = Controllo(Of DataGridView)(f, "LungDgv")
                ' Column 0 holds the values: NumPDgv rows 0 and 1 fill NumP(1) and NumP(2), and
                ' LungDgv rows 0 to 2 fill Ltra(0) to Ltra(2).
                Num.Item(0, 0).Value = "3" : Num.Item(0, 1).Value = "4"
                ' The empty cell must be stored as 0, and 0,5 read as one half.
                Lung.Item(0, 0).Value = "0,5" : Lung.Item(0, 1).Value = "4" : Lung.Item(0, 2).Value = ""
                Premi("Ok")(f)
            End Sub)
        Assert.Equal({3S, 4S}, {NumP(1), NumP(2)})
        Assert.Equal({0.5!, 4.0!, 0.0!}, {Ltra(0), Ltra(1), Ltra(2)})

        Dim Righe As New List(Of String)
        Con(Sub() Principale.LunghezzaTrattiToolStripMenuItem.PerformClick(),
            Sub(f)
                ' Annulla must drop this edit, so Ltra(1) keeps the 4 stored above.
                Controllo(Of DataGridView)(f, "LungDgv").Item(0, 1).Value = "9"
                Premi("Annulla")(f)
            End Sub)
        Con(Sub() Principale.LunghezzaTrattiToolStripMenuItem.PerformClick(),
            Sub(f)
                ' Reopened to see how the stored values come back: two decimals, a label in column
                ' 1 built from the pier numbers, and an empty cell for a zero length.
                For Each r As DataGridViewRow In Controllo(Of DataGridView)(f, "LungDgv").Rows
                    Righe.Add(r.Cells(0).Value & "|" & r.Cells(1).Value)
                Next
                Righe.Add(Controllo(Of DataGridView)(f, "NumPDgv").Rows.Count)
                ' Closing the form directly ends the modal window without pressing either button.
                f.Close()
            End Sub)
        Assert.Equal(4.0!, Ltra(1))
        ' Commas are turned into points so the check holds whatever decimal separator the current
        ' culture uses.
        Assert.Equal({"0.50|sbalzo sin", "4.00|tratto 3- 4", "|sbalzo des", "2"}, Righe.Select(Function(s) s.Replace(",", ".")))
    End Sub

    <Fact>
    Public Sub CarichiMemorizzaLeCondizioniScritteInEntrambe()
        ' Two load cases with every load zero, so results stay disabled until Carichi stores
        ' nonzero values.
        DatiEsempio({0, 0, 0}, {0, 0, 0})
        Assert.False(Principale.RisultatiToolStripMenuItem.Enabled)
        Con(Sub() Principale.CarichiToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim Griglia = Controllo(Of DataGridView)(f, "CarichiDgv")
                Scrivi(f, "QTxt", "10")
                ' Grid cells are addressed as column then row: column 0 is the force and column 1
                ' the moment, and the row is the pier, so cell (1,1) goes to Mpil(2,1).
                Griglia.Item(0, 0).Value = "500" : Griglia.Item(1, 1).Value = "-20,5"
                ' The up-down picks which load case the text box and grid show; going to case 2
                ' and back must keep what was typed in each case, so QTxt shows 10 again.
                Controllo(Of NumericUpDown)(f, "ContaDiagrUd").Value = 2
                Scrivi(f, "QTxt", "7")
                Griglia.Item(0, 1).Value = "300"
                Controllo(Of NumericUpDown)(f, "ContaDiagrUd").Value = 1
                Assert.Equal("10", Controllo(Of TextBox)(f, "QTxt").Text.Trim())
                Premi("Ok")(f)
            End Sub)
        Assert.Equal({10.0!, 7.0!}, {Q(1), Q(2)})
        Assert.Equal({500.0!, 0!, 0!, 300.0!}, {Fpil(1, 1), Fpil(2, 1), Fpil(1, 2), Fpil(2, 2)})
        Assert.Equal({0!, -20.5!, 0!, 0!}, {Mpil(1, 1), Mpil(2, 1), Mpil(1, 2), Mpil(2, 2)})
        Assert.True(Principale.RisultatiToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub CarichiAnnullaLasciaICarichiMemorizzati()
        DatiEsempio({10, 500, 500})
        Con(Sub() Principale.CarichiToolStripMenuItem.PerformClick(),
            Sub(f)
                Scrivi(f, "QTxt", "99")
                Premi("Annulla")(f)
            End Sub)
        Assert.Equal(10.0!, Q(1))
        ' Annulla must also leave the unsaved flag as DatiEsempio set it.
        Assert.False(DatiDaSalvare)
    End Sub

    <Fact>
    Public Sub UnaCampataNullaDisattivaIRisultati()
        DatiEsempio({10, 500, 500})
        ' Ltra(1) is the span between the two piers; when it is zero, AttivaMenu must disable
        ' results and DXF even though loads are present.
        Ltra(1) = 0
        Principale.AttivaMenu()
        Assert.False(Principale.RisultatiToolStripMenuItem.Enabled)
        Assert.False(Principale.CreaFileDXFToolStripMenuItem.Enabled)
    End Sub
End Class
