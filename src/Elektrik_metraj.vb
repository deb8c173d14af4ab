' Declares part of a Windows Forms form: three combo boxes, an ActiveX flex grid, an image list,
' several menu items and separators, plus private numeric, string and boolean fields that hold
' form-level state.
Imports System.Text
Imports System.Math
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Globalization.CultureInfo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers in any part of this class attach through Handles clauses,
    ''' and makes the controls reachable across the assembly.
    ''' </summary>
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents ComboBox6 As ComboBox
    ''' <summary>
    ''' Hosts the ActiveX MSFlexGrid through its interop wrapper, so its COM control must be
    ''' registered where the form runs.
    ''' </summary>
    Friend WithEvents AxMSFlexGrid4 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents imageList1 As ImageList
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents Menuprofilekle As ToolStripMenuItem
    Friend WithEvents IhaleBedelBulmaMenu As ToolStripMenuItem
    Friend WithEvents IslereOranlaBulMenu As ToolStripMenuItem
    Friend WithEvents GeneleOranlaBulMenu As ToolStripMenuItem
    Friend WithEvents GrubuOraniylaBulMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents WordBelgesineDonMenu As ToolStripMenuItem

    ''' <summary>
    ''' Class-level Dim fields are Private, and start at zero, Nothing or False until assigned.
    ''' </summary>
    Dim pozyolu As Integer
    Dim yuzdesat As Integer
    Dim kze As Integer
    Dim tem As Double
    Dim veriadiana As String
    Dim gotbedelsec As String
    Dim giridyazim As String
    Dim kitapsecins As String
    Dim kitapdegistimi As Boolean
    Dim prfkitapdegistimi As Boolean
    Dim kesifguncel As Boolean
    Dim ikidefa As Boolean
End Class
