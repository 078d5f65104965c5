' Opens a record viewer for a program the user picks, then loads whichever customer is selected in
' that viewer. It also builds a query that follows a record's DestIdRegistro link to the same
' table on the server zServidor. Opening a viewer needs Conecta to succeed on the button's Tag and
' both CIF flags to be set. A modal picker then supplies the program's code, name and version. The
' viewer opens non-modally; each SeleccionaCliente event copies its codCliente into codigo and
' runs CargaCliente.
Imports PermisosEmpleado
Imports ConexionBD
Imports Utilidades

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both flags must be True or the viewer button does nothing after connecting.
    ''' </summary>
    Private CIFCliente, CIFEmpresa As Boolean

    ''' <summary>
    ''' Holds only the most recently opened viewer; earlier viewers stay open and keep their own
    ''' handlers.
    ''' </summary>
    Private frmVisor As VisorRegistros.frmVisorRegistros

    '-------------------------------------------------------------------------------------------------------------------------------------------------

    Private idEmpresaUsuario As String


    '----------------------------------------------------------------------------------------------------------------------------------------------------

    Private Function DevuelveConsultaCodigoVisor(codTabla As String, idCliente As Long) As String
        Dim res As String = ""
        Dim campoBaja As String = "Baja", campoIdCliente As String = "idCliente"
        Dim consulta As String
        Dim DTR As DataTableReader

        ' Tabla_Clientes marks removal with TablaBaja and is keyed by ID, so both the selected
        ' column and the removal filter switch.
        If codTabla = "Tabla_Clientes" Then
            campoBaja = "TablaBaja"
            campoIdCliente = "ID"
        End If

        ' With codTabla T and idCliente 42, this selects T_Hijo's id where T.IdRegistro = 42 and
        ' T.DestIdRegistro = T_Hijo.ID.
        consulta = " select " & codTabla & "_Hijo." & campoIdCliente &
                        " From " & codTabla & " inner join " & zServidor & "." & bd.nombre & "." & codTabla & " as " & codTabla & "_Hijo " &
                        " on " & codTabla & ".DestIdRegistro = " & codTabla & "_Hijo.ID " &
                        " where " & codTabla & ".IdRegistro = " & idCliente

        If bd.IdCliente > 0 Then
            consulta += " And " & codTabla & ".idCliente = " & bd.IdCliente

            ' The store filter is applied only inside the customer filter, so a store without a
            ' customer id adds nothing.
            If bd.tienda > 0 Then
                consulta += " And " & codTabla & ".Tienda = " & bd.tienda
            End If
        End If

        ' Removal flags are checked on both the source and target rows; NULL counts as not
        ' removed.
        consulta += " AND (" & codTabla & "_Hijo." & campoBaja & " = 0 OR " & codTabla & "_Hijo." & campoBaja & "  IS  NULL) " &
                       " AND (" & codTabla & "." & campoBaja & " IS NULL OR " & codTabla & "." & campoBaja & " = 0)"

        DTR = bd.ConsultaBD_DataTableReader(consulta)
        ' Only the first matching row is used; no match or a NULL id yields an empty string.
        If DTR.Read Then
            res = IIf(IsDBNull(DTR.Item(campoIdCliente)), "", DTR.Item(campoIdCliente))
        End If
        DTR.Close()

        Return res
    End Function

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
    End Sub

    Private Sub cmdVisor_Click(sender As Object, e As EventArgs) Handles cmdVisor.Click
        Dim posicion As Point
        Dim tamano As Size

        If Conecta(CStr(sender.Tag)) Then
            If CIFCliente And CIFEmpresa Then
                posicion.X = Me.Left + Button10.Left + 10
                posicion.Y = Me.Top + 30
                tamano.Width = Me.Width - posicion.X
                tamano.Height = Panel2.Height

                Dim frmSel As New VisorRegistros.frmSelPrograma(bd, permisos)
                If frmSel.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Each viewer's selection handler reads the customer code of that same viewer
                    ' after this non-modal Show returns.
                    Dim visor As New VisorRegistros.frmVisorRegistros(bd, permisos, CInt(frmSel.codPrograma), frmSel.nomPrograma, frmSel.versionPrograma)
                    frmVisor = visor
                    AddHandler visor.SeleccionaCliente, Sub()
                                                            codigo = visor.codCliente
                                                            CargaCliente()
                                                        End Sub
                    visor.Show()
                End If
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------

End Class
