''' <summary>
''' The barge from its receivers: heading north, bow at (1000, 2000), length 30 and beam 8, each
''' receiver placed at its frontal (aft of the bow) and lateral (starboard +) offsets.
''' </summary>
Public Class GanguilTests

    Private Sub Calcular(ByVal modo As Integer, ByVal f1 As Double, ByVal l1 As Double, ByVal f2 As Double, ByVal l2 As Double)
        oProyecto = New cProyecto With {.ganguil_Modalidad = modo, .ganguil_slora = 30, .ganguil_manga = 8,
            .ganguil_distfrontalGPS1 = f1, .ganguil_distlateralGPS1 = l1, .ganguil_distfrontalGPS2 = f2, .ganguil_distlateralGPS2 = l2}
        oGanguil = New cGanguil
        oGanguil.calculos_GPS1_GPS2_Ganguil(New cEquipo With {.EstadoConnexion = "Conectado", .UTM_Este = 1000 + l1, .UTM_Norte = 2000 - f1},
            New cEquipo With {.EstadoConnexion = "Conectado", .UTM_Este = 1000 + l2, .UTM_Norte = 2000 - f2}, oProyecto)
    End Sub

    <Fact>
    Public Sub Modo_1_esquina_derecha_de_popa_a_estribor()
        Calcular(1, 10, 2, 0, 0)
        Assert.Equal(1004.0, oGanguil.coordenadaX_PopaDeGanguil, 6)
        Assert.Equal(996.0, oGanguil.coordenadaX_PopaIzGanguil, 6)
        Assert.Equal(1970.0, oGanguil.coordenadaY_PopaDeGanguil, 6)
    End Sub

    ''' <summary>
    ''' Both receivers to port, the forward one nearer the centreline, either one forward; and GPS1
    ''' on the centreline with GPS2 to port.
    ''' </summary>
    <Theory>
    <InlineData(10.0, -1.0, 20.0, -5.0)>
    <InlineData(20.0, -5.0, 10.0, -1.0)>
    <InlineData(10.0, 0.0, 20.0, -4.0)>
    Public Sub Modo_2_proa_y_popa_al_norte(ByVal f1 As Double, ByVal l1 As Double, ByVal f2 As Double, ByVal l2 As Double)
        Calcular(2, f1, l1, f2, l2)
        Assert.Equal(1000.0, oGanguil.coordenadaX_puntaGanguil, 6)
        Assert.Equal(2000.0, oGanguil.coordenadaY_puntaGanguil, 6)
        Assert.Equal(1000.0, oGanguil.coordenadaX_centroPopa, 6)
        Assert.Equal(1970.0, oGanguil.coordenadaY_centroPopa, 6)
    End Sub

End Class
