' Refreshes the main form on each tick of Timer1. It polls one or two GPS receivers, can inject
' recorded NMEA sentences for simulation, projects positions to UTM and derives the vessel
' heading. It then redraws the map and status panels and, when recording, appends a log record.
' Data flows from oEquipo/oEquipo2 (CopiarDatos) through calcular_Proyectadas into their UTM
' fields, then into oGanguil's calculations and the drawing routines, and finally into labels and
' oLog. ganguil_Modalidad 1 reads GPS1's heading; any other value derives it from stern and bow
' points, and modalidad 2 also drives the second receiver and checks antenna spacing. Form-level
' fields such as ssEstadoGPS1, rumboanterior and the GPS*_ModoEstadoMinimo flags carry state from
' one tick to the next.
Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole refresh in a fixed order: simulation input first, so the injected sentences
    ''' are in the buffers before CopiarDatos reads them; then projection, heading, drawing, labels
    ''' and finally logging of the values computed in this same tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        'Habilitación Icono Descargar Carto:
        If Modul_graficos.cuadriculacargado Then
            ' The download button follows the grid-loaded flag on every tick, so it switches on or
            ' off by itself without any other handler.
            Me.Tooldescargar.Enabled = True
        Else
            Me.Tooldescargar.Enabled = False
        End If

        'Estado conexion Nmea
        If oEquipo.EstadoConnexion = "Desconectado" Then
            ' The connection label relies on three exact strings; any EstadoConnexion value other
            ' than "Desconectado" or "Conectando..." falls into the green "connected" branch.
            Me.Label_EstadoConexion.Text = frase10 'desconectado
            Me.Label_EstadoConexion.BackColor = Color.Red
            ' ssEstadoGPS1 still holds the text from the previous tick here; it is refreshed near
            ' the end of this handler, which writes tlp3_valConexion again.
            tlp3_valConexion.Text = ssEstadoGPS1 & "  "
        ElseIf oEquipo.EstadoConnexion = "Conectando..." Then
            Me.Label_EstadoConexion.Text = frase12 'Connectant...
            Me.Label_EstadoConexion.BackColor = Color.Orange
            tlp3_valConexion.Text = ssEstadoGPS1 & "  "
        Else
            Me.Label_EstadoConexion.Text = frase9 'connectat
            Me.Label_EstadoConexion.BackColor = Color.Green
            tlp3_valConexion.Text = ssEstadoGPS1 & "  "
        End If
        ' Every branch writes the same text, so the GPS2 connection cell shows ssEstadoGPS2 from
        ' the previous tick whatever the mode; it is refreshed again further down.
        If oProyecto.ganguil_Modalidad = 2 Then
            If oEquipo2.EstadoConnexion = "Desconectado" Then
                tlp4_valConexion.Text = ssEstadoGPS2 & "  "
            ElseIf oEquipo2.EstadoConnexion = "Conectando..." Then
                tlp4_valConexion.Text = ssEstadoGPS2 & "  "
            Else
                tlp4_valConexion.Text = ssEstadoGPS2 & "  "
            End If
        Else
            tlp4_valConexion.Text = ssEstadoGPS2 & "  "
        End If

        'SIMULACION: inyección líneas se ha activado en varias condiciones conectado y desconectado
        If oProyecto.Simulacion_Activada Then
            ' SimulacionContador is a 1-based cursor into oSimula.Lista that wraps to 1 after the
            ' last entry. With Count = 3 the ticks replay entries 1, 2, 3, 1, 2… An uninitialised
            ' value of 0 is treated as 1.
            If SimulacionContador = 0 Then SimulacionContador = 1
            If SimulacionContador > oSimula.Lista.Count Then SimulacionContador = 1
            ' Empty fields are skipped, so a simulated record only pushes the sentence types it
            ' actually holds into the receiver buffer.
            If oSimula.Lista(SimulacionContador).GGA1_NMEA <> "" Then
                oEquipo.Cargar_NMEA_Buffer(oSimula.Lista(SimulacionContador).GGA1_NMEA)
            End If
            If oSimula.Lista(SimulacionContador).VTG1_NMEA <> "" Then
                oEquipo.Cargar_NMEA_Buffer(oSimula.Lista(SimulacionContador).VTG1_NMEA)
            End If
            If oSimula.Lista(SimulacionContador).GST1_NMEA <> "" Then
                oEquipo.Cargar_NMEA_Buffer(oSimula.Lista(SimulacionContador).GST1_NMEA)
            End If
            If oSimula.Lista(SimulacionContador).HDT1_NMEA <> "" Then
                oEquipo.Cargar_NMEA_Buffer(oSimula.Lista(SimulacionContador).HDT1_NMEA)
            End If
            ' GPS2 sentences are injected only in modalidad 2, and a simulated record carries no
            ' HDT for GPS2.
            If oProyecto.ganguil_Modalidad = 2 Then
                If oSimula.Lista(SimulacionContador).GGA2_NMEA <> "" Then
                    oEquipo2.Cargar_NMEA_Buffer(oSimula.Lista(SimulacionContador).GGA2_NMEA)
                End If
                If oSimula.Lista(SimulacionContador).VTG2_NMEA <> "" Then
                    oEquipo2.Cargar_NMEA_Buffer(oSimula.Lista(SimulacionContador).VTG2_NMEA)
                End If
                If oSimula.Lista(SimulacionContador).GST2_NMEA <> "" Then
                    oEquipo2.Cargar_NMEA_Buffer(oSimula.Lista(SimulacionContador).GST2_NMEA)
                End If
            End If
            ' One record is consumed per tick, so the replay speed equals the timer interval.
            SimulacionContador = SimulacionContador + 1
        End If

        'Visualización rumbo y velocidad en el Ganguil
        Call Visualizacion_RumboVelocidad_Ganguil(True)

        'CALCULO UTM GPS1 y GPS2 
        Dim coordenadaX_UTM As Double
        Dim coordenadaY_UTM As Double
        ' The same locals are reused for GPS1 and then GPS2; each call to calcular_Proyectadas
        ' overwrites them before they are read, and SumaAlturas is only received, never read here.
        Dim coordenadaZ_UTM As Double ' coordenada cota ortométrica
        Dim coordenadaZ_UTM_Elip As Double
        Dim SumaAlturas As Double
        ' Only an exact "Conectado" state triggers the copy and projection; otherwise oEquipo
        ' keeps the UTM values from its last good tick.
        If oEquipo.EstadoConnexion = "Conectado" Then
            oEquipo.CopiarDatos()
            ' Estado 0 and -1 skip the projection, so the UTM fields are not overwritten with data
            ' from an invalid fix.
            If oEquipo.Estado > 0 Then
                ' Longitude and latitude arrive as text and go through Val, which reads only the
                ' leading numeric part and yields 0 for non-numeric text. The height input is the
                ' ellipsoidal height already held by oEquipo.
                Call calcular_Proyectadas(Val(oEquipo.Longitud_Str), Val(oEquipo.Latitud_Str), Val(oEquipo.UTM_CotaElipsoidal), 0, coordenadaX_UTM, coordenadaY_UTM, coordenadaZ_UTM_Elip, coordenadaZ_UTM, SumaAlturas)
                'SUMA con constant
                If TipoGeoide = "ninguno" And Form_configGeodesia.CheckDifConstante.Checked Then 'sumar la difcontante
                    ' With no geoid and the constant option checked, the orthometric height is the
                    ' ellipsoidal height plus the configured offset, e.g. 52.30 + 0.45 = 52.75.
                    ' Val stops at a comma, so "0,45" would add 0.
                    coordenadaZ_UTM = coordenadaZ_UTM_Elip + Val(Form_configGeodesia.txtDifConstante.Text)
                End If
                'y cargamos en GPS1 y en el ganguil en variables gráficas a dibujar posteriormente
                Modul_graficos.coordenadaX_UTM = coordenadaX_UTM
                ' Only GPS1 feeds the graphics module's reference position; GPS2 coordinates reach
                ' the drawing through oEquipo2.
                Modul_graficos.coordenadaY_UTM = coordenadaY_UTM
                oEquipo.UTM_Este = coordenadaX_UTM
                oEquipo.UTM_Norte = coordenadaY_UTM
                oEquipo.UTM_CotaElipsoidal = coordenadaZ_UTM_Elip
                oEquipo.UTM_CotaOrtometrica = coordenadaZ_UTM
            End If
        End If
        'GPS2: Modalidad 2: comprobación mediante comparación de DISTANCIAS RELATIVAS
        If oProyecto.ganguil_Modalidad = 2 And oEquipo2.EstadoConnexion = "Conectado" Then
            oEquipo2.CopiarDatos()
            If oEquipo2.Estado > 0 Then
                ' GPS2 goes through the same projection and the same constant-height rule as GPS1,
                ' so both antennas share one vertical reference.
                Call calcular_Proyectadas(Val(oEquipo2.Longitud_Str), Val(oEquipo2.Latitud_Str), Val(oEquipo2.UTM_CotaElipsoidal), 0, coordenadaX_UTM, coordenadaY_UTM, coordenadaZ_UTM_Elip, coordenadaZ_UTM, SumaAlturas)
                If TipoGeoide = "ninguno" And Form_configGeodesia.CheckDifConstante.Checked Then 'sumar la difcontante
                    coordenadaZ_UTM = coordenadaZ_UTM_Elip + Val(Form_configGeodesia.txtDifConstante.Text)
                End If
                oEquipo2.UTM_Este = coordenadaX_UTM
                oEquipo2.UTM_Norte = coordenadaY_UTM
                oEquipo2.UTM_CotaElipsoidal = coordenadaZ_UTM_Elip
                oEquipo2.UTM_CotaOrtometrica = coordenadaZ_UTM
                'diferencia distancia antenas con distancia antenas guardada en proyecto
                If Not permisionDistanciaGPS Then
                    Dim distAntena_reales As Double
                    Dim distAntena_config As Double
                    ' Horizontal distance between the two antennas, from their freshly projected
                    ' UTM positions.
                    distAntena_reales = Math.Sqrt((oEquipo.UTM_Este - oEquipo2.UTM_Este) ^ 2 + (oEquipo.UTM_Norte - oEquipo2.UTM_Norte) ^ 2)
                    ' Expected distance from the configured lateral and frontal offsets of both
                    ' antennas. For offsets (2, 10) and (-2, -10): sqrt(4² + 20²) ≈ 20.4.
                    distAntena_config = Math.Sqrt((oProyecto.ganguil_distlateralGPS1 - oProyecto.ganguil_distlateralGPS2) ^ 2 + (oProyecto.ganguil_distfrontalGPS1 - oProyecto.ganguil_distfrontalGPS2) ^ 2)
                    ' Only a measured distance more than 15 over the configured one warns. With
                    ' 20.4 configured, 36.0 measured gives 15.6 and triggers; a shorter measured
                    ' distance never does.
                    If distAntena_reales - distAntena_config > 15 Then
                        'escampa mucho, mostramos un MsgBox para avisar y deshabilitamos la comprobación de distancia antenas:
                        Me.Timer1.Enabled = False
                        ' The timer is stopped while the modal box is open, because WinForms keeps
                        ' delivering Tick events during a message box and this handler would
                        ' otherwise run again and re-enter this block.
                        MsgBox(frase27, MsgBoxStyle.Critical, frase0)
                        permisionDistanciaGPS = True
                        Me.Timer1.Enabled = True
                    End If
                End If
            End If
        End If

        'Habilitar orientación a Celda
        If oProyecto.ganguil_Modalidad = 3 And oEquipo.EstadoConnexion = "Conectado" And oMalla.m_Activa _
            Or oProyecto.ganguil_Modalidad = 1 And oEquipo.EstadoConnexion = "Conectado" And oMalla.m_Activa _
            Or oProyecto.ganguil_Modalidad = 2 And oMalla.m_Activa And (oEquipo.EstadoConnexion = "Conectado" And oEquipo2.EstadoConnexion = "Conectado") Then
            ' And binds tighter than Or, so the condition reads as three alternatives: modalidad 1
            ' or 3 with GPS1 connected and an active grid, or modalidad 2 with an active grid and
            ' both receivers connected.
            ToolRumboCelda.Enabled = True
            If oProyecto.orientandoAcelda Then
                Call Visualizacion_DistanciaOrientacion_Celda(True)
                ' While orienting to a cell the cell number box is locked, so the target cannot
                ' change under the running guidance.
                txtNumCelda.Enabled = False
            End If
            If Not oProyecto.orientandoAcelda Then
                txtNumCelda.Enabled = True
            End If
        Else
            ToolRumboCelda.Enabled = False
            txtNumCelda.Enabled = False
            If oProyecto.orientandoAcelda Then
                ' When the conditions are lost during orientation, the guidance is still called,
                ' with False, so it can stop its display.
                Call Visualizacion_DistanciaOrientacion_Celda(False)
            End If
        End If


        'Cálculos a nivel GANGUIL: el ángulo del Ganguil puede ser DIRECTO del Heading o CALCULADO a partir de popa y punta
        Dim val_angulo As Double
        Dim angulo As Double
        If oProyecto.ganguil_Modalidad = 1 Then
            ' In modalidad 1 the vessel heading is the receiver's own heading value, with no
            ' geometry involved.
            angulo = oEquipo.Heading
        Else
            ' The other modes derive the heading from the stern centre towards the bow point, as
            ' oGanguil holds them before calculos_GPS1_GPS2_Ganguil runs below; the displayed
            ' heading is recomputed after that call.
            Call halla_angulo_centesimal(oGanguil.coordenadaX_centroPopa, oGanguil.coordenadaY_centroPopa, oGanguil.coordenadaX_puntaGanguil, oGanguil.coordenadaY_puntaGanguil, val_angulo)
            ' The result is in centesimal degrees; 0.9 turns it into sexagesimal degrees, e.g. 100
            ' gon → 90°.
            angulo = val_angulo * 0.9 '0.9 es despejar el valor de centesimal!!!
        End If

        'Si opcion Grid rumbos y modalidad 1: girar el fondo según el rumbo
        If oProyecto.orientacion_opcion = 1 And oProyecto.orientacion_modalidad = 1 And oProyecto.ganguil_Modalidad <> 3 Then
            ' Hysteresis: the background is redrawn only when the heading leaves the band
            ' rumboanterior ± margin. With margin 5 and a previous value of 90, 93 is ignored,
            ' while 96 gives 91 > 90 and triggers a redraw.
            If angulo - oProyecto.orientacion_margen > rumboanterior Or rumboanterior > angulo + oProyecto.orientacion_margen Then
                rumboanterior = angulo
                Dim rotar As Single
                ' The background is turned opposite to the heading so that the bow points up:
                ' heading 96 gives rotar = 264 and angulogiroRad = -264·π/180 ≈ -4.608.
                rotar = 360 - angulo
                Angrota.Text = CStr(rotar)
                angulogiroRad = (-rotar * Math.PI) / 180
                ' Redraws the full background ("tot") with the new rotation; this is the costly
                ' step the margin limits.
                Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
            End If
        Else
            'resetear el coeficiente:
            rumboanterior = 0
        End If


        Dim distfront_celda As Double
        Dim difer_celda As Double
        ' The vessel geometry must be updated from the receivers before calculos_adicionales,
        ' which returns the frontal distance and the heading difference to the cell through its
        ' last two arguments.
        Call oGanguil.calculos_GPS1_GPS2_Ganguil(oEquipo, oEquipo2, oProyecto)
        Call oGanguil.calculos_adicionales(oProyecto, oEquipo, oMalla, distfront_celda, difer_celda)
        'Salida valores GPS1 y GPS2 y ESTADO:
        tlp8_distanciaCelda.Text = Format(distfront_celda, "0.00")
        If oProyecto.ganguil_Modalidad = 3 Then
            ' In modalidad 3 no heading difference is shown, while the cell distance still is.
            tlp9_diferencialRumbo.Text = "n/a"
        Else
            tlp9_diferencialRumbo.Text = Format(difer_celda, "0.00")
        End If

        'Ahora siempre dibujar Ganguil (con datos GPS1) y si modalidad2 también con GPS2
        Call dibujar_GPS1_GPS2_Ganguil(oMoviles, oEquipo, oEquipo2, oProyecto, oMalla, oGanguil)

        'visualización valores GPS1:
        If oProyecto.GPS1_tipoConexion = "0" Then
            ' GPS1_tipoConexion "0" means a TCP connection; any other value is shown as a serial
            ' port.
            Label26.Text = "IP:"
            tlp3_valEthSerie.Text = oProyecto.GPS1_IP & ":" & oProyecto.GPS1_PuertoTCP & "  "
        Else
            Label26.Text = "COM:"
            ' Mid from the 4th character keeps what follows the first three, so "COM3" with 9600
            ' baud shows "COM3:9600". This expects a port name of at least three characters.
            tlp3_valEthSerie.Text = "COM" & Mid(oProyecto.GPS1_PuertoSerie, 4, Len(oProyecto.GPS1_PuertoSerie) - 3) & ":" & oProyecto.GPS1_Baudios & "  "
        End If
        'Salida estado de sistema y de conexión GPS1
        Select Case oEquipo.EstadoConnexion
            Case "Conectado"
                ssEstadoGPS1 = frase9 'connectat
            Case "Conectando..."
                ssEstadoGPS1 = frase12 'Connectant...
            Case "Desconectado"
                ssEstadoGPS1 = frase10 'desconectado
        End Select
        tlp3_valConexion.Text = ssEstadoGPS1 & "  "
        ' Estado -1 or a disconnected link shows dashes; Estado 0 shows 0 satellites and
        ' "Inválido". In both cases the coordinates are hidden.
        If oEquipo.Estado = 0 Or oEquipo.Estado = -1 Or oEquipo.EstadoConnexion = "Desconectado" Then
            botonTLP1gps1.BackColor = Color.LightSalmon
            tlp3valGPS1.BackColor = Color.LightSalmon
            TableLayout3.BackColor = Color.Pink
            If oEquipo.Estado = -1 Or oEquipo.EstadoConnexion = "Desconectado" Then
                tlp3_valSat.Text = "--  "
                tlp3_valEstado.Text = "--  "
            Else
                tlp3_valSat.Text = Str(0) & "  "
                tlp3_valEstado.Text = "Inválido  "
            End If
            tlp3_valX.Text = "--  "
            tlp3_valY.Text = "--  "
            tlp3_valElev.Text = "--  "
        Else
            botonTLP1gps1.BackColor = Color.Gainsboro
            tlp3valGPS1.BackColor = Color.Gainsboro
            TableLayout3.BackColor = Color.WhiteSmoke
            ' Fix types 1, 2, 4 and 5 get a text; any other value leaves the previous text in the
            ' cell.
            tlp3_valSat.Text = Str(oEquipo.Satelites) & "  "
            If oEquipo.Estado = 0 Then tlp3_valEstado.Text = "Inválido  "
            If oEquipo.Estado = 1 Then tlp3_valEstado.Text = "Autónomo  "
            If oEquipo.Estado = 2 Then tlp3_valEstado.Text = "DGPS  "
            If oEquipo.Estado = 5 Then tlp3_valEstado.Text = "RTK Flotante  "
            If oEquipo.Estado = 4 Then tlp3_valEstado.Text = "RTK Fijo  "
            ' Coordinates are shown with three decimals, the same rounding used for the DATA log
            ' lines.
            tlp3_valX.Text = Format(oEquipo.UTM_Este, "0.000") & "  "
            tlp3_valY.Text = Format(oEquipo.UTM_Norte, "0.000") & "  "
            tlp3_valElev.Text = Format(oEquipo.UTM_CotaElipsoidal, "0.000") & "  "
        End If
        'estado GPS1 en la Toolstrip
        Select Case oEquipo.Estado
            ' Estado -1 leaves GPS1_ModoEstadoMinimo as it was in the previous tick; only the
            ' badge follows the connection state.
            Case -1
                If oEquipo.EstadoConnexion = "Desconectado" Then
                    ToolStripLabel_GPS1.BackColor = Color.Red
                    ToolStripLabel_GPS1.Text = "ERROR"
                End If
                If oEquipo.EstadoConnexion = "Conectando..." Then
                    ToolStripLabel_GPS1.BackColor = Color.Orange
                    ToolStripLabel_GPS1.Text = "CONNECT"
                End If
                If oEquipo.EstadoConnexion = "Conectado" Then
                    ToolStripLabel_GPS1.BackColor = Color.Orange
                    ToolStripLabel_GPS1.Text = "NO DATA"
                End If
            Case 0
                ToolStripLabel_GPS1.BackColor = Color.Red
                GPS1_ModoEstadoMinimo = False
                ToolStripLabel_GPS1.Text = "INVALID," & Trim(Str(oEquipo.Satelites))
            Case 1
                ' If GPS1_modo matches none of the listed strings, the flag keeps its previous
                ' value.
                If oProyecto.GPS1_modo = "Autónomo" Then
                    ToolStripLabel_GPS1.BackColor = Color.LimeGreen
                    GPS1_ModoEstadoMinimo = True
                End If
                If oProyecto.GPS1_modo = "DGPS" Or oProyecto.GPS1_modo = "RTK fijo" Then
                    ToolStripLabel_GPS1.BackColor = Color.Orange
                    GPS1_ModoEstadoMinimo = False
                End If
                ToolStripLabel_GPS1.Text = "AUT," & Trim(Str(oEquipo.Satelites))
            Case 2
                If oProyecto.GPS1_modo = "Autónomo" Or oProyecto.GPS1_modo = "DGPS" Then
                    ToolStripLabel_GPS1.BackColor = Color.LimeGreen
                    GPS1_ModoEstadoMinimo = True
                End If
                If oProyecto.GPS1_modo = "RTK fijo" Then
                    ToolStripLabel_GPS1.BackColor = Color.Orange
                    GPS1_ModoEstadoMinimo = False
                End If
                ToolStripLabel_GPS1.Text = "DGPS," & Trim(Str(oEquipo.Satelites))
            ' A float RTK fix never meets the minimum, whatever mode is configured.
            Case 5
                ToolStripLabel_GPS1.BackColor = Color.Orange
                GPS1_ModoEstadoMinimo = False
                ToolStripLabel_GPS1.Text = "FLOAT," & Trim(Str(oEquipo.Satelites))
            ' A fixed RTK fix meets every configured mode.
            Case 4
                ToolStripLabel_GPS1.BackColor = Color.LimeGreen
                GPS1_ModoEstadoMinimo = True
                ToolStripLabel_GPS1.Text = "RTK," & Trim(Str(oEquipo.Satelites))
        End Select
        'visualización valores GPS2:
        If oProyecto.GPS2_tipoConexion = "0" Then
            Label48.Text = "IP:"
            tlp4_valEthSerie.Text = oProyecto.GPS2_IP & ":" & oProyecto.GPS2_PuertoTCP & "  "
        Else
            Label48.Text = "COM:"
            ' Same port parsing as GPS1: "COM4" with 4800 baud shows "COM4:4800".
            tlp4_valEthSerie.Text = "COM" & Mid(oProyecto.GPS2_PuertoSerie, 4, Len(oProyecto.GPS2_PuertoSerie) - 3) & ":" & oProyecto.GPS2_Baudios & "  "
        End If
        Select Case oEquipo2.EstadoConnexion
            Case "Conectado"
                ssEstadoGPS2 = frase9 'connectat
            Case "Conectando..."
                ssEstadoGPS2 = frase12 'Connectant...
            Case "Desconectado"
                ssEstadoGPS2 = frase10 'desconectado
        End Select
        tlp4_valConexion.Text = ssEstadoGPS2 & "  "
        ' Same rules as the GPS1 panel: -1 or disconnected shows dashes, 0 shows "Inválido".
        If oEquipo2.Estado = 0 Or oEquipo2.Estado = -1 Or oEquipo2.EstadoConnexion = "Desconectado" Then
            botonTLP1gps2.BackColor = Color.LightSalmon
            tlp4valGPS2.BackColor = Color.LightSalmon
            TableLayout4.BackColor = Color.Pink
            If oEquipo2.Estado = -1 Or oEquipo2.EstadoConnexion = "Desconectado" Then
                tlp4_valSat.Text = "--  "
                tlp4_valEstado.Text = "--  "
            Else
                tlp4_valSat.Text = Str(0) & "  "
                tlp4_valEstado.Text = "Inválido  "
            End If
            tlp4_valX.Text = "--  "
            tlp4_valY.Text = "--  "
            tlp4_valElev.Text = "--  "
        Else
            botonTLP1gps2.BackColor = Color.Gainsboro
            tlp4valGPS2.BackColor = Color.Gainsboro
            TableLayout4.BackColor = Color.WhiteSmoke
            tlp4_valSat.Text = Str(oEquipo2.Satelites) & "  "
            If oEquipo2.Estado = 1 Then tlp4_valEstado.Text = "Autónomo  "
            If oEquipo2.Estado = 2 Then tlp4_valEstado.Text = "DGPS  "
            If oEquipo2.Estado = 5 Then tlp4_valEstado.Text = "RTK Flotante  "
            If oEquipo2.Estado = 4 Then tlp4_valEstado.Text = "RTK Fijo  "
            tlp4_valX.Text = Format(oEquipo2.UTM_Este, "0.000") & "  "
            tlp4_valY.Text = Format(oEquipo2.UTM_Norte, "0.000") & "  "
            tlp4_valElev.Text = Format(oEquipo2.UTM_CotaElipsoidal, "0.000") & "  "
        End If
        'estado GPS2 en la Toolstrip
        Select Case oEquipo2.Estado
            Case -1
                If oEquipo2.EstadoConnexion = "Desconectado" Then
                    ToolStripLabel_GPS2.BackColor = Color.Red
                    ToolStripLabel_GPS2.Text = "ERROR"
                End If
                If oEquipo2.EstadoConnexion = "Conectando..." Then
                    ToolStripLabel_GPS2.BackColor = Color.Orange
                    ToolStripLabel_GPS2.Text = "CONNECT"
                End If
                If oEquipo2.EstadoConnexion = "Conectado" Then
                    ToolStripLabel_GPS2.BackColor = Color.Orange
                    ToolStripLabel_GPS2.Text = "NO DATA"
                End If
            Case 0
                ToolStripLabel_GPS2.BackColor = Color.Red
                GPS2_ModoEstadoMinimo = False
                ToolStripLabel_GPS2.Text = "INVALID," & Trim(Str(oEquipo2.Satelites))
            Case 1
                If oProyecto.GPS2_modo = "Autónomo" Then
                    ToolStripLabel_GPS2.BackColor = Color.LimeGreen
                    GPS2_ModoEstadoMinimo = True
                End If
                If oProyecto.GPS2_modo = "DGPS" Or oProyecto.GPS2_modo = "RTK fijo" Then
                    ToolStripLabel_GPS2.BackColor = Color.Orange
                    GPS2_ModoEstadoMinimo = False
                End If
                ToolStripLabel_GPS2.Text = "AUT," & Trim(Str(oEquipo2.Satelites))
            Case 2
                If oProyecto.GPS2_modo = "Autónomo" Or oProyecto.GPS2_modo = "DGPS" Then
                    ToolStripLabel_GPS2.BackColor = Color.LimeGreen
                    GPS2_ModoEstadoMinimo = True
                End If
                If oProyecto.GPS2_modo = "RTK fijo" Then
                    ToolStripLabel_GPS2.BackColor = Color.Orange
                    GPS2_ModoEstadoMinimo = False
                End If
                ToolStripLabel_GPS2.Text = "DGPS," & Trim(Str(oEquipo2.Satelites))
            Case 5
                ToolStripLabel_GPS2.BackColor = Color.Orange
                GPS2_ModoEstadoMinimo = False
                ToolStripLabel_GPS2.Text = "FLOAT," & Trim(Str(oEquipo2.Satelites))
            Case 4
                ToolStripLabel_GPS2.BackColor = Color.LimeGreen
                GPS2_ModoEstadoMinimo = True
                ToolStripLabel_GPS2.Text = "RTK," & Trim(Str(oEquipo2.Satelites))
        End Select

        'coloreado botones
        If Not GPS1_ModoEstadoMinimo Then
            botonTLP1gps1.BackColor = Color.LightSalmon
            tlp3valGPS1.BackColor = Color.LightSalmon
            TableLayout3.BackColor = Color.SandyBrown
        Else
            botonTLP1gps1.BackColor = Color.Gainsboro
            tlp3valGPS1.BackColor = Color.Gainsboro
            TableLayout3.BackColor = Color.WhiteSmoke
        End If
        ' A missing fix (-1) turns the panel pink, but only when the link is down; with the link
        ' up but no data it becomes SandyBrown.
        If oEquipo.Estado = -1 Then
            TableLayout3.BackColor = Color.Pink
        End If
        If oEquipo.Estado = -1 And oEquipo.EstadoConnexion = "Conectado" Then
            TableLayout3.BackColor = Color.SandyBrown
        End If

        ' GPS2 panel colours are set by the same flag logic as GPS1.
        If Not GPS2_ModoEstadoMinimo Then
            botonTLP1gps2.BackColor = Color.LightSalmon
            tlp4valGPS2.BackColor = Color.LightSalmon
            TableLayout4.BackColor = Color.SandyBrown
        Else
            botonTLP1gps2.BackColor = Color.Gainsboro
            tlp4valGPS2.BackColor = Color.Gainsboro
            TableLayout4.BackColor = Color.WhiteSmoke
        End If
        If oEquipo2.Estado = -1 Then
            TableLayout4.BackColor = Color.Pink
        End If
        If oEquipo2.Estado = -1 And oEquipo2.EstadoConnexion = "Conectado" Then
            TableLayout4.BackColor = Color.SandyBrown
        End If

        'colorear fondo info más importante. (fondo naranja)
        If oEquipo.Estado = 0 Or oEquipo.Estado = -1 Or oEquipo.EstadoConnexion = "Desconectado" Or Not GPS1_ModoEstadoMinimo Or (oProyecto.ganguil_Modalidad = 2 And (oEquipo2.Estado = 0 Or oEquipo2.Estado = -1 Or oEquipo2.EstadoConnexion = "Desconectado" Or Not GPS2_ModoEstadoMinimo)) Then
            reduccionInforma.BackColor = Color.LightSalmon
        Else
            reduccionInforma.BackColor = Color.Gainsboro
        End If

        'Visualizar RUMBO
        If oProyecto.ganguil_Modalidad = 1 Then
            ' The heading is recomputed here so the label uses the bow and stern positions updated
            ' by calculos_GPS1_GPS2_Ganguil in this tick.
            angulo = oEquipo.Heading
        Else
            Call halla_angulo_centesimal(oGanguil.coordenadaX_centroPopa, oGanguil.coordenadaY_centroPopa, oGanguil.coordenadaX_puntaGanguil, oGanguil.coordenadaY_puntaGanguil, val_angulo)
            angulo = val_angulo * 0.9
        End If
        'SALIDA DEFINITIVA RUMBO valores computados y decisión decimales config...
        If oProyecto.ganguil_decimalRumbo = 1 Then
            tlp6_rumbo.Text = Trim(Format(angulo, "0.0")) 'cte "° " NO
        Else
            tlp6_rumbo.Text = Trim(Format(angulo, "0.00")) 'cte "° " NO
        End If
        'SALIDA DEFINITIVA VELOCIDAD valores computados y decisión decimales config...
        If oEquipo.Rumbo_Data Then
            If oProyecto.ganguil_decimalVelocidad = 1 Then
                tlp7_velocidad.Text = Trim(Format(oEquipo.Velocidad_Nudos, "0.0")) 'cte " kn" NO
            Else
                tlp7_velocidad.Text = Trim(Format(oEquipo.Velocidad_Nudos, "0.00")) 'cte " kn" NO
            End If
        End If
        'salida velocidad en nudos/kmh
        If oProyecto.ganguil_medidaVelocidad = 1 Then
            tlp7Velocidad.Text = frase20 'Nudos
        Else
            tlp7Velocidad.Text = frase21 'Km/h
        End If

        ' Visualizar Raw Data Panel
        If Panel_RawData.Visible = True Then
            Label_TS_Current.Text = Str(Math.Round(oEquipo.TimeStamp_Current, 3))
            Label_TS_GGA.Text = Str(Math.Round(oEquipo.TimeStamp_GGA, 3))
            Label_TS_VTG.Text = Str(Math.Round(oEquipo.TimeStamp_VTG, 3))
            Label_TS_GST.Text = Str(Math.Round(oEquipo.TimeStamp_GST, 3))
            Label_TS_HDT.Text = Str(Math.Round(oEquipo.TimeStamp_HDT, 3))
            ' Age of each sentence as the difference from the current timestamp, e.g. 1000.250 −
            ' 999.750 = 0.5, in the receiver's timestamp units.
            Label_TS_GGA_DIF.Text = Str(Math.Round(oEquipo.TimeStamp_Current - oEquipo.TimeStamp_GGA, 3))
            Label_TS_VTG_DIF.Text = Str(Math.Round(oEquipo.TimeStamp_Current - oEquipo.TimeStamp_VTG, 3))
            Label_TS_GST_DIF.Text = Str(Math.Round(oEquipo.TimeStamp_Current - oEquipo.TimeStamp_GST, 3))
            Label_TS_HDT_DIF.Text = Str(Math.Round(oEquipo.TimeStamp_Current - oEquipo.TimeStamp_HDT, 3))
            Label_L_Estado.Text = Str(oEquipo.Estado)
            Label_L_Este.Text = Str(Math.Round(oEquipo.UTM_Este, 5))
            Label_L_Norte.Text = Str(Math.Round(oEquipo.UTM_Norte, 5))
            Label_L_Elipsoidal.Text = Str(oEquipo.UTM_CotaElipsoidal)
            Label_L_Ortometrica.Text = Str(oEquipo.UTM_CotaOrtometrica)
            Label_L_Lat.Text = Str(Math.Round(oEquipo.GEO_Latitud, 10))
            Label_L_Lon.Text = Str(Math.Round(oEquipo.GEO_Longitud, 10))
            Label_L_Sat.Text = Str(oEquipo.Satelites)
            Label_L_HDOP.Text = Str(oEquipo.HDOP)
            Label_L_Edat.Text = Str(oEquipo.EdadCorrec)
            Label_L_Kmh.Text = Str(oEquipo.Velocidad_KmH)
            Label_L_Nudos.Text = Str(oEquipo.Velocidad_Nudos)
            Label_L_RumboNM.Text = Str(oEquipo.Rumbo_NorteM)
            Label_L_NV.Text = Str(oEquipo.Rumbo_NorteV)
            Label_L_ErrorLat.Text = Str(oEquipo.Error_Latitud)
            Label_L_ErrorLon.Text = Str(oEquipo.Error_Longitud)
            Label_L_ErrorCota.Text = Str(oEquipo.Error_Cota)
            Label_L_ErrorHz.Text = Str(Math.Round(oEquipo.Error_Hz, 3))
            Label_L_Heading_Value.Text = Str(Math.Round(oEquipo.Heading, 3))
            ' Green means that sentence type is flagged as present in the latest data; orange
            ' means it is not.
            If oEquipo.Posicion_Data Then
                PictureBox_GGA.BackColor = Color.Green
            Else
                PictureBox_GGA.BackColor = Color.Orange
            End If
            If oEquipo.Rumbo_Data Then
                PictureBox_VTG.BackColor = Color.Green
            Else
                PictureBox_VTG.BackColor = Color.Orange
            End If
            If oEquipo.Precision_Data Then
                PictureBox_GST.BackColor = Color.Green
            Else
                PictureBox_GST.BackColor = Color.Orange
            End If
            If oEquipo.Heading_Data Then
                PictureBox_HDT.BackColor = Color.Green
            Else
                PictureBox_HDT.BackColor = Color.Orange
            End If
        End If

        'GRABACION/LOGs: con GPS1 y GPS2
        Dim ss_hora As String
        Dim miLogElement As cLogElement
        ' 24-hour time shared by every log line written in this tick.
        ss_hora = DateTime.Now.ToString("HH:mm:ss")
        ' While recording, every tick writes one block: a START marker, one RAWDATA line for each
        ' non-empty sentence, then a DATA line for each receiver. The log is saved at the end of
        ' each block.
        If oProyecto.grabar Then
            miLogElement = New cLogElement
            miLogElement.Tipus = ss_hora & ",START"
            miLogElement.Cadena = "DATA"
            oLog.AddLogElement(miLogElement)
            'GPS 1!!!
            If oEquipo.GGA_NMEA <> "" Then
                miLogElement = New cLogElement
                ' Each raw line is tagged with time, type and sensor name, and the sentence goes
                ' unchanged into Cadena.
                miLogElement.Tipus = ss_hora & ",RAWDATA," & oEquipo.nombreSensor
                miLogElement.Cadena = oEquipo.GGA_NMEA
                oLog.AddLogElement(miLogElement)
            End If
            If oEquipo.VTG_NMEA <> "" Then
                miLogElement = New cLogElement
                miLogElement.Tipus = ss_hora & ",RAWDATA," & oEquipo.nombreSensor
                miLogElement.Cadena = oEquipo.VTG_NMEA
                oLog.AddLogElement(miLogElement)
            End If
            If oEquipo.GST_NMEA <> "" Then
                miLogElement = New cLogElement
                miLogElement.Tipus = ss_hora & ",RAWDATA," & oEquipo.nombreSensor
                miLogElement.Cadena = oEquipo.GST_NMEA
                oLog.AddLogElement(miLogElement)
            End If
            If oEquipo.HDT_NMEA <> "" Then
                miLogElement = New cLogElement
                miLogElement.Tipus = ss_hora & ",RAWDATA," & oEquipo.nombreSensor
                miLogElement.Cadena = oEquipo.HDT_NMEA
                oLog.AddLogElement(miLogElement)
            End If
            If oEquipo.VGK_NMEA <> "" Then
                miLogElement = New cLogElement
                miLogElement.Tipus = ss_hora & ",RAWDATA," & oEquipo.nombreSensor
                miLogElement.Cadena = oEquipo.VGK_NMEA
                oLog.AddLogElement(miLogElement)
            End If
            'GPS2:
            If oProyecto.ganguil_Modalidad = 2 Then
                If oEquipo2.GGA_NMEA <> "" Then
                    miLogElement = New cLogElement
                    miLogElement.Tipus = ss_hora & ",RAWDATA," & oEquipo2.nombreSensor
                    miLogElement.Cadena = oEquipo2.GGA_NMEA
                    oLog.AddLogElement(miLogElement)
                End If
                If oEquipo2.VTG_NMEA <> "" Then
                    miLogElement = New cLogElement
                    miLogElement.Tipus = ss_hora & ",RAWDATA," & oEquipo2.nombreSensor
                    miLogElement.Cadena = oEquipo2.VTG_NMEA
                    oLog.AddLogElement(miLogElement)
                End If
                If oEquipo2.GST_NMEA <> "" Then
                    miLogElement = New cLogElement
                    miLogElement.Tipus = ss_hora & ",RAWDATA," & oEquipo2.nombreSensor
                    miLogElement.Cadena = oEquipo2.GST_NMEA
                    oLog.AddLogElement(miLogElement)
                End If
                'no heading GPS2!!!
            End If
            'LINEA DE ESTADO de cada GPS
            If oEquipo.Estado <> 0 Then
                miLogElement = New cLogElement
                miLogElement.Tipus = ss_hora & ",DATA," & oEquipo.nombreSensor
                ' Str puts a space before positive numbers, so a line reads like " 431234.568,
                ' 4581234.123, 52.3, 4, 12".
                miLogElement.Cadena = Str(Math.Round(oEquipo.UTM_Este, 3)) & "," & Str(Math.Round(oEquipo.UTM_Norte, 3)) & "," & Str(Math.Round(oEquipo.UTM_CotaElipsoidal, 3)) & "," & Str(oEquipo.Estado) & "," & Str(oEquipo.Satelites)
                oLog.AddLogElement(miLogElement)
            End If
            ' The GPS2 DATA line also requires modalidad 2, matching the raw data filter above.
            If oEquipo2.Estado <> 0 And oProyecto.ganguil_Modalidad = 2 Then
                miLogElement = New cLogElement
                miLogElement.Tipus = ss_hora & ",DATA," & oEquipo2.nombreSensor
                miLogElement.Cadena = Str(Math.Round(oEquipo2.UTM_Este, 3)) & "," & Str(Math.Round(oEquipo2.UTM_Norte, 3)) & "," & Str(Math.Round(oEquipo2.UTM_CotaElipsoidal, 3)) & "," & Str(oEquipo2.Estado) & "," & Str(oEquipo2.Satelites)
                oLog.AddLogElement(miLogElement)
            End If
            ' Saving on each tick writes every block to storage as soon as it is built, instead of
            ' waiting for recording to stop.
            oLog.SaveLog()
        End If

    End Sub

End Class
