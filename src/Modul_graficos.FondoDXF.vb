' Reads a DXF drawing as text, as group-code and value line pairs, and turns its geometry into
' regisfondo records appended to alist. Along the way it adds each layer name not yet listed to
' matcapas, with totcapas as the count. A pass through the TABLES section first builds a local
' table of layer names and colour numbers, which the POLYLINE and LWPOLYLINE handlers later use as
' default colours. In the ENTITIES section a dispatch loop hands each entity to a handler by its
' type name. Each handler reads pairs until the entity ends, adds its records, and jumps back to
' the dispatch check so the pair that ended it is handled without reading another. Any runtime
' error closes the file and shows its description through mensaje.
Partial Module Modul_graficos

    ''' <summary>
    ''' matcapas is 1-based and holds totcapas names on entry; those entries are searched before
    ''' appending, so names already present from earlier calls are not added twice. The caller must
    ''' size matcapas for the new layers. An index past its end raises an error that lands in the
    ''' handler at label 9000, keeping whatever was added up to then.
    ''' </summary>
    Sub cargar_fondoDXF_matcapas(ByVal nomfondotot As String, ByRef alist As ArrayList, ByRef totcapas As Integer, ByRef matcapas() As String)

        ' i is a single record variable. Every handler overwrites its fields and adds it to alist,
        ' so a field a handler does not set keeps the value left by the previous entity.
        Dim i As New regisfondo, io, codigo, resu As String
        ' r holds the colour number given to each record, nv the vertex count of an LWPOLYLINE,
        ' typo its flag word, and com the vertices reached so far. nrc counts the rows filled in
        ' veccapas.
        Dim pos, x, nv, r, typo, k, nrc, kc, com As Integer
        ' These working values are shared by all entity handlers and never reset between entities.
        ' A group an entity omits therefore keeps the previous entity's value; for example, a TEXT
        ' without 11/21 pairs reuses the last x2 and y2 read.
        Dim x1, y1, z1, x2, y2, z2, Ix1, Iy1, grosor, angulo, radio As Double
        Dim capao As String = "-", capa As String = "", texto As String = ""
        Dim tecapas, veccapas(,), valor As String
        Dim poli As Boolean
        Dim capaacad As String = ""
        nrc = 0
        ' Rows 1 to nrc hold a layer name in column 1 and its colour number as text in column 2.
        ' Row 0 and column 0 are never used.
        ReDim veccapas(1000, 2)

        ' Every runtime error in the routine, including a failed open, jumps to label 9000.
        On Error GoTo 9000
        pos = FreeFile()
        FileOpen(pos, nomfondotot, OpenMode.Input)
        Cursor.Current = Cursors.WaitCursor
        '*********************************************************************************
        'Lectura de las capas existentes en el dibujo
        Do Until EOF(pos)
            ' Single lines are read here, not pairs, until a line equals a section name. TABLES
            ' comes before ENTITIES in a DXF file, so the layer colours are known before any
            ' entity is read.
            resu = LineInput(pos)
            If resu = "TABLES" Then
                tecapas = ""
                valor = ""
                Do Until EOF(pos)
                    io = LineInput(pos)
                    codigo = LineInput(pos)
5:                  If Trim(io) = "0" And codigo = "ENDTAB" Then GoTo 200
                    If Trim(io) = "0" And codigo = "TABLE" Then
                        Do Until EOF(pos)
                            io = LineInput(pos)
                            codigo = LineInput(pos)
                            ' Pairs of any other tables are read past until the table whose 2
                            ' value is LAYER.
                            If Trim(io) = "2" And codigo = "LAYER" Then
415:                            Do Until EOF(pos)
                                    io = LineInput(pos)
                                    codigo = LineInput(pos)
                                    ' The end of the layer table returns to line-by-line scanning
                                    ' in the outer loop, which then looks for ENTITIES.
                                    If Trim(io) = "0" And codigo = "ENDTAB" Then GoTo 5000
                                    If Trim(io) = "0" And codigo = "LAYER" Then
