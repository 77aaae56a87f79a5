''' <summary>
''' Shows a summary of the current grid and its recorded drops, and writes it out as an ASC text
''' list, a Word document or a DXF drawing. On load, rut_cargarIdioma fills every caption and the
''' frase texts. Then rut_cargar_informacion copies the geodesy and grid values from oProyecto and
''' oMalla into the text boxes and lists one row per drop in gridVertidos. The generate button picks
''' a writer by file extension: the ASC writer recomputes each row from oMalla, the DOC writer reads
''' the boxes and grid filled at load, and the DXF writer merges a base DXF file with grid, label
''' and legend entities. The DXF helpers share a handle counter passed by reference, so each layer
''' record or entity they write takes the next number.
''' </summary>
Public Class Form_Informe

    ''' <summary>
    ''' frase0 to frase37 hold the texts read by rut_cargarIdioma. In this form frase0 is the
    ''' caption of the message boxes. frase1, frase2 and frase36 name the DOC, DXF and ASC filter
    ''' entries, and frase3 is the status text while ASC or DOC output is written. frase4 to frase19
    ''' and frase35 are the DOC titles and labels, and frase20 to frase32 are the 13 column titles
    ''' of the ASC and DOC listings. frase33 is the completion message, frase34 the DXF legend
    ''' title, and frase37 the message shown when the target file check returns True.
    ''' </summary>
    Dim frase0 As String
    Dim frase1 As String
    Dim frase2 As String
    Dim frase3 As String
    Dim frase4 As String
    Dim frase5 As String
    Dim frase6 As String
    Dim frase7 As String
    Dim frase8 As String
    Dim frase9 As String
    Dim frase10 As String
    Dim frase11 As String
    Dim frase12 As String
    Dim frase13 As String
    Dim frase14 As String
    Dim frase15 As String
    Dim frase16 As String
    Dim frase17 As String
    Dim frase18 As String
    Dim frase19 As String
    Dim frase20 As String
    Dim frase21 As String
    Dim frase22 As String
    Dim frase23 As String
    Dim frase24 As String
    Dim frase25 As String
    Dim frase26 As String
    Dim frase27 As String
    Dim frase28 As String
    Dim frase29 As String
    Dim frase30 As String
    Dim frase31 As String
    Dim frase32 As String
    Dim frase33 As String
    Dim frase34 As String
    Dim frase35 As String
    Dim frase36 As String
    Dim frase37 As String


    ''' <summary>
    ''' The order matters: rut_cargarIdioma sets the grid column headers and every frase field
    ''' before any data is shown, so the generate button always finds its filter names, titles and
    ''' messages already filled.
    ''' </summary>
    Private Sub Form_Informe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'se cargan las etiquetas en el idioma elegido por el usuario.
        rut_cargarIdioma()
        rut_cargar_informacion()

    End Sub

#Region " Cargar informacion "
    ''' <summary>
    ''' Cells are read as m_Celdas.Item(1) through Item(m_Filas * m_Columnas), and each cell's drops
    ''' as index 1 through m_vertidos.count, so both collections are treated as one-based. A grid
    ''' with zero rows or columns skips every loop and leaves gridVertidos with no rows.
    ''' </summary>
    Private Sub rut_cargar_informacion()
        Dim i, j, numcol, numcolumnas, numfil, numfilas, numcel As Integer
        Dim nompais, nomproyeccion, nomdatum As String
        Dim difrumbo, valor_rumbo, valor1, valor2 As Double
        Dim feciniciot As String
        Dim numvertidos, distancia_vertido, rumbo_vertido As Double
        Dim numlinea, numvertidos_total, numceldasconvertido As Integer
        Dim horainiciot As String
        Dim x_cantara, y_cantara, xcentro_celda, ycentro_celda As Double
        Dim estadoGPSt, tipoGPS1 As String
        Dim satelitest As String
        Dim difXt, difYt As Double
        Dim coberturadt As Double
        Dim tipocargaGPS As String

        ' numlinea starts at -1 so that the first increment in the fill loop gives grid row 0.
        numcel = 0
        numvertidos_total = 0
        numvertidos = 0
        numlinea = -1
        tipoGPS1 = ""
        tipocargaGPS = ""
        numceldasconvertido = 0

        ' se carga la informacion sobre la geodesia y las dimensiones de la cuadricula.
        nompais = oProyecto.geo_txtPais
        nomproyeccion = oProyecto.geo_txtProyeccion
        nomdatum = oProyecto.geo_txtDatum
        numfilas = oMalla.m_Filas
        numcolumnas = oMalla.m_Columnas
        txtPais.Text = Trim(nompais)
        txtProyeccion.Text = Trim(nomproyeccion)
        txtDatum.Text = Trim(nomdatum)
        ' The total is the product of the two dimensions, e.g. 4 rows by 5 columns shows 20. The
        ' same product bounds every cell loop below.
        txtTotalCeldas.Text = Format(numfilas * numcolumnas, "0")
        txtNfilas.Text = Format(numfilas, "0")
        txtNcolumnas.Text = Format(numcolumnas, "0")
        txtLargocelda.Text = Format(oMalla.m_LargoCelda, "0.000")
        txtAnchocelda.Text = Format(oMalla.m_AnchoCelda, "0.000")
        txtOrigenX.Text = Format(oMalla.m_Xorigen, "0.000")
        txtOrigenY.Text = Format(oMalla.m_Yorigen, "0.000")
        txtOrigenAcimut.Text = Format(oMalla.m_AzOrigen, "0.000")
        'Se comprueba el número de vertidos y de celdas que tienen vertidos
        numcel = numfilas * numcolumnas
        ' The first pass sums the drops of all cells to size the grid. The second pass counts
        ' cells holding at least one drop. For example, three cells with 0, 3 and 1 drops give a
        ' total of 4 rows and 2 cells with drops.
        For i = 1 To numcel
            numvertidos = oMalla.m_Celdas.Item(i).m_vertidos.count
            numvertidos_total = numvertidos_total + numvertidos
        Next
        For i = 1 To numcel
            numvertidos = oMalla.m_Celdas.Item(i).m_vertidos.count
            If numvertidos <> 0 Then
                numceldasconvertido = numceldasconvertido + 1
            End If
        Next
        'se carga la información sobre las celdas y los vertidos
        txtCeldasconvertido.Text = Format(numceldasconvertido, "0")
        ' RowCount is set before any value is written, so rows 0 to total-1 exist when the third
        ' pass writes them by index. That pass must visit exactly the same drops as the counting
        ' pass, one row each.
        gridVertidos.RowCount = numvertidos_total
        ' The reference heading is the origin azimuth turned 90 degrees, wrapped once. For
        ' example, azimuth 300 gives 390 and then 30. Azimuth 270 gives exactly 360, which is kept
        ' because the test is strictly greater.
        valor_rumbo = oMalla.m_AzOrigen + 90
        If valor_rumbo > 360 Then valor_rumbo = valor_rumbo - 360
        For i = 1 To numcel
            numvertidos = oMalla.m_Celdas.Item(i).m_vertidos.count
            If numvertidos <> 0 Then
                For j = 1 To numvertidos
                    feciniciot = oMalla.m_Celdas.Item(i).m_vertidos(j).m_fecha
                    horainiciot = oMalla.m_Celdas.Item(i).m_vertidos(j).m_hora
                    distancia_vertido = oMalla.m_Celdas.Item(i).m_vertidos(j).m_distancia
                    rumbo_vertido = oMalla.m_Celdas.Item(i).m_vertidos(j).m_rumbo
                    x_cantara = oMalla.m_Celdas.Item(i).m_vertidos(j).m_xcantara_utm
                    y_cantara = oMalla.m_Celdas.Item(i).m_vertidos(j).m_ycantara_UTM
                    estadoGPSt = oMalla.m_Celdas.Item(i).m_vertidos(j).m_EstadoGPS
                    satelitest = oMalla.m_Celdas.Item(i).m_vertidos(j).m_Satelites_GPS
                    ' The offsets in columns 7 and 8 are the drop position minus the cell centre.
                    ' For example, a drop at (105.5, 200) in a cell centred at (100, 202) gives
                    ' 5.5 and -2.
                    xcentro_celda = oMalla.m_Celdas.Item(i).xcentro
                    ycentro_celda = oMalla.m_Celdas.Item(i).ycentro
                    tipocargaGPS = oMalla.m_Celdas.Item(i).m_vertidos(j).m_tipocarga
                    coberturadt = oMalla.m_Celdas.Item(i).m_vertidos(j).m_Cobertura
                    difXt = x_cantara - xcentro_celda
                    difYt = y_cantara - ycentro_celda
                    valor1 = valor_rumbo
                    ' valor2 is the opposite reference heading. For example, 30 gives 210, and 200
                    ' gives 380 and then 20.
                    valor2 = valor_rumbo + 180
                    If valor2 > 360 Then valor2 = valor2 - 360
                    ' The heading difference is taken against the nearer of the two opposite
                    ' reference headings, across north as well, as in the ASC export.
                    If Math.Abs(rumbo_vertido - valor1) < Math.Abs(rumbo_vertido - valor2) Then
                        difrumbo = rumbo_vertido - valor1
                    Else
                        difrumbo = rumbo_vertido - valor2
                    End If
                    ' Folds the difference into the range -90 to 90. For example, -115 gives
                    ' Round(-0.639) = -1 and a result of 65, and 270 gives Round(1.5) = 2 and a
                    ' result of -90. Math.Round rounds halves to even, so exactly 90 stays 90,
                    ' because Round(0.5) = 0.
                    difrumbo = difrumbo - 180 * Math.Round(difrumbo / 180)
                    tipoGPS1 = ""
                    ' Status codes 0, 1, 2, 4 and 5 get a name. Any other code, for example 3,
                    ' leaves the text empty. The ASC writer repeats this mapping, so both must be
                    ' changed together.
                    If estadoGPSt = 0 Then tipoGPS1 = "INVALID"
                    If estadoGPSt = 1 Then tipoGPS1 = "AUTONOMOUS"
                    If estadoGPSt = 2 Then tipoGPS1 = "DGPS"
                    If estadoGPSt = 5 Then tipoGPS1 = "RTK_FLOAT"
                    If estadoGPSt = 4 Then tipoGPS1 = "RTK"
                    ' Rows follow cell order and then drop order within each cell, so row n is the
                    ' n-th drop overall.
                    numlinea = numlinea + 1
                    numfil = numlinea
                    numcol = 0
                    ' Column layout: 0 cell number, 1 drop number within the cell, 2 date, 3 time,
                    ' 4 heading, 5 heading difference, 6 distance, 7 and 8 X and Y offsets, 9 GPS
                    ' type text, 10 satellites, 11 m_Cobertura, 12 m_tipocarga. The DOC writer
                    ' reads columns 0 to 12 in this order, and the ASC writer writes its fields in
                    ' the same order.
                    gridVertidos(numcol, numfil).Value = Format(i, "0")
                    numfil = numlinea
                    numcol = 1
                    gridVertidos(numcol, numfil).Value = Format(j, "0")
                    numfil = numlinea
                    numcol = 2
                    gridVertidos(numcol, numfil).Value = Trim(feciniciot)
                    numfil = numlinea
                    numcol = 3
                    gridVertidos(numcol, numfil).Value = Trim(horainiciot)
                    numfil = numlinea
                    numcol = 4
                    gridVertidos(numcol, numfil).Value = Format(rumbo_vertido, "0.000")
                    numfil = numlinea
                    numcol = 5
                    gridVertidos(numcol, numfil).Value = Format(difrumbo, "0.000")
                    numfil = numlinea
                    numcol = 6
                    gridVertidos(numcol, numfil).Value = Format(distancia_vertido, "0.000")
                    numfil = numlinea
                    numcol = 7
                    gridVertidos(numcol, numfil).Value = Format(difXt, "0.000")
                    numfil = numlinea
                    numcol = 8
                    gridVertidos(numcol, numfil).Value = Format(difYt, "0.000")
                    numfil = numlinea
                    numcol = 9
                    gridVertidos(numcol, numfil).Value = Trim(tipoGPS1)
                    numfil = numlinea
                    numcol = 10
                    gridVertidos(numcol, numfil).Value = Trim(satelitest)
                    numfil = numlinea
                    numcol = 11
                    gridVertidos(numcol, numfil).Value = Format(coberturadt, "0.000")
                    numfil = numlinea
                    numcol = 12
                    gridVertidos(numcol, numfil).Value = Trim(tipocargaGPS)
                Next
            End If
        Next
        ' Leaves the focus on the exit button once the data is shown.
        Button_Salir.Select()
    End Sub
