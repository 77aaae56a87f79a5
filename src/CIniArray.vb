Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes INI files as the Windows profile calls do: section and key names match
''' whatever their case and surrounding blanks, a missing file, section or key gives the default,
''' and a write creates the file, section or key, or replaces the value, leaving the rest as it was.
''' </summary>
Public Class CIniArray

    Public Function IniGet(ByVal fichero As String, ByVal seccion As String, ByVal clave As String, ByVal defecto As String) As String
        Dim lineas As List(Of String) = LeerLineas(fichero)
        Dim finSeccion As Integer
        Dim i As Integer = BuscarClave(lineas, seccion, clave, finSeccion)
        If i < 0 Then Return defecto
        Dim valor As String = Trim(Mid(lineas(i), InStr(lineas(i), "=") + 1))
        If Len(valor) >= 2 AndAlso valor.StartsWith("""") AndAlso valor.EndsWith("""") Then
            valor = Mid(valor, 2, Len(valor) - 2)
        End If
        Return valor
    End Function

    Public Sub IniWrite(ByVal fichero As String, ByVal seccion As String, ByVal clave As String, ByVal valor As Object)
        Dim lineas As List(Of String) = LeerLineas(fichero)
        Dim finSeccion As Integer
        Dim i As Integer = BuscarClave(lineas, seccion, clave, finSeccion)
        Dim linea As String = Trim(clave) & "=" & CStr(valor)
        If i >= 0 Then
            lineas(i) = linea
        ElseIf finSeccion >= 0 Then
            lineas.Insert(finSeccion, linea)
        Else
            lineas.Add("[" & Trim(seccion) & "]")
            lineas.Add(linea)
        End If
        File.WriteAllLines(fichero, lineas.ToArray(), New UTF8Encoding(False))
    End Sub

    Private Function LeerLineas(ByVal fichero As String) As List(Of String)
        If Not File.Exists(fichero) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(fichero, Encoding.UTF8))
    End Function

    ''' <summary>
    ''' Index of the key's line in the section, or -1. finSeccion is where a new key of that
    ''' section goes (after its last non-blank line), or -1 when the section is missing.
    ''' </summary>
    Private Function BuscarClave(ByVal lineas As List(Of String), ByVal seccion As String, ByVal clave As String, ByRef finSeccion As Integer) As Integer
        Dim dentro As Boolean = False
        Dim linea As String
        finSeccion = -1
        For i As Integer = 0 To lineas.Count - 1
            linea = Trim(lineas(i))
            If linea.StartsWith("[") AndAlso linea.Contains("]") Then
                dentro = String.Equals(Trim(Mid(linea, 2, InStr(linea, "]") - 2)), Trim(seccion), StringComparison.OrdinalIgnoreCase)
                If dentro Then finSeccion = i + 1
            ElseIf dentro AndAlso linea <> "" Then
                finSeccion = i + 1
                If InStr(linea, "=") > 0 AndAlso String.Equals(Trim(Left(linea, InStr(linea, "=") - 1)), Trim(clave), StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function

End Class
