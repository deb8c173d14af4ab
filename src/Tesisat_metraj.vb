' Declares, as one part of a partial Windows Forms class, the form's combo boxes, FlexGrid host,
' image list, menu items and separators, plus private numeric, text and flag fields kept as
' form-level state for the life of each form instance.
Option Explicit On
Option Strict On

Imports System.Collections
Imports System.ComponentModel
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.SQLite
Imports System.Drawing.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these controls WithEvents lets methods handle their events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' This is an ActiveX wrapper, so the underlying COM grid control must be registered on the
    ''' machine for the form to load.
    ''' </summary>
    Friend WithEvents AxMSFlexGrid4 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents imageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menuprofilekle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IhaleBedelBulmaMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IslereOranlaBulMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneleOranlaBulMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrubuOraniylaBulMenuI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WordBelgesineDonMenu As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Until assigned, the Integer and Double fields start at zero and the String fields start as
    ''' Nothing, not as empty strings.
    ''' </summary>
    Private pozyolu As Integer
    Private yuzdesat As Integer
    Private kze As Integer
    Private tem As Double
    Private veriadiana As String
    Private gotbedelsec As String
    Private giridyazim As String
    Private kitapsecins As String
    ''' <summary>
    ''' These flags start as False for each new form instance.
    ''' </summary>
    Private kitapdegistimi As Boolean
    Private prfkitapdegistimi As Boolean
    Private kesifguncel As Boolean
    Private ikidefa As Boolean
End Class
