''' <summary>
''' Settings dialog for the plan view: orientation, background and reference grid colours, the
''' reference grid, and how each DXF background is drawn. The Load handler fills the fields from
''' oProyecto; Button_Aceptar_Click checks them, writes oProyecto in the forms dibuja_fondo reads,
''' saves, applies the orientation and redraws the main form.
''' </summary>
Public Class Form_configGraficos

    ''' <summary>
    ''' Filled by rut_cargarIdioma: frase0 is the title of the warnings, frase1 and frase2 the checks.
    ''' </summary>
    Dim frase0, frase1, frase2 As String

    Private Sub Form_configGraficos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The main drawing's current view is captured first so Button_Aceptar_Click can put it
        ' back after saving.
        xminant = xmin
        yminant = ymin
        escalaant = escala
        increxant = increx
        increyant = increy

        rut_cargarIdioma()

        ' Option 0 is the fixed angle; option 1 is automatic, along the grid (mode 0) or following
        ' the heading (mode 1). Mode 3 ("1 GPS") has no heading, so following it is not offered,
        ' as Form_configGanguil also turns it off for that mode.
        optFija.Checked = (oProyecto.orientacion_opcion = 0)
        optAuto.Checked = Not optFija.Checked
        txtValorFijo.Text = Format(oProyecto.orientacion_valorfijo, "0.000")
        optRumbo.Enabled = (oProyecto.ganguil_Modalidad <> 3)
        optRumbo.Checked = (oProyecto.orientacion_modalidad = 1 And optRumbo.Enabled)
        optMalla.Checked = Not optRumbo.Checked
        ' The NumericUpDown controls throw for a stored value outside their range (margin 0 to 99,
        ' lines 1 to 100, interval 1 to 100000), which this dialog never stores.
        numericMargen.Value = oProyecto.orientacion_margen

        ' Colours are stored as ARGB integers and written back with ToArgb on accept.
        colFondo.BackColor = Color.FromArgb(CInt(oProyecto.color_fondo))
        colRejilla.BackColor = Color.FromArgb(CInt(oProyecto.color_rejilla))

        ' Only the exact string "true" checks a box, as dibuja_fondo reads these settings.
        checkGrid.Checked = (oProyecto.grid_mostrar = "true")
        optLineas.Checked = (oProyecto.grid_modo = "true")
        optIntervalo.Checked = Not optLineas.Checked
        numericLineas.Value = oProyecto.grid_lineasfijas
        numericIntervalo.Value = oProyecto.grid_lineasintervalo

        txtVisibilidad1.Text = oProyecto.fondo_visibilidad1
        checkTexto1.Checked = (oProyecto.fondo_vertexto1 = "true")
        checkColor1.Checked = (oProyecto.fondo_modocolor1 = "true")
        colTrazo1.BackColor = Color.FromArgb(CInt(oProyecto.color_trazofijo1))
        txtVisibilidad2.Text = oProyecto.fondo_visibilidad2
        checkTexto2.Checked = (oProyecto.fondo_vertexto2 = "true")
        checkColor2.Checked = (oProyecto.fondo_modocolor2 = "true")
        colTrazo2.BackColor = Color.FromArgb(CInt(oProyecto.color_trazofijo2))

        rut_habilitar()
    End Sub

    ''' <summary>
    ''' The checks run before any value is written, so a refusal leaves the project and the file as
    ''' they were, and the dialog stays open on the field to mend.
    ''' </summary>
    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click
        Dim oMoviles As New cMoviles
        Dim oGanguil0 As New cEquipo
        Dim oGanguil1 As New cEquipo

        rutpunto(txtValorFijo.Text)
        If optFija.Checked And (Not IsNumeric(txtValorFijo.Text) OrElse Val(txtValorFijo.Text) < 0 OrElse Val(txtValorFijo.Text) > 360) Then
            MsgBox(frase2, MsgBoxStyle.Exclamation, frase0)
            txtValorFijo.Focus()
            Exit Sub
        End If
        ' The visibility is the alpha of the background's lines and texts; Color.FromArgb throws
        ' outside 0 to 255 while drawing.
        For Each txt As TextBox In New TextBox() {txtVisibilidad1, txtVisibilidad2}
            If Not IsNumeric(txt.Text) OrElse Val(txt.Text) < 0 OrElse Val(txt.Text) > 255 Then
                MsgBox(frase1, MsgBoxStyle.Exclamation, frase0)
                txt.Focus()
                Exit Sub
            End If
        Next

        If optFija.Checked Then
            oProyecto.orientacion_opcion = 0
            oProyecto.orientacion_valorfijo = Val(txtValorFijo.Text)
        Else
            oProyecto.orientacion_opcion = 1
        End If
        If optRumbo.Checked Then oProyecto.orientacion_modalidad = 1 Else oProyecto.orientacion_modalidad = 0
        oProyecto.orientacion_margen = numericMargen.Value

        oProyecto.color_fondo = colFondo.BackColor.ToArgb
        oProyecto.color_rejilla = colRejilla.BackColor.ToArgb

        ' grid_mostrar is written as the main form's grid check box writes it; grid_modo "true"
        ' is the fixed number of lines, anything else the fixed interval.
        If checkGrid.Checked Then oProyecto.grid_mostrar = "true" Else oProyecto.grid_mostrar = "False"
        If optLineas.Checked Then oProyecto.grid_modo = "true" Else oProyecto.grid_modo = "false"
        oProyecto.grid_lineasfijas = numericLineas.Value
        oProyecto.grid_lineasintervalo = numericIntervalo.Value

        oProyecto.fondo_visibilidad1 = Val(txtVisibilidad1.Text)
        If checkTexto1.Checked Then oProyecto.fondo_vertexto1 = "true" Else oProyecto.fondo_vertexto1 = "false"
        If checkColor1.Checked Then oProyecto.fondo_modocolor1 = "true" Else oProyecto.fondo_modocolor1 = "false"
        oProyecto.color_trazofijo1 = colTrazo1.BackColor.ToArgb
        oProyecto.fondo_visibilidad2 = Val(txtVisibilidad2.Text)
        If checkTexto2.Checked Then oProyecto.fondo_vertexto2 = "true" Else oProyecto.fondo_vertexto2 = "false"
        If checkColor2.Checked Then oProyecto.fondo_modocolor2 = "true" Else oProyecto.fondo_modocolor2 = "false"
        oProyecto.color_trazofijo2 = colTrazo2.BackColor.ToArgb

        oProyecto.GuardarConfiguracion(oProyecto.archivoini)

        ' The orientation is applied as the main form applies it at start: the fixed angle turns
        ' the view at once (degrees to radians with the sign reversed, 90 gives -π/2) and clears
        ' the quarter-turn step; along the grid takes the grid's azimuth; following the heading is
        ' done by the timer while connected.
        If oProyecto.orientacion_opcion = 0 Then
            incrementgiro = 0
            angulogiroRad = -(oProyecto.orientacion_valorfijo * Math.PI / 180)
            Form1.Angrota.Text = oProyecto.orientacion_valorfijo
            Form1.ToolIncrementGiro.Enabled = True
            Form1.ToolIncrementGiro.Text = "0"
        End If
        If oProyecto.orientacion_opcion = 1 And oProyecto.orientacion_modalidad = 0 Then rut_OrientacionSegunMalla()

        If oProyecto.grid_mostrar = "true" Then
            Form1.tlp5checkGrid.Checked = True
        Else
            Form1.tlp5checkGrid.Checked = False
        End If

        ' With a scale of 0 there is no view yet: draw everything and snapshot the resulting
        ' extent. Otherwise put back the view values saved in Load before redrawing.
        If escala = 0 Then
            zoom = 0
            dibuja_fondo(oMoviles, oGanguil0, oGanguil1, oGanguil, True, "tot")
            xminant = xmin
            yminant = ymin
            escalaant = escala
            increxant = increx
            increyant = increy
        Else
            zoom = -1
            xmin = xminant
            ymin = yminant
            escala = escalaant
            increx = increxant
            increy = increyant
            dibuja_fondo(oMoviles, oGanguil0, oGanguil1, oGanguil, True, "tot")
        End If

        Me.Hide()
        Close()
    End Sub

    Private Sub Button_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click
        Me.Hide()
        Close()
    End Sub

    ''' <summary>
    ''' The chosen colour stays on the button until Aceptar stores it.
    ''' </summary>
    Private Sub colores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colFondo.Click, colRejilla.Click, colTrazo1.Click, colTrazo2.Click
        ColorDialog1.Color = sender.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sender.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub opciones_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFija.CheckedChanged, optRumbo.CheckedChanged, optLineas.CheckedChanged, checkColor1.CheckedChanged, checkColor2.CheckedChanged
        rut_habilitar()
    End Sub

    ''' <summary>
    ''' Enables only the fields that the chosen options use. The margin is the heading change that
    ''' makes the timer turn the view, so it belongs to following the heading.
    ''' </summary>
    Private Sub rut_habilitar()
        txtValorFijo.Enabled = optFija.Checked
        panelModalidad.Enabled = optAuto.Checked
        numericMargen.Enabled = optAuto.Checked And optRumbo.Checked
        numericLineas.Enabled = optLineas.Checked
        numericIntervalo.Enabled = optIntervalo.Checked
        colTrazo1.Enabled = checkColor1.Checked
        colTrazo2.Enabled = checkColor2.Checked
    End Sub

    ''' <summary>
    ''' The comma becomes a dot because Val reads only a dot, and a second dot is refused; the
    ''' visibility fields take digits only.
    ''' </summary>
    Private Sub txtValorFijo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorFijo.KeyPress
        If e.KeyChar = "," Then e.KeyChar = "."
        If txtValorFijo.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub txtVisibilidad_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVisibilidad1.KeyPress, txtVisibilidad2.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("cfgGraficos", "me")

        grupOrientacion.Text = leeretiqueta("cfgGraficos", "grupOrientacion")
        optFija.Text = leeretiqueta("cfgGraficos", "optFija")
        optAuto.Text = leeretiqueta("cfgGraficos", "optAuto")
        optMalla.Text = leeretiqueta("cfgGraficos", "optMalla")
        optRumbo.Text = leeretiqueta("cfgGraficos", "optRumbo")
        lab1.Text = leeretiqueta("cfgGraficos", "margen")

        grupColores.Text = leeretiqueta("cfgGraficos", "grupColores")
        lab2.Text = leeretiqueta("cfgGraficos", "colorFondo")
        lab3.Text = leeretiqueta("cfgGraficos", "colorRejilla")

        grupRejilla.Text = leeretiqueta("cfgGraficos", "grupRejilla")
        checkGrid.Text = leeretiqueta("cfgGraficos", "checkGrid")
        optLineas.Text = leeretiqueta("cfgGraficos", "optLineas")
        optIntervalo.Text = leeretiqueta("cfgGraficos", "optIntervalo")

        ' Both background groups share the keys of their fields.
        grupFondo1.Text = leeretiqueta("cfgGraficos", "grupFondo1")
        grupFondo2.Text = leeretiqueta("cfgGraficos", "grupFondo2")
        lab4.Text = leeretiqueta("cfgGraficos", "visibilidad") : lab5.Text = lab4.Text
        checkTexto1.Text = leeretiqueta("cfgGraficos", "checkTexto") : checkTexto2.Text = checkTexto1.Text
        checkColor1.Text = leeretiqueta("cfgGraficos", "checkColor") : checkColor2.Text = checkColor1.Text

        Button_Aceptar.Text = leeretiqueta("cfgGraficos", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("cfgGraficos", "Cancelar")

        frase0 = leeretiqueta("cfgGraficos", "frase0")
        frase1 = leeretiqueta("cfgGraficos", "frase1")
        frase2 = leeretiqueta("cfgGraficos", "frase2")
    End Sub

End Class
