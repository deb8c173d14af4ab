' Declares the designer-created controls of a Windows Forms window, along with the data objects
' that code in the form shares. These are a SQLite connection whose file name comes from
' Girissifre.Islemci_Serisifre, an OleDb connection to Veriana.accdb built on first read, one
' adapter for each connection, a DataSet, two DataTables and a StringBuilder. These objects are
' created once per form instance and their references never change, so all code in the form works
' on the same tables and buffer. Disposal releases the designer component container before passing
' on to the base form.
Imports System.ComponentModel
Imports System.Text
Imports System.Data.SQLite
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The ActiveX grid wrapper needs the MSFlexGrid COM control registered on the machine,
    ''' otherwise creating the control fails.
    ''' </summary>
    Friend WithEvents AxMSFlexGrid3 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Ayricheck As System.Windows.Forms.CheckBox
    Friend WithEvents ExtraKomutMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PozlarınHepsiniSilMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalizleriGuncelleMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalizleriSilMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalizleriKaydetMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KayitGuncellestirMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KayitGuncelVeYeniMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalizleriGosterMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menugonder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KitapAdinidegirMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YeniKitapEkleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopluKayitlaraGirişMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YeniPozlariEkleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TesAnalizleriSilMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElkAnalizleriSilMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Kitabi_komple_sil As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProfilleriniziKaydetMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExelDuzYapistirMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExelBosyapisMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Field initializers run before the constructor body, so Girissifre.Islemci_Serisifre must
    ''' already hold its value when the form is constructed. The provider replaces |DataDirectory|
    ''' with the application's data directory, and constructing the connection does not open it.
    ''' </summary>
    Private ReadOnly baglanti As New SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db")
    ''' <summary>
    ''' The folder in Sifre_reg.galrotiadosyayolu is used without a trailing separator, because
    ''' one is added before the file name. The ACE OLEDB 12.0 provider must be installed with
    ''' the same bitness as the running process, or opening this connection fails. The
    ''' connection is made on its first use: under Mono OleDb is not implemented and making an
    ''' OleDbConnection throws, which would stop the form from opening.
    ''' </summary>
    Private ReadOnly baglanti11yolu As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Sifre_reg.galrotiadosyayolu & "\Veriana.accdb"
    Private baglanti11yeni As OleDbConnection
    Private ReadOnly Property baglanti11 As OleDbConnection
        Get
            ' Only the first read creates the connection, and each later read returns that same
            ' instance, so opening and closing through this property always act on one object.
            If baglanti11yeni Is Nothing Then baglanti11yeni = New OleDbConnection(baglanti11yolu)
            Return baglanti11yeni
        End Get
    End Property

    Private ReadOnly adaptor As New SQLiteDataAdapter
    Private ReadOnly adaptor11 As New OleDbDataAdapter
    ''' <summary>
    ''' ReadOnly fixes only the references: the DataSet and both tables can still be filled and
    ''' cleared, and they keep their rows between uses.
    ''' </summary>
    Private ReadOnly ds As New DataSet
    Private ReadOnly anatable As New DataTable
    Private ReadOnly table As New DataTable

    Private ReadOnly sb As New Text.StringBuilder

    Private veriadiana As String

    Private giridyazim As String
    Private ikidefa As Boolean
    Private form1say As Integer
    Private sayimcombo As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if disposing the component container
        ' throws. The container is only touched when disposing is True.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
