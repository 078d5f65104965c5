' Stand-in for vbWindowsUI.VSNetMenuProvider (the library is not served by any registry).
' The MDI menus mark every item OwnerDraw and hand it to SetImageIndex, so this provider measures
' and draws each item's text (no images: the program passes -1 throughout).
Public Class VSNetMenuProvider
    Inherits Component

    Private Const MargenImagen As Integer = 24
    Private ReadOnly _items As New HashSet(Of MenuItem)

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        MyBase.New()
        container.Add(Me)
    End Sub

    ' The provider takes the item over: from now on it measures and draws it.
    Public Sub SetImageIndex(ByVal item As MenuItem, ByVal value As Integer)
        If _items.Add(item) Then
            AddHandler item.MeasureItem, AddressOf MedirItem
            AddHandler item.DrawItem, AddressOf DibujarItem
        End If
    End Sub

    Private Shared Function EsSuperior(ByVal item As MenuItem) As Boolean
        Return TypeOf item.Parent Is MainMenu
    End Function

    Private Shared Function TextoAtajo(ByVal item As MenuItem) As String
        If item.ShowShortcut AndAlso item.Shortcut <> Shortcut.None Then
            Return TypeDescriptor.GetConverter(GetType(Keys)).ConvertToString(CType(item.Shortcut, Keys))
        End If
        Return ""
    End Function

    Private Sub MedirItem(ByVal sender As Object, ByVal e As MeasureItemEventArgs)
        Dim item As MenuItem = DirectCast(sender, MenuItem)
        If item.Text = "-" Then
            e.ItemHeight = 8 : e.ItemWidth = 10
            Return
        End If
        Dim fuente As Font = SystemInformation.MenuFont
        Dim tam As Size = TextRenderer.MeasureText(e.Graphics, item.Text, fuente)
        If EsSuperior(item) Then
            e.ItemWidth = tam.Width + 4
            e.ItemHeight = Math.Max(tam.Height, SystemInformation.MenuHeight)
        Else
            Dim atajo As String = TextoAtajo(item)
            Dim anchoAtajo As Integer = 0
            If atajo <> "" Then anchoAtajo = TextRenderer.MeasureText(e.Graphics, atajo, fuente).Width + 16
            e.ItemWidth = MargenImagen + tam.Width + anchoAtajo + 16
            e.ItemHeight = Math.Max(tam.Height + 6, 22)
        End If
    End Sub

    Private Sub DibujarItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
        Dim item As MenuItem = DirectCast(sender, MenuItem)
        Dim g As Graphics = e.Graphics
        Dim r As Rectangle = e.Bounds
        Dim seleccionado As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected OrElse
                                      (e.State And DrawItemState.HotLight) = DrawItemState.HotLight
        Dim superior As Boolean = EsSuperior(item)

        If item.Text = "-" Then
            g.FillRectangle(SystemBrushes.Menu, r)
            g.DrawLine(SystemPens.ControlDark, r.Left + MargenImagen, r.Top + r.Height \ 2, r.Right - 2, r.Top + r.Height \ 2)
            Return
        End If

        If seleccionado AndAlso item.Enabled Then
            g.FillRectangle(SystemBrushes.Highlight, r)
        Else
            g.FillRectangle(SystemBrushes.Menu, r)
        End If

        Dim colorTexto As Color = SystemColors.MenuText
        If Not item.Enabled Then
            colorTexto = SystemColors.GrayText
        ElseIf seleccionado Then
            colorTexto = SystemColors.HighlightText
        End If
        Dim fuente As Font = SystemInformation.MenuFont
        Dim formato As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine
        If (e.State And DrawItemState.NoAccelerator) = DrawItemState.NoAccelerator Then formato = formato Or TextFormatFlags.HidePrefix

        If superior Then
            TextRenderer.DrawText(g, item.Text, fuente, r, colorTexto, formato Or TextFormatFlags.HorizontalCenter)
            Return
        End If

        If item.Checked Then
            TextRenderer.DrawText(g, ChrW(&H2713), fuente, New Rectangle(r.Left, r.Top, MargenImagen, r.Height), colorTexto,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
        End If
        Dim zonaTexto As New Rectangle(r.Left + MargenImagen, r.Top, r.Width - MargenImagen - 8, r.Height)
        TextRenderer.DrawText(g, item.Text, fuente, zonaTexto, colorTexto, formato Or TextFormatFlags.Left)
        Dim atajo As String = TextoAtajo(item)
        If atajo <> "" Then
            TextRenderer.DrawText(g, atajo, fuente, zonaTexto, colorTexto, formato Or TextFormatFlags.Right)
        End If
    End Sub

End Class
