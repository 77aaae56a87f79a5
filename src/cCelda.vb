''' <summary>
''' Represents one quadrilateral cell identified by row and column, with a width, a length, a centre
''' and four vertices, and keeps a Collection of cVertido records added to it. Geometry is set by
''' constructors of increasing arity or by the ConfigurarCelda overloads; the string overload
''' converts its text with Val after passing it through rutpunto. InsertarVertido and GuardarVertido
''' both build a cVertido and append it, but GuardarVertido also counts it and replaces its distance
''' with the distance to the centre. RectangleCheck tests whether a point lies inside the vertices
''' by comparing triangle areas with width times length, so it depends on those values having been
''' set consistently.
''' </summary>
Public Class cCelda

    Private m_NumeroCelda As Integer
    Private m_Fila As Integer
    Private m_Columna As Integer
    ''' <summary>
    ''' Width times length is the reference area in RectangleCheck. Only the constructors that take
    ''' Ancho and Largo set them, so cells built any other way have area 0.
    ''' </summary>
    Private m_LargoCelda As Double
    Private m_AnchoCelda As Double
    ''' <summary>
    ''' This counter is kept apart from m_Vertidos.Count. GuardarVertido increments it,
    ''' ConfigurarCelda overwrites it and InsertarVertido leaves it alone, so the two can differ.
    ''' </summary>
    Private m_TotalVertidos As Integer
    Private m_Xcentro As Double
    Private m_Ycentro As Double
    ''' <summary>
    ''' Public VB Collection with 1-based indexing; items are cVertido objects in the order they
    ''' were added.
    ''' </summary>
    Public m_Vertidos As New Collection

    ''' <summary>
    ''' V1 to V4 must follow each other around the boundary, because RectangleCheck builds triangles
    ''' on the edges V1-V2, V2-V3, V3-V4 and V4-V1.
    ''' </summary>
    Private m_X_V1 As Double
    Private m_Y_V1 As Double
    Private m_X_V2 As Double
    Private m_Y_V2 As Double
    Private m_X_V3 As Double
    Private m_Y_V3 As Double
    Private m_X_V4 As Double
    Private m_Y_V4 As Double

    Public Property TotalVertidos() As Integer
        Get
            Return m_TotalVertidos
        End Get
        Set(ByVal Value As Integer)
            m_TotalVertidos = Value
        End Set
    End Property

    Public Property XCentro() As Double
        Get
            Return m_Xcentro
        End Get
        Set(ByVal Value As Double)
            m_Xcentro = Value
        End Set
    End Property

    Public Property YCentro() As Double
        Get
            Return m_Ycentro
        End Get
        Set(ByVal Value As Double)
            m_Ycentro = Value
        End Set
    End Property

    Public Property X_V1() As Double
        Get
            Return m_X_V1
        End Get
        Set(ByVal Value As Double)
            m_X_V1 = Value
        End Set
    End Property

    Public Property Y_V1() As Double
        Get
            Return m_Y_V1
        End Get
        Set(ByVal Value As Double)
            m_Y_V1 = Value
        End Set
    End Property

    Public Property X_V2() As Double
        Get
            Return m_X_V2
        End Get
        Set(ByVal Value As Double)
            m_X_V2 = Value
        End Set
    End Property

    Public Property Y_V2() As Double
        Get
            Return m_Y_V2
        End Get
        Set(ByVal Value As Double)
            m_Y_V2 = Value
        End Set
    End Property

    Public Property X_V3() As Double
        Get
            Return m_X_V3
        End Get
        Set(ByVal Value As Double)
            m_X_V3 = Value
        End Set
    End Property

    Public Property Y_V3() As Double
        Get
            Return m_Y_V3
        End Get
        Set(ByVal Value As Double)
            m_Y_V3 = Value
        End Set
    End Property

    Public Property X_V4() As Double
        Get
            Return m_X_V4
        End Get
        Set(ByVal Value As Double)
            m_X_V4 = Value
        End Set
    End Property

    Public Property Y_V4() As Double
        Get
            Return m_Y_V4
        End Get
        Set(ByVal Value As Double)
            m_Y_V4 = Value
        End Set
    End Property

    '---------------------------------------------------------------------------------------
    Public Sub New()
        m_Fila = 0
        m_Columna = 0
        m_TotalVertidos = 0
        m_LargoCelda = 0
        m_AnchoCelda = 0
        m_Xcentro = 0
        m_Ycentro = 0
    End Sub
    '---------------------------------------------------------------------------------------
    Public Sub New(ByVal Fila As Integer, ByVal Columna As Integer)
        Me.m_NumeroCelda = ((Fila - 1) * m_Columna) + Columna
        Me.m_Fila = Fila
        Me.m_Columna = Columna
        Me.m_TotalVertidos = 0
        Me.m_LargoCelda = 0
        Me.m_AnchoCelda = 0
        Me.m_Xcentro = 0
        Me.m_Ycentro = 0
    End Sub
    '---------------------------------------------------------------------------------------
    Public Sub New(ByVal Fila As Integer, ByVal Columna As Integer, ByVal Ancho As Double, ByVal Largo As Double)
        Me.m_NumeroCelda = ((Fila - 1) * m_Columna) + Columna
        Me.m_Fila = Fila
        Me.m_Columna = Columna
        Me.m_TotalVertidos = 0
        Me.m_LargoCelda = Largo
        Me.m_AnchoCelda = Ancho
        Me.m_Xcentro = 0
        Me.m_Ycentro = 0
    End Sub
    '---------------------------------------------------------------------------------------
    Public Sub New(ByVal Fila As Integer, ByVal Columna As Integer, ByVal Ancho As Double, ByVal Largo As Double, _
                                                    ByVal CentroX As Double, ByVal CentroY As Double)
        Me.m_NumeroCelda = ((Fila - 1) * m_Columna) + Columna
        Me.m_Fila = Fila
        Me.m_Columna = Columna
        Me.m_TotalVertidos = 0
        Me.m_LargoCelda = Largo
        Me.m_AnchoCelda = Ancho
        Me.m_Xcentro = CentroX
        Me.m_Ycentro = CentroY
    End Sub
    '---------------------------------------------------------------------------------------
    Public Sub New(ByVal Fila As Integer, ByVal Columna As Integer, ByVal Ancho As Double, ByVal Largo As Double, _
                    ByVal CentroX As Double, ByVal CentroY As Double, ByVal Xv1 As Double, ByVal Yv1 As Double, _
                    ByVal Xv2 As Double, ByVal Yv2 As Double, ByVal Xv3 As Double, ByVal Yv3 As Double, ByVal Xv4 As Double, _
                    ByVal Yv4 As Double)

        Me.m_NumeroCelda = ((Fila - 1) * m_Columna) + Columna
        Me.m_Fila = Fila
        Me.m_Columna = Columna
        Me.m_TotalVertidos = 0
        Me.m_LargoCelda = Largo
        Me.m_AnchoCelda = Ancho
        Me.m_Xcentro = CentroX
        Me.m_Ycentro = CentroY
        Me.m_X_V1 = Xv1
        Me.m_Y_V1 = Yv1
        Me.m_X_V2 = Xv2
        Me.m_Y_V2 = Yv2
        Me.m_X_V3 = Xv3
        Me.m_Y_V3 = Yv3
        Me.m_X_V4 = Xv4
        Me.m_Y_V4 = Yv4
    End Sub
    '---------------------------------------------------------------------------------------
    Public Sub ConfigurarCelda(ByVal totalV As Integer, ByVal CentroX As Double, ByVal CentroY As Double)
        ' Replaces only the count and the centre; width, length and vertices keep their previous
        ' values.
        Me.m_TotalVertidos = totalV
        Me.m_Xcentro = CentroX
        Me.m_Ycentro = CentroY
    End Sub
    '---------------------------------------------------------------------------------------
    Public Sub ConfigurarCelda(ByVal totalV As String, ByVal CentroX As String, ByVal CentroY As String, _
                               ByVal Xv1 As String, ByVal Yv1 As String, _
                                   ByVal Xv2 As String, ByVal Yv2 As String, _
                                   ByVal Xv3 As String, ByVal Yv3 As String, _
                                   ByVal Xv4 As String, ByVal Yv4 As String)


        ' The rutpunto calls run before any conversion, so Val below parses the text as these
        ' parameters stand after them.
        rutpunto(totalV)
        rutpunto(CentroX)
        rutpunto(CentroY)
        rutpunto(Xv1)
        rutpunto(Yv1)
        rutpunto(Xv2)
        rutpunto(Yv2)
        rutpunto(Xv3)
        rutpunto(Yv3)
        rutpunto(Xv4)
        rutpunto(Yv4)

        ' Val reads the leading number and stops at the first character it cannot use. It takes
        ' '.' as the only decimal separator whatever the culture and yields 0 for empty or
        ' non-numeric text, so Val("12.5") is 12.5 but Val("12,5") is 12. CInt then rounds half to
        ' even, so "2.5" becomes 2.
        Me.m_TotalVertidos = CInt(Val(totalV))
        Me.m_Xcentro = Val(CentroX)
        Me.m_Ycentro = Val(CentroY)
        Me.m_X_V1 = Val(Xv1)
        Me.m_Y_V1 = Val(Yv1)
        Me.m_X_V2 = Val(Xv2)
        Me.m_Y_V2 = Val(Yv2)
        Me.m_X_V3 = Val(Xv3)
        Me.m_Y_V3 = Val(Yv3)
        Me.m_X_V4 = Val(Xv4)
        Me.m_Y_V4 = Val(Yv4)
    End Sub
    '---------------------------------------------------------------------------------------
    Public Sub InsertarVertido(ByVal Fecha As String, ByVal Hora As String, ByVal Distancia As Double, _
                                ByVal Rumbo As Double, ByVal Xcantara_UTM As Double, ByVal Ycantara_UTM As Double, _
                                ByVal X_UTM As Double, ByVal Y_UTM As Double, ByVal Lat_WGS84 As String, _
                                                ByVal Lon_WGS84 As String, ByVal Estado_GPS As String, _
                                                ByVal Satelites_GPS As String, ByVal PDOP_GPS As String, _
                                                ByVal TipoCarga As String, ByVal dCobertura As Double)

        ' Stores Distancia exactly as passed and does not change m_TotalVertidos.
        rutpunto(Lat_WGS84)
        rutpunto(Lon_WGS84)
        rutpunto(Estado_GPS)
        rutpunto(Satelites_GPS)
        rutpunto(PDOP_GPS)
        rutpunto(TipoCarga)

        Dim Vertido As New cVertido(Fecha, Hora, Distancia, Rumbo, Xcantara_UTM, Ycantara_UTM, X_UTM, Y_UTM, Lat_WGS84, _
                                Lon_WGS84, Estado_GPS, Satelites_GPS, PDOP_GPS, TipoCarga, dCobertura)

        Me.m_Vertidos.Add(Vertido)
    End Sub
    '---------------------------------------------------------------------------------------
    Public Sub GuardarVertido(ByVal Fecha As String, ByVal Hora As String, ByVal Distancia As Double, _
                                ByVal Rumbo As Double, ByVal Xcantara_UTM As Double, ByVal Ycantara_UTM As Double, _
                                ByVal X_UTM As Double, ByVal Y_UTM As Double, ByVal Lat_WGS84 As String, _
                                                ByVal Lon_WGS84 As String, ByVal Estado_GPS As String, _
                                                ByVal Satelites_GPS As String, ByVal PDOP_GPS As String, _
                                                ByVal TipoCarga As String, ByVal dCobertura As Double)

        rutpunto(Lat_WGS84)
        rutpunto(Lon_WGS84)
        rutpunto(Estado_GPS)
        rutpunto(Satelites_GPS)
        rutpunto(PDOP_GPS)
        rutpunto(TipoCarga)

        ' Unlike InsertarVertido, this counts the new record.
        Me.m_TotalVertidos = Me.m_TotalVertidos + 1
        Dim distancia_C As Double
        ' The stored distance is the plane distance from the Xcantara_UTM/Ycantara_UTM point to
        ' the cell centre, not the Distancia argument. For example, (3, 4) against a centre of (0,
        ' 0) gives 5.
        distancia_C = CalcularDistancia(Xcantara_UTM, Ycantara_UTM, Me.m_Xcentro, Me.m_Ycentro)

        Dim Vertido As New cVertido(Fecha, Hora, distancia_C, Rumbo, Xcantara_UTM, Ycantara_UTM, X_UTM, Y_UTM, Lat_WGS84, _
                                Lon_WGS84, Estado_GPS, Satelites_GPS, PDOP_GPS, TipoCarga, dCobertura)

        Me.m_Vertidos.Add(Vertido)
    End Sub
    '---------------------------------------------------------------------------------------
    Public Function InfoVertido(ByVal NumeroVertido As Integer) As String
        ' Collection indexes start at 1, so valid numbers run from 1 to Count, and anything else
        ' returns "". Items come back as Object, so InfoVertido is resolved late-bound at run
        ' time.
        If NumeroVertido >= 1 And NumeroVertido <= Me.m_Vertidos.Count Then _
            Return Me.m_Vertidos(NumeroVertido).InfoVertido
        Return ""
    End Function
    '---------------------------------------------------------------------------------------
    Public Function RectangleCheck(ByVal Xpoint As Double, ByVal Ypoint As Double) As Boolean
        Dim AreaRect As Double
        ' This reference area must equal the area enclosed by V1 to V4 for the comparison below to
        ' mean anything.
        AreaRect = Me.m_AnchoCelda * Me.m_LargoCelda

        Dim AreaComponer As Double
        ' Each triangle joins one edge to the point. For a convex cell the four areas tile it
        ' exactly when the point is inside and sum to more when it is outside. With vertices
        ' (0,0), (2,0), (2,1), (0,1) and area 2, point (1,0.5) gives 0.5 four times (sum 2, True),
        ' and point (3,0.5) gives 0.5+0.5+0.5+1.5 = 3 (False).
        Dim a1 As Double = Math.Abs(CalculaAreaTriangulo(Me.m_X_V1, Me.m_Y_V1, Me.m_X_V2, Me.m_Y_V2, Xpoint, Ypoint))
        Dim a2 As Double = Math.Abs(CalculaAreaTriangulo(Me.m_X_V2, Me.m_Y_V2, Me.m_X_V3, Me.m_Y_V3, Xpoint, Ypoint))
        Dim a3 As Double = Math.Abs(CalculaAreaTriangulo(Me.m_X_V3, Me.m_Y_V3, Me.m_X_V4, Me.m_Y_V4, Xpoint, Ypoint))
        Dim a4 As Double = Math.Abs(CalculaAreaTriangulo(Me.m_X_V4, Me.m_Y_V4, Me.m_X_V1, Me.m_Y_V1, Xpoint, Ypoint))
        AreaComponer = a1 + a2 + a3 + a4

        ' An absolute tolerance of 0.001 square units absorbs rounding error. A point exactly on
        ' an edge yields one zero-area triangle and still matches, so it counts as inside.
        If Math.Abs(AreaComponer - AreaRect) < 0.001 Then Return True

        Return False
    End Function
    '---------------------------------------------------------------------------------------
    Private Function CalculaAreaTriangulo(ByVal X1 As Double, ByVal Y1 As Double, _
                                  ByVal X2 As Double, ByVal Y2 As Double, _
                                         ByVal X3 As Double, ByVal Y3 As Double) As Double
        Dim Area As Double
        ' Shoelace formula: positive for counter-clockwise vertex order and negative for
        ' clockwise, which is why RectangleCheck takes Math.Abs.
        Area = 0.5 * (X1 * (Y2 - Y3) + X2 * (Y3 - Y1) + X3 * (Y1 - Y2))
        Return Area
    End Function
    '---------------------------------------------------------------------------------------
    Private Function CalcularDistancia(ByVal X1 As Double, ByVal Y1 As Double, _
                                              ByVal X2 As Double, ByVal Y2 As Double) As Double
        Dim Distancia As Double
        ' Straight-line distance in the plane, suited to projected coordinates such as the UTM
        ' values GuardarVertido passes in.
        Distancia = Math.Sqrt((X1 - X2) * (X1 - X2) + (Y1 - Y2) * (Y1 - Y2))
        Return Distancia
    End Function
    '---------------------------------------------------------------------------------------

    
End Class
