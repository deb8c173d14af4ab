' Holds the Tefris_metraj form's shared data-access state (two SQLite connections, an adapter, a
' dataset and fixed-size buffers), its constructor and the Dispose override that releases designer
' components.
Imports System.Data.SQLite
Imports System.Text

Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The database path is the value of Girissifre.Islemci_Serisifre plus ".s3db" under
    ''' |DataDirectory|, so that value must be set before this form is created.
    ''' </summary>
    Private ReadOnly baglanti As New SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db")
    ''' <summary>
    ''' Same file as baglanti, but a separate connection object.
    ''' </summary>
    Private ReadOnly prfbaglanti As New SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db")
    Private ReadOnly adaptor As New SQLiteDataAdapter
    Private ReadOnly ds As New DataSet
    Private ReadOnly table As New DataTable
    Private ReadOnly sb As New StringBuilder
    ''' <summary>
    ''' VB bounds are upper indices: New String(1) holds two elements, 0 and 1.
    ''' </summary>
    Private ReadOnly semisye As String() = New String(1) {}
#Disable Warning IDE1006 ' İsimlendirme Stilleri
    ''' <summary>
    ''' Holds fourteen integers, indices 0 through 13.
    ''' </summary>
    Private ReadOnly Topunun As Integer() = New Integer(13) {}
#Enable Warning IDE1006 ' İsimlendirme Stilleri
    Private ReadOnly sem As Double() = New Double(3) {}
    Private ReadOnly verikitapno As New ArrayList
    Private ReadOnly veriprfno As New ArrayList
    Private ReadOnly usulsec As New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if releasing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
