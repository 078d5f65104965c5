' GenericEnum: stand-in for the reader through which the typed data set InformesDataSet
' (InformesDataSet.ColumnasInformes.Designer.vb) takes the sizes of its Informes columns from hidden resources.
' Those resources are not in the repository and are neither rebuilt nor decoded here: every read
' fails and says so, as Empleados/src/EmbeddedResources.vb does.
Imports System.Resources

Friend NotInheritable Class GenericEnum

    Public Shared Function Enulong(ByVal posicion As Integer) As Integer
        Throw New MissingManifestResourceException("Clientes: el valor " & posicion & " de los recursos ocultos no está disponible.")
    End Function

End Class
