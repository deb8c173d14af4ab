' Two menu handlers that work on the grid AxMSFlexGrid1. The first runs error correction and then
' recalculates quantities, with the column layout chosen by which metraj menu items are disabled.
' The second copies every recorded row block from AxMSFlexGrid2 into AxMSFlexGrid1, starting at
' the current row. Before writing, it saves the overwritten range into the shared undo arrays
' (Geri_Al_*, Al_*, Top_R). Both handlers depend on the class-level block bounds rownok/rownokson.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Private Sub hatalariDuzeltMenu_Click(sender As Object, e As EventArgs) Handles hatalariDuzeltMenu.Click
        Man_hataduzelt(AxMSFlexGrid1)
        ' If any of these items is disabled, this branch runs and Demirmetraj is never checked; if
        ' nothing is disabled, no recalculation happens.
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or Tefrismetrajform.Enabled = False Then
            Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Demirmetraj.Enabled = False Then
            Metraj_hesaptt(AxMSFlexGrid1, 5, 9, 10, 10)
            Metraj_topladem(AxMSFlexGrid1)
        End If
        MsgBox("Hatalar Düzeltilmiştir.", MsgBoxStyle.Information, "DÜZELTME")
    End Sub

    'Metraj hepsini yüklemek birim fiyatteklif ve hakediş şeyine
    Private Sub MetrajHepYukMenu_Click(sender As Object, e As EventArgs) Handles MetrajHepYukMenu.Click
        On Error Resume Next
        ' Row 0 is the header, so pasting starts at row 1 or later.
        pozyolu = AxMSFlexGrid1.Row
        If pozyolu <= 0 Then
            pozyolu = 1
        End If

        Dim sayacc As Integer = 1
        Dim sayac As Integer
        ' Adds up the inclusive row counts of all blocks until the first non-positive start; for
        ' example, blocks 3–5 and 8–8 give 3 + 1 = 4.
        While rownok(sayacc) > 0
            sayac += rownokson(sayacc) - rownok(sayacc) + 1
            sayacc += 1
        End While
        ' Nothing compares as 0, so the handler exits when no block is recorded.
        If sayac = Nothing Then Exit Sub
        Sifre_reg.mesaj = MsgBox("Birim Fiyat Teklif usulünde yaptığınız metrajın hepsi yüklenecek devam etsinmi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "DÜZELTME")
        If Sifre_reg.mesaj = vbYes Then
            With AxMSFlexGrid1
                ' Makes a new undo entry, resets redo, and grows every undo array together so
                ' their indexes stay aligned.
                ileri_Sayac = -1

                Geri_Al_Sayac += 1
                If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                    ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                    ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                    ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                    ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                    ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                    ReDim Preserve Top_R(UBound(Top_R) + 1)
                End If
                .Row = pozyolu
                .Col = 1
                .RowSel = pozyolu + sayac
                .ColSel = .Cols - 2

                Geri_Al_Row(Geri_Al_Sayac) = .Row
                Geri_Al_Col(Geri_Al_Sayac) = .Col
                Al_Row(Geri_Al_Sayac) = .RowSel
                Al_Col(Geri_Al_Sayac) = .ColSel
                Top_R(Geri_Al_Sayac) = .TopRow
                ' Keeps the target area's text before it is overwritten, so undo can restore it.
                Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

                sayacc = 1
                sayac = pozyolu
                While rownok(sayacc) > 0
                    'gridekokop
                    AxMSFlexGrid2.Row = rownok(sayacc)
                    AxMSFlexGrid2.Col = 1
                    AxMSFlexGrid2.RowSel = rownokson(sayacc)
                    AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                    .Row = sayac
                    .Col = 1
                    .RowSel = sayac + (rownokson(sayacc) - rownok(sayacc))
                    .ColSel = .Cols - 2
                    ' Pastes the source block into an area of the same height at the running row
                    ' sayac.
                    .Clip = AxMSFlexGrid2.Clip
                    ' Labels the first pasted row of each block with that block's ordinal.
                    .TextMatrix(sayac, 1) = sayacc
                    sayac += rownokson(sayacc) - rownok(sayacc) + 1
                    sayacc += 1
                End While

                ' Selects the whole pasted range before Saydirmetkes runs.
                .Row = pozyolu
                .Col = 1
                .RowSel = sayac
                .ColSel = .Cols - 2
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                ComboBox3.Visible = False
                Kaydet_birfiy.Visible = False
                metrajiylabir.Visible = False
            End With
        ElseIf Sifre_reg.mesaj = vbNo Then
        End If
    End Sub

End Class
