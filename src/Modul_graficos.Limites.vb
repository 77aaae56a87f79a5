' Works out the world extents that the plan view draws, and provides helpers for that drawing.
' cargar_Cuadricula_Descargas turns a text point file into regispuntosGPS records.
' hallar_minmaxDXF and hallar_minmaxCuadricula compute bounding boxes for a background line list
' and for the four-vertex mesh in oMalla. hallar_valoresMaxMin_InicialesExistentes combines module
' fields such as xminDXF1, xmincuadricula and the UTM start point into the shared
' xmin/xmax/ymin/ymax window and its *plan copies. The remaining routines compute a gon bearing,
' map color numbers to Color values, cancel interactive actions and snap a cursor position to the
' nearest background line endpoint.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Module Modul_graficos
	'limites de dibujo plan

Public Sub cargar_Cuadricula_Descargas(ByVal nomficherocuadricula As String, ByRef alist As ArrayList)
    ' The file read is always the one named in oProyecto.nomASC_cuadricula, not
    ' nomficherocuadricula. A blank name or a missing file returns without touching alist. Each
    ' data line adds one record built from up to 20 whitespace- or comma-separated fields.
    Dim ifile1 As Integer
    Dim linea As String
    Dim j As Integer
    Dim carac As String
    Dim resto As String
    Dim numerocampo As Integer
    Dim largolinea As Integer
    Dim inicio As Integer
    Dim vcampos(20) As String
    Dim i, posicion As Integer
    Dim regisnuevopto As regispuntosGPS
    regisnuevopto = New regispuntosGPS
    FileClose(ifile1)
    If oProyecto.nomASC_cuadricula = "" Then
        Exit Sub
    End If
    If File.Exists(oProyecto.nomASC_cuadricula) = False Then
        Exit Sub
    End If
    ifile1 = FreeFile()
    FileOpen(ifile1, oProyecto.nomASC_cuadricula, OpenMode.Input, OpenAccess.Default, OpenShare.Default)
    '
    Do Until EOF(ifile1)
        linea = LineInput(ifile1)
        '
        'quita primero espacios en blanco
        linea = Trim(linea)
        '
        'si la linea es blanco se pasa a leer otra linea
        If linea = "" Then
            ' Blank lines and lines starting with # go straight to the field reset at continuar
            ' and add no record.
            GoTo continuar
        End If
        '
        'si la linea empieza por # se pasa a la siguiente
        carac = Mid(linea, 1, 1)
        If carac = "#" Then
            GoTo continuar
        End If
        '
        'obtencion de la longitud de la linea leida
        largolinea = Len(linea)
        ' A line that is only one character long after trimming is also skipped.
        If largolinea = 0 Or largolinea = 1 Then
            GoTo continuar
        End If
        '
        'ahora se comprueban los caracteres entre comas, incluso los valores 0
        inicio = 1
        ' Fields are numbered from 1 so that vcampos(1) holds the point name and vcampos(2..13)
        ' hold the values read below.
        numerocampo = 0
        resto = ""
        '
