''' <summary>
''' One drop recorded in a cell: when it happened, where the hold and the antenna were, and the
''' state of the GPS fix at that moment. cCelda keeps them in m_Vertidos, and InfoVertido gives
''' the line that cMalla.GuardarMalla writes after "v,cell," and LeerMalla reads back.
''' </summary>
Public Class cVertido

    Public m_fecha As String
    Public m_hora As String
    Public m_distancia As Double
    Public m_rumbo As Double
    Public m_xcantara_utm As Double
    Public m_ycantara_UTM As Double
    Public m_x_utm As Double
    Public m_y_UTM As Double
    Public m_Lat_WGS84 As String
    Public m_Lon_WGS84 As String
    Public m_EstadoGPS As String
    Public m_Satelites_GPS As String
    Public m_PDOP_GPS As String
    Public m_tipocarga As String
    Public m_Cobertura As Double

    '---------------------------------------------------------------------------------------
    Public Sub New(ByVal Fecha As String, ByVal Hora As String, ByVal Distancia As Double, _
                                ByVal Rumbo As Double, ByVal Xcantara_UTM As Double, ByVal Ycantara_UTM As Double, _
                                ByVal X_UTM As Double, ByVal Y_UTM As Double, ByVal Lat_WGS84 As String, _
                                                ByVal Lon_WGS84 As String, ByVal Estado_GPS As String, _
                                                ByVal Satelites_GPS As String, ByVal PDOP_GPS As String, _
                                                ByVal TipoCarga As String, ByVal dCobertura As Double)
        Me.m_fecha = Fecha
        Me.m_hora = Hora
        Me.m_distancia = Distancia
        Me.m_rumbo = Rumbo
        Me.m_xcantara_utm = Xcantara_UTM
        Me.m_ycantara_UTM = Ycantara_UTM
        Me.m_x_utm = X_UTM
        Me.m_y_UTM = Y_UTM
        Me.m_Lat_WGS84 = Lat_WGS84
        Me.m_Lon_WGS84 = Lon_WGS84
        Me.m_EstadoGPS = Estado_GPS
        Me.m_Satelites_GPS = Satelites_GPS
        Me.m_PDOP_GPS = PDOP_GPS
        Me.m_tipocarga = TipoCarga
        Me.m_Cobertura = dCobertura
    End Sub
    '---------------------------------------------------------------------------------------
    ''' <summary>
    ''' The 15 values in the constructor's order, comma-separated, numbers with a decimal point:
    ''' the fields 2 to 16 of a "v" record of the grid file.
    ''' </summary>
    Public Function InfoVertido() As String
        Dim numeros() As Double = {m_distancia, m_rumbo, m_xcantara_utm, m_ycantara_UTM, m_x_utm, m_y_UTM, m_Cobertura}
        Dim textos(6) As String
        ' Str always writes a point and a leading space for non-negative numbers, hence the Trim.
        For i As Integer = 0 To 6
            textos(i) = Trim(Str(numeros(i))) : rutpunto(textos(i))
        Next
        Return Trim(m_fecha) & "," & Trim(m_hora) & "," & textos(0) & "," & textos(1) & "," & textos(2) & "," & textos(3) & "," & _
               textos(4) & "," & textos(5) & "," & Trim(m_Lat_WGS84) & "," & Trim(m_Lon_WGS84) & "," & Trim(m_EstadoGPS) & "," & _
               Trim(m_Satelites_GPS) & "," & Trim(m_PDOP_GPS) & "," & Trim(m_tipocarga) & "," & textos(6)
    End Function

End Class
