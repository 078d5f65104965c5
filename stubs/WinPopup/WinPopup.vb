' Stand-in for the WinPopup notice control (not served by any registry). The forms set the
' title and message and then WinPopupAutoShow = True: the control then shows itself where the
' designer placed it, in front of the form, and hides again after a few seconds when
' WinPopupAutoHide is on (WinPopupGosthSpeed stretches that time).
Public Class WinPopup
    Inherits UserControl

    Private Const MilisegundosVisible As Integer = 3000
    Private ReadOnly lblTitulo As New Label()
    Private ReadOnly lblMensaje As New Label()
    Private WithEvents tmrOcultar As New Timer()

    Private _autoShow As Boolean

    Public Sub New()
        lblTitulo.Dock = DockStyle.Top
        lblTitulo.Height = 20
        lblTitulo.Font = New Font(Font, FontStyle.Bold)
        lblTitulo.BackColor = SystemColors.ActiveCaption
        lblTitulo.ForeColor = SystemColors.ActiveCaptionText
        lblMensaje.Dock = DockStyle.Fill
        lblMensaje.TextAlign = ContentAlignment.MiddleCenter
        Controls.Add(lblMensaje)
        Controls.Add(lblTitulo)
        BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        AddHandler lblMensaje.Click, Sub(s, e) Ocultar()
        AddHandler lblTitulo.Click, Sub(s, e) Ocultar()
    End Sub

    Public Property WinPopupTitulo() As String
        Get
            Return lblTitulo.Text
        End Get
        Set(ByVal value As String)
            lblTitulo.Text = value
        End Set
    End Property

    Public Property WinPopupMensaje() As String
        Get
            Return lblMensaje.Text
        End Get
        Set(ByVal value As String)
            lblMensaje.Text = value
        End Set
    End Property

    Public Property WinPopupAutoHide() As Boolean
    Public Property WinPopupGosth() As Boolean
    Public Property WinPopupGosthSpeed() As Integer

    ' Setting it True shows the message now.
    Public Property WinPopupAutoShow() As Boolean
        Get
            Return _autoShow
        End Get
        Set(ByVal value As Boolean)
            _autoShow = value
            If value AndAlso Not DesignMode Then Mostrar()
        End Set
    End Property

    Private Sub Mostrar()
        tmrOcultar.Stop()
        Visible = True
        BringToFront()
        If WinPopupAutoHide Then
            tmrOcultar.Interval = MilisegundosVisible + Math.Max(0, WinPopupGosthSpeed) * 40
            tmrOcultar.Start()
        End If
    End Sub

    Private Sub Ocultar()
        tmrOcultar.Stop()
        Visible = False
    End Sub

    Private Sub tmrOcultar_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrOcultar.Tick
        Ocultar()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then tmrOcultar.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
