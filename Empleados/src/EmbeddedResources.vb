' EmbeddedResources: stand-in for the readers through which frmPrincipal.InicioAltaBaja.vb takes its texts, SQL
' and numbers from the form's hidden resources. Those resources are not in the repository and are
' neither rebuilt nor decoded here: every read fails and says so.
Imports System.Resources

Namespace Global.EmbeddedResources

    Friend NotInheritable Class ResourceStringReader

        Public Shared Function ReadString(ByVal posicion As Integer) As String
            Throw New MissingManifestResourceException("Empleados: el texto " & posicion & " de los recursos ocultos del formulario no está disponible.")
        End Function

    End Class

    Friend NotInheritable Class ResourceBlobReader

        Public Shared Function ReadInt32(ByVal posicion As Integer) As Integer
            Throw New MissingManifestResourceException("Empleados: el valor " & posicion & " de los recursos ocultos del formulario no está disponible.")
        End Function

    End Class

End Namespace
