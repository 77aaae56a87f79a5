' SKELETON for the build only; issue 5 writes the dialog.
Public Class Form_configComunicaciones
    Inherits System.Windows.Forms.Form
End Class
