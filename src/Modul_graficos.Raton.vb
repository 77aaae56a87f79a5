Imports System.Math


Partial Module Modul_graficos

    ''' <summary>
    ''' VBFixedString fixes string lengths only for the VB file functions such as FilePut and
    ''' FileGet. Ordinary assignments are neither padded nor truncated. If records are written that
    ''' way, changing field order, types or lengths changes the record layout.
    ''' </summary>
    Public Structure regisfondo
        Public factivado As Boolean
        <VBFixedString(20)> Public ftipo As String
        Public fx1, fy1, fz1 As Double
        Public fx2, fy2, fz2 As Double
        Public fxcorte, fycorte As Double
        Public fgrosor As Double
        Public frotacion As Double
        <VBFixedString(30)> Public ftexto As String
        Public fnumcolor As Integer
        <VBFixedString(30)> Public fcapa As String
        <VBFixedString(20)> Public ftipoori As String
    End Structure

    ''' <summary>
    ''' Same VBFixedString rule as regisfondo.
    ''' </summary>
    Public Structure regispuntosGPS
        <VBFixedString(15)> Public npunto As String
        Public coorx As Double
        Public coory As Double
        Public coorz As Double
        <VBFixedString(20)> Public fecha As String
        <VBFixedString(20)> Public hora As String
        Public estado As Integer
        Public Nsatelites As Integer
        Public orientacion As Single
        Public colorBloque As Double
        Public largo As Single
        Public ancho As Single
        Public presentacion As Integer
    End Structure

    ''' <summary>
    ''' Same VBFixedString rule as regisfondo.
    ''' </summary>
    Public Structure regispuntosImport
        <VBFixedString(15)> Public npunto As String
        Public coorx As Double
        Public coory As Double
        Public coorz As Double
        <VBFixedString(20)> Public codic As String
    End Structure


    '*********************************************************************'
    ' rutinas_movimiento_mouse :'
    ' Objetivo: establece las acciones del moviemiento del mouse en las obras abiertas'
    ' Entradas : Moviles a mostrar, y variables de la geometria a mostrar'
    ' Salidas: parametros moviles'
    '*********************************************************************'

    Public Sub rutinas_movimiento_mouse(ByRef oMov As cMoviles)

        ' ancho and alto hold pixels in the zoom box but world distances in the measurement
        ' branch. tipoextremo and capturado are reset on every call, so they reflect only this move's
        ' search.
        Dim ancho, alto, x1, y1, x2, y2, RUMB, distancia As Double
        Dim capturado As Boolean
        Dim tipoextremo As String
        Dim IDSoobjetotemp As Integer

        tipoextremo = ""
        capturado = False


        Dim angulot, PI As Double
        ' This local PI shadows Math.PI for the whole routine.
        PI = 3.1415926535

        'activa el cuadro zoom'
        If accionmom = 2010 Then
            Dim xaux1mom, yaux1mom, xaux2mom, yaux2mom, xauxilar, yauxilar As Single

            x1 = coordenadax
            y1 = coordenaday
            Call conversion_coordenadas(cxx2mom, cyy2mom, x1, y1, xaux1mom, yaux1mom, xaux2mom, yaux2mom)

            'coloca los 2 puntos en coordenada enteras del cuadro
            If xaux2mom < xaux1mom Then xauxilar = xaux2mom : xaux2mom = xaux1mom : xaux1mom = xauxilar
            ' In a single-line If, every statement after Then joined by colons runs only when the
            ' condition holds. The swaps leave corner 1 at top-left, so width and height are never
            ' negative.
            If yaux2mom < yaux1mom Then yauxilar = yaux2mom : yaux2mom = yaux1mom : yaux1mom = yauxilar

            alto = yaux2mom - yaux1mom
            ancho = xaux2mom - xaux1mom
            'asigna las coordenadas del cuadro que hace de zoom'
            oMov.xextremo1cuadrozoom = xaux1mom
            oMov.yextremo1cuadrozoom = yaux1mom
            oMov.anchuracuadrozoom = ancho
            oMov.alturacuadrozoom = alto

            oMov.colorcuadrozoom = Color.Blue
            oMov.tipolineacuadrozoom = 1
            oMov.grosorcuadrozoom = 2
            oMov.cuadrozoomactivo = True
            oMov.dibujar_Moviles()

        End If


        If accionmom = 1012 Then

            'dibuja puntos seleccionado por trazofondo

            Dim xaux1, yaux1 As Single

            'punto a capturar automatico'

            x1 = coordenadax
            y1 = coordenaday

            If oMov.capturar = True Then

                'averigua si hay puntos cerca'
                Call rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, x2, y2, tipoextremo, IDSoobjetotemp, capturado)

                ' capturado True means the search found a point near the cursor. x2 and y2 then
                ' hold that point, and tipoextremo names its source.
                If capturado = True Then
                    Call conversion_coordenadas(x2, y2, xaux1, yaux1)
                    'dibuja el circulo del punto o textos seleccionado'
                    If tipoextremo = "puntosImport" Or tipoextremo = "puntosGPS" Then
                        oMov.xextremo1circulocaptura = xaux1
                        oMov.yextremo1circulocaptura = yaux1
                        oMov.radiocirculocaptura = 6
                        oMov.colorcirculocaptura = Color.Red
                        oMov.tipolineacirculocaptura = 1
                        oMov.grosorcirculocaptura = 2
                        oMov.circulocapturaactivo = True
                        oMov.dibujar_Moviles()
                    End If
                    'dibuja el cuadrado del punto de fondo'
                    If Mid(tipoextremo, 1, 5) = "fondo" Then
                        ' Offsetting by 6 and sizing 12 centres the square on the point, matching
                        ' the circle radius of 6.
                        oMov.xextremo1cuadrocaptura = xaux1 - 6
                        oMov.yextremo1cuadrocaptura = yaux1 - 6
                        oMov.anchuracuadrocaptura = 12
                        oMov.alturacuadrocaptura = 12
                        oMov.colorcuadrocaptura = Color.Red
                        oMov.tipolineacuadrocaptura = 1
                        oMov.grosorcuadrocaptura = 2
                        oMov.cuadrocapturaactivo = True
                        oMov.dibujar_Moviles()


                    End If
                    'coloca el nuevo punto de captura'
                    x1 = x2
                    y1 = y2

                Else 'oculta los punteros auxiliares'
                    oMov.circulocapturaactivo = False
                    oMov.cuadrocapturaactivo = False
                    oMov.dibujar_Moviles()

                End If

            End If

        End If

        If accionmom = 2012 Then 'medicion coordenadas'

            'dibuja puntos seleccionado por trazofondo

            Dim xaux1, yaux1 As Single

            'punto a capturar automatico'

            x1 = coordenadax
            y1 = coordenaday

            If oMov.capturar = True Then

                'averigua si hay puntos cerca'
                Call rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, x2, y2, tipoextremo, IDSoobjetotemp, capturado)

                If capturado = True Then
                    Call conversion_coordenadas(x2, y2, xaux1, yaux1)
                    'dibuja el circulo del punto apuntado si lo hay'
                    If tipoextremo = "puntosImport" Or tipoextremo = "puntosGPS" Then
                        oMov.xextremo1circulocaptura = xaux1
                        oMov.yextremo1circulocaptura = yaux1
                        oMov.radiocirculocaptura = 6
                        oMov.colorcirculocaptura = Color.Red
                        oMov.tipolineacirculocaptura = 1
                        oMov.grosorcirculocaptura = 2
                        oMov.circulocapturaactivo = True
                        oMov.dibujar_Moviles()
                    End If
                    'dibuja el cuadrado del punto de fondo'
                    If Mid(tipoextremo, 1, 5) = "fondo" Then
                        oMov.xextremo1cuadrocaptura = xaux1 - 6
                        oMov.yextremo1cuadrocaptura = yaux1 - 6
                        oMov.anchuracuadrocaptura = 12
                        oMov.alturacuadrocaptura = 12
                        oMov.colorcuadrocaptura = Color.Red
                        oMov.tipolineacuadrocaptura = 1
                        oMov.grosorcuadrocaptura = 2
                        oMov.cuadrocapturaactivo = True
                        oMov.dibujar_Moviles()

                    End If
                    'coloca el nuevo punto de captura'
                    x1 = x2
                    ' From here on the measurement uses the snapped point instead of the raw
                    ' cursor.
                    y1 = y2

                Else 'oculta los punteros auxiliares'
                    oMov.circulocapturaactivo = False
                    oMov.cuadrocapturaactivo = False
                    oMov.dibujar_Moviles()

                End If

            End If
            'dibuja medicion en modo coordenadas'

            Call conversion_coordenadas(cxx2mom, cyy2mom, x1, y1, oMov.xextremo1medir, oMov.yextremo1medir, oMov.xextremo2medir, oMov.yextremo2medir)
            ' These are world deltas from anchor to cursor: alto is the y difference and ancho the
            ' x difference.
            alto = y1 - cyy2mom
            ancho = x1 - cxx2mom
            Call halla_angulo_centesimal(cxx2mom, cyy2mom, x1, y1, angulot)
            ' When the cursor sits on the anchor the direction is undefined, so the bearing is
            ' forced to 0.
            If cxx2mom = x1 And cyy2mom = y1 Then angulot = 0
            ' halla_angulo_centesimal gives gradians (400 per turn). Multiplying by 0.9 gives
            ' degrees, so 100 gon becomes 90°.
            RUMB = angulot * 0.9

            ' distancia is the straight-line distance between anchor and cursor in world units,
            ' shown as metres.
            distancia = sqrt(((cxx2mom - x1) ^ 2 + (cyy2mom - y1) ^ 2))

            'selecciona el molde a utilizar'
            oMov.colormedir = Color.Orange
            oMov.tipolineamedir = 1
            oMov.grosormedir = 1
            oMov.Medicionactivo = True
            oMov.dibujar_Moviles()



            Form1.Refresh()

            'coloca los valores calculados'
            Form1.ToolInfo1.Text = Format(ancho, "0.000") & " m"
            Form1.ToolInfo2.Text = Format(alto, "0.000") & " m" ' -> desubicado'
            Form1.ToolInfo3.Text = Format(RUMB, "0.000") & " º"
            Form1.ToolInfo4.Text = Format(distancia, "0.000") & " m"

            'coloca la distancia en la barra de estado'

            If distancia <> 0 Then
                ' The label is shown only for a nonzero distance. At zero it keeps whatever
                ' visibility it had.
                Form1.dinamicDist.Visible = True
                Form1.dinamicDist.Text = "dist: " & Format(distancia, "0.000") & " m"
                ' The label is placed in Form1 coordinates while the end point is in ventaplan
                ' pixels, so the panel offset is added. It sits 20 px right of and 20 px above the
                ' cursor.
                Form1.dinamicDist.Top = oMov.yextremo2medir + Form1.ventaplan.Top - 20
                Form1.dinamicDist.Left = oMov.xextremo2medir + 20 + Form1.ventaplan.Left
            End If

        End If

        If accionmom = 1016 Then 'malla rotadas control punto insercion malla

            'dibuja puntos seleccionados por trazofondo

            Dim xaux1, yaux1 As Single

            'punto a capturar en captura automatica'

            x1 = coordenadax
            y1 = coordenaday


            If oMov.capturar = True Then

                'averigua si hay puntos cerca'
                Call rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, x2, y2, tipoextremo, IDSoobjetotemp, capturado)

                If capturado = True Then
                    Call conversion_coordenadas(x2, y2, xaux1, yaux1)
                    'dibuja el circulo del punto o textos seleccionado'
                    If tipoextremo = "puntosImport" Or tipoextremo = "puntosGPS" Then
                        oMov.xextremo1circulocaptura = xaux1
                        oMov.yextremo1circulocaptura = yaux1
                        oMov.radiocirculocaptura = 6
                        oMov.colorcirculocaptura = Color.Red
                        oMov.tipolineacirculocaptura = 1
                        oMov.grosorcirculocaptura = 2
                        oMov.circulocapturaactivo = True
                        oMov.dibujar_Moviles()
                    End If
                    'dibuja el cuadrado del punto de fondo'
                    If Mid(tipoextremo, 1, 5) = "fondo" Then
                        oMov.xextremo1cuadrocaptura = xaux1 - 6
                        oMov.yextremo1cuadrocaptura = yaux1 - 6
                        oMov.anchuracuadrocaptura = 12
                        oMov.alturacuadrocaptura = 12
                        oMov.colorcuadrocaptura = Color.Red
                        oMov.tipolineacuadrocaptura = 1
                        oMov.grosorcuadrocaptura = 2
                        oMov.cuadrocapturaactivo = True
                        oMov.dibujar_Moviles()

                    End If

                    'coloca el nuevo punto de captura'
                    x1 = x2
                    y1 = y2
                Else 'oculta los punteros auxiliares'
                    oMov.circulocapturaactivo = False
                    oMov.cuadrocapturaactivo = False
                    oMov.dibujar_Moviles()
                End If

            End If
        End If


        If accionmom = 2016 Then 'dibuja malla en modo coordenadas'

            'dibuja puntos seleccionados por trazofondo

            Dim xaux1, yaux1 As Single
            Dim anchopantalla, longpantalla, anchoEnPix, longitudEnPix, angulodXD, gamaA As Single
            Dim hipotenusa As Double

            'punto a capturar en captura automatica'

            x1 = coordenadax
            y1 = coordenaday

            If oMov.capturar = True Then

                'averigua si hay puntos cerca'
                Call rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, x2, y2, tipoextremo, IDSoobjetotemp, capturado)

                If capturado = True Then
                    Call conversion_coordenadas(x2, y2, xaux1, yaux1)
                    'dibuja el circulo del punto o textos seleccionado'
                    If tipoextremo = "puntosImport" Or tipoextremo = "puntosGPS" Then
                        oMov.xextremo1circulocaptura = xaux1
                        oMov.yextremo1circulocaptura = yaux1
                        oMov.radiocirculocaptura = 6
                        oMov.colorcirculocaptura = Color.Red
                        oMov.tipolineacirculocaptura = 1
                        oMov.grosorcirculocaptura = 2
                        oMov.circulocapturaactivo = True
                        oMov.dibujar_Moviles()
                    End If
                    'dibuja el cuadrado del punto de fondo'
                    If Mid(tipoextremo, 1, 5) = "fondo" Then
                        oMov.xextremo1cuadrocaptura = xaux1 - 6
                        oMov.yextremo1cuadrocaptura = yaux1 - 6
                        oMov.anchuracuadrocaptura = 12
                        oMov.alturacuadrocaptura = 12
                        oMov.colorcuadrocaptura = Color.Red
                        oMov.tipolineacuadrocaptura = 1
                        oMov.grosorcuadrocaptura = 2
                        oMov.cuadrocapturaactivo = True
                        oMov.dibujar_Moviles()

                    End If
                    'coloca el nuevo punto de captura'
                    x1 = x2
                    y1 = y2

                Else 'oculta los punteros auxiliares'
                    oMov.circulocapturaactivo = False
                    oMov.cuadrocapturaactivo = False
                    oMov.dibujar_Moviles()
                End If

            End If

            'dibuja la malla en modo coordenadas'
            Call conversion_coordenadas(cxx2mom, cyy2mom, x1, y1, oMov.xextremo1medir, oMov.yextremo1medir, oMov.xextremo2medir, oMov.yextremo2medir)
            alto = y1 - cyy2mom
            ancho = x1 - cxx2mom

            'calcula rumbo y angulo de giro del movimiento del mouse para poder girar referido a la nueva insercion
            ' el rectángulo formado
            Call halla_angulo_centesimal(cxx2mom, cyy2mom, x1, y1, angulot)
            If cxx2mom = x1 And cyy2mom = y1 Then angulot = 0
            RUMB = angulot * 0.9

            ' angulogiroRad is the negative of angulooriente in radians, so this step adds
            ' angulooriente in degrees. The corners are then computed in the rotated screen.
            RUMB = RUMB - angulogiroRad / PI * 180


            ' Width is cell width times rows and length is cell length times columns, both in
            ' world units before scaling.
            anchopantalla = Modul_variables.oMalla.mdg_AnchoCelda * Modul_variables.oMalla.mdg_Filas
            longpantalla = Modul_variables.oMalla.mdg_LargoCelda * Modul_variables.oMalla.mdg_Columnas

            ' escala turns world lengths into pixels so they can be added to the screen insertion
            ' point.
            anchoEnPix = anchopantalla * escala
            longitudEnPix = longpantalla * escala


            oMov.xextremoinfizMalla = oMov.xextremo1medir
            oMov.yextremoinfizMalla = oMov.yextremo1medir
            ' Bearings run clockwise from screen up. Sin gives the x step, and Cos is subtracted
            ' because screen y grows downward. The width side of the grid lies along RUMB.
            oMov.xextremosupizMalla = oMov.xextremoinfizMalla + anchoEnPix * Sin(RUMB * PI / 180)
            oMov.yextremosupizMalla = oMov.yextremoinfizMalla - anchoEnPix * Cos(RUMB * PI / 180)
            ' gamaA is the angle between the length side and the diagonal, in radians. If
            ' longitudEnPix is 0 the ratio is infinite and Atan gives π/2. If both sides are 0 the
            ' result is NaN.
            gamaA = Atan(anchoEnPix / longitudEnPix)
            hipotenusa = sqrt(anchoEnPix ^ 2 + longitudEnPix ^ 2)
            ' The far corner lies along the diagonal, at RUMB+90 turned back by gamaA. With RUMB
            ' 0, width 30 px and length 40 px, the hypotenuse is 50 and the angle is 90° − 36.87°
            ' = 53.13°. The corner is then 40 px right of and 30 px above the insertion corner.
            oMov.xextremosupdeMalla = oMov.xextremoinfizMalla + hipotenusa * Sin((RUMB + 90) * PI / 180 - gamaA)
            oMov.yextremosupdeMalla = oMov.yextremoinfizMalla - hipotenusa * Cos((RUMB + 90) * PI / 180 - gamaA)
            angulodXD = RUMB + 90
            ' Sin and Cos repeat every 360°, so this wrap only keeps the angle below 360 and does
            ' not move the corner.
            If angulodXD > 360 Then angulodXD = angulodXD - 360
            ' The length side lies 90° clockwise of the width side. With RUMB 0 this corner is
            ' longitudEnPix to the right.
            oMov.xextremoinfdeMalla = oMov.xextremoinfizMalla + longitudEnPix * Sin(angulodXD * PI / 180)
            oMov.yextremoinfdeMalla = oMov.yextremoinfizMalla - longitudEnPix * Cos(angulodXD * PI / 180)

            'selecciona el molde a utilizar'
            oMov.colorMalla = Color.Orange
            oMov.tipolineaMalla = 1
            oMov.grosorMalla = 1
            oMov.cuadroMallaactivo = True
            oMov.dibujar_Moviles()


            Form1.Refresh()
            ' This undoes the view rotation so ToolInfo3 shows the bearing in world terms. It must
            ' stay after the corners are computed.
            RUMB = RUMB + angulogiroRad / PI * 180
            'coloca los valores calculados'
            Form1.ToolInfo1.Text = Format(0, "0.000") & " m"
            Form1.ToolInfo2.Text = Format(0, "0.000") & " m" ' -> desubicado'
            Form1.ToolInfo3.Text = Format(RUMB, "0.000") & " º"
            Form1.ToolInfo4.Text = Format(0, "0.000") & " m"

        End If


        If accion = 0 And accionmom = 0 Then
            If oMov.capturar = True Then




                Dim x1temp As Single
                Dim y1temp As Single

                'punto a capturar automatico'

                Call rut_buscarextremo_puntos_trazofondo(coordenadax, coordenaday, x2, y2, tipoextremo, IDSoobjetotemp, capturado)

                ' This records the search result of this move even when nothing was found.
                oMov.tipoPuntcapturado = tipoextremo

                If capturado = True Then
                    Call conversion_coordenadas(x2, y2, x1temp, y1temp)
                    'dibuja el cuadrado de captura'
                    If tipoextremo = "puntosImport" Or tipoextremo = "puntosGPS" Then
                        oMov.xextremo1circulocaptura = x1temp
                        oMov.yextremo1circulocaptura = y1temp
                        oMov.radiocirculocaptura = 6
                        oMov.colorcirculocaptura = Color.Red
                        oMov.tipolineacirculocaptura = 1
                        oMov.grosorcirculocaptura = 2
                        oMov.circulocapturaactivo = True
                        oMov.dibujar_Moviles()
                    End If
                    If Mid(tipoextremo, 1, 5) = "fondo" Then
                        oMov.xextremo1cuadrocaptura = x1temp - 6
                        oMov.yextremo1cuadrocaptura = y1temp - 6
                        oMov.anchuracuadrocaptura = 12
                        oMov.alturacuadrocaptura = 12
                        oMov.colorcuadrocaptura = Color.Red
                        oMov.tipolineacuadrocaptura = 1
                        oMov.grosorcuadrocaptura = 2
                        oMov.cuadrocapturaactivo = True
                        oMov.dibujar_Moviles()
                    End If
                    'dibuja texto de presentacion del punto seleccionado'
                    Form1.dinamicDist.Visible = True
                    Form1.dinamicDist.Text = Format(x2, "0.000") & " , " & Format(y2, "0.000") & " (m)"
                    Form1.dinamicDist.Top = y1temp + Form1.ventaplan.Top + 10
                    Form1.dinamicDist.Left = x1temp + Form1.ventaplan.Left + 10
                Else
                    oMov.circulocapturaactivo = False
                    oMov.cuadrocapturaactivo = False
                    oMov.dibujar_Moviles()
                    ' With no point near the cursor the coordinate label is hidden.
                    Form1.dinamicDist.Visible = False
                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' Sets the view rotation from the grid azimuth and resets the rotation step to 0. PI here is
    ''' Math.PI, because the truncated PI is local to rutinas_movimiento_mouse.
    ''' </summary>
    Public Sub rut_OrientacionSegunMalla()

        incrementgiro = 0
        Dim angulooriente As Single
        'según el acimut de la capa objeto'

        If cuadriculacargado = False Then
            ' Without a loaded grid the view is not rotated.
            angulooriente = 0
        Else
            angulooriente = 360 - oProyecto.malla_origenacimut - 90

            If angulooriente < 0 Then
                angulooriente = angulooriente + 360
            End If

        End If

        ' Stored negative and in radians. The grid preview converts it back to degrees.
        angulogiroRad = -angulooriente * PI / 180
        Form1.Angrota.Text = angulooriente
        Form1.ToolIncrementGiro.Enabled = True
        Form1.ToolIncrementGiro.Text = incrementgiro
    End Sub


    ''' <summary>
    ''' Returns where the line through the two screen points crosses the border of ventaplan.
    ''' Borders are tested left, bottom, right, top, and the hits become corte1 and corte2. Each
    ''' border keeps the corner it starts from going round in that order and leaves the one it ends
    ''' at to the next, so a corner is one hit. Rows of mventana that are not filled keep 0, so with
    ''' fewer than two hits the missing point comes back as (0, 0).
    ''' </summary>
    Private Sub rut_hallacoordenadasCorteMarco(ByVal xextremo1 As Double, ByVal yextremo1 As Double, _
                                       ByVal xextremo2 As Double, ByVal yextremo2 As Double, _
                                       ByRef xcorte1 As Double, ByRef ycorte1 As Double, _
                                       ByRef xcorte2 As Double, ByRef ycorte2 As Double)


        'devuelve las coordenadas de los cortes con la ventana

        Dim j As Integer
        Dim lx, ly As Double
        Dim tolerancia As Single
        Dim mb, nb As Double
        Dim mventana(2, 2) As Double
        Dim x1, x2, y1, y2 As Double
        Dim m1, n1, m2, n2, m3, n3, m4, n4, mrecta, nrecta, m5, m6, n5, n6 As Double

        j = 0
        ' Hits are rounded to two decimals before the tolerance is applied. On the left and top
        ' edges a coordinate passes only when it rounds to 0, roughly within 0.005 of the edge.
        tolerancia = 0.001

        'calcula posiciones de la ventana'
        x1 = 0 : y1 = 0 : x2 = 0 : y2 = Form1.ventaplan.Height
        ' The left edge is vertical, so rut_ecuacionRecta gives it a very steep slope instead of
        ' an infinite one. With a height of 400 this is m = -4e9, n = 0.
        Call rut_ecuacionRecta(x1, y1, x2, y2, mb, nb)
        m1 = mb : n1 = nb

        x1 = 0 : y1 = Form1.ventaplan.Height : x2 = Form1.ventaplan.Width : y2 = Form1.ventaplan.Height
        Call rut_ecuacionRecta(x1, y1, x2, y2, mb, nb)
        m2 = mb : n2 = nb

        x1 = Form1.ventaplan.Width : y1 = Form1.ventaplan.Height : x2 = Form1.ventaplan.Width : y2 = 0
        Call rut_ecuacionRecta(x1, y1, x2, y2, mb, nb)
        m3 = mb : n3 = nb

        x1 = Form1.ventaplan.Width : y1 = 0 : x2 = 0 : y2 = 0
        Call rut_ecuacionRecta(x1, y1, x2, y2, mb, nb)
        m4 = mb : n4 = nb


        'calcula las posiciones de la recta'

        x1 = xextremo1 : y1 = yextremo1 : x2 = xextremo2 : y2 = yextremo2
        Call rut_ecuacionRecta(x1, y1, x2, y2, mb, nb)

        mrecta = mb : nrecta = nb

        'determina las coordenada de corte con los bordes de la venana'
        m5 = mrecta : n5 = nrecta
        m6 = m1 : n6 = n1
        Call rut_ecuacionCorteRectas(m5, n5, m6, n6, lx, ly)
        'prueba si el punto de corte está entre los limites adecuados'
        If Round(lx, 2) + tolerancia >= 0 And Round(lx, 2) - tolerancia <= 0 And _
        Round(ly, 2) + tolerancia >= 0 And Round(ly, 2) < Form1.ventaplan.Height Then
            j = j + 1
            mventana(j, 1) = lx
            mventana(j, 2) = ly
        End If


        m5 = mrecta : n5 = nrecta
        m6 = m2 : n6 = n2
        Call rut_ecuacionCorteRectas(m5, n5, m6, n6, lx, ly)
        ' On the bottom edge the rounded y must equal the height exactly, with no tolerance.
        If Round(lx, 2) + tolerancia >= 0 And Round(lx, 2) < Form1.ventaplan.Width And _
                Form1.ventaplan.Height <= Round(ly, 2) And Round(ly, 2) <= Form1.ventaplan.Height Then
            j = j + 1
            mventana(j, 1) = lx
            mventana(j, 2) = ly
        End If

        m5 = mrecta : n5 = nrecta
        m6 = m3 : n6 = n3
        Call rut_ecuacionCorteRectas(m5, n5, m6, n6, lx, ly)
        ' On the right edge the rounded x must equal the width exactly.
        If Round(lx, 2) >= Form1.ventaplan.Width And Round(lx, 2) <= Form1.ventaplan.Width And _
                Round(ly, 2) > 0 And Round(ly, 2) <= Form1.ventaplan.Height Then
            j = j + 1
            mventana(j, 1) = lx
            mventana(j, 2) = ly
        End If


        m5 = mrecta : n5 = nrecta
        m6 = m4 : n6 = n4
        Call rut_ecuacionCorteRectas(m5, n5, m6, n6, lx, ly)
        If Round(lx, 2) > 0 And Round(lx, 2) <= Form1.ventaplan.Width And _
                Round(ly, 2) + tolerancia >= 0 And Round(ly, 2) - tolerancia <= 0 Then
            j = j + 1
            mventana(j, 1) = lx
            mventana(j, 2) = ly
        End If


        ' Hits are stored from row 1, and row 0 of mventana is never used.
        xcorte1 = mventana(1, 1)
        ycorte1 = mventana(1, 2)
        xcorte2 = mventana(2, 1)
        ycorte2 = mventana(2, 2)

    End Sub

    ''' <summary>
    ''' Returns slope m and intercept n of y = m·x + n through both points. For example, (0,1) and
    ''' (2,5) give m = 2, n = 1.
    ''' </summary>
    Private Sub rut_ecuacionRecta(ByVal x1 As Double, ByVal y1 As Double, _
                                     ByVal x2 As Double, ByVal y2 As Double, _
                                     ByRef m As Double, ByRef n As Double)

        'devuelve coeficiente angular y la ordenada al origen de la recta formada por los puntos'

        If x1 <> x2 Then
            'caso recta sin paralela al eje Y'
            m = (y1 - y2) / (x1 - x2)
            n = (x1 * y2 - x2 * y1) / (x1 - x2)
        Else
            'caso recta paralela al eje Y'
            m = (y1 - y2) / 10 ^ -7
            ' For a vertical line the zero divisor is replaced by 1e-7. This gives a steep line
            ' crossing y = 0 at x1, so over the window height it stays next to x = x1. Two
            ' identical points give m = 0, n = 0, which is the line y = 0.
            n = (x1 * y2 - x2 * y1) / 10 ^ -7
        End If

    End Sub

    ''' <summary>
    ''' Returns where y = mA·x + nA meets y = mB·x + nB. For example, y = 2x + 1 and y = −x + 4 meet
    ''' at (1, 3).
    ''' </summary>
    Private Sub rut_ecuacionCorteRectas(ByVal mA As Double, ByVal nA As Double, _
                                   ByVal mB As Double, ByVal nB As Double, _
                                    ByRef xcorte As Double, ByRef ycorte As Double)

        'devuelve el punto de corte entre 2 rectas'

        If mA <> mB Then
            xcorte = (nA - nB) / (mB - mA)
        Else
            ' Parallel lines get the divisor 1e-7, so the point lands far outside the window and
            ' fails the edge tests. Coinciding lines (nA = nB) give x = 0.
            xcorte = (nA - nB) / 10 ^ -7
        End If
        ycorte = nA + mA * xcorte

    End Sub

End Module
