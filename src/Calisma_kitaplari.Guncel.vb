' Brings a local SQLite price database up to date from a bundled one by copying book lists, the
' items filed under each book, and the analysis rows tied to them. Guncel first reads the five
' bundled book lists into parallel name and number arrays. Then, section by section, it checks
' each bundled name against the local list of that section: a name missing locally is added and
' its items are copied under the number the local table gives it, while a name starting with "G"
' replaces matching items in the local book of the same name without that letter. Four of the
' sections raise a flag when they change something, and each raised flag makes that section's
' analysis tables be cleared above azalt and refilled, with Yerel_sira turning every bundled book
' number into the local one. The Finally block vacuums the local file and records its write time
' whether or not any update took place.
Imports System.Data.SQLite
Partial Public Class Calisma_kitaplari
    Inherits System.Windows.Forms.Form

    Sub Guncel()

        ' Connection to the local database file, named after Girissifre.Islemci_Serisifre and
        ' found under the DataDirectory folder. Every insert and delete in Guncel goes through it,
        ' and Yerel_sira reads the local book lists over it, so it must be open before the first
        ' Yerel_sira call.
        Dim baglanti2 As New SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db") 'yeni bağlantı
        ' Connection to the bundled source database. Guncel only reads from it, and its connection
        ' string is picked from the settings by a character of karsilas inside the Try block.
        Dim baglanti1 As New SQLiteConnection
        Dim adapter As New SQLiteDataAdapter
        Dim tablo As New DataTable
        Dim adapter2 As New SQLiteDataAdapter
        Dim tablo2 As New DataTable
        Dim dataset As New DataSet
        ' tablo_ismi names the list table of the current section and is also the target of the
        ' book-name insert, so each section sets it before its loop. a, b and c hold the SQL text,
        ' the target table and the source table in turn.
        Dim tablo_ismi, a, b, c As String
        ' Gets a section name added for every new book, so two new books in one section add that
        ' name twice. It ends in ", " and is joined to the closing text of the final message.
        Dim update As String = ""
        ' Fixed bound for clearing analysis tables: rows whose book number compares greater than
        ' it are deleted before the reload.
        Dim azalt As String = "1"
        Dim guncelliste, yol, tablo_ismi1 As String
        ' Set to a note text as soon as any correction runs, in any section; it is only tested for
        ' being empty at the end.
        Dim co As String = ""
        ' Each name array starts with two slots and grows by one per bundled row, while rows are
        ' written from slot 1. After n rows it has n + 2 slots: slots 1 to n hold data, and slot 0
        ' and slot n + 1 stay empty. Every loop over these arrays therefore runs from 1 to Count -
        ' 2, here and in Yerel_sira.
        Dim kitap() As String = New String(1) {}
        Dim kitap2() As String = New String(1) {}
        Dim kitap3() As String = New String(1) {}
        Dim kitap4() As String = New String(1) {}
        Dim kitap5() As String = New String(1) {}
        ' Book numbers kept parallel to the name arrays: kitapsi(i) is the Poz_Kitaplik_Sirasi of
        ' the book named kitap(i) in the bundled list, with the same empty first and last slots.
        Dim kitapsi() As Integer = New Integer(1) {}
        Dim kitapsi2() As Integer = New Integer(1) {}
        Dim kitapsi3() As Integer = New Integer(1) {}
        Dim kitapsi4() As Integer = New Integer(1) {}
        Dim kitapsi5() As Integer = New Integer(1) {}
        ' sayac1 is the fill index while lists are read and the loop index afterwards. sayac2
        ' holds the local number read back for a newly added book.
        Dim sayac1, sayac2 As Integer
        ' sira is the per-book state: 1 for a new book, 2 for a correction book, 0 when the name
        ' is already in the local list. sira1 is the bundled number of a correction book, and dz
        ' is the local number of the book it corrects.
        Dim sira, sira1, dz As Integer
        Dim tek_cift, tek_cift1 As Boolean
        ' ana, tec, bec and tef are raised by the insaat, tesisat, elektrik and tefris sections.
        ' Each one decides whether the matching analysis tables are rebuilt at the end.
        Dim ana As Boolean = False
        Dim tef As Boolean = False
        Dim tec As Boolean = False
        Dim bec As Boolean = False

        Try
            ' The character at index 71 of karsilas picks one of three stored connection strings
            ' for the bundled database. Any other character leaves the connection string empty.
            If karsilas.Substring(71, 1) = "y" Then
                baglanti1.ConnectionString = My.Settings.yamveriyenim
            ElseIf karsilas.Substring(71, 1) = "k" Then
                baglanti1.ConnectionString = My.Settings.yamveriyenim1
            ElseIf karsilas.Substring(71, 1) = "s" Then
                baglanti1.ConnectionString = My.Settings.yamveriyenim2
            End If
            ' The progress bar on Form1 moves from 17 to 30 as the sections finish.
            Form1.ProgressBar1.Value = 17
            ' Dir returns an empty string when no file matches. Without a file named by the 13
            ' characters of karsilas from index 71 plus ".s3db" in the application folder, nothing
            ' is read or written and no message appears, but the Finally block still runs.
            If Dir(Application.StartupPath & "\" & karsilas.Substring(71, 13) & ".s3db") <> "" Then
                ' The check avoids opening an already open connection.
                If baglanti1.State = ConnectionState.Closed Then
                    baglanti1.Open()
                End If
                tablo_ismi = "VeriBenkasiKitaplari"
                ' Reads the whole bundled book list of the first section. The row order returned
                ' here is the order in which its books are processed later.
                adapter.SelectCommand = New SQLiteCommand("Select * FROM " & tablo_ismi, baglanti1)
                ' Fill adds rows to whatever the DataTable already holds, so the shared table is
                ' cleared before every refill. Without the clear, rows of an earlier query would
                ' be processed again.
                tablo.Clear()
                adapter.Fill(tablo)
                For Each sutuncek As DataRow In tablo.Rows()
                    sayac1 = sayac1 + 1
                    ' With three rows the array grows from 2 to 5 slots. The names land in slots
                    ' 1, 2 and 3, and slot 4 stays empty, which matches the loop bound Count - 2 =
                    ' 3.
                    ReDim Preserve kitap(UBound(kitap) + 1)
                    ReDim Preserve kitapsi(UBound(kitapsi) + 1)
                    kitap(sayac1) = sutuncek.Item("Kitaplar")
                    ' Stored as Integer, so each bundled book number has to convert to a whole
                    ' number. Later the parity of this value chooses the source item table.
                    kitapsi(sayac1) = sutuncek.Item("Poz_Kitaplik_Sirasi")
                Next

                tablo_ismi = "VeriBenkasiKitaplaritesisat"
                ' Reset for every list after the first. The first list relies on sayac1 starting
                ' at 0.
                sayac1 = 0
                adapter.SelectCommand = New SQLiteCommand("Select * FROM " & tablo_ismi, baglanti1)
                tablo.Clear()
                adapter.Fill(tablo)
                For Each sutuncek As DataRow In tablo.Rows()
                    sayac1 = sayac1 + 1
                    ReDim Preserve kitap2(UBound(kitap2) + 1)
                    ReDim Preserve kitapsi2(UBound(kitapsi2) + 1)
                    kitap2(sayac1) = sutuncek.Item("Kitaplar")
                    kitapsi2(sayac1) = sutuncek.Item("Poz_Kitaplik_Sirasi")
                Next

                tablo_ismi = "VeribenkasiKitaplarielektrik"
                sayac1 = 0
                adapter.SelectCommand = New SQLiteCommand("Select * FROM " & tablo_ismi, baglanti1)
                tablo.Clear()
                adapter.Fill(tablo)
                For Each sutuncek As DataRow In tablo.Rows()
                    sayac1 = sayac1 + 1
                    ReDim Preserve kitap3(UBound(kitap3) + 1)
                    ReDim Preserve kitapsi3(UBound(kitapsi3) + 1)
                    kitap3(sayac1) = sutuncek.Item("Kitaplar")
                    kitapsi3(sayac1) = sutuncek.Item("Poz_Kitaplik_Sirasi")
                Next

                tablo_ismi = "VeribenkasiKitaplaritefris"
                sayac1 = 0
                adapter.SelectCommand = New SQLiteCommand("Select * FROM " & tablo_ismi, baglanti1)
                tablo.Clear()
                adapter.Fill(tablo)
                For Each sutuncek As DataRow In tablo.Rows()
                    sayac1 = sayac1 + 1
                    ReDim Preserve kitap4(UBound(kitap4) + 1)
                    ReDim Preserve kitapsi4(UBound(kitapsi4) + 1)
                    kitap4(sayac1) = sutuncek.Item("Kitaplar")
                    kitapsi4(sayac1) = sutuncek.Item("Poz_Kitaplik_Sirasi")
                Next

                tablo_ismi = "VeribankasiKitaplariprofil"
                sayac1 = 0
                adapter.SelectCommand = New SQLiteCommand("Select * FROM " & tablo_ismi, baglanti1)
                tablo.Clear()
                adapter.Fill(tablo)
                For Each sutuncek As DataRow In tablo.Rows()
                    sayac1 = sayac1 + 1
                    ReDim Preserve kitap5(UBound(kitap5) + 1)
                    ReDim Preserve kitapsi5(UBound(kitapsi5) + 1)
                    kitap5(sayac1) = sutuncek.Item("Kitaplar")
                    kitapsi5(sayac1) = sutuncek.Item("Poz_Kitaplik_Sirasi")
                Next

                ' Opens the local file only now, after all five bundled lists are held in memory.
                ' The same connection then stays open until the end of the Try block.
                If baglanti2.State = ConnectionState.Closed Then
                    baglanti2.Open()
                End If
                tablo_ismi = "VeriBankasiKitaplari"
                adapter2.SelectCommand = New SQLiteCommand("Select * FROM " & tablo_ismi, baglanti2)
                tablo2.Clear()
                ' Local book list of the first section. It is scanned once for every bundled book
                ' to tell whether that book is new, already present, or a correction.
                adapter2.Fill(tablo2)
                Form1.ProgressBar1.Value = 18
                ' Visits slots 1 to n of the filled name array, leaving out the empty slots at
                ' both ends.
                For sayac1 = 1 To kitap.Count() - 2
                    sira = 1
                    sira1 = 0
                    dz = 0
                    ' A name beginning with "G" marks a correction book, whose items replace items
                    ' of the local book named by the rest of the string. An empty name makes
                    ' Substring throw, which ends the whole update in the Catch block.
                    If kitap(sayac1).Substring(0, 1) = "G" Then
                        sira = 2
                        sira1 = kitapsi(sayac1)
                    End If
                    For Each sutuncek As DataRow In tablo2.Rows()
                        ' Matching the name without its first character finds the book a
                        ' correction refers to, and with several matches the last row scanned
                        ' wins. For "GX" with local "X" numbered 5, dz becomes 5. If the local
                        ' list also held "GX" itself, sira would drop to 0 and the correction
                        ' would be skipped.
                        If kitap(sayac1).Substring(1) = sutuncek.Item("Kitaplar") Then
                            dz = Val(sutuncek.Item("Poz_Kitaplik_Sirasi"))
                        End If
                        If kitap(sayac1) = sutuncek.Item("Kitaplar") Then
                            sira = 0
                        End If
                    Next
                    ' New book: its name is added locally, its local number is read back, and all
                    ' of its bundled items are copied under that number.
                    If sira = 1 Then
                        ana = True
                        update = "İNŞAAT, "

                        'GUNCEL KİTAP

                        a = "INSERT INTO " & tablo_ismi & " (Kitaplar) VALUES (@Kitaplar)"
                        dataset.Clear()
                        Dim command_ekle = New SQLiteCommand(a, baglanti2)
                        command_ekle.Parameters.AddWithValue("@Kitaplar", kitap(sayac1))
                        ' The insert supplies only the name, so the book's Poz_Kitaplik_Sirasi
                        ' comes from the local table and has to be read back below.
                        command_ekle.ExecuteNonQuery()
                        Me.Refresh()

                        tek_cift = False
                        ' Refilling tablo2 also lets later books in this loop see the book just
                        ' added. A name that appears twice in the bundled list is therefore added
                        ' only once.
                        tablo2.Clear()
                        adapter2.Fill(tablo2)
                        For Each sutuncek As DataRow In tablo2.Rows()
                            If kitap(sayac1) = sutuncek.Item("Kitaplar") Then
                                ' If several local rows carry this name, the number of the last
                                ' row read is kept.
                                sayac2 = sutuncek.Item("Poz_Kitaplik_Sirasi")
                                If Val(sutuncek.Item("Poz_Kitaplik_Sirasi")) Mod 2 <> 0 Then
                                    tek_cift = True
                                End If
                            End If
                        Next

                        ' Odd local numbers go to the table ending in 2, even ones to the base
                        ' table. Local number 7 sends the items to Veribankasiinsaat2, and number
                        ' 8 sends them to Veribankasiinsaat.
                        If tek_cift = True Then
                            b = "Veribankasiinsaat2"
                        Else
                            b = "Veribankasiinsaat"
                        End If

                        'GUNCEL ANALIZ

                        a = "INSERT INTO " & b & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                        dataset.Clear()
                        Dim command_ekle2 = New SQLiteCommand(a, baglanti2)
                        ' All item inserts for this book run inside one transaction on the local
                        ' connection and are committed together after the loop.
                        Dim transaction2 As SQLiteTransaction = baglanti2.BeginTransaction()
                        tek_cift1 = False
                        ' The source table follows the parity of the bundled number, not the local
                        ' one. Bundled 4 with local 7 reads from Veribenkasiinsaat and writes to
                        ' Veribankasiinsaat2.
                        If kitapsi(sayac1) Mod 2 <> 0 Then
                            tek_cift1 = True
                        End If

                        If tek_cift1 = True Then
                            c = "Veribenkasiinsaat2"
                        Else
                            c = "Veribenkasiinsaat"
                        End If
                        ' Reads only the items filed under this book's bundled number. The number
                        ' is written into the SQL as quoted text.
                        adapter.SelectCommand = New SQLiteCommand("SELECT * FROM " & c & " WHERE Poz_Kitaplik_Sirasi='" & kitapsi(sayac1).ToString() & "'", baglanti1)
                        tablo.Clear()
                        adapter.Fill(tablo)
                        For Each sutuncek As DataRow In tablo.Rows()
                            command_ekle2.Parameters.Clear()
                            ' Each copied item gets the local number sayac2 in place of its
                            ' bundled number, so it joins the book just added.
                            command_ekle2.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", sayac2)
                            command_ekle2.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Adi", sutuncek.Item("Poz_Adi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Olcu_Birimi", sutuncek.Item("Poz_Olcu_Birimi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Birim_Fiyati", sutuncek.Item("Poz_Birim_Fiyati"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Tarifi", sutuncek.Item("Poz_Tarifi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", sutuncek.Item("Poz_Fiyat_Tarihi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Kar_Yuz", sutuncek.Item("Poz_Kar_Yuz"))
                            command_ekle2.ExecuteNonQuery()
                        Next
                        transaction2.Commit()
                        Me.Refresh()
                        Form1.ProgressBar1.Value = 19

                    ElseIf sira = 2 Then
                        ' Runs only when the correction book has a nonzero bundled number and a
                        ' local book named as it is without "G" was found. Otherwise the
                        ' correction is skipped without any message.
                        If sira1 <> 0 And dz <> 0 Then
                            ana = True
                            co = " VARSA DÜZELTMELER YAPILDI."
                            ' The parity of the bundled number sira1 picks the source table, and
                            ' the parity of the local number dz picks the target below. The two
                            ' can differ.
                            If sira1 Mod 2 <> 0 Then
                                yol = "Veribenkasiinsaat2"
                            Else
                                yol = "Veribenkasiinsaat"
                            End If

                            dataset.Clear()
                            adapter.SelectCommand = New SQLiteCommand("SELECT * FROM " & yol & " WHERE Poz_Kitaplik_Sirasi='" & sira1.ToString() & "'", baglanti1)
                            tablo.Clear()
                            adapter.Fill(tablo)
                            If dz Mod 2 <> 0 Then
                                tablo_ismi1 = "Veribankasiinsaat2"
                            Else
                                tablo_ismi1 = "Veribankasiinsaat"
                            End If

                            For Each sutuncek As DataRow In tablo.Rows()
                                ' Delete-then-insert replaces one item. The match is on Poz_No
                                ' and local number dz within the target table, so only that
                                ' book's row with that Poz_No is removed. The fresh row is then
                                ' written under local number dz.
                                guncelliste = "DELETE FROM " & tablo_ismi1 & " WHERE Poz_No=@Poz_No AND Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi"
                                Dim command_sil1 = New SQLiteCommand(guncelliste, baglanti2)
                                command_sil1.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                                command_sil1.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", dz)
                                command_sil1.ExecuteNonQuery()
                                Me.Refresh()
                                guncelliste = "INSERT INTO " & tablo_ismi1 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                                Dim command_guncelle = New SQLiteCommand(guncelliste, baglanti2)
                                ' The delete above has already run before this transaction begins.
                                ' Each item's insert is committed in a transaction of its own.
                                Dim transaction As SQLiteTransaction = baglanti2.BeginTransaction()
                                command_guncelle.Parameters.Clear()
                                ' The corrected item is filed under the local book number dz, so
                                ' it takes the place of the row just deleted.
                                command_guncelle.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", dz)
                                command_guncelle.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Adi", sutuncek.Item("Poz_Adi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Olcu_Birimi", sutuncek.Item("Poz_Olcu_Birimi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Birim_Fiyati", sutuncek.Item("Poz_Birim_Fiyati"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Tarifi", sutuncek.Item("Poz_Tarifi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", sutuncek.Item("Poz_Fiyat_Tarihi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Kar_Yuz", sutuncek.Item("Poz_Kar_Yuz"))
                                command_guncelle.ExecuteNonQuery()
                                transaction.Commit()
                                Me.Refresh()
                            Next
                        End If
                    End If
                Next

                Form1.ProgressBar1.Value = 20
                ' Second section: the same steps as the first for the tesisat list, with the extra
                ' Poz_Montaj_Fiyati column. Here the bundled and local item tables have the same
                ' names.
                tablo_ismi = "VeriBankasiKitaplaritesisat"
                adapter2.SelectCommand = New SQLiteCommand("Select * FROM " & tablo_ismi, baglanti2)
                tablo2.Clear()
                adapter2.Fill(tablo2)
                ' Loops over the second name array with the same Count - 2 bound, so its empty
                ' first and last slots are left out.
                For sayac1 = 1 To kitap2.Count() - 2
                    sira = 1
                    sira1 = 0
                    dz = 0
                    If kitap2(sayac1).Substring(0, 1) = "G" Then
                        sira = 2
                        sira1 = kitapsi2(sayac1)
                    End If
                    For Each sutuncek As DataRow In tablo2.Rows()
                        If kitap2(sayac1).Substring(1) = sutuncek.Item("Kitaplar") Then
                            dz = Val(sutuncek.Item("Poz_Kitaplik_Sirasi"))
                        End If

                        If kitap2(sayac1) = sutuncek.Item("Kitaplar") Then
                            sira = 0
                        End If
                    Next
                    If sira = 1 Then
                        tec = True
                        ' Appends rather than assigns, so the names of earlier sections stay in
                        ' the message.
                        update = update + "TESİSAT, "
                        a = "INSERT INTO " & tablo_ismi & " (Kitaplar) VALUES (@Kitaplar)"
                        dataset.Clear()
                        Dim command_ekle = New SQLiteCommand(a, baglanti2)
                        command_ekle.Parameters.AddWithValue("@Kitaplar", kitap2(sayac1))
                        command_ekle.ExecuteNonQuery()
                        Me.Refresh()
                        tek_cift = False
                        tablo2.Clear()
                        adapter2.Fill(tablo2)
                        For Each sutuncek As DataRow In tablo2.Rows()
                            If kitap2(sayac1) = sutuncek.Item("Kitaplar") Then
                                sayac2 = sutuncek.Item("Poz_Kitaplik_Sirasi")
                                If Val(sutuncek.Item("Poz_Kitaplik_Sirasi")) Mod 2 <> 0 Then
                                    tek_cift = True
                                End If
                            End If
                        Next

                        ' Same parity rule: an odd local number such as 3 sends items to
                        ' Veribankasitesisat2, and an even one such as 4 sends them to
                        ' Veribankasitesisat.
                        If tek_cift = True Then
                            b = "Veribankasitesisat2"
                        Else
                            b = "Veribankasitesisat"
                        End If

                        a = "INSERT INTO " & b & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Montaj_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                        dataset.Clear()
                        Dim command_ekle2 = New SQLiteCommand(a, baglanti2)
                        Dim transaction2 As SQLiteTransaction = baglanti2.BeginTransaction()
                        tek_cift1 = False
                        ' The bundled number's own parity picks which bundled table holds this
                        ' book's items.
                        If kitapsi2(sayac1) Mod 2 <> 0 Then
                            tek_cift1 = True
                        End If

                        If tek_cift1 = True Then
                            c = "Veribankasitesisat2"
                        Else
                            c = "Veribankasitesisat"
                        End If
                        adapter.SelectCommand = New SQLiteCommand("SELECT * FROM " & c & " WHERE Poz_Kitaplik_Sirasi='" & kitapsi2(sayac1).ToString() & "'", baglanti1)
                        tablo.Clear()
                        adapter.Fill(tablo)
                        For Each sutuncek As DataRow In tablo.Rows()
                            command_ekle2.Parameters.Clear()
                            command_ekle2.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", sayac2)
                            command_ekle2.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Adi", sutuncek.Item("Poz_Adi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Olcu_Birimi", sutuncek.Item("Poz_Olcu_Birimi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Birim_Fiyati", sutuncek.Item("Poz_Birim_Fiyati"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Montaj_Fiyati", sutuncek.Item("Poz_Montaj_Fiyati"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Tarifi", sutuncek.Item("Poz_Tarifi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", sutuncek.Item("Poz_Fiyat_Tarihi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Kar_Yuz", sutuncek.Item("Poz_Kar_Yuz"))
                            command_ekle2.ExecuteNonQuery()
                        Next
                        transaction2.Commit()
                        Me.Refresh()
                        Form1.ProgressBar1.Value = 21

                    ElseIf sira = 2 Then
                        ' Correction for the tesisat list: needs both numbers nonzero, raises tec,
                        ' and replaces items one by one as in the first section.
                        If sira1 <> 0 And dz <> 0 Then
                            tec = True
                            co = " VARSA DÜZELTMELER YAPILDI."
                            ' Source parity comes from sira1 and target parity from dz, so
                            ' corrected items can move between the base table and the table ending
                            ' in 2.
                            If sira1 Mod 2 <> 0 Then
                                yol = "Veribankasitesisat2"
                            Else
                                yol = "Veribankasitesisat"
                            End If

                            dataset.Clear()
                            adapter.SelectCommand = New SQLiteCommand("SELECT * FROM " & yol & " WHERE Poz_Kitaplik_Sirasi='" & sira1.ToString() & "'", baglanti1)
                            tablo.Clear()
                            adapter.Fill(tablo)
                            If dz Mod 2 <> 0 Then
                                tablo_ismi1 = "Veribankasitesisat2"
                            Else
                                tablo_ismi1 = "Veribankasitesisat"
                            End If

                            For Each sutuncek As DataRow In tablo.Rows()
                                guncelliste = "DELETE FROM " & tablo_ismi1 & " WHERE Poz_No=@Poz_No AND Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi"
                                Dim command_sil1 = New SQLiteCommand(guncelliste, baglanti2)
                                command_sil1.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                                command_sil1.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", dz)
                                command_sil1.ExecuteNonQuery()
                                Me.Refresh()
                                guncelliste = "INSERT INTO " & tablo_ismi1 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Montaj_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                                Dim command_guncelle = New SQLiteCommand(guncelliste, baglanti2)
                                Dim transaction As SQLiteTransaction = baglanti2.BeginTransaction()
                                command_guncelle.Parameters.Clear()
                                command_guncelle.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", dz)
                                command_guncelle.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Adi", sutuncek.Item("Poz_Adi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Olcu_Birimi", sutuncek.Item("Poz_Olcu_Birimi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Birim_Fiyati", sutuncek.Item("Poz_Birim_Fiyati"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Montaj_Fiyati", sutuncek.Item("Poz_Montaj_Fiyati"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Tarifi", sutuncek.Item("Poz_Tarifi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", sutuncek.Item("Poz_Fiyat_Tarihi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Kar_Yuz", sutuncek.Item("Poz_Kar_Yuz"))
                                command_guncelle.ExecuteNonQuery()
                                transaction.Commit()
                                Me.Refresh()
                            Next
                        End If
                    End If
                Next

                Form1.ProgressBar1.Value = 22
                ' Third section: the elektrik list, handled like tesisat, with its own pair of
                ' item tables split by parity.
                tablo_ismi = "VeribankasiKitaplarielektrik"
                adapter2.SelectCommand = New SQLiteCommand("Select * FROM " & tablo_ismi, baglanti2)
                tablo2.Clear()
                adapter2.Fill(tablo2)

                ' The bound again comes from the third name array and stops before its empty last
                ' slot.
                For sayac1 = 1 To kitap3.Count() - 2
                    sira = 1
                    sira1 = 0
                    dz = 0
                    If kitap3(sayac1).Substring(0, 1) = "G" Then
                        sira = 2
                        sira1 = kitapsi3(sayac1)
                    End If
                    For Each sutuncek As DataRow In tablo2.Rows()
                        If kitap3(sayac1).Substring(1) = sutuncek.Item("Kitaplar") Then
                            dz = Val(sutuncek.Item("Poz_Kitaplik_Sirasi"))
                        End If

                        If kitap3(sayac1) = sutuncek.Item("Kitaplar") Then
                            sira = 0
                        End If
                    Next
                    If sira = 1 Then
                        ' Raises bec, so the elektrik analysis table is rebuilt after all the
                        ' sections.
                        bec = True
                        update = update + "ELEKTRİK, "
                        a = "INSERT INTO " & tablo_ismi & " (Kitaplar) VALUES (@Kitaplar)"
                        dataset.Clear()
                        Dim command_ekle = New SQLiteCommand(a, baglanti2)
                        command_ekle.Parameters.AddWithValue("@Kitaplar", kitap3(sayac1))
                        command_ekle.ExecuteNonQuery()
                        Me.Refresh()
                        tek_cift = False
                        tablo2.Clear()
                        adapter2.Fill(tablo2)
                        For Each sutuncek As DataRow In tablo2.Rows()
                            If kitap3(sayac1) = sutuncek.Item("Kitaplar") Then
                                sayac2 = sutuncek.Item("Poz_Kitaplik_Sirasi")
                                If Val(sutuncek.Item("Poz_Kitaplik_Sirasi")) Mod 2 <> 0 Then
                                    tek_cift = True
                                End If
                            End If
                        Next

                        ' Local number parity again chooses the target: 5 goes to
                        ' Veribankasielektrik2 and 6 to Veribankasielektrik.
                        If tek_cift = True Then
                            b = "Veribankasielektrik2"
                        Else
                            b = "Veribankasielektrik"
                        End If

                        a = "INSERT INTO " & b & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Montaj_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                        dataset.Clear()
                        Dim command_ekle2 = New SQLiteCommand(a, baglanti2)
                        Dim transaction2 As SQLiteTransaction = baglanti2.BeginTransaction()
                        tek_cift1 = False
                        If kitapsi3(sayac1) Mod 2 <> 0 Then
                            tek_cift1 = True
                        End If

                        If tek_cift1 = True Then
                            c = "Veribankasielektrik2"
                        Else
                            c = "Veribankasielektrik"
                        End If
                        adapter.SelectCommand = New SQLiteCommand("SELECT * FROM " & c & " WHERE Poz_Kitaplik_Sirasi='" & kitapsi3(sayac1).ToString() & "'", baglanti1)
                        tablo.Clear()
                        adapter.Fill(tablo)
                        For Each sutuncek As DataRow In tablo.Rows()
                            command_ekle2.Parameters.Clear()
                            command_ekle2.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", sayac2)
                            command_ekle2.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Adi", sutuncek.Item("Poz_Adi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Olcu_Birimi", sutuncek.Item("Poz_Olcu_Birimi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Birim_Fiyati", sutuncek.Item("Poz_Birim_Fiyati"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Montaj_Fiyati", sutuncek.Item("Poz_Montaj_Fiyati"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Tarifi", sutuncek.Item("Poz_Tarifi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", sutuncek.Item("Poz_Fiyat_Tarihi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Kar_Yuz", sutuncek.Item("Poz_Kar_Yuz"))
                            command_ekle2.ExecuteNonQuery()
                        Next
                        transaction2.Commit()
                        Me.Refresh()
                        Form1.ProgressBar1.Value = 23

                    ElseIf sira = 2 Then
                        ' Corrections in this list also set co, which adds the correction note to
                        ' the final message.
                        If sira1 <> 0 And dz <> 0 Then
                            bec = True
                            co = " VARSA DÜZELTMELER YAPILDI."
                            If sira1 Mod 2 <> 0 Then
                                yol = "Veribankasielektrik2"
                            Else
                                yol = "Veribankasielektrik"
                            End If

                            dataset.Clear()
                            adapter.SelectCommand = New SQLiteCommand("SELECT * FROM " & yol & " WHERE Poz_Kitaplik_Sirasi='" & sira1.ToString() & "'", baglanti1)
                            tablo.Clear()
                            adapter.Fill(tablo)
                            If dz Mod 2 <> 0 Then
                                tablo_ismi1 = "Veribankasielektrik2"
                            Else
                                tablo_ismi1 = "Veribankasielektrik"
                            End If

                            For Each sutuncek As DataRow In tablo.Rows()
                                guncelliste = "DELETE FROM " & tablo_ismi1 & " WHERE Poz_No=@Poz_No AND Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi"
                                Dim command_sil1 = New SQLiteCommand(guncelliste, baglanti2)
                                command_sil1.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                                command_sil1.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", dz)
                                command_sil1.ExecuteNonQuery()
                                Me.Refresh()
                                guncelliste = "INSERT INTO " & tablo_ismi1 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Montaj_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                                Dim command_guncelle = New SQLiteCommand(guncelliste, baglanti2)
                                Dim transaction As SQLiteTransaction = baglanti2.BeginTransaction()
                                command_guncelle.Parameters.Clear()
                                command_guncelle.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", dz)
                                command_guncelle.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Adi", sutuncek.Item("Poz_Adi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Olcu_Birimi", sutuncek.Item("Poz_Olcu_Birimi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Birim_Fiyati", sutuncek.Item("Poz_Birim_Fiyati"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Montaj_Fiyati", sutuncek.Item("Poz_Montaj_Fiyati"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Tarifi", sutuncek.Item("Poz_Tarifi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", sutuncek.Item("Poz_Fiyat_Tarihi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Kar_Yuz", sutuncek.Item("Poz_Kar_Yuz"))
                                command_guncelle.ExecuteNonQuery()
                                transaction.Commit()
                                Me.Refresh()
                            Next
                        End If
                    End If
                Next
                Form1.ProgressBar1.Value = 24
                ' Fourth section: the tefris list, with one item table on each side. Parity plays
                ' no part in choosing tables here, and tek_cift is neither reset nor read.
                tablo_ismi = "VeribankasiKitaplaritefris"
                adapter2.SelectCommand = New SQLiteCommand("Select * FROM " & tablo_ismi, baglanti2)
                tablo2.Clear()
                adapter2.Fill(tablo2)

                For sayac1 = 1 To kitap4.Count() - 2
                    sira = 1
                    sira1 = 0
                    dz = 0
                    If kitap4(sayac1).Substring(0, 1) = "G" Then
                        sira = 2
                        sira1 = kitapsi4(sayac1)
                    End If
                    For Each sutuncek As DataRow In tablo2.Rows()
                        If kitap4(sayac1).Substring(1) = sutuncek.Item("Kitaplar") Then
                            dz = Val(sutuncek.Item("Poz_Kitaplik_Sirasi"))
                        End If

                        If kitap4(sayac1) = sutuncek.Item("Kitaplar") Then
                            sira = 0
                        End If
                    Next
                    If sira = 1 Then
                        ' Raises tef, so the tefris analysis table is rebuilt at the end.
                        tef = True
                        update = update + "TEFRİŞ, "
                        a = "INSERT INTO " & tablo_ismi & " (Kitaplar) VALUES (@Kitaplar)"
                        dataset.Clear()
                        Dim command_ekle = New SQLiteCommand(a, baglanti2)
                        command_ekle.Parameters.AddWithValue("@Kitaplar", kitap4(sayac1))
                        command_ekle.ExecuteNonQuery()
                        Me.Refresh()

                        tablo2.Clear()
                        adapter2.Fill(tablo2)
                        For Each sutuncek As DataRow In tablo2.Rows()
                            If kitap4(sayac1) = sutuncek.Item("Kitaplar") Then
                                ' Only the local number is needed here, since the target table
                                ' does not depend on its parity.
                                sayac2 = sutuncek.Item("Poz_Kitaplik_Sirasi")
                            End If

                        Next

                        ' The one tefris item table is both the target here and the source below.
                        b = "Veribankasitefris"

                        a = "INSERT INTO " & b & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                        dataset.Clear()
                        Dim command_ekle2 = New SQLiteCommand(a, baglanti2)
                        Dim transaction2 As SQLiteTransaction = baglanti2.BeginTransaction()

                        c = "Veribankasitefris"
                        adapter.SelectCommand = New SQLiteCommand("SELECT * FROM " & c & " WHERE Poz_Kitaplik_Sirasi='" & kitapsi4(sayac1).ToString() & "'", baglanti1)
                        tablo.Clear()
                        adapter.Fill(tablo)
                        For Each sutuncek As DataRow In tablo.Rows()
                            command_ekle2.Parameters.Clear()
                            command_ekle2.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", sayac2)
                            command_ekle2.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Adi", sutuncek.Item("Poz_Adi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Olcu_Birimi", sutuncek.Item("Poz_Olcu_Birimi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Birim_Fiyati", sutuncek.Item("Poz_Birim_Fiyati"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Tarifi", sutuncek.Item("Poz_Tarifi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", sutuncek.Item("Poz_Fiyat_Tarihi"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Kar_Yuz", sutuncek.Item("Poz_Kar_Yuz"))
                            command_ekle2.ExecuteNonQuery()
                        Next
                        transaction2.Commit()
                        Me.Refresh()
                    ElseIf sira = 2 Then
                        ' Correction for the tefris list: the same delete-then-insert per item,
                        ' with fixed tables on both sides.
                        If sira1 <> 0 And dz <> 0 Then
                            tef = True
                            co = " VARSA DÜZELTMELER YAPILDI."

                            yol = "Veribankasitefris"

                            dataset.Clear()
                            adapter.SelectCommand = New SQLiteCommand("SELECT * FROM " & yol & " WHERE Poz_Kitaplik_Sirasi='" & sira1.ToString() & "'", baglanti1)
                            tablo.Clear()
                            adapter.Fill(tablo)
                            tablo_ismi1 = "Veribankasitefris"
                            For Each sutuncek As DataRow In tablo.Rows()
                                guncelliste = "DELETE FROM " & tablo_ismi1 & " WHERE Poz_No=@Poz_No AND Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi"
                                Dim command_sil1 = New SQLiteCommand(guncelliste, baglanti2)
                                command_sil1.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                                command_sil1.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", dz)
                                command_sil1.ExecuteNonQuery()
                                Me.Refresh()
                                guncelliste = "INSERT INTO " & tablo_ismi1 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                                Dim command_guncelle = New SQLiteCommand(guncelliste, baglanti2)
                                Dim transaction As SQLiteTransaction = baglanti2.BeginTransaction()
                                command_guncelle.Parameters.Clear()
                                command_guncelle.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", dz)
                                command_guncelle.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Adi", sutuncek.Item("Poz_Adi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Olcu_Birimi", sutuncek.Item("Poz_Olcu_Birimi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Birim_Fiyati", sutuncek.Item("Poz_Birim_Fiyati"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Tarifi", sutuncek.Item("Poz_Tarifi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", sutuncek.Item("Poz_Fiyat_Tarihi"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Kar_Yuz", sutuncek.Item("Poz_Kar_Yuz"))
                                command_guncelle.ExecuteNonQuery()
                                transaction.Commit()
                                Me.Refresh()
                            Next
                        End If
                    End If
                Next
                Form1.ProgressBar1.Value = 25
                ' Fifth section: the profil list. Its items carry only Poz_No, Poz_Adi and
                ' Profil_Agirligi, and each side uses one table.
                tablo_ismi = "VeribankasiKitaplariprofil"
                adapter2.SelectCommand = New SQLiteCommand("Select * FROM " & tablo_ismi, baglanti2)
                tablo2.Clear()
                adapter2.Fill(tablo2)

                For sayac1 = 1 To kitap5.Count() - 2
                    sira = 1
                    sira1 = 0
                    dz = 0
                    If kitap5(sayac1).Substring(0, 1) = "G" Then
                        sira = 2
                        sira1 = kitapsi5(sayac1)
                    End If
                    For Each sutuncek As DataRow In tablo2.Rows()
                        If kitap5(sayac1).Substring(1) = sutuncek.Item("Kitaplar") Then
                            dz = Val(sutuncek.Item("Poz_Kitaplik_Sirasi"))
                        End If

                        If kitap5(sayac1) = sutuncek.Item("Kitaplar") Then
                            sira = 0
                        End If
                    Next
                    If sira = 1 Then
                        ' Profil books extend the message but raise no flag, so no analysis table
                        ' is rebuilt for them.
                        update = update + "PROFİL, "
                        a = "INSERT INTO " & tablo_ismi & " (Kitaplar) VALUES (@Kitaplar)"
                        dataset.Clear()
                        Dim command_ekle = New SQLiteCommand(a, baglanti2)
                        command_ekle.Parameters.AddWithValue("@Kitaplar", kitap5(sayac1))
                        command_ekle.ExecuteNonQuery()
                        Me.Refresh()
                        tablo2.Clear()
                        adapter2.Fill(tablo2)
                        For Each sutuncek As DataRow In tablo2.Rows()
                            If kitap5(sayac1) = sutuncek.Item("Kitaplar") Then
                                sayac2 = sutuncek.Item("Poz_Kitaplik_Sirasi")
                            End If

                        Next
                        b = "Veribankasiprofil"

                        ' Column list of profil items; the select below reads the same columns
                        ' from the bundled table.
                        a = "INSERT INTO " & b & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Profil_Agirligi) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Profil_Agirligi)"
                        dataset.Clear()
                        Dim command_ekle2 = New SQLiteCommand(a, baglanti2)
                        Dim transaction2 As SQLiteTransaction = baglanti2.BeginTransaction()

                        c = "Veribankasiprofil"
                        adapter.SelectCommand = New SQLiteCommand("SELECT * FROM " & c & " WHERE Poz_Kitaplik_Sirasi='" & kitapsi5(sayac1).ToString() & "'", baglanti1)
                        tablo.Clear()
                        adapter.Fill(tablo)
                        For Each sutuncek As DataRow In tablo.Rows()
                            command_ekle2.Parameters.Clear()
                            command_ekle2.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", sayac2)
                            command_ekle2.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                            command_ekle2.Parameters.AddWithValue("@Poz_Adi", sutuncek.Item("Poz_Adi"))
                            command_ekle2.Parameters.AddWithValue("@Profil_Agirligi", sutuncek.Item("Profil_Agirligi"))
                            command_ekle2.ExecuteNonQuery()
                        Next
                        transaction2.Commit()
                        Me.Refresh()
                    ElseIf sira = 2 Then
                        ' A profil correction writes items and sets co, but it raises no flag
                        ' either.
                        If sira1 <> 0 And dz <> 0 Then
                            yol = "Veribankasiprofil"
                            co = " VARSA DÜZELTMELER YAPILDI."
                            dataset.Clear()
                            adapter.SelectCommand = New SQLiteCommand("SELECT * FROM " & yol & " WHERE Poz_Kitaplik_Sirasi='" & sira1.ToString() & "'", baglanti1)
                            tablo.Clear()
                            adapter.Fill(tablo)
                            tablo_ismi1 = "Veribankasiprofil"
                            For Each sutuncek As DataRow In tablo.Rows()
                                guncelliste = "DELETE FROM " & tablo_ismi1 & " WHERE Poz_No=@Poz_No AND Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi"
                                Dim command_sil1 = New SQLiteCommand(guncelliste, baglanti2)
                                command_sil1.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                                ' Deletes only the row with this Poz_No under the local number dz,
                                ' then inserts the fresh copy with the same number.
                                command_sil1.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", dz)
                                command_sil1.ExecuteNonQuery()
                                Me.Refresh()

                                guncelliste = "INSERT INTO " & tablo_ismi1 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Profil_Agirligi) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Profil_Agirligi)"
                                Dim command_guncelle = New SQLiteCommand(guncelliste, baglanti2)
                                Dim transaction As SQLiteTransaction = baglanti2.BeginTransaction()
                                command_guncelle.Parameters.Clear()
                                command_guncelle.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", dz)
                                command_guncelle.Parameters.AddWithValue("@Poz_No", sutuncek.Item("Poz_No"))
                                command_guncelle.Parameters.AddWithValue("@Poz_Adi", sutuncek.Item("Poz_Adi"))
                                command_guncelle.Parameters.AddWithValue("@Profil_Agirligi", sutuncek.Item("Profil_Agirligi"))
                                command_guncelle.ExecuteNonQuery()
                                transaction.Commit()
                                Me.Refresh()
                            Next
                        End If
                    End If
                Next
                Form1.ProgressBar1.Value = 26
                ' Runs when the first section added or corrected at least one book. Both of its
                ' analysis tables are cleared above azalt and refilled from the bundled ones.
                If ana = True Then
                    dataset.Clear()
                    ' The bound is written into the SQL as the quoted azalt text. Rows whose
                    ' number compares greater are removed from both analysis tables before the
                    ' full copy below.
                    a = "DELETE FROM Analizler2 WHERE Poz_Kitaplik_Sirasi>'" & azalt & "'"
                    Dim command_sil1 = New SQLiteCommand(a, baglanti2)
                    command_sil1.ExecuteNonQuery()

                    a = "DELETE FROM Analizler WHERE Poz_Kitaplik_Sirasi>'" & azalt & "'"
                    Dim command_sil = New SQLiteCommand(a, baglanti2)
                    command_sil.ExecuteNonQuery()
                    Me.Refresh()

                    'Analizler
                    b = "Analizler"

                    a = "INSERT INTO " & b & " (Poz_Kitaplik_Sirasi, Poz_No, Rayic_No, Rayic_Adi, Rayic_Olcu_Birimi, Rayic_Miktar, Rayic_Birim_Fiyati, Rayic_Birim_Fiyat1, Rayic_Birim_Fiyat2, Rayic_Birim_Fiyat3) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Rayic_No, @Rayic_Adi, @Rayic_Olcu_Birimi, @Rayic_Miktar, @Rayic_Birim_Fiyati, @Rayic_Birim_Fiyat1, @Rayic_Birim_Fiyat2, @Rayic_Birim_Fiyat3)"
                    dataset.Clear()
                    Dim command_ekle10 = New SQLiteCommand(a, baglanti2)
                    ' One transaction covers every row copied from the bundled Analizler table.
                    Dim transaction10 As SQLiteTransaction = baglanti2.BeginTransaction()

                    ' Copies every row of the bundled table. As with item rows, the bundled book
                    ' number is mapped to the local number of the same book, and the row goes to
                    ' the table of that number: Analizler2 for odd, Analizler for even.
                    adapter.SelectCommand = New SQLiteCommand("Select * FROM " & b, baglanti1)
                    tablo.Clear()
                    adapter.Fill(tablo)

                    For Each verioku As DataRow In tablo.Rows()
                        ' Each row's bundled book number is looked up against the first section's
                        ' arrays and the local book list. A number with no local match passes
                        ' through unchanged.
                        Dim sira_yerel = Yerel_sira(kitap, kitapsi, "VeriBankasiKitaplari", verioku.Item("Poz_Kitaplik_Sirasi"), baglanti2)
                        ' The text a begins with "INSERT INTO Analizler ", and that prefix is
                        ' swapped per row for the chosen table. A mapped number of 7 gives "INSERT
                        ' INTO Analizler2 ", while 8 keeps "INSERT INTO Analizler ".
                        command_ekle10.CommandText = Replace(a, "INSERT INTO " & b & " ", "INSERT INTO " & If(Val(sira_yerel) Mod 2 <> 0, "Analizler2", "Analizler") & " ")
                        command_ekle10.Parameters.Clear()
                        command_ekle10.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", sira_yerel)
                        command_ekle10.Parameters.AddWithValue("@Poz_No", verioku.Item("Poz_No"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_No", verioku.Item("Rayic_No"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Adi", verioku.Item("Rayic_Adi"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Miktar", verioku.Item("Rayic_Miktar"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Olcu_Birimi", verioku.Item("Rayic_Olcu_Birimi"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyati", verioku.Item("Rayic_Birim_Fiyati"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", verioku.Item("Rayic_Birim_Fiyat1"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", verioku.Item("Rayic_Birim_Fiyat2"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", verioku.Item("Rayic_Birim_Fiyat3"))
                        command_ekle10.ExecuteNonQuery()
                    Next
                    transaction10.Commit()
                    Me.Refresh()
                    Form1.ProgressBar1.Value = 27

                    ' Second pass over the bundled Analizler2 rows. The same mapping applies, so
                    ' these rows can also land in either local table.
                    b = "Analizler2"

                    a = "INSERT INTO " & b & " (Poz_Kitaplik_Sirasi, Poz_No, Rayic_No, Rayic_Adi, Rayic_Olcu_Birimi, Rayic_Miktar, Rayic_Birim_Fiyati, Rayic_Birim_Fiyat1, Rayic_Birim_Fiyat2, Rayic_Birim_Fiyat3) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Rayic_No, @Rayic_Adi, @Rayic_Olcu_Birimi, @Rayic_Miktar, @Rayic_Birim_Fiyati, @Rayic_Birim_Fiyat1, @Rayic_Birim_Fiyat2, @Rayic_Birim_Fiyat3)"
                    dataset.Clear()
                    Dim command_ekle1 = New SQLiteCommand(a, baglanti2)
                    Dim transaction1 As SQLiteTransaction = baglanti2.BeginTransaction()

                    adapter.SelectCommand = New SQLiteCommand("Select * FROM " & b, baglanti1)
                    tablo.Clear()
                    adapter.Fill(tablo)

                    For Each verioku1 As DataRow In tablo.Rows()
                        Dim sira_yerel = Yerel_sira(kitap, kitapsi, "VeriBankasiKitaplari", verioku1.Item("Poz_Kitaplik_Sirasi"), baglanti2)
                        ' Here b is "Analizler2", so the prefix being replaced is "INSERT INTO
                        ' Analizler2 ". The swap works only while a starts with exactly that text.
                        command_ekle1.CommandText = Replace(a, "INSERT INTO " & b & " ", "INSERT INTO " & If(Val(sira_yerel) Mod 2 <> 0, "Analizler2", "Analizler") & " ")
                        command_ekle1.Parameters.Clear()
                        command_ekle1.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", sira_yerel)
                        command_ekle1.Parameters.AddWithValue("@Poz_No", verioku1.Item("Poz_No"))
                        command_ekle1.Parameters.AddWithValue("@Rayic_No", verioku1.Item("Rayic_No"))
                        command_ekle1.Parameters.AddWithValue("@Rayic_Adi", verioku1.Item("Rayic_Adi"))
                        command_ekle1.Parameters.AddWithValue("@Rayic_Miktar", verioku1.Item("Rayic_Miktar"))
                        command_ekle1.Parameters.AddWithValue("@Rayic_Olcu_Birimi", verioku1.Item("Rayic_Olcu_Birimi"))
                        command_ekle1.Parameters.AddWithValue("@Rayic_Birim_Fiyati", verioku1.Item("Rayic_Birim_Fiyati"))
                        command_ekle1.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", verioku1.Item("Rayic_Birim_Fiyat1"))
                        command_ekle1.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", verioku1.Item("Rayic_Birim_Fiyat2"))
                        command_ekle1.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", verioku1.Item("Rayic_Birim_Fiyat3"))
                        command_ekle1.ExecuteNonQuery()
                    Next
                    transaction1.Commit()
                    Me.Refresh()
                End If
                Form1.ProgressBar1.Value = 28

                'ANALIZTESISAT
                If tec = True Then
                    dataset.Clear()
                    ' Clears the tesisat analysis table above azalt. Unlike the first section, one
                    ' table takes all rows whatever the parity of their number.
                    a = "DELETE FROM Analizlertesisat WHERE Poz_Kitaplik_Sirasi>'" & azalt & "'"
                    Dim command_sil = New SQLiteCommand(a, baglanti2)
                    command_sil.ExecuteNonQuery()
                    Me.Refresh()
                    b = "Analizlertesisat"

                    a = "INSERT INTO " & b & " (Poz_Kitaplik_Sirasi, Poz_No, Rayic_No, Rayic_Adi, Rayic_Olcu_Birimi, Rayic_Miktar, Rayic_Birim_Fiyati, Rayic_Birim_Fiyat1, Rayic_Birim_Fiyat2, Rayic_Birim_Fiyat3) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Rayic_No, @Rayic_Adi, @Rayic_Olcu_Birimi, @Rayic_Miktar, @Rayic_Birim_Fiyati, @Rayic_Birim_Fiyat1, @Rayic_Birim_Fiyat2, @Rayic_Birim_Fiyat3)"
                    dataset.Clear()
                    Dim command_ekle10 = New SQLiteCommand(a, baglanti2)
                    Dim transaction10 As SQLiteTransaction = baglanti2.BeginTransaction()

                    adapter.SelectCommand = New SQLiteCommand("Select * FROM " & b, baglanti1)
                    tablo.Clear()
                    adapter.Fill(tablo)

                    For Each verioku As DataRow In tablo.Rows()
                        command_ekle10.Parameters.Clear()
                        ' Maps each bundled number through the second list's arrays and the local
                        ' tesisat book list, so analysis rows follow books that were renumbered on
                        ' insert.
                        command_ekle10.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", Yerel_sira(kitap2, kitapsi2, "VeriBankasiKitaplaritesisat", verioku.Item("Poz_Kitaplik_Sirasi"), baglanti2))
                        command_ekle10.Parameters.AddWithValue("@Poz_No", verioku.Item("Poz_No"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_No", verioku.Item("Rayic_No"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Adi", verioku.Item("Rayic_Adi"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Miktar", verioku.Item("Rayic_Miktar"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Olcu_Birimi", verioku.Item("Rayic_Olcu_Birimi"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyati", verioku.Item("Rayic_Birim_Fiyati"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", verioku.Item("Rayic_Birim_Fiyat1"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", verioku.Item("Rayic_Birim_Fiyat2"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", verioku.Item("Rayic_Birim_Fiyat3"))
                        command_ekle10.ExecuteNonQuery()
                    Next
                    transaction10.Commit()
                    Me.Refresh()
                End If
                Form1.ProgressBar1.Value = 29
                ' ANALIZELEKTRIK
                If bec = True Then
                    dataset.Clear()
                    ' Clears the elektrik analysis table above azalt before it is refilled from
                    ' its bundled counterpart.
                    a = "DELETE FROM Analizlerelektrik WHERE Poz_Kitaplik_Sirasi>'" & azalt & "'"
                    Dim command_sil = New SQLiteCommand(a, baglanti2)
                    command_sil.ExecuteNonQuery()
                    Me.Refresh()
                    b = "Analizlerelektrik"

                    a = "INSERT INTO " & b & " (Poz_Kitaplik_Sirasi, Poz_No, Rayic_No, Rayic_Adi, Rayic_Olcu_Birimi, Rayic_Miktar, Rayic_Birim_Fiyati, Rayic_Birim_Fiyat1, Rayic_Birim_Fiyat2, Rayic_Birim_Fiyat3) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Rayic_No, @Rayic_Adi, @Rayic_Olcu_Birimi, @Rayic_Miktar, @Rayic_Birim_Fiyati, @Rayic_Birim_Fiyat1, @Rayic_Birim_Fiyat2, @Rayic_Birim_Fiyat3)"
                    dataset.Clear()
                    Dim command_ekle10 = New SQLiteCommand(a, baglanti2)
                    Dim transaction10 As SQLiteTransaction = baglanti2.BeginTransaction()

                    adapter.SelectCommand = New SQLiteCommand("Select * FROM " & b, baglanti1)
                    tablo.Clear()
                    adapter.Fill(tablo)

                    For Each verioku As DataRow In tablo.Rows()
                        command_ekle10.Parameters.Clear()
                        ' Mapping uses the third list's arrays and the local elektrik book list.
                        ' Rows of unknown books keep their bundled number.
                        command_ekle10.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", Yerel_sira(kitap3, kitapsi3, "VeribankasiKitaplarielektrik", verioku.Item("Poz_Kitaplik_Sirasi"), baglanti2))
                        command_ekle10.Parameters.AddWithValue("@Poz_No", verioku.Item("Poz_No"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_No", verioku.Item("Rayic_No"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Adi", verioku.Item("Rayic_Adi"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Miktar", verioku.Item("Rayic_Miktar"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Olcu_Birimi", verioku.Item("Rayic_Olcu_Birimi"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyati", verioku.Item("Rayic_Birim_Fiyati"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", verioku.Item("Rayic_Birim_Fiyat1"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", verioku.Item("Rayic_Birim_Fiyat2"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", verioku.Item("Rayic_Birim_Fiyat3"))
                        command_ekle10.ExecuteNonQuery()
                    Next
                    transaction10.Commit()
                    Me.Refresh()
                End If
                ' ANALIZTEFRIS
                If tef = True Then
                    dataset.Clear()
                    ' Clears the tefris analysis table above azalt; tef was raised only when a
                    ' tefris book was added or corrected.
                    a = "DELETE FROM Analizlertefris WHERE Poz_Kitaplik_Sirasi>'" & azalt & "'"
                    Dim command_sil = New SQLiteCommand(a, baglanti2)
                    command_sil.ExecuteNonQuery()
                    Me.Refresh()
                    b = "Analizlertefris"

                    a = "INSERT INTO " & b & " (Poz_Kitaplik_Sirasi, Poz_No, Rayic_No, Rayic_Adi, Rayic_Olcu_Birimi, Rayic_Miktar, Rayic_Birim_Fiyati, Rayic_Birim_Fiyat1, Rayic_Birim_Fiyat2, Rayic_Birim_Fiyat3) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Rayic_No, @Rayic_Adi, @Rayic_Olcu_Birimi, @Rayic_Miktar, @Rayic_Birim_Fiyati, @Rayic_Birim_Fiyat1, @Rayic_Birim_Fiyat2, @Rayic_Birim_Fiyat3)"
                    dataset.Clear()
                    Dim command_ekle10 = New SQLiteCommand(a, baglanti2)
                    Dim transaction10 As SQLiteTransaction = baglanti2.BeginTransaction()

                    adapter.SelectCommand = New SQLiteCommand("Select * FROM " & b, baglanti1)
                    tablo.Clear()
                    adapter.Fill(tablo)

                    For Each verioku As DataRow In tablo.Rows()
                        command_ekle10.Parameters.Clear()
                        ' Mapping uses the fourth list's arrays and the local tefris book list, so
                        ' analysis rows follow the local numbers of the books.
                        command_ekle10.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", Yerel_sira(kitap4, kitapsi4, "VeribankasiKitaplaritefris", verioku.Item("Poz_Kitaplik_Sirasi"), baglanti2))
                        command_ekle10.Parameters.AddWithValue("@Poz_No", verioku.Item("Poz_No"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_No", verioku.Item("Rayic_No"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Adi", verioku.Item("Rayic_Adi"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Miktar", verioku.Item("Rayic_Miktar"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Olcu_Birimi", verioku.Item("Rayic_Olcu_Birimi"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyati", verioku.Item("Rayic_Birim_Fiyati"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", verioku.Item("Rayic_Birim_Fiyat1"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", verioku.Item("Rayic_Birim_Fiyat2"))
                        command_ekle10.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", verioku.Item("Rayic_Birim_Fiyat3"))
                        command_ekle10.ExecuteNonQuery()
                    Next
                    transaction10.Commit()
                    Me.Refresh()
                End If
                Form1.ProgressBar1.Value = 30
                ' Closing here releases both files before Form1 closes and the message appears.
                ' The Finally block closes them again, which has no further effect on a closed
                ' connection.
                baglanti1.Close()
                baglanti2.Close()
                Form1.Close()
                ' The message depends on whether a book was added (update) and whether a
                ' correction ran (co). Neither gives the no-update notice, and only corrections
                ' give co. Additions give the section list, for example "TESİSAT, KİTAPLARI
                ' GÜNCELLENDİ.", and both give that list followed by co.
                If update = "" And co = "" Then
                    MsgBox("GÜNCELLENECEK KİTAP YOK.")
                ElseIf update = "" And co <> "" Then
                    MsgBox(co)
                ElseIf update <> "" And co = "" Then
                    MsgBox(update & "KİTAPLARI GÜNCELLENDİ.")
                ElseIf update <> "" And co <> "" Then
                    MsgBox(update & "KİTAPLARI GÜNCELLENDİ." & co)
                End If
            End If


        Catch ex As Exception
            ' Any exception in the Try block ends the update here, from opening a connection to a
            ' failed insert. Writes committed before the failure stay in the local file, and the
            ' Finally block still runs.
            Form1.Close()
            MsgBox("Bağlantı Sağlanamadı.!")
        Finally
            ' Runs after success and failure alike, including when the bundled file was not found.
            Form1.Close()
            baglanti1.Close()
            baglanti2.Close()
            ' A separate connection to the same local file runs VACUUM, which rebuilds the file
            ' after the deletes and inserts. Using disposes the connection, and an error here is
            ' not caught inside Guncel.
            Using baglanti5 As New SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db;Version=3;")
                baglanti5.Open()
                Dim command_vacuum As New SQLiteCommand("VACUUM", baglanti5)
                command_vacuum.ExecuteNonQuery()
            End Using
            ' Stores the local file's last write time, read after the VACUUM, as text in the
            ' settings. The path is built from the application folder.
            My.Settings.Vyazimtarih = System.IO.File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()

            My.Settings.Save()
            ' The same time string is passed to Sifre_reg.DegerYaz under the name "Veri Tarihi".
            Sifre_reg.DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)

        End Try

    End Sub

    ''' <summary>
    ''' The local number of the book numbered sira in a bundled listing (adlar and siralar, filled
    ''' from slot 1 as in Guncel): the book of the same name in the local listing tablo_ismi, or for
    ''' a correction book ("G" and the name) the book of the name without its "G". A number with
    ''' no such book is returned as it is.
    ''' </summary>
    Private Function Yerel_sira(adlar() As String, siralar() As Integer, tablo_ismi As String, sira As Object, baglanti2 As SQLiteConnection) As Object
        ' Uses the same slot range as the loops in Guncel. For arrays of 5 slots it checks slots 1
        ' to 3 and skips the empty slots 0 and 4.
        For j As Integer = 1 To adlar.Count() - 2
            ' Val turns the row's raw value into a number before it is compared with the stored
            ' Integer. If several slots share a number, they are tried in order until one finds a
            ' local book.
            If siralar(j) = Val(sira) Then
                ' The OR clause also matches a correction name: for adlar(j) = "GX" the local row
                ' "X" matches, because 'G' joined to "X" gives "GX". If both "GX" and "X" exist
                ' locally, the value comes from whichever row the query returns first.
                Dim command_sira As New SQLiteCommand("SELECT Poz_Kitaplik_Sirasi FROM " & tablo_ismi & " WHERE Kitaplar=@Kitaplar OR 'G' || Kitaplar=@Kitaplar", baglanti2)
                command_sira.Parameters.AddWithValue("@Kitaplar", adlar(j))
                ' ExecuteScalar gives the first column of the first matching row, or Nothing when
                ' no row matches.
                Dim yerel = command_sira.ExecuteScalar()
                ' Nothing means the name is not in the local list, so the scan goes on with later
                ' slots that carry the same number.
                If yerel IsNot Nothing Then Return yerel
            End If
        Next
        ' A number that no slot maps stays the bundled number. Bundled number 9 with no matching
        ' book is returned as 9 and then filed by its own parity.
        Return sira
    End Function
End Class
