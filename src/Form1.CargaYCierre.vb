' Form1 startup, shutdown and raw NMEA logging. Load creates the shared project, equipment, log,
' mobiles, ganguil and grid objects, reads the ini configuration, sets the layout and toolbar from
' it, and draws the background. It then runs the key check, whose result in Bo_ok decides whether
' the title gets a demo suffix and whether FormClosing saves the configuration. Both equipment
' objects raise their raw sentences into one handler, which appends a time-stamped entry to oLog.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both equipment objects feed the same handler, so a log entry does not record which one sent
    ''' the sentence.
    ''' </summary>
    Private WithEvents oEquipo As cEquipo
    Private WithEvents oEquipo2 As cEquipo

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim iResposta As Integer

        If Timer1.Enabled Then
            iResposta = MsgBox(frase28, MsgBoxStyle.YesNo, frase0)
            ' Any other answer than Yes cancels the close, so the form stays open while Timer1 is
            ' still running.
            If iResposta = MsgBoxResult.Yes Then
                ' Answering Yes runs the connect button's click handler, and the close then goes
                ' ahead.
                Call Toolconectar.PerformClick()
            Else
                e.Cancel = True
                Exit Sub
            End If

        End If

        ' The configuration is written back only when Load's key check left Bo_ok as "Bo". In any
        ' other state, changes made during the session are not saved.
        If Bo_ok = "Bo" Then
            Call oProyecto.GuardarConfiguracion(oProyecto.archivoini)
        End If
        Me.Hide()

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim nombreFondo1 As String = ""
        Dim nombreFondo2 As String = ""
        Dim nombreCuadricula As String = ""

        ' These objects must exist before LeerConfiguracion and the drawing calls below use them.
        oProyecto = New cProyecto
        oEquipo = New cEquipo
        oEquipo2 = New cEquipo
        oLog = New cLog
        oMoviles = New cMoviles
        oGanguil = New cGanguil
        oMalla = New cMalla

        Call oProyecto.LeerConfiguracion(oProyecto.archivoini)

        Call Visualizacion_RumboVelocidad_Ganguil(False)
        Call Visualizacion_DistanciaOrientacion_Celda(False)

        ventaplan.Left = 172
        ' The plan panel spans from x=172 to 18 px short of the form's right edge. For example, a
        ' form width of 1024 gives a width of 834, and a form height of 768 gives a height of 631
        ' (768 - 137).
        ventaplan.Width = Me.Width - 18 - ventaplan.Left
        ventaplan.Height = Me.Height - 68 - 69
        ' color_fondo holds a packed ARGB integer.
        ventaplan.BackColor = Color.FromArgb(oProyecto.color_fondo)
        ' Mono sizes a ToolStripTextBox to its text; the cell box keeps the designer's width.
        txtNumCelda.TextBox.MinimumSize = New Size(60, 0)
        Application.DoEvents()

        Application.DoEvents()
        oProyecto.PGMversion = My.Application.Info.Version.Major & "." & _
                                My.Application.Info.Version.Minor & "." & _
                                My.Application.Info.Version.Build & "." & _
                                My.Application.Info.Version.MinorRevision
        Me.Text = "Norleto Neptune Boat v" & oProyecto.PGMversion
        Application.DoEvents()

        Call cargar_listaIdiomas()
        Call rut_cargarIdioma()

        ' The culture's decimal separator is kept as one character for later number formatting.
        sep_decimal = CChar(Application.CurrentCulture.NumberFormat.NumberDecimalSeparator())

        Call cargar_tabla()
        Call cargar_tabla_elipsoides()

        ' These display flags are stored as strings. Only an exact lowercase "true" checks the
        ' box, so "True" or an empty value leaves it unchecked.
        If oProyecto.grid_mostrar = "true" Then
            tlp5checkGrid.Checked = True
        Else
            tlp5checkGrid.Checked = False
        End If

        If oProyecto.GPS_mostrar = "true" Then
            tlp5checkGPS.Checked = True
        Else
            tlp5checkGPS.Checked = False
        End If

        If oProyecto.malla_mostrar = "true" Then
            tlp5checkCuadricula.Checked = True
        Else
            tlp5checkCuadricula.Checked = False
        End If

        If oProyecto.fondo1_mostrar = "true" Then
            tlp5checkFondo1.Checked = True
        Else
            tlp5checkFondo1.Checked = False
        End If

        If oProyecto.fondo2_mostrar = "true" Then
            tlp5checkFondo2.Checked = True
        Else
            tlp5checkFondo2.Checked = False
        End If

        ToolText1.Visible = False
        ToolInfo1.Visible = False
        ToolInfo1.Text = ""
        ToolText2.Visible = False
        ToolInfo2.Visible = False
        ToolInfo2.Text = ""
        ToolText3.Visible = False
        ToolInfo3.Visible = False
        ToolInfo3.Text = ""
        ToolText4.Visible = False
        ToolInfo4.Visible = False
        ToolInfo4.Text = ""

        dinamicDist.Text = ""

        dinamicDist.Visible = False

        Application.DoEvents()

        ToolRumboCelda.Enabled = False
        txtNumCelda.Enabled = False

        ToolStripLabel_GPS1.Visible = False
        ToolStripLabel_GPS2.Visible = False
        Application.DoEvents()

        oProyecto.CargarConfiguracion()

        ' halla_nombre gets each stored file path together with the local whose value becomes the
        ' checkbox tooltip.
        Call halla_nombre(oProyecto.nomASC_cuadricula, nombreCuadricula)
        Call ToolTip1.SetToolTip(tlp5checkCuadricula, nombreCuadricula)
        Call halla_nombre(oProyecto.nomDXF_1, nombreFondo1)
        Call ToolTip1.SetToolTip(tlp5checkFondo1, nombreFondo1)
        Call halla_nombre(oProyecto.nomDXF_2, nombreFondo2)
        Call ToolTip1.SetToolTip(tlp5checkFondo2, nombreFondo2)

        DibujaFondoActivado = True

        formulariocargado = True

        If (oProyecto.orientacion_opcion = 0) Then
            ' The fixed orientation is in degrees and is stored as negated radians. For example,
            ' 90 becomes about -1.5708.
            angulogiroRad = -(oProyecto.orientacion_valorfijo * Math.PI / 180)

            'Cargar el giro en el ToolStrip1
            Angrota.Text = oProyecto.orientacion_valorfijo

            ' Se inicializaban los giros solo hay que poder incrementar o decrementar tipo (WMS)

            ToolIncrementGiro.Enabled = True
        End If


        ' VB's And evaluates both comparisons, and grid-based orientation applies only to option 1
        ' with mode 0.
        If (oProyecto.orientacion_opcion = 1) And (oProyecto.orientacion_modalidad = 0) Then
            rut_OrientacionSegunMalla()
        End If

        Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGanguil, True, "tot")

        ' comprovar_clau leaves its result in Bo_ok, and every branch below reads it.
        Call comprovar_clau(Bo_ok)

        ' A "NoBo" result opens the licence information item, then checks again. If the result is
        ' still "NoBo" or "NoClau", a message is shown and the title gets the demo suffix. A first
        ' result of "NoClau" only changes the title.
        If Bo_ok = "NoBo" Then
            InformaciónLicenciasToolStripMenuItem.PerformClick()

            Call comprovar_clau(Bo_ok)

            If Bo_ok = "NoBo" Or Bo_ok = "NoClau" Then

                Call mensaje(frase29, "A", frase0, 0)

                Me.Text = "Norleto Neptune Boat v" & oProyecto.PGMversion & " [DEMO]"

            End If
        ElseIf Bo_ok = "NoClau" Then
            Me.Text = "Norleto Neptune Boat v" & oProyecto.PGMversion & " [DEMO]"
        End If
    End Sub

    Private Sub Datos_NMEA_Recibidos(ByVal sCadena As String) Handles oEquipo.Datos_NMEA_Recibidos, oEquipo2.Datos_NMEA_Recibidos
        Dim tipoLog As String
        Dim oLogElement As cLogElement
        Dim Hora As String

        ' The stamp carries the time only, with no date, in 24-hour form.
        Hora = DateTime.Now.ToString("HH:mm:ss")
        ' Gives a prefix like "14:05:09,RAWDATA," followed by the sentence.
        tipoLog = Hora & ",RAWDATA,"
        oLogElement = New cLogElement
        oLogElement.Tipus = tipoLog
        oLogElement.Cadena = sCadena
        oLog.AddLogElement(oLogElement)
    End Sub

End Class