420:                                    Do Until EOF(pos)
                                            io = LineInput(pos)
                                            codigo = LineInput(pos)
                                            If Trim(io) = "0" And codigo = "ENDTAB" Then GoTo 5000
                                            If Trim(io) = "0" And codigo = "LAYER" Then
                                                ' A new layer record that starts before both name
                                                ' and colour were found throws away the partial
                                                ' values and starts collecting again.
                                                tecapas = "" : valor = "" : GoTo 420
                                            End If
                                            If Trim(io) = "2" Then tecapas = Trim(codigo)
                                            If Trim(io) = "62" Then valor = Trim(codigo)
                                            ' A row is stored as soon as both the 2 (name) and 62
                                            ' (colour) pairs of a record are seen, in either
                                            ' order. Example: a record with 2 "Walls" and 62 "7"
                                            ' gives veccapas(1,1) = "Walls" and veccapas(1,2) =
                                            ' "7". Control then waits for the next layer record.
                                            If tecapas <> "" And valor <> "" Then
                                                nrc = nrc + 1
                                                veccapas(nrc, 1) = tecapas
                                                veccapas(nrc, 2) = valor
                                                tecapas = "" : valor = "" : GoTo 415

                                            End If
                                        Loop
                                    End If
                                Loop
                            End If
100:
                        Loop
                    End If
200:
                Loop
            End If
            '*********************************************************************************
            'Comienza las geometrias
            If resu = "ENTITIES" Then
10:             Do Until EOF(pos)
                    ' Label 15 below is the re-entry point for handlers. They jump there with io
                    ' and codigo still holding the pair that ended their entity, so that pair is
                    ' dispatched here without a new read.
                    io = LineInput(pos) : codigo = LineInput(pos)
15:                 If Trim(io) = "0" And codigo = "ENDSEC" Then FileClose(pos) : GoTo 1000

                    'Lineas por POLILINEAS
                    If Trim(io) = "0" And codigo = "POLYLINE" Then
                        poli = True
20:                     Do Until EOF(pos)

                            io = LineInput(pos) : codigo = LineInput(pos)
                            If Trim(io) = "0" And codigo = "ENDSEC" Then FileClose(pos) : GoTo 1000
                            If Trim(io) = "0" And codigo = "SEQEND" Then GoTo 10

                            ' Group 370 is the line weight and is copied unchanged into fgrosor.
                            If Trim(io) = "370" Then grosor = Val(codigo)
                            If Trim(io) = "8" Then
                                capao = Trim(codigo)
                                capa = capao
                                For k = 1 To totcapas
                                    If matcapas(k) = capa Then GoTo 402
                                Next k
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capa
402:
                            End If
                            ' This runs on every pair read in this loop, so r is reset to the
                            ' layer's table colour each time control returns here. When names
                            ' repeat in the table, the last match wins. A 62 read inside the
                            ' vertex loop below overrides it until control comes back to this
                            ' loop.
                            For k = 1 To nrc
                                If veccapas(k, 1) = capao Then
                                    r = Val(veccapas(k, 2))
                                End If
                            Next k
                            If Trim(io) = "0" And codigo = "VERTEX" Then

