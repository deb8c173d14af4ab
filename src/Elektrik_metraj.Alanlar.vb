' Declares this form's shared data-access state (two SQLite connections, an adapter, data
' containers, fixed-size arrays and lists) plus its constructor and disposal; the other partial
' files use these fields.
Imports System.Data.SQLite
Imports System.Text

Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

#Region "degiskenlerim"
    ''' <summary>
    ''' Both connections open the same file in the data directory, named from
    ''' Girissifre.Islemci_Serisifre plus ".s3db".
    ''' </summary>
    ReadOnly baglanti As New SQLiteConnection("Data Source=|DataDirectory|\" + Girissifre.Islemci_Serisifre + ".s3db")
    ReadOnly prfbaglanti As New SQLiteConnection("Data Source=|DataDirectory|\" + Girissifre.Islemci_Serisifre + ".s3db")
    ReadOnly adaptor As New SQLiteDataAdapter()
    ReadOnly ds As New DataSet
    ReadOnly table As New DataTable
    ReadOnly sb As New StringBuilder
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds 2 elements; Topunun holds 14 and sem holds
    ''' 4.
    ''' </summary>
    ReadOnly semisye As String() = New String(1) {}
    ReadOnly Topunun As Integer() = New Integer(13) {}
    ReadOnly sem As Double() = New Double(3) {}
    ReadOnly verikitapno As New ArrayList
    ReadOnly veriprfno As New ArrayList
    ReadOnly usulsec As New ArrayList

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, the base form is disposed even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