#End Region

#Region " Clic en el botón salir"
    ''' <summary>
    ''' The form is hidden first and then closed, which ends its use for this report.
    ''' </summary>
    Private Sub Button_Salir_Click(sender As Object, e As EventArgs) Handles Button_Salir.Click
        Me.Hide()
        Me.Close()
    End Sub
#End Region

#Region " Clic en el botón generar informe "
    ''' <summary>
    ''' The save dialog opens in the project's log folder, and the chosen extension decides which
    ''' writer runs.
    ''' </summary>
    Private Sub Button_generarInforme_Click(sender As Object, e As EventArgs) Handles Button_generarInforme.Click
        Dim terminacion As String = ""
        'se borra toda la configuracion del form seleccionar nombre de fichero
        dialogoInforme.Reset()
        dialogoInforme.InitialDirectory = oProyecto.ruta_ficherosLOG
        ' Each filter entry is a pair of "label|pattern". The entries appear in the order DOC,
        ' ASC, DXF, with labels taken from frase1, frase36 and frase2.
        dialogoInforme.Filter = frase1 & " (.doc)|*.doc|" & frase36 & " (.asc)|*.asc|" & frase2 & " (.dxf)|*.dxf"
        ' Cancelling the dialog writes nothing.
        If dialogoInforme.ShowDialog() = DialogResult.OK Then
            Dim nomInforme As String = dialogoInforme.FileName
            halla_terminacion(nomInforme, terminacion)
            ' Only DOC, ASC and DXF, in any letter case, produce a file. Any other extension in
            ' terminacion writes nothing and shows no message.
            If UCase(terminacion) = "DOC" Then
                rut_generaInforme_DOC(nomInforme)
            End If
            If UCase(terminacion) = "ASC" Then
                rut_generaInforme_ASC(nomInforme)
            End If
            If UCase(terminacion) = "DXF" Then
                rut_generaCuadricula_DXF(nomInforme)
            End If
        End If
    End Sub
#End Region

#Region " Generación de informe "

#Region " Generación de informe asc "

    ''' <summary>
    ''' Writes a comma-separated text file: one header line of 13 titles, then one line per drop in
    ''' cell and drop order. The values are recomputed from oMalla with the same formulas and
    ''' formats that fill gridVertidos, not read from the grid.
    ''' </summary>
    Private Sub rut_generaInforme_ASC(nomInformetot As String)

        'Para generar el fichero se tienen en cuenta las siguientes variables.
        Dim i, numfilas, numcolumnas As Integer
        Dim estado As Integer
        Dim listasinf(0 To 13) As String
        Dim listas As String
        Dim difrumbo, valor_rumbo, valor1, valor2, rumbo_vertido, distancia_vertido, difX, difY As Double
        Dim feciniciot As String
        Dim ficheroinf As Integer
        Dim numlinea, numvertidos, totalceldas, ncol_lista As Integer
        Dim horainiciot As String
        Dim x_cantara, y_cantara, xcentro_celda, ycentro_celda As Double
        Dim tipoGPS, estadoGPS As String
        Dim satelitest As String
        Dim coberturadt As Double
        Dim tipocargat As String

        tipoGPS = ""


        ' When comprobar_fichero_abierto returns True, frase37 is shown and the method returns
        ' before any file is opened or any status is changed.
        If comprobar_fichero_abierto(nomInformetot) = True Then
            Cursor.Current = Cursors.Default
            mensaje(frase37, "A", frase0, estado)
            Exit Sub
        End If

        ' The status label shows frase3 on a coloured background while the file is written, and is
        ' cleared at the end.
        labInforme.Text = frase3
        labInforme.BackColor = Color.SandyBrown


        Cursor.Current = Cursors.WaitCursor
        ' FreeFile gives an unused file number. OpenMode.Output creates the file, or empties it if
        ' it already exists.
        ficheroinf = FreeFile()
        FileOpen(ficheroinf, nomInformetot, OpenMode.Output)

        '*******************************************************
        'se genera el titulo de las columnas del fichero asc del informe
        'El titulo del informe esta formado por 13 componentes
        listas = ""

        numfilas = oMalla.m_Filas
        numcolumnas = oMalla.m_Columnas
        totalceldas = numfilas * numcolumnas
        'titulo de las columnas del fichero informe

        listas = frase20 & "," & frase21 & "," & frase22 & "," & frase23 & "," & frase24 & "," & frase25 & "," & frase26 & "," & frase27 & "," & frase28 & "," & frase29 & "," & frase30 & "," & frase31 & "," & frase32

        ' The header joins frase20 to frase32 with commas, so its column order must match
        ' listasinf(1) to listasinf(13) below.
        PrintLine(ficheroinf, listas)

        numfilas = oMalla.m_Filas
        numcolumnas = oMalla.m_Columnas
        totalceldas = numfilas * numcolumnas

        ' This is the same reference heading as in rut_cargar_informacion, so the heading
        ' differences match the ones on screen.
        valor_rumbo = oMalla.m_AzOrigen + 90
        If valor_rumbo > 360 Then valor_rumbo = valor_rumbo - 360

        ' Here numlinea is the cell number written as the first field, and i is the drop number
        ' within that cell.
        For numlinea = 1 To totalceldas
            'alamacena el número de vertidos en una celda
            numvertidos = oMalla.m_Celdas.Item(numlinea).m_vertidos.count

            If numvertidos <> 0 Then
                For i = 1 To numvertidos
                    feciniciot = oMalla.m_Celdas.Item(numlinea).m_vertidos(i).m_fecha
                    horainiciot = oMalla.m_Celdas.Item(numlinea).m_vertidos(i).m_hora
                    distancia_vertido = oMalla.m_Celdas.Item(numlinea).m_vertidos(i).m_distancia
                    rumbo_vertido = oMalla.m_Celdas.Item(numlinea).m_vertidos(i).m_rumbo
                    x_cantara = oMalla.m_Celdas.Item(numlinea).m_vertidos(i).m_xcantara_utm
                    y_cantara = oMalla.m_Celdas.Item(numlinea).m_vertidos(i).m_ycantara_UTM
                    estadoGPS = oMalla.m_Celdas.Item(numlinea).m_vertidos(i).m_EstadoGPS
                    satelitest = oMalla.m_Celdas.Item(numlinea).m_vertidos(i).m_Satelites_GPS
                    xcentro_celda = oMalla.m_Celdas.Item(numlinea).xcentro
                    ycentro_celda = oMalla.m_Celdas.Item(numlinea).ycentro
                    coberturadt = oMalla.m_Celdas.Item(numlinea).m_vertidos(i).m_cobertura
                    tipocargat = oMalla.m_Celdas.Item(numlinea).m_vertidos(i).m_tipocarga
                    difX = x_cantara - xcentro_celda
                    difY = y_cantara - ycentro_celda
                    valor1 = valor_rumbo
                    valor2 = valor_rumbo + 180
                    If valor2 > 360 Then valor2 = valor2 - 360
                    ' The difference is taken against whichever of the two opposite reference
                    ' headings is nearer, across north as well. For example, with references 30
                    ' and 210, a heading of 200 gives 200 - 210 = -10, and a heading of 5 with
                    ' references 120 and 300 gives 65.
                    If Math.Abs(rumbo_vertido - valor1) < Math.Abs(rumbo_vertido - valor2) Then
                        difrumbo = rumbo_vertido - valor1
                    Else
                        difrumbo = rumbo_vertido - valor2
                    End If
                    ' This is the same fold into -90 to 90 as in the grid loader. For example,
                    ' -115 becomes 65.
                    difrumbo = difrumbo - 180 * Math.Round(difrumbo / 180)
                    tipoGPS = ""
                    If estadoGPS = 0 Then tipoGPS = "INVALID"
                    If estadoGPS = 1 Then tipoGPS = "AUTONOMOUS"
                    If estadoGPS = 2 Then tipoGPS = "DGPS"
                    If estadoGPS = 5 Then tipoGPS = "RTK_FLOAT"
                    If estadoGPS = 4 Then tipoGPS = "RTK"

                    'se preparan las listas
                    listasinf(1) = Format(numlinea, "0")
                    listasinf(2) = Format(i, "0")
                    listasinf(3) = Trim(feciniciot)
                    listasinf(4) = Trim(horainiciot)
                    listasinf(5) = Format(rumbo_vertido, "0.000")
                    listasinf(6) = Format(difrumbo, "0.000")
                    listasinf(7) = Format(distancia_vertido, "0.000")
                    listasinf(8) = Format(difX, "0.000")
                    listasinf(9) = Format(difY, "0.000")
                    listasinf(10) = Trim(tipoGPS)
                    listasinf(11) = Trim(satelitest)
                    listasinf(12) = Format(coberturadt, "0.000")
                    listasinf(13) = Trim(tipocargat)

                    'se crean las listas del fichero informe
                    listas = ""
                    ' The line is field 1 followed by a comma and each of fields 2 to 13, e.g.
                    ' "3,1,..." for the first drop of cell 3. Values are written without quotes.
                    listas = listasinf(1)
                    For ncol_lista = 2 To 13
                        listas = listas & "," & Trim(listasinf(ncol_lista))
                    Next
                    'se escribe la línea en el fichero
                    PrintLine(ficheroinf, listas)

                Next
            End If

        Next numlinea
        ' Closing the file flushes it and frees its number before the completion message is shown.
        FileClose(ficheroinf)

        Cursor.Current = Cursors.Default
        MsgBox(frase33, MsgBoxStyle.Information, frase0)

        labInforme.Text = ""
        labInforme.BackColor = Color.WhiteSmoke

    End Sub