25:                             Do Until EOF(pos)
                                    io = LineInput(pos) : codigo = LineInput(pos)
                                    If Trim(io) = "0" And codigo = "SEQEND" Then GoTo 10
                                    If Trim(io) = "62" Then r = Val(codigo)
                                    ' The first vertex after the header fills the start point. It
                                    ' is complete only at its 30 pair, which clears poli and
                                    ' returns to the loop above to wait for the next VERTEX.
                                    If Trim(io) = "10" And poli = True Then x1 = Val(codigo) : GoTo 25
                                    If Trim(io) = "20" And poli = True Then y1 = Val(codigo) : GoTo 25
                                    If Trim(io) = "30" And poli = True Then z1 = Val(codigo) : poli = False : GoTo 20

                                    ' Later vertices fill the end point. The 30 pair does not jump
                                    ' back, so it falls through to the checks below.
                                    If Trim(io) = "10" And poli = False Then x2 = Val(codigo) : GoTo 25
                                    'cogemos coordenadas para las rectas
                                    If Trim(io) = "20" And poli = False Then y2 = Val(codigo) : GoTo 25
                                    If Trim(io) = "30" And poli = False Then z2 = Val(codigo)
                                    ' The vertex's 70 flag pair ends the vertex and adds the
                                    ' segment from the stored start to this end. The end then
                                    ' becomes the next start. Example: vertices (0,0), (5,0),
                                    ' (5,5), each with a 70 pair, give segments (0,0)-(5,0) and
                                    ' (5,0)-(5,5).
                                    If Trim(io) = "70" And poli = False Then
                                        i.factivado = True
                                        i.ftipo = "recta"
                                        i.fx1 = x1 : i.fy1 = y1 : i.fz1 = z1
                                        i.fx2 = x2 : i.fy2 = y2 : i.fz2 = z2
                                        i.fgrosor = grosor
                                        i.ftexto = ""
                                        i.fnumcolor = r
                                        i.ftipoori = "Polyline"
                                        i.fcapa = capao
                                        alist.Add(i)
                                        x1 = x2 : y1 = y2
                                        GoTo 20
                                    End If
                                    ' A vertex without a 70 pair adds its pending segment when the
                                    ' next VERTEX starts. Control stays in this loop so the new
                                    ' vertex's coordinates are read here.
                                    If Trim(io) = "0" And codigo = "VERTEX" And poli = False Then
                                        'cogemos coordenadas para las rectas
                                        i.factivado = True
                                        i.ftipo = "recta"
                                        i.fx1 = x1 : i.fy1 = y1 : i.fz1 = z1
                                        i.fx2 = x2 : i.fy2 = y2 : i.fz2 = z2
                                        i.fgrosor = grosor
                                        i.ftexto = ""
                                        i.fnumcolor = r
                                        i.ftipoori = "Polyline"
                                        i.fcapa = capao
                                        alist.Add(i)
                                        x1 = x2 : y1 = y2
                                        GoTo 25
                                    End If
                                    If Trim(io) = "0" And codigo = "SEQEND" And poli = False Then
                                        'cogemos coordenadas para las rectas
                                        i.factivado = True
                                        i.ftipo = "recta"
                                        i.fx1 = x1 : i.fy1 = y1 : i.fz1 = z1
                                        i.fx2 = x2 : i.fy2 = y2 : i.fz2 = z2
                                        i.fgrosor = grosor
                                        i.ftexto = ""
                                        i.fnumcolor = r
                                        i.ftipoori = "Polyline"
                                        i.fcapa = capao
                                        alist.Add(i)
                                        x1 = x2 : y1 = y2
                                        GoTo 10
                                    End If
                                Loop
                            End If


                        Loop

                    End If
                    'Comenzamos con LWpolilineas
                    If Trim(io) = "0" And codigo = "LWPOLYLINE" Then
520:                    Do Until EOF(pos)
                            io = LineInput(pos) : codigo = LineInput(pos)
                            If Trim(io) = "0" And codigo = "ENDSEC" Then FileClose(pos) : GoTo 1000
                            ' Any 0 pair here means the LWPOLYLINE has ended, before or after its
                            ' vertices, and that pair goes straight to dispatch.
                            If Trim(io) = "0" Then GoTo 15
                            If Trim(io) = "43" Then grosor = Val(codigo) * 10  'grosor de la polilinea
                            ' Bit 1 of the flag adds the closing segment, also when combined with
                            ' other bits, such as 129.
                            If Trim(io) = "70" Then typo = Val(codigo)
                            ' The single 38 elevation is used as z for both ends of every segment
                            ' of this polyline.
                            If Trim(io) = "38" Then z1 = Val(codigo)
                            If Trim(io) = "8" Then
                                ' The layer's table colour is looked up with both names trimmed. A
                                ' 62 pair read after this one replaces it.
                                capaacad = codigo 'expresamente
                                If nrc <> 0 Then
                                    For kc = 1 To nrc
                                        If Trim(capaacad) = Trim(veccapas(kc, 1)) Then r = Val(veccapas(kc, 2))
                                    Next kc
                                End If
                            End If

                            If Trim(io) = "62" Then r = Val(codigo)
                            If Trim(io) = "90" Then nv = Val(codigo)
                            ' The same 8 pair is handled a second time here to register the
                            ' trimmed layer name in matcapas.
                            If Trim(io) = "8" Then
                                capao = Trim(codigo) 'leemos codigo que nos proporciona el
                                capa = capao 'codigo asociado a capa
                                For k = 1 To totcapas
                                    If matcapas(k) = capa Then GoTo 404
                                Next k
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capa
404:
                            End If

                            ' The first 10 pair starts the vertex list. Its point is also kept in
                            ' Ix1 and Iy1 for a possible closing segment.
                            If Trim(io) = "10" Then
                                x1 = Val(codigo) : Ix1 = x1
                                ' The pair that follows is taken as the first vertex's y without
                                ' checking its group code.
                                io = LineInput(pos) : codigo = LineInput(pos)
                                y1 = Val(codigo) : Iy1 = y1
                                com = 1
