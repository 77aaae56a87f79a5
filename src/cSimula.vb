' SKELETON for the build only; issue 4 writes the class.
Public Class cSimula
    Public Lista As New Collection
    Public Sub Importar(ByVal fichero As String)
    End Sub
End Class
