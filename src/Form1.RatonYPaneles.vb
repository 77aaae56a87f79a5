' Handles mouse and keyboard input on the plan viewport ventaplan, and the toggles of the side
' panel. MouseDown, MouseMove and MouseUp run a small state machine held in form fields. accionmom
' drives the two-click tasks: the zoom window, the distance measure and the grid origin. accion =
' 1009 marks a middle-button pan, and each step sets a zoom code and calls dibuja_fondo to redraw.
' MouseMove converts the cursor into coordenadax/coordenaday, which MouseDown then reads, so
' clicks act on the last position MouseMove saw. Panel buttons collapse or expand rows of
' TableLayout1, reordenar_ventana swaps the table for a narrow strip and resizes the viewport, and
' menu items and function keys forward to toolbar buttons through PerformClick.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The wheel position is tested against ventaplan's bounds with strict comparisons, so a point
    ''' exactly on an edge is ignored. Forward rotation sets zoom code 5 and backward rotation sets
    ''' 6, each followed by a full redraw. A Delta of 0 does nothing.
    ''' </summary>
    Private Sub Form1_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' http://www.dreamincode.net/forums/topic/346555-detecting-mouse-wheel-scroll/


        If e.Location.X > ventaplan.Left And e.Location.X < ventaplan.Left + ventaplan.Width And e.Location.Y > ventaplan.Top And e.Location.Y < ventaplan.Top + ventaplan.Height Then

            ' Determine whether the wheel was rotated forward (Delta > 0)
            ' or backward (Delta < 0).
            If e.Delta > 0 Then
                zoom = 5
                dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
            End If
            If e.Delta < 0 Then
                zoom = 6
                dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
            End If


        End If
    End Sub
    ''' <summary>
    ''' Only a middle double-click acts: it drops any pan state (accion 0), sets zoom code 0 for the
    ''' redraw and restores the crosshair cursor. Other buttons fall through untouched.
    ''' </summary>
    Private Sub ventaplan_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ventaplan.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            accion = 0
            zoom = 0
            dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
            ventaplan.Cursor = Cursors.Cross
        End If

    End Sub

    ''' <summary>
    ''' Reads the form's MouseButtons property rather than e.Button, and takes the click point from
    ''' coordenadax/coordenaday as last set by ventaplan_MouseMove, not from e. Left clicks advance
    ''' the accionmom state machine, and each state ends in Exit Sub so one click moves exactly one
    ''' step; right cancels and middle starts a pan.
    ''' </summary>
    Private Sub ventaplan_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ventaplan.MouseDown
        'rutina valida para el diseño **************************************
        Dim cXx1 As Double
        Dim cYy1 As Double
        Dim capaCaptura As String = ""
        Dim pp1Cx As Double
        Dim pp1Cy As Double

        If MouseButtons = Windows.Forms.MouseButtons.Left Then
            ' State 1010 stores the first corner and moves to 2010, so the next left click closes
            ' the window.
            If accionmom = 1010 Then

                ' primera esquina de la ventana de zoom
                cxx2mom = coordenadax
                cyy2mom = coordenaday
                accionmom = 2010
                Exit Sub
            End If
            If accionmom = 2010 Then
                cXx1 = coordenadax
                cYy1 = coordenaday
                ' The two corners are sorted into min/max pairs so the window works whichever way
                ' it was drawn: corners (50,10) then (20,30) give cxxmin 20, cxxmax 50, cyymin 10,
                ' cyymax 30.
                If cxx2mom < cXx1 Then
                    cxxmin = cxx2mom
                    cxxmax = cXx1
                Else
                    cxxmin = cXx1
                    cxxmax = cxx2mom
                End If
                If cyy2mom < cYy1 Then
                    cyymin = cyy2mom
                    cyymax = cYy1
                Else
                    cyymin = cYy1
                    cyymax = cyy2mom
                End If

                ' Clearing accionmom means further left clicks start nothing until a tool arms a
                ' state again; zoom code 3 is set together with the fresh min/max window before
                ' redrawing.
                accionmom = 0
                zoom = 3
                ventaplan.Cursor = Cursors.Default
                dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
                Exit Sub
            End If
            ' State 1012 records the first measured point. When oMoviles.capturar is True the
            ' point is snapped through rut_buscarextremo_puntos_trazofondo, and the snapped pair
            ' replaces the click only if neither coordinate came back as 99999.
            If accionmom = 1012 Then
                ' primer punto de la medida
                cxx2mom = coordenadax
                cyy2mom = coordenaday

                accionmom = 2012
                If oMoviles.capturar = True Then
                    rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, pp1Cx, pp1Cy, capaCaptura, IndexPuntcapturado, puntocapturado)
                    If pp1Cx <> 99999 And pp1Cy <> 99999 Then
                        cxx2mom = pp1Cx
                        cyy2mom = pp1Cy
                    End If
                End If
                ToolProceso1.Text = frase22
                Exit Sub
            End If
            ' The second measure click hides dinamicDist and stores this point in the same
            ' cxx2mom/cyy2mom pair with the same snapping rule. It then returns to state 1012 so
            ' the next click begins a new measurement.
            If accionmom = 2012 Then
                dinamicDist.Visible = False
                cxx2mom = coordenadax
                cyy2mom = coordenaday
                accionmom = 2012
                If oMoviles.capturar = True Then
                    rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, pp1Cx, pp1Cy, capaCaptura, IndexPuntcapturado, puntocapturado)
                    If pp1Cx <> 99999 And pp1Cy <> 99999 Then
                        cxx2mom = pp1Cx
                        cyy2mom = pp1Cy
                    End If
                End If
                ToolProceso1.Text = frase18
                ventaplan.Refresh()
                accionmom = 1012
                Exit Sub
            End If
            ' State 1016 takes the grid's centre point, snapped the same way as the measure
            ' points, and moves to 2016.
            If accionmom = 1016 Then
                ' crear malla punto central de la malla
                cxx2mom = coordenadax
                cyy2mom = coordenaday
                accionmom = 2016
                If oMoviles.capturar = True Then
                    rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, pp1Cx, pp1Cy, capaCaptura, IndexPuntcapturado, puntocapturado)
                    If pp1Cx <> 99999 And pp1Cy <> 99999 Then
                        cxx2mom = pp1Cx
                        cyy2mom = pp1Cy
                    End If
                End If
                ToolProceso1.Text = frase23
                Exit Sub
            End If
            ' Confirming click for the grid. Val takes the leading number of ToolInfo3.Text as the
            ' origin azimuth, so "45.5 x" gives 45.5 and text with no leading number gives 0.
            If accionmom = 2016 Then
                rutpunto(ToolInfo3.Text)
                oMalla.mdg_Xorigen = cxx2mom
                oMalla.mdg_Yorigen = cyy2mom
                oMalla.mdg_AzOrigen = Val(ToolInfo3.Text)
                rut_deshabilitar_acciones(oMoviles)

                Dim oConfigCuadricula As New Form_configCuadricula
                ' Any result other than OK rolls the grid back: the file name is cleared, the grid
                ' is marked unloaded and inactive, and Toolconectar is re-enabled, as it is on
                ' every exit from this state.
                If oConfigCuadricula.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    oConfigCuadricula.Dispose()
                    Malla_activaDefinicionGrafica = False
                    oProyecto.nomASC_cuadricula = ""
                    cuadriculacargado = False
                    oMalla.m_Activa = False
                    Toolconectar.Enabled = True
                    Exit Sub
                End If
                oConfigCuadricula.Dispose()

                ' Creamos y leemos el objeto Malla del fichero
                oMalla = New cMalla
                If oMalla.LeerMalla(oProyecto.nomASC_cuadricula) Then
                    oMalla.m_Activa = True
                    ' After a successful read, the extents are requested through
                    ' hallar_minmaxCuadricula and the grid check box is enabled. The file is then
                    ' remembered as the last grid before the project settings are saved.
                    hallar_minmaxCuadricula(xmincuadricula, ymincuadricula, xmaxcuadricula, ymaxcuadricula)
                    cuadriculacargado = True
                    tlp5checkCuadricula.Enabled = True
                    oProyecto.ultimoFich_cuadricula = oProyecto.nomASC_cuadricula
                Else
                    oMalla.m_Activa = False
                    cuadriculacargado = False
                    oProyecto.nomASC_cuadricula = ""
                    Toolconectar.Enabled = True
                    Exit Sub
                End If

                'GUARDAR EN EL FICHERO INI LOS CONCEPTOS NUEVOS OBTENIDOS de la cuadricula
                oProyecto.GuardarConfiguracion(oProyecto.archivoini)

                dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
                Toolconectar.Enabled = True
                Exit Sub
            End If


        End If

        ' The right button cancels the current tool through rut_deshabilitar_acciones; if a
        ' measurement was in progress, the measure button's normal icon is restored first.
        If MouseButtons = Windows.Forms.MouseButtons.Right Then

            If accionmom = 1012 Or accionmom = 2012 Then
                ToolMedir.Image = My.Resources.ResourceManager.GetObject("mesurar-OEM")
            End If

            rut_deshabilitar_acciones(oMoviles)

        End If

        ' A middle press arms the pan: accion becomes 1009 and the anchor is set to the current
        ' plan coordinate, which MouseMove and MouseUp subtract from to get the offset.
        If MouseButtons = Windows.Forms.MouseButtons.Middle Then
            accion = 1009
            anclaPanX = coordenadax
            anclaPanY = coordenaday
            ventaplan.Cursor = Cursors.Hand

        End If

    End Sub
    ''' <summary>
    ''' Runs on every move. It takes focus for ventaplan, then either drives a pan (accion 1009) or
    ''' updates the coordinate readout, and always ends with rutinas_movimiento_mouse.
    ''' </summary>
    Private Sub ventaplan_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ventaplan.MouseMove
        Dim pXlt As String
        Dim pYlt As String

        ventaplan.Select()

        ' Dividing with / yields a Double that VB rounds half to even when stored in an Integer,
        ' so a width of 801 gives 400 and a width of 803 gives 402.
        Dim centroXvp As Integer = (ventaplan.Width / 2)
        Dim centroYvp As Integer = (ventaplan.Height / 2)

        If accion = 1009 Then

            If MouseButtons = Windows.Forms.MouseButtons.Middle Then
                ' The viewport is disabled while DoEvents pumps messages below, so input queued
                ' during the redraw is not delivered to ventaplan's handlers in the middle of the
                ' pan.
                ventaplan.Enabled = False

                ' Control.MousePosition is in screen coordinates, unlike e.X/e.Y, which are
                ' relative to ventaplan.
                coorXant = Control.MousePosition.X
                coorYant = Control.MousePosition.Y

                ' The cursor is converted to plan units using the viewport centre and the current
                ' rotation angle, overwriting coordenadax/coordenaday, which the offset below is
                ' computed from.
                conversion_pixel_coordenada(e.X, e.Y, centroXvp, centroYvp, angulogiroRad, coordenadax, coordenaday)
                System.Windows.Forms.Application.DoEvents()
                Do
                    ' The pan offset is the anchor from the middle-button press minus the point
                    ' now under the cursor, in plan units. An anchor of 100.0 with the cursor at
                    ' 97.5 gives desplazX = 2.5.
                    desplazX = anclaPanX - coordenadax
                    desplazY = anclaPanY - coordenaday
                    zoom = 4 'PASAMOS UNA ENTRADA DE PAN
                    dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")


                    ' While the middle button is still held, the loop exits after one redraw. If
                    ' the button is up and dibujocompletado is False, the flag is set, the pan
                    ' state ends and the loop goes round for another redraw.
                    If MouseButtons <> Windows.Forms.MouseButtons.Middle And dibujocompletado = False Then
                        dibujocompletado = True
                        accion = 0
                    Else
                        Exit Do
                    End If

                Loop

                ventaplan.Enabled = True
                ventaplan.Refresh()

            Else
                ' Reached when accion is still 1009 but the middle button is up. This branch does
                ' not convert e, so the offset comes from coordenadax/coordenaday as left by the
                ' previous event; the anchor then moves to that point and the pan is closed.
                desplazX = anclaPanX - coordenadax
                desplazY = anclaPanY - coordenaday
                anclaPanX = coordenadax
                anclaPanY = coordenaday
                ventaplan.Cursor = Cursors.Cross
                accion = 0
                ' And binds tighter than Or, so this redraws when both offsets are non-zero, or
                ' while dibujocompletado is False. A purely horizontal drag (desplazY = 0) is not
                ' redrawn here once drawing has completed.
                If desplazX <> 0 And desplazY <> 0 Or dibujocompletado = False Then
                    accion = 0
                    zoom = 4 'PASAMOS UNA ENTRADA DE PAN
                    dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
                    ventaplan.Refresh()
                End If

            End If

        End If

        ' This block also runs right after the pan branch above sets accion to 0, so the readout
        ' updates in the same event that ends a pan.
        If accion <> 1009 Then
            ' **************************

            conversion_pixel_coordenada(e.X, e.Y, centroXvp, centroYvp, angulogiroRad, coordenadax, coordenaday)

            ' When increx, escala and xmin are all zero, the X readout is forced to 0; Y is forced
            ' to 0 likewise when increy, escala and ymin are all zero.
            If increx = 0 And escala = 0 And xmin = 0 Then coordenadax = 0
            If increy = 0 And escala = 0 And ymin = 0 Then coordenaday = 0

            ' Format rounds to three decimals, so 12.3456 shows as 12.346 in the status text.
            pXlt = Format(coordenadax, "0.000")
            rutpunto(pXlt)
            pYlt = Format(coordenaday, "0.000")
            rutpunto(pYlt)
            ToolCoordenadas.Text = pXlt & "  ,  " & pYlt & " (m)"
            ventaplan.Refresh()

            ' Both the viewport and the whole form are repainted on every mouse move outside a
            ' pan.
            Me.Refresh()

        End If

        'moviles

        rutinas_movimiento_mouse(oMoviles)

    End Sub
    ''' <summary>
    ''' Completes a pan on release. It converts the release point, takes the offset from the anchor,
    ''' moves the anchor there and redraws under the same condition as the matching branch in
    ''' MouseMove; with no pan active it does nothing.
    ''' </summary>
    Private Sub ventaplan_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ventaplan.MouseUp

        Dim centroXvp As Integer = (ventaplan.Width / 2)
        Dim centroYvp As Integer = (ventaplan.Height / 2)

        If accion = 1009 Then
            conversion_pixel_coordenada(e.X, e.Y, centroXvp, centroYvp, angulogiroRad, coordenadax, coordenaday)

            desplazX = anclaPanX - coordenadax
            desplazY = anclaPanY - coordenaday
            anclaPanX = coordenadax
            anclaPanY = coordenaday
            ventaplan.Cursor = Cursors.Cross
            accion = 0
            If desplazX <> 0 And desplazY <> 0 Or dibujocompletado = False Then
                accion = 0
                zoom = 4 'PASAMOS UNA ENTRADA DE PAN
                dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
            End If
        End If

    End Sub

    ''' <summary>
    ''' The raw data panel's visibility simply follows the check box state.
    ''' </summary>
    Private Sub CheckBox_RawData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox_RawData.Checked = True Then
            Panel_RawData.Visible = True
        Else
            Panel_RawData.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Works like botonTLP1info_Click: it toggles the side table, redraws with zoom code 7, then
    ''' sets zoom to -1 so no later redraw picks up 7.
    ''' </summary>
    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs)
        reordenar_ventana()
        zoom = 7 'PASAMOS UNA ENTRADA DE PAN
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
        zoom = -1

    End Sub

    Private Sub reduccionInforma_Click(sender As Object, e As System.EventArgs) Handles reduccionInforma.Click
        reordenar_ventana()

    End Sub
    ''' <summary>
    ''' Toggles between the full side table (168 px wide) and the collapsed strip, both placed 68 px
    ''' down, and flips tablelayout1activado; the viewport then fills the rest of the form.
    ''' </summary>
    Private Sub reordenar_ventana()
        Dim tablalador_ini_top As Integer = 68
        Dim iniciosVP As Integer = 68

        If oProyecto.tablelayout1activado = False Then ' NO está abierta la tabla
            TableLayout1.Width = 168
            TableLayout1.Left = 1
            TableLayout1.Top = tablalador_ini_top
            TableLayout1.Visible = True
            reduccionInforma.Visible = False
            oProyecto.tablelayout1activado = True
        Else ' está abierta la tabla
            ' The strip takes the table's height before the table is hidden, so both cover the
            ' same vertical span.
            reduccionInforma.Height = TableLayout1.Height
            reduccionInforma.Left = 1
            reduccionInforma.Top = tablalador_ini_top
            TableLayout1.Visible = False
            reduccionInforma.Visible = True
            oProyecto.tablelayout1activado = False
        End If

        If oProyecto.tablelayout1activado = True Then
            ventaplan.Left = 170
        Else
            ventaplan.Left = 23
        End If
        ventaplan.Top = iniciosVP
        ' The viewport size follows the form. A 1200 x 800 form with the table open gives Left
        ' 170, Width 1012 and Height 663; with the table collapsed it gives Left 23 and Width
        ' 1159.
        ventaplan.Width = Me.Width - 18 - ventaplan.Left
        ventaplan.Height = Me.Height - iniciosVP - 69


    End Sub

    Private Sub botonTLP1info_Click(sender As Object, e As System.EventArgs) Handles botonTLP1info.Click

        reordenar_ventana()
        zoom = 7 'PASAMOS UNA ENTRADA DE PAN
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")
        zoom = -1


    End Sub

    ''' <summary>
    ''' Each TLP1 button toggles one section of TableLayout1 by giving its row an absolute height: 0
    ''' hides it and a fixed pixel height shows it. The button image switches between index 3
    ''' (hidden) and 4 (shown), and the des* flag records which state is active.
    ''' </summary>
    Private Sub botonTLP1gps1_Click(sender As Object, e As System.EventArgs) Handles botonTLP1gps1.Click

        If desGPS1 = True Then
            desGPS1 = False
            botonTLP1gps1.ImageIndex = 3
            ' SizeType is set to Absolute so Height is read as pixels; under AutoSize the Height
            ' value would be ignored and the row would not collapse.
            TableLayout1.RowStyles(2).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(2).Height = 0
        Else
            desGPS1 = True
            botonTLP1gps1.ImageIndex = 4
            TableLayout1.RowStyles(2).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(2).Height = 154
        End If

    End Sub
    ''' <summary>
    ''' Same toggle as the first GPS button, for row 4, which expands to 154 px.
    ''' </summary>
    Private Sub botonTLP1gps2_Click(sender As Object, e As System.EventArgs) Handles botonTLP1gps2.Click

        If desGPS2 = True Then
            desGPS2 = False
            botonTLP1gps2.ImageIndex = 3
            TableLayout1.RowStyles(4).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(4).Height = 0
        Else
            desGPS2 = True
            botonTLP1gps2.ImageIndex = 4
            TableLayout1.RowStyles(4).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(4).Height = 154
        End If


    End Sub
    ''' <summary>
    ''' Same toggle for row 6, which expands to 110 px rather than 154.
    ''' </summary>
    Private Sub botonTLP1capas_Click(sender As Object, e As System.EventArgs) Handles botonTLP1capas.Click

        If desCapas = True Then
            desCapas = False
            botonTLP1capas.ImageIndex = 3
            TableLayout1.RowStyles(6).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(6).Height = 0
        Else
            desCapas = True
            botonTLP1capas.ImageIndex = 4
            TableLayout1.RowStyles(6).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(6).Height = 110
        End If

    End Sub
    ''' <summary>
    ''' Same toggle for row 8, which expands to 47 px; the rows toggled below use the same height.
    ''' </summary>
    Private Sub botonTLP1rumbo_Click(sender As Object, e As System.EventArgs) Handles botonTLP1rumbo.Click

        If desRumbo = True Then
            desRumbo = False
            botonTLP1rumbo.ImageIndex = 3
            TableLayout1.RowStyles(8).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(8).Height = 0
        Else
            desRumbo = True
            botonTLP1rumbo.ImageIndex = 4
            TableLayout1.RowStyles(8).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(8).Height = 47
        End If


    End Sub
    Private Sub botonTLP1velocidad_Click(sender As Object, e As System.EventArgs) Handles botonTLP1velocidad.Click

        If desVelocidad = True Then
            desVelocidad = False
            botonTLP1velocidad.ImageIndex = 3
            TableLayout1.RowStyles(10).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(10).Height = 0
        Else
            desVelocidad = True
            botonTLP1velocidad.ImageIndex = 4
            TableLayout1.RowStyles(10).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(10).Height = 47
        End If


    End Sub

    Private Sub botonTLP1distancia_Click(sender As Object, e As System.EventArgs) Handles botonTLP1distancia.Click

        If desDistanciaCelda = True Then
            desDistanciaCelda = False
            botonTLP1distancia.ImageIndex = 3
            TableLayout1.RowStyles(12).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(12).Height = 0
        Else
            desDistanciaCelda = True
            botonTLP1distancia.ImageIndex = 4
            TableLayout1.RowStyles(12).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(12).Height = 47
        End If

    End Sub
    Private Sub botonTLP1difrumbo_Click(sender As Object, e As System.EventArgs) Handles botonTLP1difrumbo.Click

        If desDiferencialRumbo = True Then
            desDiferencialRumbo = False
            botonTLP1difrumbo.ImageIndex = 3
            TableLayout1.RowStyles(14).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(14).Height = 0
        Else
            desDiferencialRumbo = True
            botonTLP1difrumbo.ImageIndex = 4
            TableLayout1.RowStyles(14).SizeType = SizeType.Absolute
            TableLayout1.RowStyles(14).Height = 47
        End If

    End Sub
    ''' <summary>
    ''' Display flags are stored as the strings "true" or "False" rather than Booleans; this toggle
    ''' redraws at once so the grid appears or disappears immediately.
    ''' </summary>
    Private Sub tlp5checkGrid_CheckedChanged(sender As Object, e As System.EventArgs) Handles tlp5checkGrid.CheckedChanged
        If tlp5checkGrid.Checked Then
            oProyecto.grid_mostrar = "true"
        Else
            oProyecto.grid_mostrar = "False"
        End If
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")


    End Sub
    ''' <summary>
    ''' Unlike its neighbours, this handler stores the GPS flag without redrawing, so the change
    ''' shows at the next redraw started elsewhere.
    ''' </summary>
    Private Sub tlp5checkGPS_CheckedChanged(sender As Object, e As System.EventArgs) Handles tlp5checkGPS.CheckedChanged
        If tlp5checkGPS.Checked Then
            oProyecto.GPS_mostrar = "true"
        Else
            oProyecto.GPS_mostrar = "False"

        End If
    End Sub
    ''' <summary>
    ''' The check box is only enabled after a grid is read successfully in ventaplan_MouseDown;
    ''' toggling it stores the flag and redraws.
    ''' </summary>
    Private Sub tlp5checkCuadricula_CheckedChanged(sender As Object, e As System.EventArgs) Handles tlp5checkCuadricula.CheckedChanged
        If tlp5checkCuadricula.Checked Then
            oProyecto.malla_mostrar = "true"
        Else
            oProyecto.malla_mostrar = "False"
        End If
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")


    End Sub
    ''' <summary>
    ''' The background layer flags, this one and the next, follow the same store-then-redraw
    ''' pattern.
    ''' </summary>
    Private Sub tlp5checkFondo1_CheckedChanged(sender As Object, e As System.EventArgs) Handles tlp5checkFondo1.CheckedChanged
        If tlp5checkFondo1.Checked Then
            oProyecto.fondo1_mostrar = "true"
        Else
            oProyecto.fondo1_mostrar = "False"
        End If
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")


    End Sub
    Private Sub tlp5checkFondo2_CheckedChanged(sender As Object, e As System.EventArgs) Handles tlp5checkFondo2.CheckedChanged
        If tlp5checkFondo2.Checked Then
            oProyecto.fondo2_mostrar = "true"
        Else
            oProyecto.fondo2_mostrar = "False"
        End If
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")

    End Sub

    ''' <summary>
    ''' Function keys forward to toolbar buttons so keyboard and toolbar share one code path: F1 to
    ''' Toolconectar, F4 to Tooldescargar (only while it is enabled), F5 to Toolzoommenos, F6 to
    ''' Toolzoommas, F7 to Toolzoomtot and F8 to ToolcentradoGPS. Each If is tested independently.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then
            Toolconectar.PerformClick()

        End If

        If e.KeyCode = Keys.F4 And Tooldescargar.Enabled = True Then
            Tooldescargar.PerformClick()

        End If

        If e.KeyCode = Keys.F5 Then
            Toolzoommenos.PerformClick()

        End If

        If e.KeyCode = Keys.F6 Then
            Toolzoommas.PerformClick()

        End If

        If e.KeyCode = Keys.F7 Then
            Toolzoomtot.PerformClick()

        End If

        If e.KeyCode = Keys.F8 Then
            ToolcentradoGPS.PerformClick()

        End If

    End Sub

    ''' <summary>
    ''' Menu items forward to the matching toolbar buttons with PerformClick, so the behaviour lives
    ''' only in the toolbar handlers.
    ''' </summary>
    Private Sub ToolStripComunicacion_Click(sender As Object, e As EventArgs) Handles ToolStripComunicacion.Click
        ToolconfigComunicaciones.PerformClick()
    End Sub

    Private Sub ToolStripFicheros_Click(sender As Object, e As EventArgs) Handles ToolStripFicheros.Click
        ToolconfigArchivos.PerformClick()
    End Sub

    Private Sub ToolStripVisualizacion_Click(sender As Object, e As EventArgs) Handles ToolStripVisualizacion.Click
        ToolconfigGraficos.PerformClick()
    End Sub

    Private Sub ToolStripGanguil_Click(sender As Object, e As EventArgs) Handles ToolStripGanguil.Click
        ToolconfigGanguil.PerformClick()
    End Sub

    Private Sub ToolStripCuadricula_Click(sender As Object, e As EventArgs) Handles ToolStripCuadricula.Click
        ToolconfigCuadricula.PerformClick()

    End Sub

    Private Sub ToolStripGeodesia_Click(sender As Object, e As EventArgs) Handles ToolStripGeodesia.Click
        ToolconfigGeodesia.PerformClick()
    End Sub

    Private Sub ToolStripCentrarGPS_Click(sender As Object, e As EventArgs) Handles ToolStripCentrarGPS.Click
        ToolcentradoGPS.PerformClick()
    End Sub

    Private Sub ToolStripZoomMenos_Click(sender As Object, e As EventArgs) Handles ToolStripZoomMenos.Click
        Toolzoommenos.PerformClick()
    End Sub

    Private Sub ToolStripZoomMas_Click(sender As Object, e As EventArgs) Handles ToolStripZoomMas.Click
        Toolzoommas.PerformClick()
    End Sub

    Private Sub ToolStripZoomTotal_Click(sender As Object, e As EventArgs) Handles ToolStripZoomTotal.Click
        Toolzoomtot.PerformClick()
    End Sub

    Private Sub ToolStripZoomVentana_Click(sender As Object, e As EventArgs) Handles ToolStripZoomVentana.Click
        Toolzoomventana.PerformClick()
    End Sub

    Private Sub ToolStripConectarDesconectar_Click(sender As Object, e As EventArgs) Handles ToolStripConectarDesconectar.Click
        Toolconectar.PerformClick()

    End Sub

    Private Sub ToolStripGuadarPosicion_Click(sender As Object, e As EventArgs) Handles ToolStripGuadarPosicion.Click
        Tooldescargar.PerformClick()
    End Sub

    ''' <summary>
    ''' Calls the log writer directly, as ToolGrabacion_Click does.
    ''' </summary>
    Private Sub ToolStripGuardarFicheroLOG_Click(sender As Object, e As EventArgs) Handles ToolStripGuardarFicheroLOG.Click
        oLog.Grabar_Log()
    End Sub

    Private Sub ToolStripMedirDistancia_Click(sender As Object, e As EventArgs) Handles ToolStripMedirDistancia.Click
        ToolMedir.PerformClick()
    End Sub

    Private Sub ToolStripCapturarPunto_Click(sender As Object, e As EventArgs) Handles ToolStripCapturarPunto.Click
        ToolCaptura.PerformClick()
    End Sub

    Private Sub ToolStripInforme_Click(sender As Object, e As EventArgs) Handles ToolStripInforme.Click
        ' The report reads the loaded grid's cells; with no grid there is none to read.
        If cuadriculacargado = False Then Exit Sub
        ' The report form is shown modally and disposed as soon as it closes.
        Dim Frm_informe As New Form_Informe

        Frm_informe.ShowDialog()
        Frm_informe.Dispose()

    End Sub


    ''' <summary>
    ''' The target cell must lie in 1..m_Columnas*m_Filas, so a 10 x 20 grid allows 1 to 200.
    ''' Fix(Val(...)) reads the leading number and drops the fraction: "37.9" gives 37, and empty or
    ''' non-numeric text gives 0, which is rejected.
    ''' </summary>
    Private Sub ToolRumboCelda_Click(sender As Object, e As EventArgs) Handles ToolRumboCelda.Click

        Dim numCeldasTotal As Integer = oMalla.m_Columnas * oMalla.m_Filas
        Dim numerocelda As Integer
        Dim respuesta As Integer
        numerocelda = Fix(Val(txtNumCelda.Text))
        ' m_numCeldaDestino takes the typed number before the range check, so a rejected value is
        ' still stored.
        oMalla.m_numCeldaDestino = Fix(Val(txtNumCelda.Text))

        Dim textoCelda As String


        If numerocelda < 1 Or numerocelda > numCeldasTotal Then
            textoCelda = frase25 & " " & Str(numCeldasTotal)
            Call mensaje(textoCelda, "A", frase0, respuesta)

        Else ' la celda destino está correcta

            ' A valid number toggles orientation to the cell. While it is active the text box is
            ' disabled so the target cannot change, and the icon and the distance/orientation
            ' display switch together; pressing again restores all three.
            If oProyecto.orientandoAcelda = False Then

                txtNumCelda.Enabled = False
                oProyecto.orientandoAcelda = True
                ToolRumboCelda.Image = My.Resources.ResourceManager.GetObject("go-2")
                Visualizacion_DistanciaOrientacion_Celda(True)

            Else
                txtNumCelda.Enabled = True
                oProyecto.orientandoAcelda = False
                ToolRumboCelda.Image = My.Resources.ResourceManager.GetObject("go-OEM")
                Visualizacion_DistanciaOrientacion_Celda(False)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Arms state 1016, so the next two left clicks handled by ventaplan_MouseDown pick the grid
    ''' centre and then confirm it; the four info fields are shown empty for that process.
    ''' </summary>
    Private Sub ToolDefinirOrigenMalla_Click(sender As Object, e As EventArgs)
        ' Creamos una CUADRICULA nueva

        rut_deshabilitar_acciones(oMoviles)
        Panel1.Focus()

        ' codigo para definir el origen del sistema coordenadas de la cuadricula
        accionmom = 1016

        ventaplan.Cursor = Cursors.Cross

        ToolProceso1.Text = frase24
        ToolText1.Visible = True
        ToolInfo1.Visible = True
        ToolInfo1.Text = ""
        ToolText2.Visible = True
        ToolInfo2.Visible = True
        ToolInfo2.Text = ""
        ToolText3.Visible = True
        ToolInfo3.Visible = True
        ToolInfo3.Text = ""
        ToolText4.Visible = True
        ToolInfo4.Visible = True
        ToolInfo4.Text = ""


    End Sub


    Private Sub ToolGrabacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolGrabacion.Click
        oLog.Grabar_Log()
    End Sub

    ''' <summary>
    ''' Each click turns the view a further 90 degrees. incrementgiro counts 0, 90, 180, 270 and
    ''' back to 0, while angulogiroRad drops by pi/2 and is raised by 2 pi only when it falls below
    ''' -2 pi.
    ''' </summary>
    Private Sub ToolIncrementGiro_Click(sender As Object, e As EventArgs) Handles ToolIncrementGiro.Click
        incrementgiro = incrementgiro + 90
        If incrementgiro >= 360 Then incrementgiro = incrementgiro - 360
        ToolIncrementGiro.Text = incrementgiro

        angulogiroRad = angulogiroRad - (Math.PI / 2)
        If angulogiroRad < -(Math.PI * 2) Then angulogiroRad = angulogiroRad + (Math.PI * 2)
        ' The displayed angle is the negated radians in degrees. One click from 0 gives -pi/2,
        ' shown as 90. A fifth click takes -2.5 pi back to -0.5 pi, again shown as 90.
        Dim angulogiroGrad As Single = -(angulogiroRad * 180) / Math.PI
        If angulogiroGrad >= 360 Then angulogiroGrad = angulogiroGrad - 360
        Angrota.Text = angulogiroGrad
        dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")

    End Sub

End Class
