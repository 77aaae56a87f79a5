''' <summary>
''' About dialog (Ayuda > Acerca de): the program's name and version.
''' </summary>
Public Class FormAyuda

    ''' <summary>
    ''' Captions come from leeretiqueta under the "Ayuda" section, while the name and version come
    ''' from the assembly's own attributes.
    ''' </summary>
    Private Sub FormAyuda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = leeretiqueta("Ayuda", "me")
        Button_Aceptar.Text = leeretiqueta("Ayuda", "Aceptar")
        labPrograma.Text = My.Application.Info.ProductName
        labVersion.Text = leeretiqueta("Ayuda", "version") & " " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click
        Me.Close()
    End Sub

End Class