525:                            Do Until EOF(pos)
                                    io = LineInput(pos) : codigo = LineInput(pos)
                                    If Trim(io) = "0" And codigo = "ENDSEC" Then FileClose(pos) : GoTo 1000
                                    ' A 0 pair before com reaches nv ends the entity, and the
                                    ' segments added so far stand.
                                    If Trim(io) = "0" Then

                                        poli = True : GoTo 15
                                    End If
                                    ' A 10 pair only stores x; the segment is emitted at the
                                    ' following 20 pair.
                                    If Trim(io) = "10" Then
                                        x2 = Val(codigo) : GoTo 525
                                    End If
                                    If Trim(io) = "20" Then
                                        y2 = Val(codigo)
                                    End If
                                    ' Bulge, width and vertex id pairs are passed over, so arc
                                    ' segments become straight chords.
                                    If Trim(io) <> "20" Then 'buscamos bultos
                                        GoTo 525
                                    End If
                                    com = com + 1
                                    i.factivado = True
                                    i.ftipo = "recta"
                                    i.fx1 = x1 : i.fy1 = y1 : i.fz1 = z1 '= Plano
                                    ' Both ends get the elevation z1, so every segment lies in the
                                    ' plane of group 38.
                                    i.fx2 = x2 : i.fy2 = y2 : i.fz2 = z1
                                    i.fgrosor = grosor
                                    i.ftexto = ""
                                    i.fnumcolor = r
                                    'lWpolilinea
                                    i.ftipoori = "LWpolyline"
                                    i.fcapa = capao
                                    alist.Add(i)
                                    x1 = x2 : y1 = y2
                                    ' com counts vertices reached, starting at 1 for the first, so
                                    ' nv vertices give nv - 1 segments. Example: nv = 4 emits
                                    ' three segments, plus a fourth back to (Ix1, Iy1) when typo has
                                    ' bit 1.
                                    If com <> nv Then
                                        GoTo 525
                                    Else
                                        If (typo And 1) = 1 Then
                                            'nos falta cerrar la polilinea
                                            i.factivado = True
                                            i.ftipo = "recta"
                                            ' The closing segment sets no z fields, so it keeps
                                            ' the z values left in i by the previous segment, both
                                            ' equal to z1.
                                            i.fx1 = x1 : i.fy1 = y1
                                            i.fx2 = Ix1 : i.fy2 = Iy1
                                            i.fgrosor = grosor
                                            i.ftexto = ""
                                            i.fnumcolor = r
                                            'lWpolilinea
                                            i.ftipoori = "LWpolyline"
                                            i.fcapa = capao
                                            alist.Add(i)
                                            ' After the last vertex, the remaining pairs are read
                                            ' until the next 0 pair, which is dispatched.
                                            GoTo 520
                                        Else
                                            GoTo 520
                                        End If
                                    End If
                                Loop

                            End If

                        Loop

                    End If
                    'Para insertar Cotas
                    If Trim(io) = "0" And codigo = "INSERT" Then
                        '*****************************
620:                    Do Until EOF(pos)
                            io = LineInput(pos) : codigo = LineInput(pos)
                            If Trim(io) = "0" And codigo = "ENDSEC" Then FileClose(pos) : GoTo 1000
                            If Trim(io) = "8" Then
                                capao = Trim(codigo)
                                capa = capao
                                For k = 1 To totcapas
                                    If matcapas(k) = capa Then GoTo 406
                                Next k
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capa
406:
                            End If

                            If Trim(io) = "62" Then r = Val(codigo)
                            ' Only inserts of blocks named COTA or COTAS are used. Any other block
                            ' name returns to the section loop, which passes over the insert's
                            ' remaining pairs because it reacts only to 0 pairs.
                            If Trim(io) = "2" And codigo <> "COTA" And codigo <> "COTAS" Then GoTo 10
                            If Trim(io) = "2" And (codigo = "COTA" Or codigo = "COTAS") Then
                                'Ya hemos encontrado cota ahora debemos encontrar el TEXTO
622:                            Do Until EOF(pos)
                                    io = LineInput(pos) : codigo = LineInput(pos)
                                    If Trim(io) = "0" And codigo = "ENDSEC" Then FileClose(pos) : GoTo 1000
                                    ' The 10 and 20 pairs after the block name are the insertion
                                    ' point. They become the position of the dimension text.
                                    If Trim(io) = "10" Then x1 = Val(codigo) : GoTo 622
                                    If Trim(io) = "20" Then y1 = Val(codigo) : GoTo 622

                                    ' The entity right after the insert must be a TEXT. Anything
                                    ' else is dispatched normally, and nothing is recorded for
                                    ' this insert.
                                    If Trim(io) = "0" And codigo <> "TEXT" Then GoTo 15
                                    If Trim(io) = "0" And codigo = "TEXT" Then
                                        ' ya hemos encontrado el texto de la Cota
