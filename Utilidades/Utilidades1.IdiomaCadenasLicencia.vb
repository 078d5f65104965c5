' Members of the maker's Utilidades that frmClientesTalleres and frmBuscarClientesTalleres call
' (Clientes/src), written from their callers. Those screens reach Idioma, CadenasTexto and
' Licencia through their Utilidades1 field, so Utilidades1 hands them out too.

Partial Public Class Utilidades1

    Public ReadOnly Property Idioma As Idioma
        Get
            Return New Idioma
        End Get
    End Property

    Public ReadOnly Property CadenasTexto As CadenasTexto
        Get
            Return New CadenasTexto
        End Get
    End Property

    Public ReadOnly Property Licencia As Licencia
        Get
            Return New Licencia
        End Get
    End Property

End Class

' The maker's language texts, looked up by number. They are hidden from a reader and nobody has
' them: every read fails and says so.
Public Class Idioma
    Public Shared Function getstring(ByVal numero As Integer) As String
        Throw New Resources.MissingManifestResourceException("Utilidades: el texto " & numero & " de Idioma está oculto y no está disponible.")
    End Function
End Class

Public Class CadenasTexto
    ' A date as SQL Server reads it whatever its language: yyyyMMdd.
    Public Shared Function cadenaFechaSQLServer(ByVal fecha As Date) As String
        Return fecha.ToString("yyyyMMdd")
    End Function
End Class

' Licence types that ObtenerTipoLic returns; Modelo1 is the expired one.
Public Class Licencia
    Public Const Modelo1 As String = Utilidades1.LicenciaCaducada
End Class

Namespace ControlesBase

    Public Enum TipoEventoBoton
        Click
    End Enum

    Public Class ControlUpper
        ' The most characters the text box holds (its MaxLength).
        Public Shared Function LongitudMaximaControl(ByVal control As Object) As Integer
            Return control.MaxLength
        End Function

        Public Shared Sub EventoClickBoton(ByVal boton As Object, ByVal tipo As TipoEventoBoton)
            If tipo = TipoEventoBoton.Click Then boton.PerformClick()
        End Sub
    End Class

End Namespace
