''' <summary>
''' Keeps the screen coordinates, colours, line types, thicknesses and on/off flags of the overlays
''' drawn over the plan view, and draws them in dibujar_Moviles. Besides these public fields, the
''' drawing reads a few shared values such as oProyecto, Bmp_copia and the GPS minimum-state flags.
''' Each draw builds a new bitmap the size of Form1.ventaplan and shows it. It copies Bmp_copia onto
''' that bitmap, then paints the enabled overlays in a fixed order, so later ones land on top. GPS
''' markers, cell outlines, the cell orientation line and the hull hang on GPSactivo, the mode and
''' the GPS connection fields; the measuring, capture, zoom and mesh overlays hang only on their own
''' flags.
''' </summary>
Public Class cMoviles
    ''' <summary>
    ''' Each receiver's marker is drawn only while its conectado flag is True. In mode 2, the block
    ''' behind the connection test also needs GPS2 connected.
    ''' </summary>
    Public GPS1conectado, GPS2conectado As Boolean
    ''' <summary>
    ''' An estado of -1 keeps the located-cell, orientation and hull overlays from being drawn; see
    ''' the connection test in dibujar_Moviles.
    ''' </summary>
    Public GPS1estado, GPS2estado As Integer

    ''' <summary>
    ''' Only extremo1 of each GPS is read when drawing: it is the centre of that receiver's circle
    ''' and cross.
    ''' </summary>
    Public xextremo1GPS1, yextremo1GPS1, xextremo2GPS1, yextremo2GPS1, xextremo1GPS2, yextremo1GPS2, xextremo2GPS2, yextremo2GPS2 As Double
    Public xextremo1corteGPS1, yextremo1corteGPS1, xextremo2corteGPS1, yextremo2corteGPS1, xextremo1corteGPS2, yextremo1corteGPS2, xextremo2corteGPS2, yextremo2corteGPS2 As Single
    ''' <summary>
    ''' radioGPS is both the circle's size argument and the half-length of the cross arms; in mode 3
    ''' it is doubled before use.
    ''' </summary>
    Public radioGPS, grosorlineaGPS As Integer
    ''' <summary>
    ''' In mode 3 every draw overwrites this field with Orange or LimeGreen, and that colour stays
    ''' in the field afterwards.
    ''' </summary>
    Public colorGPS1 As Drawing.Color
    Public colorGPS2 As Drawing.Color
    Public tipolineaGPS, tipolineacruz, tipolineadireccionGPS, grosorGPS, grosorCruz As Integer
    Public colorcorte As Drawing.Color
    Public tipolineacorte, grosorcorte As Integer

    ''' <summary>
    ''' Hull lines: axis, base, two sides and two bow sides, each a pair of end points; in one draw
    ''' all of them share the same colour.
    ''' </summary>
    Public xextremo1eje, yextremo1eje, xextremo2eje, yextremo2eje, xextremo1base, yextremo1base, xextremo2base, yextremo2base As Single
    Public xextremo1L1, yextremo1L1, xextremo2L1, yextremo2L1, xextremo1L2, yextremo1L2, xextremo2L2, yextremo2L2 As Single
    Public xextremo1L1proa, yextremo1L1proa, xextremo2L1proa, yextremo2L1proa, xextremo1L2proa, yextremo1L2proa, xextremo2L2proa, yextremo2L2proa As Single
    Public coloreje, colorganguil As Drawing.Color
    Public tipolineaeje, grosoreje, visibilidad As Integer
    Public tipolineabase, grosorbase As Integer
    Public tipolineaLado, grosorLado, tipolineaLadoproa, grosorLadoproa As Integer

    ''' <summary>
    ''' Four corners of the cantara rectangle, upper/lower and left/right, joined into a closed
    ''' outline.
    ''' </summary>
    Public xextremosupizcantara, yextremosupizcantara, xextremosupdecantara, yextremosupdecantara As Single
    Public xextremoinfizcantara, yextremoinfizcantara, xextremoinfdecantara, yextremoinfdecantara As Single
    Public colorcantara As Drawing.Color
    Public tipolineaCantara, grosorlineaCantara As Integer

    ''' <summary>
    ''' With remarcarCelda = 1 and a loaded grid, points 1 to 4 are joined in the order 1-2-3-4-1,
    ''' so they must be consecutive corners.
    ''' </summary>
    Public celdaLocalizada As Boolean
    Public xextremo1Localiz, yextremo1Localiz, xextremo2Localiz, yextremo2Localiz As Single
    Public xextremo3Localiz, yextremo3Localiz, xextremo4Localiz, yextremo4Localiz As Single
    Public colorLocaliz As Drawing.Color
    Public tipolineaLocaliz, grosorlineaLocaliz, remarcarCelda As Integer

    '1-Orientación de Replanteo
    Public xextremo1replan, yextremo1replan, xextremo2replan, yextremo2replan As Double    'puntos extremos de la recta del rumbo
    Public colorOrientaReplanteo As Drawing.Color
    Public tipolineaOrientaReplanteo, grosorOrientaReplanteo As Integer

    'Orientar a celda
    Public xextremo1LocalizCeldaReplanteo, yextremo1LocalizCeldaReplanteo, xextremo2LocalizCeldaReplanteo, yextremo2LocalizCeldaReplanteo As Single
    Public xextremo3LocalizCeldaReplanteo, yextremo3LocalizCeldaReplanteo, xextremo4LocalizCeldaReplanteo, yextremo4LocalizCeldaReplanteo As Single
    Public colorLocalizCeldaReplanteo As Drawing.Color
    ''' <summary>
    ''' remarcarCeldaReplanteo = 1 outlines the four LocalizCeldaReplanteo corners, but only while
    ''' OrientaCeldaactivo is on and the connection test passes.
    ''' </summary>
    Public tipolineaLocalizCeldaReplanteo, grosorlineaLocalizCeldaReplanteo, remarcarCeldaReplanteo As Integer
    Public xextremo1orienta, yextremo1orienta, xextremo2orienta, yextremo2orienta As Double    'puntos extremos de la recta del rumbo
    Public colorOrientaCelda As Drawing.Color
    Public tipolineaOrientaCelda, grosorOrientaCelda As Integer

    '2-Medir 
    Public xextremo1medir, yextremo1medir, xextremo2medir, yextremo2medir As Double    'puntos extremos del radio
    Public colormedir As Drawing.Color
    Public tipolineamedir, grosormedir As Integer

    ''' <summary>
    ''' Mesh rectangle corners, drawn under cuadroMallaactivo together with the measuring segment.
    ''' </summary>
    Public xextremosupizMalla, yextremosupizMalla, xextremosupdeMalla, yextremosupdeMalla As Single
    Public xextremoinfizMalla, yextremoinfizMalla, xextremoinfdeMalla, yextremoinfdeMalla As Single
    Public colorMalla As Drawing.Color
    Public tipolineaMalla, grosorMalla As Integer

    '3-Círculo de selección
    Public xextremo1circulocaptura, yextremo1circulocaptura, radiocirculocaptura As Double
    Public colorcirculocaptura As Drawing.Color
    Public tipolineacirculocaptura, grosorcirculocaptura As Integer

    '4-Cuadro de selección
    Public xextremo1cuadrocaptura, yextremo1cuadrocaptura, anchuracuadrocaptura, alturacuadrocaptura As Double
    Public colorcuadrocaptura As Drawing.Color
    Public tipolineacuadrocaptura, grosorcuadrocaptura As Integer
    Public capturar As Boolean = False
    Public tipoPuntcapturado As String

    '5-Cuadro_zoom
    Public xextremo1cuadrozoom, yextremo1cuadrozoom, anchuracuadrozoom, alturacuadrozoom As Double
    Public colorcuadrozoom As Drawing.Color
    Public tipolineacuadrozoom, grosorcuadrozoom As Integer

    ''' <summary>
    ''' These flags switch the overlays on and off. New clears all but cuadroMallaactivo, which
    ''' starts False by default anyway.
    ''' </summary>
    Public GPSactivo, OrientaReplanteoactivo, OrientaCeldaactivo, Medicionactivo As Boolean
    Public circulocapturaactivo, cuadrocapturaactivo, cuadrozoomactivo, cuadroMallaactivo As Boolean

    ''' <summary>
    ''' Resets geometry and styles to zero and colours to Azure. Fields it does not touch, such as
    ''' the cantara, cell, mesh and GPS connection fields, keep the language default: 0, False or an
    ''' empty Color.
    ''' </summary>
    Public Sub New()
        xextremo1GPS1 = 0
        yextremo1GPS1 = 0
        xextremo2GPS1 = 0
        yextremo2GPS1 = 0
        xextremo1GPS2 = 0
        yextremo1GPS2 = 0
        xextremo2GPS2 = 0
        yextremo2GPS2 = 0
        xextremo1corteGPS1 = 0
        yextremo1corteGPS1 = 0
        xextremo2corteGPS1 = 0
        yextremo2corteGPS1 = 0
        xextremo1corteGPS2 = 0
        yextremo1corteGPS2 = 0
        xextremo2corteGPS2 = 0
        yextremo2corteGPS2 = 0
        radioGPS = 0
        grosorlineaGPS = 0
        colorGPS1 = Drawing.Color.Azure
        colorGPS2 = Drawing.Color.Azure
        tipolineaGPS = 0
        tipolineacruz = 0
        tipolineadireccionGPS = 0
        grosorGPS = 0
        grosorCruz = 0
        colorcorte = Drawing.Color.Azure
        tipolineacorte = 0
        grosorcorte = 0
        xextremo1eje = 0
        yextremo1eje = 0
        xextremo2eje = 0
        yextremo2eje = 0
        xextremo1base = 0
        yextremo1base = 0
        xextremo2base = 0
        yextremo2base = 0
        xextremo1L1 = 0
        yextremo1L1 = 0
        xextremo2L1 = 0
        yextremo2L1 = 0
        xextremo1L2 = 0
        yextremo1L2 = 0
        xextremo2L2 = 0
        yextremo2L2 = 0
        xextremo1L1proa = 0
        yextremo1L1proa = 0
        xextremo2L1proa = 0
        yextremo2L1proa = 0
        xextremo1L2proa = 0
        yextremo1L2proa = 0
        xextremo2L2proa = 0
        yextremo2L2proa = 0
        coloreje = Drawing.Color.Azure
        colorganguil = Drawing.Color.Azure
        tipolineaeje = 0
        grosoreje = 0
        visibilidad = 0
        tipolineabase = 0
        grosorbase = 0
        tipolineaLado = 0
        grosorLado = 0
        tipolineaLadoproa = 0
        grosorLadoproa = 0
        xextremo1replan = 0
        yextremo1replan = 0
        xextremo2replan = 0
        yextremo2replan = 0
        colorOrientaReplanteo = Drawing.Color.Azure
        tipolineaOrientaReplanteo = 0
        grosorOrientaReplanteo = 0
        xextremo1orienta = 0
        yextremo1orienta = 0
        xextremo2orienta = 0
        yextremo2orienta = 0
        colorOrientaCelda = Drawing.Color.Azure
        tipolineaOrientaCelda = 0
        grosorOrientaCelda = 0
        xextremo1medir = 0
        yextremo1medir = 0
        xextremo2medir = 0
        yextremo2medir = 0
        colormedir = Drawing.Color.Azure
        tipolineamedir = 0
        grosormedir = 0
        xextremo1circulocaptura = 0
        yextremo1circulocaptura = 0
        radiocirculocaptura = 0
        colorcirculocaptura = Drawing.Color.Azure
        tipolineacirculocaptura = 0
        grosorcirculocaptura = 0
        xextremo1cuadrocaptura = 0
        yextremo1cuadrocaptura = 0
        anchuracuadrocaptura = 0
        alturacuadrocaptura = 0
        colorcuadrocaptura = Drawing.Color.Azure
        tipolineacuadrocaptura = 0
        grosorcuadrocaptura = 0
        capturar = False
        tipoPuntcapturado = ""
        xextremo1cuadrozoom = 0
        yextremo1cuadrozoom = 0
        anchuracuadrozoom = 0
        alturacuadrozoom = 0
        colorcuadrozoom = Drawing.Color.Azure
        tipolineacuadrozoom = 0
        grosorcuadrozoom = 0
        GPSactivo = False
        OrientaReplanteoactivo = False
        OrientaCeldaactivo = False
        Medicionactivo = False
        circulocapturaactivo = False
        cuadrocapturaactivo = False
        cuadrozoomactivo = False
    End Sub

    ''' <summary>
    ''' Repaints the overlay image from scratch on each call, so nothing drawn earlier survives.
    ''' Every overlay that should be seen must have its flag set at call time.
    ''' </summary>
    Public Sub dibujar_Moviles()
        Dim coloreje, coloravisos As Drawing.Color
        Dim bmp As Bitmap
        ' The mode is read once here for most branches, while the tests at the GPS display step
        ' read oProyecto directly.
        Dim ganguil_Modalidad As Integer = oProyecto.ganguil_Modalidad
        ' A zero-sized picture box would make the Bitmap constructor throw, so the call returns
        ' early. Unlike the other exits, this one leaves dibufin untouched.
        If Form1.ventaplan.Width = 0 Or Form1.ventaplan.Height = 0 Then
            Exit Sub
        End If
        Try
            Dim g As Drawing.Graphics
            bmp = New Drawing.Bitmap(Form1.ventaplan.Width, Form1.ventaplan.Height)
            g = Graphics.FromImage(bmp)
            ' The picture box now holds the new bitmap, so everything drawn through g lands in the
            ' displayed image. The one it showed before is released, unless it is the plan's Bmp.
            Dim anterior As Image = Form1.ventaplan.Image
            Form1.ventaplan.Image = bmp
            If anterior IsNot Nothing And anterior IsNot Modul_graficos.Bmp Then anterior.Dispose()
            ' bmp now points at Bmp_copia, and the new bitmap stays reachable only through the
            ' picture box. Copying Bmp_copia at the origin lays down the background before any
            ' overlay.
            bmp = Bmp_copia
            g.DrawImage(bmp, New Drawing.Point(0, 0))

            If GPSactivo Then  '6-GPS
                ' The markers show when GPS_mostrar holds the text "true" or the mode is 3. The
                ' overlays behind the connection test further down do not depend on this switch.
                If oProyecto.GPS_mostrar = "true" Or oProyecto.ganguil_Modalidad = 3 Then

                    If GPS1conectado Then
                        ' Mode 3 draws a bigger marker with a diagonal X. With radioGPS = 5, the
                        ' circle gets 10 and thickness grosorGPS+1, and the X runs from (x-14,
                        ' y-14) to (x+14, y+14) and from (x-14, y+14) to (x+14, y-14).
                        If oProyecto.ganguil_Modalidad = 3 Then
                            If GPS1_ModoEstadoMinimo = False Then
                                colorGPS1 = Drawing.Color.Orange
                            Else
                                colorGPS1 = Drawing.Color.LimeGreen
                            End If
                            Call pinta_circulo3(g, xextremo1GPS1, yextremo1GPS1, radioGPS * 2, tipolineaGPS, grosorGPS + 1, colorGPS1, 255)
                            Call pinta_recta3(g, xextremo1GPS1 - radioGPS * 2 - 4, yextremo1GPS1 - radioGPS * 2 - 4, xextremo1GPS1 + radioGPS * 2 + 4, yextremo1GPS1 + radioGPS * 2 + 4, tipolineacruz, grosorCruz, colorGPS1, 255)
                            Call pinta_recta3(g, xextremo1GPS1 - radioGPS * 2 - 4, yextremo1GPS1 + radioGPS * 2 + 4, xextremo1GPS1 + radioGPS * 2 + 4, yextremo1GPS1 - radioGPS * 2 - 4, tipolineacruz, grosorCruz, colorGPS1, 255)
                        Else
                            ' Other modes draw a plus sign: with radioGPS = 5, the arms run from
                            ' x-5 to x+5 horizontally and from y-5 to y+5 vertically.
                            Call pinta_circulo3(g, xextremo1GPS1, yextremo1GPS1, radioGPS, tipolineaGPS, grosorGPS, colorGPS1, 255)
                            Call pinta_recta3(g, xextremo1GPS1 - radioGPS, yextremo1GPS1, xextremo1GPS1 + radioGPS, yextremo1GPS1, tipolineacruz, grosorCruz, colorGPS1, 255)
                            Call pinta_recta3(g, xextremo1GPS1, yextremo1GPS1 - radioGPS, xextremo1GPS1, yextremo1GPS1 + radioGPS, tipolineacruz, grosorCruz, colorGPS1, 255)
                        End If
                    End If
                    ' Only mode 2 draws the second receiver, and only while it is connected.
                    If ganguil_Modalidad = 2 Then
                        If GPS2conectado Then
                            Call pinta_circulo3(g, xextremo1GPS2, yextremo1GPS2, radioGPS, tipolineaGPS, grosorGPS, colorGPS2, 255)
                            Call pinta_recta3(g, xextremo1GPS2 - radioGPS, yextremo1GPS2, xextremo1GPS2 + radioGPS, yextremo1GPS2, tipolineacruz, grosorCruz, colorGPS2, 255)
                            Call pinta_recta3(g, xextremo1GPS2, yextremo1GPS2 - radioGPS, xextremo1GPS2, yextremo1GPS2 + radioGPS, tipolineacruz, grosorCruz, colorGPS2, 255)
                        End If
                    End If

                End If
                ' And binds tighter than Or, so this reads: GPS1 connected with estado not -1 in
                ' modes 1 or 3, or, in mode 2, both GPS connected with neither estado -1. Example:
                ' mode 2 with GPS1 fine and GPS2estado = -1 gives False, and nothing in this block
                ' is drawn.
                If ganguil_Modalidad = 3 And GPS1conectado And GPS1estado <> -1 Or ganguil_Modalidad = 1 And GPS1conectado And GPS1estado <> -1 Or ganguil_Modalidad = 2 And GPS1conectado And GPS1estado <> -1 And GPS2conectado And GPS2estado <> -1 Then

                    ' The outline always uses line type 1, whatever tipolineaLocaliz holds.
                    If celdaLocalizada And remarcarCelda = 1 And cuadriculacargado = True Then
                        Call pinta_recta3(g, xextremo1Localiz, yextremo1Localiz, xextremo2Localiz, yextremo2Localiz, 1, grosorlineaLocaliz, colorLocaliz, 255)
                        Call pinta_recta3(g, xextremo2Localiz, yextremo2Localiz, xextremo3Localiz, yextremo3Localiz, 1, grosorlineaLocaliz, colorLocaliz, 255)
                        Call pinta_recta3(g, xextremo3Localiz, yextremo3Localiz, xextremo4Localiz, yextremo4Localiz, 1, grosorlineaLocaliz, colorLocaliz, 255)
                        Call pinta_recta3(g, xextremo4Localiz, yextremo4Localiz, xextremo1Localiz, yextremo1Localiz, 1, grosorlineaLocaliz, colorLocaliz, 255)
                    End If
                    ' The orientation line is drawn first, then the target cell outline in corner
                    ' order 1-2-3-4-1 with line type 1.
                    If OrientaCeldaactivo Then
                        Call pinta_recta3(g, xextremo1orienta, yextremo1orienta, xextremo2orienta, yextremo2orienta, tipolineaOrientaCelda, grosorOrientaCelda, colorOrientaCelda, 255)
                        If remarcarCeldaReplanteo = 1 Then
                            Call pinta_recta3(g, xextremo1LocalizCeldaReplanteo, yextremo1LocalizCeldaReplanteo, xextremo2LocalizCeldaReplanteo, yextremo2LocalizCeldaReplanteo, 1, grosorlineaLocalizCeldaReplanteo, colorLocalizCeldaReplanteo, 255)
                            Call pinta_recta3(g, xextremo2LocalizCeldaReplanteo, yextremo2LocalizCeldaReplanteo, xextremo3LocalizCeldaReplanteo, yextremo3LocalizCeldaReplanteo, 1, grosorlineaLocalizCeldaReplanteo, colorLocalizCeldaReplanteo, 255)
                            Call pinta_recta3(g, xextremo3LocalizCeldaReplanteo, yextremo3LocalizCeldaReplanteo, xextremo4LocalizCeldaReplanteo, yextremo4LocalizCeldaReplanteo, 1, grosorlineaLocalizCeldaReplanteo, colorLocalizCeldaReplanteo, 255)
                            Call pinta_recta3(g, xextremo4LocalizCeldaReplanteo, yextremo4LocalizCeldaReplanteo, xextremo1LocalizCeldaReplanteo, yextremo1LocalizCeldaReplanteo, 1, grosorlineaLocalizCeldaReplanteo, colorLocalizCeldaReplanteo, 255)
                        End If
                    End If
                    ' In mode 3 only the GPS marker and cell overlays appear; the hull and cantara
                    ' outlines are skipped.
                    If ganguil_Modalidad <> 3 Then

                        ' And again binds before Or: the colour is Orange whenever
                        ' GPS1_ModoEstadoMinimo is False, or in mode 2 when GPS2_ModoEstadoMinimo
                        ' is False. Only when neither holds are colorganguil and colorcantara
                        ' used. The local coloreje hides the field of the same name, so the field
                        ' is left unchanged.
                        If GPS1_ModoEstadoMinimo = False Or ganguil_Modalidad = 2 And GPS2_ModoEstadoMinimo = False Then
                            coloreje = Drawing.Color.Orange
                            coloravisos = Drawing.Color.Orange
                        Else
                            coloreje = colorganguil
                            coloravisos = colorcantara
                        End If
                        ' All six hull lines share coloreje and differ only in line type and
                        ' thickness.
                        Call pinta_recta3(g, xextremo1eje, yextremo1eje, xextremo2eje, yextremo2eje, tipolineaeje, grosoreje, coloreje, 255)
                        Call pinta_recta3(g, xextremo1base, yextremo1base, xextremo2base, yextremo2base, tipolineabase, grosorbase, coloreje, 255)
                        Call pinta_recta3(g, xextremo1L1, yextremo1L1, xextremo2L1, yextremo2L1, tipolineaLado, grosorLado, coloreje, 255)
                        Call pinta_recta3(g, xextremo1L2, yextremo1L2, xextremo2L2, yextremo2L2, tipolineaLado, grosorLado, coloreje, 255)
                        Call pinta_recta3(g, xextremo1L1proa, yextremo1L1proa, xextremo2L1proa, yextremo2L1proa, tipolineaLadoproa, grosorLadoproa, coloreje, 255)
                        Call pinta_recta3(g, xextremo1L2proa, yextremo1L2proa, xextremo2L2proa, yextremo2L2proa, tipolineaLadoproa, grosorLadoproa, coloreje, 255)
                        ' Top, bottom, left and right edges of the cantara rectangle, in that
                        ' order.
                        Call pinta_recta3(g, xextremosupizcantara, yextremosupizcantara, xextremosupdecantara, yextremosupdecantara, tipolineaCantara, grosorlineaCantara, coloravisos, 255)
                        Call pinta_recta3(g, xextremoinfizcantara, yextremoinfizcantara, xextremoinfdecantara, yextremoinfdecantara, tipolineaCantara, grosorlineaCantara, coloravisos, 255)
                        Call pinta_recta3(g, xextremosupizcantara, yextremosupizcantara, xextremoinfizcantara, yextremoinfizcantara, tipolineaCantara, grosorlineaCantara, coloravisos, 255)
                        Call pinta_recta3(g, xextremosupdecantara, yextremosupdecantara, xextremoinfdecantara, yextremoinfdecantara, tipolineaCantara, grosorlineaCantara, coloravisos, 255)
                    End If
                End If
            End If

            ' The remaining overlays are drawn regardless of GPSactivo and mode, in this order, so
            ' the mesh comes out on top.
            If Medicionactivo Then
                Call pinta_recta3(g, xextremo1medir, yextremo1medir, xextremo2medir, yextremo2medir, tipolineamedir, grosormedir, colormedir, 255)
            End If

            If circulocapturaactivo Then
                Call pinta_circulo3(g, xextremo1circulocaptura, yextremo1circulocaptura, radiocirculocaptura, tipolineacirculocaptura, grosorcirculocaptura, colorcirculocaptura, 255)
            End If

            If cuadrocapturaactivo Then
                ' The box is passed as one corner with its width and height fields.
                Call pinta_cuadro3(g, xextremo1cuadrocaptura, yextremo1cuadrocaptura, anchuracuadrocaptura, alturacuadrocaptura, tipolineacuadrocaptura, grosorcuadrocaptura, colorcuadrocaptura, 255)
            End If

            If cuadrozoomactivo Then
                Call pinta_cuadro3(g, xextremo1cuadrozoom, yextremo1cuadrozoom, anchuracuadrozoom, alturacuadrozoom, tipolineacuadrozoom, grosorcuadrozoom, colorcuadrozoom, 255)
            End If
            If cuadroMallaactivo Then
                ' The mesh also draws the measuring segment in the measuring style, even when
                ' Medicionactivo is False, and then draws its own four edges.
                Call pinta_recta3(g, xextremo1medir, yextremo1medir, xextremo2medir, yextremo2medir, tipolineamedir, grosormedir, colormedir, 255)
                Call pinta_recta3(g, xextremosupizMalla, yextremosupizMalla, xextremosupdeMalla, yextremosupdeMalla, tipolineaMalla, grosorMalla, colorMalla, 255)
                Call pinta_recta3(g, xextremoinfizMalla, yextremoinfizMalla, xextremoinfdeMalla, yextremoinfdeMalla, tipolineaMalla, grosorMalla, colorMalla, 255)
                Call pinta_recta3(g, xextremosupizMalla, yextremosupizMalla, xextremoinfizMalla, yextremoinfizMalla, tipolineaMalla, grosorMalla, colorMalla, 255)
                Call pinta_recta3(g, xextremosupdeMalla, yextremosupdeMalla, xextremoinfdeMalla, yextremoinfdeMalla, tipolineaMalla, grosorMalla, colorMalla, 255)
            End If
            ' dibufin goes True here and also in the Catch, so a caller polling it sees the end of
            ' the call even after a failure. The exception itself is swallowed, and any part
            ' already painted stays on screen.
            g.Dispose()
            dibufin = True
        Catch ex As Exception
            dibufin = True
        End Try
    End Sub

End Class