625:                                    Do Until EOF(pos)
                                            io = LineInput(pos) : codigo = LineInput(pos)
                                            ' Only the 1 text value is taken from the TEXT. Its
                                            ' own position is not used, and its remaining pairs
                                            ' are passed over by the section loop after the jump
                                            ' to label 10.
                                            If Trim(io) = "1" Then
                                                i.factivado = True
                                                i.ftipo = "texto_cota"
                                                i.fx1 = x1 : i.fy1 = y1
                                                ' fx2 and fy2 are set to zero because a dimension
                                                ' text has only one point. fz1, frotacion and
                                                ' ftipoori are not set and keep earlier values.
                                                i.fx2 = 0 : i.fy2 = 0
                                                i.fgrosor = 10
                                                i.ftexto = Trim(codigo)
                                                i.fnumcolor = r
                                                i.fcapa = capao
                                                alist.Add(i)
                                                GoTo 10
                                            End If
                                        Loop
                                    End If

                                Loop
                            End If

                        Loop

                    End If 'Fin de busq. cota
                    '****************************
                    'Comenzamos con la busqueda del TEXT
                    If Trim(io) = "0" And codigo = "TEXT" Then
28:                     Do Until EOF(pos)

                            io = LineInput(pos) : codigo = LineInput(pos)
                            If Trim(io) = "62" Then r = Val(codigo)
                            If Trim(io) = "8" Then
                                capao = Trim(codigo)
                                capa = capao
                                For k = 1 To totcapas
                                    If matcapas(k) = capa Then GoTo 410
                                Next k
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capa
410:
                            End If
                            ' Group 10/20/30 is the insertion point and 11/21/31 the alignment
                            ' point, stored in fx2 to fz2.
                            If Trim(io) = "10" Then x1 = Val(codigo) : GoTo 28
                            If Trim(io) = "20" Then y1 = Val(codigo) : GoTo 28
                            If Trim(io) = "30" Then z1 = Val(codigo) : GoTo 28
                            If Trim(io) = "1" Then texto = codigo : GoTo 28
                            ' Group 50 is the rotation angle in degrees as written in the file,
                            ' kept only for this record type.
                            If Trim(io) = "50" Then angulo = Val(codigo) : GoTo 28
                            If Trim(io) = "11" Then x2 = Val(codigo) : GoTo 28
                            If Trim(io) = "21" Then y2 = Val(codigo) : GoTo 28
                            If Trim(io) = "31" Then z2 = Val(codigo) : GoTo 28
                            ' The next 0 pair ends the TEXT. The record is added and that pair is
                            ' dispatched at label 15.
                            If Trim(io) = "0" Then
                                i.factivado = True
                                i.ftipo = "texto"
                                i.fx1 = x1 : i.fy1 = y1 : i.fz1 = z1
                                i.fx2 = x2 : i.fy2 = y2 : i.fz2 = z2
                                i.fgrosor = 10
                                i.ftexto = Trim(texto)
                                i.frotacion = angulo
                                i.fnumcolor = r
                                i.fcapa = capao

                                alist.Add(i)
                                GoTo 15
                            End If
                        Loop
                    End If
                    'Comenzamos con la busqueda del Mtexto
                    If Trim(io) = "0" And codigo = "MTEXT" Then
