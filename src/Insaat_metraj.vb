' Declares the controls and private state fields of a designer-generated Windows Forms form, which
' are shared by the form's other partial class parts.
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created components; it stays Nothing unless other code assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets procedures with Handles clauses receive these controls' events, and
    ''' reassigning a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents Profileklemenu As ToolStripMenuItem
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents ComboBox6 As ComboBox
    ''' <summary>
    ''' ActiveX wrapper control, so the matching COM grid must be registered on the machine for the
    ''' form to load.
    ''' </summary>
    Friend WithEvents AxMSFlexGrid4 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents imageList1 As ImageList
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Menuprofilekle As ToolStripMenuItem
    Friend WithEvents IhaleBedelBulmaMenu As ToolStripMenuItem
    Friend WithEvents IslereOranlaMenu As ToolStripMenuItem
    Friend WithEvents GeneleOranlaMenu As ToolStripMenuItem
    Friend WithEvents GrubuOraniylaBulMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents WordBelgesineDonMenu As ToolStripMenuItem
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents ComboBox10 As ComboBox

    ''' <summary>
    ''' Numeric fields start at zero and strings at Nothing until assigned.
    ''' </summary>
    Private pozyolu As Integer
    Private yuzdesat As Integer
    Private kze As Integer
    Private tem As Double
    Private veriadiana As String
    Private gotbedelsec As String
    Private giridyazim As String
    Private evethayirsec As String
    Private kitapsecins As String
    ''' <summary>
    ''' These flags start False, so any check on them treats unset as false.
    ''' </summary>
    Private kitapdegistimi As Boolean
    Private prfkitapdegistimi As Boolean
    Private kesifguncel As Boolean
    Private ikidefa As Boolean

End Class