#End Region

#Region " Generación de informe doc "
    ''' <summary>
    ''' Writes the report as a Word document, one paragraph for each line set by parametros_Doc:
    ''' title and date, geodesy, grid dimensions, origin and azimuth, then the header and one line
    ''' per drop of the ASC report. The values are those that rut_cargar_informacion has put in the
    ''' dialog's boxes and in gridVertidos, with the formats of rut_generaInforme_ASC.
    ''' </summary>
    Private Sub rut_generaInforme_DOC(ByVal nomInformetot As String)
        Dim estado, fila, col As Integer
        Dim listas As String
        Dim oWord As Microsoft.Office.Interop.Word.Application
        Dim oDoc As Microsoft.Office.Interop.Word.Document

        ' The same check as the ASC writer: if it returns True, nothing is created and Word is not
        ' started.
        If comprobar_fichero_abierto(nomInformetot) = True Then
            Cursor.Current = Cursors.Default
            mensaje(frase37, "A", frase0, estado)
            Exit Sub
        End If

        labInforme.Text = frase3
        labInforme.BackColor = Color.SandyBrown

        Cursor.Current = Cursors.WaitCursor
        ' CreateObject starts a Word instance through COM, and Documents.Add gives it an empty
        ' document to fill.
        oWord = CreateObject("Word.Application")
        oDoc = oWord.Documents.Add

        ' Each call appends a new paragraph at the end and formats it. The last argument is the
        ' space after the paragraph in points: 12 closes a section, 6 follows a section title, and
        ' 0 keeps lines together.
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase4, "Arial", 16, "", "negritasi", "subrayadosi", "azul", 12)
        ' The timestamp is day/month/year with a 24-hour time, taken when the report is written,
        ' not when the form was loaded.
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase5 & " " & Format(Now, "dd/MM/yyyy HH:mm:ss"), "Arial", 10, "Italic", "", "", "negro", 12)
        ' Geodesia
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase6, "Arial", 12, "", "negritasi", "", "azul", 6)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase7 & " " & txtPais.Text, "Arial", 10, "", "", "", "negro", 0)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase8 & " " & txtProyeccion.Text, "Arial", 10, "", "", "", "negro", 0)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase9 & " " & txtDatum.Text, "Arial", 10, "", "", "", "negro", 12)
        ' Dimensiones de la cuadrícula
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase10, "Arial", 12, "", "negritasi", "", "azul", 6)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase11 & " " & txtTotalCeldas.Text, "Arial", 10, "", "", "", "negro", 0)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase12 & " " & txtNfilas.Text, "Arial", 10, "", "", "", "negro", 0)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase13 & " " & txtNcolumnas.Text, "Arial", 10, "", "", "", "negro", 0)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase14 & " " & txtLargocelda.Text & " x " & txtAnchocelda.Text, "Arial", 10, "", "", "", "negro", 12)
        ' Posición y orientación
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase15, "Arial", 12, "", "negritasi", "", "azul", 6)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase16 & " " & txtOrigenX.Text, "Arial", 10, "", "", "", "negro", 0)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase17 & " " & txtOrigenY.Text, "Arial", 10, "", "", "", "negro", 0)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase18 & " " & txtOrigenAcimut.Text, "Arial", 10, "", "", "", "negro", 12)
        ' Vertidos: la cabecera y una línea por vertido, como en el informe asc
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase19, "Arial", 12, "", "negritasi", "", "azul", 6)
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, frase35 & " " & txtCeldasconvertido.Text, "Arial", 10, "", "", "", "negro", 6)
        listas = frase20 & "," & frase21 & "," & frase22 & "," & frase23 & "," & frase24 & "," & frase25 & "," & frase26 & "," & frase27 & "," & frase28 & "," & frase29 & "," & frase30 & "," & frase31 & "," & frase32
        parametros_Doc(oDoc.Paragraphs.Add, oDoc, listas, "Courier New", 9, "", "negritasi", "", "negro", 0)
        ' Rows 0 to RowCount-1 with columns 0 to 12 are joined with commas as in the ASC lines, so
        ' the document shows exactly what the grid shows. An empty grid leaves only the header
        ' line.
        For fila = 0 To gridVertidos.RowCount - 1
            listas = Trim(gridVertidos(0, fila).Value)
            For col = 1 To 12
                listas = listas & "," & Trim(gridVertidos(col, fila).Value)
            Next
            parametros_Doc(oDoc.Paragraphs.Add, oDoc, listas, "Courier New", 9, "", "", "", "negro", 0)
        Next

        ' The document is saved to the full chosen path and closed before Word is told to quit, so
        ' the file is complete when the message appears.
        oDoc.SaveAs(nomInformetot)
        oDoc.Close()
        oWord.Quit()

        Cursor.Current = Cursors.Default
        MsgBox(frase33, MsgBoxStyle.Information, frase0)

        labInforme.Text = ""
        labInforme.BackColor = Color.WhiteSmoke

    End Sub
#End Region