528:                    Do Until EOF(pos)
                            io = LineInput(pos) : codigo = LineInput(pos)
                            If Trim(io) = "62" Then r = Val(codigo)
                            If Trim(io) = "8" Then
                                capao = Trim(codigo)
                                capa = capao
                                For k = 1 To totcapas
                                    If matcapas(k) = capa Then GoTo 5410
                                Next k
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capa
5410:
                            End If

                            If Trim(io) = "10" Then x1 = Val(codigo) : GoTo 528
                            If Trim(io) = "20" Then y1 = Val(codigo) : GoTo 528
                            If Trim(io) = "30" Then z1 = Val(codigo) : GoTo 528
                            ' Only the 1 group text is stored; other groups, such as 3, are passed
                            ' over.
                            If Trim(io) = "1" Then texto = codigo : GoTo 528
                            ' For MTEXT, group 11/21/31 is a direction vector, not a point, and is
                            ' stored as given in fx2 to fz2.
                            If Trim(io) = "11" Then x2 = Val(codigo) : GoTo 528
                            If Trim(io) = "21" Then y2 = Val(codigo) : GoTo 528
                            If Trim(io) = "31" Then z2 = Val(codigo) : GoTo 528
                            If Trim(io) = "0" Then
                                i.factivado = True
                                i.ftipo = "Mtexto"
                                i.fx1 = x1 : i.fy1 = y1 : i.fz1 = z1
                                i.fx2 = x2 : i.fy2 = y2 : i.fz2 = z2
                                i.fgrosor = 10
                                i.ftexto = Trim(texto)
                                i.fnumcolor = r
                                i.fcapa = capao
                                alist.Add(i)
                                GoTo 15
                            End If

                        Loop
                    End If

                    If Trim(io) = "0" And codigo = "LINE" Then
38:                     Do Until EOF(pos)
                            io = LineInput(pos) : codigo = LineInput(pos)
                            ' A LINE takes its colour only from its own 62 pair. There is no layer
                            ' table lookup here.
                            If Trim(io) = "62" Then r = Val(codigo)
                            If Trim(io) = "8" Then
                                capao = Trim(codigo)
                                capa = capao
                                For k = 1 To totcapas
                                    If matcapas(k) = capa Then GoTo 412
                                Next k
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capa
412:
                            End If
                            ' Group 10/20/30 is the start point and 11/21/31 the end point.
                            ' fgrosor is fixed at 10 for these records.
                            If Trim(io) = "10" Then x1 = Val(codigo) : GoTo 38
                            If Trim(io) = "20" Then y1 = Val(codigo) : GoTo 38
                            If Trim(io) = "30" Then z1 = Val(codigo) : GoTo 38
                            If Trim(io) = "11" Then x2 = Val(codigo) : GoTo 38
                            If Trim(io) = "21" Then y2 = Val(codigo) : GoTo 38
                            If Trim(io) = "31" Then z2 = Val(codigo) : GoTo 38
                            If Trim(io) = "0" Then
                                i.factivado = True
                                i.ftipo = "recta"
                                i.fx1 = x1 : i.fy1 = y1 : i.fz1 = z1
                                i.fx2 = x2 : i.fy2 = y2 : i.fz2 = z2
                                i.fgrosor = 10
                                i.ftexto = ""
                                i.fnumcolor = r
                                i.fcapa = capao
                                alist.Add(i)
                                GoTo 15
                            End If
                        Loop
                    End If

                    If Trim(io) = "0" And codigo = "CIRCLE" Then
48:                     Do Until EOF(pos)
                            io = LineInput(pos) : codigo = LineInput(pos)
                            If Trim(io) = "62" Then r = Val(codigo)
                            If Trim(io) = "8" Then
                                capao = Trim(codigo)
                                capa = capao
                                For k = 1 To totcapas
                                    If matcapas(k) = capa Then GoTo 414
                                Next k
                                totcapas = totcapas + 1
                                matcapas(totcapas) = capa
414:
                            End If
                            If Trim(io) = "10" Then x1 = Val(codigo) : GoTo 48
                            If Trim(io) = "20" Then y1 = Val(codigo) : GoTo 48
                            If Trim(io) = "30" Then z1 = Val(codigo) : GoTo 48
                            ' Group 40, the radius, is stored in fx2. fy2 and fz2 are zeroed
                            ' because a circle needs only its centre and radius.
                            If Trim(io) = "40" Then radio = Val(codigo) : GoTo 48
                            If Trim(io) = "0" Then
                                i.factivado = True
                                i.ftipo = "circulo"
                                i.fx1 = x1 : i.fy1 = y1 : i.fz1 = z1
                                i.fx2 = radio : i.fy2 = 0 : i.fz2 = 0
                                i.fgrosor = 10
                                i.ftexto = ""
                                i.fnumcolor = r
                                i.fcapa = capao
                                alist.Add(i)
                                GoTo 15
                            End If

                        Loop
                    End If

                Loop
            End If
5000:
        Loop
1000:   FileClose(pos)
        ' Exit Sub keeps the normal path from falling into the error handler below.
        Exit Sub
        '*********************************************************************************
9000:   FileClose(pos)
        ' Err.Description reports the failure. alist and matcapas keep every entry added before
        ' the error.
        mensaje(Err.Description, "A", "", x)
        Exit Sub

    End Sub

End Module
