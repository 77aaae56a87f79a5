''' <summary>
''' Projection and ellipsoid tables, the look-ups that cProyecto.CargarConfiguracion and the
''' geodesy dialog make in them, and the conversion of a GPS fix to projected coordinates.
''' </summary>
Module Modul_geodesia

    ''' <summary>
    ''' Reads a semicolon-separated table beside the program into mat. Line k of the file goes to
    ''' row k, so the first line (the column names) is row 0 and the data rows are 1 to total;
    ''' field c goes to column c + 1.
    ''' </summary>
    Private Sub leer_tabla(ByVal fichero As String, ByRef mat(,) As String, ByRef total As Integer)
        Dim lineas() As String = IO.File.ReadAllLines(oProyecto.direccionbase & "\" & fichero, System.Text.Encoding.UTF8)
        Dim campos() As String
        Dim columnas As Integer = UBound(Split(lineas(0), ";")) + 1

        ReDim mat(UBound(lineas), columnas)
        total = -1
        For Each linea As String In lineas
            If Trim(linea) <> "" Then
                total = total + 1
                campos = Split(linea, ";")
                For c As Integer = 0 To Math.Min(UBound(campos), columnas - 1)
                    mat(total, c + 1) = Trim(campos(c))
                Next c
            End If
        Next
    End Sub

    ''' <summary>
    ''' Projection table TablaProyecciones.csv. Columns: 1 country code, 2 hemisphere (N, S, blank
    ''' is N), 3 projection, 4 ellipsoid, 5 datum, 6-8 central longitude (degrees, minutes,
    ''' seconds), 9 E or O/W side of that longitude, 10-12 central latitude, 13 LatitudPositiva,
    ''' 14 LongitudPositiva, 15 false easting, 16 false northing, 17 scale factor, 18 datum suffix,
    ''' 19 calculation method, 20-22 and 23-25 standard parallels.
    ''' </summary>
    Public Sub cargar_tabla()
        leer_tabla("TablaProyecciones.csv", mattabla, totmattabla)
    End Sub

    ''' <summary>
    ''' Ellipsoid table TablaElipsoides.csv. Columns: 1 name, 2 semi-major axis, 3 semi-minor axis.
    ''' </summary>
    Public Sub cargar_tabla_elipsoides()
        leer_tabla("TablaElipsoides.csv", mattablaelipsoides, totmattablaelipsoides)
    End Sub

    ''' <summary>
    ''' First row of country pais whose datum text ("5/18") is datum and whose column columna
    ''' holds valor; 0 when there is none.
    ''' </summary>
    Private Function buscar_fila(ByVal pais As String, ByVal datum As String, ByVal columna As Integer, ByVal valor As String) As Integer
        For i As Integer = 1 To totmattabla
            If mattabla(i, 1) = Trim(pais) And mattabla(i, 5) & "/" & mattabla(i, 18) = Trim(datum) And mattabla(i, columna) = Trim(valor) Then
                Return i
            End If
        Next i
        Return 0
    End Function

    ''' <summary>
    ''' The country codes of the table, each once, in table order, from index 0; total is their
    ''' number.
    ''' </summary>
    Public Sub actualizar_ListaPaises(ByRef lista() As String, ByRef total As Integer)
        Dim paises As New List(Of String)
        For i As Integer = 1 To totmattabla
            If Not paises.Contains(mattabla(i, 1)) Then paises.Add(mattabla(i, 1))
        Next i
        lista = paises.ToArray()
        total = paises.Count
    End Sub

    ''' <summary>
    ''' The projections of country pais, each once, in table order, from index 0. The rows are
    ''' found by the code alone; indicePais, its place in the country list, is not needed.
    ''' </summary>
    Public Sub actualizar_ListaProyecciones(ByRef lista() As String, ByVal pais As String, ByVal indicePais As Integer)
        Dim proyecciones As New List(Of String)
        For i As Integer = 1 To totmattabla
            If mattabla(i, 1) = Trim(pais) And Not proyecciones.Contains(mattabla(i, 3)) Then proyecciones.Add(mattabla(i, 3))
        Next i
        lista = proyecciones.ToArray()
    End Sub

    ''' <summary>
    ''' The datums of country pais in projection proyeccion, from index 0, as column 5 and column
    ''' 18 joined by "/" (the form of geo_txtDatum, e.g. "31 North/").
    ''' </summary>
    Public Sub actualizar_ListaDatums(ByRef lista() As String, ByVal pais As String, ByVal proyeccion As String, ByVal indicePais As Integer)
        Dim datums As New List(Of String)
        For i As Integer = 1 To totmattabla
            If mattabla(i, 1) = Trim(pais) And mattabla(i, 3) = Trim(proyeccion) Then datums.Add(mattabla(i, 5) & "/" & mattabla(i, 18))
        Next i
        lista = datums.ToArray()
    End Sub

    ''' <summary>
    ''' Sets tipoproyectadas to the calculation method (column 19) of the chosen country,
    ''' projection and datum. rut_buscardatos_proyectada then reads the parameters of the row with
    ''' that method, so one datum name may appear under several projections of a country.
    ''' </summary>
    Public Sub rut_halla_Metodo(ByVal pais As String, ByVal proyeccion As String, ByVal datum As String)
        Dim i As Integer = buscar_fila(pais, datum, 3, proyeccion)
        If i > 0 Then tipoproyectadas = mattabla(i, 19)
    End Sub

    ''' <summary>
    ''' Reads the parameters of the row of country pais and datum whose method is tipo: central
    ''' latitude (a1-a3) and longitude (b1-b3) in degrees, minutes and seconds, false northing and
    ''' easting, scale factor and standard parallels (p1-p3, q1-q3). Nothing changes when no row
    ''' fits.
    ''' </summary>
    Public Sub rut_buscardatos_proyectada(ByVal pais As String, ByVal datum As String, ByRef tipo As String, ByRef a1 As Double, ByRef a2 As Double, ByRef a3 As Double, ByRef b1 As Double, ByRef b2 As Double, ByRef b3 As Double, ByRef fn As Double, ByRef fe As Double, ByRef k As Double, ByRef p1 As Double, ByRef p2 As Double, ByRef p3 As Double, ByRef q1 As Double, ByRef q2 As Double, ByRef q3 As Double)
        Dim i As Integer = buscar_fila(pais, datum, 19, tipo)
        If i = 0 Then Exit Sub
        a1 = Val(mattabla(i, 10)) : a2 = Val(mattabla(i, 11)) : a3 = Val(mattabla(i, 12))
        b1 = Val(mattabla(i, 6)) : b2 = Val(mattabla(i, 7)) : b3 = Val(mattabla(i, 8))
        fe = Val(mattabla(i, 15))
        fn = Val(mattabla(i, 16))
        k = Val(mattabla(i, 17))
        p1 = Val(mattabla(i, 20)) : p2 = Val(mattabla(i, 21)) : p3 = Val(mattabla(i, 22))
        q1 = Val(mattabla(i, 23)) : q2 = Val(mattabla(i, 24)) : q3 = Val(mattabla(i, 25))
    End Sub

    ''' <summary>
    ''' The ellipsoid name (column 4) of the chosen country, projection and datum; unchanged when no
    ''' row fits.
    ''' </summary>
    Public Sub actualizar_valor_elipsoide(ByVal pais As String, ByVal proyeccion As String, ByVal datum As String, ByRef elipsoide As String)
        Dim i As Integer = buscar_fila(pais, datum, 3, proyeccion)
        If i > 0 Then elipsoide = mattabla(i, 4)
    End Sub

    ''' <summary>
    ''' The central longitude of the chosen country, projection and datum in decimal degrees,
    ''' negative west (column 9 O or W); unchanged when no row fits.
    ''' </summary>
    Public Sub busca_LongitudCentral(ByVal pais As String, ByVal proyeccion As String, ByVal datum As String, ByRef lon As Double)
        Dim i As Integer = buscar_fila(pais, datum, 3, proyeccion)
        If i = 0 Then Exit Sub
        lon = Val(mattabla(i, 6)) + Val(mattabla(i, 7)) / 60 + Val(mattabla(i, 8)) / 3600
        If mattabla(i, 9) = "O" Or mattabla(i, 9) = "W" Then lon = -lon
    End Sub

    ''' <summary>
    ''' Transverse Mercator (Krüger series to the fourth power of n, well under a millimetre within
    ''' a zone) on the active ellipsoid facElipALocal/facElipBLocal, with the central meridian
    ''' (west when OrientaEW is "W"), central latitude, scale factor and false easting and northing
    ''' set by CargarConfiguracion. lon and lat are decimal degrees, negative west and south; h is
    ''' the ellipsoidal height. The callers pass 0 for m, which is not used. zElip is h; suma is the
    ''' geoid undulation of TipoGeoide (0 for "ninguno") and zOrto is h less it.
    ''' </summary>
    Public Sub calcular_Proyectadas(ByVal lon As Double, ByVal lat As Double, ByVal h As Double, ByVal m As Integer, ByRef x As Double, ByRef y As Double, ByRef zElip As Double, ByRef zOrto As Double, ByRef suma As Double)
        Dim n As Double = (facElipALocal - facElipBLocal) / (facElipALocal + facElipBLocal)
        Dim e As Double = Math.Sqrt(1 - (facElipBLocal / facElipALocal) ^ 2)
        ' Radius of the rectifying sphere and the Krüger coefficients.
        Dim radio As Double = facElipALocal / (1 + n) * (1 + n ^ 2 / 4 + n ^ 4 / 64)
        Dim alfa() As Double = {0, n / 2 - 2 * n ^ 2 / 3 + 5 * n ^ 3 / 16 + 41 * n ^ 4 / 180, _
                                13 * n ^ 2 / 48 - 3 * n ^ 3 / 5 + 557 * n ^ 4 / 1440, _
                                61 * n ^ 3 / 240 - 103 * n ^ 4 / 140, 49561 * n ^ 4 / 161280}
        Dim lon0 As Double = loncentragrad + loncentramin / 60 + loncentraseg / 3600
        If OrientaEW = "W" Then lon0 = -lon0
        Dim lat0 As Double = latcentragrad + latcentramin / 60 + latcentraseg / 3600
        Dim este, norte, norte0, este0 As Double

        tm_krüger(lat, lon - lon0, e, alfa, norte, este)
        tm_krüger(lat0, 0, e, alfa, norte0, este0)
        x = falsoeste + factorescala * radio * este
        y = falsonorte + factorescala * radio * (norte - norte0)

        zElip = h
        suma = 0
        If TipoGeoide <> "ninguno" Then suma = ondulacion_geoide(TipoGeoide, lat, lon)
        zOrto = h - suma
    End Sub

    ''' <summary>
    ''' Transverse Mercator on the unit rectifying sphere: xi (north) and eta (east) of latitude lat
    ''' at dlon degrees from the central meridian.
    ''' </summary>
    Private Sub tm_krüger(ByVal lat As Double, ByVal dlon As Double, ByVal e As Double, ByVal alfa() As Double, ByRef xi As Double, ByRef eta As Double)
        Dim fi As Double = lat * Math.PI / 180
        Dim l As Double = dlon * Math.PI / 180
        ' Tangent of the conformal latitude.
        Dim t As Double = Math.Sinh(0.5 * Math.Log((1 + Math.Sin(fi)) / (1 - Math.Sin(fi))) - e * 0.5 * Math.Log((1 + e * Math.Sin(fi)) / (1 - e * Math.Sin(fi))))
        Dim s As Double = Math.Sin(l) / Math.Sqrt(1 + t * t)
        Dim xi1 As Double = Math.Atan2(t, Math.Cos(l))
        Dim eta1 As Double = 0.5 * Math.Log((1 + s) / (1 - s))

        xi = xi1
        eta = eta1
        For j As Integer = 1 To 4
            xi = xi + alfa(j) * Math.Sin(2 * j * xi1) * Math.Cosh(2 * j * eta1)
            eta = eta + alfa(j) * Math.Cos(2 * j * xi1) * Math.Sinh(2 * j * eta1)
        Next j
    End Sub

End Module