#Region " Generación de informe dxf "
    ''' <summary>
    ''' Copies a base DXF file pair by pair into the output. It replaces the start of the LAYER
    ''' table with 12 layer records and, after the ENTITIES section name, inserts one label and one
    ''' outline per cell, a filled square for each cell with drops, and a legend of ten boxes. The
    ''' layer of each filled square depends on the cell's drop count, and the colours of the drop
    ''' layers come from oMalla.m_Color_1 to m_Color_10.
    ''' </summary>
    Private Sub rut_generaCuadricula_DXF(nomCuadriculatot As String)

        Dim x1rec, y1rec, z1rec As Double
        Dim arraypropiedadesdxf(0 To 12, 0 To 2) As String
        Dim inclinacion, valcolor As Double
        Dim azacimut, angulo As Single
        Dim i, j, k, numceld As Integer
        Dim lin_dxf0, lin_dxf1, escribe As String
        Dim respuesta As Integer
        Dim numvert As Integer
        Dim colout, colbasedxf As Integer
        Dim nomfich, ficherodxfbase As String
        Dim X_V1, X_V2, X_V3, X_V4, y_V1, Y_V2, y_V3, y_V4 As Double
        Dim xcentro, ycentro, xtexto, ytexto As Double
        Dim filas, columnas As Integer
        Dim numvertidos As Integer
        Dim colorcelda As Integer
        Dim ymax1 As Double
        Dim incremfil, des_it, justificacion, xx As Integer
        Dim textoite As String
        Dim heigthpto As Single

        nomfich = ""
        numvertidos = 0
        valcolor = 0
        inclinacion = 0
        textoite = ""
        justificacion = 0
        heigthpto = 1

        ' If the target check returns True, the method returns before either file is opened.
        If comprobar_fichero_abierto(nomCuadriculatot) = True Then
            Cursor.Current = Cursors.Default
            mensaje(frase37, "A", frase0, respuesta)
            Exit Sub
        End If

        ' The output is opened first. FreeFile is then called again after that FileOpen, so the
        ' base file gets a different number.
        colout = FreeFile()
        FileOpen(colout, nomCuadriculatot, OpenMode.Output)


        ' The base drawing is read from oProyecto.direccionbase under a fixed name, and it must
        ' exist there for the open to succeed.
        ficherodxfbase = oProyecto.direccionbase & "\DXFBASE_2.dxf"
        colbasedxf = FreeFile()
        FileOpen(colbasedxf, ficherodxfbase, OpenMode.Input)

        ' Rows 1 to 12 each hold a layer name in column 1 and a DXF colour index as text in column
        ' 2; row 0 and column 0 are unused. MALLA and TEXTO have fixed indexes, and rows 3 to 12
        ' are the drop layers.
        arraypropiedadesdxf(1, 1) = "MALLA"
        arraypropiedadesdxf(2, 1) = "TEXTO"
        arraypropiedadesdxf(1, 2) = "92"
        arraypropiedadesdxf(2, 2) = "253"

        ' A count of n fills row n + 2. For example, 3 fills row 5 with "3_VERTIDO" and the
        ' converted m_Color_3. Str puts a leading space before a non-negative index. After the
        ' loop, colorcelda holds the last converted colour.
        For numvertidos = 1 To 10
            If numvertidos = 1 Then
                valcolor = oMalla.m_Color_1
                rut_equivalVB_ColorCAD(valcolor, colorcelda)
                arraypropiedadesdxf(numvertidos + 2, 1) = "1_VERTIDO"
                arraypropiedadesdxf(numvertidos + 2, 2) = Str(colorcelda)
            End If
            If numvertidos = 2 Then
                valcolor = oMalla.m_Color_2
                rut_equivalVB_ColorCAD(valcolor, colorcelda)
                arraypropiedadesdxf(numvertidos + 2, 1) = "2_VERTIDO"
                arraypropiedadesdxf(numvertidos + 2, 2) = Str(colorcelda)
            End If
            If numvertidos = 3 Then
                valcolor = oMalla.m_Color_3
                rut_equivalVB_ColorCAD(valcolor, colorcelda)
                arraypropiedadesdxf(numvertidos + 2, 1) = "3_VERTIDO"
                arraypropiedadesdxf(numvertidos + 2, 2) = Str(colorcelda)
            End If
            If numvertidos = 4 Then
                valcolor = oMalla.m_Color_4
                rut_equivalVB_ColorCAD(valcolor, colorcelda)
                arraypropiedadesdxf(numvertidos + 2, 1) = "4_VERTIDO"
                arraypropiedadesdxf(numvertidos + 2, 2) = Str(colorcelda)
            End If
            If numvertidos = 5 Then
                valcolor = oMalla.m_Color_5
                rut_equivalVB_ColorCAD(valcolor, colorcelda)
                arraypropiedadesdxf(numvertidos + 2, 1) = "5_VERTIDO"
                arraypropiedadesdxf(numvertidos + 2, 2) = Str(colorcelda)
            End If
            If numvertidos = 6 Then
                valcolor = oMalla.m_Color_6
                rut_equivalVB_ColorCAD(valcolor, colorcelda)
                arraypropiedadesdxf(numvertidos + 2, 1) = "6_VERTIDO"
                arraypropiedadesdxf(numvertidos + 2, 2) = Str(colorcelda)
            End If
            If numvertidos = 7 Then
                valcolor = oMalla.m_Color_7
                rut_equivalVB_ColorCAD(valcolor, colorcelda)
                arraypropiedadesdxf(numvertidos + 2, 1) = "7_VERTIDO"
                arraypropiedadesdxf(numvertidos + 2, 2) = Str(colorcelda)
            End If
            If numvertidos = 8 Then
                valcolor = oMalla.m_Color_8
                rut_equivalVB_ColorCAD(valcolor, colorcelda)
                arraypropiedadesdxf(numvertidos + 2, 1) = "8_VERTIDO"
                arraypropiedadesdxf(numvertidos + 2, 2) = Str(colorcelda)
            End If
            If numvertidos = 9 Then
                valcolor = oMalla.m_Color_9
                rut_equivalVB_ColorCAD(valcolor, colorcelda)
                arraypropiedadesdxf(numvertidos + 2, 1) = "9_VERTIDO"
                arraypropiedadesdxf(numvertidos + 2, 2) = Str(colorcelda)
            End If
            If numvertidos = 10 Then
                valcolor = oMalla.m_Color_10
                rut_equivalVB_ColorCAD(valcolor, colorcelda)
                arraypropiedadesdxf(numvertidos + 2, 1) = "10_VERTIDO"
                arraypropiedadesdxf(numvertidos + 2, 2) = Str(colorcelda)
            End If
        Next

        ' The handle counter starts at 1400. Each LAYER record below and each entity helper adds
        ' one before writing, so the numbers grow by one in writing order.
        xx = 1400
        ' The base file is read as pairs of a group code line and a value line. Any pair no branch
        ' takes over is written back unchanged at siguientedat.
        Do
            lin_dxf0 = LineInput(colbasedxf)
            lin_dxf1 = LineInput(colbasedxf)
            ' esquema de una capa
            If Trim(lin_dxf0) = "0" And Trim(lin_dxf1) = "TABLE" Then
                PrintLine(colout, lin_dxf0)
                PrintLine(colout, lin_dxf1)
                lin_dxf0 = LineInput(colbasedxf)
                lin_dxf1 = LineInput(colbasedxf)
                ' These tables are copied unchanged. Jumping to siguientedat writes the name pair,
                ' and later passes of the loop copy the rest of the table pair by pair.
                If Trim(lin_dxf0) = "2" And Trim(lin_dxf1) = "VPORT" Then GoTo siguientedat
                If Trim(lin_dxf0) = "2" And Trim(lin_dxf1) = "LTYPE" Then GoTo siguientedat
                ' Only the LAYER table is changed: its name pair is written, and the new layer
                ' records are inserted into it.
                If Trim(lin_dxf0) = "2" And Trim(lin_dxf1) = "LAYER" Then
                    PrintLine(colout, lin_dxf0)
                    PrintLine(colout, lin_dxf1)

                    ' The next 36 lines are copied line by line, not as pairs. The 12 new records
                    ' therefore land after exactly 36 lines, whatever those lines are in the base
                    ' file.
                    For i = 1 To 36
                        lin_dxf0 = LineInput(colbasedxf)
                        PrintLine(colout, lin_dxf0)
                    Next
                    ' Record k takes its name from column 1 and its colour from column 2. Around
                    ' them it writes a fixed set of pairs: code 5 with the handle, flags 70 set to
                    ' 0, linetype Continuous under code 6, lineweight -3 under code 370, and the
                    ' owner and dictionary pairs copied as literals.
                    For k = 1 To 12
                        xx = xx + 1
                        ' escribe is a String, so each numeric group code is stored as its digits,
                        ' e.g. 0 becomes "0" and 330 becomes "330".
                        escribe = 0
                        PrintLine(colout, escribe)
                        escribe = "LAYER"
                        PrintLine(colout, escribe)
                        escribe = 5
                        PrintLine(colout, escribe)
                        escribe = Str(xx)
                        PrintLine(colout, escribe)
                        escribe = 102
                        PrintLine(colout, escribe)
                        escribe = "{ACAD_XDICTIONARY"
                        PrintLine(colout, escribe)
                        escribe = 360
                        PrintLine(colout, escribe)
                        escribe = "4AB"
                        PrintLine(colout, escribe)
                        escribe = 102
                        PrintLine(colout, escribe)
                        escribe = "}"
                        PrintLine(colout, escribe)
                        escribe = 330
                        PrintLine(colout, escribe)
                        escribe = "2"
                        PrintLine(colout, escribe)
                        escribe = 100
                        PrintLine(colout, escribe)
                        escribe = "AcDbSymbolTableRecord"
                        PrintLine(colout, escribe)
                        escribe = 100
                        PrintLine(colout, escribe)
                        escribe = "AcDbLayerTableRecord"
                        PrintLine(colout, escribe)
                        escribe = 2
                        PrintLine(colout, escribe)
                        escribe = arraypropiedadesdxf(k, 1)
                        PrintLine(colout, escribe)
                        escribe = 70
                        PrintLine(colout, escribe)
                        escribe = "0"

                        PrintLine(colout, escribe)
                        escribe = 62
                        PrintLine(colout, escribe)
                        escribe = arraypropiedadesdxf(k, 2)
                        PrintLine(colout, escribe)
                        escribe = 6
                        PrintLine(colout, escribe)
                        escribe = "Continuous"

                        PrintLine(colout, escribe)
                        escribe = 370
                        PrintLine(colout, escribe)
                        escribe = "-3"
                        PrintLine(colout, escribe)
                        escribe = 390
                        PrintLine(colout, escribe)
                        escribe = "F"
                        PrintLine(colout, escribe)

                    Next k
                    ' Every pair up to here has already been written, so the loop goes on to the
                    ' next pair without passing siguientedat.
                    Continue Do
                End If
                ' These tables are also copied unchanged, in the same way as VPORT and LTYPE.
                If Trim(lin_dxf0) = "2" And Trim(lin_dxf1) = "STYLE" Then GoTo siguientedat
                If Trim(lin_dxf0) = "2" And Trim(lin_dxf1) = "VIEW" Then GoTo siguientedat
                If Trim(lin_dxf0) = "2" And Trim(lin_dxf1) = "APPID" Then GoTo siguientedat
                If Trim(lin_dxf0) = "2" And Trim(lin_dxf1) = "DIMSTYLE" Then GoTo siguientedat
                If Trim(lin_dxf0) = "2" And Trim(lin_dxf1) = "BLOCK_RECORD" Then GoTo siguientedat
                If Trim(lin_dxf0) = "2" And Trim(lin_dxf1) = "BLOCKS" Then GoTo siguientedat

            End If
            ' This test runs for every pair, not only after a TABLE. The section name pair is
            ' written first, and the generated entities follow it.
            If Trim(lin_dxf0) = "2" And Trim(lin_dxf1) = "ENTITIES" Then
                PrintLine(colout, lin_dxf0)
                PrintLine(colout, lin_dxf1)

                '****************************************************
                ' DIMENSIONES DE LA MALLA PARA EL CALCULO DE  LAS COORDENADAS
                'DE LA RUTINA ES EL PRIMER CUADRO
                '****************************************************
                ' i es fila, j es columna
                filas = oMalla.m_Filas
                columnas = oMalla.m_Columnas

                ' Cells are visited row by row, and within each row column by column.
                For i = 1 To filas
                    For j = 1 To columnas
                        ' Cells are numbered one-based in row-major order. For example, with 3
                        ' columns, row 2 column 1 is cell 4.
                        numceld = (i - 1) * columnas + j
                        numvertidos = oMalla.m_Celdas(numceld).totalvertidos ' numero de vertidos
                        xcentro = oMalla.m_Celdas(numceld).xcentro ' factor de eje x
                        ycentro = oMalla.m_Celdas(numceld).ycentro ' factor de eje y

                        X_V1 = oMalla.m_Celdas(numceld).X_V1 'punto de el eje x del vertice 1
                        y_V1 = oMalla.m_Celdas(numceld).y_V1 ' punto del eje y del vertice 1

                        X_V2 = oMalla.m_Celdas(numceld).X_V2 'punto de el eje x del vertice 2
                        Y_V2 = oMalla.m_Celdas(numceld).y_V2 ' punto del eje y del vertice 2

                        X_V3 = oMalla.m_Celdas(numceld).X_V3 'punto de el eje x del vertice 3
                        y_V3 = oMalla.m_Celdas(numceld).y_V3 ' punto del eje y del vertice 3

                        X_V4 = oMalla.m_Celdas(numceld).X_V4 'punto de el eje x del vertice 4
                        y_V4 = oMalla.m_Celdas(numceld).y_V4 ' punto del eje y del vertice 4

                        ' The corners are rounded to three decimals, so the filled square and the
                        ' outline of a cell share the same coordinates.
                        X_V1 = Math.Round(X_V1, 3)
                        y_V1 = Math.Round(y_V1, 3)

                        X_V2 = Math.Round(X_V2, 3)
                        Y_V2 = Math.Round(Y_V2, 3)

                        X_V3 = Math.Round(X_V3, 3)
                        y_V3 = Math.Round(y_V3, 3)

                        X_V4 = Math.Round(X_V4, 3)
                        y_V4 = Math.Round(y_V4, 3)

                        ' Counts above 10 lose 10 until they are 10 or less. For example, 23
                        ' becomes 3, and 20 becomes 10. Any positive count thus selects a layer
                        ' from 1 to 10, and 0 stays 0.
                        Do While (numvertidos > 10)
                            numvertidos = numvertidos - 10
                        Loop

                        ' A cell with no drops gets no filled square, only its number label and
                        ' its outline.
                        If numvertidos <> 0 Then

                            If numvertidos = 1 Then
                                nomfich = "1_VERTIDO"
                            End If
                            If numvertidos = 2 Then
                                nomfich = "2_VERTIDO"
                            End If
                            If numvertidos = 3 Then
                                nomfich = "3_VERTIDO"
                            End If
                            If numvertidos = 4 Then
                                nomfich = "4_VERTIDO"
                            End If
                            If numvertidos = 5 Then
                                nomfich = "5_VERTIDO"
                            End If
                            If numvertidos = 6 Then
                                nomfich = "6_VERTIDO"
                            End If
                            If numvertidos = 7 Then
                                nomfich = "7_VERTIDO"
                            End If
                            If numvertidos = 8 Then
                                nomfich = "8_VERTIDO"
                            End If
                            If numvertidos = 9 Then
                                nomfich = "9_VERTIDO"
                            End If
                            If numvertidos = 10 Then
                                nomfich = "10_VERTIDO"
                            End If

                            ' The filled square goes on the drop layer chosen above, and its
                            ' corners are passed in perimeter order.
                            CUADRO_SOLIDO(colout, nomfich, X_V1, y_V1, X_V2, Y_V2, X_V3, y_V3, X_V4, y_V4, colorcelda, xx)
                        End If

                        'numero de la celda
                        nomfich = "TEXTO"
                        ' Converts an azimuth, measured clockwise from north, into an angle
                        ' counterclockwise from the X axis, i.e. 90 minus the azimuth wrapped into
                        ' 0 to 360. For example, 30 gives 60, 120 gives 330, 200 gives 250 and 300
                        ' gives 150. An azimuth below 0 or above 360 matches no case and keeps the
                        ' previous angulo, which is 0 for the first cell.
                        azacimut = oMalla.m_AzOrigen
                        If azacimut = 0 Or azacimut = 360 Then angulo = 90
                        If azacimut = 90 Then angulo = 0
                        If azacimut = 180 Then angulo = 270
                        If azacimut = 270 Then angulo = 180
                        If azacimut > 0 And azacimut < 90 Then angulo = 90 - azacimut
                        If azacimut > 90 And azacimut < 180 Then angulo = 360 - (azacimut - 90)
                        If azacimut > 180 And azacimut < 270 Then angulo = 270 - (azacimut - 180)
                        If azacimut > 270 And azacimut < 360 Then angulo = 180 - (azacimut - 270)
                        ' Subtracting 90 makes the label rotation the negative of the azimuth. For
                        ' example, azimuth 30 gives -30, and azimuth 0 gives 0, which RUTINA_TEXTO
                        ' writes without a rotation pair.
                        azacimut = angulo - 90
                        xtexto = xcentro
                        ytexto = ycentro
                        z1rec = 0
                        colorcelda = 0
                        ' Str puts a leading space before the number, e.g. " 4" for cell 4.
                        textoite = Str(numceld)
                        inclinacion = azacimut
                        heigthpto = 1.4
                        justificacion = 1
                        ' The label is placed at the cell centre, with justification 1 and the
                        ' alignment point equal to the insertion point.
                        RUTINA_TEXTO(colout, nomfich, xtexto, ytexto, z1rec, colorcelda, textoite, inclinacion, heigthpto, justificacion, xx)

                        'VERTICES DE LA MALLA
                        nomfich = "MALLA"
                        numvert = 4

                        ' The outline is a closed polyline that declares 4 vertices, so exactly
                        ' four RUT_VERTICE_2D calls must follow directly after it.
                        INICIO_POLILINEA_2D(colout, nomfich, numvert, "cerrada", xx)

                        RUT_VERTICE_2D(colout, X_V1, y_V1)
                        RUT_VERTICE_2D(colout, X_V2, Y_V2)
                        RUT_VERTICE_2D(colout, X_V3, y_V3)
                        RUT_VERTICE_2D(colout, X_V4, y_V4)

                    Next j

                Next i


                '****************************************************
                ' DIMENSIONES DE LA IMAGEN DEL INFORME
                '****************************************************

                x1rec = oMalla.m_Celdas(1).X_V1 'punto de el eje x del vertice 1
                y1rec = oMalla.m_Celdas(1).y_V1 ' punto del eje y del vertice 1

                For i = 1 To filas
                    For j = 1 To columnas
                        numceld = (i - 1) * columnas + j

                        X_V1 = oMalla.m_Celdas(numceld).X_V1 'punto de el eje x del vertice 1
                        y_V1 = oMalla.m_Celdas(numceld).y_V1 ' punto del eje y del vertice 1

                        X_V2 = oMalla.m_Celdas(numceld).X_V2 'punto de el eje x del vertice 2
                        Y_V2 = oMalla.m_Celdas(numceld).y_V2 ' punto del eje y del vertice 2

                        X_V3 = oMalla.m_Celdas(numceld).X_V3 'punto de el eje x del vertice 3
                        y_V3 = oMalla.m_Celdas(numceld).y_V3 ' punto del eje y del vertice 3

                        X_V4 = oMalla.m_Celdas(numceld).X_V4 'punto de el eje x del vertice 4
                        y_V4 = oMalla.m_Celdas(numceld).y_V4 ' punto del eje y del vertice 4
                        ' se seleccionan los límites del plano
                        If X_V1 > x1rec Then x1rec = X_V1 ' xmax
                        If X_V2 > x1rec Then x1rec = X_V2 ' xmax
                        If X_V3 > x1rec Then x1rec = X_V3 ' xmax
                        If X_V4 > x1rec Then x1rec = X_V4 ' xmax

                        If y_V1 > y1rec Then y1rec = y_V1 ' ymax
                        If Y_V2 > y1rec Then y1rec = Y_V2 ' ymax
                        If y_V3 > y1rec Then y1rec = y_V3 ' ymax
                        If y_V4 > y1rec Then y1rec = y_V4 ' ymax

                    Next j
                Next i

                ' The legend starts 50 drawing units to the right of the rightmost vertex, with
                ' its top at the highest vertex.
                x1rec = x1rec + 50
                ymax1 = y1rec
                incremfil = 4
                des_it = 2
                'titulo
                nomfich = "TEXTO"
                textoite = frase34
                inclinacion = 0
                heigthpto = 1.4
                justificacion = 0
                ' The legend title sits 4 units above the top of the legend, left-justified.
                RUTINA_TEXTO(colout, nomfich, x1rec, y1rec + (des_it * 2), 0, colorcelda, textoite, inclinacion, heigthpto, justificacion, xx)
                ' Each of the ten boxes is 4 wide and 2 high, filled on its drop layer, outlined
                ' on MALLA, and labelled with its number 8 units to the right. For example, with a
                ' top of 100, box 1 spans y 98 to 100, box 2 spans y 92 to 94, and so on.
                For i = 1 To 10
                    X_V1 = x1rec
                    y_V1 = ymax1 - des_it
                    X_V2 = x1rec
                    Y_V2 = ymax1
                    X_V3 = x1rec + incremfil
                    y_V3 = ymax1
                    X_V4 = x1rec + incremfil
                    y_V4 = ymax1 - des_it
                    If i = 1 Then
                        nomfich = "1_VERTIDO"
                    End If
                    If i = 2 Then
                        nomfich = "2_VERTIDO"
                    End If
                    If i = 3 Then
                        nomfich = "3_VERTIDO"
                    End If
                    If i = 4 Then
                        nomfich = "4_VERTIDO"
                    End If
                    If i = 5 Then
                        nomfich = "5_VERTIDO"
                    End If
                    If i = 6 Then
                        nomfich = "6_VERTIDO"
                    End If
                    If i = 7 Then
                        nomfich = "7_VERTIDO"
                    End If
                    If i = 8 Then
                        nomfich = "8_VERTIDO"
                    End If
                    If i = 9 Then
                        nomfich = "9_VERTIDO"
                    End If
                    If i = 10 Then
                        nomfich = "10_VERTIDO"
                    End If

                    CUADRO_SOLIDO(colout, nomfich, X_V1, y_V1, X_V2, Y_V2, X_V3, y_V3, X_V4, y_V4, colorcelda, xx)

                    nomfich = "TEXTO"
                    textoite = Str(i)

                    inclinacion = 0
                    heigthpto = 1.4
                    justificacion = 0

                    RUTINA_TEXTO(colout, nomfich, x1rec + (2 * incremfil), ymax1 - des_it, 0, colorcelda, textoite, inclinacion, heigthpto, justificacion, xx)

                    nomfich = "MALLA"
                    numvert = 4

                    INICIO_POLILINEA_2D(colout, nomfich, numvert, "cerrada", xx)

                    RUT_VERTICE_2D(colout, X_V1, y_V1)
                    RUT_VERTICE_2D(colout, X_V2, Y_V2)
                    RUT_VERTICE_2D(colout, X_V3, y_V3)
                    RUT_VERTICE_2D(colout, X_V4, y_V4)

                    ' The next box moves 6 units down, which leaves a gap of 4 between boxes.
                    ymax1 = ymax1 - (3 * des_it)
                Next i ' bucle del numero de capas del titulo por cada celda

                '************************************
                ' The ENTITIES pair was written before the entities, so it is not written again.
                Continue Do

            End If
' The default path copies the current pair of the base file unchanged.
siguientedat:
            PrintLine(colout, lin_dxf0)
            PrintLine(colout, lin_dxf1)
        Loop Until EOF(colbasedxf)
        FileClose(colbasedxf)

        FileClose(colout)

        MsgBox(frase33, MsgBoxStyle.Information, frase0)

    End Sub
#End Region

#Region " Rutinas auxiliares para el informe DXF "

#Region " Rutina  parámetros del documento de word "
    ''' <summary>
    ''' Sets the text of one Word paragraph and formats its whole range. The style flags match only
    ''' the exact strings "Italic", "negritasi" and "subrayadosi"; any other value, such as "",
    ''' turns that style off. The colour is changed only for the listed names, so an unknown name
    ''' leaves Word's current colour in place. espacioLF becomes the space after the paragraph in
    ''' points.
    ''' </summary>
    Private Sub parametros_Doc(ByVal oPara2 As Microsoft.Office.Interop.Word.Paragraph, ByVal oDoc As Microsoft.Office.Interop.Word.Document, ByVal texto As String, ByVal fuente As String, ByVal tamaño As Integer, ByVal cursiva As String, ByVal negrita As String, ByVal subrayado As String, ByVal color As String, ByVal espacioLF As Integer)

        oPara2.Range.Text = texto
        oPara2.Range.Font.Name = fuente
        oPara2.Range.Font.Size = tamaño
        If cursiva = "Italic" Then
            oPara2.Range.Font.Italic = True
        Else
            oPara2.Range.Font.Italic = False
        End If
        If negrita = "negritasi" Then
            oPara2.Range.Font.Bold = True
        Else
            oPara2.Range.Font.Bold = False
        End If
        If subrayado = "subrayadosi" Then
            oPara2.Range.Font.Underline = True
        Else
            oPara2.Range.Font.Underline = False
        End If
        If color = "negro" Then oPara2.Range.Font.ColorIndex = Microsoft.Office.Interop.Word.WdColorIndex.wdBlack
        If color = "rojo" Then oPara2.Range.Font.ColorIndex = Microsoft.Office.Interop.Word.WdColorIndex.wdRed
        If color = "gris" Then oPara2.Range.Font.ColorIndex = Microsoft.Office.Interop.Word.WdColorIndex.wdGray25
        If color = "amarillo" Then oPara2.Range.Font.ColorIndex = Microsoft.Office.Interop.Word.WdColorIndex.wdYellow
        If color = "verde" Then oPara2.Range.Font.ColorIndex = Microsoft.Office.Interop.Word.WdColorIndex.wdGreen
        If color = "azul" Then oPara2.Range.Font.ColorIndex = Microsoft.Office.Interop.Word.WdColorIndex.wdBlue
        If color = "rosa" Then oPara2.Range.Font.ColorIndex = Microsoft.Office.Interop.Word.WdColorIndex.wdPink
        oPara2.Format.SpaceAfter = espacioLF

    End Sub
