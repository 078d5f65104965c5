' Shows audit history. Rows with a FECHA column are loaded once into dtCodigo. The FECHA of the
' current row is copied into Label1 and used as the key to fetch that date's detail rows into the
' dgDetalle grid. The << and >> buttons move the binding position over dtCodigo and reload the
' details, while Buscar picks a key through MdBuscador and loads its details without moving that
' position. The two gradient background colours are read from ElriVo.xml beside the executable on
' load and written back on close.
Imports System.Data.OleDb
Imports Clientes.Principal
Imports Clientes.Funciones
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource

Public Class HistorialTablas
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Supplies both queries used here: the rows for the company and the detail rows for one key.
    ''' </summary>
    Private objAuditoria As New SentAuditoria.Auditoria
    ''' <summary>
    ''' True until VerificarDatos has filled dtCodigo once; later navigation skips the reload.
    ''' </summary>
    Private CargarDatos As Boolean = True
    Dim i As Integer
    ''' <summary>
    ''' Each detail query replaces this table, so the grid is pointed at it again after every load.
    ''' </summary>
    Dim dtDetalle As DataTable
    ''' <summary>
    ''' Its current position, held by the form's BindingContext, decides which FECHA is shown.
    ''' </summary>
    Dim dtCodigo As DataTable
    ''' <summary>
    ''' Colour names written to ElriVo.xml when the form closes.
    ''' </summary>
    Dim Color1, Color2 As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Repaints so OnPaintBackground redraws the gradient with the new colour.
        Me.Refresh()
        ' The colour names are kept so that _Closing can save them; Configuraciones reads them
        ' back as a colour name or, for a custom colour, as its hexadecimal ARGB value.
        Me.Color1 = TopLeftColor.Color.Name.ToString
        Me.Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)

        Dim brush As Drawing.Brush = Nothing
        Try
            ' ForwardDiagonal runs from the top-left colour to the bottom-right one. An empty
            ' client rectangle, as when minimised, makes the brush constructor throw, and the
            ' Catch then skips painting.
            brush = New Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(brush, Me.ClientRectangle)
        Catch
            ' do nothing cause TOO workaround
        Finally
            If Not (brush Is Nothing) Then
                brush.Dispose()
            End If
        End Try

    End Sub
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Any error while rebuilding the grid style is ignored so that the gradient is still
            ' repainted.
            MakeStyleDetalle()
        Catch ex As Exception

        End Try
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Reads the colours from the add entries under configuration/Usuario. Keys are the form's Name
    ''' followed by Color1 or Color2; a Name of HistorialTablas gives HistorialTablasColor1. A
    ''' missing key leaves the designer colour in place. The file and both elements must exist,
    ''' because nothing here catches a load or lookup failure.
    ''' </summary>
    Private Sub Configuraciones()
        Dim assembly1 As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly

        Dim fi As System.IO.FileInfo = New System.IO.FileInfo(System.IO.Path.GetDirectoryName(assembly1.Location) & "\ElriVo.xml")
        Dim xd As System.Xml.XmlDocument = New System.Xml.XmlDocument
        Dim cr As System.Xml.XmlNode
        ' Stops the document from resolving external resources while loading.
        xd.XmlResolver = Nothing
        xd.Load(fi.FullName)
        For Each cr In xd("configuration")("Usuario")
            If cr.Name = "add" Then
                If cr.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    TopLeftColor.Color = ColorDesdeNombre(cr.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If cr.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    BottomRightColor.Color = ColorDesdeNombre(cr.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
        ' Captures the names in effect after loading, so _Closing writes the current values back
        ' even if the user never changes a colour.
        Me.Color1 = TopLeftColor.Color.Name.ToString
        Me.Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Only add entries that already exist are updated; none are created, so a key missing from the
    ''' file is never persisted. The file is overwritten in place.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim assembly1 As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly

        Dim fi As System.IO.FileInfo = New System.IO.FileInfo(System.IO.Path.GetDirectoryName(assembly1.Location) & "\ElriVo.xml")
        Dim xd As System.Xml.XmlDocument = New System.Xml.XmlDocument
        Dim cr As System.Xml.XmlNode
        xd.XmlResolver = Nothing
        xd.Load(fi.FullName)
        For Each cr In xd("configuration")("Usuario")
            If cr.Name = "add" Then
                If cr.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    cr.Attributes.GetNamedItem("value").Value = Me.Color1
                End If
                If cr.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    cr.Attributes.GetNamedItem("value").Value = Me.Color2
                End If
            End If
        Next

        xd.Save(fi.FullName)
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' 27 is the Escape character code, so Escape closes the form; Texto attaches this handler
        ' to KeyPress.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs the company query only once. The old rows are cleared before the table is replaced, and
    ''' AsignarDataBinds then shows the new table's current row.
    ''' </summary>
    Private Sub VerificarDatos()
        If CargarDatos = True Then
            ' Needs the placeholder table that Texto creates; on the first call it is still empty.
            dtCodigo.Rows.Clear()
            dtCodigo = objAuditoria.DsRecorrerCodigoTablas(Principal.EmpCodigo)
            Call AsignarDataBinds()
            CargarDatos = False
        End If
    End Sub

    ''' <summary>
    ''' Needs dtDetalle from MakeTableDetalle. Clearing TableStyles leaves the grid unstyled until
    ''' MakeStyleDetalle runs again.
    ''' </summary>
    Private Sub Limpiar()

        Label1.Text = ""
        dtDetalle.Rows.Clear()
        dgDetalle.DataSource = Nothing
        dgDetalle.TableStyles.Clear()

    End Sub
    Private Sub Texto()
        ' Empty placeholder so VerificarDatos can clear its rows before the real table arrives.
        dtCodigo = New DataTable("CODIGO")
        Call MakeTableDetalle()
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Label1.ForeColor = System.Drawing.Color.IndianRed

        cmdAnterior.Text = "<<"
        cmdSiguiente.Text = ">>"
        cmdBuscar.Text = "&Buscar"
        cmdAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        cmdSiguiente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        cmdAnterior.ForeColor = System.Drawing.Color.SteelBlue
        cmdSiguiente.ForeColor = System.Drawing.Color.SteelBlue
        cmdBuscar.ForeColor = System.Drawing.Color.SteelBlue

        Tool1.SetToolTip(cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool1.SetToolTip(cmdSiguiente, "Se ubica en el siguiente registro al actual")

        AddHandler KeyPress, AddressOf Salir
    End Sub

    ''' <summary>
    ''' The order matters: Texto creates the tables that Limpiar and VerificarDatos clear, and the
    ''' colours are loaded before the first data load.
    ''' </summary>
    Private Sub _Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Call Texto()
        Call Limpiar()
        Call Configuraciones()
        Call VerificarDatos()
    End Sub
    Private Sub cmdAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Call Anterior()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        Call Siguiente()
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Call Buscar()
    End Sub

    Private Sub Anterior()
        VerificarDatos()
        ' BindingContext hands back the same currency manager for dtCodigo each time, so the
        ' position survives AsignarDataBinds removing Label1's binding. The manager keeps Position
        ' within the rows, so << on the first row stays there.
        With Me.BindingContext(dtCodigo)
            .Position -= 1
        End With
        Call AsignarDataBinds()

    End Sub

    Private Sub Siguiente()
        VerificarDatos()
        ' One row forward; on the last row the position stays where it is.
        With Me.BindingContext(dtCodigo)
            .Position += 1
        End With
        Call AsignarDataBinds()
    End Sub
    Private Sub Buscar()
        ' The search runs over AUDITORIATABLAS with FECHA converted to text by SQL Server style
        ' 103 (dd/mm/yyyy).
        MdBuscador.Buscar_Tabla("AUDITORIATABLAS", "TABLA", "CONVERT(VARCHAR(10),FECHA,103)", "CONVERT(VARCHAR(10),FECHA,103)", "Buscar Archivo", "EMPRESA = ", "", "", "", "", "", "", "", "", "", "", "")
        ' A result of "0" is treated as no selection, and the label and grid keep their contents.
        ' dtCodigo's position is not moved, so << and >> carry on from the row shown before the
        ' search.
        If MdBuscador.Campo_clave_tablas <> "0" Then
            Label1.Text = MdBuscador.Campo_clave_tablas
            Call AsignarDataBindsBuscar(MdBuscador.Campo_clave_tablas)
        End If
    End Sub
    ''' <summary>
    ''' Binding Label1.Text to FECHA copies the current dtCodigo row's value into the label, which
    ''' then serves as the detail key. The bindings are removed at the end, so the label keeps that
    ''' text and later position changes do not rewrite it until this runs again.
    ''' </summary>
    Private Sub AsignarDataBinds()
        Me.DataBindings.Clear()
        Label1.DataBindings.Clear()
        Label1.DataBindings.Add(New System.Windows.Forms.Binding("Text", dtCodigo, "FECHA"))
        dtDetalle.Rows.Clear()
        Try
            ' If the query throws, the error is shown and dtDetalle remains the emptied previous
            ' table, so the Finally branch clears the grid.
            dtDetalle = objAuditoria.DsRecorrerDescripcionTablas(Label1.Text, Principal.EmpCodigo)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The style is rebuilt after every load because the empty branch, like Limpiar, clears
            ' TableStyles.
            MakeStyleDetalle()
            If dtDetalle.Rows.Count <> 0 Then
                dgDetalle.DataSource = dtDetalle
                ' Selects the first cell of the last row; with 5 rows that is cell (4, 0).
                Dim fila As Integer = (dtDetalle.Rows.Count - 1)
                Dim miGrillaIterador As New DataGridCell(fila, 0)
                dgDetalle.CurrentCell = miGrillaIterador
                cmdSiguiente.Focus()

            Else
                dgDetalle.TableStyles.Clear()
                dgDetalle.DataSource = Nothing
            End If
        End Try
        Me.DataBindings.Clear()
        Label1.DataBindings.Clear()
    End Sub
    ''' <summary>
    ''' Same load as AsignarDataBinds, but the key comes from the search result and focus goes to
    ''' cmdBuscar. dtCodigo and its position are untouched.
    ''' </summary>
    Private Sub AsignarDataBindsBuscar(ByVal parametro As String)
        Me.DataBindings.Clear()
        Label1.DataBindings.Clear()
        dtDetalle.Clear()
        dtDetalle.Rows.Clear()
        Try
            dtDetalle = objAuditoria.DsRecorrerDescripcionTablas(parametro, Principal.EmpCodigo)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            MakeStyleDetalle()
            If dtDetalle.Rows.Count <> 0 Then
                dgDetalle.DataSource = dtDetalle
                Dim fila As Integer = (dtDetalle.Rows.Count - 1)
                Dim miGrillaIterador As New DataGridCell(fila, 0)
                dgDetalle.CurrentCell = miGrillaIterador
                cmdBuscar.Focus()

            Else
                dgDetalle.TableStyles.Clear()
                dgDetalle.DataSource = Nothing
            End If
        End Try
        Me.DataBindings.Clear()
        Label1.DataBindings.Clear()
    End Sub
    Private Sub MakeTableDetalle()
        ' The table name AUDITORIA is what the grid style's MappingName matches, and the six
        ' column names match those of the column styles.
        dtDetalle = New DataTable("AUDITORIA")
        dtDetalle.Clear()

        Dim coHora As New DataColumn("HORAABM", GetType(System.String))
        Dim coArchivo As New DataColumn("ARCHIVO", GetType(System.String))
        Dim coCodigo As New DataColumn("CODIGO", GetType(System.String))
        Dim coDescripcion As New DataColumn("DESCRIPCION", GetType(System.String))
        Dim coUsuario As New DataColumn("USUARIO", GetType(System.String))
        Dim coABM As New DataColumn("ABM", GetType(System.String))

        dtDetalle.Columns.Add(coHora)
        dtDetalle.Columns.Add(coArchivo)
        dtDetalle.Columns.Add(coCodigo)
        dtDetalle.Columns.Add(coDescripcion)
        dtDetalle.Columns.Add(coUsuario)
        dtDetalle.Columns.Add(coABM)

    End Sub
    ''' <summary>
    ''' The DataGrid applies this read-only, unsortable style only to a source table named
    ''' AUDITORIA. The six column widths add up to 1115 pixels (55+200+200+400+150+110).
    ''' </summary>
    Private Sub MakeStyleDetalle()
        Dim grdTablaEstiloTable As New DataGridTableStyle
        Dim grdColumnaEstiloText As DataGridTextBoxColumn

        grdTablaEstiloTable.MappingName = "AUDITORIA"
        grdTablaEstiloTable.AlternatingBackColor = Color.LightGray
        grdTablaEstiloTable.AllowSorting = False

        grdColumnaEstiloText = New DataGridTextBoxColumn
        grdColumnaEstiloText.MappingName = "HORAABM"
        grdColumnaEstiloText.HeaderText = "Hora"
        grdColumnaEstiloText.Width = 55
        grdColumnaEstiloText.ReadOnly = True
        grdTablaEstiloTable.GridColumnStyles.Add(grdColumnaEstiloText)

        grdColumnaEstiloText = New DataGridTextBoxColumn
        grdColumnaEstiloText.MappingName = "ARCHIVO"
        grdColumnaEstiloText.HeaderText = "Archivo"
        grdColumnaEstiloText.Width = 200
        grdColumnaEstiloText.ReadOnly = True
        grdTablaEstiloTable.GridColumnStyles.Add(grdColumnaEstiloText)

        grdColumnaEstiloText = New DataGridTextBoxColumn
        grdColumnaEstiloText.MappingName = "CODIGO"
        grdColumnaEstiloText.HeaderText = "Código"
        grdColumnaEstiloText.Width = 200
        grdColumnaEstiloText.ReadOnly = True
        grdTablaEstiloTable.GridColumnStyles.Add(grdColumnaEstiloText)

        grdColumnaEstiloText = New DataGridTextBoxColumn
        grdColumnaEstiloText.MappingName = "DESCRIPCION"
        grdColumnaEstiloText.HeaderText = "Descripción"
        grdColumnaEstiloText.Width = 400
        grdColumnaEstiloText.ReadOnly = True
        grdTablaEstiloTable.GridColumnStyles.Add(grdColumnaEstiloText)

        grdColumnaEstiloText = New DataGridTextBoxColumn
        grdColumnaEstiloText.MappingName = "USUARIO"
        grdColumnaEstiloText.HeaderText = "Usuario"
        grdColumnaEstiloText.Width = 150
        grdColumnaEstiloText.ReadOnly = True
        grdTablaEstiloTable.GridColumnStyles.Add(grdColumnaEstiloText)

        grdColumnaEstiloText = New DataGridTextBoxColumn
        grdColumnaEstiloText.MappingName = "ABM"
        grdColumnaEstiloText.HeaderText = "Acción"
        grdColumnaEstiloText.Width = 110
        grdColumnaEstiloText.ReadOnly = True
        grdTablaEstiloTable.GridColumnStyles.Add(grdColumnaEstiloText)

        grdTablaEstiloTable.SelectionBackColor = Color.PaleGreen
        grdTablaEstiloTable.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        dgDetalle.TableStyles.Clear()
        dgDetalle.TableStyles.Add(grdTablaEstiloTable)
        dgDetalle.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Clicking or scrolling the grid hands focus back to the &gt;&gt; button.
    ''' </summary>
    Private Sub dgDetalle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgDetalle.MouseUp
        cmdSiguiente.Focus()
    End Sub
    Private Sub dgDetalle_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgDetalle.Scroll
        cmdSiguiente.Focus()
    End Sub

End Class
