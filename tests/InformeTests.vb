''' <summary>
''' A drop in the grid file, and the report dialog's ASC, DOC and DXF reports written from it.
''' </summary>
Public Class InformeTests

    Private ReadOnly carpeta As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly mensajes As New List(Of String)

    ''' <summary>
    ''' A 2 x 3 grid at (430000, 4580000), azimuth 0, cells 5 wide and 10 long, with one drop
    ''' recorded as the main window records it: in cell 4, 1.5 m east and 2 m north of its centre.
    ''' </summary>
    Private Sub GrabarVertido(ByVal fichero As String)
        oProyecto = New cProyecto
        oProyecto.direccionbase = carpeta
        oProyecto.Fichidioma = "ES.ini"
        oProyecto.geo_txtPais = "UTM" : oProyecto.geo_txtProyeccion = "UTM" : oProyecto.geo_txtDatum = "31/WGS84"
        oProyecto.malla_Nfilas = 2 : oProyecto.malla_Ncolumnas = 3
        oProyecto.malla_anchocelda = 5 : oProyecto.malla_largocelda = 10
        oProyecto.malla_origencoordenadaX = 430000 : oProyecto.malla_origencoordenadaY = 4580000 : oProyecto.malla_origenacimut = 0
        oProyecto.nomASC_cuadricula = fichero
        oMalla = New cMalla
        oMalla.CrearMalla(2, 3, 5, 10, 0, 1, 1, -65281, 430000, 4580000, 0, -128, -8323200, -16711872, -16744320, -8323073, -16744193, -16776961, -32576, -65281, -65536)
        Dim x As Double = oMalla.m_Celdas(4).XCentro + 1.5, y As Double = oMalla.m_Celdas(4).YCentro + 2
        Assert.Equal(4, oMalla.CeldaVertido(x, y))
        oMalla.GuardarVertido(4, "14/12/2026", "10:20:30", 0, 95.25, x, y, x + 0.5, y - 1.25, "41.40000012", "2.20000034", "4", "12", "0.9", "Escollera", 87.5)
        oMalla.GuardarMalla(fichero)
    End Sub

    <Fact>
    Public Sub Vertido_vuelve_igual_del_fichero_de_cuadricula()
        Dim fichero As String = Path.GetTempFileName()
        GrabarVertido(fichero)
        Dim grabado As String = oMalla.m_Celdas(4).InfoVertido(1)

        Dim leida As New cMalla
        Assert.True(leida.LeerMalla(fichero))
        Assert.Equal(1, leida.m_Celdas(4).TotalVertidos)
        Assert.Equal(1, leida.m_Celdas(4).m_Vertidos.Count)
        Assert.Equal(0, leida.m_Celdas(3).m_Vertidos.Count)
        Assert.Equal(grabado, leida.m_Celdas(4).InfoVertido(1))
        Dim v As cVertido = leida.m_Celdas(4).m_Vertidos(1)
        Assert.Equal(2.5, v.m_distancia, 9)
        Assert.Equal(oMalla.m_Celdas(4).XCentro + 1.5, v.m_xcantara_utm, 6)
        Assert.Equal("41.40000012", v.m_Lat_WGS84)
        Assert.Equal(87.5, v.m_Cobertura)
    End Sub

    ''' <summary>
    ''' A hold of the cell's size lying exactly on the cell covers all of it.
    ''' </summary>
    <Fact>
    Public Sub Vertido_sobre_toda_la_celda_cubre_el_100()
        oProyecto = New cProyecto With {.cantara_ancho = 5, .cantara_largo = 10}
        Dim malla As New cMalla
        Assert.Equal(100.0, malla.hallar_area_comun(0, 0, 0, 10, 5, 10, 5, 0, 0, 0, 0, 10, 5, 10, 5, 0), 3)
    End Sub

    ''' <summary>
    ''' On a system that writes numbers with a decimal comma, a drop's line still has its 15 values
    ''' with points, so that the "v" record keeps its fields.
    ''' </summary>
    <Fact>
    Public Sub Vertido_con_coma_decimal_escribe_punto()
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            Dim celda As New cCelda(1, 1, 5, 10, 100, 200, 95, 195, 95, 205, 105, 205, 105, 195)
            celda.GuardarVertido("14/12/2026", "10:20:30", 0, 95.25, 103, 204, 103.5, 202.75, CStr(41.4), "2,2", "4", "12", CStr(0.9), "Escollera", 87.5)
            Assert.Equal("14/12/2026,10:20:30,5,95.25,103,204,103.5,202.75,41.4,2.2,4,12,0.9,Escollera,87.5", celda.InfoVertido(1))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    ''' <summary>
    ''' The report dialog opened on the grid: its table lists the drop, and the ASC report writes the
    ''' header and the drop's line.
    ''' </summary>
    <Fact>
    Public Sub Informe_ASC()
        GrabarVertido(Path.GetTempFileName())
        Dim informe As String = Path.GetTempFileName()
        Using frm As New Form_Informe
            frm.Show()
            Assert.Equal(1, frm.gridVertidos.RowCount)
            Generar(frm, "rut_generaInforme_ASC", informe)
        End Using
        Assert.Equal({"Celda,Vertido,Fecha,Hora,Rumbo,Dif.Rumbo,Distancia,Dif.X,Dif.Y,Estado,Satélites,Sup.vertido(%),Carga",
                      "4,1,14/12/2026,10:20:30,95.250,5.250,2.500,1.500,2.000,RTK,12,87.500,Escollera"}, File.ReadAllLines(informe))
        Assert.Equal({"Atención"}, mensajes)
    End Sub

    ''' <summary>
    ''' With no grid loaded the report menu opens no dialog, which would read cells that are not there.
    ''' </summary>
    <Fact>
    Public Sub Informe_sin_cuadricula_no_abre_el_dialogo()
        Dim ventana As Form1 = Preparar()
        cuadriculacargado = False
        Responder(Sub() ventana.ToolStripInforme.PerformClick(), Sub(f) If TypeOf f Is Form_Informe Then mensajes.Add(f.Text) : f.Close())
        Assert.Empty(mensajes)
    End Sub

    ''' <summary>
    ''' The DOC report goes through CreateObject("Word.Application"); the stand-in saves its
    ''' paragraphs as text: title, geodesy, grid, and the same drop line as the ASC report.
    ''' </summary>
    <Fact>
    Public Sub Informe_DOC()
        GrabarVertido(Path.GetTempFileName())
        Dim informe As String = Path.GetTempFileName()
        Using frm As New Form_Informe
            frm.Show()
            Generar(frm, "rut_generaInforme_DOC", informe)
        End Using
        Dim lineas() As String = File.ReadAllLines(informe)
        Assert.Equal("INFORME DE VERTIDOS", lineas(0))
        Assert.Contains("Región/País: UTM", lineas)
        Assert.Contains("Filas: 2", lineas)
        Assert.Contains("Largo x ancho de celda (m): 10.000 x 5.000", lineas)
        Assert.Contains("Origen X: 430000.000", lineas)
        Assert.Contains("Nº de celdas con vertido: 1", lineas)
        Assert.Equal("4,1,14/12/2026,10:20:30,95.250,5.250,2.500,1.500,2.000,RTK,12,87.500,Escollera", lineas(lineas.Length - 1))
        Assert.Equal({"Atención"}, mensajes)
    End Sub

    ''' <summary>
    ''' With the grid turned to 30 degrees the references are 120 and 300: the table and the ASC
    ''' report give a drop at heading 5 the difference across north, 65.
    ''' </summary>
    <Fact>
    Public Sub Informe_Dif_Rumbo_a_traves_del_norte()
        GrabarVertido(Path.GetTempFileName())
        oMalla.m_AzOrigen = 30
        CType(oMalla.m_Celdas(4).m_Vertidos(1), cVertido).m_rumbo = 5
        Dim informe As String = Path.GetTempFileName()
        Using frm As New Form_Informe
            frm.Show()
            Assert.Equal("65.000", frm.gridVertidos(5, 0).Value)
            Generar(frm, "rut_generaInforme_ASC", informe)
        End Using
        Assert.StartsWith("4,1,14/12/2026,10:20:30,5.000,65.000,", File.ReadAllLines(informe)(1))
    End Sub

    ''' <summary>
    ''' Steering to cell 4 of the grid turned to 30 degrees (reference 120): the distance from the
    ''' hold to the cell centre, and the heading difference between -90 and 90 for a heading on
    ''' either side of the reference, the heading corrected as the barge's axis is.
    ''' </summary>
    <Fact>
    Public Sub Orientar_a_celda_da_distancia_y_diferencia_de_rumbo()
        GrabarVertido(Path.GetTempFileName())
        oMalla.m_AzOrigen = 30
        oMalla.m_Activa = True
        oMalla.m_numCeldaDestino = 4
        oProyecto.orientandoAcelda = True
        oProyecto.ganguil_Modalidad = 1
        oGanguil = New cGanguil With {.coordenadaX_centroCantara = oMalla.m_Celdas(4).XCentro + 3, .coordenadaY_centroCantara = oMalla.m_Celdas(4).YCentro + 4}
        Dim eq As New cEquipo, distancia, diferencia As Double
        eq.Heading = 5
        oGanguil.calculos_adicionales(oProyecto, eq, oMalla, distancia, diferencia)
        Assert.Equal(5.0, distancia, 9)
        Assert.Equal(-65.0, diferencia, 9)
        eq.Heading = 250
        oGanguil.calculos_adicionales(oProyecto, eq, oMalla, distancia, diferencia)
        Assert.Equal(50.0, diferencia, 9)
        oProyecto.ganguil_CorreccionHeading = 10
        oGanguil.calculos_adicionales(oProyecto, eq, oMalla, distancia, diferencia)
        Assert.Equal(40.0, diferencia, 9)
    End Sub

    ''' <summary>
    ''' A report file held open elsewhere is left alone, with the notice that says so.
    ''' </summary>
    <Fact>
    Public Sub Informe_DOC_no_escribe_un_fichero_abierto()
        GrabarVertido(Path.GetTempFileName())
        Dim informe As String = Path.GetTempFileName()
        File.WriteAllText(informe, "abierto")
        Using frm As New Form_Informe, abierto As New FileStream(informe, FileMode.Open, FileAccess.Read, FileShare.None)
            frm.Show()
            Generar(frm, "rut_generaInforme_DOC", informe)
        End Using
        Assert.Equal("abierto", File.ReadAllText(informe))
        Assert.Equal({"Atención"}, mensajes)
    End Sub

    ''' <summary>
    ''' The DXF report, built on the shipped template, loaded back by the program's own background
    ''' loader: the grid layers with the colours of the LAYER table, every cell outline and number,
    ''' and the legend.
    ''' </summary>
    <Fact>
    Public Sub Informe_DXF_se_carga_como_fondo()
        GrabarVertido(Path.GetTempFileName())
        Dim informe As String = Path.GetTempFileName()
        Using frm As New Form_Informe
            frm.Show()
            Generar(frm, "rut_generaCuadricula_DXF", informe)
        End Using
        Assert.Equal({"Atención"}, mensajes)

        ' The cell with the drop and the ten legend boxes are filled squares; the loader draws no
        ' SOLID, so they are counted in the file; the section name ENTITIES is written once.
        Assert.Equal(11, File.ReadAllLines(informe).Count(Function(l) l = "SOLID"))
        Assert.Equal(1, File.ReadAllLines(informe).Count(Function(l) l = "ENTITIES"))
        Dim alist As New ArrayList, totcapas As Integer, matcapas(100) As String
        cargar_fondoDXF_matcapas(informe, alist, totcapas, matcapas)
        Assert.Equal({"TEXTO", "MALLA"}, matcapas.Skip(1).Take(totcapas))
        Dim elementos = alist.Cast(Of regisfondo)()
        ' 4 sides for each of the 6 cells and each of the 10 legend boxes, in MALLA's colour.
        Assert.Equal(64, elementos.Count(Function(e) e.fcapa = "MALLA" And e.ftipo = "recta" And e.fnumcolor = 92))
        ' The 6 cell numbers, the legend's title and its 10 numbers.
        Assert.Equal(17, elementos.Count(Function(e) e.fcapa = "TEXTO" And e.ftipo = "texto"))
        Assert.Contains(elementos, Function(e) e.ftipo = "texto" And e.ftexto = "4" And Math.Abs(e.fx1 - oMalla.m_Celdas(4).XCentro) < 0.001)
        ' The drawing starts at the grid's origin; the legend lies to its right.
        Dim xmin, ymin, xmax, ymax As Double
        hallar_minmaxDXF(alist, xmin, ymin, xmax, ymax)
        Assert.Equal(430000.0, xmin, 3)
    End Sub

    ''' <summary>
    ''' Runs one of the dialog's report routines on fichero, answering the notice that it shows.
    ''' </summary>
    Private Sub Generar(ByVal frm As Form_Informe, ByVal rutina As String, ByVal fichero As String)
        Responder(Sub() GetType(Form_Informe).GetMethod(rutina, Privado).Invoke(frm, {fichero}),
                  Sub(f) If f IsNot frm Then mensajes.Add(f.Text) : f.Close())
    End Sub

    <Fact>
    Public Sub Fondo_DXF_carga_la_ultima_entidad_de_la_seccion_y_los_textos()
        Dim fondo As String = Path.GetTempFileName()
        File.WriteAllLines(fondo, {"0", "SECTION", "2", "ENTITIES", "0", "LINE", "8", "A", "10", "1", "20", "2", "11", "3", "21", "4",
                                   "0", "TEXT", "8", "T", "10", "1", "20", "2", "1", "MUELLE A", "0", "MTEXT", "8", "T", "10", "3", "20", "4", "1", "ZONA B",
                                   "0", "LINE", "8", "B", "10", "5", "20", "6", "11", "7", "21", "8", "0", "ENDSEC", "0", "EOF"})
        Dim alist As New ArrayList, totcapas As Integer, matcapas(100) As String
        cargar_fondoDXF_matcapas(fondo, alist, totcapas, matcapas)
        Assert.Equal({"A", "T", "T", "B"}, alist.Cast(Of regisfondo)().Select(Function(e) e.fcapa))
        Assert.Equal({"MUELLE A", "ZONA B"}, alist.Cast(Of regisfondo)().Where(Function(e) e.fcapa = "T").Select(Function(e) e.ftexto))
    End Sub

    ''' <summary>
    ''' A closed LWPOLYLINE whose vertices carry start and end widths gives its four sides, the last
    ''' one back to the first vertex.
    ''' </summary>
    <Fact>
    Public Sub Fondo_DXF_polilinea_con_anchos_da_sus_lados()
        Dim fondo As String = Path.GetTempFileName(), lineas As New List(Of String) From {"0", "SECTION", "2", "ENTITIES", "0", "LWPOLYLINE", "8", "P", "90", "4", "70", "1"}
        For Each v In {"0,0", "5,0", "5,5", "0,5"}
            lineas.AddRange({"10", v.Split(","c)(0), "20", v.Split(","c)(1), "40", "1", "41", "1"})
        Next
        lineas.AddRange({"0", "ENDSEC", "0", "EOF"})
        File.WriteAllLines(fondo, lineas)
        Dim alist As New ArrayList, totcapas As Integer, matcapas(100) As String
        cargar_fondoDXF_matcapas(fondo, alist, totcapas, matcapas)
        Assert.Equal({"0,0-5,0", "5,0-5,5", "5,5-0,5", "0,5-0,0"}, alist.Cast(Of regisfondo)().Select(Function(e) e.fx1 & "," & e.fy1 & "-" & e.fx2 & "," & e.fy2))
    End Sub

End Class
