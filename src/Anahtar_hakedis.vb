' Declares a Windows Forms window whose controls are four ActiveX flex grids, text boxes, panels,
' buttons, a check box, menu items and colour and font dialogs, along with private fields holding
' counters, flags and numeric working values. The constructor builds the controls, and Dispose
' releases the component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if releasing the components
        ' throws.
        Try
            ' When disposing is False, managed objects must not be touched, so the container is
            ' released only on an explicit dispose and only if one exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents AxMSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents AxMSFlexGrid2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents AxMSFlexGrid3 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents AxMSFlexGrid4 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Bultext As TextBox
    Friend WithEvents Ayricheck As CheckBox
    Friend WithEvents Bulbutton As Button
    Friend WithEvents Cikbutton As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents fark5Menu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents HakedisinsilinmesiMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents WordBelgesineDonMenu As ToolStripMenuItem

    ''' <summary>
    ''' ReadOnly fixes only the reference, so the builder's contents can still be appended to or
    ''' cleared.
    ''' </summary>
    Private ReadOnly sb As New Text.StringBuilder
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so this holds twelve elements, indexed 0 to 11.
    ''' </summary>
    Private ReadOnly Topunun(11) As Integer
    Private mukayeselimi, cıkısyap, birmiki, aramikesmi, ikidefa, silhakedis As Boolean
    ''' <summary>
    ''' Holds eight values, indexed 0 to 7.
    ''' </summary>
    Dim sem(7) As Double
    Dim giridyazim As String
    ''' <summary>
    ''' Byte values range from 0 to 255, and assigning a value outside that range raises an overflow
    ''' error.
    ''' </summary>
    Dim hakno, mukno As Byte
    Dim hakno11 As Byte
    Dim toptrem, ilksozbed, sonsozbed As Double

    ''' <summary>
    ''' InitializeComponent must run first, because every control field stays Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
