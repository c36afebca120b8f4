' Declares the grid columns, label, link label, combo box, fonts and timing fields of a Windows
' Forms form, along with named integer positions for the columns of several data grids. The
' constants let code reach a grid cell by name instead of a bare number, so each set has to match
' the order in which its grid's columns sit. None of the fields get a value here, so each stays
' Nothing or zero until code assigns it.
Imports System.Drawing
Imports System.Drawing.Printing
Imports MessagingToolkit.QRCode.Codec
Imports System.Runtime.InteropServices
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCustOrderIn2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these columns' events with Handles clauses. These column
    ''' fields line up with the Grid1 constants GSendName through GC_orderItemMode.
    ''' </summary>
    Friend WithEvents SendName As DataGridViewButtonColumn
    Friend WithEvents SNO As DataGridViewTextBoxColumn
    Friend WithEvents C13 As DataGridViewTextBoxColumn
    Friend WithEvents C72 As DataGridViewTextBoxColumn
    Friend WithEvents C73 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents C69 As DataGridViewButtonColumn
    Friend WithEvents C44X As DataGridViewTextBoxColumn
    Friend WithEvents C44 As DataGridViewTextBoxColumn
    Friend WithEvents C61 As DataGridViewTextBoxColumn
    Friend WithEvents P1 As DataGridViewTextBoxColumn
    Friend WithEvents P2 As DataGridViewTextBoxColumn
    Friend WithEvents P3 As DataGridViewTextBoxColumn
    Friend WithEvents P4 As DataGridViewTextBoxColumn
    Friend WithEvents C41 As DataGridViewTextBoxColumn
    Friend WithEvents C86 As DataGridViewTextBoxColumn
    Friend WithEvents C89 As DataGridViewTextBoxColumn
    Friend WithEvents CuId As DataGridViewTextBoxColumn
    Friend WithEvents sysflag1 As DataGridViewTextBoxColumn
    Friend WithEvents A037_C14 As DataGridViewTextBoxColumn
    Friend WithEvents A037_C15 As DataGridViewTextBoxColumn
    Friend WithEvents A037_C59 As DataGridViewTextBoxColumn
    Friend WithEvents A180_C01 As DataGridViewTextBoxColumn
    Friend WithEvents gd1orderItem As DataGridViewTextBoxColumn
    Friend WithEvents gd1orderItemMode As DataGridViewTextBoxColumn
    Friend WithEvents LinkLabKerryAPI As LinkLabel
    Friend WithEvents Combock5 As ComboBox
    Friend WithEvents Label16 As Label

    Dim aRets() As String

    'Grid1
    Const GCK = 0
    Const GA01 = 1
    Const GC01 = 2
    Const G訂單倉庫代號 = 3
    Const G訂單倉庫名稱 = 4
    Const G出貨倉庫代號 = 5
    Const G出貨倉庫名稱 = 6
    Const GC08 = 7
    Const GC09 = 8
    Const GC02A = 9
    Const GC02B = 10
    Const GC02C = 11
    Const GC02 = 12
    Const GC03 = 13
    Const GC04 = 14
    Const GC05 = 15
    Const GC06 = 16
    Const GC07 = 17
    Const GC10 = 18
    Const GC11 = 19
    Const GC12 = 20
    Const GC14 = 21
    Const GC17 = 22
    Const GC19 = 23
    Const GC63 = 24
    Const GC46 = 25
    Const GC46ID = 26
    Const GC33 = 27
    Const GSendName = 28
    Const GSNO = 29
    Const GC13 = 30
    Const GC72 = 31
    Const GC73 = 32

    ''' <summary>
    ''' The blank line above does not skip a number: GC59 takes 33 directly after GC73 at 32.
    ''' </summary>
    Const GC59 = 33
    Const GC62 = 34
    Const GC68 = 35
    Const GC70 = 36
    Const GC69 = 37
    Const GC44X = 38
    Const GC44 = 39
    Const GC61 = 40

    Const GCP1 = 41
    Const GCP2 = 42
    Const GCP3 = 43
    Const GCP4 = 44
    Const GC41 = 45
    Const GC86 = 46
    Const GC89 = 47
    Const GCCuId = 48
    Const GCsysflag1 = 49

    Const GC_A037_C14 = 50
    Const GC_A037_C15 = 51
    Const GC_A037_C59 = 52


    '隱藏
    Const GC_A180_C01 = 53  '出貨倉庫
    Const GC_orderItem = 54
    Const GC_orderItemMode = 55
    ''panel 2 '
    Const ColC01 = 1
    Const ColC01Name = 2
    Const ColC02 = 3
    Const ColC03 = 4
    Const ColC07 = 5
    Const ColC09 = 6
    Const ColC10 = 7
    Const ColC15 = 8
    Const ColC15Name = 9
    Const ColC17 = 10
    Const ColC04 = 11
    Const ColC04Name = 12
    Const ColA01 = 13
    Const ColC14 = 14
    'panel 3 '
    Const ItemColImage = 0
    Const ItemColC01 = 1
    Const ItemColC01Name = 2
    Const ItemColQty = 3
    Const ItemColC02 = 4
    Const ItemColPurQty = 5
    Const ItemColUnit = 6
    Const ItemColC03 = 7
    Const ItemColC04 = 8
    Const ItemColC06 = 9
    Const ItemColC05 = 10
    Const ItemColC05Name = 11
    Const ItemColC17 = 12
    Const ItemColC17List = 13
    Const ItemColkindid = 14
    Const ItemColA01 = 15
    Const ItemColA02 = 16
    Const ItemColA03 = 17
    Const ItemColNo = 18
    Const ItemColYes = 19
    Const ItemColState = 20
    Const ItemColEC52 = 21
    Const ItemColEC01 = 22
    Const ItemColEC02 = 23
    Const ItemColInv = 24
    Const ItemColOrd = 25
    Const ItemColPur = 26
    Const ItemColDefAmt = 27
    Const ImCol日期時間 = 28

    ''' <summary>
    ''' ImCol日期時間 is 28 and ImColC31C32 is 29, so the set has no gap here.
    ''' </summary>
    Const ImColC31C32 = 29
    Const ImColEC46 = 30
    Const ImColEC59 = 31
    Const ImColEC62 = 32
    Const ImColEC68 = 33
    Const ImColEC70 = 34
    Const ImColEC45 = 35
    'panel 2 '
    Const G4ColImage = 0
    Const G4ColC01 = 1
    Const G4ColC01Name = 2
    Const G4ColQty = 3
    Const G4ColC02 = 4
    Const G4ColC03 = 5
    Const G4ColC04 = 6
    Const G4ColA01 = 7
    Const G4ColInv = 8
    Const G4ColOrd = 9
    Const G4ColPur = 10
    Const G4ColDefAmt = 11
    Dim mainFont As Font
    Dim mainFont1 As Font
    Dim mainFont2 As Font
    Dim c字形檔陣列() As Byte                                   '儲存單一字形檔位元組陣列
    Dim c輸出字形 As FontFamily                                 '輸出採用的字形

    Dim priInItemCode As String
    Dim mytimeBegin As DateTime
    ''' <summary>
    ''' In VB.NET the trailing As Integer applies to all three names, so each is an Integer starting
    ''' at 0.
    ''' </summary>
    Dim myTime配貨, myTime排序, myTime變色 As Integer

End Class
