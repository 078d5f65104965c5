Option Strict Off
Option Explicit On
''' <summary>
''' Borderless, maximized background form; its picture is anchored on all sides and stretched.
''' </summary>
Public Class frmFondo

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

End Class
