' Draws the plan view into an off-screen bitmap that is shown in Form1.ventaplan. dibuja_fondo is
' the entry point. When asked to clear, it rebuilds Bmp and the Graphics g. It then paints the
' layers in a fixed order: coordinate grid, the two imported background drawings in alist1 and
' alist2, the cell mesh, the north compass, and finally the mouse and GPS overlays. The drawing
' routines share module state: g, escala, angulogiroRad, the fixed extents and the mouse fields
' accion and coorXant. A call with limpiar set to True must succeed before any call without it,
' because only that path creates g.
Partial Module Modul_graficos

    Public Npixels As Int32 = 20
    Public dibufin As Boolean = True

    Public dibujocompletado As Boolean 'Cuando se está dibujando los ficheros importados y pasa por encima del raton, dibujocompletado=false (para q no salga solo la parte del dibujo q haya llegado a pintarse en ese momento)
    ''' <summary>
    ''' Bmp is the surface every routine here paints on through g. Bmp_copia is reassigned in
    ''' dibuja_fondo to the very same Bitmap object once the static layers are finished.
    ''' </summary>
    Public Bmp, Bmp_copia As Bitmap
    ''' <summary>
    ''' g is created from Bmp only when dibuja_fondo runs with limpiar True. Before that it is
    ''' Nothing, and every drawing routine here dereferences it.
    ''' </summary>
    Public g As Graphics
    Public xminDXF1, yminDXF1, xmaxDXF1, ymaxDXF1 As Double
    Public xminDXF2, yminDXF2, xmaxDXF2, ymaxDXF2 As Double
    Public xmincuadricula, ymincuadricula, xmaxcuadricula, ymaxcuadricula As Double 'deberian ser coord en píxels enteros (son coordenadas de la pantalla)
    Public xmin, ymin, xmax, ymax As Double
    Private alturaventana, anchuraventana As Double
    Private xminventa, xmaxventa, yminventa, ymaxventa As Double
    Private xminplan, xmaxplan, yminplan, ymaxplan As Double
    Public increx, increy As Double
    Public escala As Double 'Guarda el valor del #Pixel entre 1m. aprox. (4500 -el valor max- significa que visualizo 'INFINITAMENTE' -en realidad no- muy de cerca y veo con max. detalle)
    Public zoom As Int32
    Public desplazX, desplazY As Double
    Public cxxmin As Double
    Public cyymin As Double
    Public cxxmax As Double
    Public cyymax As Double
    Public coordenadax, coordenaday As Double 'Coord del raton en la pantalla
    Public fondo1cargado, fondo2cargado, cuadriculacargado As Boolean
    Public accion As Int32
    Public accionmom As Int32
    Public coorXant As Double
    Public coorYant As Double
    Public cxx2mom, cyy2mom, anclaPanX, anclaPanY As Double
    Public coordenadaX_UTM, coordenadaY_UTM As Double 'Coordenadas delraton en UTM
    Public increxant, increyant, escalaant As Double
    Public xminant, yminant As Double
    Public centradoGPSactivo As Boolean = False
    Public DibujaFondoActivado As Boolean = False 'Lo ponemos a true solo cuando hemos pulsado en 'total' o 'moverr' por primera vez
    ''' <summary>
    ''' View rotation in radians. The grid turns it into a label angle in degrees with the sign
    ''' flipped, and the mesh subtracts it, in degrees, from each cell azimuth.
    ''' </summary>
    Public angulogiroRad As Double = 0
    Public incrementgiro As Single = 0
    ''' <summary>
    ''' alist1 and alist2 hold regisfondo records for background drawings 1 and 2.
    ''' dibuja_trazos_fondo reads them by index.
    ''' </summary>
    Public alist1 As New ArrayList
    Public alist2 As New ArrayList
    Public pararlecturasGPS As Boolean = False

    ''' <summary>
    ''' Repaints the whole plan. limpiar True rebuilds the bitmaps and recomputes the zoom. modo
    ''' "tot" is required for the grid, the backgrounds and the mesh; the compass and the overlays
    ''' are painted in every mode.
    ''' </summary>
    Public Sub dibuja_fondo(ByRef oMov As cMoviles, ByRef oEquip As cEquipo, ByRef oEquip2 As cEquipo, ByRef oGang As cGanguil, ByVal limpiar As Boolean, ByVal modo As String)
        Dim colorfondo As Color = Nothing
        Dim colorrejilla As Color = Nothing
        ' A full collection is forced before and after each repaint, since a repaint can replace
        ' the two window-sized bitmaps.
        GC.Collect()
        GC.WaitForPendingFinalizers()

        ' Nothing is drawn until DibujaFondoActivado has been set elsewhere, so the method returns
        ' before touching colours or the window.
        If Not DibujaFondoActivado Then
            Exit Sub
        End If

        'Estas dos variables las necesitage para saber si ha habido algún cambio en el tamaño del picturebox y no hay q volver a crear el g
        alturaventana = Form1.ventaplan.Height
        anchuraventana = Form1.ventaplan.Width


        colorfondo = System.Drawing.Color.FromArgb(CInt(oProyecto.color_fondo))
        colorrejilla = System.Drawing.Color.FromArgb(CInt(oProyecto.color_rejilla))
        Form1.ventaplan.BackColor = colorfondo


        'Se crea el Bmp cuando necesito redimensionar la ventana con el zoom aun sin posicionar en ello (entonces aun no hay valores de xmin,max,min,max). Si el valor es diferente de 0 es que ya hay valores
        If Form1.ventaplan.Width = 0 Or Form1.ventaplan.Height = 0 Then Exit Sub

        ' Only this branch allocates new bitmaps at the current picturebox size. Without limpiar,
        ' the previous Bmp and g are reused even if the window was resized.
        If limpiar = True Then
            hallar_valoresMaxMin_InicialesExistentes()

            ' All four extents equal to zero means there is nothing positioned yet. The method
            ' leaves without creating Bmp or g.
            If xmin = 0 And xmax = 0 And ymin = 0 And ymax = 0 Then
                Exit Sub
            End If

            Form1.ventaplan.BackColor = colorfondo
            Bmp = New Bitmap(Form1.ventaplan.Width, Form1.ventaplan.Height)
            Bmp_copia = New Bitmap(Form1.ventaplan.Width, Form1.ventaplan.Height)
            ' The old Graphics is disposed before g is re-pointed at the new Bmp. Its bitmap is
            ' dropped when Bmp is reassigned.
            If g IsNot Nothing Then g.Dispose()
            g = Graphics.FromImage(Bmp)
            Form1.ventaplan.Image = Bmp
        End If


        ' The zoom calculations run after the new bitmap exists and before any layer is drawn, so
        ' the layers use the recomputed scale and window.
        If limpiar = True Then
            calculos_zoom()
        End If

        'Dibuja la malla o cuadrícula si está marcada como mostrar
        If oProyecto.grid_mostrar = "true" And modo = "tot" Then
            Form1.tlp5checkGrid.Enabled = True
            dibuja_Grid(colorrejilla)
        End If

        ' These four values are refilled for each background. They are the alpha, the
        ' single-colour switch, the fixed colour and the text switch that dibuja_trazos_fondo
        ' receives.
        Dim VisualizaVertices As Boolean
        Dim ModoColor As Integer
        Dim Visibilidadfondo As Integer
        Dim ColorTrazofijo As Double

        'Dibuja el fondo que se quiera (se puede llamar varias veces)
        If oProyecto.fondo1_mostrar = "true" And modo = "tot" Then
            If alist1.Count <> 0 Then
                Visibilidadfondo = oProyecto.fondo_visibilidad1
                If oProyecto.fondo_modocolor1 <> "true" Then 'el modocolor se refiere si el dibujo se pintará siempre de un solo color
                    ModoColor = 0 'modocolor=0 significa ColorVarios
                Else
                    ModoColor = 1 'modocolor=1 significa ColorUnico
                End If
                ColorTrazofijo = oProyecto.color_trazofijo1
                If oProyecto.fondo_vertexto1 = "true" Then
                    VisualizaVertices = True
                Else
                    VisualizaVertices = False
                End If
                dibuja_trazos_fondo(alist1, Visibilidadfondo, ModoColor, ColorTrazofijo, VisualizaVertices)
                ' dibuja_trazos_fondo leaves dibujocompletado False when mouse movement under
                ' accion 1009 cut it short. In that case the layer is drawn once more from the
                ' start, unless the middle button is held. A second interruption is not retried.
                If accion = 1009 And Control.MouseButtons <> Windows.Forms.MouseButtons.Middle And dibujocompletado = False Then
                    dibuja_trazos_fondo(alist1, Visibilidadfondo, ModoColor, ColorTrazofijo, VisualizaVertices)
                End If
            End If
        End If
        If oProyecto.fondo2_mostrar = "true" And modo = "tot" Then
            If alist2.Count <> 0 Then
                Visibilidadfondo = oProyecto.fondo_visibilidad2
                If oProyecto.fondo_modocolor2 <> "true" Then 'el modocolor se refiere si el dibujo se pintará siempre de un solo color
                    ModoColor = 0 'modocolor=0 significa ColorVarios
                Else
                    ModoColor = 1 'modocolor=1 significa ColorUnico
                End If
                ColorTrazofijo = oProyecto.color_trazofijo2
                If oProyecto.fondo_vertexto2 = "true" Then
                    VisualizaVertices = True
                Else
                    VisualizaVertices = False
                End If
                dibuja_trazos_fondo(alist2, Visibilidadfondo, ModoColor, ColorTrazofijo, VisualizaVertices)
                If accion = 1009 And Control.MouseButtons <> Windows.Forms.MouseButtons.Middle And dibujocompletado = False Then
                    dibuja_trazos_fondo(alist2, Visibilidadfondo, ModoColor, ColorTrazofijo, VisualizaVertices)
                End If
            End If
        End If

        'Dibuja malla si está visible
        If oProyecto.malla_mostrar = "true" And modo = "tot" And cuadriculacargado = True Then
            dibuja_Cuadricula()
        End If

        'Pinta la brújula del Norte
        dibuja_brujulaNorte()

        'Paso Bmp_copia el bit. actual
        g.ResetTransform()
        ' From here Bmp_copia and Bmp name one object, so later drawing on Bmp also shows in
        ' Bmp_copia. The bitmap allocated for Bmp_copia under limpiar is no longer referenced.
        Bmp_copia = Bmp

        rutinas_movimiento_mouse(oMov)
        ' The mouse routine runs first. Measurement stays active only while accionmom is 2012, and
        ' the zoom rectangle stays active only while it is 2010. The capture circle and capture
        ' square are cleared on every repaint.
        If accionmom <> 2012 Then
            oMov.Medicionactivo = False 'Para no pintar más círculos a partir del que pulse para medir
        End If

        oMov.circulocapturaactivo = False
        oMov.cuadrocapturaactivo = False
        If accionmom <> 2010 Then oMov.cuadrozoomactivo = False

        ' GPS positions are recalculated just before they are drawn, so the overlays use this
        ' repaint's positions rather than those from the previous one.
        oGang.calculos_GPS1_GPS2_Ganguil(oEquip, oEquip2, oProyecto)
        'Dibuja los círculos del raton si procede, el recuadro de zoom, el recuadro de selección, el círculo del cursor de capturar, el círculo del barco GPS y las mediciones si estas procedieran
        dibujar_GPS1_GPS2_Ganguil(oMov, oEquip, oEquip2, oProyecto, oMalla, oGang)

        GC.Collect()
        GC.WaitForPendingFinalizers()

    End Sub

    ''' <summary>
    ''' Draws labelled grid lines over the fixed extents xminfijo to xmaxfijo and yminfijo to
    ''' ymaxfijo. The spacing is either derived from a wanted line count or taken as a fixed
    ''' interval. Each line is converted to screen coordinates and then passed through
    ''' rut_hallacoordenadasCorteMarco before pinta_recta3 draws it.
    ''' </summary>
    Private Sub dibuja_Grid(ByVal colorrejilla As Color)
        Dim intervalox, intervaloy As Double
        Dim intervalo As Single
        Dim xlinea, ylinea As Double
        Dim xc0, yc0, xc1, yc1 As Double
        Dim x0_, y0_, x1_, y1_ As Double
        Dim texto As String
        Dim lado, anchox, anchoy As Double
        Dim brush As New System.Drawing.SolidBrush(colorrejilla)
        Dim factor As Single
        Dim entero As Double
        ' A rotation of 0.5 rad gives about -28.65 degrees. The >= 360 test never fires for
        ' negative values, so a counter-rotation of the same size is kept as a negative angle.
        Dim angulo As Single = -(angulogiroRad * 180) / Math.PI
        If angulo >= 360 Then angulo -= 360

        anchox = xmaxfijo - xminfijo
        anchoy = ymaxfijo - yminfijo
        ' The spacing is derived from the shorter side of the fixed extent, so a 3000 by 1500 area
        ' gives a side of 1500.
        If anchox < anchoy Then
            lado = anchox
        Else
            lado = anchoy
        End If

        ' Example: a shorter side of 1500 with 10 lines gives 150, rounded to 200. From 1000 up the
        ' interval is cut to whole thousands, so 2700 becomes 2000. An interval below 0.01 matches
        ' no branch and no grid is drawn.
        If oProyecto.grid_modo = "true" Then
            'Número fijo de líneas: se redondea el intervalo a 1, 2 o 5 por potencia de 10
            intervalo = lado / oProyecto.grid_lineasfijas
            If intervalo >= 1000 Then
                intervalo = Fix(intervalo / 1000)
                intervalo *= 1000
            ElseIf intervalo < 1000 And intervalo >= 100 Then
                If intervalo < 130 Then intervalo = 100
                If intervalo >= 130 And intervalo <= 300 Then intervalo = 200
                If intervalo > 300 And intervalo < 800 Then intervalo = 500
                If intervalo >= 800 Then intervalo = 1000
            ElseIf intervalo < 100 And intervalo >= 10 Then
                If intervalo < 13 Then intervalo = 10
                If intervalo >= 13 And intervalo <= 30 Then intervalo = 20
                If intervalo > 30 And intervalo < 80 Then intervalo = 50
                If intervalo >= 80 Then intervalo = 100
            ElseIf intervalo < 10 And intervalo >= 1 Then
                If intervalo < 1.3 Then intervalo = 1
                If intervalo >= 1.3 And intervalo <= 3 Then intervalo = 2
                If intervalo > 3 And intervalo < 8 Then intervalo = 5
                If intervalo >= 8 Then intervalo = 10
            ElseIf intervalo < 1 And intervalo >= 0.1 Then
                If intervalo < 0.13 Then intervalo = 0.1
                If intervalo >= 0.13 And intervalo <= 0.3 Then intervalo = 0.2
                If intervalo > 0.3 And intervalo < 0.8 Then intervalo = 0.5
                If intervalo >= 0.8 Then intervalo = 1
            ElseIf intervalo < 0.1 And intervalo >= 0.01 Then
                If intervalo < 0.013 Then intervalo = 0.01
                If intervalo >= 0.013 And intervalo <= 0.03 Then intervalo = 0.02
                If intervalo > 0.03 And intervalo < 0.08 Then intervalo = 0.05
                If intervalo >= 0.08 Then intervalo = 0.1
            Else
                Exit Sub
            End If
            ' The first line is snapped down to a multiple of the interval and moved back three
            ' intervals. With xminfijo 1234 and interval 200, this gives Fix(6.17)*200 - 600 =
            ' 600, so the loop's first line is at 800.
            xlinea = Fix(xminfijo / intervalo)
            xlinea = Fix(xlinea * intervalo)
            xlinea -= 3 * intervalo
            intervalox = intervalo
            ylinea = Fix(yminfijo / intervalo)
            ylinea = Fix(ylinea * intervalo)
            ylinea -= 3 * intervalo
            intervaloy = intervalo
        ElseIf oProyecto.grid_lineasintervalo <> 0 Then
            'Intervalo fijo entre líneas
            intervalox = oProyecto.grid_lineasintervalo
            intervaloy = oProyecto.grid_lineasintervalo
            ' Fixed-interval mode starts one interval below the snapped minimum. With xminfijo
            ' 1234 and interval 100, factor is 12, xlinea is 1100 and the first line drawn is
            ' 1200. The second Fix step leaves an exact multiple unchanged.
            factor = Fix(xminfijo / intervalox)
            xlinea = (factor - 1) * intervalox
            entero = Fix(xlinea / intervalox)
            xlinea = entero * intervalox
            factor = Fix(yminfijo / intervaloy)
            ylinea = (factor - 1) * intervaloy
            entero = Fix(ylinea / intervaloy)
            ylinea = entero * intervaloy
        Else
            Exit Sub
        End If

        ' The view rotation is raised by 1e-6 only while the grid lines are converted. The
        ' subtraction after the loops must stay paired with this, or the rotation drifts a little
        ' on every redraw. The label angle above was taken before this change.
        angulogiroRad += 0.000001

        Dim x0, y0, x1, y1 As Double

        'Líneas verticales
        Do
            ' The line is advanced before it is tested. Lines continue until xlinea - 3*intervalo
            ' reaches xmaxfijo. In fixed-interval mode intervalo keeps its default of 0, so the
            ' test reduces to xlinea < xmaxfijo.
            xlinea += intervalox
            If Not (xlinea - 3 * intervalo < xmaxfijo) Then Exit Do
            x0 = xlinea
            y0 = yminfijo
            x1 = xlinea
            y1 = ymaxfijo
            conversion_coordenadas(x0, y0, x1, y1, x0_, y0_, x1_, y1_)
            rut_hallacoordenadasCorteMarco(x0_, y0_, x1_, y1_, xc0, yc0, xc1, yc1)
            pinta_recta3(g, xc0, yc0, xc1, yc1, 1, 1, colorrejilla, 255)
            texto = Format(xlinea, "0.000")
            ' Labels are written only when the view is unrotated. Vertical lines get their value
            ' turned by 270 degrees at the first endpoint of the line, after a two-space pad.
            If angulo = 0 Then
                nuevoDrawRotatedText(g, "Arial", 8, brush, "  " & texto, xc0, yc0, angulo + 270)
            End If
        Loop

        'Líneas horizontales
        Do
            ylinea += intervaloy
            If Not (ylinea - 3 * intervalo < ymaxfijo) Then Exit Do
            x0 = xminfijo
            y0 = ylinea
            x1 = xmaxfijo
            y1 = ylinea
            conversion_coordenadas(x0, y0, x1, y1, x0_, y0_, x1_, y1_)
            rut_hallacoordenadasCorteMarco(x0_, y0_, x1_, y1_, xc0, yc0, xc1, yc1)
            pinta_recta3(g, xc0, yc0, xc1, yc1, 1, 1, colorrejilla, 255)
            texto = Format(ylinea, "0.000")
            ' Horizontal labels go at the left endpoint returned by the cut routine. A left x of
            ' exactly 0 suppresses the label.
            If angulo = 0 And xc0 <> 0 Then
                nuevoDrawRotatedText(g, "Arial", 8, brush, texto, xc0, yc0, angulo)
            End If
        Loop

        angulogiroRad -= 0.000001

    End Sub

    ''' <summary>
    ''' Paints each mesh cell in oMalla as a filled rectangle, rotated by its azimuth and coloured
    ''' by its spill count. A second pass numbers the cells when they are large enough on screen.
    ''' </summary>
    Private Sub dibuja_Cuadricula()
        Dim anchocelda As Double
        Dim anchopix As Single
        Dim colorcelda, colorlinea As Color
        Dim rojo, verde, azul As Int32
        Dim colortexto As Color
        Dim despx, despy, grosorlinea As Int32
        Dim largocelda As Double
        Dim largopix As Single
        Dim numcolor As Double
        Dim nvertidos As Int32 = 0
        numcolor = 0
        Dim azimut, angtexto As Double
        Dim pi As Double = 3.1415926535
        grosorlinea = oMalla.m_Grosorlinea
        colorlinea = Color.FromArgb(CInt(oMalla.m_Colorlinea))
        Dim modorelleno, sumacolor, tamletra As Int32
        Dim tamalto, tamlargo As Double
        Dim texto As String
        Dim numceldas As Int32 = oMalla.m_Celdas.Count
        largocelda = oMalla.m_LargoCelda
        anchocelda = oMalla.m_AnchoCelda
        azimut = oMalla.m_AzOrigen
        modorelleno = 2
        ' The mesh azimuth is corrected by the view rotation in degrees and then reduced below
        ' 360. A negative result is not raised, so a correction from 10 to -20 stays at -20.
        azimut -= angulogiroRad / pi * 180
        Do While azimut > 360
            azimut -= 360
        Loop

        Dim xpant, ypant, xfin_, yfin_ As Double
        Dim xcentro, ycentro, xfin, yfin As Double
        Dim ic, ic2 As Int32
        Dim brush As System.Drawing.SolidBrush

        'Dibuja las celdas con el color según el número de vertidos
        For ic = 1 To numceldas
            xcentro = oMalla.m_Celdas(ic).xcentro
            ycentro = oMalla.m_Celdas(ic).ycentro
            nvertidos = oMalla.m_Celdas(ic).totalvertidos
            ' Counts above 10 wrap with period 10, so 23 becomes 3 and 20 stays 10. A count of 0
            ' uses the project background colour. A negative count matches no branch and reuses
            ' the previous cell's colour, which starts at 0.
            Do While nvertidos > 10
                nvertidos -= 10
            Loop
            If nvertidos = 0 Then numcolor = oProyecto.color_fondo
            If nvertidos = 1 Then numcolor = oMalla.m_Color_1
            If nvertidos = 2 Then numcolor = oMalla.m_Color_2
            If nvertidos = 3 Then numcolor = oMalla.m_Color_3
            If nvertidos = 4 Then numcolor = oMalla.m_Color_4
            If nvertidos = 5 Then numcolor = oMalla.m_Color_5
            If nvertidos = 6 Then numcolor = oMalla.m_Color_6
            If nvertidos = 7 Then numcolor = oMalla.m_Color_7
            If nvertidos = 8 Then numcolor = oMalla.m_Color_8
            If nvertidos = 9 Then numcolor = oMalla.m_Color_9
            If nvertidos = 10 Then numcolor = oMalla.m_Color_10
            colorcelda = Color.FromArgb(CInt(numcolor))
            If largocelda <> 0 And anchocelda <> 0 Then
                ' Cells whose centre lies beyond ±982000000 are skipped. xfin and yfin are never
                ' assigned in this method, so they stay 0, and only the centre decides.
                If xcentro > 982000000.0 Or xfin > 982000000.0 Or ycentro > 982000000.0 Or yfin > 982000000.0 Then Continue For
                If xcentro < -982000000.0 Or xfin < -982000000.0 Or ycentro < -982000000.0 Or yfin < -982000000.0 Then Continue For
                conversion_coordenadas(xcentro, ycentro, xpant, ypant)
                ' escala is pixels per metre, so a 10 m cell at escala 5 is 50 pixels long. The
                ' last cell's sizes also decide whether labels are drawn.
                largopix = largocelda * escala
                anchopix = anchocelda * escala
                nuevoDrawRotatedRectanguloCuadricula(g, xpant, ypant, largopix, anchopix, 1, grosorlinea, modorelleno, colorcelda, colorlinea, 255, azimut)
            End If
        Next

        'Si las celdas se ven muy pequeñas no se escribe el número
        If largopix < 36 Or anchopix < 8 Then Exit Sub

        ' With no cells, or with a zero cell length or width, largopix stays 0 and the early exit
        ' above skips this pass.
        For ic2 = 1 To numceldas
            xcentro = oMalla.m_Celdas(ic2).xcentro
            ycentro = oMalla.m_Celdas(ic2).ycentro
            nvertidos = oMalla.m_Celdas(ic2).totalvertidos
            Do While nvertidos > 10
                nvertidos -= 10
            Loop
            If nvertidos = 0 Then numcolor = oProyecto.color_fondo
            If nvertidos = 1 Then numcolor = oMalla.m_Color_1
            If nvertidos = 2 Then numcolor = oMalla.m_Color_2
            If nvertidos = 3 Then numcolor = oMalla.m_Color_3
            If nvertidos = 4 Then numcolor = oMalla.m_Color_4
            If nvertidos = 5 Then numcolor = oMalla.m_Color_5
            If nvertidos = 6 Then numcolor = oMalla.m_Color_6
            If nvertidos = 7 Then numcolor = oMalla.m_Color_7
            If nvertidos = 8 Then numcolor = oMalla.m_Color_8
            If nvertidos = 9 Then numcolor = oMalla.m_Color_9
            If nvertidos = 10 Then numcolor = oMalla.m_Color_10
            colorcelda = Color.FromArgb(CInt(numcolor))
            rojo = colorcelda.R
            verde = colorcelda.G
            azul = colorcelda.B
            sumacolor = rojo + verde + azul
            ' Label colour contrasts with the fill. RGB (255,255,0) sums to 510 and gets white
            ' text, while (255,255,10) sums to 520 and gets black.
            If sumacolor < 511 Then
                colortexto = Color.White
            Else
                colortexto = Color.Black
            End If
            brush = New System.Drawing.SolidBrush(colortexto)
            If xcentro > 982000000.0 Or xfin > 982000000.0 Or ycentro > 982000000.0 Or yfin > 982000000.0 Then Continue For
            If xcentro < -982000000.0 Or xfin < -982000000.0 Or ycentro < -982000000.0 Or yfin < -982000000.0 Then Continue For
            conversion_coordenadas(xcentro, ycentro, xfin, yfin, xpant, ypant, xfin_, yfin_)
            texto = Trim(Format(ic2, "0"))
            tamletra = 8
            ' The font size is the smaller of length/6 and width/2. A 60 by 20 pixel cell gives 10
            ' and 10, so size 10. The 36 and 8 pixel thresholds keep the size at 4 or more.
            tamlargo = Math.Truncate(largopix / 6)
            tamalto = Math.Truncate(anchopix / 2)
            If tamalto < tamlargo Then
                tamletra = CInt(tamalto)
            Else
                tamletra = CInt(tamlargo)
            End If
            ' The horizontal offset is 0.7 of the font size, positive in the 20–90 and 200–270
            ' degree azimut ranges and negative elsewhere. The vertical offset is always upward.
            If azimut > 20 And azimut < 90 Or azimut > 200 And azimut < 270 Then
                despx = CInt(tamletra * 0.7)
            Else
                despx = CInt(-tamletra * 0.7)
            End If
            despy = CInt(-tamletra * 0.7)
            angtexto = azimut
            ' Azimuths from 90 up to but not including 270 turn the label a further 180 degrees,
            ' so 120 becomes 300 and 250 becomes 70.
            If azimut >= 90 And azimut < 270 Then
                angtexto = azimut + 180
                If angtexto > 360 Then angtexto -= 360
            End If
            nuevoDrawRotatedText(g, "Arial", tamletra, brush, texto, xpant + despx, ypant + despy, angtexto)
            brush.Dispose()
        Next

    End Sub

    ''' <summary>
    ''' Joins consecutive regispuntosGPS points with one-pixel lines in the given colour. Records
    ''' are read by position, so their list order is the path order.
    ''' </summary>
    Private Sub dibuja_lineasunion_puntos_GPS(ByVal alist As ArrayList, ByVal colorUnion As Double)
        Dim i As Int32
        Dim x0, y0, x1, y1 As Double
        Dim x0_, y0_, x1_, y1_ As Double
        Dim grosor As Int32
        Dim colorlinea As Color
        Dim registro As New regispuntosGPS
        colorlinea = Color.FromArgb(CInt(colorUnion))
        grosor = 1

        ' The loop stops at Count - 2, so n points draw n - 1 segments, and a list with zero or
        ' one point draws none.
        For i = 0 To alist.Count - 2
            registro = alist(i)
            x0 = registro.coorx
            y0 = registro.coory
            registro = alist(i + 1)
            x1 = registro.coorx
            y1 = registro.coory
            conversion_coordenadas(x0, y0, x1, y1, x0_, y0_, x1_, y1_)
            pinta_recta3(g, x0_, y0_, x1_, y1_, 1, grosor, colorlinea, 255)
        Next
    End Sub

    ''' <summary>
    ''' Draws one imported background list: lines, circles and, when vertexto is set, three kinds of
    ''' text. Records are visited in two interleaved passes. Under accion 1009 the method gives up
    ''' as soon as the mouse moves, and dibujocompletado tells the caller whether every record was
    ''' drawn.
    ''' </summary>
    Private Sub dibuja_trazos_fondo(ByVal alist As ArrayList, ByVal visibilidadfondo As Int32, ByVal modocolor As Int32, ByVal colortrazofijo As Double, ByVal vertexto As Boolean)
        '1-Dibujo de rectas (Line)
        '2-Dibujo de texto  (mText)
        '6- --------                (circulos)
        Dim angulotexto As Single
        Dim angtext As Double
        Dim x0, y0, x1, y1 As Double
        Dim x0_, y0_, x1_, y1_ As Double
        Dim registro As New regisfondo
        Dim angulotextorad As Double
        Dim grosor As Double
        Dim radiopix As Double
        Dim tipo As String
        Dim texto As String
        Dim numcolor_ As Int32
        Dim i, ia, ib, grosorlinea As Int32
        Dim angtext_ As Double
        Dim pi As Double = 3.1415926535
        Dim color1 As Color
        Dim color2 As Color = New Color
        Dim colorfondo As Color = New Color
        Dim color_4 As Color
        Dim brush As System.Drawing.SolidBrush


        ' The first pass takes indices 0, 2, 4 and so on, and the second takes 1, 3, 5. Five
        ' records are drawn in the order 0, 2, 4, 1, 3. A coarse outline therefore appears before
        ' the whole list is finished.
        ia = 0
        ib = 2
        color_4 = Nothing
        dibujocompletado = False
        Do

            For i = ia To alist.Count - 1 Step ib
                registro = alist(i)
                x0 = registro.fx1
                y0 = registro.fy1
                x1 = registro.fx2
                y1 = registro.fy2
                tipo = registro.ftipo
                texto = registro.ftexto
                grosor = registro.fgrosor
                numcolor_ = registro.fnumcolor
                angtext = registro.frotacion
                color_4 = Color.White
                ' Each record's colour number is mapped by rut_equivalencia_colores, starting from
                ' white. Single-colour mode then overrides it with the fixed colour for every
                ' record.
                rut_equivalencia_colores("AutoCad-VB", numcolor_, color_4)

                '-----Asignar el color-------
                If modocolor = 1 Then color_4 = Color.FromArgb(CInt(colortrazofijo))
                color1 = color_4
                colorfondo = color_4
                If color2 = colorfondo And color2 = Color.White Then colorfondo = Color.Black
                If color2 = colorfondo And color2 = Color.Black Then colorfondo = Color.White
                ' Text uses the stroke colour with visibilidadfondo as its alpha, which
                ' Color.FromArgb accepts only from 0 to 255.
                brush = New System.Drawing.SolidBrush(Color.FromArgb(visibilidadfondo, colorfondo))
                '------------

                If tipo = "recta" Then
                    conversion_coordenadas(x0, y0, x1, y1, x0_, y0_, x1_, y1_)
                    ' Record thickness maps to pen widths: below 26 gives 1, 26 to 99 gives 2, and
                    ' 100 or more gives 4.
                    If grosor < 26 Then grosorlinea = 1
                    If grosor >= 26 And grosor < 100 Then grosorlinea = 2
                    If grosor >= 100 Then grosorlinea = 4

                    pinta_recta3(g, x0_, y0_, x1_, y1_, 1, grosorlinea, color1, visibilidadfondo)

                End If

                If tipo = "circulo" Then
                    ' A circle record keeps its radius in x1, in metres, so radius 3 at escala 20
                    ' draws 60 pixels. Only the converted centre x0_, y0_ is used.
                    radiopix = x1 * escala
                    conversion_coordenadas(x0, y0, x1, y1, x0_, y0_, x1_, y1_)
                    If grosor < 26 Then grosorlinea = 1 Else grosorlinea = 2
                    pinta_circulo3(g, x0_, y0_, radiopix, 1, grosorlinea, color1, visibilidadfondo) '25 coincide con grosorlinea=1
                End If

                If vertexto = True And tipo = "texto" Then
                    conversion_coordenadas(x0, y0, x1, y1, x0_, y0_, x1_, y1_)
                    angulotexto = angtext
                    imagen_angul(angulotexto, angulotextorad)
                    ' Text is drawn only when its anchor is strictly inside the picturebox. An
                    ' anchor on an edge or off screen is skipped, while lines and circles get no
                    ' such test here.
                    If x0_ > 0 And x0_ < Form1.ventaplan.Width And y0_ > 0 And y0_ < Form1.ventaplan.Height Then
                        nuevoDrawRotatedText(g, "Arial", 8, brush, texto, x0_, y0_, angulotextorad)
                    End If
                End If

                If vertexto = True And tipo = "Mtexto" Then
                    ' Mtexto takes its angle from the direction of the vector (x1,y1) rather than
                    ' from frotacion. The radians from halla_ang_rad are turned into degrees, so
                    ' 1.5708 becomes about 90.
                    halla_ang_rad(0, 0, x1, y1, angtext_)
                    angulotexto = angtext_ * 360 / (2 * pi)
                    imagen_angul(angulotexto, angulotextorad)
                    conversion_coordenadas(x0, y0, x1, y1, x0_, y0_, x1_, y1_)
                    If x0_ > 0 And x0_ < Form1.ventaplan.Width And y0_ > 0 And y0_ < Form1.ventaplan.Height Then
                        nuevoDrawRotatedText(g, "Arial", 8, brush, texto, x0_, y0_, angulotextorad)
                    End If
                End If

                If vertexto = True And tipo = "texto_cota" Then
                    conversion_coordenadas(x0, y0, x1, y1, x0_, y0_, x1_, y1_)
                    texto = "_ " & texto
                    ' Dimension texts are drawn level: the loader reads no angle for them.
                    If x0_ > 0 And x0_ < Form1.ventaplan.Width And y0_ > 0 And y0_ < Form1.ventaplan.Height Then
                        nuevoDrawRotatedText(g, "Arial", 8, brush, texto, x0_, y0_, 0)
                    End If
                End If
                brush.Dispose()

                ' MousePosition is in screen coordinates and is compared with coorXant and
                ' coorYant after every record. Any difference abandons the rest of the list and
                ' leaves dibujocompletado False.
                If accion = 1009 Then
                    Dim x_raton, y_raton As Single
                    x_raton = Control.MousePosition.X
                    y_raton = Control.MousePosition.Y
                    If x_raton <> coorXant Or y_raton <> coorYant Then
                        dibujocompletado = False
                        Exit Sub
                    End If
                End If

            Next


            ' With a step of 2, the test is false after the pass from 0 and true after the pass
            ' from 1. Exactly two passes run, and only reaching this point marks the drawing
            ' complete.
            If ia + 1 >= ib Then
                dibujocompletado = True
                Exit Sub
            End If

            ia = ia + 1

        Loop

    End Sub

End Module
