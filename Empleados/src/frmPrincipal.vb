Imports PermisosEmpleado
Imports Utilidades
Imports ConexionBD
Imports Redimensionar
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These three are separate Booleans, all False at first. Nothing in their types stops
    ''' _isEditing, _isNew and _desdeGastos from being True at the same time.
    ''' </summary>
    Private _isEditing As Boolean
    ''' <summary>
    ''' The type is written as ConexionBD.ConexionBD because the imported namespace and the class
    ''' share the name. The full form leaves no doubt which one is meant.
    ''' </summary>
    Private _database As ConexionBD.ConexionBD
    Private _employeeBindingSource As BindingSource
    ''' <summary>
    ''' This is Public, so code outside the form can set it. It holds 0 until something assigns it.
    ''' </summary>
    Public codigo As Long
    ''' <summary>
    ''' This starts as Nothing, not as a string, until the first assignment.
    ''' </summary>
    Private _lastSearch As String
    Private _canModify As Boolean
    ''' <summary>
    ''' This type is qualified in full for the same reason: the namespace and the class are both
    ''' called PermisosEmpleado.
    ''' </summary>
    Private _permissions As PermisosEmpleado.PermisosEmpleado
    Private _desdeGastos As Boolean
    Private _utilities As Utilidades1
    Private _isNew As Boolean
    Private _servidor As String
    Private _colorizer As Colorear
    ''' <summary>
    ''' Because this field is Shared, every frmPrincipal in the process reads and writes the same
    ''' slot, not one per form.
    ''' </summary>
    Private Shared _instance As frmPrincipal
    Private _components As IContainer

End Class
