' My.Resources.Resource: stand-in for the reader through which the typed data set InformesDataSet
' (InformesDataSet.ColumnasSubInformes.Designer.vb) takes the names and sizes of its SubInformes columns from hidden
' resources. Those resources are not in the repository and are neither rebuilt nor decoded here:
' every read fails and says so, as Empleados/src/EmbeddedResources.vb does.
Imports System.Resources

Namespace My.Resources

    Friend NotInheritable Class Resource

        Public Shared Function GetString(ByVal posicion As Integer) As String
            Throw New MissingManifestResourceException("Clientes: el texto " & posicion & " de los recursos ocultos no está disponible.")
        End Function

        Public Shared Function GetInteger(ByVal posicion As Integer) As Integer
            Throw New MissingManifestResourceException("Clientes: el valor " & posicion & " de los recursos ocultos no está disponible.")
        End Function

    End Class

End Namespace
