''' <summary>
''' Replay of a log written by cLog. Importar turns each START block into one cElemSimulacion,
''' and the main window's timer plays one of them at each tick.
''' </summary>
Public Class cSimula

    ' Records from 1 to Count, in file order.
    Public Lista As New Collection

    ''' <summary>
    ''' "hh:mm:ss,START,DATA" opens a record and "hh:mm:ss,RAWDATA,GPSn,sentence" fills it, by
    ''' sensor and sentence type. Header lines (SOH to EOH), DATA lines and raw lines with no sensor
    ''' (those the window logs as they arrive) are not read.
    ''' </summary>
    Public Sub Importar(ByVal fichero As String)
        Dim campos() As String
        Dim oElem As cElemSimulacion = Nothing
        Dim sSentencia As String

        For Each sLinea As String In System.IO.File.ReadAllLines(fichero)
            campos = Split(Trim(sLinea), ",", 4)
            If UBound(campos) < 1 Then Continue For
            If campos(1) = "START" Then
                oElem = New cElemSimulacion
                oElem.Time_PC = campos(0)
                Lista.Add(oElem)
            ElseIf campos(1) = "RAWDATA" And UBound(campos) = 3 And oElem IsNot Nothing Then
                sSentencia = campos(3)
                ' "$GPGGA" and "$GNGGA" both give "GGA".
                Select Case campos(2) & Mid(sSentencia, 4, 3)
                    Case "GPS1GGA" : oElem.GGA1_NMEA = sSentencia
                    Case "GPS1VTG" : oElem.VTG1_NMEA = sSentencia
                    Case "GPS1GST" : oElem.GST1_NMEA = sSentencia
                    Case "GPS1HDT" : oElem.HDT1_NMEA = sSentencia
                    Case "GPS2GGA" : oElem.GGA2_NMEA = sSentencia
                    Case "GPS2VTG" : oElem.VTG2_NMEA = sSentencia
                    Case "GPS2GST" : oElem.GST2_NMEA = sSentencia
                End Select
            End If
        Next
    End Sub

End Class
