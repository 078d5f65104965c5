Option Strict Off
Option Explicit On

Namespace InformesDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSD"& _ 
        "esigner, Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class SubInformes2TableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.OleDb.OleDbDataAdapter
        
        Private _connection As Global.System.Data.OleDb.OleDbConnection
        
        Private _transaction As Global.System.Data.OleDb.OleDbTransaction
        
        Private _commandCollection() As Global.System.Data.OleDb.OleDbCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.OleDb.OleDbDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend ReadOnly Property Connection() As Global.System.Data.OleDb.OleDbConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend ReadOnly Property Transaction() As Global.System.Data.OleDb.OleDbTransaction
            Get
                Return Me._transaction
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.OleDb.OleDbCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.OleDb.OleDbDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "SubInformes2"
            tableMapping.ColumnMappings.Add("Texto1", "Texto1")
            tableMapping.ColumnMappings.Add("Texto2", "Texto2")
            tableMapping.ColumnMappings.Add("Texto3", "Texto3")
            tableMapping.ColumnMappings.Add("Texto4", "Texto4")
            tableMapping.ColumnMappings.Add("Texto5", "Texto5")
            tableMapping.ColumnMappings.Add("Texto6", "Texto6")
            tableMapping.ColumnMappings.Add("Texto7", "Texto7")
            tableMapping.ColumnMappings.Add("Texto8", "Texto8")
            tableMapping.ColumnMappings.Add("Texto9", "Texto9")
            tableMapping.ColumnMappings.Add("Texto10", "Texto10")
            tableMapping.ColumnMappings.Add("Texto11", "Texto11")
            tableMapping.ColumnMappings.Add("Texto12", "Texto12")
            tableMapping.ColumnMappings.Add("Texto13", "Texto13")
            tableMapping.ColumnMappings.Add("Texto14", "Texto14")
            tableMapping.ColumnMappings.Add("Texto15", "Texto15")
            tableMapping.ColumnMappings.Add("Texto16", "Texto16")
            tableMapping.ColumnMappings.Add("Texto17", "Texto17")
            tableMapping.ColumnMappings.Add("Texto18", "Texto18")
            tableMapping.ColumnMappings.Add("Texto19", "Texto19")
            tableMapping.ColumnMappings.Add("Texto20", "Texto20")
            tableMapping.ColumnMappings.Add("Numerico1", "Numerico1")
            tableMapping.ColumnMappings.Add("Numerico2", "Numerico2")
            tableMapping.ColumnMappings.Add("Numerico3", "Numerico3")
            tableMapping.ColumnMappings.Add("Numerico4", "Numerico4")
            tableMapping.ColumnMappings.Add("Numerico5", "Numerico5")
            tableMapping.ColumnMappings.Add("Numerico6", "Numerico6")
            tableMapping.ColumnMappings.Add("Numerico7", "Numerico7")
            tableMapping.ColumnMappings.Add("Numerico8", "Numerico8")
            tableMapping.ColumnMappings.Add("Numerico9", "Numerico9")
            tableMapping.ColumnMappings.Add("Numerico10", "Numerico10")
            tableMapping.ColumnMappings.Add("Numerico11", "Numerico11")
            tableMapping.ColumnMappings.Add("Numerico12", "Numerico12")
            tableMapping.ColumnMappings.Add("Numerico13", "Numerico13")
            tableMapping.ColumnMappings.Add("Numerico14", "Numerico14")
            tableMapping.ColumnMappings.Add("Numerico15", "Numerico15")
            tableMapping.ColumnMappings.Add("Numerico16", "Numerico16")
            tableMapping.ColumnMappings.Add("Numerico17", "Numerico17")
            tableMapping.ColumnMappings.Add("Numerico18", "Numerico18")
            tableMapping.ColumnMappings.Add("Numerico19", "Numerico19")
            tableMapping.ColumnMappings.Add("Numerico20", "Numerico20")
            tableMapping.ColumnMappings.Add("Memo1", "Memo1")
            tableMapping.ColumnMappings.Add("Fecha1", "Fecha1")
            tableMapping.ColumnMappings.Add("Fecha2", "Fecha2")
            tableMapping.ColumnMappings.Add("Fecha3", "Fecha3")
            tableMapping.ColumnMappings.Add("Fecha4", "Fecha4")
            tableMapping.ColumnMappings.Add("Fecha5", "Fecha5")
            tableMapping.ColumnMappings.Add("Numerico21", "Numerico21")
            tableMapping.ColumnMappings.Add("Numerico22", "Numerico22")
            tableMapping.ColumnMappings.Add("Texto21", "Texto21")
            tableMapping.ColumnMappings.Add("Texto22", "Texto22")
            tableMapping.ColumnMappings.Add("Texto23", "Texto23")
            tableMapping.ColumnMappings.Add("Texto24", "Texto24")
            tableMapping.ColumnMappings.Add("Texto25", "Texto25")
            tableMapping.ColumnMappings.Add("Texto26", "Texto26")
            tableMapping.ColumnMappings.Add("Texto27", "Texto27")
            tableMapping.ColumnMappings.Add("Texto28", "Texto28")
            tableMapping.ColumnMappings.Add("Texto29", "Texto29")
            tableMapping.ColumnMappings.Add("Texto30", "Texto30")
            tableMapping.ColumnMappings.Add("Texto31", "Texto31")
            tableMapping.ColumnMappings.Add("Texto32", "Texto32")
            tableMapping.ColumnMappings.Add("Texto33", "Texto33")
            tableMapping.ColumnMappings.Add("Texto34", "Texto34")
            tableMapping.ColumnMappings.Add("Texto35", "Texto35")
            tableMapping.ColumnMappings.Add("Memo2", "Memo2")
            tableMapping.ColumnMappings.Add("Memo3", "Memo3")
            tableMapping.ColumnMappings.Add("Memo4", "Memo4")
            tableMapping.ColumnMappings.Add("Memo5", "Memo5")
            tableMapping.ColumnMappings.Add("Entero1", "Entero1")
            tableMapping.ColumnMappings.Add("Entero2", "Entero2")
            tableMapping.ColumnMappings.Add("Entero3", "Entero3")
            tableMapping.ColumnMappings.Add("Doble1", "Doble1")
            tableMapping.ColumnMappings.Add("Doble2", "Doble2")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.InsertCommand = New Global.System.Data.OleDb.OleDbCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO SubInformes2 (Texto1, Texto2, Texto3, Texto4, Texto5, Texto6, Texto7"& _ 
                ", Texto8, Texto9, Texto10, Texto11, Texto12, Texto13, Texto14, Texto15, Texto16,"& _ 
                " Texto17, Texto18, Texto19, Texto20, Numerico1, Numerico2, Numerico3, Numerico4,"& _ 
                " Numerico5, Numerico6, Numerico7, Numerico8, Numerico9, Numerico10, Numerico11, "& _ 
                "Numerico12, Numerico13, Numerico14, Numerico15, Numerico16, Numerico17, Numerico"& _ 
                "18, Numerico19, Numerico20, Memo1, Fecha1, Fecha2, Fecha3, Fecha4, Fecha5, Numer"& _ 
                "ico21, Numerico22, Texto21, Texto22, Texto23, Texto24, Texto25, Texto26, Texto27"& _ 
                ", Texto28, Texto29, Texto30, Texto31, Texto32, Texto33, Texto34, Texto35, Memo2,"& _ 
                " Memo3, Memo4, Memo5, Entero1, Entero2, Entero3, Doble1, Doble2) VALUES (@Texto1"& _ 
                ", @Texto2, @Texto3, @Texto4, @Texto5, @Texto6, @Texto7, @Texto8, @Texto9, @Texto"& _ 
                "10, @Texto11, @Texto12, @Texto13, @Texto14, @Texto15, @Texto16, @Texto17, @Texto"& _ 
                "18, @Texto19, @Texto20, @Numerico1, @Numerico2, @Numerico3, @Numerico4, @Numeric"& _ 
                "o5, @Numerico6, @Numerico7, @Numerico8, @Numerico9, @Numerico10, @Numerico11, @N"& _ 
                "umerico12, @Numerico13, @Numerico14, @Numerico15, @Numerico16, @Numerico17, @Num"& _ 
                "erico18, @Numerico19, @Numerico20, @Memo1, @Fecha1, @Fecha2, @Fecha3, @Fecha4, @"& _ 
                "Fecha5, @Numerico21, @Numerico22, @Texto21, @Texto22, @Texto23, @Texto24, @Texto"& _ 
                "25, @Texto26, @Texto27, @Texto28, @Texto29, @Texto30, @Texto31, @Texto32, @Texto"& _ 
                "33, @Texto34, @Texto35, @Memo2, @Memo3, @Memo4, @Memo5, @Entero1, @Entero2, @Ent"& _ 
                "ero3, @Doble1, @Doble2)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto1", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto1", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto2", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto2", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto3", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto3", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto4", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto4", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto5", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto5", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto6", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto6", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto7", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto7", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto8", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto8", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto9", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto9", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto10", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto10", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto11", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto11", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto12", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto12", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto13", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto13", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto14", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto14", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto15", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto15", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto16", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto16", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto17", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto17", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto18", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto18", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto19", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto19", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto20", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto20", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico1", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico1", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico2", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico2", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico3", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico3", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico4", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico4", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico5", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico5", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico6", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico6", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico7", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico7", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico8", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico8", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico9", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico9", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico10", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico10", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico11", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico11", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico12", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico12", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico13", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico13", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico14", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico14", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico15", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico15", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico16", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico16", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico17", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico17", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico18", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico18", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico19", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico19", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico20", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico20", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Memo1", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Memo1", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Fecha1", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fecha1", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Fecha2", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fecha2", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Fecha3", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fecha3", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Fecha4", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fecha4", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Fecha5", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Fecha5", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico21", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico21", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Numerico22", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Numerico22", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto21", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto21", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto22", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto22", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto23", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto23", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto24", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto24", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto25", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto25", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto26", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto26", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto27", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto27", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto28", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto28", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto29", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto29", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto30", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto30", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto31", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto31", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto32", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto32", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto33", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto33", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto34", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto34", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Texto35", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Texto35", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Memo2", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Memo2", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Memo3", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Memo3", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Memo4", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Memo4", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Memo5", Global.System.Data.OleDb.OleDbType.VarWChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Memo5", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Entero1", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Entero1", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Entero2", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Entero2", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Entero3", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Entero3", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Doble1", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Doble1", Global.System.Data.DataRowVersion.Current, true, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Doble2", Global.System.Data.OleDb.OleDbType.[Double], 0, Global.System.Data.ParameterDirection.Input, 1, 0, "Doble2", Global.System.Data.DataRowVersion.Current, true, Nothing))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.OleDb.OleDbConnection()
            Me._connection.ConnectionString = My.MySettings.Default.InformesConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT Texto1, Texto2, Texto3, Texto4, Texto5, Texto6, Texto7, Texto8, Texto9, T"& _ 
                "exto10, Texto11, Texto12, Texto13, Texto14, Texto15, Texto16, Texto17, Texto18, "& _ 
                "Texto19, Texto20, Numerico1, Numerico2, Numerico3, Numerico4, Numerico5, Numeric"& _ 
                "o6, Numerico7, Numerico8, Numerico9, Numerico10, Numerico11, Numerico12, Numeric"& _ 
                "o13, Numerico14, Numerico15, Numerico16, Numerico17, Numerico18, Numerico19, Num"& _ 
                "erico20, Memo1, Fecha1, Fecha2, Fecha3, Fecha4, Fecha5, Numerico21, Numerico22, "& _ 
                "Texto21, Texto22, Texto23, Texto24, Texto25, Texto26, Texto27, Texto28, Texto29,"& _ 
                " Texto30, Texto31, Texto32, Texto33, Texto34, Texto35, Memo2, Memo3, Memo4, Memo"& _ 
                "5, Entero1, Entero2, Entero3, Doble1, Doble2 FROM SubInformes2"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As InformesDataSet.SubInformes2DataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As InformesDataSet.SubInformes2DataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As InformesDataSet.SubInformes2DataTable = New InformesDataSet.SubInformes2DataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As InformesDataSet.SubInformes2DataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As InformesDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "SubInformes2")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal Texto1 As String, ByVal Texto2 As String, ByVal Texto3 As String, ByVal Texto4 As String, ByVal Texto5 As String, ByVal Texto6 As String, ByVal Texto7 As String, ByVal Texto8 As String, ByVal Texto9 As String, ByVal Texto10 As String, ByVal Texto11 As String, ByVal Texto12 As String, ByVal Texto13 As String, ByVal Texto14 As String, ByVal Texto15 As String, ByVal Texto16 As String, ByVal Texto17 As String, ByVal Texto18 As String, ByVal Texto19 As String, ByVal Texto20 As String, ByVal Numerico1 As Global.System.Nullable(Of Double), ByVal Numerico2 As Global.System.Nullable(Of Double), ByVal Numerico3 As Global.System.Nullable(Of Double), ByVal Numerico4 As Global.System.Nullable(Of Double), ByVal Numerico5 As Global.System.Nullable(Of Double), ByVal Numerico6 As Global.System.Nullable(Of Double), ByVal Numerico7 As Global.System.Nullable(Of Double), ByVal Numerico8 As Global.System.Nullable(Of Double), ByVal Numerico9 As Global.System.Nullable(Of Double), ByVal Numerico10 As Global.System.Nullable(Of Double), ByVal Numerico11 As Global.System.Nullable(Of Double), ByVal Numerico12 As Global.System.Nullable(Of Double), ByVal Numerico13 As Global.System.Nullable(Of Double), ByVal Numerico14 As Global.System.Nullable(Of Double), ByVal Numerico15 As Global.System.Nullable(Of Double), ByVal Numerico16 As Global.System.Nullable(Of Double), ByVal Numerico17 As Global.System.Nullable(Of Double), ByVal Numerico18 As Global.System.Nullable(Of Double), ByVal Numerico19 As Global.System.Nullable(Of Double), ByVal Numerico20 As Global.System.Nullable(Of Double), ByVal Memo1 As String, ByVal Fecha1 As Global.System.Nullable(Of Date), ByVal Fecha2 As Global.System.Nullable(Of Date), ByVal Fecha3 As Global.System.Nullable(Of Date), ByVal Fecha4 As Global.System.Nullable(Of Date), ByVal Fecha5 As Global.System.Nullable(Of Date), ByVal Numerico21 As Global.System.Nullable(Of Double), ByVal Numerico22 As Global.System.Nullable(Of Double), ByVal Texto21 As String, ByVal Texto22 As String, ByVal Texto23 As String, ByVal Texto24 As String, ByVal Texto25 As String, ByVal Texto26 As String, ByVal Texto27 As String, ByVal Texto28 As String, ByVal Texto29 As String, ByVal Texto30 As String, ByVal Texto31 As String, ByVal Texto32 As String, ByVal Texto33 As String, ByVal Texto34 As String, ByVal Texto35 As String, ByVal Memo2 As String, ByVal Memo3 As String, ByVal Memo4 As String, ByVal Memo5 As String, ByVal Entero1 As Global.System.Nullable(Of Double), ByVal Entero2 As Global.System.Nullable(Of Double), ByVal Entero3 As Global.System.Nullable(Of Double), ByVal Doble1 As Global.System.Nullable(Of Double), ByVal Doble2 As Global.System.Nullable(Of Double)) As Integer
            If (Texto1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(Texto1,String)
            End If
            If (Texto2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(Texto2,String)
            End If
            If (Texto3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(Texto3,String)
            End If
            If (Texto4 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(Texto4,String)
            End If
            If (Texto5 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(Texto5,String)
            End If
            If (Texto6 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(Texto6,String)
            End If
            If (Texto7 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(Texto7,String)
            End If
            If (Texto8 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(Texto8,String)
            End If
            If (Texto9 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(Texto9,String)
            End If
            If (Texto10 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(Texto10,String)
            End If
            If (Texto11 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(Texto11,String)
            End If
            If (Texto12 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(Texto12,String)
            End If
            If (Texto13 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(Texto13,String)
            End If
            If (Texto14 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(Texto14,String)
            End If
            If (Texto15 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(Texto15,String)
            End If
            If (Texto16 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(15).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(15).Value = CType(Texto16,String)
            End If
            If (Texto17 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(Texto17,String)
            End If
            If (Texto18 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(Texto18,String)
            End If
            If (Texto19 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(18).Value = CType(Texto19,String)
            End If
            If (Texto20 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(19).Value = CType(Texto20,String)
            End If
            If (Numerico1.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(20).Value = CType(Numerico1.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(20).Value = Global.System.DBNull.Value
            End If
            If (Numerico2.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(21).Value = CType(Numerico2.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
            If (Numerico3.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(22).Value = CType(Numerico3.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(22).Value = Global.System.DBNull.Value
            End If
            If (Numerico4.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(23).Value = CType(Numerico4.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(23).Value = Global.System.DBNull.Value
            End If
            If (Numerico5.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(24).Value = CType(Numerico5.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(24).Value = Global.System.DBNull.Value
            End If
            If (Numerico6.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(25).Value = CType(Numerico6.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(25).Value = Global.System.DBNull.Value
            End If
            If (Numerico7.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(26).Value = CType(Numerico7.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(26).Value = Global.System.DBNull.Value
            End If
            If (Numerico8.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(27).Value = CType(Numerico8.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(27).Value = Global.System.DBNull.Value
            End If
            If (Numerico9.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(28).Value = CType(Numerico9.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(28).Value = Global.System.DBNull.Value
            End If
            If (Numerico10.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(29).Value = CType(Numerico10.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(29).Value = Global.System.DBNull.Value
            End If
            If (Numerico11.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(30).Value = CType(Numerico11.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(30).Value = Global.System.DBNull.Value
            End If
            If (Numerico12.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(31).Value = CType(Numerico12.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(31).Value = Global.System.DBNull.Value
            End If
            If (Numerico13.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(32).Value = CType(Numerico13.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(32).Value = Global.System.DBNull.Value
            End If
            If (Numerico14.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(33).Value = CType(Numerico14.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(33).Value = Global.System.DBNull.Value
            End If
            If (Numerico15.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(34).Value = CType(Numerico15.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(34).Value = Global.System.DBNull.Value
            End If
            If (Numerico16.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(35).Value = CType(Numerico16.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(35).Value = Global.System.DBNull.Value
            End If
            If (Numerico17.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(36).Value = CType(Numerico17.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(36).Value = Global.System.DBNull.Value
            End If
            If (Numerico18.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(37).Value = CType(Numerico18.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(37).Value = Global.System.DBNull.Value
            End If
            If (Numerico19.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(38).Value = CType(Numerico19.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(38).Value = Global.System.DBNull.Value
            End If
            If (Numerico20.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(39).Value = CType(Numerico20.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(39).Value = Global.System.DBNull.Value
            End If
            If (Memo1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(40).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(40).Value = CType(Memo1,String)
            End If
            If (Fecha1.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(41).Value = CType(Fecha1.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(41).Value = Global.System.DBNull.Value
            End If
            If (Fecha2.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(42).Value = CType(Fecha2.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(42).Value = Global.System.DBNull.Value
            End If
            If (Fecha3.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(43).Value = CType(Fecha3.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(43).Value = Global.System.DBNull.Value
            End If
            If (Fecha4.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(44).Value = CType(Fecha4.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(44).Value = Global.System.DBNull.Value
            End If
            If (Fecha5.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(45).Value = CType(Fecha5.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(45).Value = Global.System.DBNull.Value
            End If
            If (Numerico21.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(46).Value = CType(Numerico21.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(46).Value = Global.System.DBNull.Value
            End If
            If (Numerico22.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(47).Value = CType(Numerico22.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(47).Value = Global.System.DBNull.Value
            End If
            If (Texto21 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(48).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(48).Value = CType(Texto21,String)
            End If
            If (Texto22 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(49).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(49).Value = CType(Texto22,String)
            End If
            If (Texto23 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(50).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(50).Value = CType(Texto23,String)
            End If
            If (Texto24 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(51).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(51).Value = CType(Texto24,String)
            End If
            If (Texto25 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(52).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(52).Value = CType(Texto25,String)
            End If
            If (Texto26 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(53).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(53).Value = CType(Texto26,String)
            End If
            If (Texto27 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(54).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(54).Value = CType(Texto27,String)
            End If
            If (Texto28 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(55).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(55).Value = CType(Texto28,String)
            End If
            If (Texto29 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(56).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(56).Value = CType(Texto29,String)
            End If
            If (Texto30 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(57).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(57).Value = CType(Texto30,String)
            End If
            If (Texto31 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(58).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(58).Value = CType(Texto31,String)
            End If
            If (Texto32 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(59).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(59).Value = CType(Texto32,String)
            End If
            If (Texto33 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(60).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(60).Value = CType(Texto33,String)
            End If
            If (Texto34 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(61).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(61).Value = CType(Texto34,String)
            End If
            If (Texto35 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(62).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(62).Value = CType(Texto35,String)
            End If
            If (Memo2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(63).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(63).Value = CType(Memo2,String)
            End If
            If (Memo3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(64).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(64).Value = CType(Memo3,String)
            End If
            If (Memo4 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(65).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(65).Value = CType(Memo4,String)
            End If
            If (Memo5 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(66).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(66).Value = CType(Memo5,String)
            End If
            If (Entero1.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(67).Value = CType(Entero1.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(67).Value = Global.System.DBNull.Value
            End If
            If (Entero2.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(68).Value = CType(Entero2.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(68).Value = Global.System.DBNull.Value
            End If
            If (Entero3.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(69).Value = CType(Entero3.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(69).Value = Global.System.DBNull.Value
            End If
            If (Doble1.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(70).Value = CType(Doble1.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(70).Value = Global.System.DBNull.Value
            End If
            If (Doble2.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(71).Value = CType(Doble2.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(71).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
    End Class
    
End Namespace
