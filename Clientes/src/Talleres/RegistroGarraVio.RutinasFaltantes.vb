' The routines of RegistroGarraVio that its pieces call and that are not in the repository. They
' decode a registration number and make licence keys from it: they are not written. What stands in
' their place refuses every call, so no key is made, computed or stored. The numbered values of the
' key pieces (cToInt, cToStr) are hidden from a reader and nobody has them: every read fails.
Partial Public Class RegistroGarraVio

    Private ReadOnly NombreAplicacion As String = "RegistroGarraVio"

    Private Shared Function Rechazo(ByVal rutina As String) As Exception
        Return New NotSupportedException("RegistroGarraVio." & rutina & ": la generación de claves de licencia no está disponible; no se genera ninguna clave.")
    End Function

    Private Function cToInt(ByVal numero As Integer) As Integer
        Throw New Resources.MissingManifestResourceException("RegistroGarraVio: el valor " & numero & " está oculto y no está disponible.")
    End Function

    Private Function cToStr(ByVal numero As Integer) As String
        Throw New Resources.MissingManifestResourceException("RegistroGarraVio: el texto " & numero & " está oculto y no está disponible.")
    End Function

    Private Function EsNumLibre(ByVal numID As String) As Boolean
        Throw Rechazo("EsNumLibre")
    End Function

    Private Function EsNumRegNet(ByVal numID As String) As Boolean
        Throw Rechazo("EsNumRegNet")
    End Function

    Private Function AsignacioPrograma(ByVal programa As Object) As String
        Throw Rechazo("AsignacioPrograma")
    End Function

    Private Sub GenKeyB_2015()
        Throw Rechazo("GenKeyB_2015")
    End Sub

    Private Sub GenKeyB_2015_New()
        Throw Rechazo("GenKeyB_2015_New")
    End Sub

    Private Function RecuperarDiscoDuro() As String
        Throw Rechazo("RecuperarDiscoDuro")
    End Function

    Private Function RecuperarProcesador() As String
        Throw Rechazo("RecuperarProcesador")
    End Function

    Private Function RecuperarVersion() As String
        Throw Rechazo("RecuperarVersion")
    End Function

    Private Sub ClaveActiva()
        Throw Rechazo("ClaveActiva")
    End Sub

    Private Sub GenerarClaveCliente(ByVal numeroCliente As String)
        Throw Rechazo("GenerarClaveCliente")
    End Sub

    Private Sub ProtegerPorId2015()
        Throw Rechazo("ProtegerPorId2015")
    End Sub

    Private Sub Cifrar2015()
        Throw Rechazo("Cifrar2015")
    End Sub

    Private Function CodificarHuella(ByVal huella As String, ByVal clave As String) As String
        Throw Rechazo("CodificarHuella")
    End Function

    Private Function divis(ByVal cadena As String, ByVal numero As Integer) As String
        Throw Rechazo("divis")
    End Function

End Class
