' SKELETON for the build only; issue 6 writes the DOC report.
Partial Public Class Form_Informe
    Private Sub rut_generaInforme_DOC(ByVal nomInformetot As String)
    End Sub
End Class
