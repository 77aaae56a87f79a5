Imports System.IO

''' <summary>
''' Small routines that the main window, the dialogs and the classes share.
''' </summary>
Module Modul_utilidades

    ''' <summary>
    ''' The text of key in section of the active language file, Idiomas\ plus oProyecto.Fichidioma
    ''' in the program's folder; "" when it is missing.
    ''' </summary>
    Public Function leeretiqueta(ByVal seccion As String, ByVal clave As String) As String
        Dim miniArray As New CIniArray
        Return miniArray.IniGet(oProyecto.direccionbase & "\Idiomas\" & oProyecto.Fichidioma, seccion, clave, "")
    End Function

    ''' <summary>
    ''' Shows texto. tipo "A" is a notice with OK; "SN" a yes/no question that answers 6 or 7;
    ''' "ASC" append (6), overwrite (7) or cancel (8).
    ''' </summary>
    Public Sub mensaje(ByVal texto As String, ByVal tipo As String, ByVal titulo As String, ByRef respuesta As Integer)
        Select Case tipo
            Case "SN"
                respuesta = MsgBox(texto, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, titulo)
            Case "ASC"
                respuesta = MsgBox(texto, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, titulo)
                If respuesta = MsgBoxResult.Cancel Then respuesta = 8
            Case Else
                respuesta = MsgBox(texto, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, titulo)
        End Select
    End Sub

    ''' <summary>
    ''' Turns a decimal comma into a point, so that Val reads the number back.
    ''' </summary>
    Public Sub rutpunto(ByRef texto As String)
        ' Only a changed text is written back: Replace gives Nothing for an empty text.
        If InStr(texto, ",") > 0 Then texto = Replace(texto, ",", ".")
    End Sub

    ''' <summary>
    ''' The folder of a full path, without the last separator.
    ''' </summary>
    Public Sub halla_path(ByVal ruta As String, ByRef carpeta As String)
        Dim n As Integer = Math.Max(InStrRev(ruta, "\"), InStrRev(ruta, "/"))
        carpeta = If(n > 0, Left(ruta, n - 1), "")
    End Sub

    ''' <summary>
    ''' The file name of a full path, with its extension.
    ''' </summary>
    Public Sub halla_nombre(ByVal ruta As String, ByRef nombre As String)
        nombre = Mid(ruta, Math.Max(InStrRev(ruta, "\"), InStrRev(ruta, "/")) + 1)
    End Sub

    ''' <summary>
    ''' The extension of a full path, without the point; "" when it has none.
    ''' </summary>
    Public Sub halla_terminacion(ByVal ruta As String, ByRef terminacion As String)
        Dim nombre As String = ""
        halla_nombre(ruta, nombre)
        terminacion = If(InStrRev(nombre, ".") > 0, Mid(nombre, InStrRev(nombre, ".") + 1), "")
    End Sub

    ''' <summary>
    ''' Makes capa a valid DXF layer name: the characters that a layer name can't hold become "_".
    ''' </summary>
    Public Sub DEPURA_NOMBRE(ByRef capa As String)
        For Each c As Char In "<>/\"":;?*|=,`."
            capa = Replace(capa, c, "_")
        Next
        If Trim(capa) = "" Then capa = "0"
    End Sub

    ''' <summary>
    ''' True when the file exists and is held open elsewhere, so that it can't be written.
    ''' </summary>
    Public Function comprobar_fichero_abierto(ByVal fichero As String) As Boolean
        If Not File.Exists(fichero) Then Return False
        Try
            Using fs As New FileStream(fichero, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using
            Return False
        Catch ex As IOException
            Return True
        Catch ex As UnauthorizedAccessException
            Return True
        End Try
    End Function

    ''' <summary>
    ''' correcto is True only for a settings file of this program: one that holds every section
    ''' that cProyecto.GuardarConfiguracion writes.
    ''' </summary>
    Public Sub comprobación_fichero_importado(ByVal fichero As String, ByRef correcto As Boolean)
        Dim miniArray As New CIniArray
        Dim claves(,) As String = {{"Config", "tipoConexion_GPS1"}, {"Geodesia", "geo_Pais"}, {"Ficheros", "ruta_cuadricula"}, _
                                   {"Graficos", "orientacion_opcion"}, {"Ganguil", "ganguil_Modalidad"}, {"Cantara", "cantara_distproa"}, _
                                   {"Malla", "malla_mostrar"}, {"Simulacion", "ruta_ficheroSimulacion"}}
        correcto = File.Exists(fichero)
        For i As Integer = 0 To claves.GetUpperBound(0)
            If correcto AndAlso miniArray.IniGet(fichero, claves(i, 0), claves(i, 1), vbNullChar) = vbNullChar Then correcto = False
        Next
    End Sub

End Module
