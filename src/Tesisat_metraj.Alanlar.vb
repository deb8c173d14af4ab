' Holds the form's shared data-access state: SQLite connections, an adapter, a data set, a table,
' a string builder, and fixed-size arrays and lists.
Imports System.Data.SQLite
Imports System.Text
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The file name is read from Girissifre.Islemci_Serisifre when the form is constructed, so it
    ''' must be set before then; prfbaglanti opens the same file.
    ''' </summary>
    ReadOnly baglanti As SQLiteConnection = New SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db")
    ReadOnly prfbaglanti As SQLiteConnection = New SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db")
    ReadOnly adaptor As SQLiteDataAdapter = New SQLiteDataAdapter
    ReadOnly ds As DataSet = New DataSet
    ReadOnly table As DataTable = New DataTable
    ReadOnly sb As StringBuilder = New StringBuilder()
    ReadOnly semisye(1) As String

    ''' <summary>
    ''' The numbers are upper bounds, so Topunun holds 14 entries, sem holds 4 and semisye holds 2.
    ''' </summary>
    ReadOnly Topunun(13) As Integer
    ReadOnly sem(3) As Double
    ReadOnly verikitapno As ArrayList = New ArrayList
    ReadOnly veriprfno As ArrayList = New ArrayList
    ReadOnly usulsec As ArrayList = New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
