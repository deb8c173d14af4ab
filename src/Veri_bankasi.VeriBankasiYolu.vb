' Switches the form between two data modes when Button1 is clicked, using the button's own caption
' as the record of the current mode. After a Yes answer it updates the captions, passes the chosen
' mode to DegerYaz, enables or disables the editing controls, and clears the selection and grid.
' Switching to the main-computer data also checks a date stamp in verionarim.met. When that date
' is more than 30 days old, it compacts Veriana.accdb with JRO and swaps the compacted copy in.
Imports System.Data.OleDb
Imports System
Imports JRO

Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any failing file or database step is skipped and execution continues. Err.Number is
        ' checked only after the copy.
        On Error Resume Next
        Dim mgun As Date
        Dim zamangetir As Date
        ' Local, so it starts False; it is set True only when the stored stamp is older than 30
        ' days, and that is the only case that compacts.
        Dim dosyavar As Boolean



        ' The branch matches exact caption strings, so the two captions set below must stay
        ' identical to these.
        If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then
            dosyavar = False
            mesaj = MsgBox("ANA BİLGİSAYAR VERİLERİNDEN ÇIKIP KENDİ VERİLERİNiZE BAĞLANACAKSINIZ, DEVAM ETSİNMİ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If mesaj = vbYes Then
                Button1.Text = "KENDİ VERİLERİNİZ"
                Veribank_gonder.Text = "Diğer Veri Bankasına Gönder"
                DegerYaz("Veri Bankası Yolu", "KENDİVERİ")
                Guncelle_poz.Enabled = True
                Poz_gir.Enabled = True
                Poz_analiz.Enabled = True
                DuzenMenu.Enabled = True
                GorunumMenu.Enabled = True
                ContextMenuStrip1.Enabled = True
                ' Deleting the selected item and the whole book stay disabled in both modes.
                SecilipozsilMenu.Enabled = False
                Kitabi_komple_sil.Enabled = False
                ComboBox1.SelectedIndex = -1
                AxMSFlexGrid1.Clear()
                ComboBox4.Enabled = True
            ElseIf mesaj = vbNo Then
            End If
        ElseIf Button1.Text = "KENDİ VERİLERİNİZ" Then
            mesaj = MsgBox("KENDİ VERİLERİNİZDEN ÇIKIP ANA BİLGİSAYAR VERİLERİNE BAĞLANACAKSINIZ, DEVAM ETSİNMİ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If mesaj = vbYes Then
                If Dir$(galrotiadosyayolu & "\verionarim.met") <> "" Then
                    FileOpen(1, (galrotiadosyayolu & "\verionarim.met"), OpenMode.Input, OpenAccess.Read)
                    ' Only the last date read survives the loop, so the final entry in the stamp
                    ' file decides.
                    While Not EOF(1)
                        Input(1, mgun)
                    End While
                    ' For example, a stamp of March 1 gives March 31, and compaction runs only
                    ' when the current time is later than that.
                    zamangetir = DateAdd("d", 30, mgun)
                    FileClose(1)
                    ' The stamp is rewritten before compacting, so a compaction that fails still
                    ' waits another 30 days.
                    If Date.Now > zamangetir Then
                        dosyavar = True
                        FileOpen(1, (galrotiadosyayolu & "\verionarim.met"), OpenMode.Output, OpenAccess.Write)
                        Write(1, Date.Now)
                        FileClose(1)
                    End If
                Else
                    ' A missing stamp file is created with the current time, and no compaction
                    ' happens on this click.
                    FileOpen(1, (galrotiadosyayolu & "\verionarim.met"), OpenMode.Output, OpenAccess.Write)
                    Write(1, Date.Now)
                    FileClose(1)
                End If
                If dosyavar = True Then

                    Dim jetEngine = New JRO.JetEngine
                    'Veriana.accdb yi küçültüp Verianayeni.accdb oluşturacak
                    If System.IO.File.Exists(galrotiadosyayolu + "\Veriana.accdb") Then System.IO.File.Delete(galrotiadosyayolu + "\Verianayeni.accdb")
                    ' The compacted output goes to a separate file, which is why any leftover
                    ' Verianayeni.accdb is deleted first.
                    jetEngine.CompactDatabase("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + galrotiadosyayolu + "\Veriana.accdb", _
                        "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + galrotiadosyayolu + "\Verianayeni.accdb;" & "Jet OLEDB:Engine Type=5")

                    ' The original is replaced only when the compacted copy was actually produced.
                    If System.IO.File.Exists(galrotiadosyayolu + "\Verianayeni.accdb") Then
                        'eski veritabanını siliyor
                        System.IO.File.Delete(galrotiadosyayolu + "\Veriana.accdb")
                        'yeni yaratılan veritabanına veriana.accdb adı veriliyor.
                        Err.Clear()
                        System.IO.File.Copy(galrotiadosyayolu + "\Verianayeni.accdb", galrotiadosyayolu + "\Veriana.accdb")

                        ' Once the copy succeeds, the temporary copy is removed so the next
                        ' compaction can create it again.
                        If Err.Number = 0 Then System.IO.File.Delete(galrotiadosyayolu + "\Verianayeni.accdb")
                    End If
                End If
                ' In main-data mode the editing controls are disabled and ComboBox2 and ComboBox3
                ' are emptied.
                ComboBox4.Enabled = False
                Button1.Text = "ANA BİLGİSAYAR VERİLERİ"
                Veribank_gonder.Text = "Kendi Veri Bankana Getir"
                DegerYaz("Veri Bankası Yolu", "ANAVERİ")
                ComboBox2.Items.Clear()
                ComboBox3.Items.Clear()
                Guncelle_poz.Enabled = False
                Poz_analiz.Enabled = False
                Poz_gir.Enabled = False
                DuzenMenu.Enabled = False
                GorunumMenu.Enabled = False
                ContextMenuStrip1.Enabled = False
                SecilipozsilMenu.Enabled = False
                Kitabi_komple_sil.Enabled = False
                ComboBox1.SelectedIndex = -1
                AxMSFlexGrid1.Clear()
            ElseIf mesaj = vbNo Then
            End If
        End If
    End Sub
End Class
