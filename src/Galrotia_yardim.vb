''' <summary>
''' Loads an RTF file into a rich text box and lets the user search its text or jump to fixed
''' character offsets in it. The search handler keeps the last term and a resume position in two
''' fields, so repeated clicks step through successive matches. Tamam shows fourteen jump buttons,
''' and each jump scrolls to its offset and then hides all of them again through Kapat, which
''' vertical scrolling also calls. Resize keeps the text box and a panel fitted to the form.
''' </summary>
Public Class Galrotia_yardim
    ''' <summary>
    ''' Character index where the next Find starts; after each hit it is moved to the end of the
    ''' current selection.
    ''' </summary>
    Private say As Integer = 0
    ''' <summary>
    ''' Last space-padded search term, compared with the new one to decide whether to restart from
    ''' the top.
    ''' </summary>
    Private yazi As String = ""
    Private Sub Galrotia_yardim_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Under On Error Resume Next, a missing or unreadable file simply leaves the box empty.
        RichTextBox1.LoadFile(Application.StartupPath & "\yamayardim.rtf")
    End Sub
    Private Sub Bulbutton_Click(sender As Object, e As EventArgs) Handles Bulbutton.Click
        On Error Resume Next

        Dim uzunluk As Integer
        uzunluk = RichTextBox1.TextLength
        ' The search resumes from "say" only while the trimmed term is unchanged; a new term
        ' starts again from position 0.
        If Not yazi = " " & Trim(Bultext.Text) & " " Then
            say = 0
        End If
        yazi = " " & Trim(Bultext.Text) & " "
        ' Whole-word mode pads the term with a space on each side, so "abc" becomes " abc ", which
        ' matches " abc " but not "abcd". This branch needs an index above 0 to count as a hit,
        ' and after a miss the next search starts at index 1.
        If Ayricheck.Checked = True Then
            If Not RichTextBox1.Find(yazi, say, uzunluk, RichTextBoxFinds.None) > 0 Then
                say = 1
                RichTextBox1.Focus()
                Exit Sub
            Else
                ' Find runs a second time with the same arguments to get the index for Select, and
                ' the padded length makes the highlight include both spaces.
                RichTextBox1.Select(RichTextBox1.Find(yazi, say, uzunluk, RichTextBoxFinds.None), Len(yazi))
            End If
        Else
            ' Plain mode searches the raw text and accepts a match at index 0. A miss sets the
            ' start back to 0, so the next click begins again from the top.
            If Not RichTextBox1.Find(Bultext.Text, say, uzunluk, RichTextBoxFinds.None) >= 0 Then
                say = 0
                RichTextBox1.Focus()
                Exit Sub
            Else
                RichTextBox1.Select(RichTextBox1.Find(Bultext.Text, say, uzunluk, RichTextBoxFinds.None), Len(Bultext.Text))
            End If
        End If

        RichTextBox1.Focus()
        ' The next search begins right after this match; for example, a match at 120 with length 6
        ' sets say to 126.
        say = RichTextBox1.SelectionStart + RichTextBox1.SelectionLength

    End Sub

    Public Sub Ekranacik()
        On Error Resume Next
        ' Restores the form from a minimized or maximized state.
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Tamam_Click(sender As Object, e As EventArgs) Handles Tamam.Click

        ' Puts the caret near the start of the text and shows the full list of jump buttons.
        RichTextBox1.SelectionStart = 1
        RichTextBox1.Focus()

        Button1.Visible = True
        Button2.Visible = True
        Button3.Visible = True
        Button4.Visible = True
        Button5.Visible = True
        Button6.Visible = True
        Button7.Visible = True
        Button8.Visible = True
        Button9.Visible = True
        Button10.Visible = True
        Button11.Visible = True
        Button12.Visible = True
        Button13.Visible = True
        Button14.Visible = True

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        ' A zero-length selection only moves the caret, and ScrollToCaret brings that offset into
        ' view. These fixed offsets land on the same text only while the loaded file's content
        ' stays unchanged.
        RichTextBox1.Select(600, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        RichTextBox1.Select(5100, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error Resume Next
        RichTextBox1.Select(6300, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        On Error Resume Next
        RichTextBox1.Select(10900, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        On Error Resume Next
        RichTextBox1.Select(13000, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        On Error Resume Next
        RichTextBox1.Select(24400, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        On Error Resume Next
        RichTextBox1.Select(30000, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        On Error Resume Next
        RichTextBox1.Select(31050, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        On Error Resume Next
        RichTextBox1.Select(33600, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        On Error Resume Next
        RichTextBox1.Select(35500, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        On Error Resume Next
        RichTextBox1.Select(40000, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        On Error Resume Next
        RichTextBox1.Select(46900, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        On Error Resume Next
        RichTextBox1.Select(47400, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        On Error Resume Next
        RichTextBox1.Select(52650, 0)
        RichTextBox1.ScrollToCaret()
        Kapat()
    End Sub

    ''' <summary>
    ''' Hides all jump buttons. It runs after each jump and on vertical scrolling, so the list
    ''' closes once the view moves.
    ''' </summary>
    Public Sub Kapat()

        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button4.Visible = False
        Button5.Visible = False
        Button6.Visible = False
        Button7.Visible = False
        Button8.Visible = False
        Button9.Visible = False
        Button10.Visible = False
        Button11.Visible = False
        Button12.Visible = False
        Button13.Visible = False
        Button14.Visible = False

    End Sub

    Private Sub RichTextBox1_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.VScroll
        Kapat()
    End Sub

    Private Sub Galrotia_yardim_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The fixed margins keep the box inside the form; an 800 by 600 form gives a 778 by 501
        ' box, and the panel stays 300 pixels left of the right edge.
        RichTextBox1.Height = Me.Height - 99
        RichTextBox1.Width = Me.Width - 22
        Panel4.Left = Me.Width - 300
    End Sub


End Class