#End Region

    ' Mediante la rutina INICIO_POLILINEA_2D se definen las coordenadas de una polylìnea en 2D.
#Region " Generacion dibujo AutoCAD polilìnea en 2D (.dxf)"
    ''' <summary>
    ''' Writes the header of a DXF LWPOLYLINE: the entity type, the handle, the layer under code 8,
    ''' the vertex count under code 90, the closed flag under code 70, and a width of 0 under code
    ''' 43. The caller must then write exactly Nvertices vertices through RUT_VERTICE_2D.
    ''' </summary>
    Private Sub INICIO_POLILINEA_2D(ByVal numfichdxf As Integer, ByVal capa As String, ByVal Nvertices As Integer, ByVal modalidad As String, ByRef incrementoLinDXF As Integer)
        Dim escribe As String
        Dim vertice As String

        ' Any modalidad other than "cerrada" leaves the flag at 0, so the polyline is open.
        vertice = "0"

        If modalidad = "abierta" Then
            vertice = "0"
        End If
        If modalidad = "cerrada" Then
            vertice = "1"
        End If

        DEPURA_NOMBRE(capa)
        ' The shared counter is increased before it is written, so this entity takes the next
        ' number after the last one written.
        incrementoLinDXF = incrementoLinDXF + 1

        escribe = 0
        PrintLine(numfichdxf, escribe)
        escribe = "LWPOLYLINE"
        PrintLine(numfichdxf, escribe)
        escribe = 5
        PrintLine(numfichdxf, escribe)
        escribe = Str(incrementoLinDXF)
        PrintLine(numfichdxf, escribe)
        escribe = 330
        PrintLine(numfichdxf, escribe)
        escribe = "1F"
        PrintLine(numfichdxf, escribe)
        escribe = 100
        PrintLine(numfichdxf, escribe)
        escribe = "AcDbEntity"
        PrintLine(numfichdxf, escribe)
        escribe = 8
        PrintLine(numfichdxf, escribe)
        escribe = capa
        PrintLine(numfichdxf, escribe)
        escribe = 100
        PrintLine(numfichdxf, escribe)
        escribe = "AcDbPolyline"
        PrintLine(numfichdxf, escribe)
        escribe = 90
        PrintLine(numfichdxf, escribe)
        escribe = Str(Nvertices)
        PrintLine(numfichdxf, escribe)
        escribe = 70
        PrintLine(numfichdxf, escribe)
        escribe = vertice
        PrintLine(numfichdxf, escribe)
        escribe = 43
        PrintLine(numfichdxf, escribe)
        escribe = "0.0"
        PrintLine(numfichdxf, escribe)
    End Sub

#Region " Generacion dibujo AutoCAD Rutina definición de vértices de polilìnea en 2D (.dxf)"
    'define un punto del poligono
    Private Sub RUT_VERTICE_2D(ByVal numfichdxf As Integer, ByVal xx1 As Double, ByVal yy1 As Double)
        ' Writes one vertex as code 10 for X and code 20 for Y. Str always uses a period as the
        ' decimal separator, whatever the system culture, which is the form DXF values need.
        Dim escribe, v1, v2 As String
        v1 = Str(xx1)
        rutpunto(v1)
        v2 = Str(yy1)
        rutpunto(v2)
        escribe = 10
        PrintLine(numfichdxf, escribe)
        escribe = v1
        PrintLine(numfichdxf, escribe)
        escribe = 20
        PrintLine(numfichdxf, escribe)
        escribe = v2
        PrintLine(numfichdxf, escribe)
    End Sub
#End Region
#End Region

#Region "Generación dibujo AutoCAD Cuadrados  sólidos (.dxf)"
    ''' <summary>
    ''' Writes a DXF SOLID with four corners at Z 0 on the given layer, taking the next handle from
    ''' the shared counter. The corners are expected in perimeter order, V1 to V4, as the grid cells
    ''' and legend boxes supply them.
    ''' </summary>
    Private Sub CUADRO_SOLIDO(ByVal numfichdxf As Integer, ByVal capa As String, ByVal xx1 As Double, ByVal yy1 As Double, ByVal xx2 As Double, ByVal yy2 As Double, ByVal xx3 As Double, ByVal yy3 As Double, ByVal xx4 As Double, ByVal yy4 As Double, ByVal colorACAD As Integer, ByRef incrementoLinDXF As Integer)
        Dim escribe As String
        Dim v1, v2, v3, v4, col As String
        col = Str(colorACAD)
        v1 = Str(xx1)
        rutpunto(v1)
        Dim v21 As String = Str(yy1)
        rutpunto(v21)
        v2 = Str(xx2)
        rutpunto(v2)
        Dim v22 As String = Str(yy2)
        rutpunto(v22)
        v3 = Str(xx3)
        rutpunto(v3)
        Dim v23 As String = Str(yy3)
        rutpunto(v23)
        v4 = Str(xx4)
        rutpunto(v4)
        Dim v24 As String = Str(yy4)
        rutpunto(v24)

        DEPURA_NOMBRE(capa)

        ' The counter is increased before the handle is written, as in the other entity writers.
        incrementoLinDXF = incrementoLinDXF + 1

        escribe = 0
        PrintLine(numfichdxf, escribe)
        escribe = "SOLID"
        PrintLine(numfichdxf, escribe)
        escribe = 5
        PrintLine(numfichdxf, escribe)
        escribe = Str(incrementoLinDXF)
        PrintLine(numfichdxf, escribe)
        escribe = 330
        PrintLine(numfichdxf, escribe)
        escribe = "1F"
        PrintLine(numfichdxf, escribe)
        escribe = 100
        PrintLine(numfichdxf, escribe)
        escribe = "AcDbEntity"
        PrintLine(numfichdxf, escribe)
        escribe = 8
        PrintLine(numfichdxf, escribe)
        escribe = capa
        PrintLine(numfichdxf, escribe)
        escribe = 100
        PrintLine(numfichdxf, escribe)
        escribe = "AcDbTrace"
        PrintLine(numfichdxf, escribe)
        escribe = 10
        PrintLine(numfichdxf, escribe)
        escribe = v1
        PrintLine(numfichdxf, escribe)
        escribe = 20
        PrintLine(numfichdxf, escribe)
        escribe = v21
        PrintLine(numfichdxf, escribe)
        escribe = 30
        PrintLine(numfichdxf, escribe)
        escribe = "0"
        PrintLine(numfichdxf, escribe)
        escribe = 11
        PrintLine(numfichdxf, escribe)
        escribe = v2
        PrintLine(numfichdxf, escribe)
        escribe = 21
        PrintLine(numfichdxf, escribe)
        escribe = v22
        PrintLine(numfichdxf, escribe)
        escribe = 31
        PrintLine(numfichdxf, escribe)
        escribe = "0"
        PrintLine(numfichdxf, escribe)
        ' DXF fills a SOLID in the order first, second, fourth, third corner. Writing V4 as the
        ' third point and V3 as the fourth makes a perimeter-ordered quadrilateral fill as a
        ' square instead of a bow tie.
        escribe = 12
        PrintLine(numfichdxf, escribe)
        escribe = v4
        PrintLine(numfichdxf, escribe)
        escribe = 22
        PrintLine(numfichdxf, escribe)
        escribe = v24
        PrintLine(numfichdxf, escribe)
        escribe = 32
        PrintLine(numfichdxf, escribe)
        escribe = "0"
        PrintLine(numfichdxf, escribe)
        escribe = 13
        PrintLine(numfichdxf, escribe)
        escribe = v3
        PrintLine(numfichdxf, escribe)
        escribe = 23
        PrintLine(numfichdxf, escribe)
        escribe = v23
        PrintLine(numfichdxf, escribe)
        escribe = 33
        PrintLine(numfichdxf, escribe)
        escribe = "0"
        PrintLine(numfichdxf, escribe)

    End Sub