nuevo3:
        ' Spaces, commas and any character below code 33 count as separators, and runs of them
        ' collapse. For example, "P1, 100.5,200 ,3" yields vcampos(1)="P1", (2)="100.5", (3)="200"
        ' and (4)="3", and empty fields are never counted.
        Do
            carac = Mid(linea, inicio, 1)
            posicion = Asc(carac)
            If posicion = 0 Or carac = " " Or carac = "," Or posicion < 33 Then
                inicio = inicio + 1
                If inicio > largolinea Then
                    Exit Do
                End If
            Else
                ' A non-separator starts a new field, and the inner loop appends characters to it
                ' until the next separator or the end of the line.
                numerocampo = numerocampo + 1
                '
                Do
                    carac = Mid(linea, inicio, 1)
                    posicion = Asc(carac)
                    If posicion <> 0 Then
                        If carac = " " Or carac = "," Or posicion < 33 Then
                            resto = ""
                            ' Jumping back re-enters the outer scan at the separator itself, which
                            ' is then skipped, so the next token becomes the next field number.
                            GoTo nuevo3
                        End If
                        resto = resto & carac
                        vcampos(numerocampo) = resto
                    End If
                    'se aumenta el inicio para la siguiente letra
                    inicio = inicio + 1
                Loop While inicio <= largolinea
                ' The inner loop reached the end of the line inside a field, so the line is fully
                ' tokenised.
                Exit Do
            End If
        Loop
        '
        'se quitan los puntos a las coordenadas
        For i = 1 To 20
            ' This runs over all 20 slots, including ones still holding the " " placeholder from
            ' the reset.
            rutpunto(vcampos(i))
        Next
        '
        regisnuevopto.npunto = vcampos(1)
        ' Val reads the leading numeric part of the text and gives 0 for a placeholder or
        ' non-numeric field, so a short line yields zeros for its missing columns.
        regisnuevopto.coorx = Val(vcampos(2))
        regisnuevopto.coory = Val(vcampos(3))
        regisnuevopto.coorz = Val(vcampos(4))
        regisnuevopto.fecha = vcampos(5)
        regisnuevopto.hora = vcampos(6)
        regisnuevopto.estado = Val(vcampos(7))
        regisnuevopto.Nsatelites = Val(vcampos(8))
        regisnuevopto.orientacion = Val(vcampos(9))
        regisnuevopto.colorBloque = Val(vcampos(10))
        regisnuevopto.largo = Val(vcampos(11))
        regisnuevopto.ancho = Val(vcampos(12))
        regisnuevopto.presentacion = Val(vcampos(13))
        alist.Add(regisnuevopto)
        '
continuar:
        ' Resetting every slot stops a shorter next line from reusing fields left over from this
        ' line.
        For j = 1 To 20
            vcampos(j) = " "
        Next j
        '
    Loop
    FileClose(ifile1)
End Sub

