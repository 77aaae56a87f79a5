''' <summary>
''' The Communications and Display dialogs, opened on a project with the default settings: each
''' stores what is entered in oProyecto and BoatCFG.ini, and refuses a wrong entry with its message.
''' </summary>
Public Class ConfigDialogosTests

    Private ReadOnly carpeta As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' The main window that the dialogs set and redraw: the program's default instance of Form1.
    ''' </summary>
    Private ReadOnly Property principal As Form1
        Get
            Return Global.Colocación_Bloques_1.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' A project with the defaults, its settings file not yet written, texts from Idiomas\ES.ini.
    ''' </summary>
    Private Sub NuevoProyecto()
        oProyecto = New cProyecto
        oProyecto.direccionbase = carpeta
        oProyecto.archivoini = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".ini")
        oProyecto.LeerConfiguracion(oProyecto.archivoini)
        oGanguil = New cGanguil
        oMalla = New cMalla
    End Sub

    ''' <summary>
    ''' Clicks Aceptar and closes the warning it opens; gives the warning's title and, as the dialog
    ''' puts the focus back on the field to mend, the name of that field ("" when no warning came).
    ''' </summary>
    Private Function AceptarConAviso(ByVal f As System.Windows.Forms.Form, ByVal aceptar As System.Windows.Forms.Button) As String
        Dim titulo As String = ""
        Responder(Sub() aceptar.PerformClick(), Sub(abierta) If abierta IsNot f Then titulo = abierta.Text : abierta.Close())
        If titulo = "" Then Return ""
        Return titulo & "|" & f.ActiveControl.Name
    End Function

    <Fact>
    Public Sub Comunicaciones_guarda_los_dos_receptores()
        NuevoProyecto()
        oProyecto.ganguil_Modalidad = 2
        Dim f As New Form_configComunicaciones
        f.Show()
        Assert.Equal("20000", f.txtPuertoTCP1.Text)
        Assert.Equal("Autónomo", f.comboModo1.Text)
        Assert.True(f.grupGPS2.Enabled)

        f.txtIP1.Text = "127.0.0.1"
        f.txtPuertoTCP1.Text = "5017"
        f.comboModo1.SelectedItem = "RTK fijo"
        f.comboBaudios1.SelectedItem = "9600"
        f.txtIP2.Text = "192.168.1.20"
        f.comboModo2.SelectedItem = "DGPS"
        f.Button_Aceptar.PerformClick()

        Assert.False(f.Visible)
        Assert.Equal("127.0.0.1", oProyecto.GPS1_IP)
        Assert.Equal("RTK fijo", oProyecto.GPS1_modo)
        Dim leido As New cProyecto
        leido.LeerConfiguracion(oProyecto.archivoini)
        Assert.Equal("0", leido.GPS1_tipoConexion)
        Assert.Equal("127.0.0.1", leido.GPS1_IP)
        Assert.Equal("5017", leido.GPS1_PuertoTCP)
        Assert.Equal("9600", leido.GPS1_Baudios)
        Assert.Equal("RTK fijo", leido.GPS1_modo)
        Assert.Equal("192.168.1.20", leido.GPS2_IP)
        Assert.Equal("DGPS", leido.GPS2_modo)
    End Sub

    <Fact>
    Public Sub Comunicaciones_rechaza_un_puerto_no_numerico()
        NuevoProyecto()
        Dim f As New Form_configComunicaciones
        f.Show()
        f.txtIP1.Text = "127.0.0.1"
        f.txtPuertoTCP1.Text = "50a"

        Assert.Equal("Atención|txtPuertoTCP1", AceptarConAviso(f, f.Button_Aceptar))
        Assert.True(f.Visible)
        Assert.Equal("", oProyecto.GPS1_IP)
        Assert.False(File.Exists(oProyecto.archivoini))
        f.Close()
    End Sub

    ''' <summary>
    ''' The barge dialog as the toolbar opens it: both buttons lie inside it, an emptied length
    ''' can be typed again, and Aceptar saves mode 2 with what was typed and shows the GPS 2 panel.
    ''' </summary>
    <Fact>
    Public Sub Ganguil_guarda_lo_escrito()
        NuevoProyecto()
        Dim botonesDentro As Boolean
        Responder(Sub() principal.ToolconfigGanguil.PerformClick(),
                  Sub(d)
                      Dim f As Form_configGanguil = TryCast(d, Form_configGanguil)
                      If f Is Nothing Then Exit Sub
                      botonesDentro = f.ClientRectangle.Contains(f.Button_Aceptar.Bounds) And f.ClientRectangle.Contains(f.Button_Cancelar.Bounds)
                      f.comboModalidad.SelectedIndex = 2
                      f.txtSloraGanguil.Text = ""
                      f.txtSloraGanguil.Text = "45"
                      f.txtMangaGanguil.Text = "12"
                      f.txtAnchoCantara.Text = "8"
                      f.txtLargoCantara.Text = "20"
                      f.txtDistFrontalGPS1.Text = "10"
                      f.txtDistLateralGPS1.Text = "1,5"
                      f.txtDistFrontalGPS2.Text = "3"
                      f.txtDistLateralGPS2.Text = "-1"
                      f.Button_Aceptar.PerformClick()
                  End Sub)

        Assert.True(botonesDentro)
        Assert.Equal(154.0F, principal.TableLayout1.RowStyles(4).Height)
        Dim leido As New cProyecto
        leido.LeerConfiguracion(oProyecto.archivoini)
        Assert.Equal(2, leido.ganguil_Modalidad)
        Assert.Equal({45.0, 12.0, 8.0, 20.0, 10.0, 1.5, 3.0, -1.0}, {leido.ganguil_slora, leido.ganguil_manga, leido.cantara_ancho, leido.cantara_largo,
                     leido.ganguil_distfrontalGPS1, leido.ganguil_distlateralGPS1, leido.ganguil_distfrontalGPS2, leido.ganguil_distlateralGPS2})
    End Sub

    <Fact>
    Public Sub Graficos_guarda_y_redibuja_con_lo_elegido()
        NuevoProyecto()
        Dim f As New Form_configGraficos
        f.Show()
        Assert.True(f.optFija.Checked)
        Assert.Equal("132", f.txtVisibilidad1.Text)
        Assert.Equal(System.Drawing.Color.FromArgb(-16777216), f.colFondo.BackColor)

        f.txtValorFijo.Text = "90"
        f.numericMargen.Value = 8
        f.colFondo.BackColor = System.Drawing.Color.Navy
        f.colRejilla.BackColor = System.Drawing.Color.Gray
        f.checkGrid.Checked = True
        f.optIntervalo.Checked = True
        f.numericIntervalo.Value = 25
        f.txtVisibilidad1.Text = "200"
        f.checkTexto1.Checked = True
        f.checkColor1.Checked = True
        f.colTrazo1.BackColor = System.Drawing.Color.Red
        DibujaFondoActivado = True
        Try
            f.Button_Aceptar.PerformClick()
        Finally
            DibujaFondoActivado = False
        End Try

        Assert.False(f.Visible)
        Assert.Equal(-Math.PI / 2, angulogiroRad, 9)
        Assert.Equal(System.Drawing.Color.Navy.ToArgb, principal.ventaplan.BackColor.ToArgb)
        Assert.True(principal.tlp5checkGrid.Checked)
        Dim leido As New cProyecto
        leido.LeerConfiguracion(oProyecto.archivoini)
        Assert.Equal(0, leido.orientacion_opcion)
        Assert.Equal(90.0, leido.orientacion_valorfijo)
        Assert.Equal(8.0F, leido.orientacion_margen)
        Assert.Equal(System.Drawing.Color.Navy.ToArgb, CInt(leido.color_fondo))
        Assert.Equal(System.Drawing.Color.Gray.ToArgb, CInt(leido.color_rejilla))
        Assert.Equal("true", leido.grid_mostrar)
        Assert.Equal("false", leido.grid_modo)
        Assert.Equal(25, leido.grid_lineasintervalo)
        Assert.Equal(200, leido.fondo_visibilidad1)
        Assert.Equal("true", leido.fondo_vertexto1)
        Assert.Equal("true", leido.fondo_modocolor1)
        Assert.Equal(System.Drawing.Color.Red.ToArgb, CInt(leido.color_trazofijo1))
    End Sub

    ''' <summary>
    ''' The zoom buttons on a plan with a 400 x 300 m background, loaded by the Files dialog: zoom
    ''' in doubles the scale, zoom out halves it, zoom total fits the plan again, and a zoom window
    ''' from a click without a drag keeps the view.
    ''' </summary>
    <Fact>
    Public Sub Zoom_cambia_la_escala_y_el_total_la_devuelve()
        Dim ventana As Form1 = Preparar()
        oProyecto.ultimoFich_fondosDXF1 = Path.GetTempFileName()
        File.WriteAllLines(oProyecto.ultimoFich_fondosDXF1, {"0", "SECTION", "2", "ENTITIES", "0", "LINE", "8", "A", "10", "430000", "20", "4580000",
                                                             "11", "430400", "21", "4580300", "0", "ENDSEC", "0", "EOF"})
        Dim ficheros As New Form_configArchivos
        ficheros.Show()
        ficheros.Button_Aceptar.PerformClick()
        DibujaFondoActivado = True
        Try
            ventana.Toolzoomtot.PerformClick()
            Dim total As Double = escala
            Assert.True(total > 0)
            ventana.Toolzoommas.PerformClick()
            Assert.Equal(2 * total, escala, 6)
            ventana.Toolzoommas.PerformClick()
            Assert.Equal(4 * total, escala, 6)
            ventana.Toolzoommenos.PerformClick()
            Assert.Equal(2 * total, escala, 6)
            ventana.Toolzoomtot.PerformClick()
            Assert.Equal(total, escala, 6)
            ' A zoom window from a click without a drag leaves the view as it was.
            Dim vista = {xmin, ymin, escala}
            ventana.Toolzoomventana.PerformClick()
            cxxmin = 430200 : cxxmax = cxxmin : cyymin = 4580150 : cyymax = cyymin
            GetType(Modul_graficos).GetMethod("calculos_zoom", Oculto).Invoke(Nothing, Nothing)
            Assert.Equal(vista, {xmin, ymin, escala})
        Finally
            DibujaFondoActivado = False : fondo1cargado = False : alist1.Clear() : accionmom = 0
        End Try
    End Sub

    <Fact>
    Public Sub Graficos_rechaza_una_visibilidad_mayor_de_255()
        NuevoProyecto()
        Dim f As New Form_configGraficos
        f.Show()
        f.colFondo.BackColor = System.Drawing.Color.Navy
        f.txtVisibilidad2.Text = "300"

        Assert.Equal("Atención|txtVisibilidad2", AceptarConAviso(f, f.Button_Aceptar))
        Assert.True(f.Visible)
        Assert.Equal(138, oProyecto.fondo_visibilidad2)
        Assert.Equal(-16777216.0, oProyecto.color_fondo)
        Assert.False(File.Exists(oProyecto.archivoini))
        f.Close()
    End Sub

End Class
