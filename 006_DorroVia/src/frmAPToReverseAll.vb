' Declares the controls and column-index constants for a Windows Forms form, marked as
' designer-generated. Controls are declared WithEvents so handlers in the class can attach to them
' through Handles clauses, and Friend so other code in the same assembly can reach them. The
' integer constants fall into seven sets, G1 to G7. Each set numbers grid columns from zero, so
' cells can be addressed by name rather than by a raw index.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAPToReverseAll
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtC01R As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtC01L As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' From here to DGV4, the declarations repeat the types of the controls on the tab above: link
    ''' labels, a group box, a pair of text boxes, a button, labels, a keyword text box and a grid.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtC01R2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtC01L2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtKW2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DGV4 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Because G2D is a button column, clicks on it arrive as grid cell events rather than as a
    ''' Button.Click.
    ''' </summary>
    Friend WithEvents G2D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtC12 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ckBC As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These are private, so only this class reads or sets them. The Boolean starts as False and
    ''' the String as Nothing until they are assigned.
    ''' </summary>
    Private PrleOK As Boolean
    Private PrNo As String

    ''' <summary>
    ''' These are zero-based column positions for the G1 set. G1C02 = 8 is the ninth column, so a
    ''' grid addressed with these needs at least nine columns. Inserting a column means shifting
    ''' every later constant by one.
    ''' </summary>
    Const G1SV As Integer = 0
    Const G1A01 As Integer = 1
    Const G1C01 As Integer = 2
    Const G1C16 As Integer = 3
    Const G1C17 As Integer = 4
    Const G1C02N As Integer = 5
    Const G1Amt As Integer = 6
    Const G1InAmt As Integer = 7
    Const G1C02 As Integer = 8

    ''' <summary>
    ''' The G2 set spans five columns, numbered 0 to 4.
    ''' </summary>
    Const G2DL As Integer = 0
    Const G2A02 As Integer = 1
    Const G2A02N As Integer = 2
    Const G2C01 As Integer = 3
    Const G2C02 As Integer = 4

    ''' <summary>
    ''' The G3 set spans eight columns. G3L = 7 is the eighth and last.
    ''' </summary>
    Const G3DL As Integer = 0
    Const G3A01 As Integer = 1
    Const G3C01 As Integer = 2
    Const G3C11 As Integer = 3
    Const G3C02N As Integer = 4
    Const G3C02 As Integer = 5
    Const G3defC11 As Integer = 6
    Const G3L As Integer = 7


    ''' <summary>
    ''' The G4 set spans six columns, numbered 0 to 5.
    ''' </summary>
    Const G4SV As Integer = 0
    Const G4A01 As Integer = 1
    Const G4C01 As Integer = 2
    Const G4Amt As Integer = 3
    Const G4C04N As Integer = 4
    Const G4C04 As Integer = 5

    ''' <summary>
    ''' The G5 and G6 sets use the same suffixes at the same values, 0 to 6, so index code written
    ''' for one fits the other.
    ''' </summary>
    Const G5SV As Integer = 0
    Const G5A01 As Integer = 1
    Const G5C01 As Integer = 2
    Const G5defAmt As Integer = 3
    Const G5Amt As Integer = 4
    Const G5C02N As Integer = 5
    Const G5C02 As Integer = 6

    Const G6SV As Integer = 0
    Const G6A01 As Integer = 1
    Const G6C01 As Integer = 2
    Const G6defAmt As Integer = 3
    Const G6Amt As Integer = 4
    Const G6C02N As Integer = 5
    Const G6C02 As Integer = 6

    ''' <summary>
    ''' The G7 set follows G3's order up to index 6, with C09 where G3 has C11, and it has no L
    ''' column.
    ''' </summary>
    Const G7DL As Integer = 0
    Const G7A01 As Integer = 1
    Const G7C01 As Integer = 2
    Const G7C09 As Integer = 3
    Const G7C02N As Integer = 4
    Const G7C02 As Integer = 5
    Const G7defC09 As Integer = 6

End Class
