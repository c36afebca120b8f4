' Holds the form-level state of frmARToReverseAll, one part of a partial class: nine DataTables
' created empty at construction, Double scratch values starting at zero, load and open flags, a
' load position and string settings, plus a constructor that builds the designer controls.
Imports System.IO                        '檔案

Partial Public Class frmARToReverseAll

    Dim mydt As New DataTable                   '存SQL讀取資料
    Dim mydt2 As New DataTable                  '存SQL讀取資料
    Dim mydt3 As New DataTable                  '存SQL讀取資料
    Dim mydt8 As New DataTable                  '存SQL讀取資料
    Dim mydt9 As New DataTable                  '存SQL讀取資料
    Dim mydt4 As New DataTable                  '存SQL讀取資料
    Dim mydt5 As New DataTable                  '存SQL讀取資料
    Dim mydt6 As New DataTable                  '外幣暫存
    Dim mydt7 As New DataTable
    Dim leTemp1 As Double = 0.0                 '暫存數
    Dim leTemp2 As Double = 0.0                 '暫存數
    Dim leTemp3 As Double = 0.0                 '暫存數
    Dim leTemp4 As Double = 0.0                 '暫存數
    Dim leTemp5 As Double = 0.0                 '暫存數
    Dim leTemp6 As Double = 0.0
    Dim leTemp8 As Double = 0.0
    Dim leTemp9 As Double = 0.0
    Public frmItemReturn_bol As Boolean = False
    Dim leLoadOK As Boolean = False             '載入完成?
    ''' <summary>
    ''' Public, so code outside the form can set these before showing it; each starts as false or
    ''' zero.
    ''' </summary>
    Public frm_open As Boolean = False          '要開啟將值改true
    Public frm_LO_X As Integer = 0              '載入座標位置
    Public frm_LO_Y As Integer = 0              '載入座標位置
    Dim mydefDayL As String = ""                '起始時間
    Dim mydefDayR As String = ""                '期間時間
    Dim mydefFlag As String = ""                '加加減減東西
    Dim mydefWH As String = ""                  '庫別? 如無庫 就異常了
    Dim myTab_1_Index_預收貨款 As Object = 4

    ''' <summary>
    ''' InitializeComponent runs first so the designer controls exist before any other code touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
