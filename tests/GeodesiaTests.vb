''' <summary>
''' Checks the geodesy as the program sets it up: UTM coordinates from the shipped configuration,
''' the geodesy dialog saving a new zone into the ini, the country, projection and zone lists, and
''' Cancel leaving the project as it was. Every test first calls Arrancar, which replaces oProyecto,
''' oGanguil and oMalla and works on a temporary copy of BoatCFG.ini, so the dialog's saves never
''' touch the shipped file. The tables are loaded before the configuration is read and applied.
''' </summary>
Public Class GeodesiaTests

    ''' <summary>
    ''' Starts the geodesy as the program does: tables beside the program, the shipped BoatCFG.ini
    ''' (a copy, as the dialog saves into it), then CargarConfiguracion.
    ''' </summary>
    Private Sub Arrancar()
        oProyecto = New cProyecto
        oProyecto.direccionbase = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        oProyecto.archivoini = Path.GetTempFileName()
        File.Copy(Path.Combine(oProyecto.direccionbase, "BoatCFG.ini"), oProyecto.archivoini, True)
        oGanguil = New cGanguil
        oMalla = New cMalla
        cargar_tabla()
        cargar_tabla_elipsoides()
        ' LeerConfiguracion reads the ini into the project and CargarConfiguracion applies it,
        ' both after the tables are loaded, as the program does.
        oProyecto.LeerConfiguracion(oProyecto.archivoini)
        oProyecto.CargarConfiguracion()
    End Sub

    <Fact>
    Public Sub Punto_del_huso_31_Norte_con_la_configuracion_enviada()
        Dim x, y, zElip, zOrto, suma As Double
        Arrancar()
        ' Longitude 2.2, latitude 41.4 and height 52.3 fall in zone 31 North, the shipped zone.
        calcular_Proyectadas(2.2, 41.4, 52.3, 0, x, y, zElip, zOrto, suma)
        Assert.Equal(433126.895, x, 3)
        Assert.Equal(4583471.156, y, 3)
        Assert.Equal(52.3, zElip)
        ' With the shipped settings the orthometric height equals the ellipsoidal one.
        Assert.Equal(52.3, zOrto)
    End Sub

    <Fact>
    Public Sub Dialogo_muestra_la_configuracion_y_guarda_el_huso_elegido()
        Dim x, y, zElip, zOrto, suma As Double
        Arrancar()
        Dim f As New Form_configGeodesia
        f.Show()
        Assert.Equal("UTM", f.comboPais.Text)
        Assert.Equal("Transversal Mercator", f.comboProyeccion.Text)
        Assert.Equal("31 North/", f.comboDatum.Text)

        f.comboDatum.SelectedItem = "23 South/"
        f.Button_Aceptar.PerformClick()

        Dim ini As New CIniArray
        ' geo_Datum is the zone's index in the list of 60 North zones followed by 60 South ones:
        ' 31 North is 30 and 23 South is 60 + 22 = 82.
        Assert.Equal("82", ini.IniGet(oProyecto.archivoini, "Geodesia", "geo_Datum", ""))
        Assert.Equal("23 South/", ini.IniGet(oProyecto.archivoini, "Geodesia", "geo_txtDatum", ""))
        ' Now in zone 23 South, a point at 43.2 W, 22.9 S.
        calcular_Proyectadas(-43.2, -22.9, 0, 0, x, y, zElip, zOrto, suma)
        Assert.Equal(684623.673, x, 3)
        Assert.Equal(7466421.401, y, 3)
    End Sub

    <Fact>
    Public Sub Listas_siguen_al_pais_y_la_proyeccion()
        Dim lista() As String = Nothing
        Dim total As Integer
        Arrancar()
        actualizar_ListaPaises(lista, total)
        Assert.Equal({"UTM"}, lista)
        actualizar_ListaProyecciones(lista, "UTM", 0)
        Assert.Equal({"Transversal Mercator"}, lista)
        actualizar_ListaProyecciones(lista, "ETRS89", 0)
        ' ETRS89 is not a country in the list, so it has no projections.
        Assert.Empty(lista)
        actualizar_ListaDatums(lista, "UTM", "Transversal Mercator", 0)
        Assert.Equal(120, lista.Length)
        Assert.Equal("1 North/", lista(0))
        Assert.Equal("60 South/", lista(119))
        actualizar_ListaDatums(lista, "UTM", "Lambert", 0)
        Assert.Empty(lista)
    End Sub

    <Fact>
    Public Sub Cancelar_no_cambia_nada()
        Arrancar()
        Dim f As New Form_configGeodesia
        f.Show()
        f.comboDatum.SelectedItem = "23 South/"
        f.CheckDifConstante.Checked = True
        f.Button_Cancelar.PerformClick()
        Assert.Equal(30, oProyecto.geo_Datum)
        Assert.Equal("31 North/", oProyecto.geo_txtDatum)
        ' Cancel also puts the checkbox back to its saved state.
        Assert.False(f.CheckDifConstante.Checked)
    End Sub

End Class
