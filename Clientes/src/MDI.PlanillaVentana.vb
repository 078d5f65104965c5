' Menu handlers of the main MDI window open the customer-account forms and reports, each behind an
' access check. Each handler follows the same order. It builds the form, stores a module key in
' ModuloCodigo, and asks sentFuncion.Entrar_OpciondeMenu whether the user (UsuCodigo) may enter
' that module for the company (EmpCodigo) and system (NumSistemas). If allowed, it opens the form
' and hands its buttons to a permission routine: Otorgarpermisos_sin_reporte for record-editing
' forms and Otorgarpermisos_reportes for report forms. The remaining handlers arrange or close the
' MDI child windows.
Option Strict Off
Option Explicit On

Imports BD
Imports Funcion
Partial Public Class MDI
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Opens the cheque entry form. The form is built before the access check because the
    ''' permission call needs references to its buttons.
    ''' </summary>
    Private Sub MenuItem68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem68.Click
        Dim frminterfaz As IngresoCheques = New IngresoCheques
        ' The same key goes to both the access check and the permission call below, so renaming it
        ' here changes what both look up.
        ModuloCodigo = "Ingreso de Cheque"
        ' A result of zero denies entry, and nothing is opened. Any other value counts as allowed.
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
			' The form is opened first, and permission settings are then applied to this same
			' instance's buttons.
			AbreForm(frminterfaz)
			' The eight buttons go in a fixed order: previous, first, next, last, delete, search,
			' new and modify. A False result only shows a message; the form already opened stays
			' open.
			If sentfuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
                 frminterfaz.cmdAnterior, frminterfaz.cmdPrimero, frminterfaz.cmdSiguiente, frminterfaz.cmdUltimo, frminterfaz.cmdEliminar, frminterfaz.cmdBuscarCodigo, frminterfaz.cmdNuevo, frminterfaz.cmdModificar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

	''' <summary>
	''' Modal About box. ShowDialog blocks until it closes, so Dispose runs only after the user
	''' dismisses it.
	''' </summary>
	Private Sub MenuItem78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem78.Click
		Dim frminterfaz As AcercaDe = New AcercaDe
		frminterfaz.ShowDialog()
		frminterfaz.Dispose()
	End Sub
	''' <summary>
	''' Report-style handler. The permission routine receives only the form's single Mostrar button
	''' instead of the eight record buttons.
	''' </summary>
	Private Sub MenuItem79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim frminterfaz As RangoTipoFormadeCobro = New RangoTipoFormadeCobro
		ModuloCodigo = "Rango de Tipo de Forma de Cobro"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			' The four string literals here are the same in every handler in this class. Only the
			' module key and the buttons vary.
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", _
				 "SISTEMAS", "MODULOUSUARIO", frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub
	''' <summary>
	''' Arranges the open child windows overlapping each other.
	''' </summary>
	Private Sub MenuCascada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCascada.Click
		Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
	End Sub

	''' <summary>
	''' Stacks the open child windows top to bottom.
	''' </summary>
	Private Sub MenuHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHorizontal.Click
		Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
	End Sub

	''' <summary>
	''' Places the open child windows side by side.
	''' </summary>
	Private Sub MenuVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVertical.Click
		Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
	End Sub

	''' <summary>
	''' Closes every child window, then repaints the main form.
	''' </summary>
	Private Sub MenuCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCerrar.Click
		Dim intctrl As Integer
		' The upper bound is read once at the start. With no children the range is 0 To -1, and
		' the loop body never runs.
		For intctrl = 0 To Me.MdiChildren.Length - 1
			' Always closes index 0, because each close removes that child from MdiChildren and
			' shifts the rest down. With three children the loop runs for 0, 1 and 2, and each
			' pass closes whichever form is first at that moment.
			Me.MdiChildren(0).Close()
		Next
		Me.Refresh()
	End Sub
	''' <summary>
	''' Company maintenance form. Its search button is passed as cmdBuscar, in the sixth slot of the
	''' button order.
	''' </summary>
	Private Sub MenuItem57_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem57.Click
		Dim frminterfaz As Empresa = New Empresa
		ModuloCodigo = "Empresa"

		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdAnterior, frminterfaz.cmdPrimero, frminterfaz.cmdSiguiente, frminterfaz.cmdUltimo, frminterfaz.cmdEliminar, frminterfaz.cmdBuscar, frminterfaz.cmdNuevo, frminterfaz.cmdModificar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

	''' <summary>
	''' Receipt-range form. It uses the same eight-button permission pattern, with its search button
	''' named cmdbuscar.
	''' </summary>
	Private Sub MenuPc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPc.Click
		Dim frminterfaz As RangodeComprobantes = New RangodeComprobantes
		ModuloCodigo = "Rango de Comprobantes"

		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdAnterior, frminterfaz.cmdPrimero, frminterfaz.cmdSiguiente, frminterfaz.cmdUltimo, frminterfaz.cmdEliminar, frminterfaz.cmdbuscar, frminterfaz.cmdNuevo, frminterfaz.cmdModificar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

	''' <summary>
	''' Report form for a range of invoices to collect. Only cmdMostrar is subject to permissions.
	''' </summary>
	Private Sub MenuItem90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem90.Click
		Dim frminterfaz As RangoFacturasAcobrar = New RangoFacturasAcobrar
		ModuloCodigo = "RangoFacturasAcobrar"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub
	''' <summary>
	''' Report form for collection settlements, using the single-button report permission call.
	''' </summary>
	Private Sub MenuItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem59.Click
		Dim frminterfaz As RangoRendicionCobranzas = New RangoRendicionCobranzas
		ModuloCodigo = "RangoRendicionCobranzas"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

	''' <summary>
	''' This handler differs from most: permissions are applied before the form is shown, and the
	''' form is shown modally instead of through AbreForm.
	''' </summary>
	Private Sub MenuItem97_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem97.Click
		Dim frminterfaz As DocumentosEntregados = New DocumentosEntregados
		ModuloCodigo = "DocumentosEntregados"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			' Button states are set while the form is still hidden, so they are already in place
			' when the dialog appears. As elsewhere, a False result only warns.
			If sentfuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdAnterior, frminterfaz.cmdPrimero, frminterfaz.cmdSiguiente, frminterfaz.cmdUltimo, frminterfaz.cmdEliminar, frminterfaz.cmdBuscar, frminterfaz.cmdNuevo, frminterfaz.cmdModificar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
			' ShowDialog blocks until the user closes the form, so the following Dispose cannot
			' run while it is still visible.
			frminterfaz.ShowDialog()
			frminterfaz.Dispose()
		End If
	End Sub

	''' <summary>
	''' Same modal flow as the delivered-documents handler: permissions are set first, then the form
	''' is shown with ShowDialog and disposed.
	''' </summary>
	Private Sub MenuItem98_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem98.Click
		Dim frminterfaz As DocumentosDevueltos = New DocumentosDevueltos
		ModuloCodigo = "DocumentosDevueltos"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			If sentfuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdAnterior, frminterfaz.cmdPrimero, frminterfaz.cmdSiguiente, frminterfaz.cmdUltimo, frminterfaz.cmdEliminar, frminterfaz.cmdBuscar, frminterfaz.cmdNuevo, frminterfaz.cmdModificar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
			frminterfaz.ShowDialog()
			frminterfaz.Dispose()
		End If
	End Sub

	''' <summary>
	''' Customer debit query. Its permission-controlled button is cmdMovimiento, not the cmdMostrar
	''' used by the other report forms.
	''' </summary>
	Private Sub MenuItem99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem99.Click
		Dim frminterfaz As ConsultaDebitoCliente = New ConsultaDebitoCliente
		ModuloCodigo = "ConsultaDebitoCliente"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdMovimiento, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

	''' <summary>
	''' Report form for documents not returned, using the single-button report permission call.
	''' </summary>
	Private Sub MenuItem101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem101.Click
		Dim frminterfaz As RangoDocumentosNoDevueltos = New RangoDocumentosNoDevueltos
		ModuloCodigo = "RangoDocumentosNoDevueltos"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
					frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub
	''' <summary>
	''' Uses the report permission call, passing the form's Button1 as the only controlled button.
	''' </summary>
	Private Sub MenuItem102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim frminterfaz As MigraCuentaCorriente = New MigraCuentaCorriente
		ModuloCodigo = "MigraCuentaCorriente"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.Button1, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

	''' <summary>
	''' Aging report form. Only cmdMostrar is subject to permissions.
	''' </summary>
	Private Sub MenuItem103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem103.Click
		Dim frminterfaz As RangoAntiguedad = New RangoAntiguedad
		ModuloCodigo = "RangoAntiguedad"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

	''' <summary>
	''' Report form for advance collections not yet applied, using the single-button pattern.
	''' </summary>
	Private Sub MenuItem104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem104.Click
		Dim frminterfaz As RangoCobroAdelantadoNoAplicados = New RangoCobroAdelantadoNoAplicados
		ModuloCodigo = "RangoCobroAdelantadoNoAplicados"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

	''' <summary>
	''' The module key here is a descriptive phrase rather than the form's class name, unlike
	''' several handlers above. Both calls receive exactly this text.
	''' </summary>
	Private Sub MenuItem105_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem105.Click
		Dim frminterfaz As RangoExtractoCuentaClientes = New RangoExtractoCuentaClientes
		ModuloCodigo = "Extracto de Cuentas por Cliente"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", _
				 "SISTEMAS", "MODULOUSUARIO", frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub
	''' <summary>
	''' Exchange-difference report. It is keyed by a descriptive phrase and controls only
	''' cmdMostrar.
	''' </summary>
	Private Sub MenuItem106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem106.Click
		Dim frminterfaz As RangoCobroClienteDifCam = New RangoCobroClienteDifCam
		ModuloCodigo = "Diferencia de Cambio"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
					frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub
	''' <summary>
	''' Account statement meant to be given to a customer. It is a separate form and key from the
	''' per-customer statement handler above.
	''' </summary>
	Private Sub MenuItem107_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem107.Click
		Dim frminterfaz As RangoExtractoCuentaParaClientes = New RangoExtractoCuentaParaClientes
		ModuloCodigo = "Extracto de Cuenta para Cliente"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

	''' <summary>
	''' The module key contains accented characters, and both calls receive the text exactly as
	''' written.
	''' </summary>
	Private Sub MenuItem108_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem108.Click
		Dim frminterfaz As RangoDebitosCreditos = New RangoDebitosCreditos
		ModuloCodigo = "Listado Débitos y Créditos"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

	''' <summary>
	''' Document-control report form. It follows the same check, open and single-button permission
	''' order as the other report handlers.
	''' </summary>
	Private Sub MenuItem109_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem109.Click
		Dim frminterfaz As RangoControlDocumentos = New RangoControlDocumentos
		ModuloCodigo = "Rango Control de Documentos"
		If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
			MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
		Else
			AbreForm(frminterfaz)
			If sentfuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
				 frminterfaz.cmdMostrar, EmpCodigo) = False Then
				MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
			End If
		End If
	End Sub

End Class
