''' <summary>
''' Main form of a beam calculation: its menus start, open and save the input data, open the editing
''' dialogs, and compute, show, save or export the results. The input lives in shared variables
''' (counts nPil and nCC, section and soil values, span lengths, per-case loads, drawing scales).
''' LeggiDati fills them from a .FON file and ScriviDati writes them back in the same order. When
''' DatiDaSalvare is set, OffriSalvataggio asks before the data is replaced or the program ends.
''' AttivaMenu enables the later menus only when the data can be solved, and Risolvi copies the data
''' into Trave and CondCar before calling Winkler, which writes the report in TxtOut.
''' </summary>
Public Class TraveFon

#Region "Gestione dei menu' principali"

    Private Sub TraveFon_Load(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles MyBase.Load

        VersLbl.Text = Vers
        ' A fresh form starts with nothing to save, so the first New or Open asks no question.
        DatiDaSalvare = False
    End Sub

    Private Sub NuovoToolStripMenuItem_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles NuovoToolStripMenuItem.Click
        ' New data has zero counts, so AttivaMenu disables every menu that needs spans or loads.
        ' Fpil and Mpil keep nPilMax rows because their row count never follows nPil.
        If OffriSalvataggio(MsgBoxStyle.YesNoCancel) Then
            FileInp = ""
            nPil = 0
            nCC = 0
            ReDim Ltra(nPil)
            ReDim Fpil(nPilMax, nCC)
            ReDim Mpil(nPilMax, nCC)
            AttivaMenu()
        End If
    End Sub

    Private Sub ApriToolStripMenuItem_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles ApriToolStripMenuItem.Click
        Dim dlg As OpenFileDialog
        dlg = New OpenFileDialog
        dlg.Filter = "File di input per TraveFon (*.FON)|*.FON"
        dlg.ShowDialog()
        ' A cancelled dialog leaves FileName empty, so nothing is loaded. Unsaved data is first
        ' offered for saving, as in Nuovo, and Cancel keeps it.
        If dlg.FileName <> "" AndAlso OffriSalvataggio(MsgBoxStyle.YesNoCancel) Then
            FileInp = dlg.FileName
            LeggiDati()
        End If
    End Sub

    Private Sub SalvaToolStripMenuItem1_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles SalvaToolStripMenuItem1.Click
        Call GestioneScriviDati()
    End Sub

    Private Sub EsciToolStripMenuItem_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        If EffettuaChiusura(True) Then End
    End Sub

    Private Sub DatiGeneraliToolStripMenuItem_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles DatiGeneraliToolStripMenuItem.Click
        DatGenFrm.ShowDialog()
    End Sub

    Private Sub LunghezzaTrattiToolStripMenuItem_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles LunghezzaTrattiToolStripMenuItem.Click
        LungFrm.ShowDialog()
    End Sub

    Private Sub CarichiToolStripMenuItem_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles CarichiToolStripMenuItem.Click
        CarichiFrm.ShowDialog()
    End Sub

    Private Sub RisultatiToolStripMenuItem_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles RisultatiToolStripMenuItem.Click
        ' The results are recomputed every time, so the dialog always reflects the latest edits.
        Risolvi()
        RisultatiFrm.ShowDialog()

    End Sub

    Private Sub SalvaRisultatiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaRisultatiToolStripMenuItem.Click
        Dim S As SaveFileDialog = New SaveFileDialog
        Dim ss As String
        ' The default name is the last results file, or else a name built by NomeFileSenzaEst from
        ' the input file with .OUT appended, or else Risultati.OUT when nothing has been opened.
        If FileRis = "" Then
            If FileInp = "" Then
                ss = "Risultati.OUT"
            Else
                ss = NomeFileSenzaEst(FileInp) & ".OUT"
            End If
        Else
            ss = FileRis
        End If
        S.FileName = ss
        S.Filter = "File di output risultati (*.OUT)|*.OUT"

        If S.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        End If
        If S.FileName() <> "" Then
            FileOut = S.FileName()
            FileRis = FileOut
            ' Solving first puts a report for the current data in TxtOut before SalvaOutput writes
            ' it.
            Risolvi()
            SalvaOutput(TxtOut, FileOut)
        End If

    End Sub

    Private Sub CreaFileDXFToolStripMenuItem_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles CreaFileDXFToolStripMenuItem.Click

        CreaDxfFrm.ShowDialog()

    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click

        InfoFrm.ShowDialog()

    End Sub

    Private Sub TraveFon_FormClosing(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles Me.FormClosing

        ' FormClosing is handled here with plain EventArgs, so the close cannot be cancelled. For
        ' that reason EffettuaChiusura offers only Yes and No.
        If EffettuaChiusura(False) Then End
    End Sub
#End Region

#Region " Funzioni e subroutines "

    Sub AttivaMenu()
        ' Both counts must be positive. Otherwise every data-dependent menu is disabled in the
        ' Else branch.
        If nPil > 0 And nCC > 0 Then
            Dim abilita As Boolean = False
            LunghezzaTrattiToolStripMenuItem.Enabled = True
            CarichiToolStripMenuItem.Enabled = True
            Dim I, J As Short
            For I = 1 To nPil
                ' The loads menu stays off while any entry of NumP from 1 to nPil is zero.
                If NumP(I) = 0 Then
                    CarichiToolStripMenuItem.Enabled = False
                End If
            Next I
            ' Results need at least one non-zero load: a Q or any pier force or moment in some
            ' case. For example, Q(1)=0 with Fpil(1,1)=100 is enough.
            For J = 1 To nCC
                If Q(J) <> 0 Then
                    abilita = True
                End If
                For I = 1 To nPil
                    If Mpil(I, J) <> 0 Or Fpil(I, J) <> 0 Then
                        abilita = True
                    End If
                Next
            Next
            ' Only the inner spans 1 to nPil-1 must be non-zero; the end lengths Ltra(0) and
            ' Ltra(nPil) may be zero. For example, with nPil=3 and Ltra(2)=0, the results menus
            ' stay disabled even when loads exist.
            For I = 1 To nPil - 1
                If Ltra(I) = 0 Then abilita = False
            Next
            RisultatiToolStripMenuItem.Enabled = abilita
            SalvaRisultatiToolStripMenuItem.Enabled = abilita
            CreaFileDXFToolStripMenuItem.Enabled = abilita
        Else
            LunghezzaTrattiToolStripMenuItem.Enabled = False
            CarichiToolStripMenuItem.Enabled = False
            RisultatiToolStripMenuItem.Enabled = False
            SalvaRisultatiToolStripMenuItem.Enabled = False
            CreaFileDXFToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Asks whether to save unsaved data, with the buttons of Stile; False only when the answer is
    ''' Cancel.
    ''' </summary>
    Private Function OffriSalvataggio(ByVal Stile As MsgBoxStyle) As Boolean
        Dim Risp As Short
        Dim ok As Boolean = True
        ' The loop ends once the data is saved, or No or Cancel is chosen. If Yes leads to a
        ' cancelled save dialog, DatiDaSalvare stays set and the question is asked again.
        While DatiDaSalvare And ok
            Risp = MsgBox("ATTENZIONE: i dati non sono stati salvati. Vuoi farlo?", Stile)
            If Risp = vbYes Then
                GestioneScriviDati()
            ElseIf Risp = vbCancel Then
                ok = False
            ElseIf Risp = vbNo Then
                DatiDaSalvare = False
            End If
        End While
        Return ok
    End Function

    Private Function EffettuaChiusura(ByVal canc As Boolean) As Boolean
        Dim ok As Boolean = OffriSalvataggio(If(canc, MsgBoxStyle.YesNoCancel, MsgBoxStyle.YesNo))
        ' On Mono the message boxes stay owned by the form that showed them, and after End they
        ' are finalized when their owner can no longer be laid out: dispose the owners first.
        If ok Then
            DatGenFrm = Nothing
            LungFrm = Nothing
            CreaDxfFrm = Nothing
            Dispose()
        End If
        Return ok
    End Function

    Sub GestioneScriviDati()
        Dim dlg As SaveFileDialog
        dlg = New SaveFileDialog
        Dim ss As String
        ' The save dialog proposes the opened file, or Dati.FON for new data. FileInp is not
        ' updated here, so later saves propose the same name.
        If FileInp = "" Then
            ss = "Dati.FON"
        Else
            ss = FileInp
        End If
        dlg.FileName = ss
        dlg.Filter = "File di output per TraveFon (*.FON)|*.FON"
        ' A cancelled dialog leaves DatiDaSalvare unchanged, which is what makes OffriSalvataggio
        ' ask again.
        If dlg.ShowDialog = DialogResult.Cancel Then Exit Sub
        If dlg.FileName() <> "" Then
            FileOut = dlg.FileName()
            Call ScriviDati()
        End If
        DatiDaSalvare = False
    End Sub

    Sub LeggiDati()
        Dim cc, i As Short
        Dim nf As Integer
        nf = FreeFile()
        ' Input reads comma- or line-separated values, so the file must follow exactly the order
        ' that ScriviDati writes.
        FileOpen(nf, FileInp, OpenMode.Input)

        Try
            Input(nf, nPil)
            Input(nf, nCC)

            Input(nf, Btra)
            Input(nf, Itra)
            Input(nf, Etra)
            Input(nf, kWnkl)
            ' The arrays are sized only after the counts are read. Fpil and Mpil have nPilMax
            ' rows, so a file with nPil above nPilMax fails on indexing.
            ReDim NumP(nPil)
            ReDim Ltra(nPil)
            ReDim Q(nCC)
            ReDim Fpil(nPilMax, nCC)
            ReDim Mpil(nPilMax, nCC)
            For i = 1 To nPil
                Input(nf, NumP(i))
            Next i
            ' Ltra has nPil+1 entries, from index 0 to nPil, while NumP uses indexes 1 to nPil.
            For i = 0 To nPil
                Input(nf, Ltra(i))
            Next i

            For cc = 1 To nCC
                Input(nf, Q(cc))
                For i = 1 To nPil
                    Input(nf, Fpil(i, cc))
                    Input(nf, Mpil(i, cc))
                Next i
            Next cc
            Input(nf, ScalaL)
            Input(nf, ScalaM)
            Input(nf, ScalaV)
            Input(nf, ScalaAbb)
            Input(nf, Dist)
        Finally
            FileClose(nf)
        End Try

        DatiDaSalvare = False
        AttivaMenu()

    End Sub

    Sub ScriviDati()
        Dim cc, i As Short
        Dim ss As String
        Dim nf As Integer
        nf = FreeFile()
        FileOpen(nf, FileOut, OpenMode.Output)

        ' The layout is: the counts; the three section values; the soil value; the NumP list; the
        ' nPil+1 lengths; per case, Q and then one force-moment pair per pier; the scales and
        ' Dist. For example, nPil=3 gives a NumP line of three values and a length line of four.
        PrintLine(nf, Format(nPil, "") & ", " & Format(nCC, ""))
        PrintLine(nf, VirgPuntN(Btra) & ", " & VirgPuntN(Itra) & _
                ", " & VirgPuntN(Etra))
        PrintLine(nf, VirgPuntN(kWnkl))

        ss = Format(NumP(1), "")
        For i = 2 To nPil
            ss = ss & ", " & Format(NumP(i), "")
        Next
        PrintLine(nf, ss)
        ss = VirgPuntN(Ltra(0))
        For i = 1 To nPil
            ss = ss & ", " & VirgPuntN(Ltra(i))
        Next
        PrintLine(nf, ss)

        For cc = 1 To nCC
            PrintLine(nf, VirgPuntN(Q(cc)))

            For i = 1 To nPil
                ss = VirgPuntN(Fpil(i, cc)) & ", " & VirgPuntN(Mpil(i, cc))
                PrintLine(nf, ss)
            Next
        Next

        PrintLine(nf, VirgPuntN(ScalaL) & ", " & VirgPuntN(ScalaM) & _
        ", " & VirgPuntN(ScalaV) & ", " & VirgPuntN(ScalaAbb) & _
        ", " & VirgPuntN(Dist))
        FileClose(nf)

    End Sub

    ''' <summary>
    ''' Solves every load case from the current data and fills TxtOut with the whole report.
    ''' </summary>
    Sub Risolvi()
        ' DatiInStruttura must run before Lambda is read, because it computes Lambda.
        ResetTesto(TxtOut)
        DatiInStruttura()
        Dim LungK As Single
        ' LungK is pi divided by Lambda; for example, Lambda=0.5 gives about 6.28.
        LungK = 3.14159 / Trave.Lambda
        StampaDatiGeo(Trave.Btra, Trave.Itra, Trave.Etra, Trave.nPil, Trave.NumP, Trave.Ltra, Trave.kWnkl, Trave.Lambda, LungK)
        Winkler(Trave, nCC, CondCar)
    End Sub

    Sub DatiInStruttura()
        Dim pun As Short
        Dim i, j, iCC As Short
        Dim nelem As Short
        ReDim Trave.NumP(nPil)
        ReDim Trave.Ltra(nPil)

        Trave.nPil = nPil
        Trave.Btra = Btra
        Trave.Itra = Itra
        Trave.Etra = Etra
        Trave.kWnkl = kWnkl
        Trave.kWnkl_ = kWnkl * 1000
        ' Assigning an array copies only the reference, so Trave.NumP and Trave.Ltra share their
        ' storage with NumP and Ltra.
        Trave.NumP = NumP
        Trave.Ltra = Ltra
        Trave.KB = Trave.kWnkl * Trave.Btra * 1000
        Trave.EI = Trave.Etra * Trave.Itra * 1000
        ' Lambda = (KB/(4·EI))^0.25, with KB and EI both scaled by 1000. For example, KB=4 and
        ' EI=1 give Lambda=1.
        Trave.Lambda = (Trave.KB / 4 / Trave.EI) ^ 0.25

        ReDim Trave.X(Trave.nPil + 1)
        Ascisse(Trave.nPil, Trave.Ltra, Trave.X, Trave.LungT)

        ' nPun is the last point index; Z and every per-case result array are sized from it.
        Trave.nPun = (nPil - 1) * 51 + 42
        ReDim Trave.Z(Trave.nPun)
        pun = -1
        For i = 0 To Trave.nPil
            ' The two end segments (i=0 and i=nPil) use nPunSba subdivisions and the inner spans
            ' use nPunCam. Each segment adds nelem+1 points, from X(i) to X(i)+Ltra(i) inclusive.
            ' For example, X(i)=10, Ltra(i)=2 and nelem=4 give 10, 10.5, 11, 11.5, 12.
            If i = 0 Or i = Trave.nPil Then
                nelem = nPunSba
            Else
                nelem = nPunCam
            End If
            For j = 0 To nelem
                pun = pun + 1
                Trave.Z(pun) = Trave.X(i) + j * Trave.Ltra(i) / nelem
            Next
        Next

        ReDim CondCar(nCC)
        ' Load cases start at 1; entry 0 of CondCar is sized but never filled. Each case copies
        ' its column of Mpil and Fpil into its own pier arrays, and its result arrays are sized
        ' for nPun points.
        For iCC = 1 To nCC
            ReDim CondCar(iCC).Mpil(Trave.nPil)
            ReDim CondCar(iCC).Fpil(Trave.nPil)
            ReDim CondCar(iCC).W(Trave.nPun)
            ReDim CondCar(iCC).Fi(Trave.nPun)
            ReDim CondCar(iCC).M(Trave.nPun)
            ReDim CondCar(iCC).V(Trave.nPun)
            ReDim CondCar(iCC).St(Trave.nPun)
            CondCar(iCC).Q = Q(iCC)
            For i = 1 To Trave.nPil
                CondCar(iCC).Mpil(i) = Mpil(i, iCC)
                CondCar(iCC).Fpil(i) = Fpil(i, iCC)
            Next
        Next
    End Sub

#End Region

End Class
