Imports System.Net
Imports System.IO

Partial Public Class RegistroGarraVio
    Inherits System.Windows.Forms.UserControl

    Dim sRegistro As Integer

#Region "Funciones Créditos"

    ''' <summary>
    ''' Adds each character of m to a character of k and builds the result one character at a time.
    ''' Any sum above 126 is pulled back by 95, so 'a' (97) plus 'A' (65) gives 162, which becomes
    ''' 67, 'C'. Because 1 ^ Vm is always 1, Vk moves between 1 and 2 and is reset to 1 whenever it
    ''' passes 1.
    ''' </summary>
    Private Function GMe(m As String, k As String) As String
        Dim g As String = ""
        Dim Vm As Integer = 1
        Dim Vk As Integer = 1 ^ Vm
        Dim Vlm As Integer = Len(m)
        Dim i, d As Integer
        For i = 1 To Vlm
            d = Asc(Mid(m, i, 1)) + Asc(Mid(k, Vk, 1))
            If d > 126 Then d = d - 95
            g = g & Chr(d)
            Vk = Vk + 1
            If Vk > 1 ^ (Vm + 1) Then
                If Vm = 1 Then
                    Vm = 2
                ElseIf Vm = 2 Then
                    Vm = 3
                ElseIf Vm = 3 Then
                    Vm = 4
                ElseIf Vm = 4 Then
                    Vm = 5
                ElseIf Vm = 5 Then
                    Vm = 6
                ElseIf Vm = 6 Then
                    Vm = 7
                ElseIf Vm = 7 Then
                    Vm = 8
                ElseIf Vm = 8 Then
                    Vm = 9
                End If
                Vk = 1 ^ Vm
            End If
        Next
        GMe = g
    End Function

    ''' <summary>
    ''' Builds the code shown in txtReg5 from sRegistro, then the encoded last digit of the dtpHasta
    ''' year, the encoded day, and the last two characters of the encoded month.
    ''' </summary>
    Private Sub GenerarCodigo()
        Dim p As String
        Dim a As String = dtpHasta.Value.Year
        ' Keeps only the final digit of the year, so 2024 gives "4".
        a = a.Substring(a.Length - 1)

        Dim m As String = dtpHasta.Value.Month
        ' Month and day are padded to two digits, but PasarDecAHexR converts them to numbers
        ' again, so the padding does not change the encoded value.
        If Len(m) < 2 Then m = "0" & m

        Dim d As String = dtpHasta.Value.Day
        If Len(d) < 2 Then d = "0" & d

        p = sRegistro

        Dim s As String = PasarDecAHexR(m)
        ' Example: sRegistro 7 on 05/03/2024 gives year "4" → "AE", day 5 → "AF", month 3 → "AD",
        ' so the code is "7AEAFAD".
        p = sRegistro & PasarDecAHexR(a) & PasarDecAHexR(d) & s.Substring(s.Length - 2)

        txtReg5.Text = p
    End Sub

    ''' <summary>
    ''' Splits the number into a high and a low base-16 digit and maps each one through BMeSR. For
    ''' 5, msb is Int(5 / 16) = 0 and lsb is 5, which gives "A" + "F".
    ''' </summary>
    Public Function PasarDecAHexR(ByVal Vhex As String) As String
        Dim Vchex As Long = Vhex
        Dim cbase16 As Long = 16
        Dim msb As Long
        Dim lsb As Long = Vchex Mod cbase16
        msb = Int(Vchex / cbase16)

        ' Str puts a leading space before non-negative numbers, so Trim is needed for the "0" to
        ' "9" cases in BMeSR to match.
        PasarDecAHexR = BMeSR(Trim(Str(msb))) + BMeSR(Trim(Str(lsb)))
    End Function

    ''' <summary>
    ''' Maps the digits "0" to "9" onto the letters "A" to "J". Any other input is either returned
    ''' as it is, turned into dots, or matched by the numeric range.
    ''' </summary>
    Public Function BMeSR(ByVal msb As String) As String
        Select Case msb
            Case "0" : BMeSR = "A"
            Case "1" : BMeSR = "B"
            Case "2" : BMeSR = "C"
            Case "3" : BMeSR = "D"
            Case "4" : BMeSR = "E"
            Case "5" : BMeSR = "F"
            Case "6" : BMeSR = "G"
            Case "7" : BMeSR = "H"
            Case "8" : BMeSR = "I"
            Case "9" : BMeSR = "J"
            Case 10 To 15 : BMeSR = msb
            Case ".." : BMeSR = msb
            Case "." : BMeSR = ".."
            Case Else : BMeSR = "."
        End Select
    End Function

#End Region

