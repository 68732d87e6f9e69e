''' <summary>
''' On load, shows the report held in TxtOut in a text box filling the whole form.
''' </summary>
Public Class RisultatiFrm

    Private Sub RisultatiFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BoxOutput.Lines = TxtOut.Righe
        BoxOutput.Visible = True
        BoxOutput.Dock = DockStyle.Fill
    End Sub
End Class
