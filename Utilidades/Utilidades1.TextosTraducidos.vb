' Members of Utilidades1 that the "Talleres" family's licence controls call (Clientes/src:
' RegistroGarraVio.EnvioLicencia.vb), written from their callers.
Partial Public Class Utilidades1

    ' The maker's translated texts, looked up by number. They are hidden from a reader and nobody
    ' has them: every read fails and says so.
    Public Function DevuelveTextoTraducido(ByVal numero As Integer) As String
        Throw New Resources.MissingManifestResourceException("Utilidades: el texto traducido " & numero & " está oculto y no está disponible.")
    End Function

End Class
