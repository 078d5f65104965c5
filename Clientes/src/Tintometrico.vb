' Keeps the current company's tintometric records in a Windows form, one record at a time: browse,
' search, create, modify, delete and print. The form has a gradient background, and its two
' colours and the window state are read from ElriVo.xml at Load and written back at Closing.
' dtCodigo holds the record keys fetched through SentTintometrico, and the BindingContext position
' on that table picks the current record. AsignarDataBinds binds TextBox100.Tag to that position,
' fetches the record's detail into dtDescripcion, copies it into the controls through temporary
' bindings and then removes the bindings, so the controls hold plain values. CargarDatos starts
' True and is set again after delete, cancel and insert, which makes the next VerificarDatos
' refetch the key list. HabilitarBotones and DeshabilitarBotones switch between browse and edit
' modes, and the caption of cmdGrabar decides whether Grabar inserts or updates.
Imports System.IO
Imports System.Xml
Imports System.Reflection
Imports LaMarvin.Windows.Forms
Imports System.Drawing.Drawing2D
Imports SentTintometrico
Imports System.Data
Imports SentInformes
Imports Funcion
Imports System.ComponentModel

Partial Public Class Tintometrico
    ''' <summary>
    ''' One data-access instance serves every fetch, insert, update and delete on this form. The
    ''' field has the same name as its namespace, so the type is written fully qualified.
    ''' </summary>
    Dim SentTintometrico As New SentTintometrico.SentTintometrico()
    ''' <summary>
    ''' List of record keys for the company, read through its CODTINTOMETRICO column. The
    ''' BindingContext position on this table is the form's notion of "current record". Texto
    ''' creates it empty, and VerificarDatos replaces it with a new table on each reload.
    ''' </summary>
    Dim dtCodigo As DataTable
    ''' <summary>
    ''' Detail row of the one record on screen. AsignarDataBinds and AsignarDataBindsBuscar replace
    ''' it each time, and the form stays bound to it only while values are copied into the controls.
    ''' </summary>
    Dim dtDescripcion As DataTable
    ''' <summary>
    ''' When True, the next VerificarDatos refetches dtCodigo and shows its first record. It starts
    ''' True so the first VerificarDatos in Load fills the list, and is cleared after each reload so
    ''' navigation reuses the same list.
    ''' </summary>
    Dim CargarDatos As Boolean = True
    ''' <summary>
    ''' Path of a file that VerificarDatos and LimpiarDatabinds try to delete; any error from that
    ''' delete is caught and ignored.
    ''' </summary>
    Dim direccionTemporal As String = ""

    ''' <summary>
    ''' Color.Name text of the top-left and bottom-right gradient pickers. ColorChanged keeps these
    ''' up to date, and _Closing writes them to the TintometricoColor1 and TintometricoColor2 keys.
    ''' </summary>
    Private Color1 As String
    Private Color2 As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Refresh invalidates the form, so OnPaintBackground repaints with the new colour. The two
    ''' names are then stored for saving when the form closes.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Replaces the plain background with a diagonal gradient from TopLeftColor to
    ''' BottomRightColor, stretched over the whole client area. A zero-sized client rectangle, as
    ''' when the form is minimised, makes the LinearGradientBrush constructor throw. The empty Catch
    ''' then skips painting for that pass instead of failing the paint.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim lgBrush As Brush = Nothing
        Try
            lgBrush = New LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(lgBrush, Me.ClientRectangle)
        Catch
        Finally
            ' The brush holds a GDI+ handle, so it is disposed in Finally. lgBrush is still
            ' Nothing when the constructor threw, which the check allows for.
            If Not lgBrush Is Nothing Then lgBrush.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The gradient is scaled to the client rectangle, so after a resize the whole form must
    ''' repaint. Without this, only newly exposed areas would redraw, and the old and new gradients
    ''' would meet in visible seams.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Reads ElriVo.xml from the assembly's folder. Under configuration/Usuario, each add element
    ''' has a key and a value. The key equal to the form name holds the window state ("1" means
    ''' maximised, anything else normal), and the form name plus "Color1" or "Color2" holds a
    ''' background colour. For this form those keys are "Tintometrico", "TintometricoColor1" and
    ''' "TintometricoColor2". A missing file or missing configuration/Usuario element raises an
    ''' exception here.
    ''' </summary>
    Private Sub Configuraciones()
        ' The settings file is found next to the running assembly, not in the working directory.
        ' For example, an assembly at C:\App\Clientes.dll gives C:\App\ElriVo.xml.
        Dim Ensamblado As Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim Ubicacion As String = Ensamblado.Location
        Dim retorno As String
        retorno = Ubicacion
        retorno = IO.Path.GetDirectoryName(Ubicacion)
        Dim MyFileInfo As New System.IO.FileInfo(retorno + "\" + "ElriVo.xml")
        Dim XML As New XmlDocument
        XML.Load(MyFileInfo.FullName)
        Dim nodo As XmlNode
        Dim enum1 As System.Collections.IEnumerator = Nothing
        Try
            ' Walks the direct children of configuration/Usuario in document order. When the same
            ' key appears twice, the later element wins.
            enum1 = XML.Item("configuration").Item("Usuario").GetEnumerator
            While enum1.MoveNext
                nodo = CType(enum1.Current, XmlNode)
                ' Only add elements are read; comments, whitespace and other child nodes are
                ' skipped.
                If nodo.Name = "add" Then
                    ' GetNamedItem returns Nothing for a missing attribute, so an add element
                    ' without key or value makes the .Value access throw and stops reading the
                    ' rest of the file.
                    If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString Then
                        If nodo.Attributes.GetNamedItem("value").Value = "1" Then
                            Me.WindowState = FormWindowState.Maximized
                        Else
                            Me.WindowState = FormWindowState.Normal
                        End If
                    End If

                    If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color1" Then
                        ' Colours are stored as Color.Name text and read back with ColorDesdeNombre.
                        TopLeftColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                    End If
                    ' Same lookup as Color1, for the bottom-right picker.
                    If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color2" Then
                        BottomRightColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                    End If
                End If
            End While
        Finally
            ' The enumerator is disposed only if it implements IDisposable; this also covers an
            ' exception thrown inside the loop.
            If TypeOf enum1 Is IDisposable Then _
                TryCast(enum1, IDisposable).Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors Configuraciones in reverse: it loads ElriVo.xml again, overwrites the value of the
    ''' matching add elements and saves the document. It only updates elements that already exist. A
    ''' key missing from the file is not created, so the three keys must be present for the settings
    ''' to persist.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Ensamblado As Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim Ubicacion As String = Ensamblado.Location

        Dim retorno As String
        retorno = Ubicacion
        retorno = IO.Path.GetDirectoryName(Ubicacion)

        Dim MyFileInfo As New System.IO.FileInfo(retorno + "\" + "ElriVo.xml")
        Dim XML As New XmlDocument
        XML.Load(MyFileInfo.FullName)
        Dim nodo As XmlNode
        Dim enum1 As System.Collections.IEnumerator = Nothing

        Try
            enum1 = XML.Item("configuration").Item("Usuario").GetEnumerator
            While enum1.MoveNext
                nodo = CType(enum1.Current, XmlNode)
                If nodo.Name = "add" Then
                    If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString Then
                        ' Any state other than Maximized, including Minimized, is written as "0".
                        ' Configuraciones reads anything other than "1" as Normal.
                        If Me.WindowState = FormWindowState.Maximized Then
                            nodo.Attributes.GetNamedItem("value").Value = "1"
                        Else
                            nodo.Attributes.GetNamedItem("value").Value = "0"
                        End If
                    End If


                    ' Color1 and Color2 are written as they stand, so these keys receive whatever
                    ' ColorChanged last stored.
                    If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color1" Then
                        nodo.Attributes.GetNamedItem("value").Value = Color1
                    End If

                    If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString + "Color2" Then
                        nodo.Attributes.GetNamedItem("value").Value = Color2
                    End If
                End If
            End While
        Finally
            If TypeOf enum1 Is IDisposable Then _
                TryCast(enum1, IDisposable).Dispose()
        End Try
        ' Save rewrites the whole file at the same path. It is reached only when the loop finished
        ' without an exception.
        XML.Save(MyFileInfo.FullName)

    End Sub

    ''' <summary>
    ''' Browse mode: every command is on except Grabar, because there is no pending input to save.
    ''' </summary>
    Private Sub HabilitarBotones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = True
        cmdEliminar.Enabled = True
        cmdBuscar.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True
        cmdReporte.Enabled = True
    End Sub

    ''' <summary>
    ''' Edit mode: only Grabar and Cancelar stay on, so navigation, search, delete and report cannot
    ''' move away from unsaved input.
    ''' </summary>
    Private Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False
        cmdBuscar.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False
        cmdReporte.Enabled = False
    End Sub

    ''' <summary>
    ''' Needs dtCodigo to exist already, because Rows.Clear runs on the old table before it is
    ''' replaced; Texto creates that table at Load.
    ''' </summary>
    Private Sub VerificarDatos()
        If CargarDatos = True Then
            dtCodigo.Rows.Clear()
            ' The key list is filtered by the company in Principal.EmpCodigo.
            dtCodigo = SentTintometrico.DsRecorrerCodigo(Principal.EmpCodigo)
            ' A DataTable object that was not bound before gets a fresh binding position, so after
            ' a reload the first key is shown.
            AsignarDataBinds()
            ' Cleared so that Primero, Anterior, Siguiente and Ultimo move within the same list
            ' instead of refetching it on each click.
            CargarDatos = False
        End If
        Try
            System.IO.File.Delete(direccionTemporal)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the fields and radio buttons. It sets TextBox100.Tag to 0, which Eliminar, Modificar
    ''' and infTintometrico then read as key 0.
    ''' </summary>
    Private Sub Limpiar()
        TextBox100.Tag = 0
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox6.Text = ""
        Label9.Text = ""
        Label11.Text = ""
        Label14.Text = ""
        rbBase1.Checked = False
        rbBase2.Checked = False
        rbBase3.Checked = False
        rbBase4.Checked = False
        rbBase5.Checked = False
        rbBase6.Checked = False
        rbBase7.Checked = False
        rbMarca8.Checked = False
        rbMarca9.Checked = False
        rbMarca10.Checked = False
        rbMarca11.Checked = False
        rbMarca12.Checked = False
        rbMedida13.Checked = False
        rbMedida14.Checked = False
        rbMedida15.Checked = False
    End Sub

    ''' <summary>
    ''' Clears only the text fields and the two name labels. TextBox100.Tag, Label9 and the radio
    ''' buttons keep their values.
    ''' </summary>
    Public Sub LimpiarDetPrecio()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox6.Text = ""
        Label11.Text = ""
        Label14.Text = ""
    End Sub

    ''' <summary>
    ''' Must run first in Load. It creates the two tables that later Rows.Clear calls work on, and
    ''' it sets the "&amp;Grabar" caption that Grabar compares to choose an insert.
    ''' </summary>
    Private Sub Texto()
        dtCodigo = New DataTable("CODIGO")
        dtDescripcion = New DataTable("DESCRIPCION")
        cmdNuevo.Text = "&Nuevo"
        cmdModificar.Text = "&Modificar"
        cmdGrabar.Text = "&Grabar"
        cmdCancelar.Text = "&Cancelar"
        cmdEliminar.Text = "&Eliminar"
        cmdBuscar.Text = "&Buscar"
        cmdPrimero.Text = "&Primero"
        cmdAnterior.Text = "&Anterior"
        cmdSiguiente.Text = "&Siguiente"
        cmdUltimo.Text = "&Ultimo"
        ' Escape handling for the whole form goes through Salir.
        AddHandler KeyPress, AddressOf Salir
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub rbBase1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase1.CheckedChanged

    End Sub

    Private Sub rbMarca11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMarca11.CheckedChanged

    End Sub

    Private Sub rbMedida13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMedida13.CheckedChanged

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The order matters. Texto creates the tables, Limpiar and HabilitarBotones set up browse
    ''' mode, Configuraciones applies the saved window state and colours, and VerificarDatos, with
    ''' CargarDatos still True, loads the key list and shows the first record. An exception from
    ''' reading ElriVo.xml ends Load before VerificarDatos runs.
    ''' </summary>
    Private Sub Tintometrico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Texto()
        Limpiar()
        HabilitarBotones()
        Configuraciones()
        VerificarDatos()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Eliminar()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
    End Sub

    ''' <summary>
    ''' Each navigation button moves the list position and then returns the form to browse mode.
    ''' </summary>
    Private Sub cmdPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        Primero()
        HabilitarBotones()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Anterior()
        HabilitarBotones()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        Siguiente()
        HabilitarBotones()
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        Ultimo()
        HabilitarBotones()
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Buscar()
    End Sub

    Private Sub cmdReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReporte.Click
        infTintometrico()
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Modificar()
    End Sub

    ''' <summary>
    ''' Enters edit mode with blank fields and TextBox100.Tag set to 0. The cmdGrabar caption is
    ''' left as "&amp;Grabar", so the next Grabar inserts.
    ''' </summary>
    Public Sub Nuevo()
        Try
            DeshabilitarBotones()
            Limpiar()
            cmdBuscar.Focus()
        Catch ex As Exception
            Mensaje("Ha ocurrido un error grave!!")
        Finally

        End Try
    End Sub

    Private Sub Buscar()
        ' Opens the shared search over TINTOMETRICO joined to clientes and preparador, filtered by
        ' the company. The chosen key comes back through Campo_clave_tablas.
        Buscar_Tabla("TINTOMETRICO T inner join clientes c on t.codcliente= c.codcliente inner join preparador p on t.codpreparador = p.codpreparador", " T.OBSERVACION", "CODTINTOMETRICO", "CODIGOCOLOR", "Buscar Tintometrico", " T.CODEMPRESA =  ", "", "", "C.NUMCLIENTE", "CODIGO CLIENTE", "P.NUMPREPARADOR", "CODIGO PREPARADOR", "T.FECHATINTOMETRICO", "FECHA", "", "", "")

        ' A key of 0 means nothing was picked, and the form is left as it was.
        If Campo_clave_tablas = 0 Then
            Exit Sub
        End If

        ' The found key becomes the current record key used by Eliminar, Modificar, Grabar Mod.
        ' and the report. The dtCodigo position is not moved, so later navigation continues from
        ' the position held before the search.
        TextBox100.Tag = Campo_clave_tablas

        AsignarDataBindsBuscar(Campo_clave_tablas)
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Does the same as AsignarDataBinds, except that the key comes from the argument instead of
    ''' the current dtCodigo row. The key arrives as a string and is converted back with CLng, which
    ''' throws on non-numeric text.
    ''' </summary>
    Private Sub AsignarDataBindsBuscar(ByVal parametro_busqueda As String)

        ' Old bindings are removed first. Adding a second binding to the same property of a
        ' control throws an ArgumentException.
        LimpiarDatabinds()
        dtDescripcion.Rows.Clear()

        dtDescripcion = SentTintometrico.DsRecorrerDescripcion(CLng(parametro_busqueda))

        ' Each control takes the value of dtDescripcion's first row. Text and TAG are bound
        ' separately where the display value and the stored key differ, as with customer number
        ' and customer code.
        TextBox1.DataBindings.Add(New Binding("Text", dtDescripcion, "CODIGOCOLOR"))
        TextBox1.DataBindings.Add(New Binding("TAG", dtDescripcion, "CODIGOCOLOR"))
        TextBox3.DataBindings.Add(New Binding("Text", dtDescripcion, "OBSERVACION"))
        TextBox2.DataBindings.Add(New Binding("Text", dtDescripcion, "MONTO"))
        TextBox4.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMCLIENTE"))
        TextBox4.DataBindings.Add(New Binding("TAG", dtDescripcion, "CODCLIENTE"))
        Label11.DataBindings.Add(New Binding("Text", dtDescripcion, "APELLIDO"))
        TextBox6.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMPREPARADOR"))
        Label14.DataBindings.Add(New Binding("Text", dtDescripcion, "DESPREPARADOR"))
        TextBox101.DataBindings.Add(New Binding("TAG", dtDescripcion, "BASE"))
        TextBox101.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMBASE"))
        TextBox102.DataBindings.Add(New Binding("TAG", dtDescripcion, "MARCA"))
        TextBox102.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMMARCA"))
        TextBox103.DataBindings.Add(New Binding("TAG", dtDescripcion, "MEDIDA"))
        TextBox103.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMMEDIDA"))


        ' The radio buttons follow the bound text, compared as strings: "1" to "7" check rbBase1
        ' to rbBase7. Any other text leaves the base buttons as they were.
        If TextBox101.Text = "1" Then
            rbBase1.Checked = True
        ElseIf TextBox101.Text = "2" Then
            rbBase2.Checked = True
        ElseIf TextBox101.Text = "3" Then
            rbBase3.Checked = True
        ElseIf TextBox101.Text = "4" Then
            rbBase4.Checked = True
        ElseIf TextBox101.Text = "5" Then
            rbBase5.Checked = True
        ElseIf TextBox101.Text = "6" Then
            rbBase6.Checked = True
        ElseIf TextBox101.Text = "7" Then
            rbBase7.Checked = True
        End If
        ' Marca is matched by exact text: "10" checks rbMarca8, "55" checks rbMarca9, "40" checks
        ' rbMarca10 and "25" checks rbMarca12.
        If TextBox102.Text = "10" Then
            rbMarca8.Checked = True
        ElseIf TextBox102.Text = "55" Then
            rbMarca9.Checked = True
        ElseIf TextBox102.Text = "40" Then
            rbMarca10.Checked = True
        ElseIf TextBox102.Text = "25" Then
            rbMarca12.Checked = True

        End If
        ' Medida is compared with zero-padded text, so "002" matches but "2" does not.
        If TextBox103.Text = "002" Then
            rbMedida13.Checked = True
        ElseIf TextBox103.Text = "003" Then
            rbMedida14.Checked = True
        ElseIf TextBox103.Text = "004" Then
            rbMedida15.Checked = True
        End If

        ' Bindings are removed once the values are copied. The controls keep those values, so user
        ' edits do not write back into dtDescripcion and the next binding pass starts clean.
        LimpiarDatabinds()
        HabilitarBotones()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    ''' <summary>
    ''' Edit mode for the record on screen, with the colour code locked. The caption "&amp;Grabar
    ''' Mod." is what makes Grabar send an update instead of an insert.
    ''' </summary>
    Private Sub Modificar()

        TextBox1.ReadOnly = True
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar Mod."

    End Sub

    Public Sub Eliminar()

        If MsgBox("¿Está seguro de eliminar este registro?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Eliminar") = MsgBoxResult.Yes Then
            ' The delete uses the key in TextBox100.Tag and the company. Val turns a missing or
            ' non-numeric tag into 0.
            If SentTintometrico.EliminarTodo(CLng(Val(TextBox100.Tag)), EmpCodigo) = True Then
                Limpiar()
                ' The list is refetched so the deleted key disappears, and the first remaining
                ' record is shown.
                CargarDatos = True
                VerificarDatos()
                Mensaje("Registro Eliminado")
            Else
                Mensaje("Registro no fue Eliminado")
            End If
        End If
        cmdNuevo.Focus()

    End Sub

    ''' <summary>
    ''' Leaves edit mode without saving. It unlocks TextBox1, restores the insert caption, refetches
    ''' the key list and shows its first record.
    ''' </summary>
    Public Sub Cancelar()

        TextBox1.ReadOnly = False
        cmdGrabar.Text = "&Grabar"
        HabilitarBotones()
        CargarDatos = True
        Limpiar()
        VerificarDatos()
        HabilitarBotones()
    End Sub

    ''' <summary>
    ''' VerificarDatos refetches only when CargarDatos is set; otherwise the existing list is
    ''' reused.
    ''' </summary>
    Public Sub Primero()
        VerificarDatos()
        BindingContext(dtCodigo).Position = 0
        AsignarDataBinds()

    End Sub

    Public Sub Anterior()
        VerificarDatos()
        ' The binding position is clamped to the valid range. At position 0, Anterior stays on the
        ' first record and shows it again.
        BindingContext(dtCodigo).Position -= 1
        AsignarDataBinds()
        HabilitarBotones()
    End Sub

    Public Sub Siguiente()
        VerificarDatos()
        ' Also clamped. With 5 keys at position 4, adding 1 leaves the position at 4, so the last
        ' record is shown again.
        BindingContext(dtCodigo).Position += 1
        AsignarDataBinds()
    End Sub

    Public Sub Ultimo()
        VerificarDatos()
        ' Count - 1 is the last index, for example 4 when there are 5 keys.
        BindingContext(dtCodigo).Position = BindingContext(dtCodigo).Count() - 1

        AsignarDataBinds()
    End Sub

    ''' <summary>
    ''' Does nothing when no colour code is on screen. Otherwise it clears the detail fields but
    ''' keeps the current key and radio buttons.
    ''' </summary>
    Public Sub NuevoPrecio()
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        GroupBox1.Refresh()
        LimpiarDetPrecio()
        GroupBox1.Focus()
    End Sub

    Private Sub AsignarDataBinds()

        LimpiarDatabinds()

        ' Binding Tag to dtCodigo copies the CODTINTOMETRICO of the row at the current position
        ' into TextBox100.Tag.
        TextBox100.DataBindings.Add(New Binding("Tag", dtCodigo, "CODTINTOMETRICO"))

        dtDescripcion.Rows.Clear()

        ' That key, converted with Val and then CLng, fetches the detail row; an empty tag gives
        ' key 0.
        dtDescripcion = SentTintometrico.DsRecorrerDescripcion(CLng(Val(TextBox100.Tag)))

        TextBox1.DataBindings.Add(New Binding("Text", dtDescripcion, "CODIGOCOLOR"))
        TextBox1.DataBindings.Add(New Binding("TAG", dtDescripcion, "CODIGOCOLOR"))
        TextBox3.DataBindings.Add(New Binding("Text", dtDescripcion, "OBSERVACION"))
        TextBox2.DataBindings.Add(New Binding("Text", dtDescripcion, "MONTO"))
        TextBox4.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMCLIENTE"))
        TextBox4.DataBindings.Add(New Binding("TAG", dtDescripcion, "CODCLIENTE"))
        Label11.DataBindings.Add(New Binding("Text", dtDescripcion, "APELLIDO"))
        TextBox6.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMPREPARADOR"))
        Label14.DataBindings.Add(New Binding("Text", dtDescripcion, "DESPREPARADOR"))
        TextBox101.DataBindings.Add(New Binding("TAG", dtDescripcion, "BASE"))
        TextBox101.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMBASE"))
        TextBox102.DataBindings.Add(New Binding("TAG", dtDescripcion, "MARCA"))
        TextBox102.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMMARCA"))
        TextBox103.DataBindings.Add(New Binding("TAG", dtDescripcion, "MEDIDA"))
        TextBox103.DataBindings.Add(New Binding("Text", dtDescripcion, "NUMMEDIDA"))


        ' Same text-to-radio mapping as AsignarDataBindsBuscar. Unmatched text leaves the buttons
        ' unchanged.
        If TextBox101.Text = "1" Then
            rbBase1.Checked = True
        ElseIf TextBox101.Text = "2" Then
            rbBase2.Checked = True
        ElseIf TextBox101.Text = "3" Then
            rbBase3.Checked = True
        ElseIf TextBox101.Text = "4" Then
            rbBase4.Checked = True
        ElseIf TextBox101.Text = "5" Then
            rbBase5.Checked = True
        ElseIf TextBox101.Text = "6" Then
            rbBase6.Checked = True
        ElseIf TextBox101.Text = "7" Then
            rbBase7.Checked = True
        End If
        If TextBox102.Text = "10" Then
            rbMarca8.Checked = True
        ElseIf TextBox102.Text = "55" Then
            rbMarca9.Checked = True
        ElseIf TextBox102.Text = "40" Then
            rbMarca10.Checked = True
        ElseIf TextBox102.Text = "25" Then
            rbMarca12.Checked = True

        End If
        If TextBox103.Text = "002" Then
            rbMedida13.Checked = True
        ElseIf TextBox103.Text = "003" Then
            rbMedida14.Checked = True
        ElseIf TextBox103.Text = "004" Then
            rbMedida15.Checked = True
        End If

        ' This also removes TextBox100's binding. Its Tag keeps the key, so later operations still
        ' know which record is on screen.
        LimpiarDatabinds()
    End Sub

    Private Sub LimpiarDatabinds()

        Me.DataBindings.Clear()
        TextBox101.DataBindings.Clear()
        TextBox102.DataBindings.Clear()
        TextBox103.DataBindings.Clear()
        TextBox100.DataBindings.Clear()
        TextBox1.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TextBox4.DataBindings.Clear()
        Label11.DataBindings.Clear()
        TextBox6.DataBindings.Clear()
        Label14.DataBindings.Clear()
        rbBase1.DataBindings.Clear()
        rbBase2.DataBindings.Clear()
        rbBase3.DataBindings.Clear()
        rbBase4.DataBindings.Clear()
        rbBase5.DataBindings.Clear()
        rbBase6.DataBindings.Clear()
        rbMarca8.DataBindings.Clear()
        rbMarca9.DataBindings.Clear()
        rbMarca10.DataBindings.Clear()
        rbMarca11.DataBindings.Clear()
        rbMarca12.DataBindings.Clear()
        rbMedida13.DataBindings.Clear()
        rbMedida14.DataBindings.Clear()
        rbMedida15.DataBindings.Clear()
        Try
            System.IO.File.Delete(direccionTemporal)
        Catch ex As Exception
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Checks the inputs in screen order and stops at the first one missing, showing a message and
    ''' focusing that control. It then converts the radio choices to codes and inserts or updates
    ''' according to the cmdGrabar caption.
    ''' </summary>
    Private Sub Grabar()
        Dim Base As Integer
        Dim Marca As Integer
        Dim Medida As Integer

        If TextBox1.Text.Trim = "" Then
            Mensaje("Ingrese Código de Color")
            TextBox1.Focus()
            Exit Sub
        End If

        If TextBox3.Text.Trim = "" Then
            Mensaje("Ingrese Observación")
            TextBox3.Focus()
            Exit Sub
        End If
        If TextBox2.Text.Trim = "" Then
            Mensaje("Ingrese Monto")
            TextBox2.Focus()
            Exit Sub
        End If


        If TextBox4.Text.Trim = "" Then
            Mensaje("Ingrese Código de Cliente")
            TextBox4.Focus()
            Exit Sub
        End If
        If TextBox6.Text.Trim = "" Then
            Mensaje("Ingrese Preparador")
            TextBox6.Focus()
            Exit Sub
        End If
        ' At least one base button must be checked; the marca and medida groups are checked the
        ' same way below.
        If rbBase1.Checked = False And rbBase2.Checked = False And rbBase3.Checked = False And rbBase4.Checked = False And rbBase5.Checked = False And rbBase5.Checked = False And rbBase6.Checked = False And rbBase7.Checked = False Then
            Mensaje("Ingrese una Base")
            rbBase1.Focus()
            Exit Sub
        End If
        If rbMarca8.Checked = False And rbMarca9.Checked = False And rbMarca10.Checked = False And rbMarca11.Checked = False And rbMarca12.Checked = False Then
            Mensaje("Ingrese una Marca")
            rbMarca8.Focus()
            Exit Sub
        End If
        If rbMedida13.Checked = False And rbMedida14.Checked = False And rbMedida15.Checked = False Then
            Mensaje("Ingrese una Medida")
            rbMedida13.Focus()
            Exit Sub
        End If

        ' Base is the button number, 1 to 7.
        If rbBase1.Checked = True Then
            Base = 1
        ElseIf rbBase2.Checked = True Then
            Base = 2
        ElseIf rbBase3.Checked = True Then
            Base = 3
        ElseIf rbBase4.Checked = True Then
            Base = 4
        ElseIf rbBase5.Checked = True Then
            Base = 5
        ElseIf rbBase6.Checked = True Then
            Base = 6
        ElseIf rbBase7.Checked = True Then
            Base = 7
        End If

        ' Marca and Medida are zero-based indexes of the checked button. For example, rbMarca10
        ' with rbMedida15 sends Marca 2 and Medida 2.
        If rbMarca8.Checked = True Then
            Marca = 0
        ElseIf rbMarca9.Checked = True Then
            Marca = 1
        ElseIf rbMarca10.Checked = True Then
            Marca = 2
        ElseIf rbMarca11.Checked = True Then
            Marca = 3
        ElseIf rbMarca12.Checked = True Then
            Marca = 4
        End If

        If rbMedida13.Checked = True Then
            Medida = 0
        ElseIf rbMedida14.Checked = True Then
            Medida = 1
        ElseIf rbMedida15.Checked = True Then
            Medida = 2
        End If


        ' "&Grabar" means insert, and any other caption, such as "&Grabar Mod.", means update.
        ' Changing these captions changes which operation runs.
        If cmdGrabar.Text = "&Grabar" Then
            ' CInt on the amount throws InvalidCastException for non-numeric text, and rounds a
            ' fraction to an even number: "12.5" becomes 12. The customer key comes from
            ' TextBox4.Tag through Val, and the returned key is written into TextBox100.Text.
            TextBox100.Text = CStr(SentTintometrico.Insertar(UsuCodigo, EmpCodigo, TextBox1.Text.Trim, TextBox3.Text.Trim, CInt(TextBox2.Text.Trim), CStr(Val(TextBox4.Tag)), TextBox6.Text.Trim, CStr(Base), CStr(Marca), CStr(Medida)))
            ' A returned key of 0 is treated as a failed insert, and the form stays in edit mode.
            If Not CDbl(TextBox100.Text.Trim) = 0 Then
                Mensaje("Registro guardado correctamente")
            Else
                Mensaje("El registro no se ha guardado")
                Exit Sub
            End If
        Else
            ' The update sends the current record key from TextBox100.Tag along with the same
            ' fields as the insert. A result of 0 likewise counts as failure.
            TextBox100.Text = CStr(SentTintometrico.Modificar(UsuCodigo, EmpCodigo, CStr(Val(TextBox100.Tag)), TextBox1.Text.Trim, TextBox3.Text.Trim, CInt(TextBox2.Text.Trim), CStr(Val(TextBox4.Tag)), TextBox6.Text.Trim, CStr(Base), CStr(Marca), CStr(Medida)))
            If Not CDbl(TextBox100.Text.Trim) = 0 Then
                Mensaje("Registro Modificado")
            Else
                Mensaje("Registro No se Modifico")
                Exit Sub
            End If
        End If
        ' After an update, the edited record stays on screen and is not refetched. The caption and
        ' TextBox1 are restored before returning to browse mode.
        If cmdGrabar.Text = "&Grabar Mod." Then
            cmdGrabar.Text = "&Grabar"
            TextBox1.ReadOnly = False
            HabilitarBotones()
            Exit Sub
        Else

            ' After an insert, the key list is refetched and the last row is shown. For example, 5
            ' keys becoming 6 puts the position at 5.
            CargarDatos = True
            Limpiar()

            VerificarDatos()
            HabilitarBotones()
            BindingContext(dtCodigo).Position = BindingContext(dtCodigo).Count() - 1

            AsignarDataBinds()
        End If

    End Sub

    ''' <summary>
    ''' Escape (character 27) closes the form, which runs _Closing and saves the window settings.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Up and Down arrows cycle focus in the order TextBox1, TextBox3, TextBox2, TextBox4,
        ' TextBox6 and back to TextBox1; Up goes the reverse way.
        Select Case e.KeyCode
            Case Keys.Up
                TextBox6.Focus()
            Case Keys.Down
                TextBox3.Focus()
        End Select
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox1.Focus()
            Case Keys.Down
                TextBox2.Focus()
        End Select
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
            Case Keys.Down
                TextBox4.Focus()
        End Select
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
            Case Keys.Down
                TextBox6.Focus()
        End Select
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox1.Focus()
        End Select
    End Sub


    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Characters not found in StringCadena are swallowed by setting Handled. Enter (13) moves
        ' focus to the next field only when it is among the allowed characters.
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox3.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox2.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox4.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        ' Same filter as the other text boxes, except that '*' opens the customer search.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox6.Focus()
            End If
        End If

        ' The '*' test runs after filtering, so the search opens only when '*' is an allowed
        ' character. The '*' itself never reaches the box.
        If KeyAscii = 42 Then
            Buscar_Tabla("CLIENTES", "APELLIDO", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "NOMBRE", "Nombre", "NUMCEDULA", "DNI", "RUC", "RUC", "CONVERT(VARCHAR (10), FECHAINGRESO,103)", "Fecha de Ingreso", "")
            If Not Campo_clave_tablas = 0 Then
                ' A chosen customer puts its key in Tag, its number in Text and its surname and
                ' name in Label11.
                TextBox4.Tag = Campo_clave_tablas
                TextBox4.Text = Campo_numero_tablas
                Label11.Text = funcion.Descripcion_Tabla("RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CLIENTES", "CODCLIENTE", Campo_clave_tablas, EmpCodigo)
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub


    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                cmdGrabar.Focus()
            End If
        End If
        ' '*' opens the preparer search. A chosen preparer fills Tag, Text and Label14 from the
        ' values the search returns.
        If KeyAscii = 42 Then
            Buscar_Tabla("PREPARADOR", "DESPREPARADOR", "CODPREPARADOR", "NUMPREPARADOR", "Buscar Preparador", "", "", "", "", "", "", "", "", "", "", "", "")
            If Not Campo_clave_tablas = 0 Then
                TextBox6.Tag = Campo_clave_tablas
                TextBox6.Text = Campo_numero_tablas
                Label14.Text = Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the customer box, the shared check looks up NUMCLIENTE for the company.
    ''' Whatever text it returns is passed to Mensaje.
    ''' </summary>
    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated

        Dim MensajeError As String
        MensajeError = funcion.validacion_codigo_tabla_dependiente(cmdGrabar, TextBox4, Label11, "CODCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "NUMCLIENTE", CStr(EmpCodigo))
        Mensaje(MensajeError)
    End Sub

    ''' <summary>
    ''' Same check for the preparer number against PREPARADOR.
    ''' </summary>
    Private Sub TextBox6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        Dim MensajeError As String
        MensajeError = funcion.descripcion_rango(TextBox6, Label14, "NUMPREPARADOR", "PREPARADOR", "DESPREPARADOR", CStr(EmpCodigo))
        Mensaje(MensajeError)
    End Sub


    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub rbBase2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase2.CheckedChanged

    End Sub

    Private Sub rbBase3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase3.CheckedChanged

    End Sub

    Private Sub rbBase4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase4.CheckedChanged

    End Sub

    Private Sub rbBase5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase5.CheckedChanged

    End Sub

    Private Sub rbBase6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase6.CheckedChanged

    End Sub


    Private Sub rbMarca8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMarca8.CheckedChanged

    End Sub

    Private Sub rbMarca9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMarca9.CheckedChanged

    End Sub

    Private Sub rbMarca10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMarca10.CheckedChanged

    End Sub


    Private Sub rbMarca12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMarca12.CheckedChanged

    End Sub


    Private Sub rbMedida14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMedida14.CheckedChanged

    End Sub

    Private Sub rbMedida15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMedida15.CheckedChanged

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub rbBase7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase7.CheckedChanged

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

    End Sub

    Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox100_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox100.TextChanged

    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged

    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub Tintometrico_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated

    End Sub

    '-----INFORME TINTOMETRICO-----

    ''' <summary>
    ''' Hands the report the record on screen (its key is TextBox100.Tag).
    ''' </summary>
    Private Sub infTintometrico()
        ' Each call opens a new, non-modal viewer, so several reports can be open at once.
        Ver = New VerInformes
        reporte = New Reportes.infRangoTintometrico
        ' The six leading arguments are passed empty, followed by the company and the current
        ' record key; Val gives key 0 when no record is loaded.
        reporte.SetDataSource(informe.infRangoTinto("", "", "", "", "", "", EmpCodigo, CLng(Val(TextBox100.Tag))))
        ' The group tree pane is hidden, so the report fills the maximised viewer.
        Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Ver.MyCrystalReportViewer1.ReportSource = reporte
        Ver.WindowState = FormWindowState.Maximized
        Ver.Show()
    End Sub
End Class
