' SKELETON for the build only; issue 6 writes the class.
Public Class cVertido
    Public Sub New(ParamArray v() As Object)
    End Sub
    Public m_fecha, m_hora, m_distancia, m_rumbo, m_xcantara_utm, m_ycantara_UTM, m_EstadoGPS, m_Satelites_GPS, m_tipocarga, m_Cobertura As Object
    Public Function InfoVertido() As String
        Return ""
    End Function
End Class
