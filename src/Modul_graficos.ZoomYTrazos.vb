' Keeps the drawing's view state for zooming and panning, and provides GDI+ helpers for lines,
' circles, boxes, rotated rectangles and rotated text. calculos_zoom reads the module-level zoom
' code and sets the requested extents xmin/xmax/ymin/ymax. It then calls one of three fit
' routines, which derive escala, the pixel offsets increx/increy and the visible extents
' xminventa..ymaxventa. Accepted results are copied into xminfijo..ymaxfijo, and the next zoom
' step starts from those. conversion_coordenadas maps world points to pixels with these same
' values, and conversion_pixel_coordenada maps a pixel back into coordenadax/coordenaday, the
' centre used by wheel zoom, so a fit has to run before any conversion or drawing that relies on
' escala.
Option Strict Off
Option Explicit On
Partial Module Modul_graficos

    ''' <summary>
    ''' Applies the view change selected by zoom: 0 fits the plan, 1 and 2 zoom in and out about the
    ''' centre, 3 fits a window rectangle, 4 pans, 5 and 6 zoom about the cursor point, and 7 refits
    ''' the current extents; any other value does nothing. Each accepted step ends by copying the
    ''' visible extents into the xminfijo set, so consecutive steps compound.
    ''' </summary>
    Private Sub calculos_zoom()

        Dim xicrecix, xicreciy As Double
        Dim xinicio, xfinal As Double
        Dim yinicio, yfinal As Double
        Dim xxx, yyy As Double
        Dim rate As Double
        Dim realizar As Boolean

        realizar = False


        ' Fits the whole plan with a 20-pixel margin; this branch skips the button limits check,
        ' so it always runs.
        If zoom = 0 Then
            ' zoom a plan
            xmin = xminplan
            xmax = xmaxplan
            ymin = yminplan
            ymax = ymaxplan
            calculo_tamaño_visu()
            xminfijo = xminventa
            xmaxfijo = xmaxventa
            yminfijo = yminventa
            ymaxfijo = ymaxventa

        ElseIf zoom = 1 Then
            ' zoom +
            comprobacion_minimo_maximos_zoom(realizar)
            If realizar = False Then Exit Sub

            ' A quarter of the stored width and height comes off each side, which halves the view:
            ' stored x 0..100 gives xmin 25 and xmax 75.
            xxx = (xmaxfijo - xminfijo) / 4
            yyy = (ymaxfijo - yminfijo) / 4

            xmin = xminfijo + xxx
            xmax = xmaxfijo - xxx
            ymin = yminfijo + yyy
            ymax = ymaxfijo - yyy

            calculo_tamaño_proporcional()

            ' If the fitted view is 0.05 units or less in either direction, the stored extents
            ' stay as they were, so the next step restarts from the last accepted view.
            If (xmaxventa - xminventa) > 0.05 And (ymaxventa - yminventa) > 0.05 Then
                xminfijo = xminventa
                xmaxfijo = xmaxventa
                yminfijo = yminventa
                ymaxfijo = ymaxventa
            End If

        ElseIf zoom = 2 Then
            '   -
            comprobacion_minimo_maximos_zoom(realizar)
            If realizar = False Then Exit Sub

            ' With a near-zero scale, the jump to label 3 lands at the end of this branch and
            ' leaves the extents and the scale unchanged.
            If escala < 0.00001 Then GoTo 3

            ' Half the stored size is added on each side, which doubles the view: stored x 0..100
            ' gives -50..150.
            xxx = (xmaxfijo - xminfijo) / 2
            yyy = (ymaxfijo - yminfijo) / 2

            xmin = xminfijo - xxx
            xmax = xmaxfijo + xxx
            ymin = yminfijo - yyy
            ymax = ymaxfijo + yyy

            calculo_tamaño_proporcional()
            xminfijo = xminventa
            xmaxfijo = xmaxventa
            yminfijo = yminventa
            ymaxfijo = ymaxventa