#End Region

#Region "Generacion dibujo AutoCAD de textos (.dxf)"
    'METE EL TEXTO SIGUIENDO EL FORMATO DE AUTOCAD TEXT
    'asigna la posición del punto con el que se quiere cargar el texto

    Private Sub RUTINA_TEXTO(ByVal numfichdxf As Integer, ByVal capa As String, ByVal xx1 As Double, ByVal yy1 As Double, ByVal zz1 As Double, ByVal colorACAD As Integer, ByVal texto As String, ByVal inclinacion As Double, ByVal tamañoletra As Single, ByVal txjustificacion As Integer, ByRef incrementoLinDXF As Integer)


        ' The position is rounded to three decimals, matching the rounded cell corners.
        xx1 = Math.Round(xx1, 3)
        yy1 = Math.Round(yy1, 3)

        Dim escribe As String
        Dim v1, alt_letra, inclineacion_texto, contjustificacion As String
        v1 = Str(xx1)
        rutpunto(v1)
        Dim v31 As String = Str(yy1)
        rutpunto(v31)
        Dim v32 As String = Str(zz1)
        rutpunto(v32)
        ' The text height goes out under code 40, converted with Str so that it uses a period as
        ' the decimal separator.
        alt_letra = Str(tamañoletra)
        rutpunto(alt_letra)
        inclineacion_texto = Str(inclinacion)
        rutpunto(inclineacion_texto)
        contjustificacion = Str(txjustificacion)
        ' Each text takes the next handle from the shared counter, like the other entity writers.
        incrementoLinDXF = incrementoLinDXF + 1
        ' inicio entidad texto
        escribe = 0
        PrintLine(numfichdxf, escribe)
        escribe = "TEXT"
        PrintLine(numfichdxf, escribe)
        escribe = 5
        PrintLine(numfichdxf, escribe)
        escribe = Str(incrementoLinDXF)
        PrintLine(numfichdxf, escribe)
        escribe = 330
        PrintLine(numfichdxf, escribe)
        escribe = "1F"
        PrintLine(numfichdxf, escribe)
        escribe = 100
        PrintLine(numfichdxf, escribe)
        escribe = "AcDbEntity"
        PrintLine(numfichdxf, escribe)
        'capa de los elementos
        escribe = 8
        PrintLine(numfichdxf, escribe)
        escribe = capa
        PrintLine(numfichdxf, escribe)
        escribe = 100
        PrintLine(numfichdxf, escribe)
        escribe = "AcDbText"
        PrintLine(numfichdxf, escribe)
        'pto de insercion del texto
        escribe = 10
        PrintLine(numfichdxf, escribe)
        escribe = v1
        PrintLine(numfichdxf, escribe)
        escribe = 20
        PrintLine(numfichdxf, escribe)
        escribe = v31
        PrintLine(numfichdxf, escribe)

        escribe = 30
        PrintLine(numfichdxf, escribe)
        escribe = v32
        PrintLine(numfichdxf, escribe)

        ' The alignment point under codes 11, 21 and 31 repeats the insertion point. A nonzero
        ' justification under code 72 positions text by this point, so both justifications used
        ' here place the text at the same spot.
        escribe = 11
        PrintLine(numfichdxf, escribe)
        escribe = v1
        PrintLine(numfichdxf, escribe)

        escribe = 21
        PrintLine(numfichdxf, escribe)
        escribe = v31
        PrintLine(numfichdxf, escribe)

        escribe = 31
        PrintLine(numfichdxf, escribe)
        escribe = v32
        PrintLine(numfichdxf, escribe)

        escribe = 40

        PrintLine(numfichdxf, escribe)

        escribe = alt_letra

        PrintLine(numfichdxf, escribe)

        escribe = 1
        PrintLine(numfichdxf, escribe)
        escribe = texto
        PrintLine(numfichdxf, escribe)
        ' The rotation pair, code 50, is written only for a nonzero angle. Zero is the DXF
        ' default, so the result is the same.
        If inclinacion <> 0 Then
            escribe = 50
            PrintLine(numfichdxf, escribe)
            escribe = inclineacion_texto
            PrintLine(numfichdxf, escribe)
        End If
        ' Code 72 carries the horizontal justification passed in: 0 for the legend texts and 1 for
        ' the cell labels.
        escribe = 72
        PrintLine(numfichdxf, escribe)
        escribe = contjustificacion
        PrintLine(numfichdxf, escribe)
        escribe = 100
        PrintLine(numfichdxf, escribe)
        escribe = "AcDbText"
        PrintLine(numfichdxf, escribe)
    End Sub

