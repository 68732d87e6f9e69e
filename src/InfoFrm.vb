''' <summary>
''' Shows the value of Vers in VersLbl when the window loads; the Ok button closes it.
''' </summary>
Public Class InfoFrm

    Private Sub InfoFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VersLbl.Text = Vers
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Me.Close()
    End Sub
End Class
