''' <summary>
''' Text box for dates, written day first (dd/mm/aaaa, culture es-PY). FechaCadena gives the date
''' as dd/MM/yyyy, or "" when the box holds no valid date; FechaDate gives it as a Date, or the
''' value set at design time (1900-01-01) when there is none. Mensaje is "0" while there is
''' nothing to tell the user, or the reason the text is not a date. Leaving the box writes a valid
''' date in full.
''' </summary>
Public Class Fecha
    Inherits TextBox

    Private Const SinMensaje As String = "0"
    Private Shared ReadOnly Cultura As CultureInfo = CultureInfo.GetCultureInfo("es-PY")
    Private Shared ReadOnly Formatos As String() = {"d/M/yyyy", "d/M/yy", "d-M-yyyy", "d-M-yy", "d.M.yyyy", "ddMMyyyy", "ddMMyy"}

    Private _fechaDate As Date = New Date(1900, 1, 1)

    Public Sub New()
        MyBase.New()
        MaxLength = 10
    End Sub

    Public Sub New(ByVal container As IContainer)
        Me.New()
        container.Add(Me)
    End Sub

    ''' <summary>Reads a day-first date; False when the text is not one.</summary>
    Private Shared Function Interpretar(ByVal texto As String, ByRef resultado As Date) As Boolean
        texto = If(texto, "").Trim()
        If texto = "" Then Return False
        ' A bound date column brings its time of day after a space ("15/12/2026 0:00:00"): only the
        ' day counts.
        If texto.Contains(" ") Then texto = texto.Substring(0, texto.IndexOf(" "c))
        Return Date.TryParseExact(texto, Formatos, Cultura, DateTimeStyles.None, resultado)
    End Function

    Public Property FechaDate() As Date
        Get
            Dim d As Date
            If Interpretar(Text, d) Then Return d
            Return _fechaDate
        End Get
        Set(ByVal value As Date)
            _fechaDate = value
        End Set
    End Property

    Public ReadOnly Property FechaCadena() As String
        Get
            Dim d As Date
            If Interpretar(Text, d) Then Return d.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            Return ""
        End Get
    End Property

    Public ReadOnly Property Mensaje() As String
        Get
            Dim d As Date
            If Text.Trim() = "" OrElse Interpretar(Text, d) Then Return SinMensaje
            Return "Fecha no válida: " & Text.Trim() & ". Ingrese la fecha como dd/mm/aaaa"
        End Get
    End Property

    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        Dim cadena As String = FechaCadena
        If cadena <> "" AndAlso cadena <> Text Then Text = cadena
        MyBase.OnValidating(e)
    End Sub

End Class