''' <summary>
''' Leaves all extents unchanged when no grid or background is loaded and the UTM start point is
''' (0,0). Otherwise the first matching case below picks the window. When zoom is non-zero and the
''' extents are already set, no case matches and nothing changes.
''' </summary>
Private Sub hallar_valoresMaxMin_InicialesExistentes()
    'este procedimiento calcula los valores inciales para saber qué visualizar
    'se obtienen los valores maximos y minimos de trazos ya creados si se ha cargado en el programa y si se carga en el programa un fichero dibx1 o dibx2
    'si no hay ficheros cargados y existe el punto inicio se visualizan 400 metros x 400
    'con zoom=0 sino se compara con los valores maximos y minimos del plano con lo visualizado zoom=1
    If cuadriculacargado = False And fondo1cargado = False And fondo2cargado = False And _
    coordenadaX_UTM = 0 And coordenadaY_UTM = 0 Then
        Exit Sub
    End If
    If xmin = 0 And xmax = 0 And ymin = 0 And ymax = 0 And (cuadriculacargado = False Or (cuadriculacargado = True _
    And oMalla.m_Filas = 0)) And fondo1cargado = False And fondo2cargado = False And _
    coordenadaX_UTM <> 0 And coordenadaY_UTM <> 0 Then
        ' With no usable source but a start point, the window is 400 by 400 units centred on that
        ' point. For example, a start of (500000, 4400000) gives x 499800..500200 and y
        ' 4399800..4400200.
        xmin = coordenadaX_UTM - 200
        xmax = coordenadaX_UTM + 200
        ymin = coordenadaY_UTM - 200
        ymax = coordenadaY_UTM + 200
        xminplan = xmin
        yminplan = ymin
        xmaxplan = xmax
        ymaxplan = ymax
        zoom = 0
        Exit Sub
    ElseIf cuadriculacargado = True And oMalla.m_Filas = 0 And fondo1cargado = False And _
    fondo2cargado = False And coordenadaX_UTM = 0 And coordenadaY_UTM = 0 Then
        ' A grid that is loaded but has zero rows, with nothing else loaded and no start point,
        ' gets its own extents padded by 200 units on every side.
        xmin = xmincuadricula - 200
        xmax = xmaxcuadricula + 200
        ymin = ymincuadricula - 200
        ymax = ymaxcuadricula + 200
        xminplan = xmin
        yminplan = ymin
        xmaxplan = xmax
        ymaxplan = ymax
        zoom = 0
        Exit Sub
    ElseIf (xmin = 0 And xmax = 0 And ymin = 0 And ymax = 0) Or zoom = 0 Then
        ' The window is first seeded from the first visible source, in the order grid, background
        ' 1, background 2. Grid bounds that equal 0 are treated as not computed. If nothing
        ' matches, the previous xmin..ymax values remain as the seed.
        If cuadriculacargado = True And oProyecto.malla_mostrar = "true" And xmincuadricula <> 0 And xmaxcuadricula <> 0 _
        And ymincuadricula <> 0 And ymaxcuadricula <> 0 Then
            xmin = xmincuadricula
            xmax = xmaxcuadricula
            ymin = ymincuadricula
            ymax = ymaxcuadricula
        ElseIf fondo1cargado = True And oProyecto.fondo1_mostrar = "true" Then
            xmin = xminDXF1
            xmax = xmaxDXF1
            ymin = yminDXF1
            ymax = ymaxDXF1
        ElseIf fondo2cargado = True And oProyecto.fondo2_mostrar = "true" Then
            xmin = xminDXF2
            xmax = xmaxDXF2
            ymin = yminDXF2
            ymax = ymaxDXF2
        End If
        '
        If cuadriculacargado = True And oProyecto.malla_mostrar = "true" And _
        (xmincuadricula <> 0 And xmaxcuadricula <> 0 And ymincuadricula <> 0 And ymaxcuadricula <> 0) Then
            If xmincuadricula < xmin Then
                xmin = xmincuadricula
            End If
            If xmaxcuadricula > xmax Then
                xmax = xmaxcuadricula
            End If
            If ymincuadricula < ymin Then
                ymin = ymincuadricula
            End If
            If ymaxcuadricula > ymax Then
                ymax = ymaxcuadricula
            End If
        End If
        If fondo1cargado = True Then
            If xminDXF1 < xmin Then
                xmin = xminDXF1
            End If
            If xmaxDXF1 > xmax Then
                xmax = xmaxDXF1
            End If
            If yminDXF1 < ymin Then
                ymin = yminDXF1
            End If
            If ymaxDXF1 > ymax Then
                ymax = ymaxDXF1
            End If
        End If
        If fondo2cargado = True Then
            If xminDXF2 < xmin Then
                xmin = xminDXF2
            End If
            If xmaxDXF2 > xmax Then
                xmax = xmaxDXF2
            End If
            If yminDXF2 < ymin Then
                ymin = yminDXF2
            End If
            If ymaxDXF2 > ymax Then
                ymax = ymaxDXF2
            End If
        End If
        ' The *plan fields keep a copy of the full-plan extents after the window is rebuilt.
        xminplan = xmin
        yminplan = ymin
        xmaxplan = xmax
        ymaxplan = ymax
    End If
End Sub
''' <summary>
''' An empty list returns without writing, so the ByRef outputs keep whatever the caller passed in.
''' </summary>
Public Sub hallar_minmaxDXF(ByRef alist As ArrayList, ByRef xminDXF As Double, ByRef yminDXF As Double, ByRef xmaxDXF As Double, ByRef ymaxDXF As Double)
    Dim i As Integer
    Dim regisfin As regisfondo
    regisfin = New regisfondo
    Dim tipo As String
    Dim fxmin1, fxmax1, fymin1, fymax1, x1, y1, x2, y2 As Double
    If alist.Count = 0 Then
        Exit Sub
    End If
    ' Seeding min and max from the first record's first point, rather than from 0, keeps the box
    ' from being stretched out to the origin.
    regisfin = alist.Item(0)
    fxmin1 = regisfin.fx1
    fymin1 = regisfin.fy1
    fxmax1 = fxmin1
    fymax1 = fymin1
    For i = 0 To alist.Count - 1
        regisfin = alist.Item(i)
        '
        tipo = regisfin.ftipo
        ' A "recta" record adds both of its endpoints to the box. Every other type adds only (fx1,
        ' fy1), which is copied into the second point so that the checks below need no branch.
        If tipo = "recta" Then
            x1 = regisfin.fx1
            y1 = regisfin.fy1
            x2 = regisfin.fx2
            y2 = regisfin.fy2
        Else
            x1 = regisfin.fx1
            y1 = regisfin.fy1
            x2 = x1
            y2 = y1
        End If
        If x1 < fxmin1 Then
            fxmin1 = x1
        End If
        If y1 < fymin1 Then
            fymin1 = y1
        End If
        If x1 > fxmax1 Then
            fxmax1 = x1
        End If
        If y1 > fymax1 Then
            fymax1 = y1
        End If
        '
        If x2 < fxmin1 Then
            fxmin1 = x2
        End If
        If y2 < fymin1 Then
            fymin1 = y2
        End If
        If x2 > fxmax1 Then
            fxmax1 = x2
        End If
        If y2 > fymax1 Then
            fymax1 = y2
        End If
    Next
    xminDXF = fxmin1
    yminDXF = fymin1
    xmaxDXF = fxmax1
    ymaxDXF = fymax1
