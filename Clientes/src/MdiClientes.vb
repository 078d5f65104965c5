' Declares the fields of one part of a partial form class and brings the helper types it relies on
' into scope. The class keeps references to three helper objects and a string, which stay Nothing
' until some other code assigns them. It also declares two Windows Forms timers, a main menu, a
' menu provider and many menu items as Friend WithEvents fields, so that methods with Handles
' clauses in this class are attached to whichever instance each field currently holds. No methods
' are declared here, so nothing in this part fixes a call order.
Imports Funcion.FuncionGeneral
Imports Funcion.Sistema
Imports Funcion.Windows.Forms
Imports System.Drawing.Printing
Imports SentInformes.Informes

Partial Public Class MdiClientes
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Visual Basic names ignore case, so this field has the same name as the SentInformes
    ''' qualifier; inside members of this class, an expression that starts with that word finds the
    ''' field first, so a type path there may need the Global qualifier.
    ''' </summary>
    Private sentInformes As SentInformes.Informes
    ''' <summary>
    ''' A class-level Dim is Private, and this string is Nothing until something assigns it.
    ''' </summary>
    Dim Direccion As String
    ''' <summary>
    ''' There is no New here, so the field stays Nothing until assigned, and any member access
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Private sentSistema As Funcion.Sistema
    Private sentFuncion As Funcion.Funcion

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Any components added to this container are disposed when the container itself is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, and only while Enabled is True, so its
    ''' handler can touch controls directly but blocks the form while it runs.
    ''' </summary>
    Friend WithEvents TimerOptimizar As System.Windows.Forms.Timer
    ''' <summary>
    ''' Declaring the field does not fix where the items appear: on screen, menu order follows the
    ''' order in which items are added to each MenuItems collection, and WithEvents only controls
    ''' which instance the Handles-clause methods follow.
    ''' </summary>
    Friend WithEvents menuMDICliente As System.Windows.Forms.MainMenu
    Friend WithEvents VsNetMenuProvider1 As vbWindowsUI.VSNetMenuProvider
    ''' <summary>
    ''' The numeric suffixes do not follow declaration order (MenuItem11 is declared after
    ''' MenuItem54, and MenuItem68 after MenuItem73), so neither the name nor the position in this
    ''' list shows where an item sits in the menu.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This timer is separate from TimerOptimizar, so each has its own Interval and Enabled state,
    ''' and stopping one does not stop the other.
    ''' </summary>
    Friend WithEvents Hora As System.Windows.Forms.Timer
    Friend WithEvents MenuSalir As System.Windows.Forms.MenuItem
    Friend WithEvents Menuconfiguarcion As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem60 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem61 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem62 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem63 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem64 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem65 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem66 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem67 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem69 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem70 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem71 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem72 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem73 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem68 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem76 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem77 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem78 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem79 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem80 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem81 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem82 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem83 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem84 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem85 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem75 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem86 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem89 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem91 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem92 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem93 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem87 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem74 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem88 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem94 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem96 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' These named items are WithEvents like the numbered ones; if a new instance is assigned to
    ''' one of these fields, its Handles-clause methods move to that new instance, and the old
    ''' instance stops calling them.
    ''' </summary>
    Friend WithEvents MenuCerrar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCascada As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHorizontal As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVertical As System.Windows.Forms.MenuItem
    Friend WithEvents MenuPc As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' These four items are separate fields, so each one needs its own handler or a shared handler
    ''' listing all of them in its Handles clause.
    ''' </summary>
    Friend WithEvents MenuInformeCiudad As System.Windows.Forms.MenuItem
    Friend WithEvents MenuInformeDepartamento As System.Windows.Forms.MenuItem
    Friend WithEvents MenuInformePais As System.Windows.Forms.MenuItem
    Friend WithEvents MenuInformeZona As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' These numbered items are declared after the named ones, which again has no bearing on where
    ''' they are shown.
    ''' </summary>
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem

#End Region

End Class
