' SKELETON for the build only; issue 5 writes the dialog.
Public Class Form_configGraficos
    Inherits System.Windows.Forms.Form
End Class
