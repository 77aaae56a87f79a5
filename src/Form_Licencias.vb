' Shows licence details in a form: on load it sets every caption from the info_Licencias label
' section and fills the text boxes through enseña_info. The extension button and the reread button
' both call enseña_info again afterwards, so the boxes show the licence state left by the
' extension dialog or by comprovar_clau.
Option Strict Off
Option Explicit On


Public Class Form_Licencias

    Private Sub Form_Licencias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rut_cargarIdioma()
        enseña_info()
    End Sub

    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click
        Me.Hide()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each caption is looked up in the info_Licencias section under its own key, so retitling a
    ''' control means changing that key's entry.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("info_Licencias", "me")
        lab1.Text = leeretiqueta("info_Licencias", "lab1")
        grupFechas.Text = leeretiqueta("info_Licencias", "grupFechas")
        lab2.Text = leeretiqueta("info_Licencias", "lab2")
        lab3.Text = leeretiqueta("info_Licencias", "lab3")
        lab4.Text = leeretiqueta("info_Licencias", "lab4")
        Button_Ampliar.Text = leeretiqueta("info_Licencias", "Ampliar")
        Button_Aceptar.Text = leeretiqueta("info_Licencias", "Aceptar")

    End Sub

    Private Sub Button_Ampliar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ampliar.Click

        Dim f As New Form_ampliaciónLicencias()
        f.ShowDialog()
        ' ShowDialog blocks until the extension form closes, so the refresh only runs once any new
        ' key has been entered.
        enseña_info()
    End Sub
    Private Sub enseña_info()

        Dim nDongle As String, nClauAmpliaciòCrane As String, fecVtoCrane As String, fecVtoCase As String
        Dim nClauAmpliaciòBoat As String, fecVtoBoat As String, version_ampliacio As String, nClavAmp_boat As String, nClavAmp_case As String

        ' All values start empty, so any value the call leaves unset shows as blank text before
        ' the "ver." suffix.
        nDongle = "" : nClauAmpliaciòCrane = "" : fecVtoCrane = "" : fecVtoCase = ""
        nClauAmpliaciòBoat = "" : fecVtoBoat = "" : version_ampliacio = "" : nClavAmp_boat = "" : nClavAmp_case = ""

        Call Obtener_FechasLicencia_clau(nDongle, fecVtoCase, fecVtoBoat, fecVtoCrane, nClauAmpliaciòCrane, nClauAmpliaciòBoat, version_ampliacio, nClavAmp_boat, nClavAmp_case)

        txtNdongle.Text = nDongle
        txtFechaCrane.Text = fecVtoCrane & "   ver." & version_ampliacio
        txtFechaBoat.Text = nClauAmpliaciòCrane & "   ver." & nClavAmp_boat
        txtFechaCase.Text = nClauAmpliaciòBoat & "   ver." & nClavAmp_case

    End Sub

    Private Sub Button_Releer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Releer.Click
        Dim sicorrecte As String = ""
        ' The key is checked again before the refresh, so the boxes reflect the latest check.
        comprovar_clau(sicorrecte)
        enseña_info()
    End Sub
End Class
