' The named resources that frmClientesTalleres reads (My.Resources): the texts are hidden from a
' reader and nobody has them, so every read fails and says so.
Imports System.Globalization
Imports System.Resources

Namespace My.Resources

    Friend Module Resources

        Friend ReadOnly Property ResourceManager As ResourceManager
            Get
                Return New RecursosOcultos
            End Get
        End Property

        ' The question frmEliminar shows when a row is removed (its text: a String).
        Friend ReadOnly Property delete_icon As String
            Get
                Return ResourceManager.GetString("delete_icon")
            End Get
        End Property

    End Module

    Friend Class RecursosOcultos
        Inherits ResourceManager

        Public Overrides Function GetString(ByVal name As String) As String
            Return GetString(name, Nothing)
        End Function

        Public Overrides Function GetString(ByVal name As String, ByVal culture As CultureInfo) As String
            Throw New MissingManifestResourceException("frmClientesTalleres: el recurso """ & name & """ está oculto y no está disponible.")
        End Function

    End Class

End Namespace

Namespace Global.Proyecto

    ' The values of frmBuscarClientesTalleres, looked up by number: hidden, every read fails.
    Public Class Acceso
        Public Shared Function Get_16place(ByVal numero As Integer) As String
            Throw New MissingManifestResourceException("frmBuscarClientesTalleres: el valor " & numero & " de Proyecto.Acceso está oculto y no está disponible.")
        End Function
    End Class

End Namespace
