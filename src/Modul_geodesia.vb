' SKELETON for the build only; issue 3 writes the module.
Module Modul_geodesia
    Public Sub cargar_tabla()
    End Sub
    Public Sub cargar_tabla_elipsoides()
    End Sub
    Public Sub actualizar_ListaPaises(ByRef lista() As String, ByRef total As Integer)
    End Sub
    Public Sub actualizar_ListaProyecciones(ByRef lista() As String, ByVal pais As String, ByVal indicePais As Integer)
    End Sub
    Public Sub actualizar_ListaDatums(ByRef lista() As String, ByVal pais As String, ByVal proyeccion As String, ByVal indicePais As Integer)
    End Sub
    Public Sub rut_halla_Metodo(ByVal pais As String, ByVal proyeccion As String, ByVal datum As String)
    End Sub
    Public Sub rut_buscardatos_proyectada(ByVal pais As String, ByVal datum As String, ByRef tipo As String, ByRef a1 As Double, ByRef a2 As Double, ByRef a3 As Double, ByRef b1 As Double, ByRef b2 As Double, ByRef b3 As Double, ByRef fn As Double, ByRef fe As Double, ByRef k As Double, ByRef p1 As Double, ByRef p2 As Double, ByRef p3 As Double, ByRef q1 As Double, ByRef q2 As Double, ByRef q3 As Double)
    End Sub
    Public Sub actualizar_valor_elipsoide(ByVal pais As String, ByVal proyeccion As String, ByVal datum As String, ByRef elipsoide As String)
    End Sub
    Public Sub busca_LongitudCentral(ByVal pais As String, ByVal proyeccion As String, ByVal datum As String, ByRef lon As Double)
    End Sub
    Public Sub calcular_Proyectadas(ByVal lon As Double, ByVal lat As Double, ByVal h As Double, ByVal m As Integer, ByRef x As Double, ByRef y As Double, ByRef zElip As Double, ByRef zOrto As Double, ByRef suma As Double)
    End Sub
End Module