3:
        ElseIf zoom = 3 Then
            ' The zoom-in button is disabled by comprobacion_minimo_maximos_zoom when the view is
            ' under one unit wide, and while it is disabled, window zoom is blocked.
            If Form1.Toolzoommas.Enabled = False Then Exit Sub

            comprobacion_minimo_maximos_zoom(realizar)
            If realizar = False Then Exit Sub

            ' Saved so a window rectangle with no width or height (the fit skips it), or one giving
            ' 0.05 or less, can be reverted to the previous extents and scale.
            xinicio = xmin
            yinicio = ymin
            xfinal = xmax
            yfinal = ymax
            rate = escala
            xmin = cxxmin
            xmax = cxxmax
            ymin = cyymin
            ymax = cyymax

            calculo_tamaño_proporcional()


            ' The xmax > xmin and ymax > ymin tests also reject a rectangle whose corners arrive
            ' in reverse order.
            If xmax > xmin And ymax > ymin And (xmaxventa - xminventa) > 0.05 And (ymaxventa - yminventa > 0.05) Then
                xminfijo = xminventa
                xmaxfijo = xmaxventa
                yminfijo = yminventa
                ymaxfijo = ymaxventa
            Else
                xmin = xinicio
                ymin = yinicio
                xmax = xfinal
                ymax = yfinal
                escala = rate
            End If

        ElseIf zoom = 4 Then
            ' Panning shifts both ends by desplazX/desplazY and keeps the size, then refits so
            ' that escala and the offsets follow the shifted extents.
            xmin = xmin + desplazX
            xmax = xmax + desplazX
            ymin = ymin + desplazY
            ymax = ymax + desplazY

            calculo_tamaño_proporcional()
            xminfijo = xminventa
            xmaxfijo = xmaxventa
            yminfijo = yminventa
            ymaxfijo = ymaxventa

        ElseIf zoom = 5 Then
            ' Uses the same gate on the zoom-in button as window zoom.
            If Form1.Toolzoommas.Enabled = False Then Exit Sub

            comprobacion_minimo_maximos_zoom(realizar)
            If realizar = False Then Exit Sub

            xinicio = xmin
            yinicio = ymin
            xfinal = xmax
            yfinal = ymax
            rate = escala

            ' Each distance from the cursor point (coordenadax, coordenaday) to a stored edge is
            ' halved, which keeps the cursor at the same fraction of the view: stored x 0..100
            ' with the cursor at 40 gives 20..70, and 40 is still at 0.4 of the width.
            xicrecix = (coordenadax - xminfijo) / 2
            xmin = coordenadax - xicrecix
            xicrecix = (xmaxfijo - coordenadax) / 2
            xmax = coordenadax + xicrecix

            xicreciy = (coordenaday - yminfijo) / 2
            ymin = coordenaday - xicreciy
            xicreciy = (ymaxfijo - coordenaday) / 2
            ymax = coordenaday + xicreciy

            ' The scale doubles directly instead of being refit; calculo_tamaño_rueda then lays
            ' out the view from xmin and escala alone, so the xmax and ymax set above do not bound
            ' what is shown.
            escala = escala * 2

            calculo_tamaño_rueda()

            ' On rejection, the saved extents and scale come back, as in window zoom.
            If (xmaxventa - xminventa) > 0.05 And (ymaxventa - yminventa > 0.05) Then
                xminfijo = xminventa
                xmaxfijo = xmaxventa
                yminfijo = yminventa
                ymaxfijo = ymaxventa
            Else
                xmin = xinicio
                ymin = yinicio
                xmax = xfinal
                ymax = yfinal
                escala = rate
            End If
            ' Setting zoom to -1 makes a repeat call with no new code fall through every branch,
            ' so one wheel step zooms once.
            zoom = -1

        ElseIf zoom = 6 Then
            If Form1.Toolzoommenos.Enabled = False Then Exit Sub

            comprobacion_minimo_maximos_zoom(realizar)
            If realizar = False Then Exit Sub

            ' Applies the same near-zero-scale skip as zoom 2, via label 2; the jump also bypasses
            ' the reset of zoom below.
            If escala < 0.00001 Then GoTo 2

            ' Each distance from the cursor to a stored edge doubles, so stored x 0..100 with the
            ' cursor at 40 becomes -40..160: twice the width, with 40 still at 0.4 of it.
            xicrecix = (coordenadax - xminfijo) * 2
            xmin = coordenadax - xicrecix
            xicrecix = (xmaxfijo - coordenadax) * 2
            xmax = coordenadax + xicrecix

            xicreciy = (coordenaday - yminfijo) * 2
            ymin = coordenaday - xicreciy
            xicreciy = (ymaxfijo - coordenaday) * 2
            ymax = coordenaday + xicreciy

            ' Halving the scale matches the doubled extents; unlike wheel zoom in, this result is
            ' stored without a size check.
            escala = escala / 2

            calculo_tamaño_rueda()

            xminfijo = xminventa
            xmaxfijo = xmaxventa
            yminfijo = yminventa
            ymaxfijo = ymaxventa
            zoom = -1