#End Region

#Region " Rutina que convierte los colores de la cuadrícula a equivalente de Autocad "
    'EQUIVALENCIA DE LOS COLORES SEGUN LA NORMALIZACION PARA GENERAR AUTOCAD

    Private Sub rut_equivalVB_ColorCAD(ByVal numcolor As Double, ByRef colorACAD As Integer)

        ' Each known value maps to one colour index by exact comparison, and the values are all
        ' distinct, so at most one line matches. An unmatched value leaves colorACAD as it was, so
        ' the caller's variable keeps its previous index.
        If numcolor = -32640 Then colorACAD = 241
        If numcolor = -65536 Then colorACAD = 10
        If numcolor = -8372160 Then colorACAD = 17
        If numcolor = -8388608 Then colorACAD = 16
        If numcolor = -12582912 Then colorACAD = 18
        If numcolor = -16777216 Then colorACAD = 250
        If numcolor = -128 Then colorACAD = 51
        If numcolor = -256 Then colorACAD = 50
        If numcolor = -32704 Then colorACAD = 40
        If numcolor = -32768 Then colorACAD = 30
        If numcolor = -8372224 Then colorACAD = 36
        If numcolor = -8355840 Then colorACAD = 56
        If numcolor = -8323200 Then colorACAD = 91
        If numcolor = -8323328 Then colorACAD = 80
        If numcolor = -16711936 Then colorACAD = 92
        If numcolor = -16744448 Then colorACAD = 96
        If numcolor = -16760832 Then colorACAD = 108
        If numcolor = -8355776 Then colorACAD = 66
        If numcolor = -16711808 Then colorACAD = 112
        If numcolor = -16711872 Then colorACAD = 102
        If numcolor = -16744320 Then colorACAD = 146
        If numcolor = -16744384 Then colorACAD = 116
        If numcolor = -16760768 Then colorACAD = 118
        If numcolor = -8355712 Then colorACAD = 252
        If numcolor = -8323073 Then colorACAD = 131
        If numcolor = -16711681 Then colorACAD = 130
        If numcolor = -16760704 Then colorACAD = 156
        If numcolor = -16776961 Then colorACAD = 162
        If numcolor = -16777088 Then colorACAD = 176
        If numcolor = -12550016 Then colorACAD = 117
        If numcolor = -16744193 Then colorACAD = 152
        If numcolor = -16744256 Then colorACAD = 150
        If numcolor = -8355585 Then colorACAD = 161
        If numcolor = -16777056 Then colorACAD = 166
        If numcolor = -16777152 Then colorACAD = 168
        If numcolor = -4144960 Then colorACAD = 253
        If numcolor = -32576 Then colorACAD = 201
        If numcolor = -8355648 Then colorACAD = 173
        If numcolor = -8388544 Then colorACAD = 246
        If numcolor = -8388480 Then colorACAD = 214
        If numcolor = -12582848 Then colorACAD = 228
        If numcolor = -32513 Then colorACAD = 221
        If numcolor = -65281 Then colorACAD = 220
        If numcolor = -65408 Then colorACAD = 230
        If numcolor = -8388353 Then colorACAD = 190
        If numcolor = -12582784 Then colorACAD = 194
        If numcolor = -1 Then colorACAD = 255

    End Sub
