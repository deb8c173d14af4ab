' Holds module-level shared state only: two public strings, a public Byte, and private late-bound
' Object fields; no methods.
Imports System.Management

Module Girissifre
    Public MB_Serisifre As String
    Public Islemci_Serisifre As String
    ''' <summary>
    ''' As a Byte, this value is limited to the range 0 to 255.
    ''' </summary>
    Public simgesay As Byte
    Private objword As Object
    Private objdocument As Object
    Private objselection As Object
    Private objtable As Object
    Private objrange As Object
    Private Const END_OF_STORY As Integer = 6
    Private xl As Object
End Module
