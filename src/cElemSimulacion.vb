''' <summary>
''' Holds one simulation record: NMEA sentence strings numbered 1 and 2 (GGA, VTG and GST for both,
''' HDT for 1 only) together with a PC time string. Every member is a plain string property with no
''' parsing or format checks, so whatever text is assigned comes back unchanged.
''' </summary>
Public Class cElemSimulacion
    Private m_GGA1 As String = "" 'Tipo cadena
    Private m_GGA2 As String = ""
    Private m_VTG1 As String
    Private m_HDT1 As String
    Private m_VTG2 As String
    Private m_GST1 As String
    Private m_GST2 As String
    Private m_Time_PC As String = ""


    Public Property GGA1_NMEA() As String
        Get
            Return m_GGA1
        End Get
        Set(ByVal Value As String)
            m_GGA1 = Value
        End Set
    End Property

    Public Property GGA2_NMEA() As String
        Get
            Return m_GGA2
        End Get
        Set(ByVal Value As String)
            m_GGA2 = Value
        End Set
    End Property

    Public Property VTG1_NMEA() As String
        Get
            Return m_VTG1
        End Get
        Set(ByVal Value As String)
            m_VTG1 = Value
        End Set
    End Property

    Public Property HDT1_NMEA() As String
        Get
            Return m_HDT1
        End Get
        Set(ByVal Value As String)
            m_HDT1 = Value
        End Set
    End Property

    Public Property VTG2_NMEA() As String
        Get
            Return m_VTG2
        End Get
        Set(ByVal Value As String)
            m_VTG2 = Value
        End Set
    End Property

    Public Property GST1_NMEA() As String
        Get
            Return m_GST1
        End Get
        Set(ByVal Value As String)
            m_GST1 = Value
        End Set
    End Property

     Public Property GST2_NMEA() As String
        Get
            Return m_GST2
        End Get
        Set(ByVal Value As String)
            m_GST2 = Value
        End Set
    End Property

    ''' <summary>
    ''' The time is kept as free text; nothing here imposes or checks a format, so readers must
    ''' parse it the same way it was written.
    ''' </summary>
    Public Property Time_PC() As String
        Get
            Return m_Time_PC
        End Get
        Set(ByVal Value As String)
            m_Time_PC = Value
        End Set
    End Property

    ''' <summary>
    ''' GGA1, GGA2 and Time_PC start as "". VTG1, VTG2, HDT1, GST1 and GST2 are not set here and
    ''' stay Nothing until assigned.
    ''' </summary>
    Public Sub New()
        ''''''''''''''''''''''''GPS1''''''''''''''''''''''''
        m_GGA1 = ""

        ''''''''''''''''''''''''GPS2''''''''''''''''''''''''
        m_GGA2 = ""

        ''''''''''''''''''''''''Hora PC''''''''''''''''''''''''
        m_Time_PC = ""
    End Sub

End Class
