' These are the menu handlers of the client module's main window, and each one opens a maintenance
' form for zones, cities, branches, contacts, banks, cheque states, voucher types or similar
' records. Every handler runs the same steps. It creates the child form and stores a module key in
' ModuloCodigo. It then asks sentFuncion whether the user may enter that module, and only on a
' nonzero answer does it open the form with AbreForm and pass the form's buttons to sentFuncion so
' the user's rights can be applied. ModuloCodigo, UsuCodigo, EmpCodigo and NumSistemas are shared
' state read by every handler.
Imports Funcion.Funcion
Partial Public Class MDIClientes2
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Every handler below uses this helper for both the entry check and the button permissions; if
    ''' it is still Nothing when a menu item is clicked, the first call on it throws a
    ''' NullReferenceException.
    ''' </summary>
    Public sentFuncion As Funcion.Funcion

#Region "CLIENTES"
    ''' <summary>
    ''' The zone handler is the template the rest of the file repeats, with only the form type, the
    ''' module key and the button passed in the search slot changing.
    ''' </summary>
    Private Sub ZonaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZonaToolStripMenuItem.Click
        ' The form is built before the access check, so a denied user still causes an instance to
        ' be created, which is simply dropped when the handler ends.
        Dim Formulario As New Zona
        ' ModuloCodigo is overwritten on every click, so it holds the key of the last chosen menu
        ' item, and that same value feeds both calls below.
        ModuloCodigo = "Zona"
        ' The entry check receives user, module, company and system codes and returns a Long; only
        ' the exact value 0 counts as denial, so any other value, including a negative one, lets
        ' the form open.
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            ' AbreForm runs before the permission call, so the form is already open when its
            ' buttons are handed over; if that call returns False the form stays open and only the
            ' message below follows.
            Me.AbreForm(Formulario)
            ' The call receives its arguments by position: four fixed strings, then the buttons in
            ' the order previous, first, next, last, delete, search, new, modify, then the company
            ' code, so a new form must supply its buttons in that same order.
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
            Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
            Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                ' A False result only informs the user; this handler itself neither closes the
                ' form nor disables any control.
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The city handler follows the zone flow unchanged, with module key "Ciudad" and the form's
    ''' cmdBuscar in the search slot.
    ''' </summary>
    Private Sub CiudadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CiudadToolStripMenuItem.Click
        Dim Formulario As New Ciudad
        ModuloCodigo = "Ciudad"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
            Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
            Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The branch handler follows the same flow, keyed "Sucursal".
    ''' </summary>
    Private Sub SucursalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SucursalToolStripMenuItem.Click
        Dim Formulario As New Sucursal
        ModuloCodigo = "Sucursal"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
            Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
            Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click

        'Descripciones de Cargos de los clientes
        Dim Formulario As New CargoContacto
        ' The key contains spaces and is passed verbatim, so any change to its text changes which
        ' module both checks look up.
        ModuloCodigo = "Cargo del Contacto"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            ' This form supplies cmdBuscarCodigo rather than cmdBuscar in the search slot of the
            ' permission call.
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscarCodigo,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click

        'Nombres de contactos de los clientes
        Dim Formulario As New NombreContacto2
        ' The key is passed exactly as written, spelling included, to both the entry check and the
        ' permission call.
        ModuloCodigo = "Contaco del Cliente"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            ' As with the contact-role form, cmdBuscarCodigo fills the search slot here.
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscarCodigo,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        Dim Formulario As New ClientesCtaBancaria
        ' These two buttons are created here and never placed on any form; they only fill the new
        ' and modify slots of the permission call, so the form's own controls for those actions
        ' are not handed over and whatever the call does to these two is not visible.
        Dim VarNuevo As New MetroFormCustomControls.CustomButton
        Dim VarModificar As New MetroFormCustomControls.CustomButton
        ModuloCodigo = "Cliente Ctas. Bancarias"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            ' Apart from the substituted new and modify buttons, this handler keeps the common
            ' order of entry check, opening, then permissions.
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
             VarNuevo, VarModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        'Estado civil de clientes
        Dim Formulario As New EstadoCivil
        ' The marital status form uses the standard eight buttons, with cmdBuscar in the search
        ' slot.
        ModuloCodigo = "Estado Civil"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
            Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
            Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        'Tipos de los clientes
        Dim Formulario As New TipoCliente
        ' The client type form follows the standard pattern, keyed "Tipo de Cliente".
        ModuloCodigo = "Tipo de Cliente"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click
        'Cobradores de los clientes
        Dim Formulario As New Cobrador
        ' The collector form follows the standard pattern, keyed "Cobrador".
        ModuloCodigo = "Cobrador"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem20.Click
        'Vendedores de los clientes
        Dim Formulario As New Vendedor
        ' The salesperson form follows the standard pattern, keyed "Vendedor".
        ModuloCodigo = "Vendedor"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem21_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem21.Click
        'Estados de los cheques recibidos de clientes
        Dim Formulario As New EstadoCheque
        ' The cheque state form is keyed "Estado de Cheques" and, like the contact forms, supplies
        ' cmdBuscarCodigo in the search slot below.
        ModuloCodigo = "Estado de Cheques"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscarCodigo,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem22_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem22.Click
        'Maestro de Bancos
        Dim Formulario As New Banco
        ' The bank form follows the standard pattern with cmdBuscar, keyed "Banco".
        ModuloCodigo = "Banco"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem23.Click
        Dim Formulario As New TipoComprobante
        ' The voucher type handler is the last in the region and repeats the standard flow, keyed
        ' "Tipo de Comprobante".
        ModuloCodigo = "Tipo de Comprobante"
        Dim band As Long = sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas)
        If band = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            Me.AbreForm(Formulario)
            ' The same fixed strings and button order are used here as in the zone handler.
            If Me.sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO",
             Formulario.cmdAnterior, Formulario.cmdPrimero, Formulario.cmdSiguiente, Formulario.cmdUltimo, Formulario.cmdEliminar, Formulario.cmdBuscar,
             Formulario.cmdNuevo, Formulario.cmdModificar, EmpCodigo) = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If

    End Sub
#End Region

End Class
