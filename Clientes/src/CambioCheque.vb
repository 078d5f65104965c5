' Lets a user enter cheque detail lines in entry fields, check them, and show the resulting table
' in a read-only grid. The agregar methods validate the fields and then rebuild the table through
' MakeDataSet. They bind the grid with a column style and lock the header group boxes once any
' line exists. CargarLinea goes the other way, copying one table row back into the fields, with
' codes kept in each control's Tag and display numbers in its Text. The hidden txtFocus box holds
' a marker string; its GotFocus handler reads it to chain adding a line and clearing the fields.
' Nuevo and Modificar reset the fields, disable the buttons and set the save button's caption.
Imports BD.Funciones
Imports System.Data.SqlClient

Partial Public Class CambioCheque
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFocus As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents dgDetalle As System.Windows.Forms.DataGrid
    Friend WithEvents TxtMoneda6 As TxtMoneda.TxtMoneda
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Linea5 As System.Windows.Forms.Label
    Friend WithEvents Linea1 As System.Windows.Forms.Label
    Friend WithEvents Linea2 As System.Windows.Forms.Label
    Friend WithEvents Linea3 As System.Windows.Forms.Label
    Friend WithEvents Linea4 As System.Windows.Forms.Label
    Friend WithEvents Linea6 As System.Windows.Forms.Label
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Fecha2 As Fecha.Fecha
    Friend WithEvents Fecha1 As Fecha.Fecha
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Declared with no type, so it is an Object and calls such as myDataSet.tables are resolved
    ''' late, at run time.
    ''' </summary>
    Private myDataSet
    ''' <summary>
    ''' Source of every grid line; CargarLinea reads its Cod and Num columns by name, so those
    ''' columns must exist in it.
    ''' </summary>
    Private detCambioCheques As Data.DataTable
    ''' <summary>
    ''' Linea is a one-based line number: CargarLinea reads row Linea - 1, so Linea 1 is the first
    ''' row.
    ''' </summary>
    Private Linea As Integer, EstadoDetalle As Integer, Estado As Integer

    ''' <summary>
    ''' Builds the grid layout without the forma de cobro column but with both Cotizacion columns;
    ''' the agregar methods use MakeDataStyleConColor instead.
    ''' </summary>
    Private Sub MakeDataStyle()
        Dim myTableStyle As New DataGridTableStyle
        ' A DataGrid applies a table style only when its MappingName equals the TableName of the
        ' bound table, so this string must match the table name exactly.
        myTableStyle.MappingName = "detCambioCheques"
        myTableStyle.AlternatingBackColor = Color.LightGray ' color de fondo de celad impar
        myTableStyle.AllowSorting = False
        '-----------------------------------------------------------------------

        Dim myColumStyle As New DataGridTextBoxColumn
        ' Columns appear in the order they are added, and only the columns listed here are shown,
        ' so the Cod columns that CargarLinea reads stay hidden.
        myColumStyle.MappingName = "Lin"
        myColumStyle.HeaderText = ""
        myColumStyle.Width = 25
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "NumBanco"
        myColumStyle.HeaderText = "Cod. Banco"
        myColumStyle.Width = 90
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Desbanco"
        myColumStyle.HeaderText = "Descripcion"
        myColumStyle.Width = 220
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Numcheque"
        myColumStyle.HeaderText = "Num. Cheque"
        myColumStyle.Width = 80
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Nummoneda"
        myColumStyle.HeaderText = "Moneda"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "FechaIngreso"
        myColumStyle.HeaderText = "Fecha Ingreso"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Fechavcto"
        myColumStyle.HeaderText = "Fecha Vencimiento"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Numcliente"
        myColumStyle.HeaderText = "Cod. Cliente"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Descliente"
        myColumStyle.HeaderText = "Descripcion"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Numestado"
        myColumStyle.HeaderText = "Estado"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Importe"
        myColumStyle.HeaderText = "Importe"
        myColumStyle.Width = 90
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Numlibrador"
        myColumStyle.HeaderText = "Cod. Librador"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Deslibrador"
        myColumStyle.HeaderText = "Descripcion"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Cotizacion1"
        myColumStyle.HeaderText = "Cotizacion1"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Cotizacion2"
        myColumStyle.HeaderText = "Cotizacion2"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Interes"
        myColumStyle.HeaderText = "Interes"
        myColumStyle.Width = 50
        myTableStyle.GridColumnStyles.Add(myColumStyle)



        myTableStyle.SelectionBackColor = Color.PaleGreen
        ' The grid is display-only; lines change only through the entry fields and the agregar
        ' methods.
        dgDetalle.ReadOnly = True
        ' Clearing first means repeated calls replace the style instead of adding a second one
        ' with the same mapping name.
        dgDetalle.TableStyles.Clear()
        dgDetalle.TableStyles.Add(myTableStyle)


    End Sub

    ''' <summary>
    ''' Same layout as MakeDataStyle, except that NumForCobro is added after the line number and
    ''' Importe moves up beside it. Cotizacion1 and Cotizacion2 are not shown.
    ''' </summary>
    Private Sub MakeDataStyleConColor()
        Dim myTableStyle As New DataGridTableStyle
        myTableStyle.MappingName = "detCambioCheques"
        myTableStyle.AlternatingBackColor = Color.LightGray ' color de fondo de celad impar
        myTableStyle.AllowSorting = False
        '-----------------------------------------------------------------------

        Dim myColumStyle As New DataGridTextBoxColumn
        myColumStyle.MappingName = "Lin"
        myColumStyle.HeaderText = ""
        myColumStyle.Width = 25
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        ' NumForCobro is the display number of the collection form; its code lives in CodForCobro,
        ' which is not shown in the grid.
        myColumStyle.MappingName = "NumForCobro"
        myColumStyle.HeaderText = "Forma de Cobro"
        myColumStyle.Width = 90
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Importe"
        myColumStyle.HeaderText = "Importe"
        myColumStyle.Width = 90
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "NumBanco"
        myColumStyle.HeaderText = "Cod. Banco"
        myColumStyle.Width = 90
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Desbanco"
        myColumStyle.HeaderText = "Descripcion"
        myColumStyle.Width = 220
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Numcheque"
        myColumStyle.HeaderText = "Num. Cheque"
        myColumStyle.Width = 80
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Nummoneda"
        myColumStyle.HeaderText = "Moneda"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "FechaIngreso"
        myColumStyle.HeaderText = "Fecha Ingreso"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Fechavcto"
        myColumStyle.HeaderText = "Fecha Vencimiento"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Numcliente"
        myColumStyle.HeaderText = "Cod. Cliente"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Descliente"
        myColumStyle.HeaderText = "Descripcion"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Numestado"
        myColumStyle.HeaderText = "Estado"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)


        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Numlibrador"
        myColumStyle.HeaderText = "Cod. Librador"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)

        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Deslibrador"
        myColumStyle.HeaderText = "Descripcion"
        myColumStyle.Width = 70
        myTableStyle.GridColumnStyles.Add(myColumStyle)


        myColumStyle = New DataGridTextBoxColumn
        myColumStyle.MappingName = "Interes"
        myColumStyle.HeaderText = "Interes"
        myColumStyle.Width = 50
        myTableStyle.GridColumnStyles.Add(myColumStyle)


        myTableStyle.SelectionBackColor = Color.PaleGreen
        ' The same clear-then-add order as MakeDataStyle, so this style replaces whichever one was
        ' bound before.
        dgDetalle.ReadOnly = True
        dgDetalle.TableStyles.Clear()
        dgDetalle.TableStyles.Add(myTableStyle)


    End Sub

    ''' <summary>
    ''' Reached from txtFocus_GotFocus after a line is accepted; clears the detail fields and
    ''' returns the caret to the first entry field for the next line.
    ''' </summary>
    Public Sub agregarNuevoDetalle()
        limpiarDetalle()

        TextBox24.Focus()
    End Sub

    ''' <summary>
    ''' Linea must be between 1 and Rows.Count or the row lookup throws. Each item is converted late
    ''' to the control's type, so a DBNull value in any of these columns would make the conversion
    ''' fail.
    ''' </summary>
    Private Sub CargarLinea()

        ' The code goes into Tag and the visible number into Text. The same pairing is used for
        ' bank, currency, state and drawer, so the hidden code travels with the shown value.
        TextBox24.Tag = detCambioCheques.Rows(Linea - 1).Item("CodForCobro")
        TextBox24.Text = detCambioCheques.Rows(Linea - 1).Item("NumForCobro")

        TextBox9.Tag = detCambioCheques.Rows(Linea - 1).Item("CodBanco")
        TextBox9.Text = detCambioCheques.Rows(Linea - 1).Item("NumBanco")
        TextBox10.Text = detCambioCheques.Rows(Linea - 1).Item("DesBanco")
        TextBox19.Text = detCambioCheques.Rows(Linea - 1).Item("NumCheque")

        TextBox15.Tag = detCambioCheques.Rows(Linea - 1).Item("CodMoneda")
        TextBox15.Text = detCambioCheques.Rows(Linea - 1).Item("NumMoneda")

        Fecha1.Text = detCambioCheques.Rows(Linea - 1).Item("FechaIngreso")
        Fecha2.Text = detCambioCheques.Rows(Linea - 1).Item("FechaVcto")

        TextBox22.Tag = detCambioCheques.Rows(Linea - 1).Item("CodEstado")
        TextBox22.Text = detCambioCheques.Rows(Linea - 1).Item("NumEstado")

        TxtMoneda6.Text = detCambioCheques.Rows(Linea - 1).Item("Importe")

        TextBox21.Tag = detCambioCheques.Rows(Linea - 1).Item("CodLibrador")
        TextBox21.Text = detCambioCheques.Rows(Linea - 1).Item("NumLibrador")
        TextBox20.Text = detCambioCheques.Rows(Linea - 1).Item("DesLibrador")

        TxtMoneda3.Text = detCambioCheques.Rows(Linea - 1).Item("Cotizacion1")
        TxtMoneda4.Text = detCambioCheques.Rows(Linea - 1).Item("Cotizacion2")

        ' Cheque-only fields are enabled only when the collection form is the cheque (code 2).
        ' Other forms keep their current state.
        If EsCheque() Then HabilitarCamposCheque()

        TextBox24.Focus()
        ' In the shown code, EstadoDetalle is set to 2 only here, after a stored line has been
        ' copied into the fields.
        EstadoDetalle = 2
    End Sub

    ''' <summary>
    ''' A shorter validation path: only the amount and the due date are checked, and no bank, cheque
    ''' number, state or drawer is needed.
    ''' </summary>
    Public Sub agregarEFE()

        ' Comparing the text with 0 converts the text to a number at run time, so the control must
        ' hold numeric text. For example, "0" is rejected and "150" passes.
        If TxtMoneda6.Text = 0 Then
            Mensaje("Ingrese el importe")
            ' "nolimpia" tells txtFocus_GotFocus not to run the clear-for-next-line step, so the
            ' user's entries stay in place to be corrected.
            txtFocus.Text = "nolimpia"
            TxtMoneda6.Focus()
        ElseIf Fecha2.FechaCadena = "" Then
            Mensaje("Ingrese la Fecha de Vencimiento")
            txtFocus.Text = "nolimpia"
            Fecha2.Focus()

        Else

            '----------------------------------------------------------------------------

            MakeDataSet()
            ' MakeDataSet runs first so the table exists before the style and the binding refer to
            ' it.
            MakeDataStyleConColor()
            dgDetalle.DataSource = myDataSet.tables("detCambioCheques")
            ' Once the table has any line, the header group boxes and TextBox2 are locked, so
            ' header data cannot change under lines already entered.
            If detCambioCheques.Rows.Count > 0 Then
                GroupBox2.Enabled = False
                GroupBox7.Enabled = False
                TextBox2.ReadOnly = True
            Else
                ' With an empty table, the style and the binding are both removed, leaving a blank
                ' grid.
                dgDetalle.TableStyles.Clear()
                dgDetalle.DataSource = Nothing
            End If
            limpiarDetalle()
            ' Moves the grid selection to the last row, the line just built.
            dgDetalle.CurrentCell = New DataGridCell(detCambioCheques.Rows.Count - 1, 0)
        End If

    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and the first failure wins: bank, cheque number, currency,
    ''' due date, date order, amount, state, drawer. Each failure shows one message, marks
    ''' "nolimpia" and focuses a field.
    ''' </summary>
    Public Sub agregarDetalle()
        If TextBox9.Text = "" Then
            Mensaje("El código de Banco ingresado no existe")
            txtFocus.Text = "nolimpia"
            TextBox9.Focus()

        ElseIf TextBox19.Text.Trim = "" Then
            Mensaje("Ingrese el Número de Cheque")
            txtFocus.Text = "nolimpia"
            TextBox19.Focus()
        ElseIf TextBox15.Text = "" Then
            Mensaje("Ingrese la Moneda del Cheque")
            txtFocus.Text = "nolimpia"
            TextBox15.Focus()
        ElseIf Fecha2.FechaCadena = "" Then
            Mensaje("Ingrese la Fecha de Vencimiento")
            txtFocus.Text = "nolimpia"
            Fecha2.Focus()

        ElseIf Fecha1.FechaCadena = "" OrElse Fecha2.FechaDate < Fecha1.FechaDate Then
            Mensaje("Fecha de Vencimiento no puede ser menor a la Fecha de Ingreso")
            txtFocus.Text = "nolimpia"
            TextBox19.Focus()

        ElseIf TxtMoneda6.Text = 0 Then
            Mensaje("Ingrese el Importe")
            txtFocus.Text = "nolimpia"
            TxtMoneda6.Focus()
        ElseIf TextBox22.Text = "" Then
            Mensaje("Ingrese el Estado")
            txtFocus.Text = "nolimpia"
            TextBox22.Focus()
        ElseIf TextBox21.Text = "" Then
            Mensaje("Ingrese el Librador")
            txtFocus.Text = "nolimpia"
            TextBox21.Focus()

        Else
            '----------------------------------------------------------------------------

            MakeDataSet()
            MakeDataStyleConColor()
            dgDetalle.DataSource = myDataSet.tables("detCambioCheques")
            If detCambioCheques.Rows.Count > 0 Then
                GroupBox2.Enabled = False
                GroupBox7.Enabled = False
                TextBox2.ReadOnly = True
            Else
                dgDetalle.TableStyles.Clear()
                dgDetalle.DataSource = Nothing
            End If
            limpiarDetalle()
            dgDetalle.CurrentCell = New DataGridCell(detCambioCheques.Rows.Count - 1, 0)

        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the marker string held in txtFocus. The "linea" marker asks for the current
    ''' fields to be validated and added as a line.
    ''' </summary>
    Private Sub txtFocus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If txtFocus.Text = "linea" Then
            ' The marker is rewritten before agregarDetalle runs. A failed validation then
            ' overwrites it with "nolimpia", and the following If sees that value.
            txtFocus.Text = "agregarNuevoDetalle()"
            agregarDetalle()
            TextBox24.Focus()
        End If

        ' These checks are separate Ifs, not ElseIf, so the "linea" branch above rewrites the
        ' marker and this branch then runs in the same call. Adding a line is therefore followed
        ' by clearing the entry fields for the next one; a line agregarDetalle refuses leaves
        ' "nolimpia" instead, and its fields stay.
        If txtFocus.Text = "agregarNuevoDetalle()" Then
            agregarNuevoDetalle()
            TextBox24.Focus()
        End If
        ' This branch only moves focus back to the first entry field and leaves the marker text as
        ' it is.
        If txtFocus.Text = "nolimpiar" Then
            TextBox24.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Draws a frame around Objeto out of six thin labels, shaped like a tab that rises 25 pixels
    ''' above the control. Objeto is typed Object, so Location, Width and Height are resolved late
    ''' and the argument must have them.
    ''' </summary>
    Public Sub MoverLinea(ByVal Objeto As Object, ByVal Mostrar As Boolean)

        ' Bringing the labels to the front keeps the frame from being hidden behind the control it
        ' surrounds.
        Linea1.BringToFront()
        Linea2.BringToFront()
        Linea3.BringToFront()
        Linea4.BringToFront()
        Linea5.BringToFront()
        Linea6.BringToFront()

        Linea1.Visible = Mostrar
        Linea2.Visible = Mostrar
        Linea3.Visible = Mostrar
        Linea4.Visible = Mostrar
        Linea5.Visible = Mostrar
        Linea6.Visible = Mostrar

        ' Example with a control at (100,50), size 120x20: the left bar is (98,25) 3x45 and the
        ' bottom bar is (98,69) 124x3. The right bar is (219,48) 3x22, and the short top step is
        ' (204,48) 15x3. The tab's right side is (202,25) 3x25 and the tab's top is (98,25) 104x3.
        Linea1.SetBounds(Objeto.Location.X - 2, Objeto.Location.Y - 25, 3, 45)
        Linea2.SetBounds(Objeto.Location.X - 2, Objeto.Location.Y + 19, Objeto.Width + 4, 3)
        Linea3.SetBounds(Objeto.Location.X + Objeto.Width - 1, Objeto.Location.Y - 2, 3, Objeto.Height + 2)
        Linea4.SetBounds(Objeto.Location.X + Objeto.Width - 16, Objeto.Location.Y - 2, 15, 3)
        Linea5.SetBounds(Objeto.Location.X + Objeto.Width - 18, Objeto.Location.Y - 25, 3, 25)
        Linea6.SetBounds(Objeto.Location.X - 2, Objeto.Location.Y - 25, Objeto.Width - 16, 3)

    End Sub

    ''' <summary>
    ''' Starts a fresh entry: both the header and the detail fields are cleared and the buttons
    ''' disabled. The save caption is set back to "&amp;Grabar" and focus goes to the first header
    ''' field.
    ''' </summary>
    Private Sub Nuevo()
        limpiar()
        limpiarDetalle()
        DeshabilitarBotones()
        Me.cmdGrabar.Text = "&Grabar"

        TextBox3.Focus()
    End Sub

    Private Sub Modificar()

        ' Or evaluates both sides. Either field being blank, after trimming, means no cheque has
        ' been found yet, so there is nothing to modify.
        If TextBox17.Text.Trim = "" Or TextBox4.Text.Trim = "" Then
            Mensaje("Debe buscar el cheque para modificar")
            Me.cmdBuscar.Focus()
        Else

            Dim mens As New frmMensaje
            mens.lblMensaje.Text = "¿Realmente desea Modificar este cheque?"
            ' ShowDialog blocks until the message form closes, so DialogResult is read only after
            ' the user has answered.
            mens.ShowDialog()

            If mens.DialogResult = Windows.Forms.DialogResult.Yes Then
                limpiarDetalle()
                DeshabilitarBotones()
                ' In the shown code, this caption is the only difference between a modify session
                ' and a Nuevo session, which sets "&Grabar".
                Me.cmdGrabar.Text = "&GrabarMod."
                TextBox24.Focus()
            End If

            ' Dispose runs whatever the answer was, releasing the modal form that ShowDialog left
            ' undisposed.
            mens.Dispose()
        End If
    End Sub

    Private Sub Anular()

    End Sub

End Class
