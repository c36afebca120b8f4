' Declares part of a Windows Forms form class: designer-generated control fields, integer column
' positions for two grids, and fields for a string, a file dialog and fonts used with the
' printing, barcode and QR imports. The Col constants start at 1 and the ItemCol constants start
' at 0. Any code that reads or writes cells by these indexes depends on them matching each grid's
' real column order.
Imports System.Data.SqlClient

Imports BarcodeLib

Imports System.Drawing.Printing


Imports System.Drawing.Text
Imports MySharpZip

Imports ZXing
Imports ZXing.Common
Imports ZXing.QrCode

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCustOrder
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabC18 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TxtC08 As System.Windows.Forms.TextBox
    Friend WithEvents ToPurButton As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents LinkLab_IN_doc As System.Windows.Forms.LinkLabel
    Friend WithEvents LabC88 As System.Windows.Forms.Label
    Friend WithEvents LabC91 As System.Windows.Forms.Label
    Friend WithEvents LinkLabSpoee As System.Windows.Forms.LinkLabel

    Private mycnStr As String
    Private Const cFormNo As String = "1043"
    ''' <summary>
    ''' These positions count from 1, unlike the ItemCol set. No name is given to position 16, which
    ''' falls between ColC20 at 15 and ColC22 at 17.
    ''' </summary>
    Public Const ColC01 = 1
    Public Const ColC01Name = 2
    Public Const ColC02 = 3
    Public Const ColC03 = 4
    Public Const ColC07 = 5
    Public Const ColC09 = 6
    Public Const ColC10 = 7
    Public Const ColC15 = 8
    Public Const ColC15Name = 9
    Public Const ColC17 = 10
    Public Const ColC04 = 11
    Public Const ColC04Name = 12
    Public Const ColC18 = 13
    Public Const ColC19 = 14
    Public Const ColC20 = 15
    Public Const ColC22 = 17
    Public Const ColC23 = 18
    Public Const ColA03 = 19
    Public Const ColFlag = 20
    Public Const ColDefAmt = 21 '表單本來的金額
    Public Const ColC43 = 22

    ''' <summary>
    ''' Item positions count from 0, with ItemColDL at 0 and ItemColImage at 1 ahead of the data
    ''' columns. They run without gaps up to ItemColLoca at 48, so the item grid needs at least 49
    ''' columns for every constant to be a valid index.
    ''' </summary>
    Public Const ItemColDL = 0
    Public Const ItemColImage = 1
    Public Const ItemColC01 = 2
    Public Const ItemColC01Name = 3
    Public Const ItemColC02 = 4
    Public Const ItemColUnit = 5
    Public Const ItemColC03 = 6
    Public Const ItemColC04 = 7
    Public Const ItemColC06 = 8
    Public Const ItemCol批號 = 9
    Public Const ItemCol有效日 = 10
    Public Const ItemColC07 = 11
    Public Const ItemColC08 = 12
    Public Const ItemColC10 = 13
    Public Const ItemColC05 = 14

    Public Const ItemColC05Name = 15
    Public Const ItemColkindid = 16
    Public Const ItemColstaffp = 17
    Public Const ItemColC11 = 18
    Public Const ItemColC12 = 19
    Public Const ItemColC13 = 20
    Public Const ItemColC14 = 21
    Public Const ItemColC15 = 22
    Public Const ItemColC16 = 23
    Public Const ItemColA03 = 24
    Public Const ItemColFlag = 25
    Public Const ItemColC17 = 26
    Public Const ItemColC17List = 27
    Public Const ItemColINV = 28
    Public Const ItemColPur = 29
    Public Const ItemColOrd = 30
    Public Const ItemColDefAmt = 31
    Public Const ItemColC19 = 32
    Public Const ItemColC20 = 33
    Public Const ItemColC21 = 34
    Public Const ItemColC22 = 35
    Public Const ItemColC23 = 36
    Public Const ItemColC24 = 37
    Public Const ItemColC25 = 38
    Public Const ItemColC02Old = 39
    Public Const ItemColfree = 40

    Public Const ItemColunINV = 41
    Public Const ItemColunOrd = 42
    Public Const ItemColunPur = 43
    Public Const ItemColDisType = 44
    Public Const ItemColDisCode = 45
    Public Const ItemColDisDelID = 46
    Public Const ItemColDedPoint = 47
    Public Const ItemColLoca = 48


    ''' <summary>
    ''' A Const with no access modifier in a class is Private, so this limit of 42 is visible only
    ''' inside this form.
    ''' </summary>
    Const nMaxLine As Integer = 42
    ''' <summary>
    ''' Declared without New, so it stays Nothing until code assigns a dialog, and any use before
    ''' that throws a NullReferenceException.
    ''' </summary>
    Private ofd As OpenFileDialog

    Private mainFont As Font '文字的字型
    Private mainFont1 As Font
    Private mainFont2 As Font
    ''' <summary>
    ''' Both start as Nothing: the byte array until it is filled and the FontFamily until one is
    ''' assigned.
    ''' </summary>
    Private c字形檔陣列() As Byte
    Private c輸出字形 As FontFamily

End Class
