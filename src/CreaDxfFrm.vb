Public Class CreaDxfFrm

    Private Sub CreaDxfFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A zero means no stored value, so the box is left empty.
        If ScalaL <> 0 Then ScalaLTxt.Text = Format(ScalaL, "0.00")
        If ScalaM <> 0 Then ScalaMTxt.Text = Format(ScalaM, "0.00")
        If ScalaV <> 0 Then ScalaVTxt.Text = Format(ScalaV, "0.00")
        If ScalaAbb <> 0 Then ScalaAbbTxt.Text = Format(ScalaAbb, "0")
        If Dist <> 0 Then DistTxt.Text = Format(Dist, "0.00")
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Dim ScalaA As Single, ScalaMo As Single, ScalaVa As Single, Distanza As Single, ScalaAb As Single
        Dim FileSal As System.Windows.Forms.SaveFileDialog
        ScalaA = Val(VirgPunt(ScalaLTxt.Text))
        ScalaMo = Val(VirgPunt(ScalaMTxt.Text))
        ScalaVa = Val(VirgPunt(ScalaVTxt.Text))
        ScalaAb = Val(VirgPunt(ScalaAbbTxt.Text))
        Distanza = Val(VirgPunt(DistTxt.Text))
        ' The scales become divisors below, so zero is rejected. Val returns 0 for empty or
        ' non-numeric text, and the dialog stays open. Distance is not checked.
        If ScalaA <= 0 Or ScalaMo <= 0 Or ScalaVa <= 0 Or ScalaAb <= 0 Then
            MsgBox("Attenzione: la scala deve essere un numero positivo")
            Exit Sub
        End If
        ' DatiDaSalvare is raised only when a value actually changes.
        If ScalaA <> ScalaL Then
            ScalaL = ScalaA
            DatiDaSalvare = True
        End If
        If ScalaMo <> ScalaM Then
            ScalaM = ScalaMo
            DatiDaSalvare = True
        End If
        If ScalaVa <> ScalaV Then
            ScalaV = ScalaVa
            DatiDaSalvare = True
        End If
        If ScalaAb <> ScalaAbb Then
            ScalaAbb = ScalaAb
            DatiDaSalvare = True
        End If
        If Distanza <> Dist Then
            Dist = Distanza
            DatiDaSalvare = True
        End If
        'apre la finestra di dialogo di salvataggio file
        FileSal = New SaveFileDialog
        FileSal.Filter = "Nome del file in cui scrivere (*.dxf)|*.dxf"
        FileSal.ShowDialog()
        ' Cancelling leaves FileName empty, so no file is written. The new scales are kept and the
        ' form still closes.
        If FileSal.FileName <> "" Then
            FileDxf = FileSal.FileName
            CreaFileDxf()
        End If
        Me.Close()
    End Sub


    Private Sub EscBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscBtn.Click
        Me.Close()
    End Sub

    Private Sub CreaFileDxf()
        'In questa routine crea il file DXF e analizza
        'tutti i casi possibili, per rendere più veloce l'interazione
        'grafica. I metodi utilizzati sono gli stessi della routine
        'di visualizzazione ma in questo caso si scrivono le coordinate
        'dei punti da rappresentare. La chiamata delle procedure differisce
        'dalle routine in versione VB che, invece tracciano le linee
        'Qui si utilizza numRig che serve come indicatore di riga,
        'mentre RigTxT() rappresenta la variabile che ha tutte le righe
        'che saranno scritte nel dxf. Difatti, alcune routine
        'possono emettere più righe che sono comunque utili ai
        'cad che leggeranno questo file.

        Dim i As Integer
        Dim numcx As Short, numRig As Integer, numFile As Short
        ' numRig is 0 here, so the array starts with only index 0.
        Dim RigTxT(numRig) As String
        Dim sca As Single
        Dim Dxasc As Single
        ' The diagrams are drawn from results computed from the current data, as Salva risultati
        ' does.
        TraveFon.Risolvi()
        'scala usate nel grafico dxf
        Dxasc = 100                 'coordinata verticale dell'asse x
        'inizio caricamento array delle coordinate
        AggiungiRiga("0", numRig, RigTxT)
        AggiungiRiga("SECTION", numRig, RigTxT)
        AggiungiRiga("2", numRig, RigTxT)
        AggiungiRiga("ENTITIES", numRig, RigTxT)

        'Comincia con i momenti
        sca = ScalaL / ScalaM
        'disegna prima la linea base
        LineDxf(0, Dxasc, Trave.LungT * 100, Dxasc, numRig, RigTxT)
        For numcx = 1 To nCC    'Per tutti i casi di carriaggio
            DiagrammaDxf(CondCar(numcx).M, -sca, Dxasc, numRig, RigTxT)
        Next
        'disegna i tagli
        'Comincia con la linea base
        sca = ScalaL / ScalaV
        ' The shear axis sits Dist*ScalaL below the moment axis. Example: Dist = 2, ScalaL = 50
        ' moves it from 100 to 0.
        Dxasc = Dxasc - Dist * ScalaL
        LineDxf(0, Dxasc, Trave.LungT * 100, Dxasc, numRig, RigTxT)
        For numcx = 1 To nCC
            DiagrammaDxf(CondCar(numcx).V, sca, Dxasc, numRig, RigTxT)
        Next     'Caso di carico
        'disegna gli abbassamenti, in m, con la scala in mm per cm
        sca = ScalaL / ScalaAbb * 1000
        Dxasc = Dxasc - Dist * ScalaL
        LineDxf(0, Dxasc, Trave.LungT * 100, Dxasc, numRig, RigTxT)
        For numcx = 1 To nCC
            DiagrammaDxf(CondCar(numcx).W, -sca, Dxasc, numRig, RigTxT)
        Next
        AggiungiRiga("0", numRig, RigTxT)
        AggiungiRiga("ENDSEC", numRig, RigTxT)
        AggiungiRiga("0", numRig, RigTxT)
        AggiungiRiga("EOF", numRig, RigTxT)
        numFile = FreeFile()
        ' Output mode replaces any existing file of that name.
        FileOpen(numFile, FileDxf, OpenMode.Output)
        ' Starts at 1 because row 0 is never filled.
        For i = 1 To numRig
            PrintLine(numFile, RigTxT(i))
        Next
        FileClose(numFile)
        'Fine caricamento

    End Sub
    Private Sub DiagrammaDxf(ByVal Valori() As Single, ByVal sca As Single, ByVal Dxasc As Single, ByRef numRig As Integer, ByRef RigTxT() As String)
        'Disegna il diagramma di un caso di carico per i punti della trave, con le linee
        'verticali dall'asse ai valori estremi diversi da zero
        Dim j As Short
        Dim x1 As Single, x2 As Single, y1 As Single, y2 As Single
        x2 = Trave.Z(0) * 100
        y2 = Valori(0) * sca + Dxasc
        If Valori(0) <> 0 Then
            LineDxf(x2, Dxasc, x2, y2, numRig, RigTxT)
        End If
        For j = 1 To Trave.nPun - 1
            x1 = x2
            y1 = y2
            x2 = Trave.Z(j) * 100
            y2 = Valori(j) * sca + Dxasc
            LineDxf(x1, y1, x2, y2, numRig, RigTxT)
        Next
        If Valori(Trave.nPun - 1) <> 0 Then
            LineDxf(x2, Dxasc, x2, y2, numRig, RigTxT)
        End If
    End Sub
    ''' <summary>
    ''' Group 8 puts the line on layer "0". Groups 10/20 are the start point and 11/21 the end
    ''' point. Str always writes "." as the decimal separator, whatever the culture.
    ''' </summary>
    Private Sub LineDxf(ByVal x1, ByVal y1, ByVal x2, ByVal y2, ByRef numRig, ByRef RigTxT())
        'Aggiunge la riga in formato DXF per disegnare una linea tra i punti (x1,y1) e (x2,y2)
        AggiungiRiga("0", numRig, RigTxT)
        AggiungiRiga("LINE", numRig, RigTxT)
        AggiungiRiga("8", numRig, RigTxT)
        AggiungiRiga("0", numRig, RigTxT)
        AggiungiRiga("10", numRig, RigTxT)
        AggiungiRiga(Str(x1), numRig, RigTxT)
        AggiungiRiga("20", numRig, RigTxT)
        AggiungiRiga(Str(y1), numRig, RigTxT)
        AggiungiRiga("11", numRig, RigTxT)
        AggiungiRiga(Str(x2), numRig, RigTxT)
        AggiungiRiga("21", numRig, RigTxT)
        AggiungiRiga(Str(y2), numRig, RigTxT)
    End Sub

    Private Function Mtria(ByVal z As Single, ByVal lung As Single, ByVal q As Single, ByVal M As Single) As Single
        'Calcola il momento corrente, interpolando tra le condizioni al contorno
        'z = ascissa
        'lung=lunghezza della campata
        'q=carico distribuito
        'M= momento al primo estremo della campata (estremo interno cioè verso cntro trave)
        'formula di interpolazione funziona per le travi appoggiate/appoggiate
        Const pi As Single = 3.1416
        Dim MR1 As Single, d As Single
        ' lung must be non-zero; with Single a zero gives Infinity or NaN rather than an error.
        d = z / lung
        ' Gives 0 at d = 0 and M at d = 1. Example: M = 0, q = 6, lung = 4, d = 0.5 gives
        ' 6*16/6*(0.5-0.125) = 6.
        MR1 = M * d + q * lung ^ 2 / 6 * (d - d ^ 3)
        Mtria = MR1
    End Function
    Private Function Mtrap(ByVal z As Single, ByVal lung As Single, ByVal Qs As Single, ByVal Qd As Single, ByVal Ms As Single, ByVal Md As Single) As Single
        'Calcola il momento corrente, interpolando tra le condizioni al contorno, applicando un carico trapezio
        'z = ascissa
        'lung=lunghezza della campata
        'Qs,Qd=carichi distribuito a sinistra e a destra
        'Ms,Md= momenti alle estremita della campata
        'formula di interpolazione funziona per le travi appoggiate/appoggiate
        Const pi As Single = 3.1416
        ' Superposes two triangular loads: the right one is measured from the left end, and the
        ' left one is mirrored through lung - z. The result equals Ms at z = 0 and Md at z = lung.
        Mtrap = Mtria(z, lung, Qd, Md) + Mtria(lung - z, lung, Qs, Ms)
    End Function

    Private Function Vtrap(ByVal z As Single, ByVal lung As Single, ByVal Qs As Single, ByVal Qd As Single, ByVal Ms As Single, ByVal Md As Single) As Single
        'Calcola il taglio corrente, interpolando tra le condizioni al contorno, applicando un carico trapezio
        'z = ascissa
        'lung=lunghezza della campata
        'Qs,Qd=carichi distribuito a sinistra e a destra
        'Ms,Md= momenti alle estremita della campata
        'formula di interpolazione funziona per le travi appoggiate/appoggiate
        Const pi As Single = 3.1416
        ' Mtria'(lung - z) differentiates with a sign flip from the mirrored abscissa, so the
        ' left-load term is subtracted here. This keeps Vtrap equal to minus the derivative of
        ' Mtrap.
        Vtrap = Vtria(z, lung, Qd, Md) - Vtria(lung - z, lung, Qs, Ms)
    End Function
    Private Function Vtria(ByVal z As Single, ByVal lung As Single, ByVal q As Single, ByVal M As Single) As Single
        'Calcola il taglio corrente, interpolando tra le condizioni al contorno
        'z = ascissa
        'lung=lunghezza della campata
        'q=carico distribuito
        'M= momento al primo estremo della campata (estremo interno cioè verso cntro trave)
        'formula di interpolazione funziona per le travi appoggiate/appoggiate
        Const pi As Single = 3.1416
        Dim ge As Single, d As Single
        d = z / lung
        ' Equals minus the derivative of Mtria over z, so the shear sign is V = -dM/dz. The value
        ' is constant only when q is zero.
        ge = -M / lung - q * lung / 6 * (1 - 3 * d ^ 2)
        Vtria = ge
    End Function

    Private Sub AggiungiRiga(ByVal RigaCorr As String, ByRef numRig As Integer, ByRef RigTxT() As String)
        'Aggiunge una riga all'elenco delle righe da scrivere nel file DXF
        numRig = numRig + 1
        ' The array grows by one on every row, and index 0 is never filled.
        ReDim Preserve RigTxT(numRig)
        RigTxT(numRig) = RigaCorr
    End Sub

End Class
