' Designer-side part of a Windows Forms form: the constructor builds its controls through
' InitializeComponent, and Dispose releases the designer's component container before disposing
' the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Artan_imalat
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Upper bound 19 gives twenty elements; ReadOnly fixes only the array reference, not its
    ''' elements.
    ''' </summary>
    Private ReadOnly semis(19) As Double
    Private ReadOnly semisye(1) As String
    Private ReadOnly Topunun(3) As Integer
    Private ikidefa As Boolean
    Private mergeikidefa As Byte = 0
    Private ilksozbed As Double
    Private yenikalem As Double
    Private giridyazim As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally, so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