End Sub
''' <summary>
''' Returns the axis-aligned box around the four mesh vertices V1..V4. A rotated mesh therefore gets
''' a box larger than its own outline.
''' </summary>
Public Sub hallar_minmaxCuadricula(ByRef xmincuadricula As Double, ByRef ymincuadricula As Double, ByRef xmaxcuadricula As Double, ByRef ymaxcuadricula As Double)
    Dim cxmin, cxmax, cymin, cymax As Double
    cxmin = oMalla.m_X_V1
    cxmax = oMalla.m_X_V1
    cymin = oMalla.m_Y_V1
    cymax = oMalla.m_Y_V1
    If oMalla.m_X_V2 < cxmin Then
        cxmin = oMalla.m_X_V2
    End If
    If oMalla.m_X_V2 > cxmax Then
        cxmax = oMalla.m_X_V2
    End If
    If oMalla.m_X_V3 < cxmin Then
        cxmin = oMalla.m_X_V3
    End If
    If oMalla.m_X_V3 > cxmax Then
        cxmax = oMalla.m_X_V3
    End If
    If oMalla.m_X_V4 < cxmin Then
        cxmin = oMalla.m_X_V4
    End If
    If oMalla.m_X_V4 > cxmax Then
        cxmax = oMalla.m_X_V4
    End If
    If oMalla.m_Y_V2 < cymin Then
        cymin = oMalla.m_Y_V2
    End If
    If oMalla.m_Y_V2 > cymax Then
        cymax = oMalla.m_Y_V2
    End If
    If oMalla.m_Y_V3 < cymin Then
        cymin = oMalla.m_Y_V3
    End If
    If oMalla.m_Y_V3 > cymax Then
        cymax = oMalla.m_Y_V3
    End If
    If oMalla.m_Y_V4 < cymin Then
        cymin = oMalla.m_Y_V4
    End If
    If oMalla.m_Y_V4 > cymax Then
        cymax = oMalla.m_Y_V4
    End If
    xmincuadricula = cxmin
    ymincuadricula = cymin
    xmaxcuadricula = cxmax
    ymaxcuadricula = cymax
End Sub

