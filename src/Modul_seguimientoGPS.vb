''' <summary>
''' State of the GPS tracking shared by the main window and the drawing routines.
''' </summary>
Module Modul_seguimientoGPS

    ' Replay of a recorded log and the record played at the next tick.
    Public oSimula As cSimula
    Public SimulacionContador As Integer

    ' True while the fix of each receiver meets the minimum mode set for it.
    Public GPS1_ModoEstadoMinimo As Boolean
    Public GPS2_ModoEstadoMinimo As Boolean

    ' False until the antenna distance of two receivers has been checked once.
    Public permisionDistanciaGPS As Boolean

End Module
