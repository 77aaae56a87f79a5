' Keeps the form's shared state: connection, load and capture flags that start False, display
' toggles that start True, and a string table, with disposal that frees designer components before
' the base form.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim ConectarEquipos As Boolean = False
    Dim formulariocargado As Boolean = False
    Dim puntocapturado As Boolean = False

    Dim desGPS1 As Boolean = True
    Dim desGPS2 As Boolean = True
    Dim desCapas As Boolean = True
    Dim desRumbo As Boolean = True
    Dim desVelocidad As Boolean = True
    Dim desDistanciaCelda As Boolean = True
    Dim desDiferencialRumbo As Boolean = True
    Dim Bo_ok As String = ""
    ''' <summary>
    ''' Bounds are inclusive upper indices, so this is 16 rows by 3 columns.
    ''' </summary>
    Dim listLenguajes As String(,) = New String(15, 2) {}

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if freeing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
