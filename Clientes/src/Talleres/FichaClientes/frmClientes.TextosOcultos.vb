' frmClientes's readers of the texts its pieces hide from a reader: the names of the synchronisation
' tables and fields by number (frmClientes.BorradoSincronizado.vb, config.descTabla(n) ...) and the translations of its
' messages (frmClientes.TotalesMensuales.vb, TraduccionFramework). Those texts are not in the repository and are
' neither rebuilt nor decoded here: every read fails and says so.
Imports System.Resources

Partial Public Class frmClientes

    Private ReadOnly config As New NombresOcultos()

    Private Function TraduccionFramework(ByVal texto As String) As String
        Throw New MissingManifestResourceException("frmClientes: la traducción de """ & texto & """ no está disponible.")
    End Function

    ' The CRM's texts by number (frmClientes.BotoneraModulos.vb: SQL pieces, column names, titles).
    Private Function FormIdiomaCRM(ByVal numero As Integer) As String
        Throw New MissingManifestResourceException("frmClientes: el texto " & numero & " está oculto y no está disponible.")
    End Function

    Private NotInheritable Class NombresOcultos

        Public Function descCampoCodigo(ByVal numero As Integer) As String
            Throw New MissingManifestResourceException("frmClientes: el nombre del campo " & numero & " no está disponible.")
        End Function

        Public Function descTabla(ByVal numero As Integer) As String
            Throw New MissingManifestResourceException("frmClientes: el nombre de la tabla " & numero & " no está disponible.")
        End Function

        Public Function ArrayQuerys(ByVal numero As Integer) As String()
            Throw New MissingManifestResourceException("frmClientes: la consulta " & numero & " no está disponible.")
        End Function

    End Class

End Class
