<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's modal windows as a user would: while Avvia runs, each new modal window
''' that opens gets the next answer, in order.
''' </summary>
Friend Module Interfaccia

    Friend ReadOnly Property Principale As TraveFon
        Get
            Return TraveFon_2011.My.MyProject.Forms.TraveFon
        End Get
    End Property

    Friend Sub Con(ByVal Avvia As Action, ByVal ParamArray Risposte() As Action(Of Form))
        Dim Prima As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible))
        Dim nRisposte As Integer = 0
        Dim Ultima As Form = Nothing
        Dim Errore As Exception = Nothing
        Dim Inizio As Date = Now
        Dim Orologio As New Timer With {.Interval = 50}
        AddHandler Orologio.Tick,
            Sub()
                Dim Sopra = Application.OpenForms.Cast(Of Form)().LastOrDefault(
                    Function(f) f.Visible AndAlso f.Modal AndAlso Not Prima.Contains(f))
                If Sopra IsNot Nothing AndAlso Sopra IsNot Ultima AndAlso nRisposte < Risposte.Length Then
                    Ultima = Sopra
                    nRisposte += 1
                    ' Posted, not run here: a window that the answer opens needs further ticks. What it
                    ' throws would close the program, so the test fails with it.
                    Dim Risposta = Risposte(nRisposte - 1)
                    Sopra.BeginInvoke(Sub()
                                          Try
                                              Risposta(Sopra)
                                          Catch ex As Exception
                                              If Errore Is Nothing Then Errore = ex
                                          End Try
                                      End Sub)
                ElseIf Sopra IsNot Nothing AndAlso (Sopra IsNot Ultima OrElse (Now - Inizio).TotalSeconds > 20) Then
                    ' A window nobody expected, or one left open: close it so the test fails, not hangs.
                    If Errore Is Nothing Then Errore = New Exception("Finestra inattesa o rimasta aperta: " & Sopra.Text)
                    Sopra.Close()
                End If
            End Sub
        Orologio.Start()
        Try
            Avvia()
        Finally
            Orologio.Dispose()
        End Try
        If Errore IsNot Nothing Then Throw New Exception("Errore in una finestra", Errore)
        Assert.Equal(Risposte.Length, nRisposte)
    End Sub

    Friend Function Controllo(Of T As Control)(ByVal f As Form, ByVal Nome As String) As T
        Return CType(f.Controls.Find(Nome, True).Single(), T)
    End Function

    Friend Sub Scrivi(ByVal f As Form, ByVal Nome As String, ByVal Testo As String)
        Controllo(Of Control)(f, Nome).Text = Testo
    End Sub

    ''' <summary>Clicks the button showing Testo, as in "Ok", "Annulla", "Yes", "No".</summary>
    Friend Function Premi(ByVal Testo As String) As Action(Of Form)
        Return Sub(f) Tutti(f).OfType(Of Button)().First(Function(b) b.Text = Testo).PerformClick()
    End Function

    ''' <summary>Types a full path into a file dialog and accepts it.</summary>
    Friend Function ScegliFile(ByVal Percorso As String, Optional ByVal Proposto As Action(Of String) = Nothing) As Action(Of Form)
        Return Sub(f)
                   Dim Nome = Tutti(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
                   If Proposto IsNot Nothing Then Proposto(Nome.Text)
                   Nome.Text = Percorso
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Private Function Tutti(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Tutti(x)))
    End Function

    ''' <summary>
    ''' A sample beam: piers 1 and 2, spans 1, 6, 1 m, B 1.5 m, I 0.05 m4,
    ''' E 30000 MPa, k 5 N/cm3, as Dati generali, Lunghezza tratti and Carichi leave them.
    ''' </summary>
    Friend Sub DatiEsempio(ByVal ParamArray Carichi()() As Single)
        nPil = 2
        nCC = Carichi.Length
        Btra = 1.5 : Itra = 0.05 : Etra = 30000 : kWnkl = 5
        NumP = {0, 1, 2}
        Ltra = {1, 6, 1}
        ReDim Q(nCC)
        ReDim Fpil(nPilMax, nCC)
        ReDim Mpil(nPilMax, nCC)
        For cc = 1 To nCC
            Q(cc) = Carichi(cc - 1)(0)
            Fpil(1, cc) = Carichi(cc - 1)(1)
            Fpil(2, cc) = Carichi(cc - 1)(2)
        Next
        ScalaL = 50 : ScalaM = 100 : ScalaV = 200 : ScalaAbb = 10 : Dist = 2
        DatiDaSalvare = False
        Principale.AttivaMenu()
    End Sub

    Friend Function FileTemp(ByVal Nome As String) As String
        Dim Cartella = Path.Combine(Path.GetTempPath(), "TraveFonTest")
        Directory.CreateDirectory(Cartella)
        Dim Percorso = Path.Combine(Cartella, Nome)
        File.Delete(Percorso)
        Return Percorso
    End Function
End Module
