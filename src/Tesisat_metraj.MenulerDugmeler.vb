' Holds the form's main-menu, shortcut-menu, panel, label and button fields, each declared
' WithEvents so that any method in this partial class whose Handles clause names the field runs on
' that control's events. Each field starts as Nothing. Assigning a control to it attaches those
' handlers, and assigning another control detaches them from the old one and attaches them to the
' new one. Declaring the fields only creates the variables, so the controls must be created,
' assigned and added to the form before they are shown or raise events.
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

#Region "Menu Komponents"

    ''' <summary>
    ''' Main-menu items. A ToolStripMenuItem can hold sub-items in its DropDownItems, so the nesting
    ''' is set wherever the items are built.
    ''' </summary>
    Private WithEvents HatalariDuzeltMenu As ToolStripMenuItem
    Private WithEvents PozlariSiralaMenu As ToolStripMenuItem
    Private WithEvents toolStripSeparator9 As ToolStripSeparator
    Private WithEvents PursantajOranMenu As ToolStripMenuItem
    Private WithEvents GeneleOranMenu As ToolStripMenuItem
    Private WithEvents GruplaraOranMenu As ToolStripMenuItem
    Private WithEvents GorunumMenu As ToolStripMenuItem
    Private WithEvents PozNGizleMenu As ToolStripMenuItem
    Private WithEvents GenPursantajGizMenu As ToolStripMenuItem
    Private WithEvents genelOrangizMenu As ToolStripMenuItem
    Private WithEvents PozOranlarigizMenu As ToolStripMenuItem
    Private WithEvents toolStripSeparator5 As ToolStripSeparator
    Private WithEvents YaziTipleriMenu As ToolStripMenuItem
    Private WithEvents YardimMenu As ToolStripMenuItem
    Private WithEvents IcindekilerMenu As ToolStripMenuItem
    Private WithEvents HakkindaMenu As ToolStripMenuItem
    ''' <summary>
    ''' This strip appears on right-click only after it is assigned to some control's
    ''' ContextMenuStrip property.
    ''' </summary>
    Private WithEvents ContextMenuStrip1 As ContextMenuStrip

    ''' <summary>
    ''' These items can be listed in that shortcut menu's Items collection.
    ''' </summary>
    Private WithEvents Menukes As ToolStripMenuItem
    Private WithEvents Menukopyala As ToolStripMenuItem
    Private WithEvents Menuyapistir As ToolStripMenuItem
    Private WithEvents Menuexelyapis As ToolStripMenuItem
    Private WithEvents Menusil As ToolStripMenuItem
    Private WithEvents toolStripSeparator10 As ToolStripSeparator
    Private WithEvents Menusatirsil As ToolStripMenuItem
    Private WithEvents Menuteksatir As ToolStripMenuItem
    Private WithEvents Menutumbossatir As ToolStripMenuItem

    Private WithEvents Menusatirekle As ToolStripMenuItem
    Private WithEvents Menuekleteksatir As ToolStripMenuItem
    Private WithEvents Menuekle10satir As ToolStripMenuItem
    Private WithEvents Menuekle100satir As ToolStripMenuItem

    Private WithEvents toolStripSeparator11 As ToolStripSeparator
    Private WithEvents Menusatirkopyala As ToolStripMenuItem
    Private WithEvents Menuhepsinisec As ToolStripMenuItem
    Private WithEvents toolStripSeparator12 As ToolStripSeparator

    ''' <summary>
    ''' Each Button raises Click, which any handler bound to it through WithEvents receives.
    ''' </summary>
    Private WithEvents label1 As Label
    Private WithEvents panel2 As Panel
    Private WithEvents Verial As Button
    Private WithEvents Veribank As Button
    Private WithEvents panel1 As Panel
    Private WithEvents Mukayeseli As Button
    Private WithEvents Ekmetraj1 As Button
    Private WithEvents Metrajform As Button
    Private WithEvents Mahal3 As Button
    Private WithEvents Tarifler As Button
    Private WithEvents Mahal2 As Button
    Private WithEvents Mahal1 As Button
    Private WithEvents Pursantaj As Button
    Private WithEvents Metrajicmalbir As Button
    Private WithEvents Metrajicmali As Button
#End Region
End Class