''' <summary>
''' Returns, in gon (400 per turn), the bearing from (x1,y1) to (x2,y2) measured clockwise from +Y:
''' north is 0, east 100, south 200 and west 300.
''' </summary>
Public Sub halla_angulo_centesimal(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByRef angulcen As Double)
    Dim pi As Double, ang_rad As Double
    Dim ang_cen As Double
    Dim x As Double, y As Double
    Dim division As Double
    pi = Math.PI
    y = y2 - y1
    x = x2 - x1
    'evitamos que x sea cero
    If (x = 0) Then
        ' Nudging x keeps the division finite. A vertical segment then goes through the atan path
        ' and lands a hair off 0 or 200 gon, so the x = 0 branches below are not reached.
        x = 0.000001
    End If
    division = y / x
    If division < 0 Then
        division = -division
    End If
    'primer cuadrante
    ang_rad = Math.Atan(division)
    If x < 0 And y > 0 Then
        ang_rad = pi - ang_rad
    End If
    'tercer cuadrante
    If x < 0 And y < 0 Then
        ang_rad = pi + ang_rad
    End If
    'cuarto cuadrante
    If x > 0 And y < 0 Then
        ang_rad = 2 * pi - ang_rad
    End If
    'casos particulares
    If x = 0 And y > 0 Then
        ang_rad = pi / 2
    End If
    If x = 0 And y < 0 Then
        ang_rad = 3 * pi / 2
    End If
    ' Coincident points arrive here with y = 0 and x = 0.000001, so they give 0 rad, which becomes
    ' 100 gon.
    If y = 0 And x > 0 Then
        ang_rad = 0
    End If
    If y = 0 And x < 0 Then
        ang_rad = pi
    End If
    'relacion entre a radianes tambien llamados angulos
    'centesimales y sexagesimales: medio angulo pi/2=90grados sexagesimales=100grados centesimales=50 angulos
    'gonios se resume que un angulo centesimal es pi/200 =0.01570796327
    If ang_rad = 0 Then
        ang_cen = 100
    End If
    If ang_rad = pi / 2 Then
        ang_cen = 0
    End If
    If ang_rad = pi Then
        ang_cen = 300
    End If
    If ang_rad = 1.5 * pi Then
        ang_cen = 200
    End If
    ' Each range turns the counter-clockwise radian angle into a clockwise gon bearing. For
    ' example, dx=1 and dy=-1 gives atan 1 = pi/4, which the fourth-quadrant rule turns into
    ' 7pi/4. The fourth range then gives 200 - (7pi/4 - 1.5pi)/(pi/200) = 200 - 50 = 150 gon,
    ' south-east.
    If ang_rad > 0 And ang_rad < pi / 2 Then
        ang_cen = 100 - ang_rad / 0.01570796327
    End If
    If ang_rad > pi / 2 And ang_rad < pi Then
        ang_cen = 400 - (ang_rad - pi / 2) / 0.01570796327
    End If
    If ang_rad > pi And ang_rad < 1.5 * pi Then
        ang_cen = 300 - (ang_rad - pi) / 0.01570796327
    End If
    If ang_rad > 1.5 * pi And ang_rad < 2 * pi Then
        ang_cen = 200 - (ang_rad - 1.5 * pi) / 0.01570796327
    End If
    angulcen = ang_cen
End Sub

