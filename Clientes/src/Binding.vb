''' <summary>
''' The binding the screens make with New Binding(...): they bind a box only to read the current
''' row into it and clear the binding at once. Mono's DataBindings.Clear (and Remove) leaves a
''' removed binding's Validating handler on the box, where .NET unhooks it, so on leaving the box
''' the cleared binding still parses its text back into the row: an empty box, or an amount as the
''' screens show it ("7.310,50"), in a numeric column fails, and neither the box nor the window can
''' be left. This binding never writes the box back into the row; no screen reads a row through one.
''' </summary>
Public Class Binding
    Inherits System.Windows.Forms.Binding

    Public Sub New(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String)
        MyBase.New(propertyName, dataSource, dataMember)
        DataSourceUpdateMode = Windows.Forms.DataSourceUpdateMode.Never
    End Sub
End Class
