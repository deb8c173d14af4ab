' The tests share one UI thread and the program's default form instances, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the tests share: one UI thread for every form the program opens (its default form
' instances live on), and an answer to each message box the program shows.
Public Module Ortak
    Private ui As Control
    Private ReadOnly hazir As New Threading.ManualResetEvent(False)
    Public ReadOnly Mesajlar As New List(Of String)
    Public Cevap As DialogResult = DialogResult.Yes

    ' Runs the test's steps on the UI thread; an exception there fails the test.
    Public Sub Calistir(adimlar As Action)
        SyncLock hazir
            If ui Is Nothing Then
                Dim t As New Threading.Thread(Sub()
                                                  ui = New Control()
                                                  ui.CreateControl()
                                                  Dim zamanlayici As New Timer With {.Interval = 50}
                                                  AddHandler zamanlayici.Tick, AddressOf MesajKapat
                                                  zamanlayici.Start()
                                                  hazir.Set()
                                                  Application.Run()
                                              End Sub)
                t.SetApartmentState(Threading.ApartmentState.STA)
                t.IsBackground = True
                t.Start()
                hazir.WaitOne()
            End If
        End SyncLock
        Dim hata As Exception = Nothing
        ui.Invoke(Sub()
                      Try
                          adimlar()
                      Catch ex As Exception
                          hata = ex
                      End Try
                  End Sub)
        If hata IsNot Nothing Then Throw New Exception(hata.Message, hata)
    End Sub

    Private basladi As Boolean

    ' The program's start as a user meets it, once: the login form loads (data bank, its date, the
    ' serial), the first user registers and the main menu opens; the menu is then hidden.
    Public Sub Basla()
        If basladi Then Return
        GirisTestleri.IlkKullanici("şükrü", "ığdır")
        Global.galrotia.My.MyProject.Forms.Galrotia.Hide()
        basladi = True
    End Sub

    ' Lets the UI thread handle what is waiting (shown forms, their Load and Activated events).
    Public Sub Bekle(Optional ms As Integer = 300)
        Dim son = Date.Now.AddMilliseconds(ms)
        Do While Date.Now < son
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' A message box of the program is a modal form; its text is kept and it is answered with Cevap.
    Private Sub MesajKapat(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim alan = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Mesajlar.Add(If(alan Is Nothing, f.Text, CStr(alan.GetValue(f))))
                f.DialogResult = Cevap
            End If
        Next
    End Sub

    Private Const Her As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ' A control, menu item or field of a form by its name (the designers keep them Private).
    Public Function Uye(nesne As Object, ad As String) As Object
        Dim t = If(TypeOf nesne Is Type, DirectCast(nesne, Type), nesne.GetType())
        Dim o = If(TypeOf nesne Is Type, Nothing, nesne)
        Dim p = t.GetProperty(ad, Her)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return t.GetField(ad, Her).GetValue(o)
    End Function

    ' Calls a method of the program by its name, as its handlers call it.
    Public Function Cagir(nesne As Object, ad As String, ParamArray args() As Object) As Object
        Dim t = If(TypeOf nesne Is Type, DirectCast(nesne, Type), nesne.GetType())
        Return t.GetMethod(ad, Her).Invoke(If(TypeOf nesne Is Type, Nothing, nesne), args)
    End Function

    ' Clicks a button or menu item of a form by its name, as the user would.
    Public Sub Tikla(form As Object, ad As String)
        Dim d = Uye(form, ad)
        If TypeOf d Is Button Then DirectCast(d, Button).PerformClick() Else DirectCast(d, ToolStripItem).PerformClick()
        Bekle(100)
    End Sub

    ' Types into a text box or combo box of a form by its name.
    Public Sub Yaz(form As Object, ad As String, metin As String)
        DirectCast(Uye(form, ad), Control).Text = metin
    End Sub
End Module
