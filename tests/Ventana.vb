''' <summary>
''' The main window, the program's default instance of Form1. Its Load can't run here, as it takes
''' the test host's folder (Application.StartupPath) for the program's.
''' </summary>
Friend Module Ventana

    Friend Const Privado = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Friend Const Oculto = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static

    ''' <summary>
    ''' A new main window on a project with the defaults (a temporary BoatCFG.ini, texts from
    ''' Idiomas\ES.ini), with the receivers, log and moving objects that Load creates.
    ''' </summary>
    Friend Function Preparar() As Form1
        Global.Colocación_Bloques_1.My.MyProject.Forms.Form1 = Nothing
        oProyecto = New cProyecto
        oProyecto.direccionbase = AppDomain.CurrentDomain.BaseDirectory
        oProyecto.archivoini = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".ini")
        oProyecto.LeerConfiguracion(oProyecto.archivoini)
        oGanguil = New cGanguil
        oMalla = New cMalla
        Dim f As Form1 = Global.Colocación_Bloques_1.My.MyProject.Forms.Form1
        GetType(Form1).GetProperty("oEquipo", Privado).SetValue(f, New cEquipo)
        GetType(Form1).GetProperty("oEquipo2", Privado).SetValue(f, New cEquipo)
        GetType(Form1).GetField("oLog", Privado).SetValue(f, New cLog)
        GetType(Form1).GetField("oMoviles", Privado).SetValue(f, New cMoviles)
        Return f
    End Function

    ''' <summary>
    ''' Runs accion while a timer hands the last dialog open to responder.
    ''' </summary>
    Friend Sub Responder(ByVal accion As Action, ByVal responder As Action(Of Form))
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub() If Application.OpenForms.Count > 0 Then responder(Application.OpenForms(Application.OpenForms.Count - 1))
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Stop()
        End Try
    End Sub

End Module
