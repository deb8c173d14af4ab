' Declares part of a Windows Forms form: how it disposes of its designer components, the controls
' and menu items it exposes with WithEvents, and per-instance SQLite data objects and working
' arrays. Field initializers run first when the form is created, so the connection is built before
' the constructor runs InitializeComponent.
Imports System.Data.SQLite

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), and only when
            ' the container exists.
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
    ''' WithEvents lets methods of this class handle these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents VerileriaktarMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BulMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Cikbutton As System.Windows.Forms.Button
    Friend WithEvents Bulbutton As System.Windows.Forms.Button
    Friend WithEvents Ayricheck As System.Windows.Forms.CheckBox
    Friend WithEvents Bultext As System.Windows.Forms.TextBox
    Friend WithEvents ParaBirimiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TLMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DolarMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EoroMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents YaklaMaliGuncelMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YaklaMalGuncelBFTekMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TuiknaatSayfasiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WordBelgesineDonMenu As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Girissifre.Islemci_Serisifre is read once, when this form instance is created, and picks the
    ''' database file &lt;DataDirectory&gt;\&lt;value&gt;.s3db. ReadOnly fixes the reference, not
    ''' the connection's open state.
    ''' </summary>
    Private ReadOnly baglanti As New SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db")
    Private ReadOnly adaptor As New SQLiteDataAdapter
    Private ReadOnly adaptor11 As New SQLiteDataAdapter
    Private ReadOnly ds As New DataSet
    Private ReadOnly table As New DataTable
    Private ReadOnly table11 As New DataTable
    ''' <summary>
    ''' VB array bounds are upper indices, so semis holds 15 elements (0 to 14), semisye 2, and
    ''' Topunun 7.
    ''' </summary>
    Private ReadOnly semis(14) As Double
    Private ReadOnly semisye(1) As String
    Private ReadOnly Topunun(6) As Integer
    Private toph As Double
    Private ikidefa As Boolean
    Private isbaslama, issure, isbitim, giridyazim As String

    ''' <summary>
    ''' Field initializers, including baglanti, have already run when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
