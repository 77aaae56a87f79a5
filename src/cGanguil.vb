''' <summary>
''' Works out, from one or two GPS fixes and the hull and cantara sizes held in the shared project,
''' the bearing of the ganguil's axis in gons (400 per turn) and the plan positions of its bow,
''' stern and cantara. It then measures how far the cantara is from a target grid cell and how the
''' heading differs from the grid. calculos_GPS1_GPS2_Ganguil runs first and works in one of three
''' ways, chosen by the project mode: it takes the axis from one receiver's heading (1), derives it
''' from the baseline between two receivers and their frontal and lateral offsets (2), or just
''' places the cantara centre at the first receiver (3). It writes the points to the shared
''' Modul_variables.oGanguil and the axis to this instance. calculos_adicionales reads that cantara
''' centre and axis, so it reflects the current fixes only after the first method has run. Bearings
''' follow the survey convention: easting grows with the sine and northing with the cosine.
''' </summary>
Public Class cGanguil
    Public distfrontal_GPS1 As Double = 0
    Public distlateral_GPS1 As Double = 0
    ''' <summary>
    ''' Last GPS1 fix as UTM easting and northing, refreshed on every call of
    ''' calculos_GPS1_GPS2_Ganguil whatever the mode.
    ''' </summary>
    Public coordenadaX_GPS1 As Double = 0
    Public coordenadaY_GPS1 As Double = 0
    ''' <summary>
    ''' Point on the axis abeam of GPS1, reached by moving the fix by its lateral offset.
    ''' </summary>
    Public Xcorte_GPS1 As Double = 0
    Public Ycorte_GPS1 As Double = 0

    Public distfrontal_GPS2 As Double = 0
    Public distlateral_GPS2 As Double = 0
    ''' <summary>
    ''' GPS2's fix and abeam point, written only in mode 2.
    ''' </summary>
    Public coordenadaX_GPS2 As Double = 0
    Public coordenadaY_GPS2 As Double = 0
    Public Xcorte_GPS2 As Double = 0
    Public Ycorte_GPS2 As Double = 0

    Public slora_Ganguil As Double = 0
    Public manga_Ganguil As Double = 0
    ''' <summary>
    ''' Axis bearing in gons, 0 north and 100 east. It persists between calls, so a call whose
    ''' branches assign nothing leaves the previous value in use.
    ''' </summary>
    Public anguloeje_Ganguil As Double
    ''' <summary>
    ''' Bow point, then the stern centre a full eslora astern of it and the stern corners half the
    ''' manga to either side.
    ''' </summary>
    Public coordenadaX_puntaGanguil As Double = 0
    Public coordenadaY_puntaGanguil As Double = 0
    Public coordenadaX_centroPopa As Double = 0
    Public coordenadaY_centroPopa As Double = 0
    Public coordenadaX_PopaIzGanguil As Double = 0
    Public coordenadaY_PopaIzGanguil As Double = 0
    Public coordenadaX_PopaDeGanguil As Double = 0
    Public coordenadaY_PopaDeGanguil As Double = 0

    ''' <summary>
    ''' Centre and four corners of the cantara rectangle; in mode 3 only the centre is written.
    ''' </summary>
    Public coordenadaX_centroCantara As Double
    Public coordenadaY_centroCantara As Double
    Public coordenadaX_defrontalCantara As Double
    Public coordenadaY_defrontalCantara As Double
    Public coordenadaX_izfrontalCantara As Double
    Public coordenadaY_izfrontalCantara As Double
    Public coordenadaX_detraseraCantara As Double
    Public coordenadaY_detraseraCantara As Double
    Public coordenadaX_iztraseraCantara As Double
    Public coordenadaY_iztraseraCantara As Double

    ''' <summary>
    ''' Reads the fixes from oEquip (GPS1) and oEquip2 (GPS2) and every offset and size from the
    ''' shared Modul_variables.oProyecto; oProyec supplies only the heading correction in mode 1.
    ''' Results go to Modul_variables.oGanguil, but the axis goes to Me, so the two agree only when
    ''' this is called on that shared instance. Apart from the raw fixes stored first, a mode other
    ''' than 1, 2 or 3, or a needed receiver not reporting "Conectado", leaves earlier results in
    ''' place.
    ''' </summary>
    Public Sub calculos_GPS1_GPS2_Ganguil(ByRef oEquip As cEquipo, ByRef oEquip2 As cEquipo, ByRef oProyec As cProyecto)
        Dim distcentros, coseno As Double
        Dim diferencia_laterales As Double
        Dim arco_GPS1_GPS2_desdeGanguil As Double
        Dim angulo_aux1, angulo_aux2, angulo_aux3 As Double
        Dim xe1, ye1 As Double
        Dim centroPopaX_Ganguil As Double
        Dim centroPopaY_Ganguil As Double
        Dim angulo, angulo_centesimal As Double
        Dim semimangaX, semimangaY As Double
        Dim coordenadaX_PopaDeGanguil2 As Double
        Dim coordenadaY_PopaDeGanguil2 As Double
        Dim coordenadaX_PopaIzGanguil2 As Double
        Dim coordenadaY_PopaIzGanguil2 As Double
        Dim coordenadaX_PopaIzGanguil_aux1 As Double
        Dim coordenadaY_PopaIzGanguil_aux1 As Double
        Dim Xcorte_GPS2_2 As Double
        Dim Ycorte_GPS2_2 As Double
        Dim Xcentro As Double
        Dim Ycentro As Double
        Dim angulo_eje As Double
        Dim Xcorte As Double
        Dim Ycorte As Double
        Dim Yinicio As Double
        Dim Xinicio As Double
        Dim eslora As Double
        Dim manga As Double
        Dim distprov, distprovY As Double
        Dim modo As Integer
        Dim distfrontalGPS1, distfrontalGPS2 As Double
        Dim lateralGPS1, lateralGPS2 As Double

        ' Angles are held in gons; x * pi / 200 turns them into radians for Math.Sin and Math.Cos.
        Dim pi As Double = 3.1415926535

        modo = Modul_variables.oProyecto.ganguil_Modalidad

        Xinicio = oEquip.UTM_Este
        Yinicio = oEquip.UTM_Norte
        distfrontalGPS1 = Modul_variables.oProyecto.ganguil_distfrontalGPS1
        lateralGPS1 = Modul_variables.oProyecto.ganguil_distlateralGPS1

        Xcentro = oEquip2.UTM_Este
        Ycentro = oEquip2.UTM_Norte
        distfrontalGPS2 = Modul_variables.oProyecto.ganguil_distfrontalGPS2
        lateralGPS2 = Modul_variables.oProyecto.ganguil_distlateralGPS2
        centroPopaX_Ganguil = Modul_variables.oProyecto.ganguil_XcentroPopa
        centroPopaY_Ganguil = Modul_variables.oProyecto.ganguil_YcentroPopa
        manga = Modul_variables.oProyecto.ganguil_manga
        eslora = Modul_variables.oProyecto.ganguil_slora

        ' Stored before any mode or connection check, so these follow the receiver on every call.
        Modul_variables.oGanguil.coordenadaX_GPS1 = Xinicio
        Modul_variables.oGanguil.coordenadaY_GPS1 = Yinicio

        ' GPS2's fix is stored in mode 2 even when that receiver is not connected.
        If modo = 2 Then
            Modul_variables.oGanguil.coordenadaX_GPS2 = Xcentro
            Modul_variables.oGanguil.coordenadaY_GPS2 = Ycentro
        End If
        ' Mode 3 needs only GPS1: its fix becomes the cantara centre and nothing else is updated.
        ' VB's And does not short-circuit, so EstadoConnexion is read in every mode.
        If modo = 3 And oEquip.EstadoConnexion = "Conectado" Then
            Modul_variables.oGanguil.coordenadaX_centroCantara = Xinicio
            Modul_variables.oGanguil.coordenadaY_centroCantara = Yinicio
            Exit Sub
        End If

        If modo = 1 And oEquip.EstadoConnexion = "Conectado" Then

            ' Heading plus correction, taken as degrees, becomes gons by dividing by 0.9: 90
            ' degrees gives 100 gon, due east, where sin is 1 and cos is 0.
            Me.anguloeje_Ganguil = (oEquip.Heading + oProyec.ganguil_CorreccionHeading) / 0.9
            ' The three branches find GPS1's abeam point; both signed ones amount to moving the
            ' fix by lateralGPS1 along bearing axis - 100. Example: axis 100 gon and lateral 2
            ' give bearing 0, so the point is 2 north of the fix, to port when heading east; a
            ' positive lateral therefore marks a receiver to starboard.
            If lateralGPS1 = 0 Then
                Xcorte = Xinicio
                Ycorte = Yinicio

            End If
            If lateralGPS1 < 0 Then
                angulo_aux2 = Me.anguloeje_Ganguil + 100
                If angulo_aux2 > 400 Then angulo_aux2 = angulo_aux2 - 400
                angulo_aux3 = angulo_aux2 * pi / 200
                distprov = lateralGPS1 * Math.Sin(angulo_aux3)
                distprovY = lateralGPS1 * Math.Cos(angulo_aux3)
                Xcorte = Xinicio - distprov
                Ycorte = Yinicio - distprovY
            End If
            If lateralGPS1 > 0 Then
                angulo_aux2 = Me.anguloeje_Ganguil - 100
                If angulo_aux2 < 0 Then angulo_aux2 = angulo_aux2 + 400
                angulo_aux3 = angulo_aux2 * pi / 200
                distprov = lateralGPS1 * Math.Sin(angulo_aux3)
                distprovY = lateralGPS1 * Math.Cos(angulo_aux3)
                Xcorte = Xinicio + distprov
                Ycorte = Yinicio + distprovY
            End If
            ' The bow lies distfrontalGPS1 ahead of the abeam point along the axis.
            angulo_eje = Me.anguloeje_Ganguil * pi / 200
            distprov = distfrontalGPS1 * Math.Sin(angulo_eje)
            distprovY = distfrontalGPS1 * Math.Cos(angulo_eje)
            xe1 = Xcorte + distprov
            ye1 = Ycorte + distprovY
            ' The axis plus 200 gon points astern, so the stern centre is a full eslora behind the
            ' bow. Example: axis 0, bow at northing 500 and eslora 60 put the stern centre at
            ' northing 440.
            angulo_aux2 = Me.anguloeje_Ganguil + 200
            If angulo_aux2 > 400 Then angulo_aux2 = angulo_aux2 - 400
            angulo_aux3 = angulo_aux2 * pi / 200
            distprov = eslora * Math.Sin(angulo_aux3)
            distprovY = eslora * Math.Cos(angulo_aux3)
            centroPopaX_Ganguil = xe1 + distprov
            centroPopaY_Ganguil = ye1 + distprovY
            Modul_variables.oGanguil.coordenadaX_puntaGanguil = xe1
            Modul_variables.oGanguil.coordenadaY_puntaGanguil = ye1
            Modul_variables.oGanguil.coordenadaX_centroPopa = centroPopaX_Ganguil
            Modul_variables.oGanguil.coordenadaY_centroPopa = centroPopaY_Ganguil
            ' Stern corners sit half the manga to each side of the stern centre, a quarter turn
            ' either way from the axis, in radians here: the right one to starboard, as in mode 2.
            angulo_aux1 = angulo_eje + pi / 2
            If angulo_aux1 > (2 * pi) Then angulo_aux1 = angulo_aux1 - 2 * pi
            semimangaX = manga / 2 * Math.Sin(angulo_aux1)
            semimangaY = manga / 2 * Math.Cos(angulo_aux1)
            angulo_aux2 = angulo_eje - pi / 2
            If angulo_aux2 < 0 Then angulo_aux2 = angulo_aux2 + 2 * pi
            coordenadaX_PopaIzGanguil_aux1 = manga / 2 * Math.Sin(angulo_aux2)
            coordenadaY_PopaIzGanguil_aux1 = manga / 2 * Math.Cos(angulo_aux2)
            coordenadaX_PopaDeGanguil2 = centroPopaX_Ganguil + semimangaX
            coordenadaY_PopaDeGanguil2 = centroPopaY_Ganguil + semimangaY
            coordenadaX_PopaIzGanguil2 = centroPopaX_Ganguil + coordenadaX_PopaIzGanguil_aux1
            coordenadaY_PopaIzGanguil2 = centroPopaY_Ganguil + coordenadaY_PopaIzGanguil_aux1
            Modul_variables.oGanguil.coordenadaX_PopaDeGanguil = coordenadaX_PopaDeGanguil2
            Modul_variables.oGanguil.coordenadaY_PopaDeGanguil = coordenadaY_PopaDeGanguil2
            Modul_variables.oGanguil.coordenadaX_PopaIzGanguil = coordenadaX_PopaIzGanguil2
            Modul_variables.oGanguil.coordenadaY_PopaIzGanguil = coordenadaY_PopaIzGanguil2

            ' Mode 1 refreshes only GPS1's abeam point; the GPS2 fields keep whatever an earlier
            ' mode-2 call left.
            Modul_variables.oGanguil.Xcorte_GPS1 = Xcorte
            Modul_variables.oGanguil.Ycorte_GPS1 = Ycorte
        End If
        If modo = 2 And oEquip.EstadoConnexion = "Conectado" And oEquip2.EstadoConnexion = "Conectado" Then
            ' And binds tighter than Or, so this reads as both laterals non-negative or both
            ' non-positive: the receivers sit on the same side of the axis.
            If lateralGPS1 >= 0 And lateralGPS2 >= 0 Or lateralGPS1 <= 0 And lateralGPS2 <= 0 Then


                ' With L the distance between the fixes and d the difference of their laterals, d
                ' / L is the cosine of the baseline's angle to the beam, so 100 minus that arc is
                ' its angle to the axis. Example: L 10 and laterals 2 and 8 give d 6, cosine 0.6,
                ' arc 59.03 gon and angulo_aux1 40.97 gon.
                distcentros = Math.Sqrt((Xinicio - Xcentro) ^ 2 + (Yinicio - Ycentro) ^ 2)
                diferencia_laterales = Math.Abs(lateralGPS2 - lateralGPS1)
                ' Math.Acos returns NaN when d exceeds L, and a zero L divides by zero; either way
                ' NaN reaches the axis and every point computed from it.
                coseno = diferencia_laterales / distcentros
                arco_GPS1_GPS2_desdeGanguil = Math.Acos(coseno) * (200 / pi)
                angulo_aux1 = 100 - arco_GPS1_GPS2_desdeGanguil
                ' The receiver with the larger frontal distance is passed first to
                ' halla_angulo_centesimal, and the result is turned by angulo_aux1: clockwise when
                ' the forward receiver lies to port of the aft one, anticlockwise when to starboard.
                If distfrontalGPS1 <> distfrontalGPS2 Then
                    If distfrontalGPS1 < distfrontalGPS2 Then
                        halla_angulo_centesimal(Xcentro, Ycentro, Xinicio, Yinicio, angulo)
                        angulo_centesimal = angulo
                        ' With equal laterals Math.Sign gives 0, so the axis is the baseline
                        ' result itself.
                        Me.anguloeje_Ganguil = angulo_centesimal + angulo_aux1 * Math.Sign(lateralGPS2 - lateralGPS1)
                    Else
                        halla_angulo_centesimal(Xinicio, Yinicio, Xcentro, Ycentro, angulo)
                        angulo_centesimal = angulo
                        Me.anguloeje_Ganguil = angulo_centesimal + angulo_aux1 * Math.Sign(lateralGPS1 - lateralGPS2)
                    End If
                End If
                ' Equal frontal distances put the receivers abreast, so the axis is the baseline
                ' result turned a quarter turn: +100 when both laterals are positive, -100 when
                ' both are negative, with the smaller absolute lateral passed first. If the
                ' laterals are equal too, no branch assigns and the previous axis stays.
                If distfrontalGPS1 = distfrontalGPS2 Then
                    If lateralGPS1 >= 0 And lateralGPS2 >= 0 Then
                        If Math.Abs(lateralGPS1) < Math.Abs(lateralGPS2) Then
                            halla_angulo_centesimal(Xcentro, Ycentro, Xinicio, Yinicio, angulo)
                            Me.anguloeje_Ganguil = angulo + 100
                            If Me.anguloeje_Ganguil > 400 Then
                                Me.anguloeje_Ganguil = Me.anguloeje_Ganguil - 400
                            End If
                        End If
                        If Math.Abs(lateralGPS2) < Math.Abs(lateralGPS1) Then
                            halla_angulo_centesimal(Xinicio, Yinicio, Xcentro, Ycentro, angulo)
                            Me.anguloeje_Ganguil = angulo + 100
                            If Me.anguloeje_Ganguil > 400 Then
                                Me.anguloeje_Ganguil = Me.anguloeje_Ganguil - 400
                            End If
                        End If
                    End If
                    If lateralGPS1 <= 0 And lateralGPS2 <= 0 Then
                        If Math.Abs(lateralGPS1) < Math.Abs(lateralGPS2) Then
                            halla_angulo_centesimal(Xcentro, Ycentro, Xinicio, Yinicio, angulo)
                            Me.anguloeje_Ganguil = angulo - 100
                            If Me.anguloeje_Ganguil < 0 Then
                                Me.anguloeje_Ganguil = Me.anguloeje_Ganguil + 400
                            End If
                        End If
                        If Math.Abs(lateralGPS2) < Math.Abs(lateralGPS1) Then
                            halla_angulo_centesimal(Xinicio, Yinicio, Xcentro, Ycentro, angulo)
                            Me.anguloeje_Ganguil = angulo - 100
                            If Me.anguloeje_Ganguil < 0 Then
                                Me.anguloeje_Ganguil = Me.anguloeje_Ganguil + 400
                            End If
                        End If
                    End If
                End If
                ' Each receiver is moved by its own lateral along axis - 100, as in mode 1, to
                ' give both abeam points.
                angulo_aux2 = Me.anguloeje_Ganguil - 100
                If angulo_aux2 > 400 Then angulo_aux2 = angulo_aux2 - 400
                If angulo_aux2 < 0 Then angulo_aux2 = angulo_aux2 + 400
                angulo_aux3 = angulo_aux2 * pi / 200
                Xcorte = Xinicio + lateralGPS1 * Math.Sin(angulo_aux3)
                Ycorte = Yinicio + lateralGPS1 * Math.Cos(angulo_aux3)
                Modul_variables.oGanguil.Xcorte_GPS1 = Xcorte
                Modul_variables.oGanguil.Ycorte_GPS1 = Ycorte
                Xcorte_GPS2_2 = Xcentro + lateralGPS2 * Math.Sin(angulo_aux3)
                Ycorte_GPS2_2 = Ycentro + lateralGPS2 * Math.Cos(angulo_aux3)
                Modul_variables.oGanguil.Xcorte_GPS2 = Xcorte_GPS2_2
                Modul_variables.oGanguil.Ycorte_GPS2 = Ycorte_GPS2_2
            End If
            ' A zero lateral satisfies this condition and the one above as well; this block runs
            ' second, so its axis and abeam points are the ones kept.
            If lateralGPS1 >= 0 And lateralGPS2 <= 0 Or lateralGPS1 <= 0 And lateralGPS2 >= 0 Then
                distcentros = Math.Sqrt((Xinicio - Xcentro) ^ 2 + (Yinicio - Ycentro) ^ 2)
                diferencia_laterales = Math.Abs(lateralGPS2 - lateralGPS1)
                coseno = diferencia_laterales / distcentros
                arco_GPS1_GPS2_desdeGanguil = Math.Acos(coseno) * (200 / pi)
                angulo_aux1 = 100 - arco_GPS1_GPS2_desdeGanguil
                If distfrontalGPS1 <> distfrontalGPS2 Then
                    ' GPS2's fix is passed first here. When GPS1 has the larger frontal distance,
                    ' 200 gon is added to turn the result half round, and values above 400 are
                    ' wrapped back.
                    halla_angulo_centesimal(Xcentro, Ycentro, Xinicio, Yinicio, angulo)
                    angulo_centesimal = angulo
                    If distfrontalGPS2 < distfrontalGPS1 Then
                        angulo_centesimal = angulo_centesimal + 200
                        If angulo_centesimal > 400 Then
                            angulo_centesimal = angulo_centesimal - 400
                        End If
                    End If
                    ' Whether angulo_aux1 is subtracted or added depends on GPS1's side of GPS2
                    ' and on which receiver has the larger frontal distance.
                    If lateralGPS1 >= lateralGPS2 And distfrontalGPS1 < distfrontalGPS2 Or lateralGPS1 <= lateralGPS2 And distfrontalGPS1 > distfrontalGPS2 Then
                        Me.anguloeje_Ganguil = angulo_centesimal - angulo_aux1
                    End If
                    ' If both laterals are zero both conditions hold, but then d is 0, the arc is
                    ' 100 gon and angulo_aux1 is 0, so which assignment runs last changes nothing.
                    If lateralGPS1 <= lateralGPS2 And distfrontalGPS1 < distfrontalGPS2 Or lateralGPS1 >= lateralGPS2 And distfrontalGPS1 > distfrontalGPS2 Then
                        Me.anguloeje_Ganguil = angulo_centesimal + angulo_aux1
                    End If
                End If
                ' For receivers abreast on opposite sides, the one with the non-negative lateral
                ' is passed first and the axis is the result plus 100 gon. With both laterals zero
                ' both calls run and the second one's result is used.
                If distfrontalGPS1 = distfrontalGPS2 Then
                    If lateralGPS1 >= 0 And lateralGPS2 <= 0 Then
                        halla_angulo_centesimal(Xinicio, Yinicio, Xcentro, Ycentro, angulo)
                    End If
                    If lateralGPS1 <= 0 And lateralGPS2 >= 0 Then
                        halla_angulo_centesimal(Xcentro, Ycentro, Xinicio, Yinicio, angulo)
                    End If
                    Me.anguloeje_Ganguil = angulo + 100
                    If Me.anguloeje_Ganguil > 400 Then Me.anguloeje_Ganguil = Me.anguloeje_Ganguil - 400
                End If
                angulo_aux2 = Me.anguloeje_Ganguil - 100
                If angulo_aux2 > 400 Then angulo_aux2 = angulo_aux2 - 400
                If angulo_aux2 < 0 Then angulo_aux2 = angulo_aux2 + 400
                angulo_aux3 = angulo_aux2 * pi / 200
                Xcorte = Xinicio + lateralGPS1 * Math.Sin(angulo_aux3)
                Ycorte = Yinicio + lateralGPS1 * Math.Cos(angulo_aux3)
                Modul_variables.oGanguil.Xcorte_GPS1 = Xcorte
                Modul_variables.oGanguil.Ycorte_GPS1 = Ycorte
                Xcorte_GPS2_2 = Xcentro + lateralGPS2 * Math.Sin(angulo_aux3)
                Ycorte_GPS2_2 = Ycentro + lateralGPS2 * Math.Cos(angulo_aux3)
                Modul_variables.oGanguil.Xcorte_GPS2 = Xcorte_GPS2_2
                Modul_variables.oGanguil.Ycorte_GPS2 = Ycorte_GPS2_2
            End If
            ' Bow and stern are placed from GPS1's abeam point alone; GPS2 contributes only
            ' through the axis.
            distprov = distfrontalGPS1
            xe1 = Xcorte + distprov * Math.Sin(Me.anguloeje_Ganguil * pi / 200)
            ye1 = Ycorte + distprov * Math.Cos(Me.anguloeje_Ganguil * pi / 200)

            Modul_variables.oGanguil.coordenadaX_puntaGanguil = xe1
            Modul_variables.oGanguil.coordenadaY_puntaGanguil = ye1

            ' The stern centre is eslora - distfrontalGPS1 behind the abeam point, a full eslora
            ' behind the bow as in mode 1. Example: eslora 60 and distfrontalGPS1 15 put it 45
            ' behind the abeam point.
            distprov = eslora - distfrontalGPS1
            centroPopaX_Ganguil = Xcorte - distprov * Math.Sin(Me.anguloeje_Ganguil * pi / 200)
            centroPopaY_Ganguil = Ycorte - distprov * Math.Cos(Me.anguloeje_Ganguil * pi / 200)

            Modul_variables.oGanguil.coordenadaX_centroPopa = centroPopaX_Ganguil
            Modul_variables.oGanguil.coordenadaY_centroPopa = centroPopaY_Ganguil

            ' Port corner at axis - 100 and starboard corner at axis + 100, each half the manga
            ' from the stern centre.
            angulo_aux2 = Me.anguloeje_Ganguil - 100
            If angulo_aux2 < 0 Then angulo_aux2 = angulo_aux2 + 400
            angulo_aux1 = angulo_aux2 * pi / 200
            semimangaX = manga / 2 * Math.Sin(angulo_aux1)
            semimangaY = manga / 2 * Math.Cos(angulo_aux1)
            coordenadaX_PopaIzGanguil2 = centroPopaX_Ganguil + semimangaX
            coordenadaY_PopaIzGanguil2 = centroPopaY_Ganguil + semimangaY

            Modul_variables.oGanguil.coordenadaX_PopaIzGanguil = coordenadaX_PopaIzGanguil2
            Modul_variables.oGanguil.coordenadaY_PopaIzGanguil = coordenadaY_PopaIzGanguil2

            angulo_aux3 = Me.anguloeje_Ganguil + 100
            If angulo_aux3 > 400 Then angulo_aux3 = angulo_aux3 - 400
            angulo_aux1 = angulo_aux3 * pi / 200
            semimangaX = manga / 2 * Math.Sin(angulo_aux1)
            semimangaY = manga / 2 * Math.Cos(angulo_aux1)
            coordenadaX_PopaDeGanguil2 = centroPopaX_Ganguil + semimangaX
            coordenadaY_PopaDeGanguil2 = centroPopaY_Ganguil + semimangaY

            Modul_variables.oGanguil.coordenadaX_PopaDeGanguil = coordenadaX_PopaDeGanguil2
            Modul_variables.oGanguil.coordenadaY_PopaDeGanguil = coordenadaY_PopaDeGanguil2

        End If
        ' And binds tighter than Or, so this runs for a connected mode 1 or for mode 2 with both
        ' receivers connected, the cases in which xe1 and ye1 have just been set.
        If modo = 1 And oEquip.EstadoConnexion = "Conectado" Or _
            modo = 2 And oEquip.EstadoConnexion = "Conectado" And oEquip2.EstadoConnexion = "Conectado" Then

            ' The cantara is a rectangle on the axis whose front edge lies cantara_distproa behind
            ' the bow, cantara_largo long and cantara_ancho wide. Example: distproa 10 and largo
            ' 20 put the centre 20 behind the bow and the rear edge 30 behind.
            Modul_variables.oGanguil.coordenadaX_centroCantara = xe1 - _
            (Modul_variables.oProyecto.cantara_distproa + Modul_variables.oProyecto.cantara_largo / 2) * _
            Math.Sin(Me.anguloeje_Ganguil * pi / 200)

            Modul_variables.oGanguil.coordenadaY_centroCantara = ye1 - _
            (Modul_variables.oProyecto.cantara_distproa + Modul_variables.oProyecto.cantara_largo / 2) * _
            Math.Cos(Me.anguloeje_Ganguil * pi / 200)

            Dim coordenadaX_Cantara_dfr, coordenadaY_Cantara_dfr As Double
            Dim coordenadaX_Cantara_der_x As Double
            Dim coordenadaY_Cantara_der_x As Double
            ' Centre of the front edge; the corners below are half cantara_ancho to each side of
            ' it.
            coordenadaX_Cantara_dfr = xe1 - _
            Modul_variables.oProyecto.cantara_distproa * _
            Math.Sin(Me.anguloeje_Ganguil * pi / 200)
            coordenadaY_Cantara_dfr = ye1 - _
            Modul_variables.oProyecto.cantara_distproa * _
            Math.Cos(Me.anguloeje_Ganguil * pi / 200)
            ' Front-edge corners: port at axis - 100, starboard at axis + 100.
            angulo_aux2 = Me.anguloeje_Ganguil - 100
            If angulo_aux2 < 0 Then angulo_aux2 = angulo_aux2 + 400
            angulo_aux1 = angulo_aux2 * pi / 200
            Dim coordenadaX_Cantara_iz_x As Double
            Dim coordenadaY_Cantara_iz_x As Double
            coordenadaX_Cantara_iz_x = Modul_variables.oProyecto.cantara_ancho / 2 * Math.Sin(angulo_aux1)
            coordenadaY_Cantara_iz_x = Modul_variables.oProyecto.cantara_ancho / 2 * Math.Cos(angulo_aux1)
            Modul_variables.oGanguil.coordenadaX_izfrontalCantara = coordenadaX_Cantara_dfr + coordenadaX_Cantara_iz_x
            Modul_variables.oGanguil.coordenadaY_izfrontalCantara = coordenadaY_Cantara_dfr + coordenadaY_Cantara_iz_x
            angulo_aux3 = Me.anguloeje_Ganguil + 100
            If angulo_aux3 > 400 Then angulo_aux3 = angulo_aux3 - 400
            angulo_aux1 = angulo_aux3 * pi / 200
            coordenadaX_Cantara_der_x = Modul_variables.oProyecto.cantara_ancho / 2 * Math.Sin(angulo_aux1)
            coordenadaY_Cantara_der_x = Modul_variables.oProyecto.cantara_ancho / 2 * Math.Cos(angulo_aux1)
            Modul_variables.oGanguil.coordenadaX_defrontalCantara = coordenadaX_Cantara_dfr + coordenadaX_Cantara_der_x
            Modul_variables.oGanguil.coordenadaY_defrontalCantara = coordenadaY_Cantara_dfr + coordenadaY_Cantara_der_x

            ' coordenadaX_Cantara_dfr and its Y partner now hold the rear-edge centre, and the
            ' rear corners are built from it the same way.
            coordenadaX_Cantara_dfr = xe1 - _
            (Modul_variables.oProyecto.cantara_distproa + Modul_variables.oProyecto.cantara_largo) * _
            Math.Sin(Me.anguloeje_Ganguil * pi / 200)
            coordenadaY_Cantara_dfr = ye1 - _
            (Modul_variables.oProyecto.cantara_distproa + Modul_variables.oProyecto.cantara_largo) * _
            Math.Cos(Me.anguloeje_Ganguil * pi / 200)

            angulo_aux2 = Me.anguloeje_Ganguil - 100
            If angulo_aux2 < 0 Then angulo_aux2 = angulo_aux2 + 400
            angulo_aux1 = angulo_aux2 * pi / 200
            coordenadaX_Cantara_iz_x = Modul_variables.oProyecto.cantara_ancho / 2 * Math.Sin(angulo_aux1)
            coordenadaY_Cantara_iz_x = Modul_variables.oProyecto.cantara_ancho / 2 * Math.Cos(angulo_aux1)

            Modul_variables.oGanguil.coordenadaX_iztraseraCantara = coordenadaX_Cantara_dfr + coordenadaX_Cantara_iz_x
            Modul_variables.oGanguil.coordenadaY_iztraseraCantara = coordenadaY_Cantara_dfr + coordenadaY_Cantara_iz_x

            angulo_aux3 = Me.anguloeje_Ganguil + 100
            If angulo_aux3 > 400 Then angulo_aux3 = angulo_aux3 - 400
            angulo_aux1 = angulo_aux3 * pi / 200
            coordenadaX_Cantara_der_x = Modul_variables.oProyecto.cantara_ancho / 2 * Math.Sin(angulo_aux1)
            coordenadaY_Cantara_der_x = Modul_variables.oProyecto.cantara_ancho / 2 * Math.Cos(angulo_aux1)

            Modul_variables.oGanguil.coordenadaX_detraseraCantara = coordenadaX_Cantara_dfr + coordenadaX_Cantara_der_x
            Modul_variables.oGanguil.coordenadaY_detraseraCantara = coordenadaY_Cantara_dfr + coordenadaY_Cantara_der_x

        End If
    End Sub

    ''' <summary>
    ''' Fills distanciaCantaraCelda and diferenciaRumbo through ByRef. When the guard below fails
    ''' neither is touched, so the caller keeps the values it passed in. Uses the cantara centre and
    ''' axis left by calculos_GPS1_GPS2_Ganguil.
    ''' </summary>
    Public Sub calculos_adicionales(ByRef oProyec As cProyecto _
    , ByRef oEquip As cEquipo, ByRef oMall As cMalla, _
    ByRef distanciaCantaraCelda As Double, ByRef diferenciaRumbo As Double)
        Dim azimutReferenciaPerfil As Double
        Dim RumboGanguil As Double
        Dim HeadingEquipo As Double = oEquip.Heading
        Dim cuentaIndex As Integer = 0
        ' The guard reads the shared oProyecto and oMalla, while the target cell number comes from
        ' the oMall argument and the cell centre from the shared oMalla. A cell number of 0 means
        ' no target.
        If oProyecto.orientandoAcelda = True And oMalla.m_Activa = True And oMall.m_numCeldaDestino <> 0 Then
            Dim X1 As Double = Modul_variables.oGanguil.coordenadaX_centroCantara
            Dim X2 As Double
            Dim Y1 As Double = Modul_variables.oGanguil.coordenadaY_centroCantara
            cuentaIndex = oMall.m_numCeldaDestino
            X2 = oMalla.m_Celdas(cuentaIndex).xcentro
            Dim Y2 As Double = oMalla.m_Celdas(cuentaIndex).Ycentro
            ' Plan distance from the cantara centre to the cell centre: (100, 200) to (103, 204)
            ' gives 5.
            distanciaCantaraCelda = Math.Sqrt((X1 - X2) ^ 2 + (Y1 - Y2) ^ 2)

            ' Mode 3 has no axis, so the difference is reported as 0, after the distance has been
            ' set.
            If oProyec.ganguil_Modalidad = 3 Then
                diferenciaRumbo = 0
                Exit Sub
            End If

            ' Mode 1 takes the receiver heading in degrees plus the correction, as its axis does.
            ' Mode 2 turns the gon axis back to degrees. Any other mode leaves RumboGanguil at 0.
            If oProyec.ganguil_Modalidad = 1 Then
                RumboGanguil = HeadingEquipo + oProyec.ganguil_CorreccionHeading
            End If
            If oProyec.ganguil_Modalidad = 2 Then
                RumboGanguil = Me.anguloeje_Ganguil * 0.9
            End If

            ' The reference is a quarter turn clockwise from the grid's origin azimuth, wrapped
            ' once above 360: an origin of 300 gives 30.
            azimutReferenciaPerfil = oMalla.m_AzOrigen + 90
            If azimutReferenciaPerfil > 360 Then _
            azimutReferenciaPerfil = azimutReferenciaPerfil - 360
            ' Both the reference and RumboGanguil are in degrees here.
            diferenciaRumbo = azimutReferenciaPerfil - RumboGanguil
            ' A heading more than 90 degrees off, on either side and across north, is compared
            ' reversed, so pointing either way along the reference counts alike and the result
            ' lies between -90 and 90. Example: reference 100 and heading 250 give -150, then 30.
            diferenciaRumbo = diferenciaRumbo - 180 * Math.Round(diferenciaRumbo / 180)

        End If
    End Sub
End Class
