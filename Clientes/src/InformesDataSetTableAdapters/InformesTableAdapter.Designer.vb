Option Strict Off
Option Explicit On

Namespace InformesDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    Partial Public Class InformesTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.OleDb.OleDbDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "Informes"
            Dim columnMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("Id", "Id")
            tableMapping.ColumnMappings.Add(columnMapping)
            tableMapping.ColumnMappings.Add("Fecha", "Fecha")
            Dim usuarioMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("Usuario", "Usuario")
            tableMapping.ColumnMappings.Add(usuarioMapping)
            Dim observacionesMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("Observaciones", "Observaciones")
            tableMapping.ColumnMappings.Add(observacionesMapping)
            Dim ficheroMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("Fichero", "Fichero")
            tableMapping.ColumnMappings.Add(ficheroMapping)
            tableMapping.ColumnMappings.Add("Año", "Año")
            tableMapping.ColumnMappings.Add("Mes", "Mes")
            tableMapping.ColumnMappings.Add("Dia", "Dia")
            tableMapping.ColumnMappings.Add("FechaOriginal", "FechaOriginal")
            Dim codigoTecnicoMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("CodigoTecnico", "CodigoTecnico")
            tableMapping.ColumnMappings.Add(codigoTecnicoMapping)
            tableMapping.ColumnMappings.Add("Importe", "Importe")
            Dim codigoParteCabMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("CodigoParteCab", "CodigoParteCab")
            tableMapping.ColumnMappings.Add(codigoParteCabMapping)
            tableMapping.ColumnMappings.Add("NumParte", "NumParte")
            tableMapping.ColumnMappings.Add("ReparacionParcheada", "ReparacionParcheada")
            tableMapping.ColumnMappings.Add("Ok", "Ok")
            Dim numParteHistMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("NumParteHist", "NumParteHist")
            tableMapping.ColumnMappings.Add(numParteHistMapping)
            tableMapping.ColumnMappings.Add("KmRecambioFrenos", "KmRecambioFrenos")
            tableMapping.ColumnMappings.Add("kmCambioFrenosReal", "kmCambioFrenosReal")
            tableMapping.ColumnMappings.Add("Consejos", "Consejos")
            Dim codigoPanelMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("CodigoPanel", "CodigoPanel")
            tableMapping.ColumnMappings.Add(codigoPanelMapping)
            tableMapping.ColumnMappings.Add("KmRecambioNeumaticos", "KmRecambioNeumaticos")
            tableMapping.ColumnMappings.Add("VigenciaAceites", "VigenciaAceites")
            tableMapping.ColumnMappings.Add("VigenciaFiltros", "VigenciaFiltros")
            tableMapping.ColumnMappings.Add("VigenciaFrenos", "VigenciaFrenos")
            tableMapping.ColumnMappings.Add("VigenciaRefrigerante", "VigenciaRefrigerante")
            tableMapping.ColumnMappings.Add("VigenciaDistribucion", "VigenciaDistribucion")
            Dim vigenciaNeumaticosMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("VigenciaNeumaticos", "VigenciaNeumaticos")
            tableMapping.ColumnMappings.Add(vigenciaNeumaticosMapping)
            tableMapping.ColumnMappings.Add("NumLitros", "NumLitros")
            Dim estadoNeumaticosMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("EstadoNeumaticos", "EstadoNeumaticos")
            tableMapping.ColumnMappings.Add(estadoNeumaticosMapping)
            Dim estadoPastillasFrenoMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("EstadoPastillasFreno", "EstadoPastillasFreno")
            tableMapping.ColumnMappings.Add(estadoPastillasFrenoMapping)
            Dim estadoSuspensionMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("EstadoSuspension", "EstadoSuspension")
            tableMapping.ColumnMappings.Add(estadoSuspensionMapping)
            tableMapping.ColumnMappings.Add("KmRevision", "KmRevision")
            Dim vigenciaAmortiguadoresMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("VigenciaAmortiguadores", "VigenciaAmortiguadores")
            tableMapping.ColumnMappings.Add(vigenciaAmortiguadoresMapping)
            tableMapping.ColumnMappings.Add("Gasolina", "Gasolina")
            tableMapping.ColumnMappings.Add("IncidenciasGravesEncontradas", "IncidenciasGravesEncontradas")
            tableMapping.ColumnMappings.Add("EstadoFrenos", "EstadoFrenos")
            Dim activaMapping As Global.System.Data.Common.DataColumnMapping = New Global.System.Data.Common.DataColumnMapping("Activa", "Activa")
            tableMapping.ColumnMappings.Add(activaMapping)
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.InsertCommand = New Global.System.Data.OleDb.OleDbCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [Informes] ([Id], [Fecha], [Usuario], [Observaciones], [Fichero], [A"& _ 
                "ño], [Mes], [Dia], [FechaOriginal], [CodigoTecnico], [Importe], [CodigoParteCab]"& _ 
                ", [NumParte], [ReparacionParcheada], [Ok], [NumParteHist], [KmRecambioFrenos], ["& _ 
                "kmCambioFrenosReal], [Consejos], [CodigoPanel], [KmRecambioNeumaticos], [Vigenci"& _ 
                "aAceites], [VigenciaFiltros], [VigenciaFrenos], [VigenciaRefrigerante], [Vigenci"& _ 
                "aDistribucion], [VigenciaNeumaticos], [NumLitros], [EstadoNeumaticos], [EstadoPa"& _ 
                "stillasFreno], [EstadoSuspension], [KmRevision], [VigenciaAmortiguadores], [Gaso"& _ 
                "lina], [IncidenciasGravesEncontradas], [EstadoFrenos], [Activa]) VALUES (?, ?, ?"& _ 
                ", ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?"& _ 
                ", ?, ?, ?, ?, ?, ?)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Id", Global.System.Data.OleDb.OleDbType.Integer, 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Id", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim fechaParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Fecha", Global.System.Data.OleDb.OleDbType.DBTimeStamp, 16, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Fecha", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Usuario", Global.System.Data.OleDb.OleDbType.VarWChar, 50, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Usuario", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim observacionesParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Observaciones", Global.System.Data.OleDb.OleDbType.VarWChar, 250, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Observaciones", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim ficheroParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Fichero", Global.System.Data.OleDb.OleDbType.VarWChar, 150, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Fichero", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim añoParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Año", Global.System.Data.OleDb.OleDbType.Integer, 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Año", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim mesParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Mes", Global.System.Data.OleDb.OleDbType.Integer, 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Mes", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim diaParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Dia", Global.System.Data.OleDb.OleDbType.Integer, 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Dia", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim fechaOriginalParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("FechaOriginal", Global.System.Data.OleDb.OleDbType.DBTimeStamp, 16, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "FechaOriginal", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("CodigoTecnico", Global.System.Data.OleDb.OleDbType.Integer, 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "CodigoTecnico", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim importeParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Importe", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Importe", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim codigoParteCabParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("CodigoParteCab", Global.System.Data.OleDb.OleDbType.Integer, 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "CodigoParteCab", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim numParteParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("NumParte", Global.System.Data.OleDb.OleDbType.Integer, 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "NumParte", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim reparacionParcheadaParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("ReparacionParcheada", Global.System.Data.OleDb.OleDbType.Boolean, 2, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ReparacionParcheada", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim okParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Ok", Global.System.Data.OleDb.OleDbType.Boolean, 2, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Ok", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim numParteHistParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("NumParteHist", Global.System.Data.OleDb.OleDbType.Integer, 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "NumParteHist", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim kmRecambioFrenosParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("KmRecambioFrenos", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "KmRecambioFrenos", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim kmCambioFrenosRealParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("kmCambioFrenosReal", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "kmCambioFrenosReal", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim consejosParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Consejos", Global.System.Data.OleDb.OleDbType.VarWChar, 10000, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Consejos", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim codigoPanelParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("CodigoPanel", Global.System.Data.OleDb.OleDbType.Integer, 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "CodigoPanel", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim kmRecambioNeumaticosParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("KmRecambioNeumaticos", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "KmRecambioNeumaticos", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim vigenciaAceitesParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("VigenciaAceites", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "VigenciaAceites", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim vigenciaFiltrosParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("VigenciaFiltros", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "VigenciaFiltros", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim vigenciaFrenosParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("VigenciaFrenos", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "VigenciaFrenos", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim vigenciaRefrigeranteParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("VigenciaRefrigerante", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "VigenciaRefrigerante", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim vigenciaDistribucionParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("VigenciaDistribucion", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "VigenciaDistribucion", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("VigenciaNeumaticos", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "VigenciaNeumaticos", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim numLitrosParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("NumLitros", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "NumLitros", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim estadoNeumaticosParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EstadoNeumaticos", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EstadoNeumaticos", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim estadoPastillasFrenoParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EstadoPastillasFreno", Global.System.Data.OleDb.OleDbType.[Boolean], 2, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EstadoPastillasFreno", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim estadoSuspensionParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EstadoSuspension", Global.System.Data.OleDb.OleDbType.[Boolean], 2, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EstadoSuspension", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim kmRevisionParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("KmRevision", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "KmRevision", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim vigenciaAmortiguadoresParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("VigenciaAmortiguadores", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "VigenciaAmortiguadores", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim gasolinaParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Gasolina", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Gasolina", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim incidenciasGravesEncontradasParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("IncidenciasGravesEncontradas", Global.System.Data.OleDb.OleDbType.[Boolean], 2, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IncidenciasGravesEncontradas", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim estadoFrenosParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("EstadoFrenos", Global.System.Data.OleDb.OleDbType.[Single], 4, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EstadoFrenos", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Dim activaParam As Global.System.Data.OleDb.OleDbParameter = Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Activa", Global.System.Data.OleDb.OleDbType.VarWChar, 2, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Activa", Global.System.Data.DataRowVersion.Current, false, Nothing))
        End Sub
    End Class
    
End Namespace
