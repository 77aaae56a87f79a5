''' <summary>
''' Edits the hull, hold and GPS-antenna settings and previews them to scale. On Aceptar it writes
''' them to oProyecto and oGanguil, saves the configuration and redraws Form1's view. Load fills the
''' controls with drawing held off, then turns drawing on and draws once. After that, every edit,
''' mode change or lost focus calls rut_dibuja_ganguil, which rebuilds the bitmap and sets
''' escalaGanguil, increxGan and increyGan. PictureGanguil_MouseMove inverts that transform.
''' KeyPress handlers filter characters, LostFocus handlers rewrite values to three decimals and
''' recheck that the hold fits the hull, and Aceptar either restores or refreshes the view values
''' saved at Load.
''' </summary>
Public Class Form_configGanguil
    ''' <summary>
    ''' Drawing surface on bmp_ganguil; rut_dibuja_ganguil disposes it and makes a new one on each
    ''' call.
    ''' </summary>
    Public g_ganguil As Graphics
    ''' <summary>
    ''' Graphics taken straight from PictureGanguil; it is created and released in step with
    ''' g_ganguil on each draw.
    ''' </summary>
    Public gmom_ganguil As System.Drawing.Graphics
    ''' <summary>
    ''' Preview bitmap, resized to PictureGanguil and set as its Image on each draw.
    ''' </summary>
    Public bmp_ganguil As Bitmap
    ''' <summary>
    ''' Pixels per model unit, chosen by rut_dibuja_ganguil so the longest and widest extents both
    ''' fit; PictureGanguil_MouseMove divides by it.
    ''' </summary>
    Dim escalaGanguil As Double
    ''' <summary>
    ''' Held False while Load fills the controls, because each Text or SelectedIndex assignment
    ''' raises an event that calls rut_dibuja_ganguil; the draw returns at once until this is True.
    ''' </summary>
    Dim dibujoGanguilEnabled As Boolean = False
    ''' <summary>
    ''' Localised strings set by rut_cargarIdioma: frase0 is the message-box title and frase2 the
    ''' message shown when the hold does not fit.
    ''' </summary>
    Dim frase0, frase1, frase2 As String
    ''' <summary>
    ''' Pixel position of the bow tip: increxGan is the picture's horizontal centre and increyGan
    ''' the bow's vertical offset.
    ''' </summary>
    Dim increxGan, increyGan As Double

    ''' <summary>
    ''' The steps run in a fixed order: snapshot the view, localise, size, fill the fields with
    ''' drawing off, and only then draw once.
    ''' </summary>
    Private Sub Form_configGanguil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Snapshot of the main view's origin, scale and offsets. Button_Aceptar_Click restores
        ' these when escala is non-zero, so the main view returns to where it stood before this
        ' form opened.
        xminant = xmin
        yminant = ymin
        escalaant = escala
        increxant = increx
        increyant = increy

        ' Runs first so frase0 and frase2 are set before any check can show them.
        rut_cargarIdioma()

        ' The designer's fixed size, scaled as the form's font scaled its controls (by 1 on a
        ' system with the designer's 6 x 13 font), so Aceptar and Cancelar stay inside.
        Me.Height = 466 * CurrentAutoScaleDimensions.Height / 13
        Me.Width = 728 * CurrentAutoScaleDimensions.Width / 6


        ' The item order fixes the index mapping used below and in Aceptar; rut_dibuja_ganguil and
        ' comboModalidad_SelectedIndexChanged work from the index itself.
        comboModalidad.Items.Clear()
        comboModalidad.Items.Add("1 GPS")
        comboModalidad.Items.Add("1 GPS + Rumbo")
        comboModalidad.Items.Add("2 GPS")


        ' Defaults for an unset hull: a manga of 0 becomes 8, and any eslora under 5 (including 0
        ' or negative) becomes 30. They are written into oProyecto at once, so they remain even if
        ' the form is cancelled.
        If oProyecto.ganguil_manga = 0 Then
            oProyecto.ganguil_manga = 8
        End If
        If oProyecto.ganguil_slora < 5 Then
            oProyecto.ganguil_slora = 30
        End If

        ' Maps the stored mode to an index: 3 → "1 GPS" (0), 1 → "1 GPS + Rumbo" (1), 2 → "2 GPS"
        ' (2). Any other stored value selects nothing, which leaves SelectedIndex at -1 and the
        ' groups as the designer left them.
        If oProyecto.ganguil_Modalidad = 3 Then comboModalidad.SelectedIndex = 0
        If oProyecto.ganguil_Modalidad = 1 Then comboModalidad.SelectedIndex = 1
        If oProyecto.ganguil_Modalidad = 2 Then comboModalidad.SelectedIndex = 2


        ' Each of these assignments raises TextChanged, which calls rut_dibuja_ganguil; with
        ' dibujoGanguilEnabled still False those calls return at once.
        txtDistFrontalGPS1.Text = Format(oProyecto.ganguil_distfrontalGPS1, "0.000")
        txtDistLateralGPS1.Text = Format(oProyecto.ganguil_distlateralGPS1, "0.000")

        txtDistFrontalGPS2.Text = Format(oProyecto.ganguil_distfrontalGPS2, "0.000")
        txtDistLateralGPS2.Text = Format(oProyecto.ganguil_distlateralGPS2, "0.000")

        txtMangaGanguil.Text = Format(oProyecto.ganguil_manga, "0.000")
        txtSloraGanguil.Text = Format(oProyecto.ganguil_slora, "0.000")
        txtCorreccionHeading.Text = Format(oProyecto.ganguil_CorreccionHeading, "0.000")

        txtDistProaCantara.Text = Format(oProyecto.cantara_distproa, "0.000")
        txtAnchoCantara.Text = Format(oProyecto.cantara_ancho, "0.000")
        txtLargoCantara.Text = Format(oProyecto.cantara_largo, "0.000")
        txtCarga.Text = Trim(oProyecto.cantara_tipoCarga)

        ' Colours are kept in oProyecto as ARGB integers, the inverse of the ToArgb calls in
        ' Aceptar and in the GPS colour handlers.
        colGanguil.BackColor = Color.FromArgb(CInt(oProyecto.color_Ganguil))
        colCantara.BackColor = Color.FromArgb(CInt(oProyecto.color_Cantara))
        colGPS1.BackColor = Color.FromArgb(CInt(oProyecto.color_GPS1))
        colGPS2.BackColor = Color.FromArgb(CInt(oProyecto.color_GPS2))
        ' The stored thickness must lie within the NumericUpDown's Minimum and Maximum, or the
        ' assignment throws ArgumentOutOfRangeException.
        numericGrosorLineaGanguil.Value = (oProyecto.grosorlinea_Ganguil)

        ' From here on any edit redraws; the call below produces the first preview with every
        ' field in place.
        dibujoGanguilEnabled = True

        rut_dibuja_ganguil()

    End Sub


    ''' <summary>
    ''' Validates first, then commits. Nothing is written to oProyecto or oGanguil unless the hold
    ''' fits, and GuardarConfiguracion runs only after every field is assigned.
    ''' </summary>
    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click

        ' Fresh objects, passed to dibuja_fondo below as its first three arguments.
        Dim oMoviles As New cMoviles
        Dim oPatron As New cEquipo
        Dim tracking As New cEquipo
        Dim rumboanterior As Single = 0

        ' rutpunto runs on each field's text before any Val below reads it.
        rutpunto(txtDistFrontalGPS1.Text)
        rutpunto(txtDistLateralGPS1.Text)
        rutpunto(txtDistFrontalGPS2.Text)
        rutpunto(txtDistLateralGPS2.Text)
        rutpunto(txtDistProaCantara.Text)
        rutpunto(txtAnchoCantara.Text)
        rutpunto(txtLargoCantara.Text)
        rutpunto(txtMangaGanguil.Text)
        rutpunto(txtSloraGanguil.Text)
        rutpunto(txtCorreccionHeading.Text)

        ' Same rule as rut_comprobacion_limites_Cantara: the hold's far end (distance from the bow
        ' plus length) may not pass the eslora, and its width may not pass the manga. For example,
        ' eslora 30, distance 5 and length 26 give 31 > 30, so the message shows and the sub exits
        ' with nothing saved. Equal values pass.
        If Val(txtDistProaCantara.Text) + Val(txtLargoCantara.Text) > Val(txtSloraGanguil.Text) Or Val(txtAnchoCantara.Text) > Val(txtMangaGanguil.Text) Then
            MsgBox(frase2, MsgBoxStyle.Exclamation, frase0)
            Exit Sub
        End If
        ' The GPS1 and GPS2 colours were already stored by their click handlers. Until this point,
        ' the hull and hold colours are held only in their swatches.
        oProyecto.color_GPS1 = colGPS1.BackColor.ToArgb
        oProyecto.color_GPS2 = colGPS2.BackColor.ToArgb
        oProyecto.color_Ganguil = colGanguil.BackColor.ToArgb
        oProyecto.grosorlinea_Ganguil = numericGrosorLineaGanguil.Value
        oProyecto.color_Cantara = colCantara.BackColor.ToArgb


        ' Inverse of the mapping in Load; with SelectedIndex -1 no branch matches and the stored
        ' mode is kept.
        If comboModalidad.SelectedIndex = 0 Then oProyecto.ganguil_Modalidad = 3
        If comboModalidad.SelectedIndex = 1 Then oProyecto.ganguil_Modalidad = 1
        If comboModalidad.SelectedIndex = 2 Then oProyecto.ganguil_Modalidad = 2

        ' Choosing "1 GPS" while orientacion_opcion and orientacion_modalidad are both 1 resets
        ' the orientation to option 0, with fixed value and increment both 0. The heading below
        ' then comes out as 0°, angulogiroRad as 0, and Form1 shows 0 in Angrota and in the
        ' increment box.
        If oProyecto.ganguil_Modalidad = 3 And oProyecto.orientacion_opcion = 1 And oProyecto.orientacion_modalidad = 1 Then
            oProyecto.orientacion_opcion = 0
            incrementgiro = 0
            oProyecto.orientacion_valorfijo = 0

            ' The heading is fixed value plus increment, wrapped once when it passes 360; with
            ' both set to 0 just above, it is 0.
            rumboanterior = oProyecto.orientacion_valorfijo + incrementgiro
            If rumboanterior > 360 Then
                rumboanterior = rumboanterior - 360
            End If
            ' Degrees to radians, negated: 90° would give -π/2.
            angulogiroRad = -(rumboanterior * Math.PI) / 180
            Form1.Angrota.Text = rumboanterior
            Form1.ToolIncrementGiro.Enabled = True
            Form1.ToolIncrementGiro.Text = "0"
        End If

        ' Both oProyecto and oGanguil receive the GPS offsets and hull size; only oProyecto
        ' receives the hold, heading correction and load type.
        oProyecto.ganguil_distfrontalGPS1 = Val(txtDistFrontalGPS1.Text)
        oProyecto.ganguil_distlateralGPS1 = Val(txtDistLateralGPS1.Text)
        oProyecto.ganguil_distfrontalGPS2 = Val(txtDistFrontalGPS2.Text)
        oProyecto.ganguil_distlateralGPS2 = Val(txtDistLateralGPS2.Text)
        oProyecto.ganguil_manga = Val(txtMangaGanguil.Text)
        oProyecto.ganguil_slora = Val(txtSloraGanguil.Text)
        oProyecto.ganguil_CorreccionHeading = Val(txtCorreccionHeading.Text)

        oProyecto.cantara_ancho = Val(txtAnchoCantara.Text)
        oProyecto.cantara_largo = Val(txtLargoCantara.Text)
        oProyecto.cantara_distproa = Val(txtDistProaCantara.Text)
        oProyecto.cantara_tipoCarga = Trim(txtCarga.Text)

        oGanguil.distfrontal_GPS1 = Val(txtDistFrontalGPS1.Text)
        oGanguil.distlateral_GPS1 = Val(txtDistLateralGPS1.Text)
        oGanguil.distfrontal_GPS2 = Val(txtDistFrontalGPS2.Text)
        oGanguil.distlateral_GPS2 = Val(txtDistLateralGPS2.Text)
        oGanguil.slora_Ganguil = Val(txtSloraGanguil.Text)
        oGanguil.manga_Ganguil = Val(txtMangaGanguil.Text)


        ' Saved after every assignment above, so the file named by archivoini holds the new
        ' values.
        oProyecto.GuardarConfiguracion(oProyecto.archivoini)

        ' Only the exact lowercase string "true" checks the box; any other value, including
        ' "True", unchecks it.
        If oProyecto.grid_mostrar = "true" Then
            Form1.tlp5checkGrid.Checked = True
        Else : Form1.tlp5checkGrid.Checked = False
        End If

        If oProyecto.fondo1_mostrar = "true" Then
            Form1.tlp5checkFondo1.Checked = True
        Else
            Form1.tlp5checkFondo1.Checked = False
        End If
        If oProyecto.fondo2_mostrar = "true" Then
            Form1.tlp5checkFondo2.Checked = True
        Else
            Form1.tlp5checkFondo2.Checked = False
        End If

        ' Rows 3 and 4 of Form1's TableLayout1 get 24 and 154 px only in stored mode 2 ("2 GPS");
        ' in every other mode both collapse to 0 px.
        If oProyecto.ganguil_Modalidad = 2 Then
            Form1.TableLayout1.RowStyles(3).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(3).Height = 24
            Form1.TableLayout1.RowStyles(4).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(4).Height = 154

        Else
            Form1.TableLayout1.RowStyles(3).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(3).Height = 0
            Form1.TableLayout1.RowStyles(4).SizeType = SizeType.Absolute
            Form1.TableLayout1.RowStyles(4).Height = 0
        End If

        ' With no scale yet (escala 0), the main view is drawn with zoom 0 and its resulting
        ' origin, scale and offsets become the new snapshot. Otherwise the snapshot from Load is
        ' put back and drawn with zoom -1, so the main view stays where it was.
        If escala = 0 Then
            zoom = 0
            dibuja_fondo(oMoviles, oPatron, tracking, oGanguil, True, "tot")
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
            dibuja_fondo(oMoviles, oPatron, tracking, oGanguil, True, "tot")
        End If


        Me.Hide()
        Close()

    End Sub

    ''' <summary>
    ''' Closes without writing the hull, hold or mode. GPS colours chosen in this session stay in
    ''' oProyecto, since their handlers store them at once, and so do any defaults set in Load.
    ''' </summary>
    Private Sub Button_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click

        Me.Hide()
        Close()

    End Sub

    ''' <summary>
    ''' The dialog opens on the swatch's current colour; the hull colour reaches oProyecto only on
    ''' Aceptar.
    ''' </summary>
    Private Sub colGanguil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colGanguil.Click
        ColorDialog1.Color = colGanguil.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            colGanguil.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Like the hull colour, the hold colour is stored only on Aceptar.
    ''' </summary>
    Private Sub colCantara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colCantara.Click
        ColorDialog1.Color = colCantara.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            colCantara.BackColor = ColorDialog1.Color

        End If
    End Sub

    ''' <summary>
    ''' Unlike the hull and hold colours, this one is written to oProyecto as soon as the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub colGPS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colGPS1.Click
        ColorDialog1.Color = colGPS1.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            colGPS1.BackColor = ColorDialog1.Color
            oProyecto.color_GPS1 = colGPS1.BackColor.ToArgb
        End If
    End Sub

    ''' <summary>
    ''' As with GPS1, the colour is stored straight away on OK.
    ''' </summary>
    Private Sub colGPS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colGPS2.Click
        ColorDialog1.Color = colGPS2.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            colGPS2.BackColor = ColorDialog1.Color
            oProyecto.color_GPS2 = colGPS2.BackColor.ToArgb
        End If
    End Sub

    ''' <summary>
    ''' Shows or enables the groups that apply to the chosen mode, then redraws. With SelectedIndex
    ''' -1 no branch runs, but the redraw still happens.
    ''' </summary>
    Private Sub comboModalidad_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboModalidad.SelectedIndexChanged

        ' "1 GPS" greys out the hull, hold and GPS1 groups and shows the heading group disabled at
        ' (12, 334).
        If comboModalidad.SelectedIndex = 0 Then
            grupDimensionesGanguil.Enabled = False
            grupCantara.Enabled = False
            grupGPS1.Enabled = False
            grupGPS2.Visible = False
            grupGPS2.Enabled = False
            grupRumbo.Visible = True
            grupRumbo.Enabled = False
            grupRumbo.Left = 12
            grupRumbo.Top = 334

        End If

        ' "1 GPS + Rumbo" enables everything and shows the heading group at (12, 334).
        If comboModalidad.SelectedIndex = 1 Then
            grupDimensionesGanguil.Enabled = True
            grupCantara.Enabled = True
            grupGPS1.Enabled = True
            grupGPS2.Visible = False
            grupGPS2.Enabled = False
            grupRumbo.Visible = True
            grupRumbo.Enabled = True
            grupRumbo.Left = 12
            grupRumbo.Top = 334

        End If

        ' "2 GPS" puts the GPS2 group at the same spot, (12, 334), and hides the heading group;
        ' each branch leaves only one of the two visible.
        If comboModalidad.SelectedIndex = 2 Then
            grupDimensionesGanguil.Enabled = True
            grupCantara.Enabled = True
            grupGPS1.Enabled = True
            grupGPS2.Visible = True
            grupGPS2.Enabled = True
            grupGPS2.Left = 12
            grupGPS2.Top = 334
            grupRumbo.Visible = False
            grupRumbo.Enabled = False
        End If

        rut_dibuja_ganguil()
    End Sub


    ''' <summary>
    ''' Shows the pointer's position in hull coordinates, using the transform left by the last draw.
    ''' </summary>
    Private Sub PictureGanguil_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureGanguil.MouseMove
        Dim xpos, ypos As Double
        xpos = e.X
        ypos = e.Y
        ' Model x = (pixel x − increxGan) / escalaGanguil, and likewise for y from increyGan, so
        ' the label reads 0,0 at the bow tip. For example, with increxGan 131 and scale 10, pixel
        ' x 181 shows 5.000.
        xpos = ((xpos) - increxGan) / escalaGanguil
        ypos = (ypos - increyGan) / escalaGanguil

        LabCoordenadas.Text = Format(xpos, "0.000") & " , " & Format(ypos, "0.000")
    End Sub

    ''' <summary>
    ''' Enter moves focus to txtMangaGanguil. The hull and hold fields below share this filter, each
    ''' moving focus to the next field on Enter.
    ''' </summary>
    Private Sub txtSloraGanguil_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSloraGanguil.KeyPress
        ' Turns a typed comma into a dot.
        If e.KeyChar = "," Then e.KeyChar = "."

        If e.KeyChar = ControlChars.Cr Then
            txtMangaGanguil.Focus()
        End If
        ' Refuses a dot when the text already holds one; because of the line above, a comma is
        ' refused in the same case.
        If txtSloraGanguil.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        ' Only digits, the dot and control keys get through. There is no minus sign here, so hull
        ' and hold sizes cannot be typed negative, unlike the GPS offsets and the heading
        ' correction.
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> "," And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSloraGanguil_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSloraGanguil.LostFocus
        ' Val reads the leading number ("12.5x" → 12.5, empty → 0) and Format rewrites it with
        ' three decimals. Format uses the current culture's decimal separator while Val reads only
        ' a dot; rutpunto runs on the result. Setting Text raises TextChanged, so the preview is
        ' drawn there as well as by the explicit call.
        txtSloraGanguil.Text = Format(Val(txtSloraGanguil.Text), "0.000")
        rutpunto(txtSloraGanguil.Text)
        ' Only the eslora, manga and hold fields recheck the hold limits; the GPS fields just
        ' redraw.
        rut_comprobacion_limites_Cantara()
        rut_dibuja_ganguil()
    End Sub


    ''' <summary>
    ''' Same filter as txtSloraGanguil; Enter moves on to txtDistProaCantara.
    ''' </summary>
    Private Sub txtMangaGanguil_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMangaGanguil.KeyPress
        If e.KeyChar = "," Then e.KeyChar = "."

        If e.KeyChar = ControlChars.Cr Then
            txtDistProaCantara.Focus()
        End If
        If txtMangaGanguil.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> "," And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same normalise, check and redraw sequence as txtSloraGanguil_LostFocus.
    ''' </summary>
    Private Sub txtMangaGanguil_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMangaGanguil.LostFocus
        txtMangaGanguil.Text = Format(Val(txtMangaGanguil.Text), "0.000")
        rutpunto(txtMangaGanguil.Text)
        rut_comprobacion_limites_Cantara()
        rut_dibuja_ganguil()
    End Sub

    ''' <summary>
    ''' Distance from the bow to the hold's front edge; Enter moves on to txtAnchoCantara.
    ''' </summary>
    Private Sub txtDistProaCantara_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistProaCantara.KeyPress

        If e.KeyChar = "," Then e.KeyChar = "."

        If e.KeyChar = ControlChars.Cr Then
            txtAnchoCantara.Focus()
        End If
        If txtDistProaCantara.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> "," And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Normalised and checked like the hull sizes, since this distance takes part in the fit
    ''' against the eslora.
    ''' </summary>
    Private Sub txtDistProaCantara_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistProaCantara.LostFocus
        txtDistProaCantara.Text = Format(Val(txtDistProaCantara.Text), "0.000")


        rutpunto(txtDistProaCantara.Text)
        rut_comprobacion_limites_Cantara()
        rut_dibuja_ganguil()

    End Sub
    ''' <summary>
    ''' Enter moves on to txtLargoCantara.
    ''' </summary>
    Private Sub txtAnchoCantara_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnchoCantara.KeyPress

        If e.KeyChar = "," Then e.KeyChar = "."

        If e.KeyChar = ControlChars.Cr Then
            txtLargoCantara.Focus()
        End If
        If txtAnchoCantara.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> "," And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The hold width is checked against the manga.
    ''' </summary>
    Private Sub txtAnchoCantara_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnchoCantara.LostFocus
        txtAnchoCantara.Text = Format(Val(txtAnchoCantara.Text), "0.000")
        rutpunto(txtAnchoCantara.Text)
        rut_comprobacion_limites_Cantara()
        rut_dibuja_ganguil()
    End Sub
    ''' <summary>
    ''' Enter leads from the hold fields into the GPS1 fields.
    ''' </summary>
    Private Sub txtLargoCantara_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLargoCantara.KeyPress
        If e.KeyChar = "," Then e.KeyChar = "."

        If e.KeyChar = ControlChars.Cr Then
            txtDistFrontalGPS1.Focus()
        End If
        If txtLargoCantara.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> "," And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The hold length is checked, together with its distance from the bow, against the eslora.
    ''' </summary>
    Private Sub txtLargoCantara_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLargoCantara.LostFocus
        txtLargoCantara.Text = Format(Val(txtLargoCantara.Text), "0.000")
        rutpunto(txtLargoCantara.Text)
        rut_comprobacion_limites_Cantara()
        rut_dibuja_ganguil()
    End Sub

    ''' <summary>
    ''' GPS offset fields also accept a minus sign. In the preview, a negative frontal value puts
    ''' the antenna ahead of the bow and a negative lateral value puts it left of the centre line.
    ''' </summary>
    Private Sub txtDistFrontalGPS1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistFrontalGPS1.KeyPress

        If e.KeyChar = "," Then e.KeyChar = "."

        If e.KeyChar = ControlChars.Cr Then
            txtDistLateralGPS1.Focus()
        End If
        If txtDistFrontalGPS1.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> "," And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "-" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The GPS fields skip the hold check, since that check uses only hull and hold sizes.
    ''' </summary>
    Private Sub txtDistFrontalGPS1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistFrontalGPS1.LostFocus
        txtDistFrontalGPS1.Text = Format(Val(txtDistFrontalGPS1.Text), "0.000")
        rutpunto(txtDistFrontalGPS1.Text)
        rut_dibuja_ganguil()
    End Sub

    ''' <summary>
    ''' Enter moves on to txtDistFrontalGPS2.
    ''' </summary>
    Private Sub txtDistLateralGPS1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistLateralGPS1.KeyPress

        If e.KeyChar = "," Then e.KeyChar = "."

        If e.KeyChar = ControlChars.Cr Then
            txtDistFrontalGPS2.Focus()
        End If
        If txtDistLateralGPS1.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> "," And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "-" Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDistLateralGPS1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistLateralGPS1.LostFocus
        txtDistLateralGPS1.Text = Format(Val(txtDistLateralGPS1.Text), "0.000")
        rutpunto(txtDistLateralGPS1.Text)
        rut_dibuja_ganguil()
    End Sub

    ''' <summary>
    ''' Enter moves on to txtDistLateralGPS2.
    ''' </summary>
    Private Sub txtDistFrontalGPS2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistFrontalGPS2.KeyPress

        If e.KeyChar = "," Then e.KeyChar = "."

        If e.KeyChar = ControlChars.Cr Then
            txtDistLateralGPS2.Focus()
        End If
        If txtDistFrontalGPS2.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> "," And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "-" Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDistFrontalGPS2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistFrontalGPS2.LostFocus
        txtDistFrontalGPS2.Text = Format(Val(txtDistFrontalGPS2.Text), "0.000")
        rutpunto(txtDistFrontalGPS2.Text)
        rut_dibuja_ganguil()
    End Sub

    ''' <summary>
    ''' Enter moves on to txtCorreccionHeading.
    ''' </summary>
    Private Sub txtDistLateralGPS2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistLateralGPS2.KeyPress

        If e.KeyChar = "," Then e.KeyChar = "."

        If e.KeyChar = ControlChars.Cr Then
            txtCorreccionHeading.Focus()
        End If

        If txtDistLateralGPS2.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> "," And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "-" Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtDistLateralGPS2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistLateralGPS2.LostFocus
        txtDistLateralGPS2.Text = Format(Val(txtDistLateralGPS2.Text), "0.000")
        rutpunto(txtDistLateralGPS2.Text)
        rut_dibuja_ganguil()
    End Sub

    ''' <summary>
    ''' There is no Enter handling here, so the focus chain ends in this field; a minus is allowed
    ''' for negative corrections.
    ''' </summary>
    Private Sub txtCorreccionHeading_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCorreccionHeading.KeyPress
        If e.KeyChar = "," Then e.KeyChar = "."

        If txtCorreccionHeading.Text.IndexOf(".") <> -1 And e.KeyChar = "." Then
            e.Handled = True
            Exit Sub
        End If

        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Every change in a drawn field redraws the preview; txtCorreccionHeading has no such handler,
    ''' as the preview does not use it.
    ''' </summary>
    Private Sub txtSloraGanguil_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSloraGanguil.TextChanged
        rut_dibuja_ganguil()
    End Sub
    Private Sub txtMangaGanguil_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMangaGanguil.TextChanged
        rut_dibuja_ganguil()
    End Sub
    Private Sub txtDistProaCantara_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistProaCantara.TextChanged
        rut_dibuja_ganguil()
    End Sub
    Private Sub txtAnchoCantara_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnchoCantara.TextChanged
        rut_dibuja_ganguil()
    End Sub
    Private Sub txtLargoCantara_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLargoCantara.TextChanged
        rut_dibuja_ganguil()
    End Sub
    Private Sub txtDistFrontalGPS1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistFrontalGPS1.TextChanged
        rut_dibuja_ganguil()
    End Sub
    Private Sub txtDistLateralGPS1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistLateralGPS1.TextChanged
        rut_dibuja_ganguil()
    End Sub
    Private Sub txtDistFrontalGPS2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistFrontalGPS2.TextChanged
        rut_dibuja_ganguil()
    End Sub
    Private Sub txtDistLateralGPS2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistLateralGPS2.TextChanged
        rut_dibuja_ganguil()
    End Sub

    Private Sub txtCorreccionHeading_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCorreccionHeading.LostFocus
        ' Values outside −360 to 360 are reset to 0 before formatting: 400 gives 0.000, while −360
        ' and 360 are kept. No redraw follows.
        If Val(txtCorreccionHeading.Text) < -360 Then txtCorreccionHeading.Text = "0.000"
        If Val(txtCorreccionHeading.Text) > 360 Then txtCorreccionHeading.Text = "0.000"
        txtCorreccionHeading.Text = Format(Val(txtCorreccionHeading.Text), "0.000")
    End Sub
    Private Sub txtCorreccionHeading_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtCorreccionHeading.MouseUp
        ' Selects the whole text after a click, so typing replaces the value.
        txtCorreccionHeading.SelectAll()
    End Sub

    ''' <summary>
    ''' Rebuilds the preview from the current text boxes: hull outline, hold rectangle, and a GPS or
    ''' reference marker. Everything is scaled to fit PictureGanguil, with the bow tip at
    ''' (increxGan, increyGan) and y growing towards the stern.
    ''' </summary>
    Private Sub rut_dibuja_ganguil()
        Dim slora_altura As Double
        Dim largo_slora As Double
        Dim altura_total As Double

        Dim distLateralGPS1 As Double
        Dim distFrontalGPS1 As Double
        Dim distlateralGPS2 As Double
        Dim distFrontalGPS2 As Double


        Dim alturaUtilPantalla As Integer
        Dim anchoUtilPantalla As Integer

        Dim margen As Integer = 0

        Dim sloraganguil As Double
        Dim mangaganguil As Double
        Dim y2 As Integer
        Dim largocantara As Double
        Dim anchocantara As Double
        Dim distproacantara As Double
        Dim orientacionfrontalGPS1 As Double
        Dim orientacionfrontalGPS2 As Double
        Dim modalidad As Integer = 0


        Dim modalidadfrontalganguil As String = "positiva"
        Dim modalidadfrontalGPS1 As String = "positiva"
        Dim modalidadfrontalGPS2 As String = "positiva"


        ' Returns until Load has filled every field.
        If dibujoGanguilEnabled = False Then Exit Sub
        ' 1-based: 1 is "1 GPS", 2 is "1 GPS + Rumbo", 3 is "2 GPS", and 0 means nothing is
        ' selected. This differs from the stored ganguil_Modalidad numbering.
        modalidad = comboModalidad.SelectedIndex + 1

        ' 1. Dimensiones globales modelo a representar
        Dim bmpAnterior As Bitmap = bmp_ganguil
        ' g_ganguil and gmom_ganguil are only created together, further down, so a non-null
        ' g_ganguil means gmom_ganguil exists too.
        If g_ganguil IsNot Nothing Then g_ganguil.Dispose() : gmom_ganguil.Dispose()
        bmp_ganguil = New Bitmap(PictureGanguil.Width, PictureGanguil.Height)
        ' A new bitmap the size of the picture box is made on every call and set as its image;
        ' the previous call's bitmap and graphics are released here, not at the end of the call,
        ' as a rutpunto below can call this again while the outer call still draws.
        g_ganguil = Graphics.FromImage(bmp_ganguil)
        'Fijamos Bitmap en Picture
        PictureGanguil.Image = bmp_ganguil
        ' The old bitmap is disposed only after the new one is set as Image, so the picture box
        ' never holds a disposed image.
        If bmpAnterior IsNot Nothing Then bmpAnterior.Dispose()
        gmom_ganguil = PictureGanguil.CreateGraphics


        ' - Direcciones principales

        pinta_recta3(g_ganguil, Math.Truncate(PictureGanguil.Width / 2), 10, Math.Truncate(PictureGanguil.Width / 2), PictureGanguil.Height - 10, 3, 1, Color.White, 255)

        ' - Dimensiones globales Gánguil (manga y eslora)

        rutpunto(txtSloraGanguil.Text)
        rutpunto(txtMangaGanguil.Text)

        ' Hull length (eslora) and beam (manga) in model units, read after rutpunto has run on
        ' their text.
        sloraganguil = Val(txtSloraGanguil.Text)
        mangaganguil = Val(txtMangaGanguil.Text)

        rutpunto(txtDistProaCantara.Text)
        rutpunto(txtLargoCantara.Text)
        rutpunto(txtAnchoCantara.Text)

        distproacantara = Val(txtDistProaCantara.Text)
        largocantara = Val(txtLargoCantara.Text)
        anchocantara = Val(txtAnchoCantara.Text)

        ' - Definimos tamaño Pantalla
        margen = 40
        ' The picture's height and width, each less a 40 px margin per side. With the designer
        ' size of 262 x 386, these are 306 and 182.
        alturaUtilPantalla = PictureGanguil.Height - (margen * 2)
        anchoUtilPantalla = PictureGanguil.Width - (margen * 2)

        ' - Posición GPS

        Dim olateralabsoluto1, olateralabsoluto2, ancho_total As Double


        ' Antennas sit relative to the centre line, so a lateral offset L needs a drawn width of
        ' 2·|L|. For example, manga 8 with GPS1 lateral 5 gives 10, which then becomes
        ' ancho_total.
        olateralabsoluto1 = Math.Abs(Val(txtDistLateralGPS1.Text) * 2)
        olateralabsoluto2 = Math.Abs(Val(txtDistLateralGPS2.Text) * 2)

        ' ancho_total is the widest of the manga, the doubled GPS1 offset and, in "2 GPS" mode,
        ' the doubled GPS2 offset.
        ancho_total = mangaganguil

        If olateralabsoluto1 > mangaganguil Then

            ancho_total = olateralabsoluto1
        End If
        ' GPS2 widens the fit only when modalidad is 3 ("2 GPS").
        If modalidad = 3 And olateralabsoluto2 > olateralabsoluto1 And olateralabsoluto2 > mangaganguil Then

            ancho_total = olateralabsoluto2
        End If


        ' - SLORA y ORIENTACIÓN
        ' ---------------------------------------------------------------------------------------

        If Val(txtDistFrontalGPS1.Text) < 0 Then
            ' An antenna ahead of the bow (negative frontal) stretches the drawn length to its
            ' distance plus the eslora and is marked "negativa"; for example, eslora 30 with
            ' frontal −4 gives 34.
            orientacionfrontalGPS1 = Math.Abs(Val(txtDistFrontalGPS1.Text)) + sloraganguil
            modalidadfrontalGPS1 = "negativa"
        Else
            ' Between the bow and the stern, the offset itself is the extent and is marked
            ' "positiva".
            orientacionfrontalGPS1 = Val(txtDistFrontalGPS1.Text)
            modalidadfrontalGPS1 = "positiva"
        End If
        ' Past the stern, the offset is again the extent, for example 35 with eslora 30.
        If Val(txtDistFrontalGPS1.Text) > sloraganguil Then
            orientacionfrontalGPS1 = Val(txtDistFrontalGPS1.Text)
            modalidadfrontalGPS1 = "positiva"
        End If


        If Val(txtDistFrontalGPS2.Text) < 0 Then
            ' The same three cases for GPS2 are computed in every mode; the tests below decide
            ' whether it counts.
            orientacionfrontalGPS2 = Math.Abs(Val(txtDistFrontalGPS2.Text)) + sloraganguil
            modalidadfrontalGPS2 = "negativa"
        Else
            orientacionfrontalGPS2 = Val(txtDistFrontalGPS2.Text)
            modalidadfrontalGPS2 = "positiva"
        End If
        If Val(txtDistFrontalGPS2.Text) > sloraganguil Then
            orientacionfrontalGPS2 = Val(txtDistFrontalGPS2.Text)
            modalidadfrontalGPS2 = "positiva"
        End If


        ' altura_total starts at the eslora and grows to the farthest antenna extent; the
        ' direction of whichever wins decides below whether the bow is shifted down.
        slora_altura = sloraganguil
        altura_total = slora_altura

        ' Because the test uses >=, a GPS1 extent equal to the eslora also takes over, together
        ' with its direction.
        If orientacionfrontalGPS1 >= slora_altura Then
            altura_total = orientacionfrontalGPS1
            modalidadfrontalganguil = modalidadfrontalGPS1
        End If

        ' GPS2 counts only in "2 GPS" mode, and only if it reaches at least as far as both GPS1
        ' and the eslora.
        If modalidad = 3 And orientacionfrontalGPS2 >= orientacionfrontalGPS1 And orientacionfrontalGPS2 >= slora_altura Then
            altura_total = orientacionfrontalGPS2

            modalidadfrontalganguil = modalidadfrontalGPS2
        End If


        ' When one antenna lies ahead of the bow and the other at or past the stern, the two
        ' extents are added and the direction set to "negativa". This test has no mode check, so
        ' the GPS2 text box takes part in every mode.
        If (orientacionfrontalGPS1 >= slora_altura And modalidadfrontalGPS1 = "positiva" And orientacionfrontalGPS2 >= slora_altura And modalidadfrontalGPS2 = "negativa") Or
            (orientacionfrontalGPS1 >= slora_altura And modalidadfrontalGPS1 = "negativa" And orientacionfrontalGPS2 >= slora_altura And modalidadfrontalGPS2 = "positiva") Then
            altura_total = orientacionfrontalGPS1 + orientacionfrontalGPS2
            modalidadfrontalganguil = "negativa"
        End If


        ' - Escala de la imagen
        ' -----------------------
        If alturaUtilPantalla / altura_total < anchoUtilPantalla / ancho_total Then

            ' The smaller of the two ratios is used so that both length and width fit. For
            ' example, 306 px over 30 gives 10.2 and 182 px over 10 gives 18.2, so the scale is
            ' 10.2 px per unit.
            escalaGanguil = alturaUtilPantalla / altura_total
        Else

            escalaGanguil = anchoUtilPantalla / ancho_total
        End If

        ' Drawn length in pixels of the whole extent; when the scale was chosen by height it
        ' equals alturaUtilPantalla.
        largo_slora = altura_total * escalaGanguil

        '4. Obtenemos incremento
        '------------------------------------------
        y2 = (PictureGanguil.Height - (largo_slora)) / 2

        'Ajustamos centro giro a proa del gánguil
        If altura_total > slora_altura And modalidadfrontalganguil = "negativa" Then
            ' With an antenna ahead of the bow, the bow is moved down by that overhang so the
            ' antenna stays in the picture. For example, eslora 30 and GPS1 frontal −4 give an
            ' extent of 34 and a scale of 9; y2 = (386 − 306) / 2 = 40, plus 4 × 9 gives 76, and
            ' the antenna lands at 76 − 36 = 40.
            y2 = y2 + ((altura_total - slora_altura) * escalaGanguil)
        End If

        ' y2 is an Integer, so the centring offset is rounded to whole pixels before it becomes
        ' increyGan.
        increyGan = y2
        ' Horizontal centre, matching the white centre line drawn earlier.
        increxGan = Math.Truncate(PictureGanguil.Width / 2)

        ' FORMA DEL GÁNGUIL
        ' ----------------------

        pinta_recta3(g_ganguil, increxGan - (mangaganguil / 2 * escalaGanguil), increyGan + (sloraganguil * escalaGanguil), increxGan + (mangaganguil / 2 * escalaGanguil), increyGan + (sloraganguil * escalaGanguil), 1, 2, Color.Blue, 255)
        ' The hull sides run from the stern line up to manga/8 aft of the bow, and the two lines
        ' after them close the outline at the bow tip (increxGan, increyGan).
        pinta_recta3(g_ganguil, increxGan - (mangaganguil / 2 * escalaGanguil), increyGan + (sloraganguil * escalaGanguil), increxGan - (mangaganguil / 2 * escalaGanguil), increyGan + (mangaganguil / 8 * escalaGanguil), 1, 1, Color.Blue, 255)
        pinta_recta3(g_ganguil, increxGan + (mangaganguil / 2 * escalaGanguil), increyGan + (sloraganguil * escalaGanguil), increxGan + (mangaganguil / 2 * escalaGanguil), increyGan + (mangaganguil / 8 * escalaGanguil), 1, 1, Color.Blue, 255)
        pinta_recta3(g_ganguil, increxGan - (mangaganguil / 2 * escalaGanguil), increyGan + (mangaganguil / 8 * escalaGanguil), increxGan, increyGan, 1, 1, Color.Blue, 255)
        pinta_recta3(g_ganguil, increxGan + (mangaganguil / 2 * escalaGanguil), increyGan + (mangaganguil / 8 * escalaGanguil), increxGan, increyGan, 1, 1, Color.Blue, 255)

        ' RECTANGULO CANTARA
        ' ----------------------
        pinta_recta3(g_ganguil, increxGan - (anchocantara / 2 * escalaGanguil), increyGan + (distproacantara * escalaGanguil), increxGan + (anchocantara / 2 * escalaGanguil), increyGan + (distproacantara * escalaGanguil), 1, 2, Color.Green, 255)
        ' Hold outline in model units: cross lines at distproacantara and at distproacantara +
        ' largocantara from the bow, with sides at ±anchocantara/2 from the centre line.
        pinta_recta3(g_ganguil, increxGan - (anchocantara / 2 * escalaGanguil), increyGan + ((distproacantara + largocantara) * escalaGanguil), increxGan + (anchocantara / 2 * escalaGanguil), increyGan + ((distproacantara + largocantara) * escalaGanguil), 1, 2, Color.Green, 255)
        pinta_recta3(g_ganguil, increxGan - (anchocantara / 2 * escalaGanguil), increyGan + (distproacantara * escalaGanguil), increxGan - (anchocantara / 2 * escalaGanguil), increyGan + ((distproacantara + largocantara) * escalaGanguil), 1, 2, Color.Green, 255)
        pinta_recta3(g_ganguil, increxGan + (anchocantara / 2 * escalaGanguil), increyGan + (distproacantara * escalaGanguil), increxGan + (anchocantara / 2 * escalaGanguil), increyGan + ((distproacantara + largocantara) * escalaGanguil), 1, 2, Color.Green, 255)

        ' PATRON Y MOVIL
        ' ----------------------
        ' Patron
        If comboModalidad.SelectedIndex = 0 Then

            ' In "1 GPS" mode, a red ±5 px cross marks the hold centre on the centre line, in
            ' place of an antenna.
            pinta_recta3(g_ganguil, increxGan - 5, increyGan + ((distproacantara + (largocantara / 2)) * escalaGanguil), increxGan + 5, increyGan + ((distproacantara + (largocantara / 2)) * escalaGanguil), 1, 2, Color.Red, 255)
            pinta_recta3(g_ganguil, increxGan, increyGan + ((distproacantara + (largocantara / 2)) * escalaGanguil) - 5, increxGan, increyGan + ((distproacantara + (largocantara / 2)) * escalaGanguil) + 5, 1, 2, Color.Red, 255)
            '--------------------------------------------------------------------------------------
        Else

            ' Red ±5 px cross at GPS1's offsets: a positive lateral value draws right of the
            ' centre line, and a negative frontal value above the bow.
            rutpunto(txtDistLateralGPS1.Text)
            rutpunto(txtDistFrontalGPS1.Text)
            distLateralGPS1 = Val(txtDistLateralGPS1.Text)
            distFrontalGPS1 = Val(txtDistFrontalGPS1.Text)


            pinta_recta3(g_ganguil, increxGan + (distLateralGPS1 * escalaGanguil) - 5, increyGan + (distFrontalGPS1 * escalaGanguil), increxGan + (distLateralGPS1 * escalaGanguil) + 5, increyGan + (distFrontalGPS1 * escalaGanguil), 1, 2, Color.Red, 255)
            pinta_recta3(g_ganguil, increxGan + (distLateralGPS1 * escalaGanguil), increyGan + (distFrontalGPS1 * escalaGanguil) - 5, increxGan + (distLateralGPS1 * escalaGanguil), increyGan + (distFrontalGPS1 * escalaGanguil) + 5, 1, 2, Color.Red, 255)

            ' GPS2 is drawn, in yellow, only in "2 GPS" mode.
            If comboModalidad.SelectedIndex = 2 Then

                rutpunto(txtDistLateralGPS2.Text)
                rutpunto(txtDistFrontalGPS2.Text)

                distlateralGPS2 = Val(txtDistLateralGPS2.Text)
                distFrontalGPS2 = Val(txtDistFrontalGPS2.Text)


                pinta_recta3(g_ganguil, increxGan + (distlateralGPS2 * escalaGanguil) - 5, increyGan + (distFrontalGPS2 * escalaGanguil), increxGan + (distlateralGPS2 * escalaGanguil) + 5, increyGan + (distFrontalGPS2 * escalaGanguil), 1, 2, Color.Yellow, 255)
                pinta_recta3(g_ganguil, increxGan + (distlateralGPS2 * escalaGanguil), increyGan + (distFrontalGPS2 * escalaGanguil) - 5, increxGan + (distlateralGPS2 * escalaGanguil), increyGan + (distFrontalGPS2 * escalaGanguil) + 5, 1, 2, Color.Yellow, 255)
            End If
        End If

        ' COORDENADAS-REFERENCIA DE LAS POSICIONES DEL GPS
        ' -----------------------------------------------------
        Label70.Text = ""
        ' Legend crosses at fixed pixel positions that do not depend on the scale; Label70 was
        ' cleared just above and gets "GPS 2" only in "2 GPS" mode.
        pinta_recta3(g_ganguil, 15, 348, 25, 348, 1, 2, Color.Red, 255)
        pinta_recta3(g_ganguil, 20, 343, 20, 353, 1, 2, Color.Red, 255)
        Label69.Text = "GPS 1"

        If comboModalidad.SelectedIndex = 2 Then
            pinta_recta3(g_ganguil, 15, 370, 25, 370, 1, 2, Color.Yellow, 255)
            pinta_recta3(g_ganguil, 20, 365, 20, 375, 1, 2, Color.Yellow, 255)
            Label70.Text = "GPS 2"
        End If

    End Sub

    ''' <summary>
    ''' Resets the hold fields to black and the message to empty, then paints red the fields that
    ''' break the fit. Both breaches set the same message, frase2.
    ''' </summary>
    Private Sub rut_comprobacion_limites_Cantara()
        labMensaje.Text = ""
        txtDistProaCantara.ForeColor = Color.Black
        txtLargoCantara.ForeColor = Color.Black
        txtAnchoCantara.ForeColor = Color.Black

        ' Equal values pass: for example, distance 5 and length 25 with eslora 30.
        If Val(txtDistProaCantara.Text) + Val(txtLargoCantara.Text) > Val(txtSloraGanguil.Text) Then
            labMensaje.Text = frase2
            txtDistProaCantara.ForeColor = Color.Red
            txtLargoCantara.ForeColor = Color.Red
        End If
        ' Only the width turns red here; the manga field keeps its colour.
        If Val(txtAnchoCantara.Text) > Val(txtMangaGanguil.Text) Then
            labMensaje.Text = frase2
            txtAnchoCantara.ForeColor = Color.Red
        End If
    End Sub

    Private Sub rut_cargarIdioma()
        ' Every caption comes from leeretiqueta under the "cfgGanguil" section.
        Me.Text = leeretiqueta("cfgGanguil", "me")

        grupModoTrabajo.Text = leeretiqueta("cfgGanguil", "grupModoTrabajo")
        lab1.Text = leeretiqueta("cfgGanguil", "lab1")

        grupDimensionesGanguil.Text = leeretiqueta("cfgGanguil", "grupDimensionesGanguil")
        lab2.Text = leeretiqueta("cfgGanguil", "lab2")
        lab3.Text = leeretiqueta("cfgGanguil", "lab3")
        ' The four colour labels all share the "color" key.
        lab4.Text = leeretiqueta("cfgGanguil", "color")
        lab5.Text = leeretiqueta("cfgGanguil", "lab5")

        grupCantara.Text = leeretiqueta("cfgGanguil", "grupCantara")
        lab6.Text = leeretiqueta("cfgGanguil", "lab6")
        lab7.Text = leeretiqueta("cfgGanguil", "lab7")
        lab8.Text = leeretiqueta("cfgGanguil", "lab8")
        lab9.Text = leeretiqueta("cfgGanguil", "color")

        grupGPS1.Text = leeretiqueta("cfgGanguil", "grupGPS1")
        lab10.Text = leeretiqueta("cfgGanguil", "lab10")
        lab11.Text = leeretiqueta("cfgGanguil", "lab11")
        lab12.Text = leeretiqueta("cfgGanguil", "color")

        grupGPS2.Text = leeretiqueta("cfgGanguil", "grupGPS2")
        lab13.Text = leeretiqueta("cfgGanguil", "lab13")
        lab14.Text = leeretiqueta("cfgGanguil", "lab14")
        lab15.Text = leeretiqueta("cfgGanguil", "color")

        grupRumbo.Text = leeretiqueta("cfgGanguil", "grupRumbo")
        lab16.Text = leeretiqueta("cfgGanguil", "lab16")

        Button_Aceptar.Text = leeretiqueta("cfgGanguil", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("cfgGanguil", "Cancelar")

        ' Kept in fields because Aceptar and rut_comprobacion_limites_Cantara show them later.
        frase0 = leeretiqueta("cfgGanguil", "frase0")
        frase1 = leeretiqueta("cfgGanguil", "frase1")
        frase2 = leeretiqueta("cfgGanguil", "frase2")


    End Sub

End Class
