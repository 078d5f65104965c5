'Text helpers shared by the data libraries and the program.
Public Class Cadenas

    'Replaces every occurrence of buscar in texto; callers use it to turn "10,5" into "10.5".
    Public Shared Function Reemplazar(ByVal texto As String, ByVal buscar As String, ByVal reemplazo As String) As String
        If texto Is Nothing Then Return Nothing
        Return texto.Replace(buscar, reemplazo)
    End Function

    'Extracts largo characters from position inicio (1-based): Extrae("ABCDE", 2, 3) = "BCD".
    Public Shared Function Extrae(ByVal texto As String, ByVal inicio As Integer, ByVal largo As Integer) As String
        Return Mid(texto, inicio, largo)
    End Function

End Class
