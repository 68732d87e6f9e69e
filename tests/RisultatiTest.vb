''' <summary>
''' Checks the results report: the text shown by Risultati, the .OUT file written by Salva
''' risultati, and NumFormat, which lays numbers into fixed-width templates. Tests match single
''' report lines against fixed text and pull numbers out of rows with Valori. Both the shown text
''' and the saved text must equal TxtOut.Righe.
''' </summary>
Public Class RisultatiTest

    Private Shared Function Valori(ByVal Riga As String) As Double()
        ' Splits on spaces, equals signs and the letter m, drops the first piece and parses the
        ' rest with a point as the decimal separator, so a row's values come back as an array in
        ' order.
        Return Riga.Split(" =m".ToCharArray(), StringSplitOptions.RemoveEmptyEntries).Skip(1).Select(Function(s) Double.Parse(s, Globalization.CultureInfo.InvariantCulture)).ToArray()
    End Function

    <Fact>
    Public Sub VisualizzaRisultatiMostraDatiCarichiESollecitazioni()
        DatiEsempio({10, 500, 500})
        Dim Righe As String() = Nothing
        Con(Sub() Principale.RisultatiToolStripMenuItem.PerformClick(),
            Sub(f)
                Righe = Controllo(Of TextBox)(f, "BoxOutput").Lines
                f.Close()
            End Sub)
        Assert.Equal("   RISOLUZIONE DI UNO SCHEMA DI TRAVE ELASTICA SU SUOLO ELASTICO (WINKLER)", Righe(0))
        Assert.Contains("     Larghezza sottofondazione   1.50 m", Righe)
        Assert.Contains("     Inerzia trave               0.050000 m4", Righe)
        Assert.Contains("     Modulo elastico              30000 N/mm2", Righe)
        Assert.Contains("     Lambda                      0.19 1/m", Righe)
        Assert.Contains("     Lunghezza caratteristica   16.71 m", Righe)
        Assert.Contains("     Campata  1- 2               6.00 m", Righe)
        Assert.Contains("       Carico uniforme           10.0 kN/m", Righe)
        Assert.Contains("           1                     500.0 kN            0.0 kNm", Righe)

        ' Rows of each segment: three for each overhang, six for the span.
        Dim Sinistro = Array.IndexOf(Righe, "    Sbalzo sinistro")
        Dim Campata = Array.IndexOf(Righe, "    Campata  1- 2")
        Dim Destro = Array.IndexOf(Righe, "    Sbalzo destro")
        Assert.Equal({Sinistro + 5, Campata + 8}, {Campata, Destro})
        ' Row Sinistro + 3 is the last row of the left overhang, at 1 m: its position, then 65.8
        ' and 130.9 to one decimal.
        Dim FineSbalzo = Valori(Righe(Sinistro + 3))
        Assert.Equal(1.0, FineSbalzo(0))
        Assert.Equal(65.8, FineSbalzo(1), 1)
        Assert.Equal(130.9, FineSbalzo(2), 1)
        ' The settlement is the same at both ends by symmetry.
        Assert.Equal(Valori(Righe(Sinistro + 1))(4), Valori(Righe(Destro + 3))(4))
        ' The window must show TxtOut.Righe line for line, with trailing blanks ignored.
        Assert.Equal(String.Join(vbLf, TxtOut.Righe).TrimEnd(), String.Join(vbLf, Righe).TrimEnd())
    End Sub

    <Fact>
    Public Sub SalvaRisultatiScriveLeRigheDelRapportoNelFileOut()
        DatiEsempio({10, 500, 500})
        ' With an input file set, the dialog proposes its bare name with the .OUT extension and no
        ' folder.
        FileInp = "/tmp/trave.FON"
        Dim Uscita = FileTemp("ultimi.OUT")
        Dim Proposto As String = Nothing
        ' Cleared so that the first proposal comes from FileInp and not from an earlier results
        ' file.
        FileRis = ""
        Con(Sub() Principale.SalvaRisultatiToolStripMenuItem.PerformClick(),
            ScegliFile(Uscita, Sub(n) Proposto = n))
        Assert.Equal("trave.OUT", Proposto)
        ' Saved again, the last results file is proposed, and replaced once confirmed.
        FileInp = ""
        ' The second save targets a file that now exists, so a replace confirmation opens and gets
        ' OK.
        Con(Sub() Principale.SalvaRisultatiToolStripMenuItem.PerformClick(),
            ScegliFile(Uscita, Sub(n) Proposto = n), Premi("OK"))
        Assert.Equal("ultimi.OUT", Proposto)
        Dim Scritte = File.ReadAllLines(Uscita)
        Assert.Equal(TxtOut.Righe, Scritte)
        Assert.Contains("     Lunghezza caratteristica   16.71 m", Scritte)
        Assert.Contains("    Sbalzo destro", Scritte)
    End Sub

    <Fact>
    Public Sub NumFormatRiempieIlCampoNumerico()
        Dim Cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            ' Each # is a digit place: the number is right-aligned in its field with as many
            ' decimals as # after the point, the rest of the template is copied, and a point is
            ' used even under it-IT.
            Assert.Equal("     Campata  3", NumFormat("     Campata ##", 3))
            Assert.Equal("  2.50 m", NumFormat("###.## m", 2.5))
            Assert.Equal(" 0.667", NumFormat("##.###", 2 / 3))
            Assert.Equal("-1234.6", NumFormat("#####.#", -1234.56))
            ' A field too narrow for the number, here #.## for 12.50, widens to fit it.
            Assert.Equal("x=12.50 m", NumFormat("x=#.## m", 12.5))
            Assert.Equal("-  7", NumFormat("-###", 7))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try
    End Sub
End Class
