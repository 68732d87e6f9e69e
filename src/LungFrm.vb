''' <summary>
''' Edits the global NumP entries (1 to nPil) and Ltra entries (0 to nPil) in two grids. Load copies
''' them into NumPDgv and LungDgv, sizes the grids and the form, and labels each length row from the
''' numbers next to it through NumerazioneTratti. OK checks the staged values, writes back only
''' those that changed through Assegna, removes the grid rows and closes. Any other way of closing
''' removes the rows in FormClosing when RigheDaEliminare is set. ContrNum lets CellEnter relabel
''' only while NumPDgv is fully filled.
''' </summary>
Public Class LungFrm
    ''' <summary>
    ''' When True, entering a NumPDgv cell relabels LungDgv; kept False while rows are added or
    ''' removed, since NumerazioneTratti reads NumPDgv rows 0 to nPil-1.
    ''' </summary>
    Public ContrNum As Boolean
    ''' <summary>
    ''' True once Load has filled the grids; OK clears it after removing the rows itself, so
    ''' FormClosing does not remove them twice.
    ''' </summary>
    Public RigheDaEliminare As Boolean

    Private Sub LungFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim appo As Point
        Dim i As Int16
        Dim HMax As Int16 = 450
        Dim HLun As Int16
        Dim HNum As Int16
        Dim NSt As String

        ' Each row is 22 px high plus one header row, capped at 450; with nPil = 3, HNum = 89 and
        ' HLun = 111.
        HNum = Math.Min(22 * (nPil + 1) + 1, HMax)
        HLun = Math.Min(22 * (nPil + 2) + 1, HMax)


        'inserisce le righe disponibili
        ContrNum = False
        ' LungDgv gets its nPil+1 empty rows first, so NumerazioneTratti has cells to write labels
        ' into.
        For i = 0 To nPil
            LungDgv.Rows.Insert(i, "", "")
        Next
        'allarga un po' le colonne
        With NumPDgv
            ' At the cap the grid scrolls, so the scrollbar width is taken off the column.
            If HNum = HMax Then
                .Columns(0).Width = .Width - 3 - SystemInformation.VerticalScrollBarWidth
            Else
                .Columns(0).Width = .Width - 3
            End If
            For i = 1 To nPil
                ' Zero shows as a blank cell; Str gives positive numbers a leading space.
                If NumP(i) = 0 Then NSt = "" Else NSt = Str(NumP(i))
                .Rows.Insert(i - 1, NSt)
            Next
            .Height = HNum
            .Item(0, 0).Selected = True
            .AllowUserToAddRows = False
        End With

        ' NumPDgv now holds all nPil rows, so relabelling on CellEnter can read it.
        ContrNum = True

        'allarga un po' le colonne
        With LungDgv
            If HLun = HMax Then
                .Columns(0).Width = .Width - 83 - SystemInformation.VerticalScrollBarWidth
            Else
                .Columns(0).Width = .Width - 83
            End If
            ' NumerazioneTratti runs on every pass; only the last pass decides the labels.
            For i = 0 To nPil
                If Ltra(i) = 0 Then
                    NSt = ""
                Else
                    ' With Formatta set, 3.5 shows as "3.50".
                    If Formatta Then
                        NSt = Format(Ltra(i), "0.00")
                    Else
                        NSt = Str(Ltra(i))
                    End If
                End If
                .Item(0, i).Value = NSt
                NumerazioneTratti()
            Next
            .Height = HLun
            .AllowUserToAddRows = False
            .Item(0, 0).Selected = False
        End With

        'posiziona i bottoni
        appo.X = 20
        ' The buttons sit 40 px below the grid, and the form is 110 px taller than it.
        appo.Y = HLun + 40
        OkBtn.Location = appo
        appo.X = 250
        EscBtn.Location = appo
        Me.Height = HLun + 110
        Me.Visible = True
        RigheDaEliminare = True
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        ' Edits are staged in locals sized like the globals, so nothing is written unless every
        ' check passes.
        Dim NumP_(nPil) As Single
        Dim Ltra_(nPil) As Single
        Dim i As Int16

        'controlla numero del pilastro
        For i = 1 To nPil
            ' VirgPunt turns commas into points and Int truncates, so "3,7" gives 3; a blank cell
            ' gives 0 and is rejected.
            NumP_(i) = Int(VirgPunt(NumPDgv.Item(0, i - 1).Value))
            If NumP_(i) <= 0 Then
                MsgBox("Attenzione: indicare un valore maggiore di 0")
                Exit Sub
            End If
        Next

        'legge le lunghezze dei tratti
        For i = 0 To nPil
            Ltra_(i) = Val(VirgPunt(LungDgv.Item(0, i).Value))
            ' Only the first and last lengths (i = 0 and i = nPil) may be zero or blank.
            If Ltra_(i) <= 0 And i <> 0 And i <> nPil Then
                MsgBox("Attenzione: indicare un valore maggiore di 0")
                Exit Sub
            End If
        Next

        'Verifica quali siano i campi da modificare
        For i = 1 To nPil
            ' Assegna sets DatiDaSalvare only for a changed value, so pressing OK with no changes
            ' leaves it as it was.
            Assegna(NumP(i), NumP_(i), DatiDaSalvare)
        Next
        For i = 0 To nPil
            Assegna(Ltra(i), Ltra_(i), DatiDaSalvare)
        Next

        ' Cleared once the values are accepted, so that a rejected value keeps the relabelling;
        ' the rows removed below must not be relabelled.
        ContrNum = False
        'cancella le righe vuote
        EliminaRighe(LungDgv, nPil + 1)
        EliminaRighe(NumPDgv, nPil)

        ' Me.Close raises FormClosing, which must not remove the rows again.
        RigheDaEliminare = False

        'ripristina la barra dei menu'
        TraveFon.AttivaMenu()

        Me.Close()
    End Sub

    Private Sub EscBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscBtn.Click
        ' FormClosing empties the grids, as it does for Esc and the title bar.
        Me.Close()
    End Sub

    Private Sub LungFrm_FormClosing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        ' No relabelling runs while the rows are removed.
        ContrNum = False
        If RigheDaEliminare Then
            EliminaRighe(LungDgv, nPil + 1)
            EliminaRighe(NumPDgv, nPil)
        End If
        RigheDaEliminare = False
    End Sub

    Private Sub NumPDgv_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles NumPDgv.CellEnter
        ' Runs when the user moves into a number cell, so the labels follow the edit made in the
        ' previous cell.
        If ContrNum Then NumerazioneTratti()
    End Sub

    ''' <summary>
    ''' Row i of LungDgv lies between NumPDgv rows i-1 and i; with 4 and 7 there, row 1 reads
    ''' "tratto 4- 7". If either number is zero or blank it reads "tratto 1".
    ''' </summary>
    Private Sub NumerazioneTratti()
        Dim i As Int16
        Dim NSt As String
        Dim n1 As Int16
        Dim n2 As Int16
        For i = 0 To nPil
            If i = 0 Then
                NSt = "sbalzo sin"
            ElseIf i = nPil Then
                NSt = "sbalzo des"
            Else
                n1 = Int(VirgPunt(NumPDgv.Item(0, i - 1).Value))
                n2 = Int(VirgPunt(NumPDgv.Item(0, i).Value))
                If n1 > 0 And n2 > 0 Then
                    NSt = "tratto" + Str(n1) + "-" + Str(n2)
                Else
                    NSt = "tratto" + Str(i)
                End If
            End If
            LungDgv.Item(1, i).Value = NSt
        Next
    End Sub

End Class
