' Declares the fields of a Windows Forms form: its combo boxes, flex grid, image list and toolbar
' and menu items, plus private integer, double, string and boolean state. Only declarations appear
' here, with no logic, so the fields start at their defaults until other code assigns them.
Imports System.Data.SQLite
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events with Handles clauses, and assigning a
    ''' new instance to a field moves those bindings to it.
    ''' </summary>
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents ComboBox6 As ComboBox
    ''' <summary>
    ''' This is an ActiveX interop wrapper, so the form needs the grid's COM control registered to
    ''' load.
    ''' </summary>
    Friend WithEvents AxMSFlexGrid4 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents imageList1 As ImageList
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents Menuprofilekle As ToolStripMenuItem
    Friend WithEvents IhaleBedelBulmaMenu As ToolStripMenuItem
    Friend WithEvents IslereOranlaBulMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneleOranlaBulMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrubuOraniylaBulMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WordBelgesineDonMenu As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Class-level Dim is Private, so these integers start at 0 and the Double at 0.0.
    ''' </summary>
    Dim pozyolu As Integer
    Dim yuzdesat As Integer
    Dim kze As Integer
    Dim tem As Double

    ''' <summary>
    ''' These strings start as Nothing, so code reading them must allow for that.
    ''' </summary>
    Private veriadiana As String
    Private gotbedelsec As String
    Private giridyazim As String

    Dim kitapsecins As String
    ''' <summary>
    ''' These flags start False.
    ''' </summary>
    Private kitapdegistimi As Boolean
    Private prfkitapdegistimi As Boolean
    Private kesifguncel As Boolean
    Private ikidefa As Boolean
End Class
