' Declares a Windows form's database and buffer fields: one SQLite connection, three adapter and
' table pairs, a dataset, plus integer and double arrays.
Imports System.Text
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The database file name is built from Girissifre.Islemci_Serisifre, under the run-time data
    ''' directory.
    ''' </summary>
    Private ReadOnly baglanti As New SQLite.SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db")
    Private ReadOnly adaptor As New SQLite.SQLiteDataAdapter()
    Private ReadOnly adaptor11 As New SQLite.SQLiteDataAdapter()
    Private ReadOnly adaptor22 As New SQLite.SQLiteDataAdapter()
    Private ReadOnly table As New DataTable()
    Private ReadOnly table11 As New DataTable()
    Private ReadOnly table22 As New DataTable()
    Private ReadOnly ds As New DataSet()
    Private ReadOnly sb As New StringBuilder()
    Private ReadOnly verikitapno As New ArrayList()
    ''' <summary>
    ''' VB bounds are upper indexes, so this holds 20 elements, 0 to 19.
    ''' </summary>
    Private ReadOnly Topunun(19) As Integer
    Private rownok(525), rownokson(525) As Integer
    Private sem(7) As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose; Finally still disposes the base
            ' form if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
