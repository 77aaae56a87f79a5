' STAND-IN for the hardware licence key (a dongle, a device that this machine doesn't have).
' It finds no key: the program runs in its demo mode, which stays in force.
Module Modul_clau

    ''' <summary>
    ''' The state of the key: "Bo" a valid licence, "NoBo" a key without one, "NoClau" no key.
    ''' </summary>
    Public Sub comprovar_clau(ByRef estado As String)
        estado = "NoClau"
    End Sub

    ''' <summary>
    ''' The key's number, expiry dates and extension codes: all empty, as no key is found.
    ''' </summary>
    Public Sub Obtener_FechasLicencia_clau(ByRef nDongle As String, ByRef fecVtoCase As String, ByRef fecVtoBoat As String, ByRef fecVtoCrane As String, _
                                           ByRef nClauAmpliacioCrane As String, ByRef nClauAmpliacioBoat As String, ByRef version_ampliacio As String, _
                                           ByRef nClavAmp_boat As String, ByRef nClavAmp_case As String)
        nDongle = "" : fecVtoCase = "" : fecVtoBoat = "" : fecVtoCrane = ""
        nClauAmpliacioCrane = "" : nClauAmpliacioBoat = "" : version_ampliacio = ""
        nClavAmp_boat = "" : nClavAmp_case = ""
    End Sub

    ''' <summary>
    ''' Hands an extension code to the key; with no key it is always refused.
    ''' </summary>
    Public Function Ampliar_licencia_clau(ByVal codigo As String) As Boolean
        Return False
    End Function

End Module
