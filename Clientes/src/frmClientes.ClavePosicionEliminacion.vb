' Checks that a key string received from the Priroza server has the expected shape, and warns the
' user if it does not. Also works out the size and screen position of the area over Panel6, and
' asks the user to confirm deleting a client row. The field cClaveAux holds the key column name.
' EliminadoRegistro uses it as the label in the confirmation text.
Partial Public Class frmClientes
    Private cClaveAux As String
    Private Function ComprobarDatosEnviadosMolestarCliente(pClave As String) As Boolean
        Dim resultado As Boolean = False
        ' VB converts the string literals to numbers here, so this means Length > 43.
        If pClave.Length > "43" Then
            ' Needs at least three underscore-separated parts. Part 0 is never checked.
            If Split(pClave, "_").Length > 2 Then
                Dim auxClave1 As String = Split(pClave, "_")(1)
                Dim auxClave2 As String = Split(pClave, "_")(2)

                ' Both parts must be longer than 20 characters. For example, "x_<21
                ' chars>_12345678.12345678" passes.
                If auxClave1.Length > "20" And auxClave2.Length > "20" Then
                    If auxClave2.Contains(".") Then
                        ' Only the text before the first dot and the text between the first and
                        ' second dots are checked. Each must be longer than 7 characters.
                        If Split(auxClave2, ".")(0).Length > "7" And Split(auxClave2, ".")(1).Length > "7" Then
                            resultado = True
                        End If
                    End If
                End If
            End If
        End If        

        If resultado = False Then
            Dim auxRespuesta As MsgBoxResult = MsgBox("No se ha podido validar el cliente con el servidor Priroza. " &
                                                                "Debe comprobar que el servidor Priroza está activo y que los datos de usuario para su acceso son correctos. " &
                                                                "Vaya a Opciones/Opciones Sistema/Adicionales: entre otras opciones, en la parte superior puede ver los datos que se utilizarán y en la parte inferior puede validar esos datos," &
                                                                "si el usuario y clave son los facilitados por Priroza y la actividad del servidor.")
        End If

        Return resultado

    End Function

    Private Function GetTamaño() As Size
        Dim Size As Size

        Size.Width = Me.ClientSize.Width
        Size.Height = Panel6.Height

        Return Size
    End Function

    Private Function ControlPosicionCreador() As Point
        Dim tOffset As New Point(5, 132)

        ' Half the outer-minus-client width is one side border. For example, (816-800)/2 gives 8.
        Dim rWidthDifference As Single = (Me.Width - Me.ClientSize.Width) / 2.0
        ' The full height difference minus one border is the title bar plus the top border.
        Dim rHeightDifference As Single = (Me.Height - Me.ClientSize.Height) - rWidthDifference

        tOffset.Y = rHeightDifference + Me.Top + Panel6.Top
        tOffset.X = rWidthDifference + Me.Left

        Return tOffset
    End Function
    Private Function EliminadoRegistro(ByVal row As DataGridViewRow) As Boolean
        Dim eliminado As Boolean = False
        Dim mens As String = cClaveAux
        ' For client code "01", the label shown becomes CifCliente instead of the DNI name.
        If (cClaveAux = "DniCliente") = True Or (cClaveAux = "dniCliente") = True Then
            If row.Cells("CodigoCliente").Value = "01" Then
                mens = "CifCliente"
            End If
        End If

        Dim tOffset As Double = (Me.Width - Me.ClientSize.Width) / 2

        Dim Point As New Point(Me.Left + frTab.Left + tOffset - 1, Me.Top + Panel3.Top + frTab.Top + 1)
        Dim msgE As String = mens & row.Cells("CodigoCliente").Value & "-" & row.Cells("CodigoCuenta").Value & "-" & row.Cells("descCliente").Value
        Dim frmE As New frmEliminar(Point, frTab.Size, "Seleccionó el Cliente: " & cClaveAux, "¿Eliminarlo?", msgE)

        If frmE.ShowDialog = DialogResult.OK Then
            eliminado = True
        End If
        ' ShowDialog forms are not disposed when they close, so this frees the dialog explicitly.
        frmE.Dispose()

        Return eliminado
    End Function
End Class
