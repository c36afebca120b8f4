' Declares the state of a partial Windows Forms form: data tables, print text, font collections,
' edit and selection flags used across the class, plus a Dispose override that releases the
' designer's components.
Imports System.Drawing.Printing

Partial Public Class frmQuotationEn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers such as O_PUC21 are evaluated once per form instance, before the
    ''' constructor body calls InitializeComponent.
    ''' </summary>
    Dim leDaBiCo_dg2 As Boolean = True : Public myFromID As String = cFormNo : Dim O_PUC21 As String = Fun_Days.PuC21
    Public PriByCustOrderID As String = ""    '主檔傳回的標題
    Public PribolEdit As Boolean = True
    Private PrevResizeX As Int64 = 0 : Private PrevResizeY As Int64 = 0

    Dim mydt1 As New DataTable, mydt2 As New DataTable, mydt3 As New DataTable
    Dim prPrintStr As String = ""
    Dim myDataFlag As Int16 = 0               '列印資料切換:1表示單號區間 0搜尋入力
    Dim title1 As String = ""

    Dim tbx As New DataTable
    Dim tby As New DataTable
    Dim tbz As New DataTable

    '宣告 專用字型集
    Dim c自訂字形集合 As New Drawing.Text.PrivateFontCollection
    '宣告 本機字型集
    Dim c系統字形集合 As New Drawing.Text.InstalledFontCollection
    Dim c暫存資料夾 As Object = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim load_pic_x As Integer = 0
    Dim dx_house As String = "" : Dim dx_house_name As String = ""
    Dim PPC61 As String = "B"

    '為 Windows Form 設計工具的必要項

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures MyBase.Dispose still runs if releasing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
