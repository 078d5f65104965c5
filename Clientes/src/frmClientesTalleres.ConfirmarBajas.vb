' Helpers for the client form's delete flow: one inspects a DELETE statement and warns when it has
' a table and a WHERE clause, two compute screen position and size for a popup, and one asks the
' user to confirm removing a grid row. The field FuncionBtActualizar is shared state that picks
' the dialog title.
Option Strict Off
Option Explicit On
Imports PermisosEmpleado.Permisos
Imports Clientes_Ventas
Imports PanelTactil
Imports ConexionBD.ConexionBD
Imports Utilidades.Utilidades
Imports System.Data.SqlClient
Imports ImpresionVentas
Imports System.ServiceModel
Imports Avisos
Imports Agenda
Imports Incidencias
Imports Vehiculos
Imports System.Math
Imports ServicioCorreos
Imports ComprobacionQR


Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the current listing function, compared against the fn_ values to choose titles.
    ''' </summary>
    Dim FuncionBtActualizar As String

    Private Function Existe_Registro_DG(ByVal SQL As String) As Boolean
        Existe_Registro_DG = False
        ' True only for text over 50 characters containing DELETE, with more than 5 characters of
        ' table name before WHERE and more than 5 after it.
        If SQL.Length > 50 Then
            If SQL.Contains("DELETE") Then
                Dim strTabla = Split(SQL, "FROM", 2)(1)
                Dim strTablaFinal = Split(strTabla, "WHERE", 2)(0)
                If strTablaFinal.Length > 5 And strTabla.Length > 5 Then
                    If strTabla.Contains("WHERE") Then
                        If Split(strTabla, "WHERE", 2)(1).Length > 5 Then
                            Existe_Registro_DG = True
                        End If
                    End If

                End If
            End If
        End If

        ' A True result always shows the blocking warning before returning.
        If Existe_Registro_DG = True Then
            MsgBox("No se puede eliminar ese registro, se ha usado en alguna otra parte del programa (No dejaría hacer más facturas con este dato)", vbOKOnly + vbCritical, "Imposible Eliminar")
        End If

        Return Existe_Registro_DG
    End Function

    Private Function SizeVentanaBusquedaGlobal() As System.Drawing.Size
        Dim NewSize As New System.Drawing.Size
        NewSize.Width = ClientSize.Width
        NewSize.Height = Panel6.Height
        Return NewSize
    End Function

    Private Function LocationVentanaBusqueda() As System.Drawing.Point
        Dim point_esq_sup_izq_form As New System.Drawing.Point(5, 45)
        ' Border width is half the outer/client width difference; e.g. 816 and 800 give 8.
        Dim line_width_of_form As Single = (Me.Width - ClientSize.Width) / 2
        ' Title bar height is the height difference minus one border; e.g. 639 and 600 with border
        ' 8 give 31.
        Dim height_of_title_bar_of_form As Single = (Me.Height - ClientSize.Height) - line_width_of_form

        point_esq_sup_izq_form.Y = height_of_title_bar_of_form + Me.Top + Panel6.Top
        point_esq_sup_izq_form.X = line_width_of_form + Me.Left

        Return point_esq_sup_izq_form
    End Function

    Private Function FiltroEliminaFila(ByVal ROW As DataGridViewRow) As Boolean
        Dim mResult As Boolean = False 'True = elimina fila, False = No elimina fila
        Dim valueTitulo As String = FuncionBtActualizar


        ' Rows already marked "Si" in Eliminado, in the vehicle or client listings, switch the
        ' title to the eliminated-clients wording.
        If (FuncionBtActualizar = fn_vehiculos_tang_multi And ROW.Cells("Eliminado").Value = "Si") Or (FuncionBtActualizar = fn_clientes And ROW.Cells("Eliminado").Value = "Si") Then
            valueTitulo = fn_clientes_eliminados
        End If

        Dim pointPantalla As Integer = CInt((Me.Width - ClientSize.Width) / 2)
        ' Converts frTab's form-relative position to screen coordinates so the dialog covers the
        ' tab.
        Dim Point As New Point(Me.Left + frTab.Left + pointPantalla - 2, Me.Top + Panel3.Top + frTab.Top + 1)

        Dim SizeBusqueda As System.Drawing.Size = frTab.Size
        Dim txtBusqueda As String = valueTitulo & ": " & ROW.Cells("Nombre").Value & " " & ROW.Cells("Apellidos").Value & " " & ROW.Cells("DNI").Value

        Using FormEliminar As New frmEliminar(Point, SizeBusqueda, "Baja " & valueTitulo, My.Resources.delete_icon, txtBusqueda)
            ' Only a confirmed dialog lets the row be removed.
            If FormEliminar.ShowDialog() = DialogResult.OK Then
                mResult = True
            End If
        End Using

        ' False unless the dialog returned OK.
        Return mResult
    End Function

End Class
