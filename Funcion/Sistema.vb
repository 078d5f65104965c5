'Application environment helpers.
Public Class Sistema

    'Folder of the running program; without a trailing separator unless barra is True.
    Public Function AppPath(ByVal barra As Boolean) As String
        Dim carpeta As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
        If barra Then carpeta &= IO.Path.DirectorySeparatorChar
        Return carpeta
    End Function

End Class
