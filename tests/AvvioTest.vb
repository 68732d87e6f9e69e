''' <summary>
''' Checks the program's start and the File and Info menus on the shared main window. The first test
''' clears the cached default form and runs the application's own OnCreateMainForm step, so the
''' window is built as at launch and must be the same instance the helpers call Principale. The
''' other tests seed data with DatiEsempio, click menu items with PerformClick and answer the modal
''' windows that open through Con.
''' </summary>
Public Class AvvioTest

    <Fact>
    Public Sub AvvioCreaLaFinestraPrincipaleConIMenuDeiDatiDisattivati()
        ' A fresh main window, as at the program's start.
        TraveFon_2011.My.MyProject.Forms.TraveFon = Nothing
        Dim App As New TraveFon_2011.My.MyApplication()
        ' OnCreateMainForm is not public, so it is reached by reflection; running it sets
        ' ApplicationContext.MainForm, which the next line reads back.
        Dim Crea = GetType(TraveFon_2011.My.MyApplication).GetMethod("OnCreateMainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Crea.Invoke(App, Nothing)
        Dim Finestra = CType(App.ApplicationContext.MainForm, TraveFon)
        Assert.Same(Principale, Finestra)
        ' Showing the form runs its Load handler before the labels and menus are checked; the
        ' Finally hides it again so later tests sharing this form start from a hidden window.
        Finestra.Show()
        Try
            Assert.Equal("versione 2.1.a del 06.11", Finestra.VersLbl.Text)
            Assert.True(Finestra.DatiGeneraliToolStripMenuItem.Enabled)
            Assert.False(Finestra.LunghezzaTrattiToolStripMenuItem.Enabled)
            Assert.False(Finestra.CarichiToolStripMenuItem.Enabled)
            Assert.False(Finestra.RisultatiToolStripMenuItem.Enabled)
            Assert.False(Finestra.SalvaRisultatiToolStripMenuItem.Enabled)
            Assert.False(Finestra.CreaFileDXFToolStripMenuItem.Enabled)
        Finally
            Finestra.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub NuovoFileDatiAzzeraPilastriECarichi()
        DatiEsempio({10, 500, 500})
        ' The sample data turns the results menu on first, so the later False shows that Nuovo
        ' turned it off rather than that it was never on.
        Assert.True(Principale.RisultatiToolStripMenuItem.Enabled)
        Principale.NuovoToolStripMenuItem.PerformClick()
        Assert.Equal(0S, nPil)
        Assert.Equal(0S, nCC)
        Assert.False(Principale.LunghezzaTrattiToolStripMenuItem.Enabled)
        Assert.False(Principale.RisultatiToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub NuovoFileDatiConDatiNonSalvatiEAnnullaLiTiene()
        DatiEsempio({10, 500, 500})
        DatiDaSalvare = True
        ' With unsaved data Nuovo opens a prompt first; Con answers it with Cancel, so the two
        ' sample piers and the flag must both survive.
        Con(Sub() Principale.NuovoToolStripMenuItem.PerformClick(), Premi("Cancel"))
        Assert.Equal(2S, nPil)
        Assert.True(DatiDaSalvare)
        ' The flag is shared by every test, so it is reset here to keep later Nuovo clicks from
        ' stopping on a prompt.
        DatiDaSalvare = False
    End Sub

    <Fact>
    Public Sub InformazioniMostraLaVersioneEOkChiude()
        Dim Versione As String = Nothing
        Con(Sub() Principale.InfoToolStripMenuItem.PerformClick(),
            Sub(f)
                ' The label is read inside the answer, while the modal window is still open and
                ' before Ok closes it.
                Versione = Controllo(Of Label)(f, "VersLbl").Text
                Premi("Ok")(f)
            End Sub)
        Assert.Equal("versione 2.1.a del 06.11", Versione)
        Assert.False(TraveFon_2011.My.MyProject.Forms.InfoFrm.Visible)
    End Sub
End Class
