''' <summary>
''' Construction of the main window: the designer's components, InitializeComponent and the
''' access-control library every menu handler calls.
''' </summary>
Partial Public Class MDIClientes2
    Inherits MetroFramework.Forms.MetroForm

    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
        sentFuncion = New Funcion.Funcion
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
