' Declares fields and constants for the frmLease Windows Forms form. It holds text boxes, labels,
' a check box and a link label for several C-coded fields. Two sets of integer constants give
' column positions in two column layouts. A 42-line page limit, a file-open dialog and font fields
' complete the state. The constants are Public and Const, so any code that reads them gets their
' values compiled in and never looks them up at run time.
Imports System.IO.StringReader
Imports System.Math
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Threading
Imports MySharpZip
Imports Ionic.Zip 'Ionic.Zip.dll

Imports Aspose.Pdf


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLease
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, a method that handles their events through a
    ''' Handles clause stays attached even when the field is given a new control.
    ''' </summary>
    Friend WithEvents TxtC58 As System.Windows.Forms.TextBox
    Friend WithEvents LabeC58 As System.Windows.Forms.Label
    Friend WithEvents TxtC58Day As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtC54 As System.Windows.Forms.TextBox
    Friend WithEvents LabC25 As System.Windows.Forms.Label
    Friend WithEvents TxtC85 As System.Windows.Forms.TextBox
    Friend WithEvents CkC85_PAY1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This is a LinkLabel rather than a plain Label, so it can raise LinkClicked when its link
    ''' text is clicked.
    ''' </summary>
    Friend WithEvents LabC85_PAY1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabC33 As System.Windows.Forms.Label
    Friend WithEvents LabC34 As System.Windows.Forms.Label

#Region "SDI"

    'Sizeable code    


    'transaction used
    Private mycnStr As String

    ''' <summary>
    ''' The Col constants place columns counting from 1. Where a Name column exists, it comes right
    ''' after its code column: ColC01 is 1 and ColC01Name is 2, ColC15 is 8 and ColC15Name is 9,
    ''' ColC04 is 11 and ColC04Name is 12.
    ''' </summary>
    Public Const ColC01 As Integer = 1
    Public Const ColC01Name As Integer = 2
    Public Const ColC02 As Integer = 3
    Public Const ColC03 As Integer = 4
    Public Const ColC07 As Integer = 5      '數量
    Public Const ColC09 As Integer = 6      '總額
    Public Const ColC10 As Integer = 7      '稅額
    Public Const ColC15 As Integer = 8      'ColC15 發票號碼        
    Public Const ColC15Name As Integer = 9      'ColC15 發票號碼        
    Public Const ColC17 As Integer = 10     '-- C17 發票日期            
    Public Const ColC04 As Integer = 11     '-- C04  出貨單號  
    Public Const ColC04Name As Integer = 12     '-- C04  出貨單號  
    Public Const ColC18 As Integer = 13
    Public Const ColC19 As Integer = 14
    Public Const ColC20 As Integer = 15
    Public Const ColC22 As Integer = 17
    Public Const ColC23 As Integer = 18
    Public Const ColA03 As Integer = 19     'E 訂單 發票說明

    ''' <summary>
    ''' These continue the Col numbering after ColA03 at 19, taking positions 20, 21 and 22.
    ''' </summary>
    Public Const ColFlag As Integer = 20
    Public Const ColDefAmt As Integer = 21
    Public Const ColC43 As Integer = 22

    ''' <summary>
    ''' The ItemCol constants place columns counting from 0. ItemColDL takes 0 and ItemColImage
    ''' takes 1, so the first C-coded column, ItemColC01, is 2. The values run from 0 to 48 with no
    ''' gaps or repeats, so a column added in the middle moves every constant after it up by one.
    ''' </summary>
    Public Const ItemColDL As Integer = 0
    Public Const ItemColImage As Integer = 1
    Public Const ItemColC01 As Integer = 2
    Public Const ItemColC01Name As Integer = 3
    Public Const ItemColC02 As Integer = 4
    Public Const ItemColUnit As Integer = 5
    Public Const ItemColC03 As Integer = 6
    Public Const ItemColC04 As Integer = 7
    Public Const ItemColC06 As Integer = 8
    Public Const ItemCol批號 As Integer = 9
    Public Const ItemCol有效日 As Integer = 10
    Public Const ItemColC07 As Integer = 11                       '1-1  最左邊的數量 一次進1個 
    Public Const ItemColC08 As Integer = 12
    Public Const ItemColC10 As Integer = 13
    Public Const ItemColC05 As Integer = 14
    Public Const ItemColC05Name As Integer = 15
    Public Const ItemColkindid As Integer = 16
    Public Const ItemColstaffp As Integer = 17
    Public Const ItemColC11 As Integer = 18
    Public Const ItemColC12 As Integer = 19
    Public Const ItemColC13 As Integer = 20
    Public Const ItemColC14 As Integer = 21
    Public Const ItemColC15 As Integer = 22
    Public Const ItemColC16 As Integer = 23
    Public Const ItemColA03 As Integer = 24
    Public Const ItemColFlag As Integer = 25
    Public Const ItemColC17 As Integer = 26
    Public Const ItemColC17List As Integer = 27
    Public Const ItemColINV As Integer = 28
    Public Const ItemColPur As Integer = 29
    Public Const ItemColOrd As Integer = 30
    Public Const ItemColDefAmt As Integer = 31
    Public Const ItemColC19 As Integer = 32
    Public Const ItemColC20 As Integer = 33
    Public Const ItemColC21 As Integer = 34
    Public Const ItemColC22 As Integer = 35
    Public Const ItemColC23 As Integer = 36
    Public Const ItemColC24 As Integer = 37
    Public Const ItemColC25 As Integer = 38
    Public Const ItemColC02Old As Integer = 39

    ''' <summary>
    ''' These continue the ItemCol numbering at 40 through 43, directly after ItemColC02Old at 39.
    ''' </summary>
    Public Const ItemColfree As Integer = 40
    Public Const ItemColunINV As Integer = 41
    Public Const ItemColunOrd As Integer = 42
    Public Const ItemColunPur As Integer = 43

    ''' <summary>
    ''' These take the last ItemCol positions, 44 through 48, so the layout holds 49 columns in all.
    ''' </summary>
    Public Const ItemColDisType As Integer = 44
    Public Const ItemColDisCode As Integer = 45
    Public Const ItemColDisDelID As Integer = 46
    Public Const ItemColDedPoint As Integer = 47
    Public Const ItemColLoca As Integer = 48
    '----------------------------------------訂單所有訂單
    ''' <summary>
    ''' At 42 lines per page, the page count is the line count divided by 42, rounded up. For
    ''' example, 85 lines take three pages holding 42, 42 and 1 lines.
    ''' </summary>
    Const nMaxLine As Integer = 42      '一頁最多42行

#End Region

#Region "CDI"

    Private ofd As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' Each Font holds GDI+ resources and implements IDisposable.
    ''' </summary>
    Private mainFont As Font
    Private mainFont1 As Font
    Private mainFont2 As Font

    Private c字形檔陣列 As Byte()
    ''' <summary>
    ''' This field is a FontFamily, not a Font, so a size and style must still be supplied when a
    ''' Font is built from it.
    ''' </summary>
    Private c輸出字形 As FontFamily

#End Region

#Region "Varialbe Declare"


#End Region

End Class
