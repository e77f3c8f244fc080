''' <summary>
''' Closes the form with an OK result when the accept button is clicked.
''' </summary>
Public Class FormSeleccionarRonda
    Private Sub ButtonAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAceptar.Click
        DialogResult = DialogResult.OK
    End Sub
End Class
