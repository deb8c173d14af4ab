' Designer half of a Windows Forms form holding four ActiveX flex grids, two text boxes, font and
' color dialogs, an image list and three menu items, all WithEvents so handlers can bind to them,
' plus shared state fields. The constructor only builds the controls, and Dispose releases the
' components container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents AxMSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents AxMSFlexGrid2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents AxMSFlexGrid3 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents AxMSFlexGrid4 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents imageList1 As ImageList
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TuikVerileriMenu As ToolStripMenuItem
    Friend WithEvents AkaryakitVerileriMenu As ToolStripMenuItem
    Friend WithEvents WordBelgesineDonMenu As ToolStripMenuItem

    ''' <summary>
    ''' ReadOnly fixes only the array reference; its three elements (indices 0 to 2) can still be
    ''' written.
    ''' </summary>
    ReadOnly Topunun(2) As Integer
    Dim sem(7) As Double
    ReadOnly semisye(1) As String
    Dim mukayeselimi, aramikesmi, aramikesmibir, cıkısyap, ikidefa, hepkoyavarmi As Boolean
    ''' <summary>
    ''' Byte holds 0 to 255, so arithmetic past that range raises an overflow error.
    ''' </summary>
    Dim hakno, hakno11, haknobir, hakno11bir, mergeikidefa As Byte
    Dim toptrem, ilksozbed, sonsozbed, birimilksozbed, birimsonsozbed As Double
    Dim isbaslama, issure, isbitim, giridyazim As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally means the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
