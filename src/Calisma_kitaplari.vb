' Partial Windows Forms window class marked as designer-generated, declaring the form's panels,
' buttons and labels together with three private fields commented as password-check state. The
' constructor builds the controls through InitializeComponent, and Dispose tears down the
' components container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Calisma_kitaplari
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable anywhere in the assembly, and WithEvents lets methods
    ''' bind to its events with Handles clauses; assigning a new control to one of these fields
    ''' moves those handlers onto the new instance.
    ''' </summary>
    Friend WithEvents panel7 As System.Windows.Forms.Panel
    Friend WithEvents Insmuksifir As System.Windows.Forms.Button
    Friend WithEvents Tefrismuksifir As System.Windows.Forms.Button
    Friend WithEvents Tekmuksifir As System.Windows.Forms.Button
    Friend WithEvents Elekmuksifir As System.Windows.Forms.Button
    Friend WithEvents panel6 As System.Windows.Forms.Panel
    Friend WithEvents Yedekledigimisler As System.Windows.Forms.Button
    Friend WithEvents panel5 As System.Windows.Forms.Panel
    Friend WithEvents Yilsecimi As System.Windows.Forms.Button
    Friend WithEvents Isinsifredegis As System.Windows.Forms.Button
    Friend WithEvents Isinsifrekaldir As System.Windows.Forms.Button
    Friend WithEvents Isesifregir As System.Windows.Forms.Button
    Friend WithEvents Isisil As System.Windows.Forms.Button
    Friend WithEvents Isismidegis As System.Windows.Forms.Button
    Friend WithEvents Yeniisac As System.Windows.Forms.Button
    Friend WithEvents Tefrismukayeseli As System.Windows.Forms.Button
    Friend WithEvents Elektrikmukayeseli As System.Windows.Forms.Button
    Friend WithEvents Tesisatmukayeseli As System.Windows.Forms.Button
    Friend WithEvents Insaatmukayeseli As System.Windows.Forms.Button
    Friend WithEvents panel3 As System.Windows.Forms.Panel
    Friend WithEvents Hakedissayfa As System.Windows.Forms.Button
    Friend WithEvents Teklifhakedis As System.Windows.Forms.Button
    Friend WithEvents Anahtarhakedis As System.Windows.Forms.Button
    Friend WithEvents Artanimalat As System.Windows.Forms.Button
    Friend WithEvents Icmalsay As System.Windows.Forms.Button
    Friend WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents Yazieditim As System.Windows.Forms.Button
    Friend WithEvents Malzemeiscilik As System.Windows.Forms.Button
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents Tefrisisleri As System.Windows.Forms.Button
    Friend WithEvents Elektrikisleri As System.Windows.Forms.Button
    Friend WithEvents Tesisatisleri As System.Windows.Forms.Button
    Friend WithEvents Insaatisleri As System.Windows.Forms.Button
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents Cikis As System.Windows.Forms.Button
    Friend WithEvents Anasayfa As System.Windows.Forms.Button
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel

    'Sifre kontrolu icin gerekli degiskenler
    Dim Sifrevarmi As Boolean
    ''' <summary>
    ''' Class-level Dim is Private, so each form instance holds its own copy: Sifrevarmi starts
    ''' False and both strings start as Nothing until assigned.
    ''' </summary>
    Dim sifrekaydi As String
    Dim karsilas As String

    ''' <summary>
    ''' InitializeComponent must run before anything else uses the control fields, because until it
    ''' runs they are Nothing and any access throws NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' Only an explicit Dispose call (disposing True) may release managed components, and
            ' components can be Nothing, so both are checked before the call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases its window handle and child controls here.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
