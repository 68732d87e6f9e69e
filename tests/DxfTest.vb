''' <summary>
''' Checks the DXF export by rebuilding from the load cases every line the drawing should hold and
''' comparing them, in order, with the LINE entities read back from the written file. Linee parses
''' the file, Diagramma adds the expected segments of one diagram, and the tests drive the export
''' dialog through Con.
''' </summary>
Public Class DxfTest

    Private Shared Function Linee(ByVal Percorso As String) As List(Of Single())
        ' Group code and value pairs; a LINE holds its points under the codes 10, 20, 11 and 21.
        Dim Righe = File.ReadAllLines(Percorso).Select(Function(r) r.Trim()).ToArray()
        Dim Trovate As New List(Of Single())
        Dim Linea As Single() = Nothing
        ' The file is a list of code and value pairs, so the loop steps by two and stops before a
        ' code left without a value; a 0 code starts an entity, and only a LINE gets a fresh
        ' four-slot array, so coordinates of other entities are ignored.
        For i = 0 To Righe.Length - 2 Step 2
            ' The index 0 to 3 places a value as start x, start y, end x or end y; any other code
            ' gives -1.
            Dim Codice = Array.IndexOf({"10", "20", "11", "21"}, Righe(i))
            If Righe(i) = "0" Then
                Linea = If(Righe(i + 1) = "LINE", New Single(3) {}, Nothing)
                If Linea IsNot Nothing Then Trovate.Add(Linea)
            ElseIf Codice >= 0 AndAlso Linea IsNot Nothing Then
                Linea(Codice) = Single.Parse(Righe(i + 1), Globalization.CultureInfo.InvariantCulture)
            End If
        Next
        Return Trovate
    End Function

    ''' <summary>
    ''' Point k is drawn at Z(k) times 100 along the beam and at Asse plus its value times Scala;
    ''' for example Asse 100, Scala -0.5 and M 65.8 give y 67.1.
    ''' </summary>
    Private Shared Sub Diagramma(ByVal Attese As List(Of Single()), ByVal V() As Single, ByVal Asse As Single, ByVal Scala As Single)
        Dim n = Trave.nPun
        Dim y = Function(k As Integer) Asse + V(k) * Scala
        ' A vertical closing segment from the axis is expected only at an end whose value is not
        ' zero.
        If V(0) <> 0 Then Attese.Add({0, Asse, 0, y(0)})
        For k = 1 To n - 1
            Attese.Add({Trave.Z(k - 1) * 100, y(k - 1), Trave.Z(k) * 100, y(k)})
        Next
        If V(n - 1) <> 0 Then Attese.Add({Trave.Z(n - 1) * 100, Asse, Trave.Z(n - 1) * 100, y(n - 1)})
    End Sub

    <Fact>
    Public Sub CreaDxfDisegnaMomentiTagliEAbbassamentiDiOgniCondizione()
        ' As straight after the data are entered: no results computed yet.
        DatiEsempio({10, 500, 500}, {0, 300, -100})
        ' Cleared so that the export has to compute the results itself; CondCar is then read back
        ' to build the expected lines.
        Trave = Nothing
        CondCar = Nothing
        Dim Percorso = FileTemp("trave.dxf")
        Con(Sub() Principale.CreaFileDXFToolStripMenuItem.PerformClick(),
            Premi("Crea DXF"),
            ScegliFile(Percorso))

        Dim Attese As New List(Of Single())
        ' Each diagram has an axis 800 long, then moments at 100, shears at 0 and settlements at
        ' -100; each scale is 50 over ScalaM, ScalaV or ScalaAbb, and the settlement scale carries
        ' an extra factor of 1000.
        For Each Diagr In {New With {.Asse = 100.0!, .Scala = -50.0! / 100},
                           New With {.Asse = 0.0!, .Scala = 50.0! / 200},
                           New With {.Asse = -100.0!, .Scala = -50.0! / 10 * 1000}}
            Attese.Add({0, Diagr.Asse, 800, Diagr.Asse})
            For cc = 1 To 2
                Dim Valori = If(Diagr.Asse = 100, CondCar(cc).M, If(Diagr.Asse = 0, CondCar(cc).V, CondCar(cc).W))
                Diagramma(Attese, Valori, Diagr.Asse, Diagr.Scala)
            Next
        Next
        Dim Trovate = Linee(Percorso)
        Assert.Equal(Attese.Count, Trovate.Count)
        For i = 0 To Attese.Count - 1
            For c = 0 To 3
                ' Compared coordinate by coordinate within 0.01, so the file must list the lines
                ' in the same order as they are built here.
                Assert.Equal(CDbl(Attese(i)(c)), CDbl(Trovate(i)(c)), 0.01)
            Next
        Next
        ' End of the left overhang in case 1: M 65.8 kNm at 1 m.
        Assert.Contains(Trovate, Function(l) l(2) = 100 AndAlso Math.Abs(l(3) - (100 - 65.8 * 0.5)) < 0.1)
    End Sub

    <Fact>
    Public Sub CreaDxfRifiutaUnaScalaNullaEResta()
        DatiEsempio({10, 500, 500})
        Dim Aperto As Boolean
        Con(Sub() Principale.CreaFileDXFToolStripMenuItem.PerformClick(),
            Sub(f)
                ' A zero scale is refused: the message gets OK, the dialog must still be visible,
                ' and ScalaV keeps the sample value 200.
                Scrivi(f, "ScalaVTxt", "0")
                Premi("Crea DXF")(f)
            End Sub,
            Premi("OK"),
            Sub(f)
                Aperto = f.Visible
                Premi("Annulla")(f)
            End Sub)
        Assert.True(Aperto)
        Assert.Equal(200.0!, ScalaV)
    End Sub
End Class
