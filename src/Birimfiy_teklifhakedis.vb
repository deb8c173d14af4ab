' A designer-generated partial Windows Forms class that declares the form's controls and some
' private state fields, with no methods of its own. Every control field is declared WithEvents, so
' any handler in the class bound by a Handles clause follows whatever instance is assigned to that
' field. Until a field is assigned, it is Nothing.
Imports System.Data.SQLite
Imports System.Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components added to the container so that disposing the container disposes them too.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' This is a hosted ActiveX wrapper, so the MSFlexGrid COM control must be registered on the
    ''' machine or creating it fails.
    ''' </summary>
    Friend WithEvents AxMSFlexGrid4 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents metrajiylabir As System.Windows.Forms.CheckBox
    Friend WithEvents PozEkleMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menupozekle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MetrajHepYukMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Cikbutton As System.Windows.Forms.Button
    Friend WithEvents Degisbutton As System.Windows.Forms.Button
    Friend WithEvents Bulbutton As System.Windows.Forms.Button
    Friend WithEvents Ayricheck As System.Windows.Forms.CheckBox
    Friend WithEvents Degistext As System.Windows.Forms.TextBox
    Friend WithEvents Bultext As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents RevizehesapMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HakedisinsilinmesiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WordBelgesineDonMenu As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes these fields Private: Strings start as Nothing, Booleans as False
    ''' and numbers as 0.
    ''' </summary>
    Dim veriadiana As String
    Dim kitapsecins As String
    Dim mukayeselimi As Boolean
    Dim ikidefa As Boolean
    ''' <summary>
    ''' The dotless ı is part of the identifier, so an ASCII spelling names a different variable.
    ''' </summary>
    Dim cıkısyap As Boolean
    Dim birmiki As Boolean
    Dim aramikesmi As Boolean
    Dim silhakedis As Boolean
    Dim evethayirsec As String
    Dim giridyazim As String
    ''' <summary>
    ''' Byte holds only 0 to 255, so storing a value outside that range throws OverflowException
    ''' unless integer overflow checks are turned off.
    ''' </summary>
    Dim hakno, mukno, hakno11 As Byte
    Dim ilksozbed As Double
    Dim sonsozbed As Double
    Dim pozyolu As Integer
    Dim kze As Integer
End Class
