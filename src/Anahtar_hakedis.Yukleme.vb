' Sets up the form when it loads: the text box gets asisinadi, only the file menu stays usable,
' the silhakedis flag is cleared, and the other controls take TextBox5's colour and font.
' comboBox1 is left empty and comboBox2 gets exactly two choices.
Imports System.Data.SQLite.SQLiteConnection
Imports System.Runtime.InteropServices.Marshal
Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Private WithEvents Tesisatpursantaj As Button
    Private WithEvents Insaatpursantaj As Button
    Private WithEvents Caliskitap As Button
    Private WithEvents Anasay As Button
    Private WithEvents contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents Menukes As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menukopyala As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuyapistir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuexeldenyapistir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menusil As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Menusatirkopyala As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuhepsinisec As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Tefrisyesildefter As Button
    Private WithEvents Elektrikyesildefter As Button
    Private WithEvents Tesisatyesildefter As Button
    Private WithEvents Insaatyesildefter As Button
    Private WithEvents Label3 As Label


    Private Sub Anahtar_hakedis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A statement that throws is skipped and the handler carries on, so one failed setting
        ' still leaves the later ones applied.
        On Error Resume Next
        TextBox1.Text = asisinadi

        DosyaMenu.Enabled = True

        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        toolStrip1.Enabled = False
        silhakedis = False
        ' TextBox5 is the style source, so changing its colour or font changes these controls too.
        TextBox1.ForeColor = TextBox5.ForeColor
        Text1_yazibuyuk(TextBox1, True)
        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor

        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor
        AxMSFlexGrid1.Font = TextBox5.Font


        ' Clearing first stops repeated loads from adding duplicate entries.
        comboBox1.Items.Clear()
        comboBox2.Items.Clear()
        comboBox2.Items.Add("ARA")
        comboBox2.Items.Add("KESİN")

    End Sub


End Class
