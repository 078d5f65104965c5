Imports System.Data.SqlClient
Imports Funcion.Funcion
Imports BD
''' <summary>
''' Data access for the COMISIONADMINISTRATIVA table, plus the saving and removal of goods
''' deliveries and controller errors for sales (VENTAS) and transfers (TRANFERENCIA). Every method
''' shares the connection, command and transaction fields below, so one instance must run only one
''' method at a time. Each writing method opens the connection, starts a transaction and builds one
''' SQL batch. It runs the batch, writes an audit row through the same command, then commits, and it
''' closes the connection in Finally whatever the outcome.
''' </summary>
Public Class SentComisiAdminis
	''' <summary>
	''' Its Validar_Tabla result supplies the key passed to the audit in the delivery and error
	''' methods, and it also chooses between the two branches of the error-loading methods.
	''' </summary>
	Dim funcion As New Funcion.Funcion
	Dim auditoria As New SentAuditoria.Auditoria
	Dim ser As New BD.ABD
	''' <summary>
	''' Cached result table returned by DsRecorrerCodigo; the same instance is cleared and refilled
	''' on every call.
	''' </summary>
	Dim dtCodigo As New DataTable("CODIGO")
	''' <summary>
	''' Cached result table returned by DsRecorrerDescripcion, reused and refilled in the same way
	''' as dtCodigo.
	''' </summary>
	Dim dtDescripcion As New DataTable("DESCRIPCION")
	''' <summary>
	''' Shared command reused by every method, so its Parameters are cleared before each new batch
	''' is built.
	''' </summary>
	Dim cmd As New SqlClient.SqlCommand
	Dim sqlc As New SqlClient.SqlConnection
	''' <summary>
	''' Holds the transaction of whichever writing method is running; each method replaces it when
	''' it calls BeginTransaction.
	''' </summary>
	Dim myTrans As System.Data.SqlClient.SqlTransaction
	Dim sql As String
	Dim dr As SqlClient.SqlDataReader
	Dim da As SqlClient.SqlDataAdapter

	''' <summary>
	''' Creates a commission row with the next numeric key and audits it, returning True on commit
	''' and False on any failure. The nrocta, nroplanilla and comision arguments do not reach the
	''' SQL.
	''' </summary>
	Public Function Insertar(ByVal codigo As String, ByVal descripcion As String, ByVal usuario As String, ByVal comision As String, ByVal nrocta As String, ByVal nroplanilla As String, ByVal inactivo As Integer, ByVal zona As Integer, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
		' A user code of "0" stands for "no user". It is turned into the marker "NULL" so that the
		' @USUARIO parameter below is sent as DBNull and the USUARIO column stays empty.
		If usuario = "0" Then
			usuario = "NULL"
		End If

		If comision = "" Then
			comision = 0
		End If

		' The connection must be open before BeginTransaction. The transaction name is given again
		' to Rollback in the Catch block.
		ser.Abrir(sqlc)
		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarCONTROLADOR")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try
			sql = ""
			' The key is computed inside the same batch as MAX + 1, with ISNULL turning an empty
			' table into 0. For example, no rows gives key 1, and a highest key of 7 gives 8. The
			' text fields go in as parameters, while the numeric flags and codes are concatenated
			' into the SQL.
			sql = "DECLARE @CODIGO AS NUMERIC(18) " & _
			"SET @CODIGO = (SELECT ISNULL(MAX(CODCOMISIONADMINISTRATIVA), 0) + 1 FROM COMISIONADMINISTRATIVA) " & _
			"INSERT INTO COMISIONADMINISTRATIVA(CODCOMISIONADMINISTRATIVA, NUMCOMISIONADMINISTRATIVA, DESCOMISIONADMINISTRATIVA, USUARIO," & _
			"ESTADOCOMISIONADMINISTRATIVA, CODUSUARIO, CODEMPRESA, FECGRA, ZONA) " & _
			"VALUES(@CODIGO, @NUMCOMISION, @DESCOMISION, @USUARIO, " & inactivo & "," & codUsuario & ", " & codEmpresa & ", GETDATE(), " & zona & ")"

			cmd.Parameters.Clear()
			cmd.Parameters.AddWithValue("@NUMCOMISION", If(codigo, ""))
			cmd.Parameters.AddWithValue("@DESCOMISION", If(descripcion, ""))
			' If the marker is "NULL", DBNull is sent; otherwise the user code is sent, or an
			' empty string if usuario is Nothing.
			cmd.Parameters.AddWithValue("@USUARIO", IIf(usuario = "NULL", DBNull.Value, If(usuario, "")))

			cmd.CommandText = sql
			cmd.ExecuteNonQuery()
			cmd.Parameters.Clear()

			' The audit runs on the same command, which still carries the open transaction, before
			' Commit. The three flag arguments are 1,0,0 here. Modificar and all delivery and
			' error saves pass 0,1,0, and the delete methods pass 0,0,1.
			auditoria.InsertarTabla("COMISIONADMINISTRATIVA", codigo, descripcion, 1, 0, 0, codUsuario, codEmpresa, cmd)

			myTrans.Commit()
			Return True
		Catch ex As Exception
			' Rollback is attempted under the same transaction name. If the rollback itself
			' throws, the method still returns False, and the Finally block still closes the
			' connection.
			Try
				myTrans.Rollback("InsertarCONTROLADOR")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If
			End Try

			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' Updates the description, user, status, zone, author and timestamp of the row whose internal
	''' key is codigo. NUMCOMISIONADMINISTRATIVA is left unchanged. numcodigo is used only as the
	''' audit key.
	''' </summary>
	Public Function Modificar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal usuario As String, ByVal comision As String, ByVal nrocta As String, ByVal nroplanilla As String, ByVal iactivo As Integer, ByVal zona As Integer, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
		ser.Abrir(sqlc)
		' A user code of "0" gets the same "NULL" marker as in Insertar, so the UPDATE clears the
		' USUARIO column. This is the value DsRecorrerDescripcion returns when no user is linked.
		If usuario = "0" Then
			usuario = "NULL"
		End If

		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarCONTROLADOR")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try
			sql = ""
			sql = "UPDATE COMISIONADMINISTRATIVA SET DESCOMISIONADMINISTRATIVA = @DESCOMISION" & _
			 ", CODUSUARIO = " & codUsuario & ", USUARIO = @USUARIO,ESTADOCOMISIONADMINISTRATIVA = " & iactivo & ", ZONA = " & zona & ", FECGRA = GETDATE() WHERE CODCOMISIONADMINISTRATIVA = " & codigo & ""

			cmd.Parameters.Clear()
			cmd.Parameters.AddWithValue("@DESCOMISION", If(descripcion, ""))
			cmd.Parameters.AddWithValue("@USUARIO", IIf(usuario = "NULL", DBNull.Value, If(usuario, "")))

			cmd.CommandText = sql
			cmd.ExecuteNonQuery()
			cmd.Parameters.Clear()

			auditoria.InsertarTabla("COMISIONADMINISTRATIVA", numcodigo, descripcion, 0, 1, 0, codUsuario, codEmpresa, cmd)

			myTrans.Commit()

			Return True
		Catch ex As Exception
			Try
				myTrans.Rollback("ModificarCONTROLADOR")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If

			End Try
			' Unlike Insertar and Eliminar, this method shows the full exception text in a message
			' box before returning False.
			MsgBox(ex.ToString)
			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' Rewrites the delivered quantities of an existing sale delivery, one UPDATE per row of
	''' dtEntrega. It then updates the sale's bulk count, delivered flag and preparer, all in one
	''' batch and one transaction. codSucursal does not reach the SQL.
	''' </summary>
	Public Function ModificarEntrega(ByVal codVenta As Long, ByVal dtEntrega As DataTable, ByVal codSucursal As Long, ByVal codEmpresa As Long, ByVal codPreparador As Long, ByVal codUsuario As Long, ByVal Entregado As Byte, ByVal Bulto As Long) As Boolean
		ser.Abrir(sqlc)
		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarEntrega")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try
			Dim cant_entregada As String
			Dim cod_producto As Long

			sql = ""
			cmd.Parameters.Clear()

			' Each row adds one UPDATE to the batch with its own parameter name, @CANTIDAD0,
			' @CANTIDAD1 and so on, so the names never collide within the single command.
			For i As Integer = 0 To dtEntrega.Rows.Count - 1
				cod_producto = dtEntrega.Rows(i).Item("CODPRODUCTO")
				cant_entregada = dtEntrega.Rows(i).Item("CANT_ENTREGADA")
				' Converts a quantity typed with dot thousands separators and a decimal comma into
				' a dot-decimal string. For example, "1.234,5" becomes "1234,5" and then "1234.5".
				' The string is then passed as the parameter value.
				cant_entregada = cant_entregada.Replace(".", "").Replace(",", ".")
				sql = sql & "UPDATE VENTASENTREGA  " & vbNewLine & _
				" SET CANTIDAD = @CANTIDAD" & i & ", CODUSUARIO = " & codUsuario & ", " & vbNewLine & _
				" FECGRA = GETDATE() " & vbNewLine & _
				" WHERE CODVENTA = " & codVenta & " AND CODPRODUCTO =" & cod_producto & vbNewLine
				cmd.Parameters.AddWithValue("@CANTIDAD" & i, cant_entregada)
			Next

			' The sale header update is appended after the loop. If dtEntrega has no rows, the
			' batch contains only this UPDATE.
			sql = sql & " UPDATE VENTAS SET  BULTO = " & Bulto & vbNewLine & _
			",DEPOSITO_ENTREGADO =" & Entregado & vbNewLine & _
			", CODPREPARADOR = " & codPreparador & " WHERE CODVENTA =" & codVenta

			' The whole batch runs in one ExecuteNonQuery round trip. Parameters are cleared
			' afterwards so that the audit call starts from an empty collection.
			cmd.CommandText = sql
			cmd.ExecuteNonQuery()
			cmd.Parameters.Clear()

			' The audit key is the Validar_Tabla result for this sale, and the description carries
			' today's date in the machine's short date format.
			auditoria.InsertarTabla("Entrega de Mercaderias - Ventas", CStr(funcion.Validar_Tabla("NUMVENTA", "VENTAS WITH(NOLOCK)", "CODVENTA", CStr(codVenta), CStr(codEmpresa))), " Moficicacion de entrega en fecha " & Now.ToShortDateString & " ", 0, 1, 0, codUsuario, codEmpresa, cmd)

			myTrans.Commit()

			Return True
		Catch ex As Exception
			Try
				myTrans.Rollback("ModificarEntrega")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If

			End Try
			MsgBox("Error:" & vbNewLine & ex.ToString)
			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' The transfer counterpart of ModificarEntrega, working on TRANSFERENCIAENTREGA and the
	''' TRANFERENCIA header. It uses the same transaction name, "ModificarEntrega", for both
	''' BeginTransaction and Rollback.
	''' </summary>
	Public Function ModificarTransferenciaEntrega(ByVal codTransferencia As Long, ByVal dtEntrega As DataTable, ByVal codSucursal As Long, ByVal codEmpresa As Long, ByVal codPreparador As Long, ByVal codUsuario As Long, ByVal Entregado As Byte, ByVal Bulto As Long) As Boolean
		ser.Abrir(sqlc)
		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "ModificarEntrega")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try
			Dim cant_entregada As String
			Dim cod_producto As Long

			sql = ""
			cmd.Parameters.Clear()

			' Each row adds one UPDATE to the batch with a numbered @CANTIDAD parameter.
			' Quantities are converted from comma-decimal text as in ModificarEntrega.
			For i As Integer = 0 To dtEntrega.Rows.Count - 1
				cod_producto = dtEntrega.Rows(i).Item("CODPRODUCTO")
				cant_entregada = dtEntrega.Rows(i).Item("CANT_ENTREGADA")
				cant_entregada = cant_entregada.Replace(".", "").Replace(",", ".")
				sql = sql & "UPDATE TRANSFERENCIAENTREGA  " & vbNewLine & _
				" SET CANTIDAD = @CANTIDAD" & i & ", CODUSUARIO = " & codUsuario & ", " & vbNewLine & _
				" FECGRA = GETDATE() " & vbNewLine & _
				" WHERE CODTRANSFERENCIA = " & codTransferencia & " AND CODPRODUCTO =" & cod_producto & vbNewLine
				cmd.Parameters.AddWithValue("@CANTIDAD" & i, cant_entregada)
			Next

			sql = sql & " UPDATE TRANFERENCIA SET /*ENTREGADO = " & Entregado & ",*/DEPOSITO_ENTREGADO =" & Entregado & vbNewLine & _
			", CODPREPARADOR = " & codPreparador & " , BULTO = " & Bulto & " WHERE CODTRANSFERENCIA =" & codTransferencia

			cmd.CommandText = sql
			cmd.ExecuteNonQuery()
			cmd.Parameters.Clear()

			auditoria.InsertarTabla("Entrega de Mercaderias - Transferencia", CStr(funcion.Validar_Tabla("NUMTRANSFERENCIA", "TRANFERENCIA WITH(NOLOCK)", "CODTRANSFERENCIA", CStr(codTransferencia), CStr(codEmpresa))), " Moficicacion de entrega en fecha " & Now.ToShortDateString & " ", 0, 1, 0, codUsuario, codEmpresa, cmd)

			myTrans.Commit()

			Return True
		Catch ex As Exception
			Try
				myTrans.Rollback("ModificarEntrega")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If

			End Try
			MsgBox("Error:" & vbNewLine & ex.ToString)
			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' Records a new delivery for a sale. It inserts one VENTASENTREGA row per dtEntrega row and,
	''' when dtErrores has rows, one DEPOSITOERROR header with its detail lines. It then stamps the
	''' preparer, controller, delivered flag and bulk count on the sale, all in one transaction.
	''' </summary>
	Public Function InsertarEntrega(ByVal codVenta As Long, ByVal dtEntrega As DataTable, ByVal codSucursal As Long, ByVal codEmpresa As Long, ByVal codControlador As Long, ByVal codUsuario As Long, ByVal codPreparador As Long, ByVal bulto As Long, ByVal dtErrores As DataTable, ByVal entregado As Byte) As Boolean
		ser.Abrir(sqlc)
		sql = ""
		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarEntrega")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try
			Dim p_codproducto As Long
			Dim p_cantidad As String

			cmd.Parameters.Clear()

			' Every INSERT computes its own CODENTREGA from MAX + 1 under UPDLOCK and HOLDLOCK.
			' Because the statements run in order inside one batch, each one sees the rows
			' inserted before it. For example, with a current maximum of 10, three rows get 11, 12
			' and 13, and an empty table starts at 1.
			For i As Integer = 0 To dtEntrega.Rows.Count - 1
				p_codproducto = dtEntrega.Rows(i).Item("CODPRODUCTO")
				p_cantidad = dtEntrega.Rows(i).Item("CANT_ENTREGADA")
				p_cantidad = p_cantidad.Replace(".", "").Replace(",", ".")

				' FECHAENTREGA is filled with today's date as text in style 103 (dd/mm/yyyy),
				' while FECGRA keeps the full GETDATE() value. OBSERVACION is stored as an empty
				' string.
				sql = sql & "INSERT INTO VENTASENTREGA (CODENTREGA, CODVENTA, CODPRODUCTO,CANTIDAD, CODSUCURSAL, FECHAENTREGA, CODUSUARIO, CODEMPRESA, " & vbNewLine & _
				"FECGRA,OBSERVACION) VALUES(" & vbNewLine & _
				" ISNULL((SELECT MAX(CODENTREGA)+1 FROM VENTASENTREGA WITH(UPDLOCK, HOLDLOCK)),1), " & codVenta & ", " & p_codproducto & " ,@CANTENTREGA" & i & "," & vbNewLine & _
				" " & codSucursal & ", CONVERT(VARCHAR(10), GETDATE(),103) , " & codUsuario & ", " & vbNewLine & _
				" " & codEmpresa & ", GETDATE(),'') " & vbNewLine
				cmd.Parameters.AddWithValue("@CANTENTREGA" & i, p_cantidad)
			Next

			' The error header is only written when there are error rows. It is declared before
			' the detail loop because every detail INSERT refers to @CODDEPOSITOERROR. These
			' headers carry TIPOERROR 0, while InsertarErroresControlador writes TIPOERROR 1.
			If dtErrores.Rows.Count > 0 Then
				sql = sql & "DECLARE @CODDEPOSITOERROR NUMERIC(18,0)" & vbNewLine & _
				"SET @CODDEPOSITOERROR = ISNULL((SELECT MAX(CODDEPOSITOERROR)+1 FROM DEPOSITOERROR WITH(NOLOCK)),1) " & vbNewLine & _
				"INSERT INTO DEPOSITOERROR(CODDEPOSITOERROR,CODVENTA, FECHAERROR, FECGRA, TIPOERROR) VALUES(" & vbNewLine & _
				"@CODDEPOSITOERROR, " & codVenta & ", " & vbNewLine & _
				"CONVERT(VARCHAR(10),GETDATE(),103), " & vbNewLine & _
				"GETDATE(),0) " & vbNewLine

				Dim p_enfactura As String
				Dim p_codproductofac As String

				' The loop variable restarts at 0, but the error parameters use the names
				' @CANTERROR, @ENFACTURA and @CODPRODUCTOFAC. They therefore do not clash with the
				' @CANTENTREGA names already in the collection.
				For i As Integer = 0 To dtErrores.Rows.Count - 1
					p_codproducto = dtErrores.Rows(i).Item("CODPRODUCTO")
					p_cantidad = dtErrores.Rows(i).Item("CANTIDAD")
					p_cantidad = p_cantidad.Replace(".", "").Replace(",", ".")
					p_enfactura = dtErrores.Rows(i).Item("ENFACTURA")
					p_codproductofac = dtErrores.Rows(i).Item("CODPRODUCTOFAC")

					sql = sql & "INSERT INTO DEPOSITOERRORDETALLE (CODDEPOSITOERROR, CODPRODUCTO,CANTIDAD, EnFactura,DESCRIPCION,CODPRODUCTOFAC) VALUES(" & vbNewLine & _
					" @CODDEPOSITOERROR, " & p_codproducto & ",@CANTERROR" & i & ", @ENFACTURA" & i & ", NULL, @CODPRODUCTOFAC" & i & " ) " & vbNewLine
					cmd.Parameters.AddWithValue("@CANTERROR" & i, p_cantidad)
					cmd.Parameters.AddWithValue("@ENFACTURA" & i, p_enfactura)
					' The product code from the invoice is sent as a string parameter with a space
					' added on each side of the value.
					cmd.Parameters.AddWithValue("@CODPRODUCTOFAC" & i, " " & p_codproductofac & " ")

				Next

			End If

			' The sale header update comes last in the batch, so it runs only after all delivery
			' and error inserts in the same execution.
			sql = sql & "UPDATE VENTAS " & vbNewLine & _
			"Set CODPREPARADOR =" & codPreparador & ", " & vbNewLine & _
			"CODCONTROLADOR =" & codControlador & ", " & vbNewLine & _
			"DEPOSITO_ENTREGADO =" & entregado & ", " & vbNewLine & _
			"BULTO =" & bulto & " " & vbNewLine & _
			"WHERE CODVENTA =" & codVenta

			cmd.CommandText = sql
			cmd.ExecuteNonQuery()
			cmd.Parameters.Clear()

			' Audits the new delivery under the Validar_Tabla result for the sale, with flags
			' 0,1,0 and today's short date in the description.
			auditoria.InsertarTabla("Entrega de Mercaderias", CStr(funcion.Validar_Tabla("NUMVENTA", "VENTAS With(NOLOCK)", "CODVENTA", CStr(codVenta), CStr(codEmpresa))), " Entrega en fecha " & Now.ToShortDateString & " ", 0, 1, 0, codUsuario, codEmpresa, cmd)

			myTrans.Commit()

			Return True
		Catch ex As Exception
			Try
				myTrans.Rollback("InsertarEntrega")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If

			End Try
			MsgBox("Error:" & vbNewLine & ex.ToString)
			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' The transfer counterpart of InsertarEntrega. It inserts into TRANSFERENCIAENTREGA,
	''' TRANSFERENCIAERROR and TRANSFERENCIAERRORDETALLE and then updates TRANFERENCIA, under the
	''' transaction name "InsertarEntrega".
	''' </summary>
	Public Function InsertarTransferenciaEntrega(ByVal codTransferencia As Long, ByVal dtEntrega As DataTable, ByVal codSucursal As Long, ByVal codEmpresa As Long, ByVal codControlador As Long, ByVal codUsuario As Long, ByVal codPreparador As Long, ByVal bulto As Long, ByVal dtErrores As DataTable, ByVal entregado As Byte) As Boolean
		ser.Abrir(sqlc)
		sql = ""
		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarEntrega")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try
			Dim p_codproducto As Long
			Dim p_cantidad As String

			cmd.Parameters.Clear()

			For i As Integer = 0 To dtEntrega.Rows.Count - 1
				p_codproducto = dtEntrega.Rows(i).Item("CODPRODUCTO")
				p_cantidad = dtEntrega.Rows(i).Item("CANT_ENTREGADA")
				p_cantidad = p_cantidad.Replace(".", "").Replace(",", ".")

				' Each row's CODENTREGA is MAX + 1 over TRANSFERENCIAENTREGA, computed per
				' statement within the batch, or 1 on an empty table.
				sql = sql & "INSERT INTO TRANSFERENCIAENTREGA (CODENTREGA, CODTRANSFERENCIA, CODPRODUCTO,CANTIDAD, CODSUCURSAL, FECHAENTREGA, CODUSUARIO, CODEMPRESA, " & vbNewLine & _
				"FECGRA,OBSERVACION) VALUES(" & vbNewLine & _
				" ISNULL((SELECT MAX(CODENTREGA)+1 FROM TRANSFERENCIAENTREGA WITH(UPDLOCK, HOLDLOCK)),1), " & codTransferencia & ", " & p_codproducto & " ,@CANTENTREGA" & i & "," & vbNewLine & _
				" " & codSucursal & ", CONVERT(VARCHAR(10), GETDATE(),103) , " & codUsuario & ", " & vbNewLine & _
				" " & codEmpresa & ", GETDATE(),'') " & vbNewLine
				cmd.Parameters.AddWithValue("@CANTENTREGA" & i, p_cantidad)
			Next

			' The header gets TIPOERROR 0 and is declared ahead of the detail inserts that refer
			' to @CODTRANSFERENCIAERROR.
			If dtErrores.Rows.Count > 0 Then
				sql = sql & "DECLARE @CODTRANSFERENCIAERROR NUMERIC(18,0)" & vbNewLine & _
				"SET @CODTRANSFERENCIAERROR = ISNULL((SELECT MAX(CODTRANSFERENCIAERROR)+1 FROM TRANSFERENCIAERROR WITH(NOLOCK)),1) " & vbNewLine & _
				"INSERT INTO TRANSFERENCIAERROR(CODTRANSFERENCIAERROR,CODTRANSFERENCIA, FECHAERROR, FECGRA, TIPOERROR) VALUES(" & vbNewLine & _
				"@CODTRANSFERENCIAERROR, " & codTransferencia & ", " & vbNewLine & _
				"CONVERT(VARCHAR(10),GETDATE(),103), " & vbNewLine & _
				"GETDATE(),0) " & vbNewLine

				Dim p_enfactura As String
				' Here the invoice product code is read as a Long and written into the SQL text
				' inside quotes with surrounding spaces, rather than sent as a parameter as in
				' InsertarEntrega.
				Dim p_codproductofac As Long

				For i As Integer = 0 To dtErrores.Rows.Count - 1
					p_codproducto = dtErrores.Rows(i).Item("CODPRODUCTO")
					p_cantidad = dtErrores.Rows(i).Item("CANTIDAD")
					p_cantidad = p_cantidad.Replace(".", "").Replace(",", ".")
					p_enfactura = dtErrores.Rows(i).Item("ENFACTURA")
					p_codproductofac = dtErrores.Rows(i).Item("CODPRODUCTOFAC")

					sql = sql & "INSERT INTO TRANSFERENCIAERRORDETALLE (CODTRANSFERENCIAERROR, CODPRODUCTO,CANTIDAD, EnFactura,DESCRIPCION,CODPRODUCTOFAC) VALUES(" & vbNewLine & _
					" @CODTRANSFERENCIAERROR, " & p_codproducto & ",@CANTERROR" & i & ", @ENFACTURA" & i & ", NULL, ' " & p_codproductofac & " ') " & vbNewLine
					cmd.Parameters.AddWithValue("@CANTERROR" & i, p_cantidad)
					cmd.Parameters.AddWithValue("@ENFACTURA" & i, p_enfactura)

				Next

			End If

			' The transfer header update is appended last, after all delivery and error inserts.
			sql = sql & "UPDATE TRANFERENCIA " & vbNewLine & _
			"SET CODPREPARADOR =" & codPreparador & ", " & vbNewLine & _
			"CODCONTROLADOR =" & codControlador & ", " & vbNewLine & _
			"DEPOSITO_ENTREGADO =" & entregado & ", " & vbNewLine & _
			"BULTO = " & bulto & " " & vbNewLine & _
			"WHERE CODTRANSFERENCIA =" & codTransferencia & " " & vbNewLine

			cmd.CommandText = sql
			cmd.ExecuteNonQuery()
			cmd.Parameters.Clear()

			auditoria.InsertarTabla("Entrega de Mercaderias - Transferencia", CStr(funcion.Validar_Tabla("NUMTRANSFERENCIA", "TRANFERENCIA WITH(NOLOCK)", "CODTRANSFERENCIA", CStr(codTransferencia), CStr(codEmpresa))), " Entrega en fecha " & Now.ToShortDateString & " ", 0, 1, 0, codUsuario, codEmpresa, cmd)

			myTrans.Commit()

			Return True
		Catch ex As Exception
			Try
				myTrans.Rollback("InsertarEntrega")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If

			End Try
			MsgBox("Error:" & vbNewLine & ex.ToString)
			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' Saves the controller's error list for a sale under a single DEPOSITOERROR header of
	''' TIPOERROR 1. It creates that header on the first call, and on later calls it replaces the
	''' header's detail lines. codSucursal does not reach the SQL.
	''' </summary>
	Public Function InsertarErroresControlador(ByVal codVenta As Long, ByVal codSucursal As Long, ByVal codEmpresa As Long, ByVal codUsuario As Long, ByVal dtErrores As DataTable) As Boolean
		ser.Abrir(sqlc)
		sql = ""
		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarErrores")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try

			' This Validar_Tabla call is given a fragment that counts the sale's DEPOSITOERROR
			' rows with TIPOERROR 1. A result of 0 takes the first branch and creates a new header
			' with the next MAX + 1 key.
			If funcion.Validar_Tabla("''), COUNT(*) AS maximo FROM DEPOSITOERROR WHERE CODVENTA =" & codVenta & " AND ISNULL (TIPOERROR,0) = 1 ----------", "", "", "", CStr(codEmpresa)) = 0 Then
				sql = "DECLARE @CODDEPOSITOERROR NUMERIC(18,0)" & vbNewLine & _
				 "SET @CODDEPOSITOERROR = ISNULL((SELECT MAX(CODDEPOSITOERROR)+1 FROM DEPOSITOERROR WITH(NOLOCK)),1) " & vbNewLine & _
				 "INSERT INTO DEPOSITOERROR(CODDEPOSITOERROR,CODVENTA, FECHAERROR, FECGRA, TIPOERROR) VALUES(" & vbNewLine & _
				 "@CODDEPOSITOERROR, " & codVenta & ", " & vbNewLine & _
				 "CONVERT(VARCHAR(10),GETDATE(),103), " & vbNewLine & _
				 "GETDATE(),1) " & vbNewLine
			Else
				' When a type-1 header already exists, its key is looked up (0 if none is found).
				' All its detail lines are deleted, so the inserts that follow replace them
				' instead of adding to them.
				sql = "DECLARE @CODDEPOSITOERROR NUMERIC(18,0)" & vbNewLine & _
				 "SET @CODDEPOSITOERROR = ISNULL((SELECT CODDEPOSITOERROR FROM DEPOSITOERROR WHERE CODVENTA = " & codVenta & "AND TIPOERROR = 1),0)" & vbNewLine & _
				 "DELETE FROM DEPOSITOERRORDETALLE WHERE CODDEPOSITOERROR = @CODDEPOSITOERROR" & vbNewLine
			End If

			cmd.Parameters.Clear()

			Dim p_codproducto As Long
			Dim p_cantidad As String
			Dim p_enfactura As String
			Dim p_descripcion As String
			' With an empty dtErrores, the batch only creates the header or clears the existing
			' details. This leaves a type-1 header with no detail lines.
			If dtErrores.Rows.Count > 0 Then
				For i As Integer = 0 To dtErrores.Rows.Count - 1
					p_codproducto = dtErrores.Rows(i).Item("CODPRODUCTO")
					p_cantidad = dtErrores.Rows(i).Item("CANTIDAD")
					p_cantidad = p_cantidad.Replace(".", "").Replace(",", ".")
					p_enfactura = dtErrores.Rows(i).Item("ENFACTURA")
					p_descripcion = dtErrores.Rows(i).Item("DESCRIPCION")

					' Each detail line carries its own numbered parameters for quantity,
					' in-invoice flag and description. The quantity text is converted from
					' comma-decimal as in the delivery methods.
					sql = sql & "INSERT INTO DEPOSITOERRORDETALLE (CODDEPOSITOERROR, CODPRODUCTO,CANTIDAD, EnFactura,DESCRIPCION) VALUES(" & vbNewLine & _
					" @CODDEPOSITOERROR, " & p_codproducto & ",@CANTERROR" & i & ", @ENFACTURA" & i & ", @DESCERROR" & i & ") " & vbNewLine
					cmd.Parameters.AddWithValue("@CANTERROR" & i, p_cantidad)
					cmd.Parameters.AddWithValue("@ENFACTURA" & i, p_enfactura)
					cmd.Parameters.AddWithValue("@DESCERROR" & i, p_descripcion)
				Next


			End If

			cmd.CommandText = sql
			cmd.ExecuteNonQuery()
			cmd.Parameters.Clear()
			' Audits under the Validar_Tabla result for the sale, with flags 0,1,0.
			auditoria.InsertarTabla("DEPOSITOERROR", CStr(funcion.Validar_Tabla("NUMVENTA", "VENTAS WITH(NOLOCK)", "CODVENTA", CStr(codVenta), CStr(codEmpresa))), " Carga de Errores de Controlador " & Now.ToShortDateString & " ", 0, 1, 0, codUsuario, codEmpresa, cmd)

			myTrans.Commit()

			Return True
		Catch ex As Exception
			Try
				myTrans.Rollback("InsertarErrores")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If

			End Try
			MsgBox(ex.ToString)
			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' The transfer counterpart of InsertarErroresControlador. It keeps one TIPOERROR 1 header per
	''' transfer in TRANSFERENCIAERROR and replaces that header's detail lines on later calls.
	''' </summary>
	Public Function InsertarErroresControladorTransferencia(ByVal codTransferencia As Long, ByVal codSucursal As Long, ByVal codEmpresa As Long, ByVal codUsuario As Long, ByVal dtErrores As DataTable) As Boolean
		ser.Abrir(sqlc)
		sql = ""
		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "InsertarErrores")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try

			' A count of 0 from Validar_Tabla means the transfer has no type-1 error header yet,
			' so one is created with the next key.
			If funcion.Validar_Tabla("''), COUNT(*) AS maximo FROM TRANSFERENCIAERROR WHERE CODTRANSFERENCIA =" & codTransferencia & " AND ISNULL (TIPOERROR,0) = 1 ----------", "", "", "", CStr(codEmpresa)) = 0 Then
				sql = "DECLARE @CODTRANSFERENCIAERROR NUMERIC(18,0)" & vbNewLine & _
				 "SET @CODTRANSFERENCIAERROR = ISNULL((SELECT MAX(CODTRANSFERENCIAERROR)+1 FROM TRANSFERENCIAERROR WITH(NOLOCK)),1) " & vbNewLine & _
				 "INSERT INTO TRANSFERENCIAERROR(CODTRANSFERENCIAERROR,CODTRANSFERENCIA, FECHAERROR, FECGRA, TIPOERROR) VALUES(" & vbNewLine & _
				 "@CODTRANSFERENCIAERROR, " & codTransferencia & ", " & vbNewLine & _
				 "CONVERT(VARCHAR(10),GETDATE(),103), " & vbNewLine & _
				 "GETDATE(),1) " & vbNewLine
			Else
				' The existing header's key is looked up (0 if none is found), and its details are
				' deleted before the new lines are inserted under it.
				sql = "DECLARE @CODTRANSFERENCIAERROR NUMERIC(18,0)" & vbNewLine & _
				 "SET @CODTRANSFERENCIAERROR = ISNULL((SELECT CODTRANSFERENCIAERROR FROM TRANSFERENCIAERROR WHERE CODTRANSFERENCIA = " & codTransferencia & "AND TIPOERROR = 1),0)" & vbNewLine & _
				 "DELETE FROM TRANSFERENCIAERRORDETALLE WHERE CODTRANSFERENCIAERROR = @CODTRANSFERENCIAERROR" & vbNewLine
			End If

			cmd.Parameters.Clear()

			Dim p_codproducto As Long
			Dim p_cantidad As String
			Dim p_enfactura As String
			Dim p_descripcion As String
			If dtErrores.Rows.Count > 0 Then
				' One detail INSERT is added per error row, with numbered @CANTERROR, @ENFACTURA
				' and @DESCERROR parameters.
				For i As Integer = 0 To dtErrores.Rows.Count - 1
					p_codproducto = dtErrores.Rows(i).Item("CODPRODUCTO")
					p_cantidad = dtErrores.Rows(i).Item("CANTIDAD")
					p_cantidad = p_cantidad.Replace(".", "").Replace(",", ".")
					p_enfactura = dtErrores.Rows(i).Item("ENFACTURA")
					p_descripcion = dtErrores.Rows(i).Item("DESCRIPCION")

					sql = sql & "INSERT INTO TRANSFERENCIAERRORDETALLE (CODTRANSFERENCIAERROR, CODPRODUCTO,CANTIDAD, EnFactura,DESCRIPCION) VALUES(" & vbNewLine & _
					" @CODTRANSFERENCIAERROR, " & p_codproducto & ",@CANTERROR" & i & ", @ENFACTURA" & i & ", @DESCERROR" & i & ") " & vbNewLine
					cmd.Parameters.AddWithValue("@CANTERROR" & i, p_cantidad)
					cmd.Parameters.AddWithValue("@ENFACTURA" & i, p_enfactura)
					cmd.Parameters.AddWithValue("@DESCERROR" & i, p_descripcion)
				Next


			End If

			cmd.CommandText = sql
			cmd.ExecuteNonQuery()
			cmd.Parameters.Clear()
			auditoria.InsertarTabla("TRANSFERENCIAERROR", CStr(funcion.Validar_Tabla("NUMTRANSFERENCIA", "TRANFERENCIA WITH(NOLOCK)", "CODTRANSFERENCIA", CStr(codTransferencia), CStr(codEmpresa))), " Carga de Errores de Controlador - Transferencia " & Now.ToShortDateString & " ", 0, 1, 0, codUsuario, codEmpresa, cmd)

			myTrans.Commit()

			Return True
		Catch ex As Exception
			Try
				myTrans.Rollback("InsertarErrores")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If

			End Try
			MsgBox(ex.ToString)
			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' Undoes a sale delivery. It deletes its VENTASENTREGA rows, resets the sale's delivered flag,
	''' controller, preparer and bulk count to NULL, and removes all of its error headers and their
	''' details, whatever their TIPOERROR.
	''' </summary>
	Public Function EliminarEntrega(ByVal codigo As Long, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
		ser.Abrir(sqlc)
		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarEntrega")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try
			sql = ""
			sql = "DELETE FROM VENTASENTREGA WHERE CODVENTA = " & codigo & " " & vbNewLine & _
			"   UPDATE VENTAS SET DEPOSITO_ENTREGADO = NULL, CODCONTROLADOR = NULL , " & _
			" CODPREPARADOR = NULL, " & _
			" BULTO = NULL" & _
			" WHERE CODVENTA = " & codigo & vbNewLine

			' Details are deleted before headers because the IN subquery finds the detail rows
			' through the DEPOSITOERROR rows of this sale. Once the headers are gone, it would
			' find none.
			sql = sql & "DELETE FROM DEPOSITOERRORDETALLE WHERE CODDEPOSITOERROR IN (SELECT (CODDEPOSITOERROR) FROM DEPOSITOERROR WHERE CODVENTA = " & codigo & " ) " & vbNewLine & _
			"DELETE FROM DEPOSITOERROR WHERE CODVENTA = " & codigo

			cmd.CommandText = sql
			cmd.ExecuteNonQuery()

			' The audit uses the delete flags 0,0,1. Validar_Tabla is called before Commit and
			' after the rows have been deleted, but the VENTAS row itself is only updated, not
			' removed.
			auditoria.InsertarTabla("VENTASENTREGA", CStr(funcion.Validar_Tabla("NUMVENTA", "VENTAS WITH(NOLOCK)", "CODVENTA", CStr(codigo), CStr(codEmpresa))), " Entrega en fecha " & Now.ToShortDateString & " ", 0, 0, 1, codUsuario, codEmpresa, cmd)

			myTrans.Commit()

			Return True
		Catch ex As Exception
			Try
				myTrans.Rollback("EliminarEntrega")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If

			End Try

			' A failure returns False silently, without the message box shown by the
			' delivery-saving methods.
			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' The transfer counterpart of EliminarEntrega. It clears the TRANSFERENCIAENTREGA rows, resets
	''' the TRANFERENCIA fields, and deletes the transfer's error details before their headers.
	''' </summary>
	Public Function EliminarTransferenciaEntrega(ByVal codigo As Long, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
		ser.Abrir(sqlc)
		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarEntrega")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try
			sql = ""
			sql = "DELETE FROM TRANSFERENCIAENTREGA WHERE CODTRANSFERENCIA = " & codigo & " " & vbNewLine & _
			"   UPDATE TRANFERENCIA SET DEPOSITO_ENTREGADO = NULL, CODCONTROLADOR = NULL , " & _
			" CODPREPARADOR = NULL, " & _
			" BULTO = NULL" & _
			" WHERE CODTRANSFERENCIA = " & codigo & vbNewLine

			sql = sql & "DELETE FROM TRANSFERENCIAERRORDETALLE WHERE CODTRANSFERENCIAERROR IN (SELECT (CODTRANSFERENCIAERROR) FROM TRANSFERENCIAERROR WHERE CODTRANSFERENCIA = " & codigo & " ) " & vbNewLine & _
			"DELETE FROM TRANSFERENCIAERROR WHERE CODTRANSFERENCIA = " & codigo

			cmd.CommandText = sql
			cmd.ExecuteNonQuery()

			' Audits the removal with flags 0,0,1, keyed by the Validar_Tabla result for the
			' transfer. The table name passed is the literal "TRANSFERNCIAENTREGA".
			auditoria.InsertarTabla("TRANSFERNCIAENTREGA", CStr(funcion.Validar_Tabla("NUMTRANSFERENCIA", "TRANFERENCIA WITH(NOLOCK)", "CODTRANSFERENCIA", CStr(codigo), CStr(codEmpresa))), " Entrega en fecha " & Now.ToShortDateString & " ", 0, 0, 1, codUsuario, codEmpresa, cmd)

			myTrans.Commit()

			Return True
		Catch ex As Exception
			Try
				myTrans.Rollback("EliminarEntrega")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If

			End Try

			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' Deletes a commission by its internal key codigo and audits the deletion under numcodigo and
	''' descripcion. A key that matches no row still commits and returns True.
	''' </summary>
	Public Function Eliminar(ByVal codigo As Long, ByVal numcodigo As String, ByVal descripcion As String, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
		ser.Abrir(sqlc)
		myTrans = sqlc.BeginTransaction(IsolationLevel.ReadCommitted, "EliminarCONTROLADOR")
		cmd.Connection = sqlc
		cmd.Transaction = myTrans

		Try
			sql = ""
			sql = "DELETE FROM COMISIONADMINISTRATIVA WHERE CODCOMISIONADMINISTRATIVA = " & codigo & " "

			cmd.CommandText = sql
			cmd.ExecuteNonQuery()

			auditoria.InsertarTabla("COMISIONADMINISTRATIVA", numcodigo, descripcion, 0, 0, 1, codUsuario, codEmpresa, cmd)

			myTrans.Commit()

			Return True
		Catch ex As Exception
			Try
				myTrans.Rollback("EliminarCONTROLADOR")
			Catch exe As Exception
				If Not myTrans.Connection Is Nothing Then

					Return False
				End If

			End Try
			Return False
		Finally
			ser.Cerrar(sqlc)
		End Try
	End Function

	''' <summary>
	''' Returns the internal keys of every commission whose CODEMPRESA equals the argument, even
	''' though the argument is named codigo.
	''' </summary>
	Public Function DsRecorrerCodigo(ByVal codigo As Long) As DataTable
		' The cached table is emptied first. The same DataTable instance is returned on each call,
		' so a table held from an earlier call changes when this method runs again.
		dtCodigo.Rows.Clear()
		ser.Abrir(sqlc)
		sql = ""
		sql = "SELECT CODCOMISIONADMINISTRATIVA FROM COMISIONADMINISTRATIVA WHERE CODEMPRESA = " & codigo & ""
		Try
			cmd.Connection = sqlc
			cmd.CommandText = sql
			da = New SqlClient.SqlDataAdapter(cmd)
			da.Fill(dtCodigo)
		Catch ex As Exception
			' Errors are rethrown to the caller rather than turned into a return value. The
			' Finally block still closes the connection.
			Throw
		Finally
			ser.Cerrar(sqlc)
		End Try

		Return dtCodigo
	End Function

	''' <summary>
	''' Returns one commission, selected by its internal key, with its text fields trimmed and its
	''' state, user and zone given defaults when missing.
	''' </summary>
	Public Function DsRecorrerDescripcion(ByVal codigo As Long) As DataTable

		dtDescripcion.Rows.Clear()
		ser.Abrir(sqlc)
		sql = ""
		' The LEFT OUTER JOIN keeps a commission that has no user. In that case USUARIO comes back
		' as 0 and DESUSUARIO as an empty string. The 0 is the value that Insertar and Modificar
		' turn back into a NULL user.
		sql = " SELECT RTRIM(C.NUMCOMISIONADMINISTRATIVA)AS NUMCOMISIONADMINISTRATIVA, RTRIM(C.DESCOMISIONADMINISTRATIVA)AS DESCOMISIONADMINISTRATIVA, " & _
		"  ISNULL(C.ESTADOCOMISIONADMINISTRATIVA,0) AS ESTADOCOMISIONADMINISTRATIVA, ISNULL(U.CODUSUARIO,0) AS USUARIO, " & _
		" ISNULL((RTRIM(U.DESUSUARIO)), '') AS DESUSUARIO, ISNULL(C.ZONA,0) AS ZONA " & _
		" FROM COMISIONADMINISTRATIVA C " & _
		" LEFT OUTER JOIN " & _
		" USUARIO U ON " & _
		" C.USUARIO = U.CODUSUARIO " & _
		" WHERE CODCOMISIONADMINISTRATIVA = " & codigo & ""

		Try
			cmd.Connection = sqlc
			cmd.CommandText = sql
			da = New SqlClient.SqlDataAdapter(cmd)
			da.Fill(dtDescripcion)
		Catch ex As Exception
			Throw
		Finally
			ser.Cerrar(sqlc)
		End Try

		' Returns the shared dtDescripcion instance, which the next call to this method clears and
		' refills.
		Return dtDescripcion
	End Function

End Class
