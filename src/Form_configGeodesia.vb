''' <summary>
''' Settings dialog for the geodesy: country, projection and datum from the projection table, the
''' geoid and the constant height difference. Button_Aceptar_Click stores them in oProyecto, sets
''' the projection up again and saves. The main form reads CheckDifConstante and txtDifConstante of
''' the default instance at every tick, so those two always hold the stored values outside an edit.
''' </summary>
Public Class Form_configGeodesia

    Public Sub New()
        InitializeComponent()
        mostrar_constante()
    End Sub

    Private Sub Form_configGeodesia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim total As Integer

        rut_cargarIdioma()

        comboGeoide.Items.Clear()
        comboGeoide.Items.Add(leeretiqueta("cfgGeodesia", "ninguno"))
        comboGeoide.Items.Add("EGM96")
        comboGeoide.Items.Add("EGM08")

        ' Each selection fills the next list, so the stored indices are set in this order.
        Call actualizar_ListaPaises(mat_listaPaises, total)
        comboPais.Items.Clear()
        comboPais.Items.AddRange(mat_listaPaises)
        comboPais.SelectedIndex = oProyecto.geo_Pais
        comboProyeccion.SelectedIndex = oProyecto.geo_Proyeccion
        comboDatum.SelectedIndex = oProyecto.geo_Datum

        comboGeoide.SelectedIndex = oProyecto.geo_Geoide
        mostrar_constante()
    End Sub

    Private Sub comboPais_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboPais.SelectedIndexChanged
        Call actualizar_ListaProyecciones(mat_listaProyecciones, comboPais.Text, comboPais.SelectedIndex)
        comboProyeccion.Items.Clear()
        comboProyeccion.Items.AddRange(mat_listaProyecciones)
        If comboProyeccion.Items.Count > 0 Then comboProyeccion.SelectedIndex = 0
    End Sub

    Private Sub comboProyeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboProyeccion.SelectedIndexChanged
        Call actualizar_ListaDatums(mat_listaDatums, comboPais.Text, comboProyeccion.Text, comboPais.SelectedIndex)
        comboDatum.Items.Clear()
        comboDatum.Items.AddRange(mat_listaDatums)
        If comboDatum.Items.Count > 0 Then comboDatum.SelectedIndex = 0
    End Sub

    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click
        rutpunto(txtDifConstante.Text)

        oProyecto.geo_Pais = comboPais.SelectedIndex
        oProyecto.geo_Proyeccion = comboProyeccion.SelectedIndex
        oProyecto.geo_Datum = comboDatum.SelectedIndex
        oProyecto.geo_txtPais = comboPais.Text
        oProyecto.geo_txtProyeccion = comboProyeccion.Text
        oProyecto.geo_txtDatum = comboDatum.Text
        oProyecto.geo_Geoide = comboGeoide.SelectedIndex
        oProyecto.geo_checkConstante = IIf(CheckDifConstante.Checked, 1, 0)
        oProyecto.geo_Constante = Val(txtDifConstante.Text)

        ' CargarConfiguracion puts back the saved view, so the current one is saved first.
        xminant = xmin
        yminant = ymin
        escalaant = escala
        increxant = increx
        increyant = increy
        oProyecto.CargarConfiguracion()
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)

        Me.Hide()
        Close()
    End Sub

    Private Sub Button_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click
        mostrar_constante()

        Me.Hide()
        Close()
    End Sub

    ''' <summary>
    ''' Shows the stored constant difference, with a decimal point so that Val reads it back.
    ''' </summary>
    Private Sub mostrar_constante()
        CheckDifConstante.Checked = (oProyecto.geo_checkConstante = 1)
        txtDifConstante.Text = Format(oProyecto.geo_Constante, "0.000")
        rutpunto(txtDifConstante.Text)
    End Sub

    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("cfgGeodesia", "me")
        grup1.Text = leeretiqueta("cfgGeodesia", "grup1")
        lab1.Text = leeretiqueta("cfgGeodesia", "lab1")
        lab2.Text = leeretiqueta("cfgGeodesia", "lab2")
        lab3.Text = leeretiqueta("cfgGeodesia", "lab3")
        grup2.Text = leeretiqueta("cfgGeodesia", "grup2")
        lab4.Text = leeretiqueta("cfgGeodesia", "lab4")
        CheckDifConstante.Text = leeretiqueta("cfgGeodesia", "CheckDifConstante")
        Button_Aceptar.Text = leeretiqueta("cfgGeodesia", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("cfgGeodesia", "Cancelar")
    End Sub

End Class
