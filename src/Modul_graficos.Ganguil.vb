' Builds the live drawing of the ganguil vessel and its two GPS receivers from project settings,
' receiver states and precomputed hull points, then hands it to `oMov.dibujar_Moviles` for
' painting. It first redraws the background when the view extent is still all zero or when
' centring is on and the hopper centre has moved off the view. It then styles the receiver markers
' and heading arrows. If the receivers required by the active `ganguil_Modalidad` are usable, it
' stores screen end points for the hull axis, stern, sides, bow, hopper edges and GPS cut lines.
' It also stores a line toward the destination grid cell and the outline of the cell under the
' hopper centre. `dibufin` stays False until painting has been requested.
Partial Module Modul_graficos

    Public Sub dibujar_GPS1_GPS2_Ganguil(ByRef oMov As cMoviles, ByRef oEquip As cEquipo, ByRef oEquip2 As cEquipo, ByRef oProyec As cProyecto, ByRef oMall As cMalla, ByRef oGang As cGanguil)

        Dim azimut_eje As Double
        Dim pi As Double = 3.1415926535
        Dim gps1_rumbo As Double

        Dim gps2_rumbo As Double

        Dim grosorlinea_Ganguil As Double

        Dim xcentroCantara As Double
        Dim ycentroCantara As Double

        Dim grosorlineaCantara As Double

        Dim modalidad_share As Integer

        ' Mode 1 and mode 3 need only GPS1, mode 2 also uses GPS2, and only modes 1 and 2 draw the
        ' hull.
        modalidad_share = oProyecto.ganguil_Modalidad

        gps1_rumbo = oEquip.Rumbo_NorteV

        gps2_rumbo = oEquip2.Rumbo_NorteV

        grosorlinea_Ganguil = oProyecto.grosorlinea_Ganguil

        xcentroCantara = oGang.coordenadaX_centroCantara
        ycentroCantara = oGang.coordenadaY_centroCantara
        ' Hopper edges and hull lines share the same project line width.
        grosorlineaCantara = oProyecto.grosorlinea_Ganguil

        ' Both connection flags start False, so a receiver that is not connected in this pass is
        ' never drawn with stale coordinates.
        dibufin = False
        oMov.GPS1conectado = False
        oMov.GPS2conectado = False

        ' An all-zero extent means no view has been set up yet, so the whole background is drawn
        ' first to give the conversions below a frame.
        If xmin = 0 And xmax = 0 And ymin = 0 And ymax = 0 Then
            Call dibuja_fondo(oMov, oEquip, oEquip2, oGang, True, "tot")
        End If

        ' Centring follows the hopper centre, not a GPS antenna, and only while GPS1 reports
        ' "Conectado".
        If centradoGPSactivo = True And oEquip.EstadoConnexion = "Conectado" Then

            Dim xtest1, ytest1 As Double
            Call conversion_coordenadas(xcentroCantara, ycentroCantara, xtest1, ytest1)

            Dim xcentro_vista As Double
            Dim ycentro_vista As Double
            Dim xtest11, ytest11 As Double
            ' With any orientation mode other than 1, the view moves only once the hopper leaves
            ' the drawing panel, so small moves do not redraw the background.
            If oProyecto.orientacion_modalidad <> 1 Then
                If xtest1 < 0 Or xtest1 > Form1.ventaplan.Width Or ytest1 < 0 Or ytest1 > Form1.ventaplan.Height Then
                    ' The offset moves the centre of the fixed extent onto the hopper centre. For
                    ' example, a fixed x range of 1000 to 2000 has centre 1500, and a hopper at x
                    ' 1720 gives desplazX = 220. Zoom is reset to 4 whenever this happens.
                    desplazX = -((xmaxfijo + xminfijo) / 2 - xcentroCantara)
                    desplazY = -((ymaxfijo + yminfijo) / 2 - ycentroCantara)
                    zoom = 4
                    Call dibuja_fondo(oMov, oEquip, oEquip2, oGang, True, "tot")
                End If

            Else
                ' In orientation mode 1, the screen point of the fixed extent's centre is compared
                ' with the hopper's screen point, which keeps the hopper pinned to the view
                ' centre.
                xcentro_vista = (xmaxfijo + xminfijo) / 2
                ycentro_vista = (ymaxfijo + yminfijo) / 2

                Call conversion_coordenadas(xcentro_vista, ycentro_vista, xtest11, ytest11)

                ' The 3-unit tolerance stops redraws for tiny jitter. A hopper at screen x 400
                ' with the view centre at 404 differs by 4 and recentres, while 402 does not.
                If xtest1 + 3 < xtest11 Or xtest11 < xtest1 - 3 Or ytest1 + 3 < ytest11 Or ytest11 < ytest1 - 3 Then
                    desplazX = -(xcentro_vista - xcentroCantara)
                    desplazY = -(ycentro_vista - ycentroCantara)
                    zoom = 4
                    Call dibuja_fondo(oMov, oEquip, oEquip2, oGang, True, "tot")
                End If
            End If
        End If

        ' Fixed marker styling is applied on every call, so these values overwrite whatever `oMov`
        ' held before.
        oMov.radioGPS = 8
        oMov.tipolineaGPS = 1
        oMov.grosorGPS = 2
        oMov.tipolineacruz = 1
        oMov.grosorCruz = 1

        Dim longitud_flechaGPS_direccion As Integer

        longitud_flechaGPS_direccion = 16
        oMov.tipolineadireccionGPS = 1
        oMov.grosorlineaGPS = 2
        ' Colours are stored in the project as ARGB integers and are rebuilt into `Color` values
        ' on each pass.
        oMov.colorGPS1 = System.Drawing.Color.FromArgb(oProyecto.color_GPS1)
        oMov.colorGPS2 = System.Drawing.Color.FromArgb(oProyecto.color_GPS2)
        oMov.colorganguil = System.Drawing.Color.FromArgb(oProyecto.color_Ganguil)
        oMov.colorcantara = System.Drawing.Color.FromArgb(oProyecto.color_Cantara)

        Dim x1, y1, x0, y0 As Double

        ' The heading arrow starts at the GPS1 screen point and is 16 screen units long.
        If oEquip.EstadoConnexion = "Conectado" Then

            x1 = oGang.coordenadaX_GPS1
            y1 = oGang.coordenadaY_GPS1
            Call conversion_coordenadas(x1, y1, oMov.xextremo1GPS1, oMov.yextremo1GPS1)
            ' 0.0174532925199 is π/180, so the heading is taken in degrees. Y is negated because
            ' screen y grows downward. A heading of 0 points straight up, and 90 points 16 units
            ' to the right with y unchanged.
            oMov.xextremo2GPS1 = longitud_flechaGPS_direccion * Math.Sin(gps1_rumbo * 0.0174532925199) + oMov.xextremo1GPS1
            oMov.yextremo2GPS1 = -longitud_flechaGPS_direccion * Math.Cos(gps1_rumbo * 0.0174532925199) + oMov.yextremo1GPS1
            oMov.GPS1conectado = True
            oMov.GPS1estado = oEquip.Estado

        Else
            oMov.GPS1conectado = False
        End If

        ' GPS2 is placed only in mode 2. In any other mode its flag stays False even if the
        ' receiver is connected.
        If modalidad_share = 2 And oEquip2.EstadoConnexion = "Conectado" Then
            x1 = oGang.coordenadaX_GPS2
            y1 = oGang.coordenadaY_GPS2
            Call conversion_coordenadas(x1, y1, oMov.xextremo1GPS2, oMov.yextremo1GPS2)
            oMov.xextremo2GPS2 = longitud_flechaGPS_direccion * Math.Sin(gps2_rumbo * 0.0174532925199) + oMov.xextremo1GPS2
            oMov.yextremo2GPS2 = -longitud_flechaGPS_direccion * Math.Cos(gps2_rumbo * 0.0174532925199) + oMov.yextremo1GPS2
            oMov.GPS2conectado = True
            oMov.GPS2estado = oEquip2.Estado
        Else
            oMov.GPS2conectado = False
        End If

        ' `And` binds tighter than `Or`, so each line is a complete condition for one mode. An
        ' `Estado` of -1 on a required receiver suppresses all hull, cell-orientation and
        ' cell-location output below.
        If modalidad_share = 3 And oEquip.EstadoConnexion = "Conectado" And oEquip.Estado <> -1 _
            Or modalidad_share = 1 And oEquip.EstadoConnexion = "Conectado" And oEquip.Estado <> -1 _
            Or modalidad_share = 2 And oEquip.EstadoConnexion = "Conectado" And oEquip.Estado <> -1 And oEquip2.EstadoConnexion = "Conectado" And oEquip2.Estado <> -1 Then

            '** dibuja ganguil!

            If modalidad_share = 1 Or modalidad_share = 2 Then

                ' The hull axis runs from the stern centre to the bow tip and uses line type 3,
                ' unlike the solid outline.
                x1 = oGang.coordenadaX_centroPopa
                y1 = oGang.coordenadaY_centroPopa
                x0 = oGang.coordenadaX_puntaGanguil
                y0 = oGang.coordenadaY_puntaGanguil
                Call conversion_coordenadas(x1, y1, x0, y0, oMov.xextremo1eje, oMov.yextremo1eje, oMov.xextremo2eje, oMov.yextremo2eje)


                oMov.tipolineaeje = 3
                oMov.grosoreje = 1
                oMov.visibilidad = 255


                ' The stern line joins the right and left stern corners.
                x1 = oGang.coordenadaX_PopaDeGanguil
                y1 = oGang.coordenadaY_PopaDeGanguil

                x0 = oGang.coordenadaX_PopaIzGanguil
                y0 = oGang.coordenadaY_PopaIzGanguil

                Call conversion_coordenadas(x1, y1, x0, y0, oMov.xextremo1base, oMov.yextremo1base, oMov.xextremo2base, oMov.yextremo2base)

                oMov.tipolineabase = 1
                oMov.grosorbase = grosorlinea_Ganguil
                oMov.visibilidad = 255

                ' The axis azimuth comes back in centesimal units (400 per turn), which is why it
                ' is scaled by π/200 rather than π/180.
                Call halla_angulo_centesimal(oGang.coordenadaX_centroPopa, oGang.coordenadaY_centroPopa, oGang.coordenadaX_puntaGanguil, oGang.coordenadaY_puntaGanguil, azimut_eje)

                Dim azimut_eje_rad As Double
                azimut_eje_rad = azimut_eje * pi / 200

                Dim xPoG_extLad1_via_proa As Double
                Dim yPoG_extLad1_via_proa As Double

                Dim xPoI_extLad2_via_proa As Double
                Dim yPoI_extLad2_via_proa As Double

                ' Each side runs forward from its stern corner, parallel to the axis, for
                ' `ganguil_slora - ganguil_manga/8`. With slora 60, manga 16 and azimuth 100
                ' grads, the side end lies 58 units further along +x with no y change. Sin feeds x
                ' and cos feeds y, so the azimuth is measured from map north toward +x.
                xPoG_extLad1_via_proa = oGang.coordenadaX_PopaDeGanguil + (oProyecto.ganguil_slora - oProyecto.ganguil_manga / 8) * Math.Sin(azimut_eje_rad)
                yPoG_extLad1_via_proa = oGang.coordenadaY_PopaDeGanguil + (oProyecto.ganguil_slora - oProyecto.ganguil_manga / 8) * Math.Cos(azimut_eje_rad)
                xPoI_extLad2_via_proa = oGang.coordenadaX_PopaIzGanguil + (oProyecto.ganguil_slora - oProyecto.ganguil_manga / 8) * Math.Sin(azimut_eje_rad)
                yPoI_extLad2_via_proa = oGang.coordenadaY_PopaIzGanguil + (oProyecto.ganguil_slora - oProyecto.ganguil_manga / 8) * Math.Cos(azimut_eje_rad)


                x1 = oGang.coordenadaX_PopaDeGanguil
                y1 = oGang.coordenadaY_PopaDeGanguil


                x0 = xPoG_extLad1_via_proa
                y0 = yPoG_extLad1_via_proa
                ' Right side: stern corner to the forward end computed above.
                Call conversion_coordenadas(x1, y1, x0, y0, oMov.xextremo1L1, oMov.yextremo1L1, oMov.xextremo2L1, oMov.yextremo2L1)

                oMov.tipolineaLado = 1
                oMov.grosorLado = grosorlinea_Ganguil
                oMov.visibilidad = 255

                x1 = oGang.coordenadaX_PopaIzGanguil
                y1 = oGang.coordenadaY_PopaIzGanguil

                x0 = xPoI_extLad2_via_proa
                y0 = yPoI_extLad2_via_proa
                Call conversion_coordenadas(x1, y1, x0, y0, oMov.xextremo1L2, oMov.yextremo1L2, oMov.xextremo2L2, oMov.yextremo2L2)

                oMov.tipolineaLado = 1
                oMov.grosorLado = grosorlinea_Ganguil
                oMov.visibilidad = 255

                '*************** proa derecha:

                x1 = xPoG_extLad1_via_proa
                y1 = yPoG_extLad1_via_proa

                x0 = oGang.coordenadaX_puntaGanguil
                y0 = oGang.coordenadaY_puntaGanguil
                ' Each bow line closes the hull from a side's forward end to the single bow tip,
                ' giving a pointed outline.
                Call conversion_coordenadas(x1, y1, x0, y0, oMov.xextremo1L1proa, oMov.yextremo1L1proa, oMov.xextremo2L1proa, oMov.yextremo2L1proa)

                oMov.tipolineaLadoproa = 1
                oMov.grosorLadoproa = grosorlinea_Ganguil
                oMov.visibilidad = 255


                '********** proa izquierda:
                x1 = xPoI_extLad2_via_proa
                y1 = yPoI_extLad2_via_proa

                x0 = oGang.coordenadaX_puntaGanguil
                y0 = oGang.coordenadaY_puntaGanguil
                Call conversion_coordenadas(x1, y1, x0, y0, oMov.xextremo1L2proa, oMov.yextremo1L2proa, oMov.xextremo2L2proa, oMov.yextremo2L2proa)

                oMov.tipolineaLadoproa = 1
                oMov.grosorLadoproa = grosorlinea_Ganguil
                oMov.visibilidad = 255

                '******************************************************** CANTARA:

                x1 = oGang.coordenadaX_izfrontalCantara
                y1 = oGang.coordenadaY_izfrontalCantara
                x0 = oGang.coordenadaX_defrontalCantara
                y0 = oGang.coordenadaY_defrontalCantara
                Call conversion_coordenadas(x1, y1, x0, y0, oMov.xextremosupizcantara, oMov.yextremosupizcantara, oMov.xextremosupdecantara, oMov.yextremosupdecantara)
                oMov.tipolineaCantara = 1
                oMov.grosorlineaCantara = grosorlineaCantara
                oMov.visibilidad = 255

                x1 = oGang.coordenadaX_iztraseraCantara
                y1 = oGang.coordenadaY_iztraseraCantara
                x0 = oGang.coordenadaX_detraseraCantara
                y0 = oGang.coordenadaY_detraseraCantara
                Call conversion_coordenadas(x1, y1, x0, y0, oMov.xextremoinfizcantara, oMov.yextremoinfizcantara, oMov.xextremoinfdecantara, oMov.yextremoinfdecantara)
                oMov.tipolineaCantara = 1
                oMov.grosorlineaCantara = grosorlineaCantara
                oMov.visibilidad = 255

                ' The GPS1 cut line runs from the antenna to the precomputed cut point and is
                ' styled through the GPS line fields, not the cut-line fields used for GPS2.
                x1 = oGang.coordenadaX_GPS1
                y1 = oGang.coordenadaY_GPS1

                x0 = oGang.Xcorte_GPS1
                y0 = oGang.Ycorte_GPS1
                Call conversion_coordenadas(x1, y1, x0, y0, oMov.xextremo1corteGPS1, oMov.yextremo1corteGPS1, oMov.xextremo2corteGPS1, oMov.yextremo2corteGPS1)

                oMov.tipolineaGPS = 1
                oMov.grosorlineaGPS = 1
                oMov.visibilidad = 255

            End If
            ' The GPS2 cut line reuses the GPS2 colour, so it matches that receiver's marker.
            If modalidad_share = 2 Then

                x1 = oGang.coordenadaX_GPS2
                y1 = oGang.coordenadaY_GPS2

                x0 = oGang.Xcorte_GPS2
                y0 = oGang.Ycorte_GPS2
                Call conversion_coordenadas(x1, y1, x0, y0, oMov.xextremo1corteGPS2, oMov.yextremo1corteGPS2, oMov.xextremo2corteGPS2, oMov.yextremo2corteGPS2)
                oMov.tipolineacorte = 1
                oMov.grosorcorte = 1
                oMov.visibilidad = 255
                oMov.colorcorte = oMov.colorGPS2

            End If

            Dim xxcentro, yycentro, xxvert, yyvert As Double


            ' Orientation is switched off whenever either the option or the mesh is inactive. If
            ' both are on but no destination cell is set (0), `OrientaCeldaactivo` keeps its
            ' previous value.
            If oProyecto.orientandoAcelda = False Or oMalla.m_Activa = False Then
                oMov.OrientaCeldaactivo = False
            ElseIf oMalla.m_Activa = True And oMall.m_numCeldaDestino <> 0 Then

                oMov.OrientaCeldaactivo = True

                Dim indice_orienta_cantara As Integer
                xxcentro = oGang.coordenadaX_centroCantara
                yycentro = oGang.coordenadaY_centroCantara
                indice_orienta_cantara = oMall.m_numCeldaDestino

                ' The orientation line runs from the hopper centre to the centre of the
                ' destination cell.
                xxvert = oMalla.m_Celdas(indice_orienta_cantara).xcentro()
                yyvert = oMalla.m_Celdas(indice_orienta_cantara).Ycentro()
                Call conversion_coordenadas(xxcentro, yycentro, xxvert, yyvert, oMov.xextremo1orienta, oMov.yextremo1orienta, oMov.xextremo2orienta, oMov.yextremo2orienta)
                oMov.tipolineaOrientaCelda = 1
                oMov.grosorOrientaCelda = oProyecto.grosorlinea_ganguil_orientaCelda
                oMov.colorOrientaCelda = System.Drawing.Color.FromArgb(oProyecto.color_ganguil_orientacelda)

                'sin remarcar la celda, arriba se la dibuja:

                'remarcando la celda:

                If oProyec.malla_RemarcarCeldaReplanteo = 1 Then

                    Dim xReplanteLocal1 As Double
                    Dim yReplanteLocal1 As Double
                    Dim xReplanteLocal2 As Double
                    Dim yReplanteLocal2 As Double
                    Dim xReplanteLocal3 As Double
                    Dim yReplanteLocal3 As Double
                    Dim xReplanteLocal4 As Double
                    Dim yReplanteLocal4 As Double


                    xReplanteLocal1 = oMalla.m_Celdas(indice_orienta_cantara).x_v1
                    yReplanteLocal1 = oMalla.m_Celdas(indice_orienta_cantara).y_v1
                    xReplanteLocal2 = oMalla.m_Celdas(indice_orienta_cantara).x_v2
                    yReplanteLocal2 = oMalla.m_Celdas(indice_orienta_cantara).y_v2
                    xReplanteLocal3 = oMalla.m_Celdas(indice_orienta_cantara).x_v3
                    yReplanteLocal3 = oMalla.m_Celdas(indice_orienta_cantara).y_v3
                    xReplanteLocal4 = oMalla.m_Celdas(indice_orienta_cantara).x_v4
                    yReplanteLocal4 = oMalla.m_Celdas(indice_orienta_cantara).y_v4

                    ' The cell outline is stored as two segments, vertex 1 to 2 and vertex 3 to 4.
                    ' The other two sides are not sent as separate segments here.
                    Call conversion_coordenadas(xReplanteLocal1, yReplanteLocal1, xReplanteLocal2, yReplanteLocal2, oMov.xextremo1LocalizCeldaReplanteo, oMov.yextremo1LocalizCeldaReplanteo, oMov.xextremo2LocalizCeldaReplanteo, oMov.yextremo2LocalizCeldaReplanteo)
                    Call conversion_coordenadas(xReplanteLocal3, yReplanteLocal3, xReplanteLocal4, yReplanteLocal4, oMov.xextremo3LocalizCeldaReplanteo, oMov.yextremo3LocalizCeldaReplanteo, oMov.xextremo4LocalizCeldaReplanteo, oMov.yextremo4LocalizCeldaReplanteo)

                    oMov.tipolineaLocalizCeldaReplanteo = 1
                    oMov.grosorlineaLocalizCeldaReplanteo = oProyecto.grosorlinea_CeldaReplanteo
                    oMov.remarcarCeldaReplanteo = 1

                    oMov.colorLocalizCeldaReplanteo = System.Drawing.Color.FromArgb(oProyec.malla_colorRemarcarCeldaReplanteo)


                Else
                    oMov.remarcarCeldaReplanteo = 0 'OJO! SIN ESTO, AL DESCONECTAR LOS EQUIPOS LO SIGUE DIBUJANDO!
                End If

            End If

            ' Locating the cell under the hopper is done only for a positive GPS1 `Estado`. Zero
            ' or below leaves `celdaLocalizada` as it was.
            If oEquip.Estado > 0 Then
                Dim celdaCantaraSobreSonda As Boolean
                ' `RectangleCheck` first decides whether the hopper centre lies within the mesh.
                ' `CeldaVertido` is asked for a cell number only in that case.
                celdaCantaraSobreSonda = oMalla.RectangleCheck(oGang.coordenadaX_centroCantara, oGang.coordenadaY_centroCantara)

                If celdaCantaraSobreSonda = True Then

                    Dim numcelda_cantara_sobre_sonda As Integer
                    numcelda_cantara_sobre_sonda = oMalla.CeldaVertido(oGang.coordenadaX_centroCantara, oGang.coordenadaY_centroCantara)

                    Dim xReplanteLocal1 As Double
                    Dim yReplanteLocal1 As Double
                    Dim xReplanteLocal2 As Double
                    Dim yReplanteLocal2 As Double
                    Dim xReplanteLocal3 As Double
                    Dim yReplanteLocal3 As Double
                    Dim xReplanteLocal4 As Double
                    Dim yReplanteLocal4 As Double

                    ' A non-positive cell number leaves the previous location fields and
                    ' `celdaLocalizada` unchanged.
                    If numcelda_cantara_sobre_sonda > 0 Then

                        xReplanteLocal1 = oMalla.m_Celdas(numcelda_cantara_sobre_sonda).x_v1
                        yReplanteLocal1 = oMalla.m_Celdas(numcelda_cantara_sobre_sonda).y_v1
                        xReplanteLocal2 = oMalla.m_Celdas(numcelda_cantara_sobre_sonda).x_v2
                        yReplanteLocal2 = oMalla.m_Celdas(numcelda_cantara_sobre_sonda).y_v2
                        xReplanteLocal3 = oMalla.m_Celdas(numcelda_cantara_sobre_sonda).x_v3
                        yReplanteLocal3 = oMalla.m_Celdas(numcelda_cantara_sobre_sonda).y_v3
                        xReplanteLocal4 = oMalla.m_Celdas(numcelda_cantara_sobre_sonda).x_v4
                        yReplanteLocal4 = oMalla.m_Celdas(numcelda_cantara_sobre_sonda).y_v4


                        Call conversion_coordenadas(xReplanteLocal1, yReplanteLocal1, xReplanteLocal2, yReplanteLocal2, oMov.xextremo1Localiz, oMov.yextremo1Localiz, oMov.xextremo2Localiz, oMov.yextremo2Localiz)
                        Call conversion_coordenadas(xReplanteLocal3, yReplanteLocal3, xReplanteLocal4, yReplanteLocal4, oMov.xextremo3Localiz, oMov.yextremo3Localiz, oMov.xextremo4Localiz, oMov.yextremo4Localiz)


                        oMov.celdaLocalizada = True
                        oMov.tipolineaLocaliz = 1
                        oMov.grosorlineaLocaliz = oProyecto.grosorlinea_CeldaActual
                        ' Whether the current cell is highlighted, and in which colour, comes from
                        ' the mesh, not from the project as for the destination cell.
                        oMov.remarcarCelda = oMalla.m_RemarcarCeldaActual
                        oMov.colorLocaliz = System.Drawing.Color.FromArgb(oMalla.m_ColorRemarcarCeldaActual)

                    End If

                Else

                    ' Outside the mesh, the located cell is cleared so its outline is no longer
                    ' drawn.
                    oMov.celdaLocalizada = False

                End If

            End If

        End If

        ' `GPSactivo` is set True even when no receiver is connected. The connection flags above
        ' decide what is actually drawn.
        oMov.GPSactivo = True
        oMov.dibujar_Moviles()
        ' `dibufin` becomes True only after `dibujar_Moviles` returns, marking the end of a
        ' complete drawing pass.
        dibufin = True

    End Sub

End Module