#End Region

#End Region

#End Region

#Region " Rutinas de control de versión "

#Region " Rutinas de idiomas. Carga de literales según idioma "
    ''' <summary>
    ''' Every caption, column header and frase text is read from leeretiqueta under the section
    ''' "informe" with its own key, so the form and the reports change language together.
    ''' </summary>
    Private Sub rut_cargarIdioma()

        Me.Text = leeretiqueta("informe", "me")
        grupGeodesia.Text = leeretiqueta("informe", "grupGeodesia")
        lab1.Text = leeretiqueta("informe", "lab1")
        lab2.Text = leeretiqueta("informe", "lab2")
        lab3.Text = leeretiqueta("informe", "lab3")

        grupDimensiones.Text = leeretiqueta("informe", "grupDimensiones")
        lab4.Text = leeretiqueta("informe", "lab4")
        lab5.Text = leeretiqueta("informe", "lab5")
        lab6.Text = leeretiqueta("informe", "lab6")
        lab7.Text = leeretiqueta("informe", "lab7")

        grupPosicionOrientacion.Text = leeretiqueta("informe", "grupPosicionOrientacion")
        lab8.Text = leeretiqueta("informe", "lab8")
        lab9.Text = leeretiqueta("informe", "lab9")
        lab10.Text = leeretiqueta("informe", "lab10")

        grupVertidos.Text = leeretiqueta("informe", "grupVertidos")
        lab44.Text = leeretiqueta("informe", "lab44")

        ' The header keys gridVertidos_0 to gridVertidos_12 follow the column layout that
        ' rut_cargar_informacion fills.
        gridVertidos.Columns(0).HeaderText = leeretiqueta("informe", "gridVertidos_0")
        gridVertidos.Columns(1).HeaderText = leeretiqueta("informe", "gridVertidos_1")
        gridVertidos.Columns(2).HeaderText = leeretiqueta("informe", "gridVertidos_2")
        gridVertidos.Columns(3).HeaderText = leeretiqueta("informe", "gridVertidos_3")
        gridVertidos.Columns(4).HeaderText = leeretiqueta("informe", "gridVertidos_4")
        gridVertidos.Columns(5).HeaderText = leeretiqueta("informe", "gridVertidos_5")
        gridVertidos.Columns(6).HeaderText = leeretiqueta("informe", "gridVertidos_6")
        gridVertidos.Columns(7).HeaderText = leeretiqueta("informe", "gridVertidos_7")
        gridVertidos.Columns(8).HeaderText = leeretiqueta("informe", "gridVertidos_8")
        gridVertidos.Columns(9).HeaderText = leeretiqueta("informe", "gridVertidos_9")
        gridVertidos.Columns(10).HeaderText = leeretiqueta("informe", "gridVertidos_10")
        gridVertidos.Columns(11).HeaderText = leeretiqueta("informe", "gridVertidos_11")
        gridVertidos.Columns(12).HeaderText = leeretiqueta("informe", "gridVertidos_12")

        Button_generarInforme.Text = leeretiqueta("informe", "generarInforme")
        Button_Salir.Text = leeretiqueta("informe", "Salir")


        'etiquetas de mensajes
        frase0 = leeretiqueta("informe", "frase0")
        frase1 = leeretiqueta("informe", "frase1")
        frase2 = leeretiqueta("informe", "frase2")
        frase3 = leeretiqueta("informe", "frase3")
        frase4 = leeretiqueta("informe", "frase4")
        frase5 = leeretiqueta("informe", "frase5")
        frase6 = leeretiqueta("informe", "frase6")
        frase7 = leeretiqueta("informe", "frase7")
        frase8 = leeretiqueta("informe", "frase8")
        frase9 = leeretiqueta("informe", "frase9")
        frase10 = leeretiqueta("informe", "frase10")
        frase11 = leeretiqueta("informe", "frase11")
        frase12 = leeretiqueta("informe", "frase12")
        frase13 = leeretiqueta("informe", "frase13")
        frase14 = leeretiqueta("informe", "frase14")
        frase15 = leeretiqueta("informe", "frase15")
        frase16 = leeretiqueta("informe", "frase16")
        frase17 = leeretiqueta("informe", "frase17")
        frase18 = leeretiqueta("informe", "frase18")
        frase19 = leeretiqueta("informe", "frase19")
        frase20 = leeretiqueta("informe", "frase20")
        frase21 = leeretiqueta("informe", "frase21")
        frase22 = leeretiqueta("informe", "frase22")
        frase23 = leeretiqueta("informe", "frase23")
        frase24 = leeretiqueta("informe", "frase24")
        frase25 = leeretiqueta("informe", "frase25")
        frase26 = leeretiqueta("informe", "frase26")
        frase27 = leeretiqueta("informe", "frase27")
        frase28 = leeretiqueta("informe", "frase28")
        frase29 = leeretiqueta("informe", "frase29")
        frase30 = leeretiqueta("informe", "frase30")
        frase31 = leeretiqueta("informe", "frase31")
        frase32 = leeretiqueta("informe", "frase32")
        frase33 = leeretiqueta("informe", "frase33")
        frase34 = leeretiqueta("informe", "frase34")
        frase35 = leeretiqueta("informe", "frase35")
        frase36 = leeretiqueta("informe", "frase36")
        frase37 = leeretiqueta("informe", "frase37")


    End Sub


#End Region

#End Region


End Class
