' Holds shared state for a designer-generated Windows Form: integer constants that number the
' columns of two detail layouts, plus connection, dialog and font fields that stay Nothing until
' something assigns them.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQuotationEn
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because this field is declared WithEvents, any Handles clause on cmdInput follows whichever
    ''' button is currently assigned to it.
    ''' </summary>
    Friend WithEvents cmdInput As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Dim at class level makes this field Private, and it starts as Nothing.
    ''' </summary>
    Dim mycnStr As String
    ''' <summary>
    ''' With no As clause, this constant takes the type String from its literal, so the code is held
    ''' as text, not as a number.
    ''' </summary>
    Const cFormNo As String = "1073"

    '進銷存明細欄位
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
    ''' <summary>
    ''' Numbering jumps from 15 to 17 here, so no constant in this set holds 16.
    ''' </summary>
    Public Const ColC22 = 17
    Public Const ColC23 = 18
    Public Const ColA03 = 19
    Public Const ColFlag = 20
    Public Const ColDefAmt = 21
    Public Const ColC43 = 22

    '商品內容明細欄位
    Public Const ItemColDL = 0 '判斷是否為服務商品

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
    Public Const ItemColC26 = 39

    ''' <summary>
    ''' None of these fields has an initializer, so each one is Nothing until it is assigned.
    ''' </summary>
    Dim ofd As OpenFileDialog
    Dim mainFont As Font
    Dim mainFont1 As Font
    Dim mainFont2 As Font
    ''' <summary>
    ''' No bounds are given, so this array is Nothing, not an empty array, until it is sized or
    ''' assigned.
    ''' </summary>
    Dim c字形檔陣列() As Byte
    Dim c輸出字形 As FontFamily

End Class
