' SKELETON for the build only; issue 3 writes the dialog.
Public Class Form_configGeodesia
    Inherits System.Windows.Forms.Form
    Friend CheckDifConstante As New CheckBox
    Friend txtDifConstante As New TextBox
End Class
