' Derives licence key fragments from the identifier typed in txtID and lets the user mail or copy
' them. TomarClave1 to TomarClave3 each cut the identifier after its first four characters into
' numeric slices, reduce them with suma1 and pass them to cambianumero or cambianumero2, which
' pick characters through divis or multip. CalcularClaves spreads the results across the five
' txtR15 fields, and Ponercodigo then prefixes fields 2 to 5 with date and activity codes, acting
' only on fields of four or six characters. The send button mails and logs the dashed fields, and
' the copy buttons open a compose dialog with them embedded in fixed text.
Imports ConexionBD
Imports Utilidades

Partial Public Class RegistroGarraVio
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Connection handed both to the mail sender and to the compose dialog.
    ''' </summary>
    Friend BD As ConexionBD.ConexionBD

    ''' <summary>
    ''' Placed by Ponercodigo as the leading code of field 5; unlike the date parts it is not padded
    ''' to two digits.
    ''' </summary>
    Dim NumActividades As Integer
    Friend codAct As Long
    Friend email As String
    Friend NomCliente As String


    Private Sub picEnviarCorreo15_Click(sender As Object, e As EventArgs) Handles picEnviarCorreo15.Click
        ' Default sender and address keys, replaced below only for a long label containing the
        ' marker.
        Dim origenEnvio As String = "ENVIO_ACT_WEB"
        Dim email2 As String = "EMAIL_ACT_WEB"
        ' The GALLARO sender applies here only when the label is longer than 105 characters. The
        ' copy buttons check the name alone.
        If lblPrograma.Text.Length > 105 Then
            If lblPrograma.Text.Contains("GALLARO") Then
                origenEnvio = "ENVIO_GALLARO"
                email2 = "EMAIL_GALLARO"
            End If
        End If

        Dim MensajeAEnviar As String
        ' Fields holding A, B, C, D and E give "A-B-C-D-E"; the same string is logged after the
        ' "licencia solución=" prefix.
        MensajeAEnviar = txtR15_1.Text + "-" + txtR15_2.Text + "-" + txtR15_3.Text + "-" + txtR15_4.Text + "-" + txtR15_5.Text

        Dim correo As New EnvioEmail.EnviarCorreo(BD, Util)

        correo.EnviarMensajeRegistroLicencia(email, lblPrograma.Text, NomCliente, email2, origenEnvio, MensajeAEnviar)

        Dim mensajeAGuardar As String
        mensajeAGuardar = "licencia solución=" & lblPrograma.Text & "-" & MensajeAEnviar


        correo.GuardarHistoricoEnvios(codAct, "Actividad", email, mensajeAGuardar, Permisos.codigo)

    End Sub
    Private Sub picCopiar_Click(sender As Object, e As EventArgs) Handles picCopiar.Click
        Dim origenEnvio As String = "EMAIL_ACT_WEB"
        Dim email2 As String = "ENVIO_ACT_WEB"
        If lblPrograma.Text.Contains("GALLARO") Then
            origenEnvio = "EMAIL_GALLARO"
            email2 = "MAIL_SAT_GALLARO"
        End If

        Dim MensajeAEnviar As String
        ' Uses the txtReg fields, not txtR15; values 1 to 5 give "Para este
        ' semestre-1-Media-2-Media-3-Media-4-Media-5-Aprenda a desarrollar".
        MensajeAEnviar = "Para este semestre-" & txtReg1.Text & "-Media-" & txtReg2.Text & "-Media-" & txtReg3.Text & "-Media-" & txtReg4.Text & "-Media-" & txtReg5.Text & "-Aprenda a desarrollar"

        ' The recipient label is the chosen key plus " (Cliente)"; ShowDialog blocks this handler
        ' until the dialog closes.
        Dim frmEmail As New frmEnviarEmail(BD, Util, Permisos, codAct, email, email2 + " (Cliente)", MensajeAEnviar)
        frmEmail.ShowDialog()

    End Sub
    Private Sub picCopiar15_Click(sender As Object, e As EventArgs) Handles picCopiar15.Click
        Dim origenEnvio As String = "EMAIL_ACT_WEB"
        Dim email2 As String = "ENVIO_ACT_WEB"
        If lblPrograma.Text.Contains("GALLARO") Then
            origenEnvio = "EMAIL_GALLARO"
            email2 = "MAIL_SAT_GALLARO"
        End If

        Dim MensajeAEnviar As String
        ' Same layout as picCopiar, built from the five txtR15 fields.
        MensajeAEnviar = "Para este semestre-" + txtR15_1.Text + "-Media-" + txtR15_2.Text + "-Media-" + txtR15_3.Text + "-Media-" + txtR15_4.Text + "-Media-" + txtR15_5.Text + "-Aprenda a desarrollar"


        Dim frmEmail As New frmEnviarEmail(BD, Util, Permisos, codAct, email, email2 + " (Cliente)", MensajeAEnviar)
        Dim r As DialogResult = frmEmail.ShowDialog()

    End Sub
    Private Sub txtID_GotFocus(sender As Object, e As EventArgs) Handles txtID.GotFocus
        txtID.BackColor = Color.Yellow
        ' Places the caret after the first four characters, which the TomarClave functions
        ' discard.
        txtID.SelectionStart = 4

    End Sub
    Private Function codigoCorrecto(valor As String) As Boolean

        codigoCorrecto = True

        ' Checks only the last two characters; a value shorter than two characters makes Substring
        ' throw.
        If Not IsNumeric(valor.Substring(valor.Length - 2)) Then
            codigoCorrecto = False
        End If

    End Function
    Private Sub CalcularClaves()
        Dim clave1 As String
        Dim clave2 As String
        Dim clave3 As String

        ' Each call rereads txtID, which must hold at least ten characters so TomarClave1 can take
        ' chars 4 to 6 of the remainder.
        clave1 = TomarClave1()
        clave2 = TomarClave2()
        clave3 = TomarClave3()

        txtR15_1.Text = clave1
        ' Interleaves: first two characters of clave2 and clave3 go to fields 2 and 3, the next
        ' two to fields 4 and 5.
        txtR15_2.Text = clave2.Substring(0, 2)
        txtR15_3.Text = clave3.Substring(0, 2)
        txtR15_4.Text = clave2.Substring(2, 2)
        txtR15_5.Text = clave3.Substring(2, 2)


    End Sub
    Private Sub Ponercodigo()
        ' Substring(2) keeps the last two digits of a four-digit year; month and day are padded to
        ' two digits.
        Dim CodFecha As String = dtpHasta.Value.Year
        CodFecha = CodFecha.Substring(2)
        Dim CodMes As String = dtpHasta.Value.Month
        If CodMes.Length = 1 Then CodMes = "0" & CodMes
        Dim CodDia As String = dtpHasta.Value.Day
        If CodDia.Length = 1 Then CodDia = "0" & CodDia

        ' A four-character field gets the code prepended; a six-character one has its old prefix
        ' replaced, so repeated calls do not grow it. Other lengths stay untouched.
        If txtR15_2.Text.Length = 4 Then
            txtR15_2.Text = CodFecha & txtR15_2.Text

        ElseIf txtR15_2.Text.Length = 6 Then
            txtR15_2.Text = CodFecha & txtR15_2.Text.Substring(2)

        End If

        If txtR15_3.Text.Length = 4 Then
            txtR15_3.Text = CodDia & txtR15_3.Text

        ElseIf txtR15_3.Text.Length = 6 Then
            txtR15_3.Text = CodDia & txtR15_3.Text.Substring(2)

        End If

        If txtR15_4.Text.Length = 4 Then
            txtR15_4.Text = CodMes & txtR15_4.Text

        ElseIf txtR15_4.Text.Length = 6 Then
            txtR15_4.Text = CodMes & txtR15_4.Text.Substring(2)

        End If

        If txtR15_5.Text.Length = 4 Then
            txtR15_5.Text = NumActividades & txtR15_5.Text

        ElseIf txtR15_5.Text.Length = 6 Then
            txtR15_5.Text = NumActividades & txtR15_5.Text.Substring(2)

        End If

    End Sub

    Private Function TomarClave1() As String


        Dim cadena As String
        cadena = txtID.Text.Substring(4, txtID.Text.Length - 4)
        Dim valor As String

        ' For a remainder "12345678" this passes "123", 78 and 456; the integer parameters are
        ' converted implicitly, so non-numeric slices throw.
        valor = cambianumero(cadena.Substring(0, 3), cadena.Substring(cadena.Length - 2), cadena.Substring(3, 3))

        Return valor


    End Function
    Private Function TomarClave2() As String

        Dim cadena As String
        cadena = txtID.Text.Substring(4, txtID.Text.Length - 4)
        Dim valor As String

        valor = cambianumero2(cadena.Substring(0, 3), cadena.Substring(cadena.Length - 2), cadena.Substring(3, 3))

        Return valor

    End Function
    Private Function TomarClave3() As String

        Dim cadena As String
        cadena = txtID.Text.Substring(4, txtID.Text.Length - 4)
        Dim valor As String

        ' Swaps the slices: the same remainder gives "45678", 78 and 123.
        valor = cambianumero2(cadena.Substring(3), cadena.Substring(cadena.Length - 2), cadena.Substring(0, 3))

        Return valor

    End Function
    Private Function cambianumero2(ByVal cad_num As String, ByVal n As Integer, ByVal n2 As Integer) As String
        Dim numero As Integer

        ' With "45678", 78 and 123: suma1 gives 30 then 3, so numero is 204.
        numero = suma1(cad_num) + n + n2
        If numero > 10000 Then
            numero = suma1(numero)
        End If
        ' 204 picks positions 204, 408 and 612 of "45678" repeated, giving "765".
        Return multip(cad_num, numero) ' Retorna el numero 

    End Function
    Private Function cambianumero(ByVal cad_num As String, ByVal n As Integer, ByVal n2 As Integer) As String
        Dim numero As Integer

        ' Same number as cambianumero2, but handed to divis instead of multip.
        numero = suma1(cad_num) + n + n2
        If numero > 10000 Then
            numero = suma1(numero)
        End If
        Return divis(cad_num, numero) ' Retorna el numero 
    End Function

    ''' <summary>
    ''' Sums digits repeatedly down to one digit, e.g. "987" to 24 to 6, then maps 0 to 5 and 1 to
    ''' 4, so results lie between 2 and 9.
    ''' </summary>
    Private Function suma1(ByVal cad_num As String) As Integer
        Dim cont, num, total As Integer
        total = 0

        For cont = 1 To Len(cad_num)

            total = total + Mid(cad_num, cont, 1)

        Next
        cad_num = total
        Do While Len(cad_num) > 1

            num = 0
            For cont = 1 To Len(cad_num)
                num = num + Mid(cad_num, cont, 1)
            Next
            cad_num = num
        Loop ' Bucle (se suman las cifras entre si)
        If cad_num = 0 Then
            cad_num = cad_num + 5
        End If
        If cad_num = 1 Then
            cad_num = cad_num + 3
        End If

        Return cad_num
    End Function

    Private Function multip(ByVal cad_num As String, ByVal num_sum As Integer) As String
        Dim texto As String
        texto = ""

        ' Strings of 14 or more characters return an empty string.
        If Len(cad_num) < 14 Then
            Dim cadena As String
            cadena = ""
            ' Repeating 100 times makes positions up to 100 times the length available; Mid
            ' returns an empty string past the end.
            For i = 1 To 100
                cadena = cadena & cad_num
            Next
            cad_num = cadena
            For cont = 1 To 3

                Dim j As Integer
                j = num_sum * cont

                texto = texto & (Mid(cad_num, j, 1))
            Next
        End If

        Return texto
    End Function


End Class
