''' <summary>
''' Saves the sample data under the Italian culture, clears it with Nuovo, then opens the file again
''' and checks that each global comes back, so writing and reading must not be thrown off by the
''' comma decimal separator. A save prompt answered Cancel must block the load. The culture and
''' FileInp are restored in the Finally because every test shares them.
''' </summary>
Public Class FileDatiTest

    <Fact>
    Public Sub SalvaEApriFileDatiRestituisconoOgniValoreConLaCulturaItaliana()
        Dim Cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            DatiEsempio({10.5, 500.5, 480}, {0, 300, 0})
            ' These values differ from the sample and carry fractions, so a lost decimal or a
            ' value stored in the wrong slot would show.
            Mpil(2, 2) = -20.25
            Ltra(2) = 0.75
            ScalaAbb = 12.5
            DatiDaSalvare = True
            Dim Percorso = FileTemp("trave.FON")
            Con(Sub() Principale.SalvaToolStripMenuItem1.PerformClick(), ScegliFile(Percorso))
            Assert.False(DatiDaSalvare)

            Principale.NuovoToolStripMenuItem.PerformClick()
            Assert.Equal(0S, nPil)
            ' Unsaved data is offered for saving before it is replaced: Cancel keeps it, No loads.
            DatiDaSalvare = True
            Con(Sub() Principale.ApriToolStripMenuItem.PerformClick(), ScegliFile(Percorso), Premi("Cancel"))
            Assert.Equal(0S, nPil)
            Assert.True(DatiDaSalvare)
            Con(Sub() Principale.ApriToolStripMenuItem.PerformClick(), ScegliFile(Percorso), Premi("No"))

            ' Opening a file also records its path as the current input file.
            Assert.Equal(Percorso, FileInp)
            Assert.Equal({2S, 2S}, {nPil, nCC})
            Assert.Equal({1.5!, 0.05!, 30000.0!, 5.0!}, {Btra, Itra, Etra, kWnkl})
            Assert.Equal({1S, 2S}, {NumP(1), NumP(2)})
            Assert.Equal({1.0!, 6.0!, 0.75!}, Ltra)
            Assert.Equal({10.5!, 0!}, {Q(1), Q(2)})
            Assert.Equal({500.5!, 480.0!, 300.0!, 0!}, {Fpil(1, 1), Fpil(2, 1), Fpil(1, 2), Fpil(2, 2)})
            Assert.Equal({0!, 0!, 0!, -20.25!}, {Mpil(1, 1), Mpil(2, 1), Mpil(1, 2), Mpil(2, 2)})
            Assert.Equal({50.0!, 100.0!, 200.0!, 12.5!, 2.0!}, {ScalaL, ScalaM, ScalaV, ScalaAbb, Dist})
            Assert.True(Principale.RisultatiToolStripMenuItem.Enabled)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
            FileInp = ""
        End Try
    End Sub
End Class
