Public Class ConfiguracionTests

    <Fact>
    Public Sub IniArray_lee_y_escribe()
        Dim f As String = Path.GetTempFileName()
        Dim ini As New CIniArray
        ini.IniWrite(f, "Ficheros", "ultimoFich_LOG", "a.log")
        Assert.Equal("a.log", ini.IniGet(f, "ficheros", " ultimoFich_LOG", ""))
    End Sub

End Class
