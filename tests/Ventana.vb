''' <summary>
''' The main window, the program's default instance of Form1, as the tests drive it. Its Load
''' can't run here: it takes the folder of the test host (Application.StartupPath) for the
''' program's own. Preparar opens a new window and does the part of Load that the tests need.
''' </summary>
Friend Module Ventana

    Friend ReadOnly Property Principal As Form1
        Get
            Return Global.Colocación_Bloques_1.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' A new main window on a project with the defaults (its BoatCFG.ini a temporary file, texts
    ''' from Idiomas\ES.ini) and, as Load creates them, its receivers, log and moving objects.
    ''' </summary>
    Friend Function Preparar() As Form1
        Global.Colocación_Bloques_1.My.MyProject.Forms.Form1 = Nothing
        oProyecto = New cProyecto
        oProyecto.direccionbase = AppDomain.CurrentDomain.BaseDirectory
        oProyecto.archivoini = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".ini")
        oProyecto.LeerConfiguracion(oProyecto.archivoini)
        oGanguil = New cGanguil
        oMalla = New cMalla
        Dim f As Form1 = Principal
        Const privado = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        For Each nombre As String In {"oEquipo", "oEquipo2"}
            GetType(Form1).GetProperty(nombre, privado).SetValue(f, New cEquipo)
        Next
        GetType(Form1).GetField("oLog", privado).SetValue(f, New cLog)
        GetType(Form1).GetField("oMoviles", privado).SetValue(f, New cMoviles)
        Return f
    End Function

    ''' <summary>
    ''' Runs accion while a timer hands each dialog that it opens, the last one open, to responder.
    ''' </summary>
    Friend Sub Responder(ByVal accion As Action, ByVal responder As Action(Of Form))
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   Dim abierta As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot Principal)
                                   If abierta IsNot Nothing Then responder(abierta)
                               End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Stop()
        End Try
    End Sub

End Module
