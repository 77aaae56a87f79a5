''' <summary>
''' Licence extension (Ampliar in Form_Licencias): the extension code typed here is handed to the
''' key, and the dialog says whether the key took it.
''' </summary>
Public Class Form_ampliaciónLicencias

    Private Sub Form_ampliaciónLicencias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = leeretiqueta("ampliacion_Licencias", "me")
        lab1.Text = leeretiqueta("ampliacion_Licencias", "lab1")
        Button_Aceptar.Text = leeretiqueta("ampliacion_Licencias", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("ampliacion_Licencias", "Cancelar")
    End Sub

    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click
        Dim resp As Integer
        If Ampliar_licencia_clau(Trim(txtCodigo.Text)) Then
            mensaje(leeretiqueta("ampliacion_Licencias", "frase1"), "A", Me.Text, resp)
            Me.Close()
        Else
            mensaje(leeretiqueta("ampliacion_Licencias", "frase2"), "A", Me.Text, resp)
        End If
    End Sub

End Class
