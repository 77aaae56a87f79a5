''' <summary>
''' Represents a rectangular grid of cells laid over plane coordinates and records which vertidos
''' fall in each cell. CrearMalla resets the state, has CalcularCentroCeldas compute the grid
''' corners and each cell's center and vertices into mat_XYcentroCelda, and then builds one cCelda
''' per cell into m_Celdas. LeerMalla instead rebuilds the grid from a comma-separated text file,
''' which GuardarMalla writes. Cells are numbered row by row from 1, and that one number indexes
''' m_Celdas, the cell records in the file, the result of CeldaVertido and the target of
''' GuardarVertido. RectangleCheck and hallar_area_comun test points and overlaps with triangle-area
''' sums built on CalculaAreaTriangulo.
''' </summary>
Public Class cMalla
    ''' <summary>
    ''' Every reset clears both flags, and LeerMalla clears them again when the file is missing or
    ''' one of its first two lines is blank.
    ''' </summary>
    Public m_Activa As Boolean
    Public m_Aceptado As Boolean
    Public m_Filas As Integer
    Public m_Columnas As Integer
    ''' <summary>
    ''' Ancho times m_Filas and Largo times m_Columnas give the two sides of the grid.
    ''' RectangleCheck multiplies all four for the grid area, and hallar_area_comun uses Ancho times
    ''' Largo as the area of one cell, so these must agree with the stored corner coordinates.
    ''' </summary>
    Public m_AnchoCelda As Double
    Public m_LargoCelda As Double
    Public m_Grosorlinea As Integer
    Public m_Colorlinea As Double
    Public m_RemarcarCeldaActual As Integer
    Public m_ColorRemarcarCeldaActual As Double
    ''' <summary>
    ''' GuardarMalla writes the grid origin and azimuth to the first line of the file, and LeerMalla
    ''' reads them back from it.
    ''' </summary>
    Public m_Xorigen As Double
    Public m_Yorigen As Double
    Public m_AzOrigen As Double
    ''' <summary>
    ''' The ten colors are kept as Double, written with Str and parsed back with Val, so they
    ''' round-trip through the file as numbers.
    ''' </summary>
    Public m_Color_1, m_Color_2, m_Color_3, m_Color_4, m_Color_5 As Double
    Public m_Color_6, m_Color_7, m_Color_8, m_Color_9, m_Color_10 As Double
    ''' <summary>
    ''' Holds one cCelda per cell, added row by row, so Item(n) is cell n = (fila - 1) * columnas +
    ''' columna. Collection positions start at 1, and items come back as Object, so member calls on
    ''' them are late-bound.
    ''' </summary>
    Public m_Celdas As Collection ' moderna 
    Public m_numCeldaDestino As Integer
    ''' <summary>
    ''' Row 0 keeps the four grid corners in columns 3 to 10. Row n keeps cell n's center in columns
    ''' 1 and 2 and its four vertices as X,Y pairs in columns 3 to 10. Bounds of 0 to 2500 fit at
    ''' most 2500 cells.
    ''' </summary>
    Public mat_XYcentroCelda(2500, 10) As Double
    ''' <summary>
    ''' Counts the cell rows that CalcularCentroCeldas fills; that method resets it to zero, and
    ''' InicializarMalla does not touch it.
    ''' </summary>
    Public totCeldas As Integer
    ''' <summary>
    ''' Grid corners, in the same order as each cell's vertices: V1 at the origin, V2 along the
    ''' azimuth, V3 opposite, V4 along the perpendicular. RectangleCheck walks them in this order.
    ''' </summary>
    Public m_X_V1, m_Y_V1, m_X_V2, m_Y_V2, m_X_V3, m_Y_V3, m_X_V4, m_Y_V4 As Double

    ' Demarcación Litoral
    Public mdg_Activo As Boolean
    Public mdg_nomASCcuadricula As String
    Public mdg_Filas As Integer
    Public mdg_Columnas As Integer
    Public mdg_AnchoCelda As Double
    Public mdg_LargoCelda As Double
    Public mdg_Colorlinea As Double
    Public mdg_Grosorlinea As Integer
    Public mdg_Xorigen As Double
    Public mdg_Yorigen As Double
    Public mdg_AzOrigen As Double

    ' Códigos de colores de caracteristicas
    Public Sub New()
        m_Activa = False
        m_Aceptado = False
        m_Filas = 2
        m_Columnas = 2
        m_AnchoCelda = 5
        m_LargoCelda = 10
        m_Grosorlinea = 1
        m_Colorlinea = 0
        m_RemarcarCeldaActual = 1
        m_ColorRemarcarCeldaActual = -65281
        m_Xorigen = 0
        m_Yorigen = 0
        m_AzOrigen = 0
        m_Color_1 = -128
        m_Color_2 = -8323200
        m_Color_3 = -16711872
        m_Color_4 = -16744320
        m_Color_5 = -8323073
        m_Color_6 = -16744193
        m_Color_7 = -16776961
        m_Color_8 = -32576
        m_Color_9 = -65281
        m_Color_10 = -65536
        m_X_V1 = 0
        m_Y_V1 = 0
        m_X_V2 = 0
        m_Y_V2 = 0
        m_X_V3 = 0
        m_Y_V3 = 0
        m_X_V4 = 0
        m_Y_V4 = 0
        ' Moderna
        m_Celdas = New Collection
    End Sub

    ''' <summary>
    ''' Restores the constructor defaults and replaces m_Celdas with a fresh collection, so a new
    ''' create or load never appends to old cells. The mdg_ fields, mat_XYcentroCelda and totCeldas
    ''' keep their values.
    ''' </summary>
    Private Sub InicializarMalla()
        m_Activa = False
        m_Aceptado = False
        m_Filas = 2
        m_Columnas = 2
        m_AnchoCelda = 5
        m_LargoCelda = 10
        m_Colorlinea = 0
        m_Grosorlinea = 1
        m_RemarcarCeldaActual = 1
        m_ColorRemarcarCeldaActual = -65281
        m_Xorigen = 0
        m_Yorigen = 0
        m_AzOrigen = 0
        m_Color_1 = -128
        m_Color_2 = -8323200
        m_Color_3 = -16711872
        m_Color_4 = -16744320
        m_Color_5 = -8323073
        m_Color_6 = -16744193
        m_Color_7 = -16776961
        m_Color_8 = -32576
        m_Color_9 = -65281
        m_Color_10 = -65536
        m_X_V1 = 0
        m_Y_V1 = 0
        m_X_V2 = 0
        m_Y_V2 = 0
        m_X_V3 = 0
        m_Y_V3 = 0
        m_X_V4 = 0
        m_Y_V4 = 0
        ' Moderna
        m_Celdas = New Collection
    End Sub

    ''' <summary>
    ''' Builds a grid from explicit settings: reset, store the settings, compute the geometry, copy
    ''' the corners, then add Filas times Columnas cells in row-major order.
    ''' </summary>
    Public Sub CrearMalla(ByVal Filas As Integer, ByVal Columnas As Integer, ByVal AnchoCelda As Double, ByVal LargoCelda As Double, _
    ByVal Colorlinea As Double, ByVal Grosorlinea As Integer, ByVal RemarcarCeldaActual As Integer, ByVal colorRemarcarCeldaActual As Double, _
    ByVal Xorigen As Double, ByVal Yorigen As Double, ByVal AzOrigen As Double, _
    ByVal Color_1 As Double, ByVal Color_2 As Double, ByVal Color_3 As Double, _
    ByVal Color_4 As Double, ByVal Color_5 As Double, ByVal Color_6 As Double, _
    ByVal Color_7 As Double, ByVal Color_8 As Double, ByVal Color_9 As Double, _
    ByVal Color_10 As Double)

        ' Has to run before the assignments below, because it overwrites every one of these fields
        ' with defaults and replaces m_Celdas.
        InicializarMalla()

        m_Filas = Filas
        m_Columnas = Columnas
        m_AnchoCelda = AnchoCelda
        m_LargoCelda = LargoCelda
        m_Colorlinea = Colorlinea
        m_Grosorlinea = Grosorlinea
        m_RemarcarCeldaActual = RemarcarCeldaActual
        m_ColorRemarcarCeldaActual = colorRemarcarCeldaActual
        m_Xorigen = Xorigen
        m_Yorigen = Yorigen
        m_AzOrigen = AzOrigen
        m_Color_1 = Color_1
        m_Color_2 = Color_2
        m_Color_3 = Color_3
        m_Color_4 = Color_4
        m_Color_5 = Color_5
        m_Color_6 = Color_6
        m_Color_7 = Color_7
        m_Color_8 = Color_8
        m_Color_9 = Color_9
        m_Color_10 = Color_10

        ' CalcularCentroCeldas takes its counts, sizes, origin and azimuth from oProyecto and
        ' writes through oMalla, so those must already hold this grid's values before the copies
        ' below read mat_XYcentroCelda.
        CalcularCentroCeldas()
        ' rutina que genera  v1,v2,v3,v4 de la malla
        m_X_V1 = mat_XYcentroCelda(0, 3) : m_Y_V1 = mat_XYcentroCelda(0, 4)
        m_X_V2 = mat_XYcentroCelda(0, 5) : m_Y_V2 = mat_XYcentroCelda(0, 6)
        m_X_V3 = mat_XYcentroCelda(0, 7) : m_Y_V3 = mat_XYcentroCelda(0, 8)
        m_X_V4 = mat_XYcentroCelda(0, 9) : m_Y_V4 = mat_XYcentroCelda(0, 10)

        ' creamos las celdas con sus centros y vértices
        Dim f, c, numCelda As Integer
        Dim Celda As cCelda

        For f = 1 To Filas
            For c = 1 To Columnas
                ' Row-major numbering: with 3 columns, fila 2 columna 1 gives (2 - 1) * 3 + 1 = 4,
                ' which matches the order in which CalcularCentroCeldas fills the rows.
                numCelda = (f - 1) * Columnas + c ' calculamos el número de celda
                Celda = New cCelda(f, c, m_AnchoCelda, m_LargoCelda, mat_XYcentroCelda(numCelda, 1), mat_XYcentroCelda(numCelda, 2), mat_XYcentroCelda(numCelda, 3), mat_XYcentroCelda(numCelda, 4), mat_XYcentroCelda(numCelda, 5), mat_XYcentroCelda(numCelda, 6), mat_XYcentroCelda(numCelda, 7), mat_XYcentroCelda(numCelda, 8), mat_XYcentroCelda(numCelda, 9), mat_XYcentroCelda(numCelda, 10)) ' rellenamos la celda
                m_Celdas.Add(Celda) ' guardamos la celda en la colección
            Next c
        Next f
    End Sub

    Public Function LeerMalla(ByVal FicheroMalla As String) As Boolean
        ' Por compatibilidad con versiones anteriores a la 1.27 de Cantara,
        ' estas van en el fichero ASC

        Dim linea, Trozos(10) As String

        InicializarMalla()
        ' Reset has already run, so an empty name leaves a default grid with no cells and still
        ' reports success.
        If FicheroMalla = "" Then Return True ' o que no haya cuadricula

        If Not System.IO.File.Exists(FicheroMalla) Then
            m_Activa = False
            m_Aceptado = False
            Return False
        Else
            ' FreeFile supplies an unused file number for the FileOpen, LineInput and FileClose
            ' calls; each Exit Function below closes it first.
            Dim nfic = FreeFile()
            FileOpen(nfic, FicheroMalla, OpenMode.Input)
            Dim contlinea = 0
            Do
                linea = LineInput(nfic)
                linea = Trim(linea)
                ' contlinea is still 0 or 1 here, so only a blank first or second line means no
                ' grid. Later blank lines fall through and the Select Case ignores them.
                If contlinea < 2 And linea = "" Then
                    m_Activa = False
                    m_Aceptado = False
                    FileClose(nfic)
                    Exit Function ' o que no haya cuadricula
                End If
                contlinea = contlinea + 1
                If contlinea = 1 Then
                    ' The fields, in order: origin X, origin Y, azimuth, rows, columns, ancho,
                    ' largo, line color, line width, highlight flag and highlight color. Val reads
                    ' a non-numeric field as 0. The line needs all eleven fields, because indexing
                    ' past the end of Split's result raises an error.
                    Trozos = Split(linea, ",")

                    m_Xorigen = Val(Trozos(0))
                    m_Yorigen = Val(Trozos(1))
                    m_AzOrigen = Val(Trozos(2))
                    m_Filas = Val(Trozos(3))
                    m_Columnas = Val(Trozos(4))
                    m_AnchoCelda = Val(Trozos(5))
                    m_LargoCelda = Val(Trozos(6))
                    m_Colorlinea = Val(Trozos(7))
                    m_Grosorlinea = Val(Trozos(8))
                    m_RemarcarCeldaActual = Val(Trozos(9))
                    m_ColorRemarcarCeldaActual = Val(Trozos(10))

                    Dim f, c As Integer
                    Dim Celda As cCelda
                    ' Cells are created empty as soon as the sizes are known, so the 'c' and 'v'
                    ' records that follow can find them by number; the 'c' records supply their
                    ' geometry later.
                    For f = 1 To m_Filas
                        For c = 1 To m_Columnas
                            Celda = New cCelda(f, c, m_LargoCelda, m_AnchoCelda)
                            m_Celdas.Add(Celda) ' guardamos la celda en la colección
                        Next c
                    Next f
                End If
                ' The second line holds the ten colors, in order.
                If contlinea = 2 Then
                    Trozos = Split(linea, ",")

                    m_Color_1 = Val(Trozos(0))
                    m_Color_2 = Val(Trozos(1))
                    m_Color_3 = Val(Trozos(2))
                    m_Color_4 = Val(Trozos(3))
                    m_Color_5 = Val(Trozos(4))
                    m_Color_6 = Val(Trozos(5))
                    m_Color_7 = Val(Trozos(6))
                    m_Color_8 = Val(Trozos(7))
                    m_Color_9 = Val(Trozos(8))
                    m_Color_10 = Val(Trozos(9))
                End If
                ' The third line holds the grid corners V1 to V4 as X,Y pairs, which
                ' RectangleCheck uses; they are read from the file and are not recomputed.
                If contlinea = 3 Then
                    Trozos = Split(linea, ",")

                    m_X_V1 = Val(Trozos(0))
                    m_Y_V1 = Val(Trozos(1))
                    m_X_V2 = Val(Trozos(2))
                    m_Y_V2 = Val(Trozos(3))
                    m_X_V3 = Val(Trozos(4))
                    m_Y_V3 = Val(Trozos(5))
                    m_X_V4 = Val(Trozos(6))
                    m_Y_V4 = Val(Trozos(7))
                End If

                If contlinea > 3 Then
                    Trozos = Split(linea, ",")	' las celdas empiezan
                    ' Tags other than 'c' and 'v', and blank lines, match no case and are skipped.
                    Select Case Trozos(0)
                        Case "c"
                            ' Records with fewer than the 13 fields read below end the load and
                            ' return False. Cells filled so far keep their data.
                            If UBound(Trozos) < 12 Then
                                FileClose(nfic)
                                Exit Function
                            End If
                            ' Trozos(1) is the cell number that GuardarMalla wrote, which is the
                            ' collection position; a number outside 1 to Count raises an error.
                            ' Fields 2, 3 and 10 to 12 pass through as text, and the rest go
                            ' through Val.
                            m_Celdas.Item(Val(Trozos(1))).ConfigurarCelda(Trozos(2), Trozos(3), Val(Trozos(4)), Val(Trozos(5)), Val(Trozos(6)), Val(Trozos(7)), Val(Trozos(8)), Val(Trozos(9)), Trozos(10), Trozos(11), Trozos(12))
                        Case "v"
                            ' A 'v' record is read up to index 16, so it needs at least 17 fields.
                            ' The fields after the cell number are whatever infovertido returned
                            ' when the file was written.
                            m_Celdas.Item(Val(Trozos(1))).insertarvertido(Trozos(2), Trozos(3), Val(Trozos(4)), Val(Trozos(5)), Val(Trozos(6)), Val(Trozos(7)), Val(Trozos(8)), Val(Trozos(9)), Trozos(10), Trozos(11), Trozos(12), Trozos(13), Trozos(14), Trozos(15), Val(Trozos(16)))
                    End Select
                End If
            Loop Until EOF(nfic) = True
            ' Reached only after the last line has been read, when EOF is true.
            FileClose(nfic)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes the format LeerMalla reads and replaces any existing file: three header lines, then
    ''' for each cell a 'c' line followed by one 'v' line per vertido.
    ''' </summary>
    Public Sub GuardarMalla(ByVal FicheroMalla As String)
        Dim c As Integer
        Dim linea As String = ""
        Dim numero As Integer

        Dim nfic = FreeFile()

        FileOpen(nfic, FicheroMalla, OpenMode.Output)

        Dim Xc, Yc, X1, Y1, X2, Y2, X3, Y3, X4, Y4 As String
        ' Str puts a leading space before non-negative numbers, hence the Trim. These five values
        ' also pass through rutpunto, while the counts, colors and corners below are written
        ' straight from Str.
        Dim Xorigen As String = Trim(Str(m_Xorigen)) : rutpunto(Xorigen)
        Dim Yorigen As String = Trim(Str(m_Yorigen)) : rutpunto(Yorigen)
        Dim Azorigen As String = Trim(Str(m_AzOrigen)) : rutpunto(Azorigen)
        Dim AnchoCelda As String = Trim(Str(m_AnchoCelda)) : rutpunto(AnchoCelda)
        Dim LargoCelda As String = Trim(Str(m_LargoCelda)) : rutpunto(LargoCelda)

        ' The field order must match the order in which LeerMalla assigns Trozos(0) to Trozos(10).
        linea = Xorigen & "," & Yorigen & "," & Azorigen & "," & Trim(Str(m_Filas)) & "," & Trim(Str(m_Columnas)) & "," & _
        AnchoCelda & "," & LargoCelda & "," & Trim(Str(m_Colorlinea)) & "," & Trim(Str(m_Grosorlinea)) & "," & Trim(Str(m_RemarcarCeldaActual)) & "," & _
        Trim(Str(m_ColorRemarcarCeldaActual)) & vbCrLf

        ' Print adds no line end of its own, so each line carries its own vbCrLf.
        Print(nfic, linea)

        linea = Trim(Str(m_Color_1)) & "," & Trim(Str(m_Color_2)) & "," & Trim(Str(m_Color_3)) & "," & Trim(Str(m_Color_4)) & "," & Trim(Str(m_Color_5)) & "," & _
                Trim(Str(m_Color_6)) & "," & Trim(Str(m_Color_7)) & "," & Trim(Str(m_Color_8)) & "," & Trim(Str(m_Color_9)) & "," & Trim(Str(m_Color_10)) & vbCrLf

        Print(nfic, linea)

        linea = Trim(Str(m_X_V1)) & "," & Trim(Str(m_Y_V1)) & "," & Trim(Str(m_X_V2)) & "," & Trim(Str(m_Y_V2)) & "," & Trim(Str(m_X_V3)) & "," & _
                Trim(Str(m_Y_V3)) & "," & Trim(Str(m_X_V4)) & "," & Trim(Str(m_Y_V4)) & vbCrLf

        Print(nfic, linea)

        For c = 1 To m_Celdas.Count
            Xc = Trim(m_Celdas.Item(c).XCentro) : rutpunto(Xc)
            Yc = Trim(m_Celdas.Item(c).YCentro) : rutpunto(Yc)
            X1 = Trim(m_Celdas.Item(c).X_V1) : rutpunto(X1)
            Y1 = Trim(m_Celdas.Item(c).Y_V1) : rutpunto(Y1)
            X2 = Trim(m_Celdas.Item(c).X_V2) : rutpunto(X2)
            Y2 = Trim(m_Celdas.Item(c).Y_V2) : rutpunto(Y2)
            X3 = Trim(m_Celdas.Item(c).X_V3) : rutpunto(X3)
            Y3 = Trim(m_Celdas.Item(c).Y_V3) : rutpunto(Y3)
            X4 = Trim(m_Celdas.Item(c).X_V4) : rutpunto(X4)
            Y4 = Trim(m_Celdas.Item(c).Y_V4) : rutpunto(Y4)
            ' Thirteen fields: tag, cell number, vertido count, center X,Y and the four vertices.
            ' LeerMalla stops at any 'c' record with fewer. The number written is the collection
            ' position c, so a reload addresses the same cell.
            linea = "c," & Trim(Str(c)) & "," & Trim(m_Celdas.Item(c).TotalVertidos) & "," & Xc & "," & Yc & "," & X1 & "," & Y1 & "," & X2 & "," & Y2 & "," & X3 & "," & Y3 & "," & X4 & "," & Y4 & vbCrLf
            Print(nfic, linea)
            ' Vertidos are numbered from 1. An empty infovertido result writes nothing, so the
            ' file may hold fewer 'v' lines than the count in the 'c' line.
            For numero = 1 To m_Celdas.Item(c).totalvertidos
                linea = m_Celdas.Item(c).infovertido(numero)
                If linea <> "" Then
                    linea = "v," & Trim(Str(c)) & "," & linea & vbCrLf
                    Print(nfic, linea)
                End If
            Next numero
        Next c

        FileClose(nfic)

    End Sub

    ''' <summary>
    ''' Passes the ten basic vertido values to cell numCelda. numCelda is a collection position
    ''' counted from 1, so the -1 that CeldaVertido returns for a point outside every cell must not
    ''' reach here.
    ''' </summary>
    Public Sub GuardarVertido(ByVal numCelda As Integer, ByVal Fecha As String, ByVal Hora As String, ByVal Distancia As Double, ByVal Rumbo As Double, _
                ByVal Xcantara_UTM As Double, ByVal Ycantara_UTM As Double, ByVal X_UTM As Double, ByVal Y_UTM As Double, ByVal Lat_WGS84 As String, ByVal Lon_WGS84 As String)
        m_Celdas.Item(numCelda).guardarvertido(Fecha, Hora, Distancia, Rumbo, Xcantara_UTM, Ycantara_UTM, X_UTM, Y_UTM, Lat_WGS84, Lon_WGS84)
    End Sub

    ''' <summary>
    ''' Same as the shorter overload, plus GPS status, satellites, PDOP, load type and coverage,
    ''' forwarded in that order to the cell's guardarvertido.
    ''' </summary>
    Public Sub GuardarVertido(ByVal numCelda As Integer, ByVal Fecha As String, ByVal Hora As String, ByVal Distancia As Double, ByVal Rumbo As Double, _
              ByVal Xcantara_UTM As Double, ByVal Ycantara_UTM As Double, ByVal X_UTM As Double, ByVal Y_UTM As Double, ByVal Lat_WGS84 As String, ByVal Lon_WGS84 As String, _
              ByVal Estado_GPS As String, ByVal Satelites_GPS As String, ByVal PDOP_GPS As String, ByVal TipoCarga As String, ByVal dCobertura As Double)
        m_Celdas.Item(numCelda).guardarvertido(Fecha, Hora, Distancia, Rumbo, Xcantara_UTM, Ycantara_UTM, X_UTM, Y_UTM, Lat_WGS84, Lon_WGS84, Estado_GPS, Satelites_GPS, PDOP_GPS, TipoCarga, dCobertura)
    End Sub
    Public Function TotalVertidosCelda(ByVal Fila As Integer, ByVal Columna As Integer) As Integer

        Return 0
    End Function

    Public Sub GenerarInforme()

    End Sub

    ''' <summary>
    ''' Changes only the drawing settings. Sizes, origin, corners and the cells with their vertidos
    ''' stay as they are, so nothing needs recomputing.
    ''' </summary>
    Public Sub ActualizarMalla(ByVal Colorlinea As Double, ByVal Grosorlinea As Integer, ByVal RemarcarCelda As Integer, ByVal colorRemarcarCelda As Double, _
    ByVal Color_1 As Double, ByVal Color_2 As Double, ByVal Color_3 As Double, _
    ByVal Color_4 As Double, ByVal Color_5 As Double, ByVal Color_6 As Double, _
    ByVal Color_7 As Double, ByVal Color_8 As Double, ByVal Color_9 As Double, _
    ByVal Color_10 As Double)
        m_Colorlinea = Colorlinea
        m_Grosorlinea = Grosorlinea
        m_RemarcarCeldaActual = RemarcarCelda
        m_ColorRemarcarCeldaActual = colorRemarcarCelda
        m_Color_1 = Color_1
        m_Color_2 = Color_2
        m_Color_3 = Color_3
        m_Color_4 = Color_4
        m_Color_5 = Color_5
        m_Color_6 = Color_6
        m_Color_7 = Color_7
        m_Color_8 = Color_8
        m_Color_9 = Color_9
        m_Color_10 = Color_10
    End Sub

    ''' <summary>
    ''' Computes the grid corners and every cell's center and vertices into
    ''' oMalla.mat_XYcentroCelda, using settings read from oProyecto. Angles follow the compass
    ''' convention: X grows with the sine and Y with the cosine of the azimuth, so azimuth 0 points
    ''' along +Y and azimuth 90 along +X.
    ''' </summary>
    Private Sub CalcularCentroCeldas()
        ' PI is truncated, so a 90 degree angle gives a cosine that is near zero but not exactly
        ' zero; results differ from exact values in the far decimals.
        Dim PI As Double = 3.1415926535
        Dim Xorigen As Double = oProyecto.malla_origencoordenadaX
        Dim Yorigen As Double = oProyecto.malla_origencoordenadaY
        Dim Vector, VectorRadianes, VectorPerpendicular, VectorPerpendicularRadianes As Double
        Dim Distancia, Alfapivote, Largo_celda, Ancho_celda As Double
        Dim V1X, V1Y, V2X, V2Y, V3X, V3Y, V4X, V4Y As Double
        Dim CentroX, CentroY, CentroCeldasX, CentroCeldasY As Double
        Dim LargoX, LargoY, AnchoX, AnchoY As Double
        Dim NceldasFila, NceldasColumna As Integer

        Vector = oProyecto.malla_origenacimut
        NceldasFila = oProyecto.malla_Nfilas
        NceldasColumna = oProyecto.malla_Ncolumnas
        Largo_celda = oProyecto.malla_largocelda
        Ancho_celda = oProyecto.malla_anchocelda

        VectorRadianes = Vector * PI / 180

        ' The perpendicular is the azimuth turned 90 degrees clockwise. The wrap above 360 only
        ' keeps the value in range, since sine and cosine repeat every 360 degrees.
        VectorPerpendicular = Vector + 90
        If VectorPerpendicular > 360 Then
            VectorPerpendicular = VectorPerpendicular - 360
        End If

        ' V2 lies Ancho times rows along the azimuth, V4 lies Largo times columns along the
        ' perpendicular, and V3 lies along the diagonal, reached by turning the azimuth by
        ' Alfapivote = asin(perpendicular side / diagonal). Example: origin (0,0), azimuth 0,
        ' Ancho 5, Largo 10, 2 by 2 gives V2 = (0,10) and V4 = (20,0); the diagonal is sqrt(20^2 +
        ' 10^2) = 22.36, Alfapivote = asin(20/22.36) = 1.107 rad, and V3 = (20,10).
        VectorPerpendicularRadianes = VectorPerpendicular * PI / 180

        ' Vértice 1: origen de la malla
        V1X = Xorigen
        V1Y = Yorigen

        ' Vértice 2: a lo largo del acimut
        V2X = Xorigen + Ancho_celda * NceldasFila * Math.Sin(VectorRadianes)
        V2Y = Yorigen + Ancho_celda * NceldasFila * Math.Cos(VectorRadianes)

        ' Calculamos la distancia hasta el punto Alfapivote (vértice opuesto)
        Distancia = Math.Sqrt((Largo_celda * NceldasColumna) ^ 2 + (Ancho_celda * NceldasFila) ^ 2)

        ' Este es el ángulo aplicado al punto Alfapivote en radianes
        Alfapivote = Math.Asin(Largo_celda * NceldasColumna / Distancia)

        ' Vértice 3: opuesto al origen
        V3X = Xorigen + Distancia * Math.Sin(VectorRadianes + Alfapivote)
        V3Y = Yorigen + Distancia * Math.Cos(VectorRadianes + Alfapivote)

        ' Vértice 4: en la perpendicular al acimut
        V4X = Xorigen + Largo_celda * NceldasColumna * Math.Sin(VectorPerpendicularRadianes)
        V4Y = Yorigen + Largo_celda * NceldasColumna * Math.Cos(VectorPerpendicularRadianes)

        ' Rellenamos el vector
        oMalla.mat_XYcentroCelda(0, 3) = V1X
        ' Row 0, columns 3 to 10, hold V1 to V4; CrearMalla copies them into m_X_V1 to m_Y_V4.
        oMalla.mat_XYcentroCelda(0, 4) = V1Y
        oMalla.mat_XYcentroCelda(0, 5) = V2X
        oMalla.mat_XYcentroCelda(0, 6) = V2Y
        oMalla.mat_XYcentroCelda(0, 7) = V3X
        oMalla.mat_XYcentroCelda(0, 8) = V3Y
        oMalla.mat_XYcentroCelda(0, 9) = V4X
        oMalla.mat_XYcentroCelda(0, 10) = V4Y

        ' Hallamos los diferenciales de ancho y largo de una celda
        AnchoX = Ancho_celda * Math.Sin(VectorRadianes)
        ' One row step moves by (AnchoX, AnchoY) along the azimuth, and one column step moves by
        ' (LargoX, LargoY) along the perpendicular. In the example above, the Ancho step is (0,5)
        ' and the Largo step is (10, about 0).
        AnchoY = Ancho_celda * Math.Cos(VectorRadianes)
        LargoX = Largo_celda * Math.Sin(VectorPerpendicularRadianes)
        LargoY = Largo_celda * Math.Cos(VectorPerpendicularRadianes)

        ' Distancia y ángulo para el centro del primer cuadrado (1ª Fila-1ª columna)
        Distancia = Math.Sqrt((Largo_celda / 2) ^ 2 + (Ancho_celda / 2) ^ 2)
        ' The first cell's center is found like V3, but for half a cell: the distance to the
        ' center and its turn from the azimuth. Example: half sides 5 and 2.5 give a distance of
        ' 5.59, Alfapivote = asin(5/5.59) = 1.107 and an offset of (5, 2.5).
        Alfapivote = Math.Asin(Largo_celda / 2 / Distancia)

        CentroCeldasX = Distancia * Math.Sin(VectorRadianes + Alfapivote)
        CentroCeldasY = Distancia * Math.Cos(VectorRadianes + Alfapivote)

        ' Variable total celdas
        oMalla.totCeldas = 0

        ' Rellenamos toda la malla con el centro y los vértices de cada celda
        Dim f, c As Integer
        For f = 1 To NceldasFila
            For c = 1 To NceldasColumna
                ' Each center is the first center shifted by whole cell steps. In the example,
                ' fila 2 columna 1 gives (5, 2.5 + 5) = (5, 7.5).
                CentroX = Xorigen + CentroCeldasX + (c - 1) * LargoX + (f - 1) * AnchoX
                CentroY = Yorigen + CentroCeldasY + (c - 1) * LargoY + (f - 1) * AnchoY

                ' Cell vertices keep the grid's order: V1 at the cell's own origin corner, V2 one
                ' row step further, V3 opposite, V4 one column step further.
                V1X = Xorigen + (c - 1) * LargoX + (f - 1) * AnchoX
                V1Y = Yorigen + (c - 1) * LargoY + (f - 1) * AnchoY

                V2X = Xorigen + (c - 1) * LargoX + f * AnchoX
                V2Y = Yorigen + (c - 1) * LargoY + f * AnchoY

                V3X = Xorigen + c * LargoX + f * AnchoX
                V3Y = Yorigen + c * LargoY + f * AnchoY

                V4X = Xorigen + c * LargoX + (f - 1) * AnchoX
                V4Y = Yorigen + c * LargoY + (f - 1) * AnchoY

                ' The counter follows the same row-major order as CrearMalla's numbering, so row n
                ' here is cell n. The grid must not exceed 2500 cells, the array's upper bound.
                oMalla.totCeldas = oMalla.totCeldas + 1
                ' Rellenamos el vector
                oMalla.mat_XYcentroCelda(oMalla.totCeldas, 1) = CentroX
                oMalla.mat_XYcentroCelda(oMalla.totCeldas, 2) = CentroY
                oMalla.mat_XYcentroCelda(oMalla.totCeldas, 3) = V1X
                oMalla.mat_XYcentroCelda(oMalla.totCeldas, 4) = V1Y
                oMalla.mat_XYcentroCelda(oMalla.totCeldas, 5) = V2X
                oMalla.mat_XYcentroCelda(oMalla.totCeldas, 6) = V2Y
                oMalla.mat_XYcentroCelda(oMalla.totCeldas, 7) = V3X
                oMalla.mat_XYcentroCelda(oMalla.totCeldas, 8) = V3Y
                oMalla.mat_XYcentroCelda(oMalla.totCeldas, 9) = V4X
                oMalla.mat_XYcentroCelda(oMalla.totCeldas, 10) = V4Y
            Next c
        Next f
    End Sub

    ' Rutina que comprueba si un punto está dentro del rectangulo (Comprueba todos los individuos)
    Public Function RectangleCheck(ByVal Xpoint As Object, ByVal Ypoint As Object) As Boolean

        ' Comprobamos el área total de la figura
        Dim AreaTotal, Area1, Area2, Area3, Area4, AreaDentro As Double
        ' Point-in-grid test. For a convex quadrilateral, the four triangles from the point to
        ' each side add up to the full area only when the point is inside or on the border;
        ' outside, the sum is larger. The full area comes from the sizes and the triangles from
        ' the stored corners. Example: corners (0,0),(0,10),(20,10),(20,0) give an area of 200.
        ' Point (10,5) gives four triangles of 50 each, a sum of 200, so True. Point (30,5) sums
        ' to 300, so False.
        AreaTotal = m_AnchoCelda * m_LargoCelda * m_Filas * m_Columnas

        ' Este es el area del triangulo 1 formado por los puntos (vertice 1-2-Punto). La función ABS nos equilibra siempre en valores pos
        Area1 = Math.Abs(CalculaAreaTriangulo(m_X_V1, m_Y_V1, m_X_V2, m_Y_V2, Xpoint, Ypoint))

        ' Este es el area del triangulo 2 formado por los puntos (vertice 2-3-Punto)
        Area2 = Math.Abs(CalculaAreaTriangulo(m_X_V2, m_Y_V2, m_X_V3, m_Y_V3, Xpoint, Ypoint))

        ' Este es el area del triangulo 3 formado por los puntos (vertice 3-4-Punto)
        Area3 = Math.Abs(CalculaAreaTriangulo(m_X_V3, m_Y_V3, m_X_V4, m_Y_V4, Xpoint, Ypoint))

        ' Este es el area del triangulo 4 formado por los puntos (vertice 4-1-Punto)
        Area4 = Math.Abs(CalculaAreaTriangulo(m_X_V4, m_Y_V4, m_X_V1, m_Y_V1, Xpoint, Ypoint))

        AreaDentro = Area1 + Area2 + Area3 + Area4

        ' The absolute tolerance of 0.001 square units absorbs rounding in the coordinates; it
        ' does not scale with the size of the grid.
        If Math.Abs(AreaDentro - AreaTotal) < 0.001 Then
            Return True
        Else
            Return False
        End If

    End Function

    ' Función que devuelve el area de un triangulo dadas tres coordenadas de puntos
    Private Function CalculaAreaTriangulo(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal X3 As Double, ByVal Y3 As Double) As Double

        Dim Area As Double

        ' Shoelace formula giving a signed area: positive when the points run counterclockwise,
        ' negative when they run clockwise, which is why every caller takes Math.Abs.
        Area = (0.5) * ((X1 * (Y2 - Y3)) + (X2 * (Y3 - Y1)) + (X3 * (Y1 - Y2)))

        Return Area

    End Function

    ' Función que halla la celda donde ha caido el vertido
    Public Function CeldaVertido(ByVal Xpoint As Double, ByVal Ypoint As Double) As Integer

        ' Tries each cell in numbering order and returns the first one whose own RectangleCheck
        ' accepts the point, so when several cells accept it the lowest number wins; -1 means none
        ' did.
        Dim f, c, numCelda As Integer

        ' recorremos las celdas de la malla
        For f = 1 To m_Filas
            For c = 1 To m_Columnas
                numCelda = (f - 1) * m_Columnas + c ' calculamos el número de celda
                If m_Celdas.Item(numCelda).RectangleCheck(Xpoint, Ypoint) Then
                    Return numCelda
                End If
            Next c
        Next f

        Return -1

    End Function

    ' Función que halla porcentaje de solapamiento entre dos figuras geométricas
    Public Function hallar_area_comun(ByVal x1can As Double, ByVal y1can As Double, ByVal x2can As Double, ByVal y2can As Double, ByVal x3can As Double, ByVal y3can As Double, ByVal x4can As Double, ByVal y4can As Double, ByVal x1celda As Double, ByVal y1celda As Double, ByVal x2celda As Double, ByVal y2celda As Double, ByVal x3celda As Double, ByVal y3celda As Double, ByVal x4celda As Double, ByVal y4celda As Double)

        ' Returns the percentage of a cell covered by the 'can' quadrilateral. The corners of the
        ' overlap polygon are collected into Vcor: cell corners inside the 'can' shape, 'can'
        ' corners inside the cell, and crossings of their edges. The points are then sorted by
        ' angle around their mean point, the polygon is closed and measured with the shoelace
        ' formula, and the area is divided by the cell area. With no declared type, the function
        ' returns an Object holding a Double.
        Dim i, npu_c, nr_c As Integer
        Dim d, a, a1, a2, a3, a4, x0, y0, area_1 As Double
        ' Vcor rows 1 to 25 are enough: at most 4 + 4 corners plus 16 edge crossings, and one more
        ' row to close the polygon. Index 0 of each array is left unused.
        Dim Vcan(0 To 4, 0 To 2), Vcel(0 To 4, 0 To 2), Rcan(0 To 4, 0 To 6), Rcel(0 To 4, 0 To 6), Vcor(0 To 25, 0 To 3) As Double
        Dim m1, m2, n1, n2, ang, angulo As Double
        Dim m_m, m_n As Double
        Dim xmin, ymin As Double
        Dim aux1, aux2 As Double
        Dim ordenado_mayormenor As Boolean

        ordenado_mayormenor = False

        Vcan(1, 1) = x1can : Vcan(1, 2) = y1can
        Vcan(2, 1) = x2can : Vcan(2, 2) = y2can
        Vcan(3, 1) = x3can : Vcan(3, 2) = y3can
        Vcan(4, 1) = x4can : Vcan(4, 2) = y4can

        Vcel(1, 1) = x1celda : Vcel(1, 2) = y1celda
        Vcel(2, 1) = x2celda : Vcel(2, 2) = y2celda
        Vcel(3, 1) = x3celda : Vcel(3, 2) = y3celda
        Vcel(4, 1) = x4celda : Vcel(4, 2) = y4celda

        ' Area del vertido
        d = oProyecto.cantara_ancho * oProyecto.cantara_largo ' cantara

        ' PRIMERO HEMOS DE AVERIGUAR QUE PUNTOS DE LA CELDA ESTAN DENTRO DEL CANTARA
        For i = 1 To 4
            Dim m_R_X As Double
            Dim m_R_Y As Double
            m_R_X = Vcel(i, 1)
            m_R_Y = Vcel(i, 2)
            ' Vamos a ver si el vértice i de la celda cae dentro del cantara, sumando los triangulos formados
            ' por los vértices del cantara (2 a 2) con el punto.
            ' Si es así formará parte del area común y lo añadimos al vector de puntos Vcor()
            a1 = Math.Abs(CalculaAreaTriangulo(x1can, y1can, x2can, y2can, m_R_X, m_R_Y))
            a2 = Math.Abs(CalculaAreaTriangulo(x2can, y2can, x3can, y3can, m_R_X, m_R_Y))
            a3 = Math.Abs(CalculaAreaTriangulo(x3can, y3can, x4can, y4can, m_R_X, m_R_Y))
            a4 = Math.Abs(CalculaAreaTriangulo(x4can, y4can, x1can, y1can, m_R_X, m_R_Y))
            a = a1 + a2 + a3 + a4
            ' d here is the 'can' area taken from oProyecto, not from the given corners, so this
            ' inside test holds only when those corners span exactly cantara_ancho by
            ' cantara_largo.
            If Math.Abs(a - d) < 0.001 Then
                npu_c = npu_c + 1
                Vcor(npu_c, 1) = m_R_X
                Vcor(npu_c, 2) = m_R_Y
            End If
        Next i

        ' From here on, d is the cell area; it serves the inside test below and also the final
        ' percentage.
        d = m_AnchoCelda * m_LargoCelda ' Area de la celda malla
        For i = 1 To 4
            Dim m_R_X As Double
            Dim m_R_Y As Double
            m_R_X = Vcan(i, 1)
            m_R_Y = Vcan(i, 2)
            a1 = Math.Abs(CalculaAreaTriangulo(x1celda, y1celda, x2celda, y2celda, m_R_X, m_R_Y)) ' area triangulo 1
            a2 = Math.Abs(CalculaAreaTriangulo(x2celda, y2celda, x3celda, y3celda, m_R_X, m_R_Y)) ' area triangulo 2
            a3 = Math.Abs(CalculaAreaTriangulo(x3celda, y3celda, x4celda, y4celda, m_R_X, m_R_Y)) ' area triangulo 3
            a4 = Math.Abs(CalculaAreaTriangulo(x4celda, y4celda, x1celda, y1celda, m_R_X, m_R_Y)) ' area triangulo 4
            a = a1 + a2 + a3 + a4
            If Math.Abs(a - d) < 0.001 Then
                npu_c = npu_c + 1
                Vcor(npu_c, 1) = m_R_X
                Vcor(npu_c, 2) = m_R_Y
            End If
        Next i


        ' PRIMERO EL CANTARA
        ' ECUACION DE LAS RECTAS
        calculaMNrecta(x1can, y1can, x2can, y2can, m_m, m_n)
        ' Each row of Rcan and Rcel keeps one edge: start X,Y, end X,Y, then the slope m and
        ' intercept n of y = m*x + n. Edges are taken 1-2, 2-3, 3-4 and 4-1.
        Rcan(1, 1) = x1can : Rcan(1, 2) = y1can : Rcan(1, 3) = x2can : Rcan(1, 4) = y2can : Rcan(1, 5) = m_m : Rcan(1, 6) = m_n
        calculaMNrecta(x2can, y2can, x3can, y3can, m_m, m_n)
        Rcan(2, 1) = x2can : Rcan(2, 2) = y2can : Rcan(2, 3) = x3can : Rcan(2, 4) = y3can : Rcan(2, 5) = m_m : Rcan(2, 6) = m_n
        calculaMNrecta(x3can, y3can, x4can, y4can, m_m, m_n)
        Rcan(3, 1) = x3can : Rcan(3, 2) = y3can : Rcan(3, 3) = x4can : Rcan(3, 4) = y4can : Rcan(3, 5) = m_m : Rcan(3, 6) = m_n
        calculaMNrecta(x4can, y4can, x1can, y1can, m_m, m_n)
        Rcan(4, 1) = x4can : Rcan(4, 2) = y4can : Rcan(4, 3) = x1can : Rcan(4, 4) = y1can : Rcan(4, 5) = m_m : Rcan(4, 6) = m_n

        ' PUES AHORA LA CELDA
        'ECUACION DE LAS RECTAS
        calculaMNrecta(x1celda, y1celda, x2celda, y2celda, m_m, m_n)

        Rcel(1, 1) = x1celda : Rcel(1, 2) = y1celda : Rcel(1, 3) = x2celda : Rcel(1, 4) = y2celda : Rcel(1, 5) = m_m : Rcel(1, 6) = m_n
        calculaMNrecta(x2celda, y2celda, x3celda, y3celda, m_m, m_n)
        Rcel(2, 1) = x2celda : Rcel(2, 2) = y2celda : Rcel(2, 3) = x3celda : Rcel(2, 4) = y3celda : Rcel(2, 5) = m_m : Rcel(2, 6) = m_n
        calculaMNrecta(x3celda, y3celda, x4celda, y4celda, m_m, m_n)
        Rcel(3, 1) = x3celda : Rcel(3, 2) = y3celda : Rcel(3, 3) = x4celda : Rcel(3, 4) = y4celda : Rcel(3, 5) = m_m : Rcel(3, 6) = m_n
        calculaMNrecta(x4celda, y4celda, x1celda, y1celda, m_m, m_n)
        Rcel(4, 1) = x4celda : Rcel(4, 2) = y4celda : Rcel(4, 3) = x1celda : Rcel(4, 4) = y1celda : Rcel(4, 5) = m_m : Rcel(4, 6) = m_n

        ' Buscamos los puntos de intersección entre la recta de la celda y el cantara, siempre y cuando caigan dentro
        For i = 1 To 4
            ' Each of the four 'can' edges is crossed with each of the four cell edges, giving up
            ' to 16 candidate points. The loop reuses the corner parameters as scratch variables,
            ' since their values are already stored in Rcan and Rcel.
            x1can = Rcan(i, 1) : y1can = Rcan(i, 2) : x2can = Rcan(i, 3) : y2can = Rcan(i, 4) : m1 = Rcan(i, 5) : n1 = Rcan(i, 6)
            For nr_c = 1 To 4
                x1celda = Rcel(nr_c, 1) : y1celda = Rcel(nr_c, 2) : x2celda = Rcel(nr_c, 3) : y2celda = Rcel(nr_c, 4) : m2 = Rcel(nr_c, 5) : n2 = Rcel(nr_c, 6)
                ' Equal slopes would divide by zero. The tiny nudge yields a far-away crossing,
                ' which the segment bounds below then reject.
                If m1 = m2 Then
                    m2 = m2 + 0.000000001
                End If
                ' The point where the two lines meet: n1 + m1*x = n2 + m2*x.
                x0 = (n1 - n2) / (m2 - m1)
                y0 = n1 + m1 * x0
                ' The point counts only if it lies within the bounding box of both segments, in
                ' either direction of travel, with 0.001 of slack. Since it is already on both
                ' lines, this places it on both segments.
                If ((x1can - 0.001 <= x0 And x0 <= x2can + 0.001) Or (x1can + 0.001 >= x0 And x0 >= x2can - 0.001)) And ((y1can - 0.001 <= y0 And y0 <= y2can + 0.001) Or (y1can + 0.001 >= y0 And y0 >= y2can - 0.001)) Then
                    If ((x1celda - 0.001 <= x0 And x0 <= x2celda + 0.001) Or (x1celda + 0.001 >= x0 And x0 >= x2celda - 0.001)) And ((y1celda - 0.001 <= y0 And y0 <= y2celda + 0.001) Or (y1celda + 0.001 >= y0 And y0 >= y2celda - 0.001)) Then
                        npu_c += 1
                        Vcor(npu_c, 1) = x0
                        Vcor(npu_c, 2) = y0
                    End If
                End If
            Next nr_c
        Next i

        ''Ordenamos los puntos
        If npu_c = 0 Then  ' si no hay ningún punto salimos
            ' No corner inside the other shape and no edge crossing means the two shapes do not
            ' meet, so the overlap is 0.
            hallar_area_comun = 0.0#
            Exit Function
        End If
        xmin = 0 : ymin = 0

        ''Hallar la coordenadas x e y media de los puntos
        For i = 1 To npu_c
            xmin = xmin + Vcor(i, 1)
            ymin = ymin + Vcor(i, 2)
        Next i

        ' The mean of the points lies inside the convex overlap and serves as the center for
        ' sorting; xmin and ymin hold only sums at this point.
        aux1 = xmin / npu_c
        aux2 = ymin / npu_c

        'HAllar el ángulo de cada punto sobre el eje horizontal de coordenadas que pasa por el centro de gravedad
        For i = 1 To npu_c
            xmin = Vcor(i, 1) : ymin = Vcor(i, 2)
            ' halla_angulo_centesimal returns, through ang, the angle of each point seen from the
            ' mean point; column 3 stores it as the sort key.
            halla_angulo_centesimal(aux1, aux2, xmin, ymin, ang)
            Vcor(i, 3) = ang
        Next i

' Bubble sort by angle: after any pass with a swap it restarts from the top, and it stops when a
' pass swaps nothing. Ordering the points around an interior point turns them into a polygon that
' does not cross itself.
ColocaPri:
        ordenado_mayormenor = False
        For i = 1 To npu_c - 1 ' el primero no
            If Vcor(i, 3) > Vcor(i + 1, 3) Then
                aux1 = Vcor(i, 1) : aux2 = Vcor(i, 2) : angulo = Vcor(i, 3)
                Vcor(i, 1) = Vcor(i + 1, 1) : Vcor(i, 2) = Vcor(i + 1, 2) : Vcor(i, 3) = Vcor(i + 1, 3)
                Vcor(i + 1, 1) = aux1 : Vcor(i + 1, 2) = aux2 : Vcor(i + 1, 3) = angulo
                ordenado_mayormenor = True
            End If
        Next i
        If ordenado_mayormenor = True Then GoTo ColocaPri
        ' Repeating the first point at the end lets the shoelace sums run over consecutive pairs
        ' and still include the closing edge.
        npu_c = npu_c + 1
        Vcor(npu_c, 1) = Vcor(1, 1) ' ponemos al final el primer punto para cerrar la cuadricula
        Vcor(npu_c, 2) = Vcor(1, 2)
        Vcor(npu_c, 3) = Vcor(1, 3)

        aux1 = 0

        ' Shoelace: aux1 adds x(i)*y(i+1), and aux2 adds x(i)*y(i-1) going backward, which equals
        ' the sum of x(i+1)*y(i); half their difference is the area. Example:
        ' (0,0),(1,0),(1,1),(0,1),(0,0) gives aux1 = 2, aux2 = 0 and an area of 1.
        For i = 1 To npu_c - 1 ' el primero no
            aux1 = aux1 + Vcor(i, 1) * Vcor(i + 1, 2)
        Next i

        aux2 = 0
        For i = npu_c To 2 Step -1
            aux2 = aux2 + Vcor(i, 1) * Vcor(i - 1, 2)
        Next i

        area_1 = 0.5 * Math.Abs(aux1 - aux2)
        ' Percentage of the cell covered: a 5 by 10 cell (d = 50) with an overlap of 25 square
        ' units gives 50.
        hallar_area_comun = area_1 * 100.0# / d

    End Function

    ' Sub rutina que devuelve la Ecuacion de la recta (m,n) para dos puntos
    Private Sub calculaMNrecta(ByVal xx1 As Double, ByVal yy1 As Double, ByVal xx2 As Double, ByVal yy2 As Double, ByRef MM As Double, ByRef NN As Double)

        ' Returns the slope MM and intercept NN of y = MM*x + NN through both points. For a
        ' vertical segment, the second X moves by 0.000001 to avoid division by zero, which yields
        ' a very steep line; xx2 is ByVal, so the caller's value does not change. Example: (0,1)
        ' and (1,3) give MM = 2 and NN = 1.
        If xx1 = xx2 Then
            xx2 = xx2 + 0.000001
        End If

        MM = (yy1 - yy2) / (xx1 - xx2)
        NN = (xx1 * yy2 - xx2 * yy1) / (xx1 - xx2)

    End Sub


End Class
