' Menu handlers for the cheque screens and a per-PC setting on the MDI main form. Each cheque
' handler creates its form, puts a module name in the shared ModuloCodigo field, and asks
' sentFuncion.Entrar_OpciondeMenu whether the user may enter that module. Only if access is
' allowed does it open the form with AbreForm and then call a sentFuncion permission routine on
' that form's buttons. The remaining handler asks for a PC number and writes it into OndaNet.xml
' in the program's folder.
Imports System.IO
Imports System.Xml

Partial Public Class MdiClientes
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private Sub MenuItem125_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem125.Click
        Dim FrmCambioChequesVarios As New CambioChequesVarios
        ModuloCodigo = "Cambio de Estado de Cheque"
        ' ModuloCodigo is set just before this check, so both the access check and the later
        ' permission call use the name for this menu item. A result of 0 means access is denied,
        ' and the form is never opened.
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(FrmCambioChequesVarios)
            ' The form is already open here, so the permissions act on its live buttons. cmdBuscar
            ' is passed in seven button slots and cmdModificar in the last one. A False result
            ' only shows a message; the form stays open.
            Dim ok As Boolean = sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", FrmCambioChequesVarios.cmdBuscar, FrmCambioChequesVarios.cmdBuscar, FrmCambioChequesVarios.cmdBuscar, FrmCambioChequesVarios.cmdBuscar, FrmCambioChequesVarios.cmdBuscar, FrmCambioChequesVarios.cmdBuscar, FrmCambioChequesVarios.cmdBuscar, FrmCambioChequesVarios.cmdModificar, EmpCodigo)
            If ok = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' This item uses the same module name as MenuItem125, so the same user rights govern both
    ''' screens.
    ''' </summary>
    Private Sub MenuItem126_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem126.Click
        Dim FrmCambioEstadoComisionChequeRecibido As New CambioEstadoComisionChequeRecibido
        ModuloCodigo = "Cambio de Estado de Cheque"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(FrmCambioEstadoComisionChequeRecibido)
            Dim ok As Boolean = sentFuncion.Otorgarpermisos_sin_reporte(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", FrmCambioEstadoComisionChequeRecibido.cmdBuscarCodigo, FrmCambioEstadoComisionChequeRecibido.cmdBuscarCodigo, FrmCambioEstadoComisionChequeRecibido.cmdBuscarCodigo, FrmCambioEstadoComisionChequeRecibido.cmdBuscarCodigo, FrmCambioEstadoComisionChequeRecibido.cmdBuscarCodigo, FrmCambioEstadoComisionChequeRecibido.cmdBuscarCodigo, FrmCambioEstadoComisionChequeRecibido.cmdBuscarCodigo, FrmCambioEstadoComisionChequeRecibido.cmdModificar, EmpCodigo)
            If ok = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Report screens use Otorgarpermisos_reportes, which receives only the form's cmdMostrar
    ''' button instead of the eight button slots above.
    ''' </summary>
    Private Sub MenuItem127_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem127.Click
        Dim FrmRangoChequesCobrados As New RangoChequesCobrados
        ModuloCodigo = "Rango de Cheques Cobrados"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(FrmRangoChequesCobrados)
            Dim ok As Boolean = sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", FrmRangoChequesCobrados.cmdMostrar, EmpCodigo)
            If ok = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub MenuItem128_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' This is the handler wired to MenuItem128.Click.
    ''' </summary>
    Private Sub MenuItem128_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem128.Click
        Dim FrmRangoChequesCambiados As New RangoChequesCambiados
        ModuloCodigo = "Rango de Cheques por Estado"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(FrmRangoChequesCambiados)
            Dim ok As Boolean = sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", FrmRangoChequesCambiados.cmdMostrar, EmpCodigo)
            If ok = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub MenuItem129_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem129.Click
        ' The prompt is prefilled with the current IpMaquina. InputBox returns an empty string
        ' when the user cancels.
        Dim InBox As String = InputBox("Ingrese el Número de PC", "Configuración de PC", IpMaquina)
        ' Only the length is checked, not whether the text is digits. For example, "1234" shows
        ' the warning and asks again, while "12" or "abc" is accepted.
        While InBox.Length > 3
            MessageBox.Show("Solo se permiten 3 digitos")
            InBox = InputBox("Ingrese el Número de PC", "Configuración de PC", IpMaquina)
        End While

        ' An empty entry, from Cancel or a cleared box, leaves both IpMaquina and the file
        ' unchanged.
        If InBox <> "" Then
            ' The in-memory value is updated before the file is written, so it changes even if
            ' loading or saving the XML then fails.
            IpMaquina = InBox
            Dim ensamblado As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Dim FileName As String = ensamblado.Location
            Dim DirectoryPath As String = FileName
            ' The XML file is looked up in the folder of the running assembly, not in the current
            ' working directory.
            DirectoryPath = _
                System.IO.Path.GetDirectoryName(FileName)
            Dim file As System.IO.FileInfo
            Dim doc As XmlDocument
            Dim node As XmlNode
            ' load the OndaNet xml file
            file = New System.IO.FileInfo(DirectoryPath & "\OndaNet.xml")

            doc = New XmlDocument()
            doc.Load(file.FullName)
            ' The file must have a configuration root with a Usuario child element. Only "add"
            ' children whose key attribute is "IpMaquina" get their value attribute replaced, and
            ' all other entries are left as they are. If no entry matches, the document is saved
            ' without changes.
            For Each node In doc("configuration")("Usuario")
                If node.Name = "add" Then
                    If node.Attributes.GetNamedItem("key").Value _
                        = "IpMaquina" Then
                        node.Attributes.GetNamedItem("value").Value _
                            = IpMaquina
                    End If
                End If
            Next
            ' Saving overwrites OndaNet.xml in place with the edited document.
            doc.Save(file.FullName)
        End If


    End Sub

    Private Sub MenuItem130_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem130.Click
        Dim FrmImprimir As New ImprimirChequesCambiados
        ' The printing screen is checked against the same module name as MenuItem128_Click_1,
        ' "Rango de Cheques por Estado".
        ModuloCodigo = "Rango de Cheques por Estado"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(FrmImprimir)
            Dim ok As Boolean = sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", FrmImprimir.cmdMostrar, EmpCodigo)
            If ok = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub MenuItem131_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem131.Click
        Dim FrmResumen As New ResumenChequesCambiados
        ' The summary screen shares the module name "Rango de Cheques Cobrados" with MenuItem127,
        ' so the same rights govern both.
        ModuloCodigo = "Rango de Cheques Cobrados"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = 0 Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
        Else
            AbreForm(FrmResumen)
            Dim ok As Boolean = sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", FrmResumen.cmdMostrar, EmpCodigo)
            If ok = False Then
                MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            End If
        End If
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem123_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem123.Click

    End Sub
#End Region

End Class
