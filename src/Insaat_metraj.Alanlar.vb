' Holds the shared state of the Insaat_metraj form: two SQLite connections to one database file, a
' data adapter, a dataset, a table and work buffers. It also wires up construction and disposal.
Imports System
Imports System.Data
Imports System.Collections
Imports System.Text
Imports System.Windows.Forms
Imports System.Data.SQLite
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The file name comes from Girissifre.Islemci_Serisifre when the field is initialised, so that
    ''' value must be set before the form is created.
    ''' </summary>
    Private ReadOnly baglanti As New SQLiteConnection("Data Source=|DataDirectory|\" &
                                                      Girissifre.Islemci_Serisifre & ".s3db")
    ''' <summary>
    ''' A second connection to the same file, which can be opened separately from baglanti.
    ''' </summary>
    Private ReadOnly prfbaglanti As New SQLiteConnection("Data Source=|DataDirectory|\" &
                                                         Girissifre.Islemci_Serisifre & ".s3db")
    Private ReadOnly adaptor As New SQLiteDataAdapter
    Private ReadOnly ds As New DataSet
    Private ReadOnly table As New DataTable
    Private ReadOnly sb As New System.Text.StringBuilder()
    ''' <summary>
    ''' ReadOnly fixes only the array reference; elements stay writable. VB bounds are inclusive, so
    ''' semisye holds 2 items, Topunun 17 and sem 4.
    ''' </summary>
    Private ReadOnly semisye(1) As String
    Private ReadOnly Topunun(16) As Integer
    Private ReadOnly sem(3) As Double
    Private ReadOnly verikitapno As New ArrayList
    Private ReadOnly veriprfno As New ArrayList
    Private ReadOnly usulsec As New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes base disposal run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
