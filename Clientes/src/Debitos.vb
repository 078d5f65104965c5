' Windows form that, when loaded, installs a DataGrid table style with seven debit columns: type,
' debit number, installment, amount, amount to pay, issue date and due date. The style applies to
' whatever table named "Table" the grid is bound to. Load calls cargarDatagrid, which calls
' CreateTableStyle and then closes the form's SqlConnection field.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Public Class Debitos

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Dim max As New Funcion.Funcion 'funcion para hacer max
    Dim fecha As New Funcion.Funcion 'hacer fechas
    Dim cambiaColor As New Funcion.Funcion 'cambiar color
    Dim estado As Integer = 0
    Dim campo_clave_tablas As Long

    Dim conectar As New Funcion.Funcion 'conectar
    Dim cnn As New SqlConnection
    Dim ann As New Funcion.Sistema
    Dim retentor As Integer
    Dim sentClientes As New SentClientes.Clientes
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    Dim codplancuenta, codzona, codcobrador, codvendedor, codtipocliente As String

    Dim EmpCodigo As Long = 3
    ''' <summary>
    ''' Field initializers run in declaration order, so cod_Empresa copies EmpCodigo's value 3;
    ''' moving this line above EmpCodigo would leave it 0.
    ''' </summary>
    Dim cod_Empresa As Long = EmpCodigo

    Private Sub Debitos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table style is set up here, at load, before the grid is first shown.
        cargarDatagrid()

    End Sub


    Private Sub cargarDatagrid()


        CreateTableStyle()
        ' SqlConnection.Close does not throw on a connection that is already closed or was never
        ' opened, so this line needs no prior Open.
        cnn.Close()

    End Sub



    Private Sub CreateTableStyle()
        '-------------------------ESTILO DE LA TABLA---------------------------
        Dim ts1 As New DataGridTableStyle
        ' The DataGrid picks a table style by matching MappingName to the bound table's name, and
        ' DataAdapter.Fill names the first table of a DataSet "Table". With any other name, the
        ' grid falls back to its default columns.
        ts1.MappingName = "Table" ' MUY IMPORTANTE para que se vea en el dataset

        ts1.AlternatingBackColor = System.Drawing.Color.LightSteelBlue
        ts1.HeaderBackColor = System.Drawing.Color.MidnightBlue
        ts1.HeaderForeColor = System.Drawing.Color.White

        'COLUMNAS
        Dim TextCol5 As New DataGridTextBoxColumn
        ' Display order comes from the Add calls below, not from the TextCol numbers: tipo,
        ' nro_debito, cuota, importe, apagar, emision, vencimiento.
        Dim TextCol4 As New DataGridTextBoxColumn
        Dim TextCol3 As New DataGridTextBoxColumn
        Dim TextCol2 As New DataGridTextBoxColumn
        Dim TextCol1 As New DataGridTextBoxColumn
        Dim TextCol6 As New DataGridTextBoxColumn
        Dim TextCol7 As New DataGridTextBoxColumn


        TextCol7.MappingName = "tipo"
        TextCol7.HeaderText = "TIPO"
        ' Widths are in pixels.
        TextCol7.Width = 35

        TextCol6.MappingName = "nro_debito"
        TextCol6.HeaderText = "NRO. DEBITO"
        TextCol6.Width = 35


        TextCol3.MappingName = "cuota"
        TextCol3.HeaderText = "CUOTA"
        TextCol3.Width = 20

        TextCol4.MappingName = "importe"
        TextCol4.HeaderText = "IMPORTE"
        TextCol4.Width = 50

        TextCol1.MappingName = "apagar"
        TextCol1.HeaderText = "IMPORTE A PAGAR"
        TextCol1.Width = 50

        TextCol2.MappingName = "emision"
        TextCol2.HeaderText = "EMISION"
        TextCol2.Width = 50

        TextCol5.MappingName = "vencimiento"
        TextCol5.HeaderText = "VCMTO."
        TextCol5.Width = 50

        'COMENTAR COLUMNA QQ NO QIEREN QE SE VEA QITANDOLA DEL TABLES STILH

        ts1.GridColumnStyles.Add(TextCol7)
        ts1.GridColumnStyles.Add(TextCol6)
        ts1.GridColumnStyles.Add(TextCol3)
        ts1.GridColumnStyles.Add(TextCol4)
        ts1.GridColumnStyles.Add(TextCol1)
        ts1.GridColumnStyles.Add(TextCol2)
        ts1.GridColumnStyles.Add(TextCol5)

        ' Clear comes first because the style collection rejects a second style with the same
        ' MappingName. Running this method again without Clear would throw ArgumentException.
        Me.DataGrid1.TableStyles.Clear()
        Me.DataGrid1.TableStyles.Add(ts1)
    End Sub




End Class
