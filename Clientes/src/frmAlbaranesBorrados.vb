' Lists sales delivery notes from the auxiliary table that are dated within a chosen range and
' whose external reference is still found in albaranes_ventas, and lets the user act on one
' through a grid button. CargarDatos fills the grid and its totals, calling existeAlbaran once for
' each candidate row. The grid's CellClick handler reads a row's cells and chains
' ActualizarTablaNumAlbaran, then ActualizarTablaNumAlbaranPorExistir, then a visto update, each
' step running only when the previous one returned True, before reloading the grid. A single
' shared instance is handed out through Instance and is cleared when the form closes.
Imports ConexionBD.ConexionBD
Imports Utilidades

Public Class frmAlbaranesBorrados
    Private isPrincipal As Boolean = 0
    Private Shared _Instance As frmAlbaranesBorrados
    Private bd As ConexionBD.ConexionBD
    Private ut As Utilidades1
    Private FormatoFecha As String = ""
    Private FormatoHora As String = ""


    Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1)
        bd = _bd
        ut = _ut

        InitializeComponent()

        Dim _Redim As New Redimensionar.Redimensionar
        _Redim.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

        ' Both tests lowercase the connection string first. isPrincipal is set only when the outer
        ' test passes and the string also contains one of the three names in the inner test, so a
        ' string that matches only "integracion." leaves it False.
        If LCase(bd.conexion.ConnectionString).Contains("integracion.") = True Or LCase(bd.conexion.ConnectionString).Contains("la proxima") Then
            If LCase(bd.conexion.ConnectionString).Contains("la proxima") Or LCase(bd.conexion.ConnectionString).Contains("bridatix") Or LCase(bd.conexion.ConnectionString).Contains("fensarex") Then
                isPrincipal = 1
            End If
        ElseIf UCase(bd.conexion.ConnectionString).Contains("SERVIDOR-PC") Then
        End If

        Dim _Redim1 As New Redimensionar.Colorear(bd.conexion, ut.disco_num, ut.proc)
        _Redim1.ColorearFormulario(Me)
    End Sub

    ''' <summary>
    ''' Builds the form on first use and returns it. Later calls bring the existing form to the
    ''' front and ignore the bd and ut they are given.
    ''' </summary>
    Public Shared ReadOnly Property Instance(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1) As frmAlbaranesBorrados
        Get
            If _Instance Is Nothing Then
                _Instance = New frmAlbaranesBorrados(_bd, _ut)
            Else
                _Instance.Activate()
            End If
            Return _Instance
        End Get
    End Property

    Private Sub frmIncidenciasNuevas_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The search range defaults to the last 180 days, up to now.
        dtpDesde.Value = DateTime.Now.AddDays(-180)
        dtpHasta.Value = DateTime.Now
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch and recomputes both totals, so it can be called again after
    ''' any change.
    ''' </summary>
    Public Sub CargarDatos()
        Dim num_recepciones As Integer
        Dim TotalVentas As Double
        Dim AntiguoID As Long
        Dim Linea As Integer
        Label5.Text = ""

        If gridRegistros.Rows.Count > 0 Then gridRegistros.Rows.Clear()

        num_recepciones = 0
        TotalVentas = 0
        AntiguoID = 0
        Linea = 0

        '*********************************************************************************************


        Dim sql As String

        ' Dates are sent as yyyy/MM/dd text, so only the day part of each picker counts. The
        ' duplicate check below compares each row only with the previous one, so this ORDER BY
        ' decides which repeats get dropped.
        sql = "Select ref_externa as Numero, Albaranes_Ventas_Auxiliar.cliente, fecha_auxiliar as Fecha_Albaran," &
            " total_albaranes.total, num_albaran from Albaranes_Ventas_Auxiliar inner join total_albaranes on total_albaranes.idventa= Albaranes_Ventas_Auxiliar.id_ventas" &
            " where Fecha_Auxiliar  BETWEEN '" & dtpDesde.Value.ToString("yyyy/MM/dd") & "' AND '" & dtpHasta.Value.ToString("yyyy/MM/dd") & "' ORDER BY Cliente, albaranes_ventas_auxiliar.modificado"

        Dim dr2 As DataTableReader
        dr2 = bd.ConsultaBD_DataTableReader(sql)
        Do While dr2.Read
            ' A null reference becomes 0, and any number of 0 or below is skipped.
            Dim NumeroAlbaran As Long = IIf(IsDBNull(dr2("Numero")), 0, dr2("Numero"))

            If NumeroAlbaran > 0 Then
                '   Comprobar si el numero de la recepcion se repite. Si se repite es que se ha editado
                If (NumeroAlbaran = AntiguoID) = False Then
                    ' Only consecutive repeats are skipped: numbers 7, 7, 9, 7 give rows for 7, 9
                    ' and 7 again, as long as each is found in albaranes_ventas. AntiguoID changes
                    ' only when a row is added, so a number that isn't found there doesn't reset
                    ' the comparison.
                    If existeAlbaran(NumeroAlbaran) = True Then
                        AntiguoID = NumeroAlbaran
                        Linea = gridRegistros.Rows.Add
                        gridRegistros.Rows(Linea).Cells("total").Value = dr2("total")
                        gridRegistros.Rows(Linea).Cells("numero").Value = dr2("numero")
                        gridRegistros.Rows(Linea).Cells("Cliente").Value = dr2("Cliente")
                        ' The hidden num_albaran cell gets the note's own number (the visible numero
                        ' cell's where it has none); the click handler reads both.
                        gridRegistros.Rows(Linea).Cells("num_albaran").Value = IIf(IsDBNull(dr2("num_albaran")), NumeroAlbaran, dr2("num_albaran"))
                        gridRegistros.Rows(Linea).Cells("Fecha_Albaran").Value = dr2("Fecha_Albaran")

                        ' Both totals count only the rows that were added to the grid.
                        TotalVentas += dr2("total")
                        num_recepciones += 1
                    End If

                End If
            End If

        Loop

        dr2.Close()

        Label3.Text = "Total de Ventas: " & TotalVentas
        Label4.Text = "Total de Albaranes: " & num_recepciones
        Label5.Text = ""

    End Sub

    ''' <summary>
    ''' Returns True when albaranes_ventas has at least one row with that numero. Each call runs its
    ''' own query.
    ''' </summary>
    Function existeAlbaran(numero As Long) As Boolean
        Dim existe As Boolean = 0
        Dim SqlSelect As String

        SqlSelect = "Select * From albaranes_ventas where numero = " & numero
        Dim dr As DataTableReader
        dr = bd.ConsultaBD_DataTableReader(SqlSelect)
        If dr.Read Then
            existe = 1
        End If
        dr.Close()
        Return existe
    End Function
    Private Sub cmdComprobarAlbaranes_Click(sender As Object, e As EventArgs) Handles cmdComprobarAlbaranes.Click
        CargarDatos()
    End Sub

    ''' <summary>
    ''' For each row of TablaBase whose num_albaran equals NumVenta, inserts a new row copying its
    ''' client, shop and name fields, with Actualizado set to Fecha, numero set to NumAlbaran and
    ''' num_albaran set to NumVenta. Rows are limited to bd.idCliente when that is positive, and
    ''' further to bd.tienda when that is positive too. Finding no matching rows still returns True;
    ''' any exception returns False, which stops the caller's chain.
    ''' </summary>
    Private Function ActualizarTablaNumAlbaran(ByVal TablaBase As String, bd As ConexionBD.ConexionBD, NumVenta As Long, NumAlbaran As Long, Fecha As DateTime) As Boolean

        Dim Ok As Boolean = False
        Dim NumAlbaranVarchar = "num_albaran"
        Dim NumOrdenVarchar = "numero"
        Dim FechaActualizacion = "Actualizado"

        Try
            Dim dr As DataTableReader
            Dim sql As String = "Select * From " & TablaBase & " where " & NumAlbaranVarchar & " = " & NumVenta
            If bd.idCliente > 0 Then
                sql &= " and cliente = " & bd.idCliente
                If bd.tienda > 0 Then sql &= " and Tienda = " & bd.tienda
            End If

            dr = bd.ConsultaBD_DataTableReader(sql)

            Do While dr.Read
                Dim Insert = "Insert Into " & TablaBase & " ("
                Insert &= " cliente, tienda, nombre_h_fiscal, nombre_h_contacto, nombre_tienda, nombre_direccion, nombre_poblacion,"
                Insert &= " nombre_cp, nombre_cif, " & FechaActualizacion & ", " & NumOrdenVarchar & ", " & NumAlbaranVarchar & ") values ("
                Insert &= dr("cliente") & ", "
                Insert &= dr("tienda") & ", "
                ' Single quotes in the text fields are doubled so each value stays inside its SQL
                ' literal.
                Insert &= "'" & Replace(dr("nombre_h_fiscal").ToString, "'", "''") & "', "
                Insert &= "'" & Replace(dr("nombre_h_contacto").ToString, "'", "''") & "', "
                Insert &= "'" & Replace(dr("nombre_tienda").ToString, "'", "''") & "', "
                Insert &= "'" & Replace(dr("nombre_direccion").ToString, "'", "''") & "', "
                Insert &= "'" & Replace(dr("nombre_poblacion").ToString, "'", "''") & "', "
                Insert &= "'" & Replace(dr("nombre_cp").ToString, "'", "''") & "', "
                Insert &= "'" & Replace(dr("nombre_cif").ToString, "'", "''") & "', "
                ' Fecha is written using its default string conversion.
                Insert &= "'" & Fecha & "', "
                Insert &= "'" & NumAlbaran & "', "
                Insert &= NumVenta & ")"
                bd.Insert_BD_Local(TablaBase, Insert, "")
            Loop
            Ok = True
        Catch ex As Exception
            Return False
        End Try

        Return Ok

    End Function

    ''' <summary>
    ''' Sets num_albaran and Actualizado on the TablaBase rows whose num_venta equals NumRecepcion,
    ''' narrowing by client and shop the same way ActualizarTablaNumAlbaran does. Returns True when
    ''' nothing matches, and False on any exception.
    ''' </summary>
    Private Function ActualizarTablaNumAlbaranPorExistir(ByVal TablaBase As String, bd As ConexionBD.ConexionBD, NumRecepcion As Long, NumAlbaran As Long, Fecha As DateTime) As Boolean

        Dim Ok As Boolean = False
        Dim NumAlbaranVarchar = "num_albaran"
        Dim FechaActualizacion = "Actualizado"
        Dim NumVentaVarchar = "num_venta"

        Try
            Dim dr As DataTableReader
            Dim Filtro As String = " where " & NumVentaVarchar & " = " & NumRecepcion
            If bd.idCliente > 0 Then
                Filtro &= " and cliente = " & bd.idCliente
                If bd.tienda > 0 Then Filtro &= " and Tienda = " & bd.tienda
            End If
            Dim sql As String = "Select * From " & TablaBase & Filtro

            dr = bd.ConsultaBD_DataTableReader(sql)

            ' The update runs only if a row matches, and its WHERE is the same num_venta, client
            ' and shop filter.
            If dr.Read = True Then
                Dim Insert = "Update " & TablaBase & " set " &
                NumAlbaranVarchar & " = " & NumAlbaran & ", " &
                FechaActualizacion & " = '" & Fecha.ToString(FormatoFecha) & "'" &
                Filtro
                ' A single UPDATE covers every matching row, not just the row that was read.
                bd.Insert_BD_Local(TablaBase, Insert, "")
            End If
            Ok = True
        Catch ex As Exception
            Return False
        End Try

        Return Ok

    End Function

    ''' <summary>
    ''' Acts only on clicks in a data row of the PasarAAlbaran column, and only after the user
    ''' answers Yes.
    ''' </summary>
    Private Sub gridRegistros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridRegistros.CellClick
        If e.RowIndex > -1 Then
            If e.ColumnIndex = gridRegistros.Columns("PasarAAlbaran").Index Then
                Dim Mensaje = MsgBox("Se va a copiar el albarán a la tabla de albaranes y se eliminará de la tabla de los Borrados." & vbCrLf &
                                     "¿Está seguro de que desea continuar?", MsgBoxStyle.YesNo, "Aviso")
                If Mensaje = vbYes Then
                    Dim Fila As Integer
                    Fila = e.RowIndex
                    ' numero holds the external reference and num_albaran holds the note's own
                    ' number; CargarDatos sets both.
                    Dim NumeroAlbaran As Long = gridRegistros.Rows(Fila).Cells("numero").Value
                    Dim NumAlbaran As Long = gridRegistros.Rows(Fila).Cells("num_albaran").Value
                    ' The date is turned into text and read back with CDate, so the round trip
                    ' relies on the current culture parsing what it produced.
                    Dim Fecha As String = gridRegistros.Rows(Fila).Cells("Fecha_Albaran").Value.ToString

                    If ActualizarTablaNumAlbaran("albaranes_ventas_Auxiliar", bd, NumeroAlbaran, NumAlbaran, CDate(Fecha)) Then
                        If ActualizarTablaNumAlbaranPorExistir("albaranes_ventas_Auxiliar", bd, NumeroAlbaran, NumAlbaran, CDate(Fecha)) Then

                            ' Runs only after both earlier steps returned True. It marks the
                            ' auxiliary rows whose id_ventas equals the reference as visto, and
                            ' passes a second statement that marks albaranes_ventas rows by
                            ' num_albaran.
                            Dim reg = bd.Update_BD_Local("albaranes_ventas_Auxiliar", "Update albaranes_ventas_Auxiliar set visto = 1 where id_ventas = '" & NumeroAlbaran & "'", "update albaranes_ventas Set visto = 1 where num_albaran = " & NumAlbaran)
                            Dim Mensaje1 = MsgBox("Proceso finalizado", MsgBoxStyle.Information)
                            ' Reloads the grid using the current date range.
                            CargarDatos()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub frmAlbaranesBorrados_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' A closed form is disposed: the next Instance makes a new one.
        _Instance = Nothing
    End Sub

    ''' <summary>
    ''' Takes the same path as closing the window with its own button, so FormClosed still runs.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
