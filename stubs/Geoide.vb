' Stand-in for the EGM96 and EGM08 geoid models, whose grids are not shipped with the program.
' It reads the model's undulation grid, if one is put beside the program as EGM96.GRD or
' EGM08.GRD in the text layout of the NGA file WW15MGH.GRD (a header "south north west east
' dlat dlon" in degrees, then the values row by row from north to south, each row from west to
' east), and interpolates it bilinearly. Without the grid the undulation is taken as 0.

''' <summary>
''' Geoid undulation of the EGM96 and EGM08 models from their grids.
''' </summary>
Module Geoide

    Private rejillas As New Dictionary(Of String, Double())

    ''' <summary>
    ''' Undulation N in metres of modelo ("EGM96" or "EGM08") at lat, lon in decimal degrees
    ''' (negative south and west): the ellipsoidal height less the orthometric one.
    ''' </summary>
    Public Function ondulacion_geoide(ByVal modelo As String, ByVal lat As Double, ByVal lon As Double) As Double
        Dim r() As Double = Nothing
        If Not rejillas.TryGetValue(modelo, r) Then
            Dim fichero As String = oProyecto.direccionbase & "\" & modelo & ".GRD"
            If IO.File.Exists(fichero) Then
                r = Array.ConvertAll(IO.File.ReadAllText(fichero).Split(New Char() {" "c, vbTab, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries), Function(v) Val(v))
            End If
            rejillas(modelo) = r
        End If
        If r Is Nothing Then Return 0

        ' r(0 to 5): south, north, west, east, dlat, dlon; then the values.
        Dim columnas As Integer = CInt((r(3) - r(2)) / r(5)) + 1
        Dim filas As Integer = CInt((r(1) - r(0)) / r(4)) + 1
        Dim fila As Double = Math.Min(Math.Max((r(1) - lat) / r(4), 0), filas - 1)
        Dim columna As Double = ((((lon - r(2)) Mod 360) + 360) Mod 360) / r(5)
        columna = Math.Min(columna, columnas - 1)
        Dim f0 As Integer = Math.Min(Int(fila), filas - 2)
        Dim c0 As Integer = Math.Min(Int(columna), columnas - 2)
        Dim df As Double = fila - f0
        Dim dc As Double = columna - c0
        Dim v00 As Double = r(6 + f0 * columnas + c0)
        Dim v01 As Double = r(6 + f0 * columnas + c0 + 1)
        Dim v10 As Double = r(6 + (f0 + 1) * columnas + c0)
        Dim v11 As Double = r(6 + (f0 + 1) * columnas + c0 + 1)
        Return (v00 * (1 - dc) + v01 * dc) * (1 - df) + (v10 * (1 - dc) + v11 * dc) * df
    End Function

End Module
