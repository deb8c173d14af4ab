' Partial form class that pairs designer-managed disposal and control fields with SQLite
' data-access state. The connection points at a database file in the data directory, named from
' Girissifre.Islemci_Serisifre, and five adapter and table pairs plus a DataSet are created with
' each form instance.
Imports System.Data.SQLite
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Analiz
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes base disposal run even if disposing the container throws.
        Try
            ' Components are released only on explicit disposal, and the container may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Bulbutton As System.Windows.Forms.Button
    Friend WithEvents Ayricheck As System.Windows.Forms.CheckBox
    Friend WithEvents Bultext As System.Windows.Forms.TextBox
    Friend WithEvents Toolbul As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BulMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WordBelgesineDonMenu As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The file name is read when the form is constructed, so Girissifre.Islemci_Serisifre must
    ''' already be set by then.
    ''' </summary>
    Private ReadOnly baglanti As New SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db")
    ReadOnly adaptor As New SQLiteDataAdapter, adaptor11 As New SQLiteDataAdapter
    ReadOnly adaptor22 As New SQLiteDataAdapter, adaptor33 As New SQLiteDataAdapter
    ReadOnly adaptor44 As New SQLiteDataAdapter
    ReadOnly ds As New DataSet
    ReadOnly table As New DataTable, table11 As New DataTable, table22 As New DataTable
    ''' <summary>
    ''' Topunun holds eight integers, indexes 0 to 7.
    ''' </summary>
    ReadOnly table33 As New DataTable, table44 As New DataTable, Topunun(7) As Integer
    ''' <summary>
    ''' yenitarih holds 501 strings, indexes 0 to 500.
    ''' </summary>
    Dim mukasemi As Boolean, yenitarih(500) As String

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