2:
        ElseIf zoom = 7 Then
            ' Adding zero to every extent leaves them unmoved, so this branch refits them and
            ' renews escala, the offsets and the stored view from the current window size.
            xmin = xmin + 0
            xmax = xmax + 0
            ymin = ymin + 0
            ymax = ymax + 0

            calculo_tamaño_proporcional()
            xminfijo = xminventa
            xmaxfijo = xmaxventa
            yminfijo = yminventa
            ymaxfijo = ymaxventa
        End If
    End Sub

    ''' <summary>
    ''' Sets realizar to say whether a zoom may proceed, and updates the zoom buttons from the
    ''' stored view width xmaxfijo - xminfijo. A width strictly between 1 and 50000 enables every
    ''' zoom button and allows the step.
    ''' </summary>
    Private Sub comprobacion_minimo_maximos_zoom(ByRef realizar As Boolean)
        realizar = True
        If (xmaxfijo - xminfijo > 1) And (xmaxfijo - xminfijo) < 50000 Then
            Form1.Toolzoommas.Enabled = True
            Form1.ToolStripZoomMas.Enabled = True
            Form1.Toolzoommenos.Enabled = True
            Form1.ToolStripZoomMenos.Enabled = True
            Form1.Toolzoomventana.Enabled = True
            Form1.ToolStripZoomVentana.Enabled = True
            realizar = True
            Exit Sub
        End If

        ' A width under 1 blocks only while zoom in is still enabled. This call disables it, so
        ' the next check falls through with realizar True, which lets the zoom-out branches run.
        ' Widths of exactly 1 or 50000 also fall through with realizar True.
        If Form1.Toolzoommas.Enabled = True And (xmaxfijo - xminfijo) < 1 Then
            Form1.Toolzoommas.Enabled = False
            Form1.ToolStripZoomMas.Enabled = False
            Form1.Toolzoomventana.Enabled = False
            Form1.ToolStripZoomVentana.Enabled = False
            Form1.Toolzoommenos.Enabled = True
            Form1.ToolStripZoomMenos.Enabled = True
            realizar = False
            Exit Sub
        End If

        ' Handles the mirror case for a width over 50000: it blocks once while zoom out is
        ' enabled, then disables zoom out.
        If Form1.Toolzoommenos.Enabled = True And (xmaxfijo - xminfijo) > 50000 Then
            Form1.Toolzoommenos.Enabled = False
            Form1.ToolStripZoomMenos.Enabled = False
            Form1.Toolzoommas.Enabled = True
            Form1.ToolStripZoomMas.Enabled = True
            Form1.Toolzoomventana.Enabled = True
            Form1.ToolStripZoomVentana.Enabled = True
            realizar = False
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Fits xmin..xmax, ymin..ymax into the window less a 20-pixel border on each side, taking the
    ''' smaller of the two axis scales so that both axes fit, then centres the leftover space.
    ''' </summary>
    Private Sub calculo_tamaño_visu()

        Dim incrementox, incrementoy As Double
        Dim ancharatio As Double
        Dim altoratio As Double

        ancharatio = xmax - xmin
        altoratio = ymax - ymin

        incrementox = anchuraventana - 40
        incrementoy = alturaventana - 40


        Dim escalax, escalay As Double

        ' For example, an 840x640 window with extents 0..200 by 0..100 gives escalax 800/200 = 4
        ' and escalay 600/100 = 6, so escala is 4.
        escalax = incrementox / ancharatio
        escalay = incrementoy / altoratio


        If escalay < escalax Then
            escala = escalay
        Else
            escala = escalax
        End If

        ' Continuing the example: increx = (800 - 800)/2 + 20 = 20 and increy = (600 - 400)/2 + 20
        ' = 120 pixels.
        increx = (((incrementox - (ancharatio * escala)) / 2) + 20 * 1)
        increy = (((incrementoy - (altoratio * escala)) / 2) + 20 * 1)

        ' The visible extents invert the pixel mapping at the window edges: x runs from -20/4 + 0
        ' = -5 to (840 - 20)/4 = 205, and y from -120/4 = -30 to (640 - 120)/4 = 130.
        xminventa = (0 - increx) / escala + xmin
        xmaxventa = ((anchuraventana - increx) / escala) + xmin
        ' alturaventana - alturaventana reduces to 0, so this is the world y at the bottom pixel
        ' row.
        yminventa = (((alturaventana - alturaventana - increy)) / escala) + ymin
        ymaxventa = (((alturaventana) - increy)) / escala + ymin

    End Sub

    ''' <summary>
    ''' Does the same fit as calculo_tamaño_visu but with no border; the zoom steps that use it are
    ''' 1 to 4 and 7.
    ''' </summary>
    Private Sub calculo_tamaño_proporcional()

        Dim incrementox, incrementoy As Double
        Dim ancharatio As Double
        Dim altoratio As Double

        ancharatio = xmax - xmin
        altoratio = ymax - ymin

        incrementox = anchuraventana
        incrementoy = alturaventana

        ' A zero width or height returns before anything is written, so escala, increx, increy and
        ' the visible extents keep their previous values; window zoom then rejects the flat
        ' rectangle with its own xmax > xmin test.
        If (ancharatio = 0 Or altoratio = 0) Then Exit Sub

        Dim escalax, escalay As Double

        escalax = incrementox / ancharatio
        escalay = incrementoy / altoratio


        If escalay < escalax Then
            escala = escalay
        Else
            escala = escalax
        End If

        ' For example, an 800x600 window with extents 25..75 by 0..100 gives escala = min(16, 6) =
        ' 6, increy 0 and increx (800 - 300)/2 = 250, so x shows from 25 - 250/6 ≈ -16.7 to 25 +
        ' 550/6 ≈ 116.7.
        increy = ((incrementoy - (altoratio * escala)) / 2)
        increx = ((incrementox - (ancharatio * escala)) / 2)

        xminventa = (0 - increx) / escala + xmin
        xmaxventa = ((anchuraventana - increx) / escala) + xmin
        yminventa = (((alturaventana - alturaventana - increy)) / escala) + ymin
        ymaxventa = (((alturaventana) - increy)) / escala + ymin

    End Sub

    ''' <summary>
    ''' Lays out the view with no offsets: the visible extents start at xmin and ymin and span the
    ''' window size divided by escala, so xmin 20, escala 8 and an 800-pixel window show x 20..120.
    ''' Both offsets are left at 0, and later conversions use them.
    ''' </summary>
    Private Sub calculo_tamaño_rueda()

        increx = 0
        increy = 0

        xminventa = (0 - increx) / escala + xmin
        xmaxventa = ((anchuraventana - increx) / escala) + xmin
        yminventa = (((alturaventana - alturaventana - increy)) / escala) + ymin
        ymaxventa = (((alturaventana) - increy)) / escala + ymin

    End Sub

    ''' <summary>
    ''' Draws a line in pixel coordinates with alpha visibilidad; Color.FromArgb accepts alpha
    ''' values from 0 to 255 only. tipolinea 2 to 5 select dash patterns whose lengths GDI+ scales
    ''' by the pen width; any other value leaves the pen solid.
    ''' </summary>
    Public Sub pinta_recta3(ByVal gggdibu As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal tipolinea As Integer, ByVal grosor As Integer, ByVal color As Color, ByVal visibilidad As Integer)

        Dim pprr As New Pen(Color.FromArgb(visibilidad, color), grosor)
        Dim dashValues(3) As Single

        If tipolinea = 1 Then
            pprr.DashStyle = Drawing2D.DashStyle.Solid
        End If
        If tipolinea = 2 Then
            dashValues = New Single(3) {20, 8, 20, 8}
            pprr.DashStyle = Drawing2D.DashStyle.Custom
            pprr.DashPattern = dashValues
        End If
        If tipolinea = 3 Then
            dashValues = New Single(3) {20, 8, 4, 8}
            pprr.DashStyle = Drawing2D.DashStyle.Custom
            pprr.DashPattern = dashValues
        End If
        If tipolinea = 4 Then
            dashValues = New Single(3) {4, 8, 4, 8}
            pprr.DashStyle = Drawing2D.DashStyle.Custom
            pprr.DashPattern = dashValues
        End If
        If tipolinea = 5 Then
            dashValues = New Single(3) {4, 16, 4, 16}
            pprr.DashStyle = Drawing2D.DashStyle.Custom
            pprr.DashPattern = dashValues
        End If

        ' A coordinate beyond ±982000000 at either end skips the draw, and the pen is disposed on
        ' that path too.
        If x1 > 982000000 Or x2 > 982000000 Or y1 > 982000000 Or y2 > 982000000 Then pprr.Dispose() : Exit Sub
        If x1 < -982000000 Or x2 < -982000000 Or y1 < -982000000 Or y2 < -982000000 Then pprr.Dispose() : Exit Sub

        gggdibu.DrawLine(pprr, x1, y1, x2, y2)
        pprr.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a largo x ancho rectangle centred on (x1, y1) and rotated by orientacion_grados about
    ''' that centre. presentacion 1 gives an outline in colordibu at width grosor, plus two 1-pixel
    ''' lines from the lower corners to the middle of the upper edge; other values fill with
    ''' colordibu and edge the shape in colorborde.
    ''' </summary>
    Public Sub nuevoDrawRotatedRectangulo(ByVal gr As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal largo As Single, _
    ByVal ancho As Single, ByVal tipolinea As Integer, ByVal grosor As Integer, ByVal presentacion As Integer, ByVal colordibu As System.Drawing.Color, ByVal colorborde As System.Drawing.Color, ByVal visibilidad As Integer, ByVal orientacion_grados As Single)

        Dim pprr As New Pen(Color.FromArgb(visibilidad, colordibu), grosor)
        Dim pprr_circulo As New Pen(Color.FromArgb(visibilidad, colordibu), 1)
        Dim pprr_borde As New Pen(Color.FromArgb(visibilidad, colorborde), 1)
        ' The fill brush takes colordibu as passed, without the visibilidad alpha that the pens
        ' get.
        Dim myBrush2 As New SolidBrush(colordibu)
        Dim xpivote As Double
        Dim ypivote As Double

        xpivote = x1
        ypivote = y1

        If tipolinea = 1 Then
            pprr.DashStyle = Drawing2D.DashStyle.Solid
        End If
        ' Appending translate, rotate and translate turns the device space about the pivot. The
        ' same three steps with the angle negated, appended after drawing, cancel it, so later
        ' drawing on gr is unrotated up to float rounding.
        gr.TranslateTransform(-xpivote, -ypivote, Drawing2D.MatrixOrder.Append)
        gr.RotateTransform(orientacion_grados, Drawing2D.MatrixOrder.Append)
        gr.TranslateTransform(xpivote, ypivote, Drawing2D.MatrixOrder.Append)
        If presentacion = 1 Then
            gr.DrawRectangle(pprr, x1 - largo / 2, y1 - ancho / 2, largo, ancho)
            gr.DrawLine(pprr_circulo, x1 - largo / 2, y1 + ancho / 2, x1, y1 - ancho / 2)
            gr.DrawLine(pprr_circulo, x1 + largo / 2, y1 + ancho / 2, x1, y1 - ancho / 2)
        Else
            gr.FillRectangle(myBrush2, x1 - largo / 2, y1 - ancho / 2, largo, ancho)
            gr.DrawRectangle(pprr_borde, x1 - largo / 2, y1 - ancho / 2, largo, ancho)
        End If
        gr.TranslateTransform(-xpivote, -ypivote, Drawing2D.MatrixOrder.Append)
        gr.RotateTransform(-orientacion_grados, Drawing2D.MatrixOrder.Append)
        gr.TranslateTransform(xpivote, ypivote, Drawing2D.MatrixOrder.Append)
        pprr.Dispose() : pprr_circulo.Dispose() : pprr_borde.Dispose() : myBrush2.Dispose()
    End Sub


    ''' <summary>
    ''' Draws the same rotated, centred rectangle, but one pen in colorborde at width grosor draws
    ''' the outline in both modes; presentacion values other than 1 fill with colordibu first.
    ''' </summary>
    Public Sub nuevoDrawRotatedRectanguloCuadricula(ByVal gr As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal largo As Single, _
ByVal ancho As Single, ByVal tipolinea As Integer, ByVal grosor As Integer, ByVal presentacion As Integer, ByVal colordibu As System.Drawing.Color, ByVal colorborde As System.Drawing.Color, ByVal visibilidad As Integer, ByVal orientacion_grados As Single)

        Dim pprr As New Pen(Color.FromArgb(visibilidad, colorborde), grosor)
        Dim myBrush2 As New SolidBrush(colordibu)
        Dim xpivote As Double
        Dim ypivote As Double

        xpivote = x1
        ypivote = y1

        If tipolinea = 1 Then
            pprr.DashStyle = Drawing2D.DashStyle.Solid
        End If
        gr.TranslateTransform(-xpivote, -ypivote, Drawing2D.MatrixOrder.Append)
        gr.RotateTransform(orientacion_grados, Drawing2D.MatrixOrder.Append)
        gr.TranslateTransform(xpivote, ypivote, Drawing2D.MatrixOrder.Append)
        If presentacion = 1 Then
            gr.DrawRectangle(pprr, x1 - largo / 2, y1 - ancho / 2, largo, ancho)
        Else
            gr.FillRectangle(myBrush2, x1 - largo / 2, y1 - ancho / 2, largo, ancho)
            gr.DrawRectangle(pprr, x1 - largo / 2, y1 - ancho / 2, largo, ancho)
        End If
        gr.TranslateTransform(-xpivote, -ypivote, Drawing2D.MatrixOrder.Append)
        gr.RotateTransform(-orientacion_grados, Drawing2D.MatrixOrder.Append)
        gr.TranslateTransform(xpivote, ypivote, Drawing2D.MatrixOrder.Append)
        pprr.Dispose() : myBrush2.Dispose()
    End Sub

    ''' <summary>
    ''' Draws txt with its top-left corner at (x, y), rotated by angle_degrees about that corner,
    ''' using the same append-and-cancel transform as the rectangles. The font is built from
    ''' fuentetex at tamtex points and disposed here; the_brush belongs to the caller.
    ''' </summary>
    Public Sub nuevoDrawRotatedText(ByVal gr As System.Drawing.Graphics, ByVal fuentetex As String, ByVal tamtex As Integer, ByVal the_brush As System.Drawing.Brush, ByVal txt As String, _
    ByVal x As Integer, ByVal y As Integer, ByVal angle_degrees As Single)

        Dim the_format As New StringFormat()
        Dim grafico_fuente As New Font(fuentetex, tamtex)

        gr.TranslateTransform(-x, -y, Drawing2D.MatrixOrder.Append)
        gr.RotateTransform(angle_degrees, Drawing2D.MatrixOrder.Append)
        gr.TranslateTransform(x, y, Drawing2D.MatrixOrder.Append)

        the_format.Alignment = StringAlignment.Near
        the_format.LineAlignment = StringAlignment.Near
        ' The anti-aliased hint is set on gr and not restored, so it stays in force for later text
        ' drawn on it.
        gr.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        gr.DrawString(txt, grafico_fuente, the_brush, x, y, the_format)

        gr.TranslateTransform(-x, -y, Drawing2D.MatrixOrder.Append)
        gr.RotateTransform(-angle_degrees, Drawing2D.MatrixOrder.Append)
        gr.TranslateTransform(x, y, Drawing2D.MatrixOrder.Append)
        the_format.Dispose() : grafico_fuente.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a circle of radius radio centred at (x1, y1): tipolinea 0 or below fills it, and above
    ''' 0 outlines it, with 1 solid and 2 to 5 dashed as in pinta_recta3.
    ''' </summary>
    Public Sub pinta_circulo3(ByVal gggdibu As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal radio As Single, ByVal tipolinea As Integer, ByVal grosor As Integer, ByVal color As Color, ByVal visibilidad As Integer)

        Dim x_esquina_sup_izq As Single
        Dim y_esquina_sup_izq As Single
        Dim ancho_circulo As Single
        Dim alto_circulo As Single
        Dim pprr As New Pen(Color.FromArgb(visibilidad, color), grosor)
        Dim myBrush2 As New SolidBrush(Color.FromArgb(visibilidad, color))
        Dim dashValues(3) As Single


        If tipolinea = 2 Then
            dashValues = New Single(3) {20, 8, 20, 8}
        End If
        If tipolinea = 3 Then
            dashValues = New Single(3) {20, 8, 4, 8}
        End If
        If tipolinea = 4 Then
            dashValues = New Single(3) {4, 8, 4, 8}
        End If
        If tipolinea = 5 Then
            dashValues = New Single(3) {4, 16, 4, 16}
        End If

        If tipolinea <= 1 Then
            pprr.DashStyle = Drawing2D.DashStyle.Solid
        Else
            pprr.DashStyle = Drawing2D.DashStyle.Custom
            pprr.DashPattern = dashValues
        End If


        ' GDI+ takes the bounding square, so the corner is the centre minus radio and the side is
        ' 2 * radio: centre (100, 50) with radius 10 gives a 20-pixel square from (90, 40).
        x_esquina_sup_izq = x1 - radio
        y_esquina_sup_izq = y1 - radio
        ancho_circulo = 2 * radio
        alto_circulo = 2 * radio

        ' Only the centre is range-checked, not the radius.
        If x1 > 982000000 Or y1 > 982000000 Then pprr.Dispose() : myBrush2.Dispose() : Exit Sub
        If x1 < -982000000 Or y1 < -982000000 Then pprr.Dispose() : myBrush2.Dispose() : Exit Sub

        If tipolinea > 0 Then
            gggdibu.DrawArc(pprr, x_esquina_sup_izq, y_esquina_sup_izq, ancho_circulo, alto_circulo, 0, 360)
        Else
            gggdibu.FillEllipse(myBrush2, x_esquina_sup_izq, y_esquina_sup_izq, ancho_circulo, alto_circulo)
        End If
        pprr.Dispose() : myBrush2.Dispose()

    End Sub


    ''' <summary>
    ''' Outlines a rectangle whose top-left corner is (x1, y1), with the same dash codes as
    ''' pinta_recta3; only that corner is range-checked.
    ''' </summary>
    Public Sub pinta_cuadro3(ByVal gggdibu As System.Drawing.Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal ancho As Single, ByVal alto As Single, ByVal tipolinea As Integer, ByVal grosor As Integer, ByVal color As Color, ByVal visibilidad As Integer)

        Dim pprr As New Pen(Color.FromArgb(visibilidad, color), grosor)
        Dim dashValues(3) As Single


        If tipolinea = 1 Then
            pprr.DashStyle = Drawing2D.DashStyle.Solid
        End If
        If tipolinea = 2 Then
            dashValues = New Single(3) {20, 8, 20, 8}
            pprr.DashStyle = Drawing2D.DashStyle.Custom
            pprr.DashPattern = dashValues
        End If
        If tipolinea = 3 Then
            dashValues = New Single(3) {20, 8, 4, 8}
            pprr.DashStyle = Drawing2D.DashStyle.Custom
            pprr.DashPattern = dashValues
        End If
        If tipolinea = 4 Then
            dashValues = New Single(3) {4, 8, 4, 8}
            pprr.DashStyle = Drawing2D.DashStyle.Custom
            pprr.DashPattern = dashValues
        End If
        If tipolinea = 5 Then
            dashValues = New Single(3) {4, 16, 4, 16}
            pprr.DashStyle = Drawing2D.DashStyle.Custom
            pprr.DashPattern = dashValues
        End If


        If x1 > 982000000 Or y1 > 982000000 Then pprr.Dispose() : Exit Sub
        If x1 < -982000000 Or y1 < -982000000 Then pprr.Dispose() : Exit Sub

        gggdibu.DrawRectangle(pprr, x1, y1, ancho, alto)
        pprr.Dispose()

    End Sub

    ''' <summary>
    ''' Maps a world point to window pixels: it rotates the point by angulogiroRad about the centre
    ''' of xmin..xmax, ymin..ymax, scales by escala, adds increx/increy and flips y so that it grows
    ''' downward. With no rotation, extents 0..100, escala 4, zero offsets and a 600-pixel-high
    ''' window, (10, 20) maps to x 40 and y 600 - 80 - 3 = 517.
    ''' </summary>
    Public Sub conversion_coordenadas(ByVal xx1 As Double, ByVal yy1 As Double, ByRef xextremo1 As Double, ByRef yextremo1 As Double)

        Dim x1, y1 As Double
        Dim xc, yc As Double
        Dim angulo As Double
        Dim x11, y11 As Double
        Dim xcoor As Double
        Dim ycoor As Double
        ' xc and yc are half-sizes, so subtracting xmin and xc puts the origin at the centre of
        ' the extents for the rotation, and adding them back afterwards restores it.
        xc = (xmax - xmin) / 2
        yc = (ymax - ymin) / 2
        angulo = angulogiroRad
        x1 = xx1 - xmin - xc
        y1 = yy1 - ymin - yc
        xcoor = x1 * Math.Cos(angulo) - y1 * Math.Sin(angulo)
        ycoor = x1 * Math.Sin(angulo) + y1 * Math.Cos(angulo)
        xcoor = xcoor + xc
        ycoor = ycoor + yc

        x11 = (xcoor * escala) + increx
        y11 = ((ycoor * escala)) + increy

        xextremo1 = x11
        yextremo1 = y11

        ' The y flip subtracts a further 3 pixels; conversion_pixel_coordenada removes the same 3.
        yextremo1 = alturaventana - yextremo1 - 3

    End Sub

    ''' <summary>
    ''' Applies the mapping above to both ends of a segment, reading the view state once for the
    ''' pair.
    ''' </summary>
    Public Sub conversion_coordenadas(ByVal xx1 As Double, ByVal yy1 As Double, ByVal xx2 As Double, ByVal yy2 As Double, ByRef xextremo1 As Double, ByRef yextremo1 As Double, ByRef xextremo2 As Double, ByRef yextremo2 As Double)

        Dim xc, yc As Double
        Dim angulo As Double
        Dim x11, y11 As Double
        Dim x22, y22 As Double
        Dim x1, y1 As Double
        Dim x2, y2 As Double
        Dim xcoor, ycoor As Double


        xc = (xmax - xmin) / 2
        yc = (ymax - ymin) / 2
        angulo = angulogiroRad

        x1 = xx1 - xmin - xc
        y1 = yy1 - ymin - yc
        xcoor = x1 * Math.Cos(angulo) - y1 * Math.Sin(angulo)
        ycoor = x1 * Math.Sin(angulo) + y1 * Math.Cos(angulo)
        xcoor = xcoor + xc
        ycoor = ycoor + yc

        x11 = (xcoor * escala) + increx
        y11 = ((ycoor * escala)) + increy

        x2 = xx2 - xmin - xc
        y2 = yy2 - ymin - yc
        xcoor = x2 * Math.Cos(angulo) - y2 * Math.Sin(angulo)
        ycoor = x2 * Math.Sin(angulo) + y2 * Math.Cos(angulo)

        xcoor = xcoor + xc
        ycoor = ycoor + yc

        x22 = (xcoor * escala) + increx
        y22 = ((ycoor * escala)) + increy

        xextremo1 = x11
        yextremo1 = y11
        xextremo2 = x22
        yextremo2 = y22

        yextremo1 = alturaventana - yextremo1 - 3
        yextremo2 = alturaventana - yextremo2 - 3

    End Sub

    ''' <summary>
    ''' Maps a mouse pixel back to world coordinates in the module-level coordenadax and
    ''' coordenaday, the point the wheel-zoom branches centre on. The pixel is first rotated by
    ''' angulo (radians, as Math.Cos takes) about (Xmediopixel, Ymediopixel); then the offsets,
    ''' scale and y flip of conversion_coordenadas are undone, so with the example values there,
    ''' pixel (40, 517) gives (10, 20).
    ''' </summary>
    Public Sub conversion_pixel_coordenada(ByVal Xpixel As Integer, ByVal Ypixel As Integer, ByVal Xmediopixel As Integer, ByVal Ymediopixel As Integer, ByVal angulo As Single, ByRef Xcoor As Double, ByRef Ycoor As Double)

        Dim xx As Single
        Dim yy As Single
        Dim x, y As Double


        x = Xpixel - Xmediopixel
        y = Ypixel - Ymediopixel
        xx = x * Math.Cos(angulo) - y * Math.Sin(angulo)
        ' xx and yy are Single, so the rotated pixel is held at single precision.
        yy = x * Math.Sin(angulo) + y * Math.Cos(angulo)
        xx = xx + Xmediopixel
        yy = yy + Ymediopixel
        coordenadax = ((xx - increx) / escala) + xmin
        coordenaday = (((alturaventana) - yy - 3 - increy) / escala) + ymin

    End Sub
    ''' <summary>
    ''' Every matched range works out to 360 - ang, so 45 gives 315 and 120 gives 240. Exactly 180
    ''' and values outside 0..360 match no test, which leaves angimagen as the caller passed it.
    ''' </summary>
    Public Sub imagen_angul(ByVal ang As Double, ByRef angimagen As Double)

        If ang >= 0 And ang <= 90 Then angimagen = 360 - ang
        If ang >= 270 And ang <= 360 Then angimagen = 360 - ang
        If ang > 90 And ang < 180 Then angimagen = 270 - (ang - 90)
        If ang > 180 And ang < 270 Then angimagen = 90 + (270 - ang)

    End Sub
    ''' <summary>
    ''' Returns in angulorad the direction from the centre to the point, in radians from 0 up to 2π,
    ''' counted from the positive x axis toward positive y. The absolute tangent gives a
    ''' first-quadrant angle, and the sign tests then move it to the right quadrant: centre (0, 0)
    ''' and point (-1, 1) give atan(1) = π/4, then π - π/4 = 3π/4.
    ''' </summary>
    Public Sub halla_ang_rad(ByVal xcentro As Double, ByVal ycentro As Double, ByVal xcirculo As Double, ByVal ycirculo As Double, ByRef angulorad As Double)

        Dim pi As Double
        Dim tang As Double
        Dim cateto_enfrente As Double
        Dim cateto_al_lado As Double

        pi = 3.1415926535

        cateto_enfrente = ycirculo - ycentro
        cateto_al_lado = xcirculo - xcentro

        ' A zero x difference becomes 0.000001 before the division, so a point straight above gets
        ' an atan close to π/2, and a point straight below reaches close to 3π/2 through the
        ' quadrant rules.
        If cateto_al_lado = 0 Then cateto_al_lado = 0.000001
        tang = cateto_enfrente / cateto_al_lado
        If tang < 0 Then tang = -tang
        angulorad = Math.Atan(tang)
        If cateto_al_lado < 0 And cateto_enfrente > 0 Then angulorad = pi - angulorad
        If cateto_al_lado < 0 And cateto_enfrente < 0 Then angulorad = pi + angulorad
        If cateto_al_lado > 0 And cateto_enfrente < 0 Then angulorad = 2 * pi - angulorad

        If cateto_al_lado = 0 And cateto_enfrente > 0 Then angulorad = pi / 2
        If cateto_al_lado = 0 And cateto_enfrente < 0 Then angulorad = 3 * pi / 2

        ' With no y difference, no quadrant rule fires, because each one needs a nonzero y sign,
        ' so these two lines set 0 or π; a point equal to the centre gets 0 from atan(0).
        If cateto_enfrente = 0 And cateto_al_lado > 0 Then angulorad = 0
        If cateto_enfrente = 0 And cateto_al_lado < 0 Then angulorad = pi

    End Sub


End Module