''' <summary>
''' The parameters are untyped, so with Option Strict Off the comparisons are late-bound. Both
''' conversion directions apply the same number-to-Color table. A number that is not listed, or an
''' unknown tipoconver, leaves colorgeneral as the caller passed it.
''' </summary>
Public Sub rut_equivalencia_colores(ByVal tipoconver, ByRef numcolor, ByRef colorgeneral)
    If tipoconver = "AutoCad-VB" Then
        '
        If numcolor = 1 Then
            colorgeneral = Color.Red
        End If
        If numcolor = 2 Then
            colorgeneral = Color.Yellow
        End If
        If numcolor = 3 Then
            colorgeneral = Color.Lime
        End If
        If numcolor = 4 Then
            colorgeneral = Color.Cyan
        End If
        If numcolor = 5 Then
            colorgeneral = Color.Blue
        End If
        If numcolor = 6 Then
            colorgeneral = Color.Fuchsia
        End If
        If numcolor = 7 Then
            colorgeneral = Color.White
        End If
        If numcolor = 8 Then
            colorgeneral = Color.Gray
        End If
        If numcolor = 9 Then
            colorgeneral = Color.LightGray
        End If
        'otros colores adicionales en AutoCAD
        If numcolor = 30 Then
            colorgeneral = Color.DarkOrange
        End If
        If numcolor = 40 Then
            colorgeneral = Color.Gold
        End If
        If numcolor = 42 Then
            colorgeneral = Color.DarkOrange
        End If
        If numcolor = 50 Then
            colorgeneral = Color.Yellow
        End If
        If numcolor = 92 Then
            colorgeneral = Color.Green
        End If
        If numcolor = 150 Then
            colorgeneral = Color.DodgerBlue
        End If
        If numcolor = 202 Then
            colorgeneral = Color.DarkOrchid
        End If
        ' Colors 251 and 252 both map to DimGray, and 30 and 42 both map to DarkOrange, so the
        ' table cannot be reversed uniquely.
        If numcolor = 251 Or numcolor = 252 Then
            colorgeneral = Color.DimGray
        End If
        '
    End If
    '
    If tipoconver = "VB-AutoCad" Then
        If numcolor = 1 Then
            colorgeneral = Color.Red
        End If
        If numcolor = 2 Then
            colorgeneral = Color.Yellow
        End If
        If numcolor = 3 Then
            colorgeneral = Color.Lime
        End If
        If numcolor = 4 Then
            colorgeneral = Color.Cyan
        End If
        If numcolor = 5 Then
            colorgeneral = Color.Blue
        End If
        If numcolor = 6 Then
            colorgeneral = Color.Fuchsia
        End If
        If numcolor = 7 Then
            colorgeneral = Color.White
        End If
        If numcolor = 8 Then
            colorgeneral = Color.Gray
        End If
        If numcolor = 9 Then
            colorgeneral = Color.LightGray
        End If
        'otros colores adicionales en AutoCAD
        If numcolor = 30 Then
            colorgeneral = Color.DarkOrange
        End If
        If numcolor = 40 Then
            colorgeneral = Color.Gold
        End If
        If numcolor = 42 Then
            colorgeneral = Color.DarkOrange
        End If
        If numcolor = 50 Then
            colorgeneral = Color.Yellow
        End If
        If numcolor = 92 Then
            colorgeneral = Color.Green
        End If
        If numcolor = 150 Then
            colorgeneral = Color.DodgerBlue
        End If
        If numcolor = 202 Then
            colorgeneral = Color.DarkOrchid
        End If
        If numcolor = 251 Or numcolor = 252 Then
            colorgeneral = Color.DimGray
        End If
        '
    End If
End Sub

''' <summary>
''' Cancels the interactive action held in accionmom. Measurement is 1012/2012, the zoom box is 2010
''' and the mesh box is 1016/2016. Each cancel sets accionmom to 0, clears the matching oMov flags
''' and redraws the moving overlays. Any other code is left as it is.
''' </summary>
Public Sub rut_deshabilitar_acciones(ByRef oMov As cMoviles)
    ' Measurement also hides the distance readout and the four status-bar text/info pairs,
    ' restores the default cursor and clears the capture-circle and capture-box flags.
    If accionmom = 1012 Or accionmom = 2012 Then '12=medicion
        Form1.dinamicDist.Visible = False
        accionmom = 0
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
        Form1.ventaplan.Cursor = Cursors.Default
        Form1.ventaplan.Refresh()
        oMov.Medicionactivo = False
        oMov.circulocapturaactivo = False
        oMov.cuadrocapturaactivo = False
        oMov.dibujar_Moviles()
    End If
    If accionmom = 2010 Then
        accionmom = 0
        oMov.cuadrozoomactivo = False
        oMov.dibujar_Moviles()
    End If
    If accionmom = 1016 Or accionmom = 2016 Then
        accionmom = 0
        oMov.cuadroMallaactivo = False
        oMov.dibujar_Moviles()
    End If
