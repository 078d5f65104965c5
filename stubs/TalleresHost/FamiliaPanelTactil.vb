' Stand-in for the host program's touch panel (PanelTactil, a control of the host of the "Talleres"
' family; see TalleresHost.vbproj): a page of buttons in NumFilas x NumColumnas cells, with arrows to
' move between pages. Called members only.
Namespace PanelTactil

    ' One button of the panel: its text, its value, and ClickBoton(panel, button) when pressed.
    Public Class ObjetoPanel
        Inherits Button

        Public Event ClickBoton(ByVal sender As Object, ByVal botonPulsado As Object)

        Public Valor As Object
        Public MostrarImagen As Boolean
        Public VisibleLabel As Boolean = True
        Public AlineacionTextoLabel As ContentAlignment = ContentAlignment.MiddleCenter
        Public ModoTamañoImagenPictureBox As PictureBoxSizeMode

        Public Property TextoBoton As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property ColorBoton As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property

        Public Property ColorMarcoBoton As Color
            Get
                Return FlatAppearance.BorderColor
            End Get
            Set(ByVal value As Color)
                FlatStyle = FlatStyle.Flat
                FlatAppearance.BorderColor = value
            End Set
        End Property

        Public Property ColorLetraLabel As Color
            Get
                Return ForeColor
            End Get
            Set(ByVal value As Color)
                ForeColor = value
            End Set
        End Property

        Public Property FuenteTextoBoton As Font
            Get
                Return Font
            End Get
            Set(ByVal value As Font)
                Font = value
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent ClickBoton(Parent, Me)
        End Sub

    End Class

    Public Class PanelTactil
        Inherits Panel

        Public ColorActivado As Boolean
        Public ColorPanel_1 As Color
        Public ColorPanel_2 As Color
        Public ColorPanel_3 As Color
        Public ColorVisible As Boolean
        Public MovimientoActivado As Boolean
        Public MovimientoVisible As Boolean
        Public NumColumnasPanelInterno As Integer = 1
        Public NumFilasPanelInterno As Integer = 1

        Private lista As New List(Of Object)
        Private pagina As Integer
        Private WithEvents flechaIzq As New Button With {.Text = "<", .Dock = DockStyle.Left, .Width = 24}
        Private WithEvents flechaDer As New Button With {.Text = ">", .Dock = DockStyle.Right, .Width = 24}
        Private ReadOnly rejilla As New TableLayoutPanel With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(rejilla)
            Controls.Add(flechaIzq)
            Controls.Add(flechaDer)
        End Sub

        Public Property FlechaIzqVisible As Boolean
            Get
                Return flechaIzq.Visible
            End Get
            Set(ByVal value As Boolean)
                flechaIzq.Visible = value
            End Set
        End Property

        Public Property FlechaDerVisible As Boolean
            Get
                Return flechaDer.Visible
            End Get
            Set(ByVal value As Boolean)
                flechaDer.Visible = value
            End Set
        End Property

        ' Shows the buttons, a page of NumFilas x NumColumnas at a time, from the first page.
        Public Sub MostrarLista(ByVal objetos As List(Of Object))
            lista = objetos
            pagina = 0
            Pintar()
        End Sub

        Private ReadOnly Property PorPagina As Integer
            Get
                Return Math.Max(1, NumFilasPanelInterno) * Math.Max(1, NumColumnasPanelInterno)
            End Get
        End Property

        Private Sub Pintar()
            rejilla.SuspendLayout()
            rejilla.Controls.Clear()
            rejilla.ColumnStyles.Clear()
            rejilla.RowStyles.Clear()
            rejilla.ColumnCount = Math.Max(1, NumColumnasPanelInterno)
            rejilla.RowCount = Math.Max(1, NumFilasPanelInterno)
            For c As Integer = 1 To rejilla.ColumnCount
                rejilla.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F / rejilla.ColumnCount))
            Next
            For f As Integer = 1 To rejilla.RowCount
                rejilla.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F / rejilla.RowCount))
            Next
            For i As Integer = pagina * PorPagina To Math.Min(lista.Count, (pagina + 1) * PorPagina) - 1
                Dim boton As Control = CType(lista(i), Control)
                boton.Dock = DockStyle.Fill
                rejilla.Controls.Add(boton)
            Next
            rejilla.ResumeLayout()
        End Sub

        Private Sub flechaIzq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles flechaIzq.Click
            If pagina > 0 Then
                pagina -= 1
                Pintar()
            End If
        End Sub

        Private Sub flechaDer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles flechaDer.Click
            If (pagina + 1) * PorPagina < lista.Count Then
                pagina += 1
                Pintar()
            End If
        End Sub

    End Class

End Namespace
