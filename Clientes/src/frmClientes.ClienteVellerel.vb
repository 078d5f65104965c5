Imports ClassGarraVioPdf
Imports System.Data.SqlClient
Imports Clientes.Utilidades
Imports Clientes.Estadisticas
Imports System.ServiceModel
Imports ClassContactBusiness
Imports ServicioCorreos
Imports Clientes.ClassCentroEnvios

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Sub copiarClienteAVellerel(bdGarravio As ConexionBD.ConexionBD, codigoOrigen As Integer, esNuevo As Boolean)
        Dim sql As String = ""
        Dim cmd As New SqlCommand
        Dim tablaOrigen As DataTableReader = bdGarravio.ConsultaBD_DataTableReader("SELECT * FROM Clientes Where Codigo_Cliente = " & codigoOrigen)
        If tablaOrigen.Read Then
            If esNuevo Then
                sql = sql & Campo(cmd, "Codigo_Original", codigoOrigen) & "," '2
            Else

            End If

            sql = sql & Campo(cmd, "Fecha_Baja_Cliente", Date.Now.ToString(formatoFechaBD)) & "," '1
            sql = sql & Campo(cmd, "Nombre_Cliente", IIf(IsDBNull(tablaOrigen("NombreApellidosCliente")), "", tablaOrigen("NombreApellidosCliente"))) & "," '3
            sql = sql & Campo(cmd, "NIF", IIf(IsDBNull(tablaOrigen("NIF")), "", tablaOrigen("NIF"))) & ","  '4
            sql = sql & Campo(cmd, "Telefono_Cliente", IIf(IsDBNull(tablaOrigen("Telefono")), "", tablaOrigen("Telefono"))) & "," '5
            sql = sql & Campo(cmd, "Telefono2_Cliente", IIf(IsDBNull(tablaOrigen("Telefono2")), "", tablaOrigen("Telefono2"))) & ","  '6
            sql = sql & Campo(cmd, "Telefono3_Cliente", IIf(IsDBNull(tablaOrigen("Telefono3")), "", tablaOrigen("Telefono3"))) & "," '7
            sql = sql & Campo(cmd, "Movil_Cliente", IIf(IsDBNull(tablaOrigen("Movil")), "", tablaOrigen("Movil"))) & ","  '8
            sql = sql & Campo(cmd, "Movil_2_Cliente", IIf(IsDBNull(tablaOrigen("Movil2")), "", tablaOrigen("Movil2"))) & "," '9
            sql = sql & Campo(cmd, "Movil_3_Cliente", IIf(IsDBNull(tablaOrigen("Movil3")), "", tablaOrigen("Movil3"))) & "," '10
            sql = sql & Campo(cmd, "Direccion_Cliente", IIf(IsDBNull(tablaOrigen("DireccionCliente")), "", tablaOrigen("DireccionCliente"))) & "," '11
            sql = sql & Campo(cmd, "Provincia_Cliente", IIf(IsDBNull(tablaOrigen("Provincia")), "", tablaOrigen("Provincia"))) & "," '12
            sql = sql & Campo(cmd, "Poblacion_Cliente", IIf(IsDBNull(tablaOrigen("Poblacion")), "", tablaOrigen("Poblacion"))) & ","  '13
            sql = sql & Campo(cmd, "CodigoPostal_Cliente", IIf(IsDBNull(tablaOrigen("CodigoPostal")), "", tablaOrigen("CodigoPostal"))) & "," '14
            sql = sql & Campo(cmd, "Email_Cliente", IIf(IsDBNull(tablaOrigen("EMail")), "", tablaOrigen("EMail"))) & "," '15
            sql = sql & Campo(cmd, "Modelo_Movil_Cliente", IIf(IsDBNull(tablaOrigen("ModeloMovil")), "", tablaOrigen("ModeloMovil"))) & "," '16
            sql = sql & Campo(cmd, "Numero_Serie_Telefono_Cliente", IIf(IsDBNull(tablaOrigen("MovilSerie")), "", tablaOrigen("MovilSerie"))) & "," '17
            sql = sql & Campo(cmd, "Telefono_F_Consulta", IIf(IsDBNull(tablaOrigen("TelefonoFijoConsultas")), "", tablaOrigen("TelefonoFijoConsultas"))) & "," '18
            sql = sql & Campo(cmd, "Movil_F_Consulta", IIf(IsDBNull(tablaOrigen("TelefonoMovilConsultas")), "", tablaOrigen("TelefonoMovilConsultas"))) & "," '19
            sql = sql & Campo(cmd, "Email_C_Consulta", IIf(IsDBNull(tablaOrigen("EMailConsultas")), "", tablaOrigen("EMailConsultas"))) & "," '20
            sql = sql & Campo(cmd, "Empresa_Cliente", IIf(IsDBNull(tablaOrigen("Empresa")), 0, tablaOrigen("Empresa"))) & "," '21
            sql = sql & Campo(cmd, "Gcl", IIf(IsDBNull(tablaOrigen("GclAsignado")), 0, tablaOrigen("GclAsignado"))) & ","  '22
            sql = sql & Campo(cmd, "Id_Cliente_Ventas_Ps", IIf(IsDBNull(tablaOrigen("PSCliente")), 0, tablaOrigen("PSCliente"))) & "," '23
            sql = sql & Campo(cmd, "Codigo_T_Cliente", IIf(IsDBNull(tablaOrigen("CodigoTipoCliente")), 0, tablaOrigen("CodigoTipoCliente"))) & "," '24
            sql = sql & Campo(cmd, "Codigo_Serie_Facturacion", IIf(IsDBNull(tablaOrigen("SerieCliente")), 2, tablaOrigen("SerieCliente"))) & "," '25
            sql = sql & Campo(cmd, "CodigoZona", IIf(IsDBNull(tablaOrigen("Identificador_Zona")), "", tablaOrigen("Identificador_Zona"))) & "," '26
            sql = sql & Campo(cmd, "Grupo_Seguimiento", IIf(IsDBNull(tablaOrigen("IdTipoConsumibles")), "", tablaOrigen("IdTipoConsumibles"))) & "," '27
            sql = sql & Campo(cmd, "IdEmpleadoCRM", IIf(IsDBNull(tablaOrigen("Codigo_T_Empleado")), "", tablaOrigen("Codigo_T_Empleado"))) & "," '28
            sql = sql & Campo(cmd, "IdRevendeMovil", IIf(IsDBNull(tablaOrigen("PFV")), "", tablaOrigen("PFV"))) & ","  '29
            sql = sql & Campo(cmd, "Cliente_Trabaja2_Ps", IIf(IsDBNull(tablaOrigen("S_N_Consulta")), 0, tablaOrigen("S_N_Consulta"))) & "," '30
            sql = sql & Campo(cmd, "Cliente_Trabaja3_Ps", IIf(IsDBNull(tablaOrigen("S_N_Alquiler_Telefono")), "", tablaOrigen("S_N_Alquiler_Telefono"))) & "," '31
            sql = sql & Campo(cmd, "Llamar_Movil", IIf(IsDBNull(tablaOrigen("LLamarMovil")), 0, tablaOrigen("LLamarMovil"))) & "," '32
            sql = sql & Campo(cmd, "Cliente_Trabaja_Ps", IIf(IsDBNull(tablaOrigen("Cliente_Activado")), 0, tablaOrigen("Cliente_Activado"))) & "," '33
            sql = sql & Campo(cmd, "Historico", IIf(IsDBNull(tablaOrigen("Cliente_Antiguo")), "", tablaOrigen("Cliente_Antiguo"))) & "," '34
            sql = sql & Campo(cmd, "Cliente_InterlocutorGrupo", IIf(IsDBNull(tablaOrigen("Interlocutor")), 0, tablaOrigen("Interlocutor"))) & "," '35
            sql = sql & Campo(cmd, "Web_Usuario_Id_Ps", IIf(IsDBNull(tablaOrigen("PSUsuario")), 0, tablaOrigen("PSUsuario"))) & "," '36
            sql = sql & Campo(cmd, "Web_Usuario_Contrasena_Ps", IIf(IsDBNull(tablaOrigen("PSClave")), 0, tablaOrigen("PSClave"))) & "," '37
            sql = sql & Campo(cmd, "Sector_Economico_Id", IIf(IsDBNull(tablaOrigen("Codigo_Sector_Economico")), 0, tablaOrigen("Codigo_Sector_Economico"))) & "," '38
            sql = sql & Campo(cmd, "Sub_Sector_Economico_Id", IIf(IsDBNull(tablaOrigen("Codigo_Subsector_Economico_Empresa")), 0, tablaOrigen("Codigo_Subsector_Economico_Empresa"))) & "," '39
            sql = sql & Campo(cmd, "Profesion_Empresa_Id", IIf(IsDBNull(tablaOrigen("ProfesionEmpresa")), 0, tablaOrigen("ProfesionEmpresa"))) & "," '40
            sql = sql & Campo(cmd, "Idioma_Cliente_Id", IIf(IsDBNull(tablaOrigen("Idioma")), 1, tablaOrigen("Idioma"))) & "," '41
            sql = sql & Campo(cmd, "Forma_Pago_Cliente_Id", IIf(IsDBNull(tablaOrigen("Forma_Pago")), 0, tablaOrigen("Forma_Pago"))) & "," '42
            sql = sql & Campo(cmd, "Cuenta_Contable_Cliente", IIf(IsDBNull(tablaOrigen("Cuenta_Contable")), 0, tablaOrigen("Cuenta_Contable"))) & "," '43
            sql = sql & Campo(cmd, "Codigo_Tabla_Util_Ps", IIf(IsDBNull(tablaOrigen("Pais")), 0, tablaOrigen("Pais"))) & "," '44
            sql = sql & Campo(cmd, "DireccionIp", IIf(IsDBNull(tablaOrigen("DireccionIPCliente")), "", tablaOrigen("DireccionIPCliente"))) & "," '45
            sql = sql & Campo(cmd, "Provincia_actuacion_cliente", IIf(IsDBNull(tablaOrigen("Provincia_Facturacion")), "", tablaOrigen("Provincia_Facturacion"))) & "," '46
            sql = sql & Campo(cmd, "Nombre_Comercial", IIf(IsDBNull(tablaOrigen("Nombre_Comercial")), "", tablaOrigen("Nombre_Comercial"))) & "," '47
            sql = sql & Campo(cmd, "Observaciones_Comerciales", IIf(IsDBNull(tablaOrigen("ObservacionesMovil")), "", tablaOrigen("ObservacionesMovil"))) & "," '48
            sql = sql & Campo(cmd, "Direccion_Facturacion", IIf(IsDBNull(tablaOrigen("DireccionFacturacion")), "", tablaOrigen("DireccionFacturacion"))) & "," '49
            sql = sql & Campo(cmd, "Provincia_Facturacion", IIf(IsDBNull(tablaOrigen("Provincia_Direccion_Facturacion")), "", tablaOrigen("Provincia_Direccion_Facturacion"))) & "," '50
            sql = sql & Campo(cmd, "Poblacion_Facturacion", IIf(IsDBNull(tablaOrigen("Poblacion_Direccion_Facturacion")), "", tablaOrigen("Poblacion_Direccion_Facturacion"))) & ","  '51
            sql = sql & Campo(cmd, "CodigoPostal_Facturacion", IIf(IsDBNull(tablaOrigen("CodigoPostal_Direccion_Facturacion")), "", tablaOrigen("CodigoPostal_Direccion_Facturacion"))) & "," '52
            Dim resultado As Integer
            If esNuevo Then
                resultado = InsertarCampos(cBD, "Servidor_Clientes_BD_Datos_Tactil", sql, cmd)
            Else
                resultado = ActualizarCampos(cBD, "Servidor_Clientes_BD_Datos_Tactil", sql, "Codigo_Original=" & codigoOrigen, cmd)
            End If
        End If
        tablaOrigen.Close()

    End Sub

End Class
