' SKELETON for the build only; issue 4 writes the class.
Public Class cEquipo
    Public Event Datos_NMEA_Recibidos(ByVal sCadena As String)
    Public nombreSensor, tipoSensor, IP, ComPort, Baudrate As String
    Public Puerto, TipoComunicacion As Integer
    Public EstadoConnexion As String = "Desconectado"
    Public Estado As Integer = -1
    Public Satelites, HDOP, EdadCorrec, Latitud_Str, Longitud_Str, GEO_Latitud, GEO_Longitud As Object
    Public UTM_Este, UTM_Norte, UTM_CotaElipsoidal, UTM_CotaOrtometrica, Heading, Rumbo_NorteV, Rumbo_NorteM As Double
    Public Velocidad_Nudos, Velocidad_KmH, Error_Latitud, Error_Longitud, Error_Cota, Error_Hz As Double
    Public Posicion_Data, Rumbo_Data, Precision_Data, Heading_Data As Boolean
    Public TimeStamp_Current, TimeStamp_GGA, TimeStamp_VTG, TimeStamp_GST, TimeStamp_HDT As Object
    Public GGA_NMEA, VTG_NMEA, GST_NMEA, HDT_NMEA, VGK_NMEA As String
    Public Function Conectar() As Boolean
        Return False
    End Function
    Public Sub Desconectar()
    End Sub
    Public Sub Cargar_NMEA_Buffer(ByVal s As String)
    End Sub
    Public Sub CopiarDatos()
    End Sub
End Class
