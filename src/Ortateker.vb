Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Reflection
Imports Microsoft.VisualBasic.Strings

Module Ortateker
    ''' <summary>
    ''' A twip is 1/1440 of an inch, so dividing by 1440 gives inches and multiplying by the device
    ''' DPI gives pixels. For example, 2880 twips at 96 DPI is 2 × 96 = 192 pixels. The Double
    ''' result is rounded when it is stored in the Long.
    ''' </summary>
    Function ConvertTwipsToPixel(ByVal ynform As Form, ByVal lngTwips As Long, ByVal blnHorizontal As Boolean) As Long
        Dim lngPixels As Long
        Dim snWidth As Graphics = ynform.CreateGraphics
        On Error Resume Next

        If blnHorizontal Then
            lngPixels = lngTwips / 1440 * snWidth.DpiX
        Else
            lngPixels = lngTwips / 1440 * snWidth.DpiY
        End If
        snWidth.Dispose()
        Return lngPixels
    End Function
    ''' <summary>
    ''' Moves the grid by exactly one row per call, whatever the size of the wheel delta. A positive
    ''' delta scrolls up, and zero or a negative delta scrolls down.
    ''' </summary>
    Sub Ortatekerim(ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid, ByVal flexorta As Integer)

        Dim nIndex As Long
        Dim snIncrement As Single
        On Error Resume Next
        With msflex
            snIncrement = (1)
            nIndex = .TopRow
            If flexorta > 0 Then
                nIndex = nIndex - snIncrement
                ' The top row is clamped to the range 1 to Rows - 1 before it is applied.
                If nIndex < 1 Then nIndex = 1
            Else
                nIndex = nIndex + snIncrement
                If nIndex > .Rows - 1 Then nIndex = .Rows - 1
            End If
            ' A target row that falls inside the fixed rows is ignored. For example, with 2 fixed
            ' rows and TopRow 2, a step up gives 1, which fails this test, so the view stays put.
            If .FixedRows <= nIndex Then .TopRow = nIndex
        End With
    End Sub
    ''' <summary>
    ''' Returns True when record 2 of the selected work's inselktes.met, after Sayi_Yazi and Trim,
    ''' is blank, or when the text typed in the input box equals it. A missing file, a failed open
    ''' or a read error shows a message and returns False.
    ''' </summary>
    Function Gorduzelt(yenitrewiev As TreeView, yncombo As ComboBox) As Boolean
        Dim verii As String = ""
        On Error Resume Next
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & yncombo.Text & "\" & yenitrewiev.SelectedNode.Text & "\inselktes.met", FileAttribute.Normal) = "" Then
            MsgBox("Dosya içeriği bozulmuş olabilir!", MsgBoxStyle.Critical, "Hata")
            Gorduzelt = False
            Exit Function
        Else
            Err.Clear()
            ' The file is opened with 1500-byte random records. Err is checked right after the
            ' open, because On Error Resume Next would otherwise let a failed open pass without
            ' notice.
            FileOpen(32, galrotiadosyayolu & "\Galrotia Dosyalar\" & yncombo.Text & "\" & yenitrewiev.SelectedNode.Text & "\inselktes.met", OpenMode.Random, OpenAccess.Read, , 1500)
            If Err.Number <> 0 Then
                MsgBox("Dosya içeriği bozulmuş olabilir!", MsgBoxStyle.Critical, "Hata")
                Gorduzelt = False
                Exit Function
            End If
        End If

        Do While Not EOF(32)
            FileGet(32, verii, 2)
        Loop
        ' Err is not cleared after the open check, so an error from any read inside the loop is
        ' still visible here.
        If Err.Number <> 0 Then
            FileClose(32)
            MsgBox("Dosya içeriği bozulmuş olabilir!", MsgBoxStyle.Critical, "Hata")
            Gorduzelt = False
            Exit Function
        End If
        FileClose(32)
        If Trim(Sayi_Yazi(verii)) = "" Then
            Gorduzelt = True
        Else
            Dim k As String
            k = InputBox("ŞİFRENİZİ GİRİN")

            ' Cancelling the input box yields an empty string. That cannot match here, because
            ' this branch runs only when the stored value is not blank.
            If k = Trim(Sayi_Yazi(verii)) Then
                Gorduzelt = True
            Else
                MsgBox("Yanlış Şifre Girdiniz!", MsgBoxStyle.Critical, "Hatalı Giriş ...")
                Gorduzelt = False
            End If
        End If
    End Function

End Module

''' <summary>
''' Renders a character range of a rich edit control onto a print page by sending EM_FORMATRANGE to
''' the control's window handle.
''' </summary>
Public Class RichTextBoxPrintCtrl


    <StructLayout(LayoutKind.Sequential)>
    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Private Structure CHARRANGE
        Public cpMin As Integer
        Public cpMax As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Private Structure FORMATRANGE
        Public hdc As IntPtr
        Public hdcTarget As IntPtr
        Public rc As RECT
        Public rcPage As RECT
        Public chrg As CHARRANGE
    End Structure

    ''' <summary>
    ''' PrintPageEventArgs bounds are in hundredths of an inch, while EM_FORMATRANGE expects twips,
    ''' so each value is multiplied by 14.4. For example, a one-inch margin of 100 becomes 1440.
    ''' </summary>
    Private Const anInch As Double = 14.4
    Private Const EM_FORMATRANGE As Int32 = &H439

    <DllImportAttribute("USER32.dll")>
    Private Shared Function SendMessage( _
        ByVal hWnd As IntPtr, _
        ByVal msg As Int32, _
        ByVal wp As IntPtr, _
        ByRef lp As FORMATRANGE) As Int32
    End Function

    ''' <summary>
    ''' Returns the SendMessage result, which for EM_FORMATRANGE is the index of the first character
    ''' that did not fit. A caller can pass that value as the next page's charFrom.
    ''' </summary>
    Public Shared Function Print( _
        ByVal Rtb As Control, _
        ByVal charFrom As Integer, _
        ByVal charTo As Integer, _
        ByVal e As PrintPageEventArgs) As Integer


        Dim rectPage As RECT
        Dim rectSource As RECT

        rectPage.Top = CInt(e.MarginBounds.Top * anInch)
        rectPage.Bottom = CInt(e.MarginBounds.Bottom * anInch)
        rectPage.Left = CInt(e.MarginBounds.Left * anInch)
        rectPage.Right = CInt(e.MarginBounds.Right * anInch)

        rectSource.Top = CInt(e.PageBounds.Top * anInch)
        rectSource.Bottom = CInt(e.PageBounds.Bottom * anInch)
        rectSource.Left = CInt(e.PageBounds.Left * anInch)
        rectSource.Right = CInt(e.PageBounds.Right * anInch)

        Dim hdcPage As IntPtr = e.Graphics.GetHdc()

        Dim fmtRange As FORMATRANGE

        fmtRange.chrg.cpMax = charTo
        fmtRange.chrg.cpMin = charFrom
        fmtRange.hdc = hdcPage
        fmtRange.hdcTarget = hdcPage
        fmtRange.rc = rectPage
        fmtRange.rcPage = rectSource

        ' A wParam of 1 makes the control draw the text rather than only measure it.
        Dim res As Integer = SendMessage( _
            Rtb.Handle, _
            EM_FORMATRANGE, _
            New IntPtr(1), _
            fmtRange)

        ' The device context taken from the Graphics is released here, before the Graphics is used
        ' again.
        e.Graphics.ReleaseHdc(hdcPage)

        Return res

    End Function

End Class
''' <summary>
''' Retrieves or sets the application's default settings.
''' </summary>
<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0")> _
Friend NotInheritable Class Settings1
    Inherits Global.System.Configuration.ApplicationSettingsBase

    ''' <summary>
    ''' A single shared instance is created and wrapped with Synchronized, so access to its
    ''' properties is synchronized across threads.
    ''' </summary>
    Private Shared defaultInstance As Settings1 = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New Settings1()), Settings1)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        ' Settings are saved at shutdown only when the application's SaveMySettingsOnExit option
        ' is on.
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region

    Public Shared ReadOnly Property [Default]() As Settings1
        Get

#If _MyType = "WindowsForms" Then
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            ' The flag is tested again inside the lock so that two threads reading
                            ' Default at the same time add the Shutdown handler only once.
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
            Return defaultInstance
        End Get
    End Property
End Class
