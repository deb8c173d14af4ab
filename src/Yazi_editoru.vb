' Declares a Windows Forms text editor: its designer controls (find-and-replace panel, font,
' colour, print and page-setup dialogs, alignment and line-spacing menus, Word export menu), its
' state fields, and rich edit message constants with a SendMessage import for sending them to a
' window handle. It also nests a RichTextBox subclass whose Rtf reads and file saves rewrite
' certain escapes. The constructor builds the controls, and Dispose releases the component
' container before the base form.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Yazi_editoru
    Inherits System.Windows.Forms.Form

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Cikbutton As System.Windows.Forms.Button
    Friend WithEvents Degisbutton As System.Windows.Forms.Button
    Friend WithEvents Bulbutton As System.Windows.Forms.Button
    Friend WithEvents Ayricheck As System.Windows.Forms.CheckBox
    Friend WithEvents Degistext As System.Windows.Forms.TextBox
    Friend WithEvents Bultext As System.Windows.Forms.TextBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents YaziRengiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YeniMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DosyasilMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Toolonizleme As System.Windows.Forms.ToolStripButton
    Friend WithEvents OnizlemeMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents printprew As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents VarsayılansayfaMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DikeyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YatayMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Yasla As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Typed as Rtfkutusu so that Rtf and SaveFile called through this field reach the shadowing
    ''' members; a call made through a plain RichTextBox reference would reach the base members and
    ''' skip the rewrite.
    ''' </summary>
    Friend WithEvents RtfText As Rtfkutusu
    Friend WithEvents ToolSola As System.Windows.Forms.ToolStripButton
    Friend WithEvents Toolortala As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSagayasla As System.Windows.Forms.ToolStripButton
    Friend WithEvents SatiraraligiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BirMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BirbucukMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents İkiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents İkibucukMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResimEkleMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menuresimekle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SayfayapisiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WordBelgesineDonMenu As System.Windows.Forms.ToolStripMenuItem

    Private LastCharPrinted As Integer
    Dim sFilekaydet As String
    Dim ilkara As Integer = 1
    Dim yazi As String
    Dim yaziyukle As String
    Dim cikis As Boolean
    ''' <summary>
    ''' MAX_TAB_STOPS matches the 32-entry tab array of the rich edit paragraph format, and
    ''' PFM_ALIGNMENT is the mask bit that makes only the alignment field take effect.
    ''' </summary>
    Const MAX_TAB_STOPS As Integer = 32
    Const CBSIZE As Integer = 188
    Const PFM_ALIGNMENT As Integer = 8
    ''' <summary>
    ''' Rich edit messages are offsets from WM_USER (&amp;H400 = 1024); for example,
    ''' EM_SETPARAFORMAT is 1024 + 71 = 1095.
    ''' </summary>
    Const WM_USER As Integer = &H400
    Const EM_DISPLAYBAND As Integer = WM_USER + 51
    Const EM_FORMATRANGE As Integer = WM_USER + 57
    Const EM_SETPARAFORMAT As Integer = WM_USER + 71
    Const EM_SETTARGETDEVICE As Integer = WM_USER + 72
    ''' <summary>
    ''' SetLastError:=True keeps the Win32 error code so Marshal.GetLastWin32Error can read it after
    ''' a failed call.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)> _
 Private Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Int32, _
 ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    End Function
    ''' <summary>
    ''' Declared As Object, so members called on these are bound at run time rather than checked
    ''' when compiling.
    ''' </summary>
    Dim objword, objdocument As Object

    ''' <summary>
    ''' The editor's text box. Mono's RichTextBox writes a letter above U+00FF as \' and its code in
    ''' hex (ı as \'131), which no RTF reader takes back, so ı ş ğ İ Ş Ğ were lost on save and in
    ''' the Word export. Here its three-digit codes (U+0100 to U+07FF; a two-digit one never starts
    ''' with 1 to 7) are written as \uN? instead, which both read.
    ''' </summary>
    Friend Class Rtfkutusu
        Inherits System.Windows.Forms.RichTextBox

        ''' <summary>
        ''' Shadows rather than Overrides, so the rewrite applies only when the caller's reference
        ''' is typed Rtfkutusu.
        ''' </summary>
        Public Shadows Property Rtf As String
            Get
                Return System.Text.RegularExpressions.Regex.Replace(MyBase.Rtf, "\\'([1-7][0-9A-F]{2})", Function(m) "\u" & Convert.ToInt32(m.Groups(1).Value, 16) & "?")
            End Get
            Set(value As String)
                ' Assigned text goes to the base unchanged, so reading Rtf straight back can
                ' return different text from what was set.
                MyBase.Rtf = value
            End Set
        End Property

        ''' <summary>
        ''' fileType is not read, so every stream type writes the rewritten Rtf text. WriteAllText
        ''' replaces any existing file at path.
        ''' </summary>
        Public Shadows Sub SaveFile(path As String, fileType As System.Windows.Forms.RichTextBoxStreamType)
            System.IO.File.WriteAllText(path, Rtf)
        End Sub
    End Class

    ''' <summary>
    ''' Runs InitializeComponent first, so the WithEvents fields hold their controls before any
    ''' other code in the form uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form zaten temizleme kodunu içeriyor. Bu kodu Dispose(Boolean) içine dokunmadan kullanın.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call, not on the finalizer
            ' path, where disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
