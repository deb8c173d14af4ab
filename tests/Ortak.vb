' The tests share one UI thread and the program's default form instances, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the tests share: one UI thread for every form the program opens (its default form
' instances live on), an answer to each message box and dialog the program shows, and the steps
' and paths of the program's grids, jobs and data bank the test files use.
Public Module Ortak
    Private ui As Control
    Private ReadOnly hazir As New Threading.ManualResetEvent(False)
    Public ReadOnly Mesajlar As New List(Of String)
    Public Cevap As DialogResult = DialogResult.Yes
    ' The titles of the common dialogs (print, file) answered.
    Public ReadOnly Diyaloglar As New List(Of String)
    Private ReadOnly Girdiler As New Queue(Of String)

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
    ' An InputBox (a plain Form with a TextBox) takes the next text queued by Yanitla, and so does
    ' a file dialog (Mono's CommonDialog form) as its file name; the other common dialogs (print)
    ' are answered with OK. An InputBox or file dialog with no text queued is left alone.
    Private Sub MesajKapat(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim alan = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Mesajlar.Add(If(alan Is Nothing, f.Text, CStr(alan.GetValue(f))))
                f.DialogResult = Cevap
            ElseIf f.Visible AndAlso f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox)().Any() AndAlso Girdiler.Count > 0 Then
                f.Controls.OfType(Of TextBox)().First().Text = Girdiler.Dequeue()
                f.DialogResult = DialogResult.OK
            ElseIf f.Visible AndAlso f.GetType().Name = "DialogForm" Then
                Dim diyalog = Uye(f, "owner")
                If TypeOf diyalog Is FileDialog Then
                    If Girdiler.Count = 0 Then Continue For
                    DirectCast(GetType(FileDialog).GetField("fileNameComboBox", Her).GetValue(diyalog), ComboBox).Text = Girdiler.Dequeue()
                End If
                Diyaloglar.Add(f.Text)
                f.AcceptButton.PerformClick()
            End If
        Next
    End Sub

    ' Queues the answers to the program's next InputBoxes and file dialogs, in their order (those
    ' still queued are dropped).
    Public Sub Yanitla(ParamArray yanitlar() As String)
        Girdiler.Clear()
        For Each y In yanitlar
            Girdiler.Enqueue(y)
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

    ' A key as the program's message loop hands it on: the form's shortcuts first, then the
    ' control itself, key down and key up.
    Public Sub TusBas(c As Control, k As Keys)
        For Each msg In {&H100, &H101}
            Dim m = Message.Create(c.Handle, msg, New IntPtr(k), IntPtr.Zero)
            If c.PreProcessControlMessage(m) <> PreProcessControlState.MessageProcessed Then Cagir(c, "WndProc", m)
        Next
    End Sub

    ' The cell editor opened on a cell with "abcd" typed and the caret after "a"; Delete pressed.
    Public Function EditordeSil(f As Form, satir As Integer, sutun As Integer) As String
        Dim g = Izgara(f)
        g.Row = satir : g.Col = sutun
        Cagir(g, "OnDoubleClick", EventArgs.Empty)
        Dim t As TextBox = Uye(f, "TextBox5")
        t.Text = "abcd" : t.SelectionStart = 1
        TusBas(t, Keys.Delete)
        Return t.Text
    End Function

    ' Logs in on the login form, as the user does.
    Public Sub Giris(ad As String, sifre As String)
        With Global.galrotia.My.MyProject.Forms
            .Galrotia_giris.Show()
            Yaz(.Galrotia_giris, "TextBox1", ad)
            Yaz(.Galrotia_giris, "TextBox2", sifre)
            Tikla(.Galrotia_giris, "Tamam")
            .Galrotia_giris.Hide()
        End With
    End Sub

    ' In the comparison each ratio menu is refused, and the Metraj page stays shown as it was.
    Public Sub OranMenuleriReddedilir(f As Object, menuler As String(), beklenen As String(), hucreler As Func(Of String()))
        For Each menu In menuler
            Mesajlar.Clear()
            Tikla(f, menu)
            Assert.Contains(Mesajlar, Function(m) m.StartsWith("'MUKAYESELİ' de çalışıyorsunuz."))
            Assert.True(Izgara(f).Visible, menu)
            Assert.False(DirectCast(Uye(f, "Metraj"), Button).Enabled, menu)
            Assert.Equal(beklenen, hucreler())
        Next
    End Sub

    ' The grid of a form (the designers name it AxMSFlexGrid1) and the text of one of its cells.
    Public Function Izgara(f As Object) As AxMSFlexGridLib.AxMSFlexGrid
        Return Uye(f, "AxMSFlexGrid1")
    End Function

    Public Function H(f As Object, satir As Integer, sutun As Integer) As String
        Return Izgara(f).TextMatrix(satir, sutun)
    End Function

    ' Types into a cell of the form's grid as the user does: a double-click opens the cell editor
    ' (TextBox5), the text is typed, and the move to the next row (from the last row, the one
    ' above) leaves the cell, which commits it.
    Public Sub Gir(f As Object, satir As Integer, sutun As Integer, metin As String)
        Dim g = Izgara(f)
        g.Row = satir : g.Col = sutun
        Cagir(g, "OnDoubleClick", EventArgs.Empty)
        Yaz(f, "TextBox5", metin)
        g.Row = If(satir + 1 < g.Rows, satir + 1, satir - 1)
    End Sub

    ' An item's row on a quantity take-off page: number, item number, name and, when given, count.
    Public Sub Kalem(f As Object, satir As Integer, sn As String, poz As String, ad As String, Optional adet As String = Nothing)
        Gir(f, satir, 1, sn) : Gir(f, satir, 2, poz) : Gir(f, satir, 3, ad)
        If adet IsNot Nothing Then Gir(f, satir, 4, adet)
    End Sub

    ' Picks an entry in a cell's drop-down list (a method, a transport choice), which the
    ' double-click on the cell opens; closing the list commits it.
    Public Sub ListedenSec(f As Object, satir As Integer, sutun As Integer, liste As String, sira As Integer)
        Dim g = Izgara(f)
        g.Row = satir : g.Col = sutun
        Cagir(g, "OnDoubleClick", EventArgs.Empty)
        Dim c As ComboBox = Uye(f, liste)
        c.SelectedIndex = sira
        c.DroppedDown = False
        Bekle(100)
    End Sub

    ' The folder of a job (by default the open one: Sifre_reg.DosyaAdlari and isinadi) and a file
    ' of the open job.
    Public Function IsKlasoru(Optional yil As String = Nothing, Optional isadi As String = Nothing) As String
        Return Path.Combine(Application.StartupPath, "Galrotia Veriler", "Galrotia Dosyalar", If(yil, Sifre_reg.DosyaAdlari), If(isadi, Sifre_reg.isinadi))
    End Function

    Public Function Dosya(ad As String) As String
        Return Path.Combine(IsKlasoru(), ad)
    End Function

    ' A record of a random file of the open job (icsonins.met: 200 bytes, kesins.met and the like:
    ' 1500), as the forms read it; a total of icsonins.met is kept through Yazi_Sayi.
    Public Function Kayit(no As Integer, Optional ad As String = "icsonins.met", Optional uzunluk As Integer = 200) As String
        Dim s As String = ""
        Dim n = FreeFile()
        FileOpen(n, Dosya(ad), OpenMode.Random, OpenAccess.Read, OpenShare.Shared, uzunluk)
        FileGet(n, s, no)
        FileClose(n)
        Return s
    End Function

    Public Function Toplam(no As Integer) As String
        Return Sifre_reg.Sayi_Yazi(Kayit(no))
    End Function

    ' The open job's folder under Belgeler, where the pages are exported to, or a file in it.
    Public Function Belge(Optional ad As String = "") As String
        Return Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, Sifre_reg.isinadi, ad)
    End Function

    ' Picks the job to copy to in a form's Verileri Aktar panel: its year (by default the open
    ' job's), then the job in the tree.
    Public Sub HedefIsSec(f As Form, isadi As String, Optional yil As String = Nothing)
        Dim yillar As ComboBox = Uye(f, "Combo")
        yillar.SelectedIndex = yillar.FindStringExact(If(yil, Sifre_reg.DosyaAdlari))
        Dim agac As TreeView = Uye(f, "TreeView1")
        agac.SelectedNode = agac.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = isadi)
    End Sub

    ' Makes a book of the data bank the default of a quantity survey through the form's menu.
    Public Sub VarsayilanKitap(f As Form, ad As String)
        Tikla(f, "VarsayilanBFKSecMenu")
        Dim kitaplar As ComboBox = Uye(f, "ComboBox2")
        kitaplar.SelectedIndex = kitaplar.FindStringExact(ad)
    End Sub

    ' Adds a book with these items to a branch of the data bank as the user does in Veri_bankasi:
    ' the branch, YENİ KİTAP EKLE, then the items typed on the bulk entry page (from column 2) and
    ' saved. Returns the book's number.
    Public Function Kitap(brans As String, ad As String, ParamArray kalemler()() As String) As Integer
        With Global.galrotia.My.MyProject.Forms
            .Veri_bankasi.Show()
            Bekle()
            Dim dallar As ComboBox = Uye(.Veri_bankasi, "ComboBox1")
            Dim kitaplar As ComboBox = Uye(.Veri_bankasi, "ComboBox2")
            dallar.SelectedIndex = dallar.FindStringExact(brans)
            Tikla(.Veri_bankasi, "YeniKitapEkleMenuItem")
            Yaz(.Veri_bankasi, "TextBox3", ad)
            Tikla(.Veri_bankasi, "Button2")
            dallar.SelectedIndex = dallar.FindStringExact(brans)
            kitaplar.SelectedIndex = kitaplar.FindStringExact(ad)
            Tikla(.Veri_bankasi, "TopluKayitlaraGirişMenu")
            Dim g = Izgara(.Veri_bankasi)
            For i = 0 To kalemler.Length - 1
                For j = 0 To kalemler(i).Length - 1
                    g.TextMatrix(i + 1, j + 2) = kalemler(i)(j)
                Next
            Next
            Tikla(.Veri_bankasi, "YeniPozlariEkleMenuItem")
            Dim no = Sifre_reg.saytablo
            .Veri_bankasi.Close()
            Return no
        End With
    End Function

    ' A new item in the book chosen in Veri_bankasi, through Yeni Poz Gir: the analysis form's boxes
    ' and breakdown rows (rayiç no, name, quantity, unit, price, then the other years' prices)
    ' typed in and saved with POZU KAYDET. The analysis form stays open.
    Public Function PozGir(v As Form, poz As String, ad As String, fiyat As String, yil As String, kar As String, ParamArray satirlar()() As String) As Veribank_analiz
        Tikla(v, "Poz_gir")
        Dim a = Global.galrotia.My.MyProject.Forms.Veribank_analiz
        Yaz(a, "Poz__No", poz)
        Yaz(a, "Poz_Adi", ad)
        Yaz(a, "Olcu", "m3")
        Yaz(a, "Birim_Fiyat", fiyat)
        Yaz(a, "Fiyat_Yili", yil)
        Yaz(a, "Kar_Yuz", kar)
        Dim sutunlar = {2, 3, 4, 5, 6, 8, 9, 10}
        For i = 0 To satirlar.Length - 1
            For j = 0 To satirlar(i).Length - 1
                a.AxMSFlexGrid1.TextMatrix(i + 1, sutunlar(j)) = satirlar(i)(j)
            Next
        Next
        Tikla(a, "Analiz_Kaydet")
        Return a
    End Function
End Module