#Region "Subir archivo caducidad"

    ''' <summary>
    ''' Deletes the remote marker file for the given disco and proc over passive FTP. It returns an
    ''' empty string on success, or the exception message on failure.
    ''' </summary>
    Public Function EliminarArchivoCaducidadNET(ByVal disco As String, ByVal proc As String, ByVal nombrePrograma As String) As String
        Dim uriADescargar As String = String.Concat("ftp://almacen.example/", traductorNombrePrograma(nombrePrograma), "/_FTP_VALRALIN/_VALRALIN_", disco, proc, "almacen.example")
        Dim request As FtpWebRequest, response As FtpWebResponse
        request = DirectCast(WebRequest.Create(New Uri(uriADescargar)), FtpWebRequest)
        request.Credentials = New NetworkCredential("<usuario_ftp>", "<contrasena_ftp>")
        request.Method = WebRequestMethods.Ftp.DeleteFile
        request.UsePassive = True
        Try
            response = DirectCast(request.GetResponse, FtpWebResponse)
            response.Close()
            Return String.Empty
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Writes a local marker file under VALRALIN and uploads it over FTP. It returns an empty
    ''' string, or the exception message if the upload fails.
    ''' </summary>
    Public Function SubirArchivoCaducidadNET(ByVal disco As String, ByVal proc As String, ByVal nombrePrograma As String) As String
        Dim nombreArchivo As String = String.Concat("\Temp", disco, proc, "almacen.example")
        Dim archivoLocal As String = String.Concat(Application.StartupPath, "\VALRALIN", nombreArchivo)

        ' The old file is removed first so that AppendText starts from an empty file.
        If File.Exists(archivoLocal) = True Then
            File.Delete(archivoLocal)
        End If

        ' The file is created and written outside the Try, so any I/O error here reaches the
        ' caller instead of being returned as a message.
        Dim sw As StreamWriter = File.AppendText(archivoLocal)
        sw.Write("Archivo para saber si el disco está caducado en el desarrollo")
        sw.Flush()
        sw.Close()

        Dim fileInfo As New FileInfo(archivoLocal)
        Dim uriASubir As String = String.Concat("ftp://almacen.example/", traductorNombrePrograma(nombrePrograma), "/_FTP_VALRALIN/_VALRALIN_", nombreArchivo)
        Dim request = DirectCast(WebRequest.Create(New Uri(uriASubir)), FtpWebRequest)
        request.Credentials = New NetworkCredential("<usuario_ftp>", "<contrasena_ftp>")
        request.KeepAlive = True
        request.UsePassive = True
        request.Method = WebRequestMethods.Ftp.UploadFile
        request.UseBinary = True
        ' ContentLength is taken from the finished local file, which is why the writer is flushed
        ' and closed before this point.
        request.ContentLength = fileInfo.Length

        Dim fileChunkSize As Integer = 2048
        Dim fileData(2048) As Byte
        Dim receivedBytes As Integer
        Try
            Using fileStream As FileStream = fileInfo.OpenRead()
                Using srmUp As Stream = request.GetRequestStream
                    ' Copies the file in blocks of up to 2048 bytes until Read returns 0. Only
                    ' receivedBytes bytes are sent from each block.
                    receivedBytes = fileStream.Read(fileData, 0, fileChunkSize)
                    While receivedBytes <> 0
                        srmUp.Write(fileData, 0, receivedBytes)
                        receivedBytes = fileStream.Read(fileData, 0, fileChunkSize)
                    End While
                End Using
            End Using

            ' Limpiamos.
            Return String.Empty

        Catch exception As Exception
            Return exception.Message

        End Try

    End Function

    ''' <summary>
    ''' Maps a program name to its remote folder after removing a lowercase ".exe". The checks run
    ''' in order and the first match wins, so a name containing both NUBEPV and SERVIDOR maps to
    ''' FactuNubePV.
    ''' </summary>
    Private Function traductorNombrePrograma(ByVal nombrePrograma As String) As String
        nombrePrograma = nombrePrograma.Replace(".exe", "")
        If UCase(nombrePrograma).Contains("NUBEPV") Then
            Return "_VALRALIN_FactuNubePV"
        ElseIf UCase(nombrePrograma).Contains("SERVIDOR") Then
            Return "_VALRALIN_SERVIDOR"
        ElseIf UCase(nombrePrograma).Contains("PUNTOVENTA") Then
            Return "_VALRALIN_PuntoVentaGestion"
        ElseIf UCase(nombrePrograma) = "INTERNETMGM" Then
            Return "_VALRALIN_InternetVALRALIN"
        ElseIf UCase(nombrePrograma) = "SINCROBD" Then
            Return "_VALRALIN_SincroBD"
        ElseIf UCase(nombrePrograma) = "FERRETER" Then
            Return "_VALRALIN_FERRETER"
        ElseIf UCase(nombrePrograma) = "MARSERVIDOR" Then
            Return "_VALRALIN_MARSERVIDOR"
        Else
            ' Unrecognised names are sent back in lowercase and used directly as the folder name.
            Return LCase(nombrePrograma)
        End If
    End Function

#End Region

End Class
