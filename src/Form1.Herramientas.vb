' Menu and toolbar handlers for the main form. They import and export the .cfg configuration, zoom
' and centre the plan view, and connect or disconnect one or two GPS receivers (real or
' simulated). They also record a dump into the grid cell under the hopper and open the
' configuration dialogs. Most of them share the same form-level state: oProyecto holds the
' settings, oMalla the grid, oEquipo and oEquipo2 the receivers, and zoom, accion and
' ConectarEquipos are flags read by dibuja_fondo and by the other handlers. Zoom handlers set a
' flag right before dibuja_fondo and some reset it afterwards, so the order of those assignments
' matters.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "impor exportar configuracion"
    ''' <summary>
    ''' Loads a .cfg file chosen by the user. The file is checked first by
    ''' comprobación_fichero_importado, and only a file that passes it reaches oProyecto. A passing
    ''' file becomes the working configuration, then the grid colours are refreshed and the view is
    ''' redrawn at full extent. A failing file only produces the frase3 message.
    ''' </summary>
    Private Sub ImportarConfiguraciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarConfiguraciónToolStripMenuItem.Click
        ' ABRE FICHERO CONFIGURACIÓN .cfg
        dialogoimport.FileName = ""
        dialogoimport.Filter = "configuración|*.cfg"
        Dim resul As DialogResult
        Dim resp As Integer
        resul = dialogoimport.ShowDialog
        ' Cancel or closing the dialog returns any result other than OK, which leaves the
        ' configuration untouched.
        If resul <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ' Fichero
        Dim fichero As String

        'chercher nom du fichier sélectionné 
        fichero = dialogoimport.FileName
        Dim fich_correcto As Boolean
        ' fich_correcto starts as False, so the import is rejected unless the check sets it.
        comprobación_fichero_importado(fichero, fich_correcto)

        If fich_correcto Then
            ' The steps run in a fixed order: read the imported file, write it over archivoini,
            ' then reload with CargarConfiguracion. Reloading before the write would bring back
            ' the previous settings.
            oProyecto.LeerConfiguracion(fichero)

            oProyecto.GuardarConfiguracion(oProyecto.archivoini)
            'REiniciamos variables para que lleguen los del ini
            escala = 0
            ' Scale and view extents are zeroed so nothing from the view of the previous
            ' configuration survives into the redraw below.
            xmin = 0
            xmax = 0
            ymin = 0
            ymax = 0

            oProyecto.CargarConfiguracion()

            ' Only the colours, line widths and current-cell highlight are passed to the grid
            ' here. The grid is then written back to nomASC_cuadricula, when there is one.
            oMalla.ActualizarMalla(oProyecto.color_malla, oProyecto.grosorlinea_malla, oProyecto.malla_RemarcarCeldaActual, oProyecto.malla_colorRemarcarCeldaActual, _
            oProyecto.color_1descargamalla, oProyecto.color_2descargamalla, oProyecto.color_3descargamalla, oProyecto.color_4descargamalla, oProyecto.color_5descargamalla, _
            oProyecto.color_6descargamalla, oProyecto.color_7descargamalla, oProyecto.color_8descargamalla, oProyecto.color_9descargamalla, oProyecto.color_10descargamalla)

            ' An empty nomASC_cuadricula means no grid file is set, so the save is skipped.
            If oProyecto.nomASC_cuadricula <> "" Then oMalla.GuardarMalla(oProyecto.nomASC_cuadricula)

            ' With option 0 the fixed angle is converted from degrees to radians and negated, so
            ' 90 gives about -1.5708. Any other option leaves angulogiroRad as it was.
            If oProyecto.orientacion_opcion = 0 Then
                'Nueva variable que contendrá en cada momento el angulo de rotación en radianes
                angulogiroRad = -(oProyecto.orientacion_valorfijo * Math.PI / 180)
                Angrota.Text = oProyecto.orientacion_valorfijo
                ToolIncrementGiro.Enabled = True
            End If
            ' Restauramos valores zoom...
            accion = 0
            ventaplan.Cursor = Cursors.Default
            zoom = 0
            dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
            mensaje(frase2, "A", frase1, resp)
        Else
            mensaje(frase3, "A", frase1, resp)
        End If
    End Sub


    ''' <summary>
    ''' Writes the current oProyecto settings to the chosen .cfg file, with no validation, then
    ''' shows a confirmation. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub ExportarConfiguraciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarConfiguraciónToolStripMenuItem.Click
        dialogoexport.FileName = ""
        dialogoexport.Filter = "configuración|*.cfg"
        Dim resul As DialogResult
        Dim salida As Integer
        resul = dialogoexport.ShowDialog
        If resul <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ' Fichero donde guardar la configuracion
        Dim fichero As String

        'chercher nom du fichier sélectionné 
        fichero = dialogoexport.FileName
        oProyecto.GuardarConfiguracion(fichero)
        mensaje(frase5, "A", frase4, salida)
    End Sub
#End Region
    ''' <summary>
    ''' Closes the main form, which ends the normal form lifetime.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the help form modally.
    ''' </summary>
    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        FormAyuda.ShowDialog()
    End Sub
    ''' <summary>
    ''' A new licence form is created on each click and shown modally.
    ''' </summary>
    Private Sub InformaciónLicenciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformaciónLicenciasToolStripMenuItem.Click
        Dim LicenciasInfo As New Form_Licencias
        LicenciasInfo.ShowDialog()
    End Sub

#Region "Menus Herramientas"
    ''' <summary>
    ''' Zoom out is one step. zoom = 2 is seen only by this single dibuja_fondo call, and zoom is
    ''' then set to -1 so later redraws do not repeat the step. The values used in this file are 1
    ''' for in, 2 for out, 0 for full extent and 3 for window.
    ''' </summary>
    Private Sub Toolzoommenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolzoommenos.Click
        zoom = 2
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
        zoom = -1
    End Sub
    ''' <summary>
    ''' Zoom in follows the same pattern as zoom out, with flag value 1.
    ''' </summary>
    Private Sub Toolzoommas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolzoommas.Click
        zoom = 1
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
        zoom = -1

    End Sub
    ''' <summary>
    ''' Full extent also clears accion and restores the default cursor, which cancels an armed
    ''' window zoom. zoom stays 0 here and is not reset to -1.
    ''' </summary>
    Private Sub Toolzoomtot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolzoomtot.Click
        accion = 0
        ventaplan.Cursor = Cursors.Default ' en funcion del imagen del perfil
        zoom = 0
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
    End Sub
    ''' <summary>
    ''' Nothing is redrawn here. zoom = 3, accionmom = 1010 and the cross cursor only arm the window
    ''' zoom.
    ''' </summary>
    Private Sub Toolzoomventana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolzoomventana.Click
        zoom = 3
        accionmom = 1010
        ventaplan.Cursor = Cursors.Cross
    End Sub
    ''' <summary>
    ''' Toggles the global centring flag. The button image is swapped so the button always shows the
    ''' current state.
    ''' </summary>
    Private Sub ToolcentradoGPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolcentradoGPS.Click
        If Not centradoGPSactivo Then ' Llamando CentradoGPSactivo variable GLOBAL, LO ACTIVAMOS
            centradoGPSactivo = True
            ToolcentradoGPS.Image = My.Resources.ResourceManager.GetObject("centrargps-2")
        Else
            centradoGPSactivo = False
            ToolcentradoGPS.Image = My.Resources.ResourceManager.GetObject("centrargps-OEM")
        End If
    End Sub
    ''' <summary>
    ''' One button toggles on ConectarEquipos. When it is False, the handler checks the licence and
    ''' the settings, locks the configuration buttons, then simulates or opens the receivers. When
    ''' it is True, it reverses all of that and blanks the data panels.
    ''' </summary>
    Private Sub Toolconectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolconectar.Click
        Dim resp As Integer

        ' permisionDistanciaGPS is cleared on every click, whether connecting or disconnecting.
        permisionDistanciaGPS = False
        If Not ConectarEquipos Then
            '-----------si contiene clau pero el GPS no toda BO---------------------------------'
            comprovar_clau(Bo_ok)
            ' "NoBo" and "NoClau" mark demo mode. Without simulation, demo mode stops here with
            ' the GPS labels hidden and nothing connected. With simulation, it carries on.
            If Bo_ok = "NoBo" Or Bo_ok = "NoClau" Then
                Me.Text = "Norleto Neptune Boat v" & oProyecto.PGMversion & " [DEMO]"
                If oProyecto.Simulacion_Activada = False Then
                    MsgBox(frase31 & vbNewLine & frase32, MsgBoxStyle.Information, frase0)
                    ConectarEquipos = False
                    ToolStripLabel_GPS1.Visible = False
                    ToolStripLabel_GPS2.Visible = False
                    Exit Sub
                End If
            Else
                Me.Text = "Norleto Neptune Boat v" & oProyecto.PGMversion
            End If
            
            '---- comprobar que se han parametrizado las IP y puertos de los gps'---
            If (oProyecto.GPS1_IP = "" Or oProyecto.GPS1_PuertoTCP = "") And oProyecto.Simulacion_Activada = False Then
                mensaje("GPS1: " & frase6, "A", frase0, resp)
                Exit Sub
            Else
                ToolStripLabel_GPS1.Text = "CONNECT"
                ToolStripLabel_GPS1.BackColor = Color.Orange
            End If
            ' GPS2 is checked only when ganguil_Modalidad is 2, the only mode in which this
            ' handler uses a second receiver.
            If (oProyecto.GPS2_IP = "" Or oProyecto.GPS2_PuertoTCP = "") And oProyecto.Simulacion_Activada = False And oProyecto.ganguil_Modalidad = 2 Then
                mensaje("GPS2: " & frase6, "A", frase0, resp)
                Exit Sub
            Else
                If oProyecto.ganguil_Modalidad = 2 Then
                    ToolStripLabel_GPS2.Text = "CONNECT"
                    ToolStripLabel_GPS2.BackColor = Color.Orange
                End If
            End If
            ToolStripLabel_GPS1.Visible = True
            If oProyecto.ganguil_Modalidad = 2 Then ToolStripLabel_GPS2.Visible = True
            ' ConectarEquipos is set before any connection attempt. A receiver that then fails
            ' still leaves the form in connected state, so the next click runs the disconnect
            ' path.
            ConectarEquipos = True
            ' Lets the orange CONNECT labels paint before the connection steps below run.
            Application.DoEvents()

            '-------si simulador conectar gps1 Y GPS2------------------------------------------------------
            If oProyecto.Simulacion_Activada Then
                ToolStripLabel_GPS1.Visible = True
                oEquipo.EstadoConnexion = "Conectado"
                ssEstadoGPS1 = Trim(frase9)
                oEquipo.nombreSensor = "GPS1"
                oEquipo.tipoSensor = "GPS"
                oEquipo.IP = oProyecto.GPS1_IP
                ' A replay uses no port, so an empty or non-numeric one is taken as 0.
                oEquipo.Puerto = CInt(Val(oProyecto.GPS1_PuertoTCP))
                oEquipo.ComPort = oProyecto.GPS1_PuertoSerie
                oEquipo.Baudrate = oProyecto.GPS1_Baudios
                oEquipo.TipoComunicacion = CInt(oProyecto.GPS1_tipoConexion)
                If oProyecto.ganguil_Modalidad = 2 Then
                    ToolStripLabel_GPS2.Visible = True
                    oEquipo2.EstadoConnexion = "Conectado"
                    ssEstadoGPS2 = Trim(frase9)
                    oEquipo2.nombreSensor = "GPS2"
                    oEquipo2.tipoSensor = "GPS"
                    oEquipo2.IP = oProyecto.GPS2_IP
                    oEquipo2.Puerto = CInt(Val(oProyecto.GPS2_PuertoTCP))
                    oEquipo2.ComPort = oProyecto.GPS2_PuertoSerie
                    oEquipo2.Baudrate = oProyecto.GPS2_Baudios
                    oEquipo2.TipoComunicacion = CInt(oProyecto.GPS2_tipoConexion)
                End If
                Application.DoEvents()
                ' Timer1 runs only while connected and is switched off again in the disconnect
                ' path.
                Timer1.Enabled = True
                ' The configuration buttons stay disabled while connected, so settings cannot
                ' change under an open connection. The disconnect path re-enables them.
                ToolconfigComunicaciones.Enabled = False
                ToolconfigArchivos.Enabled = False
                ToolconfigGraficos.Enabled = False
                ToolconfigGanguil.Enabled = False
                ToolconfigCuadricula.Enabled = False
                ToolconfigGeodesia.Enabled = False
                Toolconectar.Image = My.Resources.ResourceManager.GetObject("connectar-2")
                ToolcentradoGPS.Enabled = True
                Tooldescargar.Enabled = True
                ToolRumboCelda.Enabled = True
                txtNumCelda.Enabled = True
                tlp3_valConexion.Text = ssEstadoGPS1 & "  "


                ' Leaving here skips the orientation panel refresh that the real-connection branch
                ' does at its end.
                Exit Sub
            Else 'X usar de modo normal (no simular puertos)
                 '-------conectar gps1 Y GPS2------------------------------------------------------
                Timer1.Enabled = True
                ToolconfigComunicaciones.Enabled = False
                ToolconfigArchivos.Enabled = False
                ToolconfigGraficos.Enabled = False
                ToolconfigGanguil.Enabled = False
                ToolconfigCuadricula.Enabled = False
                ToolconfigGeodesia.Enabled = False
                Toolconectar.Image = My.Resources.ResourceManager.GetObject("connectar-2")
                ToolcentradoGPS.Enabled = True
                Tooldescargar.Enabled = True
                ToolRumboCelda.Enabled = True
                txtNumCelda.Enabled = True
                '--------------------- Si conectamos gps1---------------------
                Try
                    oEquipo.nombreSensor = "GPS1"
                    oEquipo.tipoSensor = "GPS"
                    oEquipo.IP = oProyecto.GPS1_IP
                    ' Unlike the simulation branch, CType throws on an empty or non-numeric port
                    ' such as "abc". The Catch below then shows ERROR.
                    oEquipo.Puerto = CType(oProyecto.GPS1_PuertoTCP, Integer)
                    oEquipo.ComPort = oProyecto.GPS1_PuertoSerie
                    oEquipo.Baudrate = oProyecto.GPS1_Baudios
                    oEquipo.TipoComunicacion = CInt(oProyecto.GPS1_tipoConexion)
                    Application.DoEvents()
                    ' A False result marks GPS1 in red and writes frase10 into both the status
                    ' label and the data panel.
                    If oEquipo.Conectar Then
                        ssEstadoGPS1 = Trim(frase9)
                        tlp3_valConexion.Text = ssEstadoGPS1 & "  "
                    Else
                        ToolStripLabel_GPS1.Text = "ERROR"
                        ToolStripLabel_GPS1.BackColor = Color.Red

                        Label_EstadoConexion.Text = frase10
                        Label_EstadoConexion.BackColor = Color.Red
                        ssEstadoGPS1 = Trim(frase10)
                        tlp3_valConexion.Text = ssEstadoGPS1 & "  "
                    End If
                Catch ex As Exception
                    ToolStripLabel_GPS1.Text = "ERROR"
                    ToolStripLabel_GPS1.BackColor = Color.Red
                End Try

                '--------------------- Si conectamos gps2---------------------
                Application.DoEvents()
                ' GPS2 is attempted whatever happened to GPS1, so one receiver can be connected
                ' while the other shows ERROR.
                If oProyecto.ganguil_Modalidad = 2 Then
                    Try
                        ToolStripLabel_GPS2.Visible = True
                        oEquipo2.nombreSensor = "GPS2"
                        oEquipo2.tipoSensor = "GPS"
                        oEquipo2.IP = oProyecto.GPS2_IP
                        oEquipo2.Puerto = CType(oProyecto.GPS2_PuertoTCP, Integer)
                        oEquipo2.ComPort = oProyecto.GPS2_PuertoSerie
                        oEquipo2.Baudrate = oProyecto.GPS2_Baudios
                        oEquipo2.TipoComunicacion = CInt(oProyecto.GPS2_tipoConexion)
                        Application.DoEvents()
                        If oEquipo2.Conectar Then
                            ssEstadoGPS2 = Trim(frase9)
                            tlp4_valConexion.Text = ssEstadoGPS2 & "  "
                        Else
                            ToolStripLabel_GPS2.Text = "ERROR"
                            ToolStripLabel_GPS2.BackColor = Color.Red
                            ssEstadoGPS2 = Trim(frase10)
                            tlp4_valConexion.Text = ssEstadoGPS2 & "  "
                        End If
                    Catch ex As Exception
                        ToolStripLabel_GPS2.Text = "ERROR"
                        ToolStripLabel_GPS2.BackColor = Color.Red
                    End Try

                End If

                Application.DoEvents()

                ' Redraws the cell distance and orientation display so it matches whether
                ' orientation to a cell was active when connecting.
                If Not oProyecto.orientandoAcelda Then
                    ' NO estamos haciendo orientación. 
                    ' Si estamos conectados => MITAD DE DATOS
                    Visualizacion_DistanciaOrientacion_Celda(False)
                Else
                    ' SI estamos haciendo orientación. 
                    ' Si estamos conectados => SEGUIMOS HACIENDO ORIENTACIÓN
                    Visualizacion_DistanciaOrientacion_Celda(True)
                End If

            End If
        Else

            ' The disconnect path restores the configuration buttons, disables the tools that need
            ' a live fix and swaps the icon back.
            ConectarEquipos = False
            ' ABILITA LAS TOOLBOX 
            Timer1.Enabled = False
            ToolStripLabel_GPS1.Visible = False
            ToolStripLabel_GPS2.Visible = False
            ToolconfigComunicaciones.Enabled = True
            ToolconfigArchivos.Enabled = True
            ToolconfigGraficos.Enabled = True
            ToolconfigGanguil.Enabled = True
            ToolconfigCuadricula.Enabled = True
            ToolconfigGeodesia.Enabled = True
            ToolcentradoGPS.Enabled = False
            Tooldescargar.Enabled = False
            ToolRumboCelda.Enabled = False
            txtNumCelda.Enabled = False
            Toolconectar.Image = My.Resources.ResourceManager.GetObject("connectar-OEM")
            ' Clearing both flags before dibujar_Moviles removes the GPS-driven drawing from the
            ' plan.
            oMoviles.GPSactivo = False
            oMoviles.OrientaReplanteoactivo = False
            oMoviles.dibujar_Moviles()

            'Reiniciar caja de datos al ponerse el color gris
            reduccionInforma.BackColor = Color.Gainsboro
            ' The data boxes go back to grey and every value reads "--" until the next connection
            ' fills them.
            botonTLP1gps1.BackColor = Color.Gainsboro
            tlp3valGPS1.BackColor = Color.Gainsboro
            TableLayout3.BackColor = Color.WhiteSmoke
            botonTLP1gps2.BackColor = Color.Gainsboro
            tlp4valGPS2.BackColor = Color.Gainsboro
            TableLayout4.BackColor = Color.WhiteSmoke
            tlp3_valEthSerie.Text = "--" & "  "
            tlp3_valConexion.Text = "--" & "  "
            tlp3_valSat.Text = "--" & "  "
            tlp3_valEstado.Text = "--" & "  "
            tlp3_valX.Text = "--" & "  "
            tlp3_valY.Text = "--" & "  "
            tlp3_valElev.Text = "--" & "  "

            tlp4_valEthSerie.Text = "--" & "  "
            tlp4_valConexion.Text = "--" & "  "
            tlp4_valSat.Text = "--" & "  "
            tlp4_valEstado.Text = "--" & "  "
            tlp4_valX.Text = "--" & "  "
            tlp4_valY.Text = "--" & "  "
            tlp4_valElev.Text = "--" & "  "

            tlp8_distanciaCelda.Text = "---"
            tlp9_diferencialRumbo.Text = "---"

            ' In simulation nothing was opened, so only the states are reset and Desconectar is
            ' not called.
            If oProyecto.Simulacion_Activada Then
                oEquipo.EstadoConnexion = "Desconectado"
                ' Estado = -1 makes Tooldescargar_Click return at once, which blocks dumps until
                ' the next connection.
                oEquipo.Estado = -1
                ssEstadoGPS1 = Trim(frase10)
                oEquipo2.EstadoConnexion = "Desconectado"
                oEquipo2.Estado = -1
                ssEstadoGPS2 = Trim(frase10)

                Visualizacion_RumboVelocidad_Ganguil(False)
                Visualizacion_DistanciaOrientacion_Celda(False)
                Exit Sub
            End If

            ' Both disconnects share one Try. If oEquipo.Desconectar throws, oEquipo2.Desconectar
            ' is skipped, but the Catch still sets both Estado values to -1.
            Try
                oEquipo.Desconectar()
                oEquipo.Estado = -1
                oEquipo2.Desconectar()
                oEquipo2.Estado = -1
            Catch ex As Exception
                mensaje(frase8 & "  " & ex.Message, "A", frase0, resp)
                oEquipo.Estado = -1
                oEquipo2.Estado = -1
            End Try
            Visualizacion_RumboVelocidad_Ganguil(False)
            Visualizacion_DistanciaOrientacion_Celda(False)
        End If

    End Sub
    ''' <summary>
    ''' Records a dump at the hopper centre. It does this only with a fix whose Estado is above 0,
    ''' only inside the grid rectangle, and only when a cell is found there. Otherwise it returns
    ''' silently.
    ''' </summary>
    Private Sub Tooldescargar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tooldescargar.Click
        'Comprobar carga
        Dim opc As Integer
        If oEquipo.Estado <= 0 Then
            Exit Sub
        End If
        'Guardar carga si estamos dentro bloques . Crear un punto en malla con carga y fecha/hora lectura
        Dim dentrobloques As Boolean = oMalla.RectangleCheck(oGanguil.coordenadaX_centroCantara, oGanguil.coordenadaY_centroCantara)
        If dentrobloques Then ' Estamos en el área de trabajo. Vemos si hay alguna malla 
            'Encontrar celda actual del GPS
            Dim celdavertido As Integer = oMalla.CeldaVertido(oGanguil.coordenadaX_centroCantara, oGanguil.coordenadaY_centroCantara)
            ' A result of 0 or less means no cell contains the hopper centre, so nothing is saved.
            If celdavertido > 0 Then
                'Comprobar si estábamos en modo orientacion y que el numCelda que aparece en el textBox no es la celda Vertido
                If oProyecto.orientandoAcelda And celdavertido <> Val(txtNumCelda.Text) Then
                    opc = MsgBox(frase26, MsgBoxStyle.YesNo, frase0)
                    If opc = vbNo Then Exit Sub
                End If
                ' Si estábamos en modo de orientación, lo anulamos
                If oProyecto.orientandoAcelda Then
                    oProyecto.orientandoAcelda = False
                    Visualizacion_DistanciaOrientacion_Celda(False)
                    ToolRumboCelda.Image = My.Resources.ResourceManager.GetObject("go-OEM")
                    txtNumCelda.Enabled = True
                End If
                ' The hopper corners are taken in the order left rear, left front, right front,
                ' right rear, and the cell vertices v1 to v4. Both quadrilaterals go to
                ' hallar_area_comun to get their shared area.
                Dim X1, Y1, X2, Y2, X3, Y3, X4, Y4, x1can, x2can, x3can, x4can, y1can, y2can, y3can, y4can As Double
                x1can = oGanguil.coordenadaX_iztraseraCantara : y1can = oGanguil.coordenadaY_iztraseraCantara
                x2can = oGanguil.coordenadaX_izfrontalCantara : y2can = oGanguil.coordenadaY_izfrontalCantara
                x3can = oGanguil.coordenadaX_defrontalCantara : y3can = oGanguil.coordenadaY_defrontalCantara
                x4can = oGanguil.coordenadaX_detraseraCantara : y4can = oGanguil.coordenadaY_detraseraCantara
                X1 = oMalla.m_Celdas(celdavertido).x_v1
                Y1 = oMalla.m_Celdas(celdavertido).y_v1
                X2 = oMalla.m_Celdas(celdavertido).x_v2
                Y2 = oMalla.m_Celdas(celdavertido).y_v2
                X3 = oMalla.m_Celdas(celdavertido).x_v3
                Y3 = oMalla.m_Celdas(celdavertido).y_v3
                X4 = oMalla.m_Celdas(celdavertido).x_v4
                Y4 = oMalla.m_Celdas(celdavertido).y_v4
                Dim area_com As Double
                area_com = oMalla.hallar_area_comun(x1can, y1can, x2can, y2can, x3can, y3can, x4can, y4can, X1, Y1, X2, Y2, X3, Y3, X4, Y4)

                ' The stored point holds the cell, date and time, heading, hopper centre, receiver
                ' UTM and latitude/longitude, fix state, satellites, HDOP, load type and the
                ' overlap area. The fourth argument is always 0.
                oMalla.GuardarVertido(celdavertido, Now.Date, TimeOfDay, 0, oEquipo.Heading, _
                                      oGanguil.coordenadaX_centroCantara, oGanguil.coordenadaY_centroCantara, _
                                      oEquipo.UTM_Este, oEquipo.UTM_Norte, _
                                      oEquipo.Latitud_Str, oEquipo.Longitud_Str, _
                                      oEquipo.Estado, oEquipo.Satelites, oEquipo.HDOP, oProyecto.cantara_tipoCarga, _
                                      area_com)

                ' The grid file is written right after each dump, then the view is redrawn with
                ' False in place of the True used by the other redraws in this file.
                oMalla.GuardarMalla(oProyecto.nomASC_cuadricula)
                dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, False, "tot")

            End If
        End If

    End Sub
#End Region

#Region "Menus Configuración"
    ''' <summary>
    ''' Toolconectar is disabled while the modal communications dialog is open and re-enabled once
    ''' it closes.
    ''' </summary>
    Private Sub ToolconfigComunicaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolconfigComunicaciones.Click
        Dim comunicacionesForm As New Form_configComunicaciones
        Toolconectar.Enabled = False
        comunicacionesForm.ShowDialog()
        Toolconectar.Enabled = True

    End Sub

    Private Sub ToolconfigArchivos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolconfigArchivos.Click
        Dim archivosForm As New Form_configArchivos
        Toolconectar.Enabled = False
        archivosForm.ShowDialog()
        Toolconectar.Enabled = True

        'Control del modo Rumbo Celda
        If oProyecto.orientandoAcelda Then
            'Desactivamos el modo
            txtNumCelda.Enabled = False
            oProyecto.orientandoAcelda = False

            ToolRumboCelda.Image = My.Resources.ResourceManager.GetObject("go-OEM")
            ' Borrar linea azul  RAyO LAser
            Visualizacion_DistanciaOrientacion_Celda(False)
        End If
    End Sub

    ''' <summary>
    ''' Same modal pattern as the communications dialog, with no follow-up changes.
    ''' </summary>
    Private Sub ToolconfigGanguil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolconfigGanguil.Click
        Dim configFormGanguil As New Form_configGanguil
        Toolconectar.Enabled = False
        configFormGanguil.ShowDialog()
        Toolconectar.Enabled = True

    End Sub


#End Region

End Class
