Imports System.Text.RegularExpressions

''' <summary>
''' Text box for amounts. The box shows the amount in the user's culture (es-PY: 1.234.567,50)
''' with TxtMonedaDecimales decimals; TxtMonedaBase holds the same amount without thousands
''' separators ("1234567,50"), or "" when the box holds no amount. The libraries take either
''' text and turn it into a SQL number by dropping the "." and changing "," to ".".
''' </summary>
Public Class TxtMoneda
    Inherits TextBox

    ' A number written with "." only as thousands separators: 1.500 or 12.345.678.
    Private Shared ReadOnly Miles As New Regex("^-?\d{1,3}(\.\d{3})+$")

    Private _base As String = ""
    Private _decimales As Integer
    Private _formateando As Boolean

    Public Sub New()
        MyBase.New()
        TextAlign = HorizontalAlignment.Right
        AddHandler DataBindings.CollectionChanging, AddressOf Desligar
    End Sub

    ' A binding that DataBindings.Clear (or Remove) takes away stops, as .NET's does: Mono leaves it
    ' listening to the box, and on leaving the box it would still write the amount back into its
    ' row, where "7.310,50" or "" fails in a numeric column and the box can't be left.
    Private Sub Desligar(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
        If e.Action = CollectionChangeAction.Add Then Exit Sub
        For Each quitada As Binding In If(e.Element Is Nothing, CType(DataBindings, IEnumerable), {e.Element})
            quitada.DataSourceUpdateMode = DataSourceUpdateMode.Never
            quitada.ControlUpdateMode = ControlUpdateMode.Never
        Next
    End Sub

    Public Sub New(ByVal container As IContainer)
        Me.New()
        container.Add(Me)
    End Sub

    ''' <summary>The amount without thousands separators; setting it shows it formatted.</summary>
    Public Property TxtMonedaBase() As String
        Get
            Return _base
        End Get
        Set(ByVal value As String)
            TextoSQL(value)
        End Set
    End Property

    ''' <summary>Decimals shown and kept (0 for amounts without decimals).</summary>
    Public Property TxtMonedaDecimales() As Integer
        Get
            Return _decimales
        End Get
        Set(ByVal value As Integer)
            _decimales = Math.Max(0, value)
        End Set
    End Property

    ''' <summary>
    ''' Shows an amount as the database gives it: in the culture ("7300,5000") or with a point for
    ''' decimals ("7300.5000"). A point is read as the thousands separator only where the text is
    ''' written in groups of three (1.500) or also has a comma.
    ''' </summary>
    Public Sub TextoSQL(ByVal valor As String)
        Dim cultura As CultureInfo = CultureInfo.CurrentCulture
        Dim texto As String = If(valor, "").Trim()
        Dim sepDecimal As String = cultura.NumberFormat.NumberDecimalSeparator
        If sepDecimal <> "." AndAlso Not texto.Contains(sepDecimal) AndAlso texto.Contains(".") AndAlso Not Miles.IsMatch(texto) Then
            texto = texto.Replace(".", sepDecimal)
        End If
        Mostrar(texto, cultura)
    End Sub

    ''' <summary>Shows an amount written as the user writes it in the culture (1.234,5 or 1234,5).</summary>
    Public Sub TextoText(ByVal valor As String)
        Mostrar(If(valor, "").Trim(), CultureInfo.CurrentCulture)
    End Sub

    Private Shared Function Leer(ByVal texto As String, ByVal cultura As CultureInfo, ByRef importe As Decimal) As Boolean
        Return Decimal.TryParse(texto, NumberStyles.Number, cultura, importe)
    End Function

    Private Sub Mostrar(ByVal texto As String, ByVal cultura As CultureInfo)
        Dim importe As Decimal
        _formateando = True
        Try
            If texto <> "" AndAlso Leer(texto, cultura, importe) Then
                importe = Math.Round(importe, _decimales, MidpointRounding.AwayFromZero)
                _base = importe.ToString("F" & _decimales.ToString(), cultura)
                Text = importe.ToString("N" & _decimales.ToString(), cultura)
            Else
                _base = ""
                Text = ""
            End If
        Finally
            _formateando = False
        End Try
    End Sub

    ' What the user types (or the code writes into Text) becomes the base amount as it stands.
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If Not _formateando Then
            Dim importe As Decimal
            If Leer(Text.Trim(), CultureInfo.CurrentCulture, importe) Then
                _base = importe.ToString(CultureInfo.CurrentCulture)
            Else
                _base = ""
            End If
        End If
        MyBase.OnTextChanged(e)
    End Sub

End Class
