' Shows the audit history of movements for the current company, one date at a time. dtCodigo holds
' rows with a FECHA column. The binding position over dtCodigo picks one row, whose FECHA text
' goes into Label1 and is used to fetch that date's detail rows into dtDetalle for the read-only
' grid dgDetalle. Load must run Texto, Limpiar, Configuraciones and VerificarDatos in that order,
' because Texto creates both tables that the later steps clear. The gradient background colours
' are read from ElriVo.xml on load and written back to it on closing.
Option Strict Off
Option Explicit On 

Imports System.Drawing.Drawing2D
Imports System.Xml
Imports System.IO
Imports System.Reflection

Public Class HistorialMovimientos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Supplies both tables: the date list for navigation and the detail rows for one date.
    ''' </summary>
    Dim sentAuditoria As New SentAuditoria.Auditoria
    ''' <summary>
    ''' Stays True until the date list is first fetched, so VerificarDatos queries it once and later
    ''' navigation reuses the same table and position.
    ''' </summary>
    Dim CargarDatos As Boolean = True
    Dim i As Integer

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Starts as the empty AUDITORIA table from MakeTableDetalle and is then replaced by each
    ''' fetched table; the grid style is tied to the name AUDITORIA.
    ''' </summary>
    Dim dtDetalle As DataTable
    Dim dtCodigo As DataTable
    ''' <summary>
    ''' Colour names kept in step with the two pickers so _Closing can save them without reading the
    ''' pickers again.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, _
        BottomRightColor.ColorChanged
        ' Refresh makes OnPaintBackground redraw the gradient with the new colours. Color.Name
        ' gives a known colour's name, or a hex ARGB string for a custom colour.
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim Brush As Drawing.Brush
        Try
            ' ForwardDiagonal runs the gradient from top-left to bottom-right. The empty Catch
            ' absorbs brush failures, such as a zero-sized client area when the window is
            ' minimized.
            Brush = New LinearGradientBrush(ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(Brush, ClientRectangle)
        Catch

        Finally
            ' Brush is still Nothing when its constructor threw, so it is checked before Dispose.
            If Not Brush Is Nothing Then
                Brush.Dispose()
            End If
        End Try
    End Sub

    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Rebuilds the grid style and ignores any error so a resize never raises. The repaint
            ' stretches the gradient to the new size.
            MakeStyleDetalle()
        Catch ex As Exception
        End Try
        Me.Refresh()
    End Sub


#End Region
    ''' <summary>
    ''' This reads ElriVo.xml next to the executable. It looks at configuration/Usuario "add" nodes
    ''' keyed by form name plus suffix, for example "HistorialMovimientosColor1". Load throws if the
    ''' file is missing.
    ''' </summary>
    Private Sub Configuraciones()
        Dim ExecutingAssembly As Assembly = Assembly.GetExecutingAssembly()
        Dim UrlFichero As String = ExecutingAssembly.Location
        Dim DirectorioTrabajo As String = UrlFichero
        DirectorioTrabajo = Path.GetDirectoryName(UrlFichero)
        Dim MiXmlFile As New FileInfo(DirectorioTrabajo & "\ElriVo.xml")
        Dim MiXmlDocument As New XmlDocument()
        ' With no resolver, no external DTDs or entities are fetched while the file is parsed.
        MiXmlDocument.XmlResolver = Nothing
        MiXmlDocument.Load(MiXmlFile.FullName)
        Dim myNode As XmlNode
        ' The element indexers return the first child with that name. If configuration or Usuario
        ' is absent they return Nothing, and the loop throws.
        For Each myNode In MiXmlDocument("configuration")("Usuario")
            If myNode.Name = "add" Then
                If myNode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    TopLeftColor.Color = ColorDesdeNombre(myNode.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If myNode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    BottomRightColor.Color = ColorDesdeNombre(myNode.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
        ' Read back from the pickers so both names are set even when no key matched and the
        ' designer colours remain.
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Rewrites only existing add entries whose key matches this form. Missing keys are never
    ''' created, so colours for a form without entries are not persisted. Save overwrites the whole
    ''' file.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim ExecutingAssembly As Assembly = Assembly.GetExecutingAssembly()
        Dim UrlFichero As String = ExecutingAssembly.Location
        Dim DirectorioTrabajo As String = UrlFichero
        DirectorioTrabajo = Path.GetDirectoryName(UrlFichero)
        Dim MiXmlFile As New FileInfo(DirectorioTrabajo & "\ElriVo.xml")
        Dim MiXmlDocument As New XmlDocument()
        MiXmlDocument.XmlResolver = Nothing
        MiXmlDocument.Load(MiXmlFile.FullName)
        Dim myNode As XmlNode
        For Each myNode In MiXmlDocument("configuration")("Usuario")
            If myNode.Name = "add" Then
                If myNode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    myNode.Attributes.GetNamedItem("value").Value = Color1
                End If
                If myNode.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    myNode.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        MiXmlDocument.Save(MiXmlFile.FullName)
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' 27 is the Escape key. This handler is attached to the form's KeyPress in Texto.
        If KeyAscii = 27 Then Me.Close()
    End Sub

    Private Sub VerificarDatos()
        ' The date list is fetched only on the first call; every later call is a no-op.
        If CargarDatos Then
            ' Clears the rows of the old table before the reference is replaced with the fetched
            ' one.
            dtCodigo.Rows.Clear()
            dtCodigo = sentAuditoria.DsRecorrerCodigoMovimientos(Principal.EmpCodigo)
            ' Loads the detail for the starting position of the new list.
            AsignarDataBinds()
            CargarDatos = False
        End If
    End Sub

    ''' <summary>
    ''' Needs dtDetalle to exist, so it must run after Texto has called MakeTableDetalle.
    ''' </summary>
    Private Sub Limpiar()
        Me.Label1.Text = ""
        dtDetalle.Rows.Clear()
        dgDetalle.DataSource = Nothing
        dgDetalle.TableStyles.Clear()

    End Sub

    Private Sub Texto()
        ' Both tables must exist before Limpiar and VerificarDatos clear their rows.
        dtCodigo = New DataTable("CODIGO")

        MakeTableDetalle()

        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)

        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Label1.ForeColor = System.Drawing.Color.IndianRed

        cmdAnterior.Text = "<<"
        cmdSiguiente.Text = ">>"
        cmdBuscar.Text = "&Buscar"

        cmdAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        cmdSiguiente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        cmdAnterior.ForeColor = Color.SteelBlue
        cmdSiguiente.ForeColor = Color.SteelBlue
        cmdBuscar.ForeColor = Color.SteelBlue

        Tool1.SetToolTip(cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool1.SetToolTip(cmdSiguiente, "Se ubica en el siguiente registro al actual")


        ' Added here, so Texto must run once per form instance or Escape would be handled twice.
        AddHandler Me.KeyPress, AddressOf Salir

    End Sub

    Private Sub _Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Principal.AsignarEventos(Me)
        Texto()
        Limpiar()
        Configuraciones()
        VerificarDatos()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Anterior()
    End Sub


    Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        Siguiente()
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Me.Buscar()
    End Sub

    Private Sub Anterior()
        VerificarDatos()
        ' The binding manager clamps Position to the row range. At the first row, Anterior leaves
        ' the position at 0 and simply reloads the same date.
        Me.BindingContext(dtCodigo).Position -= 1
        AsignarDataBinds()
    End Sub
    Private Sub Siguiente()
        VerificarDatos()
        ' For example, with 5 dates at position 4, setting 5 is clamped back to 4.
        Me.BindingContext(dtCodigo).Position += 1
        AsignarDataBinds()
    End Sub
    Private Sub Buscar()
        ' Campo_clave_tablas receives the chosen key, and "0" is treated as no choice. The listed
        ' column uses SQL Server style 103 (dd/mm/yyyy), the same text the detail query gets as
        ' its date.
        MdBuscador.Buscar_Tabla("AUDITORIAMOVIMIENTOS", "MOVIMIENTO", "CONVERT(VARCHAR(10),FECHA,103)", "CONVERT(VARCHAR(10),FECHA,103)", "Buscar Movimiento", "EMPRESA = ", "", "", "", "", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            Me.Label1.Text = MdBuscador.Campo_clave_tablas
            AsignarDataBindsBuscar(MdBuscador.Campo_clave_tablas)
        End If
    End Sub


    ''' <summary>
    ''' Binds Label1 to FECHA of the current dtCodigo row just long enough for the label to take
    ''' that date, then uses the label text as the query key. The bindings are removed at the end so
    ''' a later search can set Label1 freely.
    ''' </summary>
    Private Sub AsignarDataBinds()
        Me.DataBindings.Clear()
        Me.Label1.DataBindings.Clear()

        Me.Label1.DataBindings.Add(New Binding("Text", dtCodigo, "FECHA"))

        dtDetalle.Rows.Clear()

        Try
            ' If the fetch throws, the error is shown and dtDetalle keeps the table cleared just
            ' above. Its row count is then 0, so the Finally block empties the grid.
            dtDetalle = sentAuditoria.DsRecorrerDescripcionMovimientos(Me.Label1.Text, Principal.EmpCodigo)

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            MakeStyleDetalle()
            ' With rows present, the grid selects the last row, for example cell (7,0) for 8 rows.
            ' Focus goes to cmdSiguiente so Enter steps to the next date.
            If dtDetalle.Rows.Count <> 0 Then

                Me.dgDetalle.DataSource = dtDetalle

                Dim a As Integer = dtDetalle.Rows.Count - 1

                Dim myDataGridCell As DataGridCell = New DataGridCell(a, 0)

                Me.dgDetalle.CurrentCell = myDataGridCell

                cmdSiguiente.Focus()


            Else
                ' With no rows, the style and source are removed so no rows from the previous date
                ' remain visible.
                Me.dgDetalle.TableStyles.Clear()
                Me.dgDetalle.DataSource = Nothing
            End If

        End Try
        Me.DataBindings.Clear()
        Me.Label1.DataBindings.Clear()
    End Sub

    ''' <summary>
    ''' Same flow as AsignarDataBinds, but the date comes from the search result, and focus returns
    ''' to cmdBuscar.
    ''' </summary>
    Private Sub AsignarDataBindsBuscar(ByVal parametro As String)
        Me.DataBindings.Clear()
        Me.Label1.DataBindings.Clear()

        dtDetalle.Clear()
        dtDetalle.Rows.Clear()

        Try
            dtDetalle = sentAuditoria.DsRecorrerDescripcionMovimientos(parametro, Principal.EmpCodigo)

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            MakeStyleDetalle()
            If dtDetalle.Rows.Count <> 0 Then

                Me.dgDetalle.DataSource = dtDetalle

                Dim a As Integer = dtDetalle.Rows.Count - 1

                Dim myDataGridCell As DataGridCell = New DataGridCell(a, 0)

                Me.dgDetalle.CurrentCell = myDataGridCell

                Me.cmdBuscar.Focus()


            Else
                Me.dgDetalle.TableStyles.Clear()
                Me.dgDetalle.DataSource = Nothing
            End If

        End Try
        Me.DataBindings.Clear()
        Me.Label1.DataBindings.Clear()
    End Sub

    ''' <summary>
    ''' Builds an empty table named AUDITORIA with 14 string columns. Each column name matches a
    ''' column style in MakeStyleDetalle.
    ''' </summary>
    Private Sub MakeTableDetalle()
        dtDetalle = New DataTable("AUDITORIA")
        dtDetalle.Clear()

        Dim HoraABM As New DataColumn("HORAABM", GetType(String))
        Dim Movimiento As New DataColumn("MOVIMIENTO", GetType(String))
        Dim Sucursal As New DataColumn("SUCURSAL", GetType(String))
        Dim Comprobante As New DataColumn("COMPROBANTE", GetType(String))
        Dim Numero As New DataColumn("NUMERO", GetType(String))
        Dim Importe As New DataColumn("IMPORTE", GetType(String))
        Dim Moneda As New DataColumn("MONEDA", GetType(String))
        Dim Cotizacion1 As New DataColumn("COTIZACION1", GetType(String))
        Dim Cotizacion2 As New DataColumn("COTIZACION2", GetType(String))
        Dim FechaMovimiento As New DataColumn("FECHAMOVIMIENTO", GetType(String))
        Dim FechaProceso As New DataColumn("FECHAPROCESO", GetType(String))
        Dim LineasDetalle As New DataColumn("LINEASDETALLE", GetType(String))
        Dim Usuario As New DataColumn("USUARIO", GetType(String))
        Dim ABM As New DataColumn("ABM", GetType(String))

        dtDetalle.Columns.Add(HoraABM)
        dtDetalle.Columns.Add(Movimiento)
        dtDetalle.Columns.Add(Sucursal)
        dtDetalle.Columns.Add(Comprobante)
        dtDetalle.Columns.Add(Numero)
        dtDetalle.Columns.Add(Importe)
        dtDetalle.Columns.Add(Moneda)
        dtDetalle.Columns.Add(Cotizacion1)
        dtDetalle.Columns.Add(Cotizacion2)
        dtDetalle.Columns.Add(FechaMovimiento)
        dtDetalle.Columns.Add(FechaProceso)
        dtDetalle.Columns.Add(LineasDetalle)
        dtDetalle.Columns.Add(Usuario)
        dtDetalle.Columns.Add(ABM)
    End Sub

    ''' <summary>
    ''' Creates a fresh style on every call. The grid applies a style only to a bound table whose
    ''' name equals MappingName, so columns appear with these headers and widths only for a table
    ''' named AUDITORIA.
    ''' </summary>
    Private Sub MakeStyleDetalle()
        Dim mGrid As DataGridTableStyle = New DataGridTableStyle
        mGrid.MappingName = "AUDITORIA"
        mGrid.AlternatingBackColor = System.Drawing.Color.LightGray
        mGrid.AllowSorting = False

        Dim mCol As DataGridTextBoxColumn

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "HORAABM"
        mCol.HeaderText = "Hora"
        mCol.Width = 55
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "MOVIMIENTO"
        mCol.HeaderText = "Movimiento"
        mCol.Width = 220
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "SUCURSAL"
        mCol.HeaderText = "Sucursal"
        mCol.Width = 150
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "COMPROBANTE"
        mCol.HeaderText = "Comprobante"
        mCol.Width = 200
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "NUMERO"
        mCol.HeaderText = "Número"
        mCol.Width = 120
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "IMPORTE"
        mCol.HeaderText = "Importe"
        mCol.Width = 120
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "MONEDA"
        mCol.HeaderText = "Moneda"
        mCol.Width = 100
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "COTIZACION1"
        mCol.HeaderText = "Cotización1"
        mCol.Width = 100
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "COTIZACION2"
        mCol.HeaderText = "Cotización2"
        mCol.Width = 100
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "FECHAMOVIMIENTO"
        mCol.HeaderText = "Fecha de Movimiento"
        mCol.Width = 130
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "FECHAPROCESO"
        mCol.HeaderText = "Fecha de Proceso"
        mCol.Width = 110
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "LINEASDETALLE"
        mCol.HeaderText = "Lineas del Detalle"
        mCol.Width = 120
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "USUARIO"
        mCol.HeaderText = "Usuario"
        mCol.Width = 150
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mCol = New DataGridTextBoxColumn
        mCol.MappingName = "ABM"
        mCol.HeaderText = "Acción"
        mCol.Width = 110
        mCol.ReadOnly = True
        mGrid.GridColumnStyles.Add(mCol)

        mGrid.SelectionBackColor = System.Drawing.Color.PaleGreen

        mGrid.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Bold)

        ' Clearing first matters because the styles collection rejects a second style with the
        ' same mapping name.
        dgDetalle.TableStyles.Clear()
        dgDetalle.TableStyles.Add(mGrid)
        dgDetalle.ReadOnly = True
    End Sub

    Private Sub dgDetalle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgDetalle.MouseUp
        ' Mouse clicks and scrolling send focus back to cmdSiguiente so the keyboard keeps driving
        ' date navigation.
        Me.cmdSiguiente.Focus()
    End Sub

    Private Sub dgDetalle_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgDetalle.Scroll
        Me.cmdSiguiente.Focus()
    End Sub

End Class
