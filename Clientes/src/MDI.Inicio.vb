''' <summary>
''' The start of the MDI window: the designer's components container, AbreForm (every menu
''' handler opens its screen through it) and the Load, Resize and Timer1 handlers its designer
''' expects, which work as those of MDIClientes2 (the window with the same menu) do.
''' </summary>
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Shows formulario inside this window; when a window of the same Name is already open, that
    ''' one comes to the front and formulario is dropped.
    ''' </summary>
    Public Sub AbreForm(ByVal formulario As Form)
        For i As Integer = 0 To MdiChildren.Length - 1
            If MdiChildren(i).Name = formulario.Name Then
                formulario.Dispose()
                MdiChildren(i).Focus()
                Exit Sub
            End If
        Next
        formulario.MdiParent = Me
        formulario.Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' Title with the program's version (the date of the program file) and the company; the hidden
    ''' panel's labels with the branch and the PC.
    ''' </summary>
    Private Sub MDI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Elrivo - Clientes - Versión: " & System.IO.File.GetLastWriteTime(Application.ExecutablePath).ToString("dd.MM.yyyy.HHmm") & " - " & EmpDescripcion.Trim
        Label1.Text = SucDescripcion.Trim
        Label2.Text = "PC " & IpMaquina.Trim
    End Sub

    ''' <summary>
    ''' The background image is laid out over the client area, so it is drawn again at every size.
    ''' </summary>
    Private Sub MDI_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The window shows in the taskbar once it is up (the timer starts with it), as MDIClientes2.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.ShowInTaskbar = True
        Timer1.Stop()
    End Sub

End Class
