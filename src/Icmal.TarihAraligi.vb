' Builds the date header of a period grid on the Icmal form and drives the in-place editor over
' that grid. Choosing a slice in ComboBox1 reads a start date from TextBox3, a day count from
' TextBox12 and a closing date from TextBox13. The slice is one day, or 7, 14 or 21 days. The code
' then writes year, month, week and day-of-month into rows 1 to 4 of AxMSFlexGrid1 from column 5
' on, and copies each value into rows 0 to 3 of AxMSFlexGrid4 five columns to the left, so the two
' grids share one column mapping. The header is rebuilt only when the selection changes, so
' TextBox3 and TextBox12 need their values first; keys in TextBox5 move the grid's current cell
' and set the form-level flags ikidefa and silTusuBasildi.
Imports System.Data.OleDb
Partial Public Class Icmal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Moves AxMSFlexGrid1's current cell from the editor box. Left and Right change column only
    ''' when the caret sits at the start or end of the text, so arrows inside the text still move
    ''' the caret. With text "12" and the caret after the 2, Right goes to the next column; with the
    ''' caret after the 1 it only moves the caret.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown

        ' Any error raised below, such as from the grid, is skipped and execution continues at the
        ' next statement.
        On Error Resume Next
        With AxMSFlexGrid1
            ' Set on every key, including keys that match no case below.
            ikidefa = True
            Select Case e.KeyCode
                Case Keys.Escape
                    TextBox5.Visible = False
                Case Keys.Delete
                    ' Delete only raises the flag; e.Handled is not set, so the key still reaches
                    ' the box.
                    silTusuBasildi = True
                Case Keys.Enter
                    ' The bound Rows - 1 keeps the cursor on the last row instead of moving past
                    ' it; Enter and Down behave the same.
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Down
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Up
                    ' FixedRows is the index of the first non-fixed row, so Up stops at the first
                    ' data row.
                    If .Row > .FixedRows Then .Row = .Row - 1
                Case Keys.Right
                    ' And evaluates both sides. The column moves only if a column exists to the
                    ' right and the caret is after the last character, where SelectionStart equals
                    ' the text length.
                    If .Col < .Cols - 1 And TextBox5.SelectionStart = Len(TextBox5.Text) Then .Col = .Col + 1
                Case Keys.Left
                    If .Col > .FixedCols And TextBox5.SelectionStart = 0 Then .Col = .Col - 1
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the date header for the slice chosen in ComboBox1. Index 0 gives one column per
    ''' day; indexes 1, 2 and 3 give one column every 7, 14 or 21 days. Each case checks TextBox12
    ''' against a cap, then, if TextBox3 is filled, clears the old header and writes the new one.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error Resume Next
        MonthCalendar1.Visible = False
        Dim p As Integer
        Dim tarih As Date
        Dim sira As Integer
        ' sira is the next AxMSFlexGrid1 column for the stepped cases; it starts at 5, the first
        ' date column, on every call.
        sira = 5


        With AxMSFlexGrid1
            ' A zero, negative or non-numeric day count leaves the grid untouched; Val gives 0 for
            ' text that does not start with a number.
            If Val(TextBox12.Text) <= 0 Then Exit Sub
            Select Case ComboBox1.SelectedIndex
                Case 0
                    ' Each cap allows at most 96 date columns. 96 days give 96 daily columns. 660,
                    ' 1320 or 1980 days at steps of 7, 14 or 21 give 95 stepped columns plus the
                    ' one closing column; for 660, p runs 1, 8, ..., 659, which is 95 values.
                    If Val(TextBox12.Text) > 96 Then
                        MsgBox("LÜTFEN DİĞER DİLİMLERİ DENEYİN")
                        .set_TextMatrix(4, 3, "")
                        ' Clearing the selection raises SelectedIndexChanged again. With index -1
                        ' no case matches, so that nested call returns without changing the grid.
                        Me.ComboBox1.SelectedIndex = -1
                        Exit Sub
                    End If
                    ' With an empty start date nothing is rebuilt and the previous header stays.
                    If TextBox3.Text <> "" Then
                        .set_TextMatrix(4, 3, "GÜNLÜK")
                        ' Clears every column from 5 to the last, not only those about to be
                        ' filled, so a shorter range leaves no columns from an earlier, longer
                        ' one; AxMSFlexGrid4's column is always p - 5.
                        For p = 5 To .Cols - 1
                            .set_TextMatrix(1, p, "")
                            AxMSFlexGrid4.set_TextMatrix(0, p - 5, "")
                            .set_TextMatrix(2, p, "")
                            AxMSFlexGrid4.set_TextMatrix(1, p - 5, "")
                            .set_TextMatrix(3, p, "")
                            AxMSFlexGrid4.set_TextMatrix(2, p - 5, "")
                            .set_TextMatrix(4, p, "")
                            AxMSFlexGrid4.set_TextMatrix(3, p - 5, "")
                        Next
                        ' Column p + 4 holds day p of the range. With start 30 December and
                        ' TextBox12 = 3, columns 5, 6 and 7 get days 30, 31 and 1, months 12, 12
                        ' and 1, and the year rises by one at column 7.
                        For p = 1 To Val(TextBox12.Text)
                            tarih = DateAdd("d", p - 1, Convert.ToDateTime(TextBox3.Text))
                            ' From bottom to top the rows are 4 day of month, 3 week of year, 2
                            ' month, 1 year; in AxMSFlexGrid4 the same values sit one row higher.
                            .set_TextMatrix(4, p + 4, DatePart("d", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(3, p - 1, DatePart("d", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            ' Weeks start on Sunday and the week holding 1 January is week 1, so
                            ' week numbers restart at 1 each January.
                            .set_TextMatrix(3, p + 4, DatePart("ww", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(2, p - 1, DatePart("ww", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(2, p + 4, DatePart("m", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(1, p - 1, DatePart("m", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(1, p + 4, DatePart("yyyy", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(0, p - 1, DatePart("yyyy", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))


                        Next

                    End If

                Case 1
                    If Val(TextBox12.Text) > 660 Then
                        MsgBox("LÜTFEN DİĞER DİLİMLERİ DENEYİN")
                        .set_TextMatrix(4, 3, "")
                        Me.ComboBox1.SelectedIndex = -1
                        Exit Sub
                    End If
                    If TextBox3.Text <> "" Then

                        .set_TextMatrix(4, 3, "7 GÜNLÜK")
                        For p = 5 To .Cols - 1
                            .set_TextMatrix(1, p, "")
                            AxMSFlexGrid4.set_TextMatrix(0, p - 5, "")
                            .set_TextMatrix(2, p, "")
                            AxMSFlexGrid4.set_TextMatrix(1, p - 5, "")
                            .set_TextMatrix(3, p, "")
                            AxMSFlexGrid4.set_TextMatrix(2, p - 5, "")
                            .set_TextMatrix(4, p, "")
                            AxMSFlexGrid4.set_TextMatrix(3, p - 5, "")
                        Next
                        ' p is the day offset plus one, and TextBox12 bounds the offsets rather
                        ' than the number of columns. For TextBox12 = 20, p is 1, 8 and 15, which
                        ' puts offsets 0, 7 and 14 into columns 5, 6 and 7.
                        For p = 1 To Val(TextBox12.Text) Step 7
                            tarih = DateAdd("d", p - 1, Convert.ToDateTime(TextBox3.Text))


                            .set_TextMatrix(4, sira, DatePart("d", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(3, sira - 5, DatePart("d", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(3, sira, DatePart("ww", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(2, sira - 5, DatePart("ww", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(2, sira, DatePart("m", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(1, sira - 5, DatePart("m", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(1, sira, DatePart("yyyy", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(0, sira - 5, DatePart("yyyy", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            ' After the loop sira points one past the last written column, where a
                            ' closing column would go.
                            sira = sira + 1

                        Next
                        ' Adds TextBox13's date as a closing column unless the last stepped column
                        ' already shows the same day of month. Only the day number is compared, so
                        ' a closing date in another month with the same day number is not added.
                        ' In the example above with start 1 March and TextBox13 = 20 March, the
                        ' last column shows 15, so 20 March goes into column 8.
                        If .get_TextMatrix(4, sira - 1) <> DatePart("d", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Then


                            ' If TextBox13 does not hold a valid date, Convert.ToDateTime throws
                            ' and On Error Resume Next skips each of these statements in turn.
                            .set_TextMatrix(4, sira, DatePart("d", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(3, sira - 5, DatePart("d", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(3, sira, DatePart("ww", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(2, sira - 5, DatePart("ww", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(2, sira, DatePart("m", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(1, sira - 5, DatePart("m", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(1, sira, DatePart("yyyy", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(0, sira - 5, DatePart("yyyy", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))

                        End If
                    End If
                Case 2
                    ' Same steps as the 7-day case with a 14-day step; the cap of 1320 keeps it to
                    ' 95 stepped columns.
                    If Val(TextBox12.Text) > 1320 Then
                        MsgBox("LÜTFEN DİĞER DİLİMİ DENEYİN")
                        .set_TextMatrix(4, 3, "")
                        Me.ComboBox1.SelectedIndex = -1
                        Exit Sub
                    End If
                    If TextBox3.Text <> "" Then

                        .set_TextMatrix(4, 3, "14 GÜNLÜK")
                        For p = 5 To .Cols - 1
                            .set_TextMatrix(1, p, "")
                            AxMSFlexGrid4.set_TextMatrix(0, p - 5, "")
                            .set_TextMatrix(2, p, "")
                            AxMSFlexGrid4.set_TextMatrix(1, p - 5, "")
                            .set_TextMatrix(3, p, "")
                            AxMSFlexGrid4.set_TextMatrix(2, p - 5, "")
                            .set_TextMatrix(4, p, "")
                            AxMSFlexGrid4.set_TextMatrix(3, p - 5, "")
                        Next
                        ' For TextBox12 = 30, p is 1, 15 and 29, giving offsets 0, 14 and 28.
                        For p = 1 To Val(TextBox12.Text) Step 14
                            tarih = DateAdd("d", p - 1, Convert.ToDateTime(TextBox3.Text))


                            .set_TextMatrix(4, sira, DatePart("d", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(3, sira - 5, DatePart("d", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(3, sira, DatePart("ww", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(2, sira - 5, DatePart("ww", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(2, sira, DatePart("m", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(1, sira - 5, DatePart("m", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(1, sira, DatePart("yyyy", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(0, sira - 5, DatePart("yyyy", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            sira = sira + 1
                        Next
                        If .get_TextMatrix(4, sira - 1) <> DatePart("d", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Then


                            .set_TextMatrix(4, sira, DatePart("d", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(3, sira - 5, DatePart("d", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(3, sira, DatePart("ww", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(2, sira - 5, DatePart("ww", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(2, sira, DatePart("m", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(1, sira - 5, DatePart("m", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(1, sira, DatePart("yyyy", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(0, sira - 5, DatePart("yyyy", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                        End If
                    End If
                Case 3
                    ' Same steps with a 21-day step; only the message text differs from the other
                    ' caps, and the reset is the same.
                    If Val(TextBox12.Text) > 1980 Then
                        MsgBox("SÜRE LİMİTİNİ AŞTINIZ")
                        .set_TextMatrix(4, 3, "")
                        Me.ComboBox1.SelectedIndex = -1
                        Exit Sub
                    End If
                    If TextBox3.Text <> "" Then

                        .set_TextMatrix(4, 3, "21 GÜNLÜK")
                        For p = 5 To .Cols - 1
                            .set_TextMatrix(1, p, "")
                            AxMSFlexGrid4.set_TextMatrix(0, p - 5, "")
                            .set_TextMatrix(2, p, "")
                            AxMSFlexGrid4.set_TextMatrix(1, p - 5, "")
                            .set_TextMatrix(3, p, "")
                            AxMSFlexGrid4.set_TextMatrix(2, p - 5, "")
                            .set_TextMatrix(4, p, "")
                            AxMSFlexGrid4.set_TextMatrix(3, p - 5, "")
                        Next
                        ' For TextBox12 = 50, p is 1, 22 and 43, giving offsets 0, 21 and 42.
                        For p = 1 To Val(TextBox12.Text) Step 21
                            tarih = DateAdd("d", p - 1, Convert.ToDateTime(TextBox3.Text))


                            .set_TextMatrix(4, sira, DatePart("d", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(3, sira - 5, DatePart("d", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(3, sira, DatePart("ww", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(2, sira - 5, DatePart("ww", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(2, sira, DatePart("m", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(1, sira - 5, DatePart("m", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(1, sira, DatePart("yyyy", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(0, sira - 5, DatePart("yyyy", tarih, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            sira = sira + 1
                        Next
                        ' The same day-of-month check as in the 7-day case decides whether
                        ' TextBox13's date is appended.
                        If .get_TextMatrix(4, sira - 1) <> DatePart("d", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Then


                            .set_TextMatrix(4, sira, DatePart("d", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(3, sira - 5, DatePart("d", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(3, sira, DatePart("ww", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(2, sira - 5, DatePart("ww", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(2, sira, DatePart("m", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(1, sira - 5, DatePart("m", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            .set_TextMatrix(1, sira, DatePart("yyyy", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                            AxMSFlexGrid4.set_TextMatrix(0, sira - 5, DatePart("yyyy", Convert.ToDateTime(TextBox13.Text), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))

                        End If
                    End If

            End Select


        End With


    End Sub
    ''' <summary>
    ''' Shows the calendar; the ComboBox1 handler hides it again on every slice change.
    ''' </summary>
    Private Sub TextBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Click
        MonthCalendar1.Visible = True
    End Sub

    ''' <summary>
    ''' Overwrites the character of each key press in TextBox3 before the box handles it; any error
    ''' from that assignment is suppressed.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        On Error Resume Next
        e.KeyChar = ""
    End Sub


End Class
