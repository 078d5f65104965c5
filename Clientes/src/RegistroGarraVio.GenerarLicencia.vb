' Turns an identification string into licence data shown on this control. GenerarNumLicencia
' checks the length and then takes one of two paths. Strings that EsNumLibre accepts have their
' program and version read from the leading characters and are handed to the GenKeyB_2015
' routines. Other strings are decoded into disk and processor fragments, from which
' CodeKeyGenarador2014 is derived before GenKeyB_2014 queries the database and calls
' GenerarClaveCliente. The decoding path relies on lblPrograma already holding a program name and
' numeric tag.
Imports ConexionBD
Imports Utilidades
Partial Public Class RegistroGarraVio
    Inherits System.Windows.Forms.UserControl

    Friend ConexionBD As ConexionBD.ConexionBD
    ''' <summary>
    ''' Passed as text to GenerarClaveCliente after the lookup in GenKeyB_2014.
    ''' </summary>
    Private MiNumeroCliente As Integer
    ''' <summary>
    ''' False after the EsNumLibre path and True after the decoding path, so it records which branch
    ''' last ran.
    ''' </summary>
    Private NumClienteDEcoded As Boolean
    ''' <summary>
    ''' Built only by the decoding path from four groups of ID, disk and processor characters.
    ''' </summary>
    Private CodeKeyGenarador2014 As String
    ''' <summary>
    ''' Set by GenKeyB_2014 only when its query returns a row; otherwise it keeps its previous
    ''' value.
    ''' </summary>
    Private ResultadoClave2014 As String


    Public Sub GenerarNumLicencia(ByVal NumID As String)

        frRegistro2015.Visible = True
        Dim DiscoDuro As String = ""
        Dim Procesador As String = ""
        Dim nClienteCodified As String = ""

        ' At least 20 characters are required, because both paths index into the string at fixed
        ' positions.
        If NumID.Length > 19 Then
            If EsNumLibre(NumID) Then
                ' The first character is the program code, and GenKeyB_2014 later converts this
                ' tag with CInt.
                lblPrograma.Tag = NumID.Substring(0, 1)
                lblPrograma.Text = AsignacioPrograma(lblPrograma.Tag)
                frSolver.Visible = False '0
                fr123.Visible = False '0
                If lblPrograma.Text.Contains("PaneldeCitas") Then
                    frSolver.Visible = False
                    fr123.Visible = False
                End If

                ' For an ID starting "A2345", this shows "2.5-3.5-45". The value from
                ' RecuperarVersion replaces it further down.
                txtVersion.Text = NumID.Substring(1, 1) + ".5-" + NumID.Substring(2, 1) + ".5-" + NumID.Substring(3, 2)

                frRegistro2015.Left = 280
                frRegistro2015.Top = picEnviarCorreo1.Top
                frRegistro2015.Visible = True
                frRegistro2015.BackColor = Color.Honeydew




                ' Drops the program character and the three version characters.
                NumID = NumID.Substring(4, NumID.Length - 4)
                GenKeyB_2015()
                GenKeyB_2015_New()

                DiscoDuro = RecuperarDiscoDuro()
                Procesador = RecuperarProcesador()

                lblDisco.Text = "Disco: " + DiscoDuro
                lblDisco.Tag = DiscoDuro

                lblProcesador.Text = "CPU: " + Procesador
                lblProcesador.Tag = Procesador

                lblDisco.ForeColor = Color.DarkRed
                lblProcesador.ForeColor = Color.DarkRed

                txtVersion.Text = RecuperarVersion()

                Me.NumClienteDEcoded = False
            Else


                Dim EsRegNet = EsNumRegNet(NumID)

                If EsRegNet Then
                    ' Registration numbers carry one extra leading character, so removing it lets
                    ' the same fixed offsets apply to both kinds.
                    NumID = NumID.Substring(1)
                End If

                ' The disk fragment is everything from index 14 on, and the processor fragment is
                ' the last four characters.
                DiscoDuro = RecuperarDiscoDuro(NumID)
                Procesador = RecuperarProcesador(NumID)
                ' ''Vemos que versiones programa a activar
                Dim PanelFac As String = RecuperarFacturacion(NumID, EsRegNet)
                ' NumIDGE1 uses five characters and NumIDGE2 uses four. DiscoDuro must hold at
                ' least three characters or these Substring calls throw.
                Dim NumIDGE1 As String = NumID.Substring(1, 3) + DiscoDuro.Substring(1, 2)
                Dim NumIDGE2 As String = NumID.Substring(NumID.Length - 2, 2) + DiscoDuro.Substring(DiscoDuro.Length - 2)
                Dim ProcesdorGE1 As String = Procesador.Substring(Procesador.Length - 2)
                Dim ProcesdorGE2 As String = NumID.Substring(NumID.Length - 2) + Procesador.Substring(1, 2)

                CodeKeyGenarador2014 = NumIDGE1 + NumIDGE2 + ProcesdorGE1 + ProcesdorGE2
                ' Val reads only leading digits. "05" gives 5, while "15" or non-numeric endings
                ' fall outside every Case.
                Dim VersionPro As Integer = Val(NumID.Substring(NumID.Length - 2))
                ' The multiplier for versions 1–9 is the version plus 2. Any other value leaves it
                ' at 1, and the plain concatenation is kept.
                Dim multi As Integer = 1
                Select Case VersionPro
                    Case 5
                        multi = 7
                    Case 4
                        multi = 6
                    Case 3
                        multi = 5
                    Case 2
                        multi = 4
                    Case 1
                        multi = 3
                    Case 6
                        multi = 8
                    Case 7
                        multi = 9
                    Case 8
                        multi = 10
                    Case 9
                        multi = 11
                End Select
                If multi > 1 Then
                    ' Each product keeps at most its first five digits. For example, 23456 × 7 =
                    ' 164192 becomes "16419".
                    Dim strNumID As String = (Val(NumIDGE1) * multi).ToString
                    If strNumID.Length > 5 Then
                        strNumID = strNumID.Substring(0, 5)
                    End If
                    CodeKeyGenarador2014 = strNumID
                    strNumID = (Val(NumIDGE2) * multi).ToString
                    If strNumID.Length > 5 Then
                        strNumID = strNumID.Substring(0, 5)
                    End If
                    CodeKeyGenarador2014 += strNumID

                    strNumID = (Val(ProcesdorGE1) * multi).ToString
                    If strNumID.Length > 5 Then
                        strNumID = strNumID.Substring(0, 5)
                    End If
                    CodeKeyGenarador2014 += strNumID

                    strNumID = (Val(ProcesdorGE2) * multi).ToString
                    If strNumID.Length > 5 Then
                        strNumID = strNumID.Substring(0, 5)
                    End If
                    CodeKeyGenarador2014 += strNumID

                End If
                ' CodeKeyGenarador2014 is fully built before GenKeyB_2014 and ClaveActiva run.
                GenKeyB_2014(EsRegNet)
                ClaveActiva()
                lblDisco.Text = "Disco: " + DiscoDuro
                lblDisco.Tag = DiscoDuro

                lblProcesador.Text = "CPU: " + Procesador
                lblProcesador.Tag = Procesador

                lblDisco.ForeColor = Color.DarkRed
                lblProcesador.ForeColor = Color.DarkRed
                Me.NumClienteDEcoded = True
            End If
        Else
            MsgBox("Error de longitud", MsgBoxStyle.OkOnly, "Atención")
        End If


    End Sub

    Private Function RecuperarDiscoDuro(ByVal ClaveCodeComprobado As String) As String
        Dim Discoduro As String = ""


        Try

            If Len(ClaveCodeComprobado) > 12 Then
                ' Both Substrings together keep the text from index 14 onward. A 13-character
                ' input makes the second call throw, which shows the message and returns "".
                Discoduro = ClaveCodeComprobado.Substring(11, ClaveCodeComprobado.Length - 11).Substring(3)
            End If

        Catch ex As Exception
            MsgBox("Error de longitud", MsgBoxStyle.OkOnly, "Atención")
        End Try
        Return Discoduro
    End Function
    Private Function RecuperarProcesador(ByVal ClaveCodeComprobado As String) As String
        Dim Procesador As String = ""


        ' Taking the last five characters and then dropping the first leaves the last four, and
        ' the call needs an input of at least five characters.
        Procesador = ClaveCodeComprobado.Substring(ClaveCodeComprobado.Length - 5)
        Procesador = Procesador.Substring(1, Procesador.Length - 1)


        Return Procesador
    End Function

    Private Function RecuperarFacturacion(ByVal ClaveCodeComprobado As String, ByVal EsNet As Boolean) As String
        Dim PanelFactura As String = "0"
        Dim VersionPro As String = "0"
        Dim CadenaSeguridad As String = "00"
        If EsNet Then
            PanelFactura = ClaveCodeComprobado.Substring(3, 1)
        Else
            PanelFactura = ClaveCodeComprobado.Substring(4, 1)
        End If
        ' The character third from the end is the version digit, and the last two characters
        ' follow "FS".
        VersionPro = ClaveCodeComprobado.Substring(ClaveCodeComprobado.Length - 3)
        VersionPro = VersionPro.Substring(0, 1)
        CadenaSeguridad = ClaveCodeComprobado.Substring(ClaveCodeComprobado.Length - 2)
        CadenaSeguridad = "FS" + CadenaSeguridad.Substring(0, 2)

        Return PanelFactura + "" + VersionPro + "" + CadenaSeguridad
    End Function

    Public Sub GenKeyB_2014(ByVal EsRegNet As Boolean)
        If lblPrograma.Text <> "" Then
            Dim Consulta As String
            Dim Programa As String = lblPrograma.Text
            Dim TipoRegistro As String = ""
            If EsRegNet = True Then
                TipoRegistro = ""
            End If
            ' A tag of 0 is queried as program 1.
            Dim NumPrograma As Integer = CInt(lblPrograma.Tag)
            If NumPrograma = 0 Then
                NumPrograma = 1
            End If
            Consulta = "" & NumPrograma & "" & TipoRegistro & ""
            Dim Lector As DataTableReader = ConexionBD.ConsultaBD_DataTableReader(Consulta)
            ' Only the first row is read, and GenerarClaveCliente runs only when a row exists.
            If Lector.Read() Then
                ResultadoClave2014 = CStr(Lector("Atención"))
                GenerarClaveCliente(CStr(MiNumeroCliente))
            End If
        End If
    End Sub
End Class
