' The named string resources that the family's small screens read (My.Resources: frmAvisosTalleres'
' SQL fragments and drivers, frmComprobarDatosCliente's caller name). They are hidden from a reader
' and nobody has them: every read fails and says so, as Empleados/src/EmbeddedResources.vb does.
' The settings the screens read are in My.Settings below, with their values as their callers use them.
Namespace My.Resources

    Friend Module Resources

        Private Function Oculto(ByVal nombre As String) As String
            Throw New Global.System.Resources.MissingManifestResourceException("Talleres: el recurso """ & nombre & """ está oculto y no está disponible.")
        End Function

        Friend ReadOnly Property Driver_Access As String
            Get
                Return Oculto("Driver_Access")
            End Get
        End Property

        Friend ReadOnly Property Driver_SQL As String
            Get
                Return Oculto("Driver_SQL")
            End Get
        End Property

        Friend ReadOnly Property Driver_SQL_Server As String
            Get
                Return Oculto("Driver_SQL_Server")
            End Get
        End Property

        Friend ReadOnly Property LlamadoPor_ventas As String
            Get
                Return Oculto("LlamadoPor_ventas")
            End Get
        End Property

        Friend ReadOnly Property ServicioExpirado As String
            Get
                Return Oculto("ServicioExpirado")
            End Get
        End Property

        Friend ReadOnly Property ServidorAzure As String
            Get
                Return Oculto("ServidorAzure")
            End Get
        End Property

        Friend ReadOnly Property ServidorLocal As String
            Get
                Return Oculto("ServidorLocal")
            End Get
        End Property

        Friend ReadOnly Property YCampo As String
            Get
                Return Oculto("YCampo")
            End Get
        End Property

        Friend ReadOnly Property comillaSimple As String
            Get
                Return Oculto("comillaSimple")
            End Get
        End Property

        Friend ReadOnly Property discoAplicaciones As String
            Get
                Return Oculto("discoAplicaciones")
            End Get
        End Property

        Friend ReadOnly Property errorEmail As String
            Get
                Return Oculto("errorEmail")
            End Get
        End Property

        Friend ReadOnly Property errorMovil As String
            Get
                Return Oculto("errorMovil")
            End Get
        End Property

        Friend ReadOnly Property formato_fechaAccess As String
            Get
                Return Oculto("formato_fechaAccess")
            End Get
        End Property

        Friend ReadOnly Property msgAsuntoEmail As String
            Get
                Return Oculto("msgAsuntoEmail")
            End Get
        End Property

        Friend ReadOnly Property msgEnvio2 As String
            Get
                Return Oculto("msgEnvio2")
            End Get
        End Property
        Friend ReadOnly Property msgEnvio As String
            Get
                Return Oculto("msgEnvio")
            End Get
        End Property

        Friend ReadOnly Property nombreTablaAvisos As String
            Get
                Return Oculto("nombreTablaAvisos")
            End Get
        End Property

        Friend ReadOnly Property procesador As String
            Get
                Return Oculto("procesador")
            End Get
        End Property

        Friend ReadOnly Property sComa As String
            Get
                Return Oculto("sComa")
            End Get
        End Property

        Friend ReadOnly Property sFrom As String
            Get
                Return Oculto("sFrom")
            End Get
        End Property

        Friend ReadOnly Property sIgual As String
            Get
                Return Oculto("sIgual")
            End Get
        End Property

        Friend ReadOnly Property sSelect As String
            Get
                Return Oculto("sSelect")
            End Get
        End Property

        Friend ReadOnly Property sWhere As String
            Get
                Return Oculto("sWhere")
            End Get
        End Property

        Friend ReadOnly Property tituloAdvertencia As String
            Get
                Return Oculto("tituloAdvertencia")
            End Get
        End Property

    End Module

End Namespace

Namespace My

    ' The screens' settings beside those of My\Settings.Designer.vb, with the values that leave their
    ' choices off: the caller's name empty, the service tests off, no automatic refresh, no vehicle.
    Partial Friend NotInheritable Class MySettings
        Public LlamadoPor As String = ""
        Public LlamadoPor_ventas As String = ""
        Public PruebasServicio As Boolean = False
        Public activarRefresco As Integer = 0
        Public anymail As Boolean = False
        Public codvehiculo As Integer = 0
    End Class

End Namespace
