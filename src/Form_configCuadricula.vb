''' <summary>
''' Edits the grid (cuadrícula) settings kept in oProyecto and turns them into a grid object held in
''' oMalla. On load the fields come from the active grid when oMalla.m_Activa is set, and from the
''' project settings otherwise; in the first case the size and position controls are locked. Aceptar
''' writes every control back to oProyecto, saves the configuration file, then either restyles the
''' active grid or builds a new cMalla, and saves it under nomASC_cuadricula. Button_selecGrafica
''' instead parks the typed values in oMalla's mdg_ fields and hands control to the main window so
''' the origin can be picked on the drawing. The next Load reads mdg_Activo to take the picked
''' origin back. The KeyPress and LostFocus handlers keep each numeric text box to digits and one
''' period, and format it to three decimals.
''' </summary>
Public Class Form_configCuadricula

    ''' <summary>
    ''' Prompt text shown in Form1's status bar while the origin is being picked; filled by
    ''' rut_cargarIdioma during Load and read by Button_selecGrafica.
    ''' </summary>
    Private frase1 As String


    Private Sub Form_configCuadricula_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Copies the current view values into their ...ant counterparts before anything else in
        ' the form runs.
        xminant = xmin : yminant = ymin : escalaant = escala
        increxant = increx : increyant = increy
        'Cargar Idioma Fichero Configuración
        rut_cargarIdioma()

        ' With an active grid, the fields show that grid's own values and the geometry controls
        ' are disabled further down. This matches Aceptar, which in that case only passes colours
        ' and line settings to ActualizarMalla and never rebuilds rows, columns, cell size or
        ' origin.
        If oMalla.m_Activa Then 'Desactivar los siguientes datos si la malla está activa
            NumericFilas.Value = oMalla.m_Filas
            NumericColumnas.Value = oMalla.m_Columnas
            ' Assigning the Double to Text converts it with the current culture, and rutpunto is
            ' then applied to the resulting text; every numeric box is loaded this way.
            txtLargocelda.Text = oMalla.m_LargoCelda : rutpunto(txtLargocelda.Text)
            txtAnchocelda.Text = oMalla.m_AnchoCelda : rutpunto(txtAnchocelda.Text)
            NumericGrosorlineaMalla.Value = oMalla.m_Grosorlinea
            'Color cuadrícula
            colMalla.BackColor = Color.FromArgb(oMalla.m_Colorlinea)
            'Color celda actual
            If oMalla.m_RemarcarCeldaActual = Nothing Then
                checkRemarqueCeldaActual.Checked = False
            Else
                checkRemarqueCeldaActual.Checked = True
            End If
            'Color celda actual
            colRemarqueCeldaActual.BackColor = Color.FromArgb(oMalla.m_ColorRemarcarCeldaActual)

            'Posición y orientación
            txtOrigenX.Text = oMalla.m_Xorigen : rutpunto(txtOrigenX.Text)
            txtOrigenY.Text = oMalla.m_Yorigen : rutpunto(txtOrigenY.Text)
            txtOrigenAcimut.Text = oMalla.m_AzOrigen : rutpunto(txtOrigenAcimut.Text)

            'Color Vertidos
            colDescarga1.BackColor = Color.FromArgb(oMalla.m_Color_1)
            colDescarga2.BackColor = Color.FromArgb(oMalla.m_Color_2)
            colDescarga3.BackColor = Color.FromArgb(oMalla.m_Color_3)
            colDescarga4.BackColor = Color.FromArgb(oMalla.m_Color_4)
            colDescarga5.BackColor = Color.FromArgb(oMalla.m_Color_5)
            colDescarga6.BackColor = Color.FromArgb(oMalla.m_Color_6)
            colDescarga7.BackColor = Color.FromArgb(oMalla.m_Color_7)
            colDescarga8.BackColor = Color.FromArgb(oMalla.m_Color_8)
            colDescarga9.BackColor = Color.FromArgb(oMalla.m_Color_9)
            colDescarga10.BackColor = Color.FromArgb(oMalla.m_Color_10)

            'Traemos los datos de la malla activada
            NumericFilas.Enabled = False
            NumericColumnas.Enabled = False
            txtLargocelda.Enabled = False
            txtAnchocelda.Enabled = False
            grupPosicionOrientacion.Enabled = False


        Else 'Cargamos datos malla desde fichero proyecto
            ' With no active grid, the dialog starts from the project settings, and the geometry
            ' controls are enabled again in case an earlier opening had locked them.
            NumericFilas.Value = oProyecto.malla_Nfilas
            NumericColumnas.Value = oProyecto.malla_Ncolumnas
            txtLargocelda.Text = oProyecto.malla_largocelda : rutpunto(txtLargocelda.Text)
            txtAnchocelda.Text = oProyecto.malla_anchocelda : rutpunto(txtAnchocelda.Text)
            colMalla.BackColor = Color.FromArgb(oProyecto.color_malla)
            NumericGrosorlineaMalla.Value = oProyecto.grosorlinea_malla
            'Color celda actual
            If oProyecto.malla_RemarcarCeldaActual = Nothing Then
                checkRemarqueCeldaActual.Checked = False
            Else
                checkRemarqueCeldaActual.Checked = True
            End If

            colRemarqueCeldaActual.BackColor = Color.FromArgb(oProyecto.malla_colorRemarcarCeldaActual)
            'Posición y orientación
            txtOrigenX.Text = oProyecto.malla_origencoordenadaX : rutpunto(txtOrigenX.Text)
            txtOrigenY.Text = oProyecto.malla_origencoordenadaY : rutpunto(txtOrigenY.Text)
            txtOrigenAcimut.Text = oProyecto.malla_origenacimut : rutpunto(txtOrigenAcimut.Text)

            colDescarga1.BackColor = Color.FromArgb(oProyecto.color_1descargamalla)
            colDescarga2.BackColor = Color.FromArgb(oProyecto.color_2descargamalla)
            colDescarga3.BackColor = Color.FromArgb(oProyecto.color_3descargamalla)
            colDescarga4.BackColor = Color.FromArgb(oProyecto.color_4descargamalla)
            colDescarga5.BackColor = Color.FromArgb(oProyecto.color_5descargamalla)
            colDescarga6.BackColor = Color.FromArgb(oProyecto.color_6descargamalla)
            colDescarga7.BackColor = Color.FromArgb(oProyecto.color_7descargamalla)
            colDescarga8.BackColor = Color.FromArgb(oProyecto.color_8descargamalla)
            colDescarga9.BackColor = Color.FromArgb(oProyecto.color_9descargamalla)
            colDescarga10.BackColor = Color.FromArgb(oProyecto.color_10descargamalla)
            NumericFilas.Enabled = True
            NumericColumnas.Enabled = True
            txtLargocelda.Enabled = True
            txtAnchocelda.Enabled = True
            grupPosicionOrientacion.Enabled = True
            ' mdg_Activo is set only by Button_selecGrafica just before control goes to the
            ' drawing. When it is set, the origin boxes are overwritten with the picked values,
            ' while rows, columns and cell sizes keep the oProyecto values that handler already
            ' stored. For example, a picked X of 12.5 appears as "12.500".
            If oMalla.mdg_Activo Then
                'Traemos los datos de la malla desde el dibujo activo
                oMalla.mdg_Activo = False
                ' The grid file name chosen before picking is carried back into the project, so
                ' Aceptar saves the grid under that name.
                oProyecto.nomASC_cuadricula = oMalla.mdg_nomASCcuadricula
                txtOrigenX.Text = Format(oMalla.mdg_Xorigen, "0.000") : rutpunto(txtOrigenX.Text)
                txtOrigenY.Text = Format(oMalla.mdg_Yorigen, "0.000") : rutpunto(txtOrigenY.Text)
                txtOrigenAcimut.Text = Format(oMalla.mdg_AzOrigen, "0.000") : rutpunto(txtOrigenAcimut.Text)
            End If

        End If
        'color Remarco celda de replanteo
        If oProyecto.malla_RemarcarCeldaReplanteo = Nothing Then
            checkRemarqueCeldaReplanteo.Checked = False
        Else
            checkRemarqueCeldaReplanteo.Checked = True
        End If
        colRemarqueCeldaReplanteo.BackColor = Color.FromArgb(oProyecto.malla_colorRemarcarCeldaReplanteo)

        ' NumericUpDown.Value throws if the stored width is outside the control's Minimum and
        ' Maximum, so the saved widths must fit those limits; this holds for every Value
        ' assignment in Load.
        NumericGrosorCelReplan.Value = oProyecto.grosorlinea_CeldaReplanteo
        NumericGrosorCelActual.Value = oProyecto.grosorlinea_CeldaActual

    End Sub

    ''' <summary>
    ''' Order matters here. First every control is written into oProyecto, then the configuration
    ''' file is saved, then the grid is built from the saved values, and finally the status bar is
    ''' reset and the form closed.
    ''' </summary>
    Private Sub Button_Aceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click
        Dim filas As Integer, columnas As Integer, largocelda As Double, anchocelda As Double, colorlinea As Double, grueso As Integer
        Dim remarqueCeldaActual As Integer, colorRemarqueCeldaActual As Double, grosorCeldaActual As Integer
        Dim origenX As Double, origenY As Double, origenAcimut As Double
        Dim col_des1 As Double, col_des2 As Double, col_des3 As Double, col_des4 As Double
        Dim col_des5 As Double, col_des6 As Double, col_des7 As Double, col_des8 As Double
        Dim col_des9 As Double, col_des10 As Double

        ' rutpunto is applied to the size texts before Val reads them. Val only accepts a period
        ' as the decimal point and stops at the first other character, so "2,5" would give 2.
        rutpunto(txtLargocelda.Text)
        rutpunto(txtAnchocelda.Text)


        oProyecto.malla_Nfilas = NumericFilas.Value
        oProyecto.malla_Ncolumnas = NumericColumnas.Value
        oProyecto.malla_largocelda = Val(txtLargocelda.Text)
        oProyecto.malla_anchocelda = Val(txtAnchocelda.Text)

        oProyecto.color_malla = colMalla.BackColor.ToArgb
        oProyecto.grosorlinea_malla = NumericGrosorlineaMalla.Value

        ' The check box becomes a flag: Nothing when unchecked and 1 when checked. This is the
        ' same pair of values that Load tests.
        If checkRemarqueCeldaActual.Checked = False Then
            oProyecto.malla_RemarcarCeldaActual = Nothing
        Else
            oProyecto.malla_RemarcarCeldaActual = 1
        End If
        oProyecto.malla_colorRemarcarCeldaActual = colRemarqueCeldaActual.BackColor.ToArgb
        oProyecto.grosorlinea_CeldaActual = NumericGrosorCelActual.Value

        'Posición y Orientación
        rutpunto(txtOrigenX.Text)
        rutpunto(txtOrigenY.Text)
        rutpunto(txtOrigenAcimut.Text)

        oProyecto.malla_origencoordenadaX = Val(txtOrigenX.Text)
        oProyecto.malla_origencoordenadaY = Val(txtOrigenY.Text)
        oProyecto.malla_origenacimut = Val(txtOrigenAcimut.Text)

        'Colores Descargas
        oProyecto.color_1descargamalla = colDescarga1.BackColor.ToArgb
        oProyecto.color_2descargamalla = colDescarga2.BackColor.ToArgb
        oProyecto.color_3descargamalla = colDescarga3.BackColor.ToArgb
        oProyecto.color_4descargamalla = colDescarga4.BackColor.ToArgb
        oProyecto.color_5descargamalla = colDescarga5.BackColor.ToArgb
        oProyecto.color_6descargamalla = colDescarga6.BackColor.ToArgb
        oProyecto.color_7descargamalla = colDescarga7.BackColor.ToArgb
        oProyecto.color_8descargamalla = colDescarga8.BackColor.ToArgb
        oProyecto.color_9descargamalla = colDescarga9.BackColor.ToArgb
        oProyecto.color_10descargamalla = colDescarga10.BackColor.ToArgb

        'Celda de replanteo
        If checkRemarqueCeldaReplanteo.Checked = False Then
            oProyecto.malla_RemarcarCeldaReplanteo = Nothing
        Else
            oProyecto.malla_RemarcarCeldaReplanteo = 1
        End If
        oProyecto.malla_colorRemarcarCeldaReplanteo = colRemarqueCeldaReplanteo.BackColor.ToArgb
        oProyecto.grosorlinea_CeldaReplanteo = NumericGrosorCelReplan.Value
        'configuracion cuadricula
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)

        'Datos variables

        filas = oProyecto.malla_Nfilas
        columnas = oProyecto.malla_Ncolumnas
        largocelda = oProyecto.malla_largocelda
        anchocelda = oProyecto.malla_anchocelda
        colorlinea = oProyecto.color_malla
        grueso = oProyecto.grosorlinea_malla
        ' Assigning the flag to an Integer gives 0 when it is Nothing and 1 when it is checked,
        ' which is what ActualizarMalla and CrearMalla receive.
        remarqueCeldaActual = oProyecto.malla_RemarcarCeldaActual
        colorRemarqueCeldaActual = oProyecto.malla_colorRemarcarCeldaActual
        grosorCeldaActual = oProyecto.grosorlinea_CeldaActual
        '
        origenX = oProyecto.malla_origencoordenadaX
        origenY = oProyecto.malla_origencoordenadaY
        origenAcimut = oProyecto.malla_origenacimut
        '
        col_des1 = oProyecto.color_1descargamalla
        col_des2 = oProyecto.color_2descargamalla
        col_des3 = oProyecto.color_3descargamalla
        col_des4 = oProyecto.color_4descargamalla
        col_des5 = oProyecto.color_5descargamalla
        col_des6 = oProyecto.color_6descargamalla
        col_des7 = oProyecto.color_7descargamalla
        col_des8 = oProyecto.color_8descargamalla
        col_des9 = oProyecto.color_9descargamalla
        col_des10 = oProyecto.color_10descargamalla

        ' An active grid is only restyled (line colour, width, current-cell marking and the ten
        ' discharge colours), because its geometry cannot have changed while the controls were
        ' locked.
        If oMalla.m_Activa Then 'Cambiamos caracteristicas dibujo
            oMalla.ActualizarMalla(colorlinea, grueso, remarqueCeldaActual, colorRemarqueCeldaActual, _
                                   col_des1, col_des2, col_des3, col_des4, col_des5, col_des6, col_des7, col_des8, col_des9, col_des10)
            oMalla.GuardarMalla(oProyecto.nomASC_cuadricula)
        Else
            ' A fresh cMalla replaces whatever oMalla held before. Note that CrearMalla takes
            ' width (ancho) before length (largo), the reverse of the order in which the fields
            ' are read above.
            oMalla = New cMalla
            oMalla.CrearMalla(filas, columnas, anchocelda, largocelda, _
                              colorlinea, grueso, remarqueCeldaActual, colorRemarqueCeldaActual, _
                            origenX, origenY, origenAcimut, _
                            col_des1, col_des2, col_des3, col_des4, _
                            col_des5, col_des6, col_des7, col_des8, _
                            col_des9, col_des10)
            oMalla.GuardarMalla(oProyecto.nomASC_cuadricula)

        End If

        ' Hides and empties the four status bar slots that Button_selecGrafica shows while the
        ' origin is picked, so they are reset whichever way the dialog is left.
        Form1.ToolProceso1.Text = ""
        Form1.ToolText1.Visible = False
        Form1.ToolInfo1.Visible = False
        Form1.ToolInfo1.Text = ""

        Form1.ToolText2.Visible = False
        Form1.ToolInfo2.Visible = False
        Form1.ToolInfo2.Text = ""
        Form1.ToolText3.Visible = False
        Form1.ToolInfo3.Visible = False
        Form1.ToolInfo3.Text = ""

        Form1.ToolText4.Visible = False
        Form1.ToolInfo4.Visible = False
        Form1.ToolInfo4.Text = ""

        ' Hide runs before Close, the same closing pair used by the other two buttons.
        Me.Hide()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancelar writes nothing to oProyecto or oMalla. It only resets the same status bar slots as
    ''' Aceptar, so every edit made in the dialog is dropped.
    ''' </summary>
    Private Sub Button_Cancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click
        Form1.ToolProceso1.Text = ""
        Form1.ToolText1.Visible = False
        Form1.ToolInfo1.Visible = False
        Form1.ToolInfo1.Text = ""

        Form1.ToolText2.Visible = False
        Form1.ToolInfo2.Visible = False
        Form1.ToolInfo2.Text = ""
        Form1.ToolText3.Visible = False
        Form1.ToolInfo3.Visible = False
        Form1.ToolInfo3.Text = ""

        Form1.ToolText4.Visible = False
        Form1.ToolInfo4.Visible = False
        Form1.ToolInfo4.Text = ""

        Me.Hide()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Starts picking the grid origin on the drawing. The form is closed first, then the typed
    ''' values are stored so that the next Load can rebuild the dialog after the pick.
    ''' </summary>
    Private Sub Button_selecGrafica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_selecGrafica.Click
        Dim obj As New cMoviles

        ' Limpiamos la pantalla
        Me.Hide()
        Me.Close()

        'Datos caracteristicas cuadricula
        rutpunto(txtLargocelda.Text)
        rutpunto(txtAnchocelda.Text)

        ' Only dimensions, line widths and the two marking colours go into oProyecto here. The
        ' marking check boxes and the discharge colours are not stored, and nothing is saved to
        ' the configuration file until Aceptar.
        oProyecto.malla_Nfilas = NumericFilas.Value
        oProyecto.malla_Ncolumnas = NumericColumnas.Value
        oProyecto.malla_largocelda = Val(txtLargocelda.Text)
        oProyecto.malla_anchocelda = Val(txtAnchocelda.Text)

        oProyecto.color_malla = colMalla.BackColor.ToArgb
        oProyecto.grosorlinea_malla = NumericGrosorlineaMalla.Value
        oProyecto.grosorlinea_CeldaActual = NumericGrosorCelActual.Value
        oProyecto.grosorlinea_CeldaReplanteo = NumericGrosorCelReplan.Value
        oProyecto.malla_colorRemarcarCeldaActual = colRemarqueCeldaActual.BackColor.ToArgb
        oProyecto.malla_colorRemarcarCeldaReplanteo = colRemarqueCeldaReplanteo.BackColor.ToArgb
        rutpunto(txtLargocelda.Text)
        rutpunto(txtAnchocelda.Text)

        rutpunto(txtOrigenX.Text)
        rutpunto(txtOrigenY.Text)
        rutpunto(txtOrigenAcimut.Text)

        ' The mdg_ fields carry the typed geometry and the grid file name across the pick. Setting
        ' mdg_Activo is what makes Load take the origin back from mdg_Xorigen, mdg_Yorigen and
        ' mdg_AzOrigen.
        oMalla.mdg_Activo = True
        oMalla.mdg_nomASCcuadricula = oProyecto.nomASC_cuadricula
        oMalla.mdg_Filas = NumericFilas.Value
        oMalla.mdg_Columnas = NumericColumnas.Value
        oMalla.mdg_AnchoCelda = Val(txtAnchocelda.Text)
        oMalla.mdg_LargoCelda = Val(txtLargocelda.Text)
        ' Val turns "12.5" into 12.5 here, and Load later shows it as "12.500". An empty box gives
        ' 0.
        oMalla.mdg_Xorigen = Val(txtOrigenX.Text)
        oMalla.mdg_Yorigen = Val(txtOrigenY.Text)
        oMalla.mdg_AzOrigen = Val(txtOrigenAcimut.Text)

        'Llegados a este punto hay que desactivar el menú del Form Principal
        rut_deshabilitar_acciones(obj)

        ' Puts the main window into its picking state: action code 1016, a cross cursor on
        ' ventaplan, the prompt from frase1, and the four status bar slots shown empty.
        Form1.Panel1.Focus()
        accionmom = 1016
        Form1.ventaplan.Cursor = Cursors.Cross
        Form1.ToolProceso1.Text = frase1
        Form1.ToolText1.Visible = True
        Form1.ToolInfo1.Visible = True
        Form1.ToolInfo1.Text = ""
        Form1.ToolText2.Visible = True
        Form1.ToolInfo2.Visible = True
        Form1.ToolInfo2.Text = ""
        Form1.ToolText3.Visible = True
        Form1.ToolInfo3.Visible = True
        Form1.ToolInfo3.Text = ""

        Form1.ToolText4.Visible = True
        Form1.ToolInfo4.Visible = True
        Form1.ToolInfo4.Text = ""


    End Sub
    ''' <summary>
    ''' The dialog starts on the swatch's current colour. BackColor changes only on OK, so
    ''' cancelling the dialog keeps the old colour; Aceptar later reads BackColor back with ToArgb.
    ''' </summary>
    Private Sub colMalla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colMalla.Click
        ColorDialog1.Color = colMalla.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colMalla.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Same swatch pattern as colMalla. This colour is passed to the grid as the current-cell
    ''' marking colour, even when its check box is off.
    ''' </summary>
    Private Sub colRemarqueCeldaActual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colRemarqueCeldaActual.Click
        ColorDialog1.Color = colRemarqueCeldaActual.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colRemarqueCeldaActual.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colRemarqueCeldaReplanteo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colRemarqueCeldaReplanteo.Click
        ColorDialog1.Color = colRemarqueCeldaReplanteo.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colRemarqueCeldaReplanteo.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' The ten discharge swatches map one to one onto oProyecto.color_1descargamalla through
    ''' color_10descargamalla. Each uses the same pick-on-OK handler.
    ''' </summary>
    Private Sub colDescarga1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colDescarga1.Click
        ColorDialog1.Color = colDescarga1.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colDescarga1.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colDescarga2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colDescarga2.Click
        ColorDialog1.Color = colDescarga2.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colDescarga2.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colDescarga3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colDescarga3.Click
        ColorDialog1.Color = colDescarga3.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colDescarga3.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colDescarga4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colDescarga4.Click
        ColorDialog1.Color = colDescarga4.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colDescarga4.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colDescarga5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colDescarga5.Click
        ColorDialog1.Color = colDescarga5.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colDescarga5.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colDescarga6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colDescarga6.Click
        ColorDialog1.Color = colDescarga6.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colDescarga6.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colDescarga7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colDescarga7.Click
        ColorDialog1.Color = colDescarga7.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colDescarga7.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colDescarga8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colDescarga8.Click
        ColorDialog1.Color = colDescarga8.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colDescarga8.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colDescarga9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colDescarga9.Click
        ColorDialog1.Color = colDescarga9.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colDescarga9.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub colDescarga10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colDescarga10.Click
        ColorDialog1.Color = colDescarga10.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            colDescarga10.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' A comma is turned into a period before the checks, so either key counts as the one decimal
    ''' point. For example, typing "," into "2.5" becomes "." and is rejected because a period is
    ''' already there.
    ''' </summary>
    Private Sub txtLargocelda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLargocelda.KeyPress

        If e.KeyChar = "," Then
            e.KeyChar = "."
        End If

        ' Enter moves focus along the chain length, width, origin X, origin Y, azimuth; the
        ' azimuth box has no Enter step.
        If e.KeyChar = ControlChars.Cr Then
            txtAnchocelda.Focus()
        End If

        If txtLargocelda.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) = False And e.KeyChar <> "." And e.KeyChar <> "," And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Clamps the cell length to the range 1 to 200 before formatting it. For example, "0.4" or an
    ''' empty box becomes "1.000", and "350" becomes "200.000".
    ''' </summary>
    Private Sub txtLargocelda_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLargocelda.LostFocus
        rutpunto(txtLargocelda.Text)

        If Val(txtLargocelda.Text) < 1 Then
            txtLargocelda.Text = "1" : End If
        If Val(txtLargocelda.Text) > 200 Then
            txtLargocelda.Text = "200" : End If

        ' Format follows the current culture's decimal separator, so rutpunto is applied to the
        ' formatted text afterwards, as it is in every LostFocus handler.
        txtLargocelda.Text = Format(Val(txtLargocelda.Text), "0.000")
        rutpunto(txtLargocelda.Text)
    End Sub

    Private Sub txtAnchocelda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnchocelda.KeyPress
        If e.KeyChar = "," Then
            e.KeyChar = "."
        End If

        If e.KeyChar = ControlChars.Cr Then
            txtOrigenX.Focus()
        End If

        If txtAnchocelda.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) = False And e.KeyChar <> "." And e.KeyChar <> "," And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the length box, but the width is clamped to 1 to 40. For example, "55" becomes
    ''' "40.000".
    ''' </summary>
    Private Sub txtAnchocelda_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnchocelda.LostFocus
        rutpunto(txtAnchocelda.Text)
        If Val(txtAnchocelda.Text) < 1 Then
            txtAnchocelda.Text = "1" : End If
        If Val(txtAnchocelda.Text) > 40 Then
            txtAnchocelda.Text = "40" : End If
        txtAnchocelda.Text = Format(Val(txtAnchocelda.Text), "0.000")
        rutpunto(txtAnchocelda.Text)
    End Sub
    '
    Private Sub txtOrigenX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrigenX.KeyPress
        If e.KeyChar = "," Then
            e.KeyChar = "."
        End If

        If e.KeyChar = ControlChars.Cr Then
            txtOrigenY.Focus()
        End If

        If txtOrigenX.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) = False And e.KeyChar <> "." And e.KeyChar <> "," And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The origin coordinates are not clamped, only reformatted. An empty box reads as 0 and
    ''' becomes "0.000".
    ''' </summary>
    Private Sub txtOrigenX_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrigenX.LostFocus
        txtOrigenX.Text = Format(Val(txtOrigenX.Text), "0.000")
        rutpunto(txtOrigenX.Text)
    End Sub

    ''' <summary>
    ''' Same filter again; Enter hands focus to the azimuth box.
    ''' </summary>
    Private Sub txtOrigenY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrigenY.KeyPress
        If e.KeyChar = "," Then
            e.KeyChar = "."
        End If

        If e.KeyChar = ControlChars.Cr Then
            txtOrigenAcimut.Focus()
        End If

        If txtOrigenY.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) = False And e.KeyChar <> "." And e.KeyChar <> "," And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtOrigenY_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrigenY.LostFocus
        txtOrigenY.Text = Format(Val(txtOrigenY.Text), "0.000")
        rutpunto(txtOrigenY.Text)
    End Sub
    '
    Private Sub txtOrigenAcimut_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrigenAcimut.KeyPress
        If e.KeyChar = "," Then
            e.KeyChar = "."
        End If
        If txtOrigenAcimut.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
        ElseIf Char.IsNumber(e.KeyChar) = False And e.KeyChar <> "." And e.KeyChar <> "," And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The azimuth is reformatted to three decimals without any range check.
    ''' </summary>
    Private Sub txtOrigenAcimut_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrigenAcimut.LostFocus
        txtOrigenAcimut.Text = Format(Val(txtOrigenAcimut.Text), "0.000")
        rutpunto(txtOrigenAcimut.Text)
    End Sub
    ''' <summary>
    ''' Sets every caption from the "cfgCuadricula" section of the language data, keyed mostly by
    ''' control name. It also keeps the picking prompt in frase1. Load calls it before filling
    ''' values, so Button_selecGrafica always finds frase1 set.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        'Cargando el Idioma del Formulario de Cuadrícula de Vertidos
        Me.Text = leeretiqueta("cfgCuadricula", "me")
        grupDimensiones.Text = leeretiqueta("cfgCuadricula", "grupDimensiones")
        lab1.Text = leeretiqueta("cfgCuadricula", "lab1")
        lab2.Text = leeretiqueta("cfgCuadricula", "lab2")
        lab3.Text = leeretiqueta("cfgCuadricula", "lab3")
        lab4.Text = leeretiqueta("cfgCuadricula", "lab4")
        lab5.Text = leeretiqueta("cfgCuadricula", "lab5")
        lab18.Text = leeretiqueta("cfgCuadricula", "lab18")
        checkRemarqueCeldaActual.Text = leeretiqueta("cfgCuadricula", "checkRemarqueCeldaActual")
        checkRemarqueCeldaReplanteo.Text = leeretiqueta("cfgCuadricula", "checkRemarqueCeldaReplanteo")
        grupPosicionOrientacion.Text = leeretiqueta("cfgCuadricula", "grupPosicionOrientacion")
        lab7.Text = leeretiqueta("cfgCuadricula", "lab7")
        lab8.Text = leeretiqueta("cfgCuadricula", "lab8")
        lab9.Text = leeretiqueta("cfgCuadricula", "lab9")
        grupDescargas.Text = leeretiqueta("cfgCuadricula", "grupDescargas")
        lab10.Text = leeretiqueta("cfgCuadricula", "lab10")
        Button_Aceptar.Text = leeretiqueta("cfgCuadricula", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("cfgCuadricula", "Cancelar")
        Button_selecGrafica.Text = leeretiqueta("cfgCuadricula", "selecGrafica")
        frase1 = leeretiqueta("cfgCuadricula", "frase1")
    End Sub

End Class