End Sub
''' <summary>
''' Snaps (coordenadax, coordenaday) to the nearest endpoint of a "recta" record in whichever
''' background lists are shown. Records of other types are ignored.
''' </summary>
Public Sub rut_buscarextremo_puntos_trazofondo(ByVal coordenadax As Double, ByVal coordenaday As Double, ByRef Xextrem As Double, ByRef Yextrem As Double, ByRef tipoextrem As String, ByRef Index As Integer, ByRef capturado As Boolean)
    Dim i As Integer
    Dim minimadist, mindistactual As Double
    Dim f1x1, f1y1, f1x2, f1y2, f2x1, f2y1, f2x2, f2y2 As Double
    Dim ctipo As String
    Dim tipomin As String = ""
    Dim registrofondo As New regisfondo
    Dim indicemin As Integer
    ' 99999 serves both as the "no distance yet" start value and as the returned coordinate when
    ' nothing is captured.
    Xextrem = 99999
    Yextrem = 99999
    minimadist = 99999
    mindistactual = 99999
    indicemin = -1
    If oProyecto.fondo1_mostrar = "true" And alist1.Count <> 0 Then
        For i = 0 To alist1.Count - 1
            registrofondo = alist1.Item(i)
            ctipo = registrofondo.ftipo
            f1x1 = registrofondo.fx1
            f1y1 = registrofondo.fy1
            f1x2 = registrofondo.fx2
            f1y2 = registrofondo.fy2
            If ctipo = "recta" Then
                mindistactual = Math.Sqrt((coordenadax - f1x1) ^ 2 + (coordenaday - f1y1) ^ 2)
                If mindistactual < minimadist Then
                    minimadist = mindistactual
                    indicemin = i
                    tipomin = "fondo1_ext1"
                End If
                mindistactual = Math.Sqrt((coordenadax - f1x2) ^ 2 + (coordenaday - f1y2) ^ 2)
                If mindistactual < minimadist Then
                    minimadist = mindistactual
                    indicemin = i
                    tipomin = "fondo1_ext2"
                End If
            End If
        Next
    End If
    '
    If oProyecto.fondo2_mostrar = "true" And alist2.Count <> 0 Then
        For i = 0 To alist2.Count - 1
            registrofondo = alist2.Item(i)
            ctipo = registrofondo.ftipo
            f2x1 = registrofondo.fx1
            f2y1 = registrofondo.fy1
            f2x2 = registrofondo.fx2
            f2y2 = registrofondo.fy2
            If ctipo = "recta" Then
                mindistactual = Math.Sqrt((coordenadax - f2x1) ^ 2 + (coordenaday - f2y1) ^ 2)
                ' The strict < keeps the first endpoint found at a given distance. On a tie,
                ' background 1 therefore beats background 2, and ext1 beats ext2 of the same
                ' record.
                If mindistactual < minimadist Then
                    minimadist = mindistactual
                    indicemin = i
                    tipomin = "fondo2_ext1"
                End If
                mindistactual = Math.Sqrt((coordenadax - f2x2) ^ 2 + (coordenaday - f2y2) ^ 2)
                If mindistactual < minimadist Then
                    minimadist = mindistactual
                    indicemin = i
                    tipomin = "fondo2_ext2"
                End If
            End If
        Next
    End If
    ' escala turns the world distance into the same units as Npixels. For example, with escala 2
    ' and Npixels 10, an endpoint 4 units away gives 8 < 10 and is captured. With no candidate,
    ' minimadist stays 99999 and normally fails this test.
    If escala * Math.Abs(minimadist) < Npixels Then 'Npixels es el ancho del selector
        If tipomin = "fondo1_ext1" Then
            ' Index is the position within the list that tipoextrem names, alist1 for fondo1_* and
            ' alist2 for fondo2_*, so the caller must read both values together.
            registrofondo = alist1.Item(indicemin)
            Xextrem = registrofondo.fx1
            Yextrem = registrofondo.fy1
            tipoextrem = "fondo1_ext1"
            Index = indicemin
        End If
        If tipomin = "fondo1_ext2" Then
            registrofondo = alist1.Item(indicemin)
            Xextrem = registrofondo.fx2
            Yextrem = registrofondo.fy2
            tipoextrem = "fondo1_ext2"
            Index = indicemin
        End If
        If tipomin = "fondo2_ext1" Then
            registrofondo = alist2.Item(indicemin)
            Xextrem = registrofondo.fx1
            Yextrem = registrofondo.fy1
            tipoextrem = "fondo2_ext1"
            Index = indicemin
        End If
        If tipomin = "fondo2_ext2" Then
            registrofondo = alist2.Item(indicemin)
            Xextrem = registrofondo.fx2
            Yextrem = registrofondo.fy2
            tipoextrem = "fondo2_ext2"
            Index = indicemin
        End If
        capturado = True
    Else
        ' On a miss, tipoextrem and Index are not written and keep their previous values, so
        ' capturado is the only reliable signal.
        Xextrem = 99999
        Yextrem = 99999
        capturado = False
    End If
    '
End Sub
End Module
