' Declares the shared state of the received-items form: column positions for two grids, running
' quantity and amount totals, and public values a caller can set before showing the form. The
' constructor builds the designer controls, and Dispose releases the component container before
' the base form cleans up.
Imports EZTDLL
Imports System.Data.SqlClient
Imports EZInvoice
Imports EZTSlogic
Imports EZRpWork.EZR

Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Dim leDaBiCo_dg1 As Boolean = True

    Dim objPicBox As New frmDSPicBox ' 顆粒
    Dim prtxtPhoto As String = ""

    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0

    Dim mydtdiff, mydt1, mydt2, mydtTBB014Dep, mydtTBB014T, mydt3 As New DataTable

    Public myDataFlag As Short = 0
    Public myFromID As String = "1026" '進貨

    Dim gbCol As New classItemReceived

    ''' <summary>
    ''' The first four column indexes come from a classItemReceived instance, while the remaining
    ''' ones are fixed numbers starting at 4, so they do not shift if these values change.
    ''' </summary>
    Dim ColDel As Short = gbCol.ColDel
    Dim ColImage As Short = gbCol.ColImage
    Dim ColC01 As Short = gbCol.ColC01
    Dim ColC01Name As Short = gbCol.ColC01Name

	Dim ColC02 = 4
	Dim ColC03 = 5
	Dim ColC04 = 6
	Dim ColUnit = 7
	Dim ColC05 = 8
	Dim ColC06 = 9
	Dim ColC07 = 10
	Dim ColC08 = 11
	Dim ColC09 = 12
	Dim ColC10 = 13
	Dim ColAmt = 14
	Dim ColQty = 15
	Dim ColLoca = 16
	Dim ColLocaEdit = 17
	Dim Col批號 = 18
    Dim Col有效日 = 19
    Dim Col_GS3 = 20
	Dim Col_GS4 = 21
    Dim Colop1 = 22
	Dim ColFlag = 23
	Dim ColA03 = 24
	Dim ColC12 = 25
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

	Dim G2ColDel = 0
	''' <summary>
	''' Column positions for the second grid, numbered 0 to 4.
	''' </summary>
	Dim G2ColSC01 = 1
	Dim G2ColC01 = 2
	Dim G2ColSC02 = 3
	Dim G2ColSC08 = 4

    Dim prosum As Double = 0 '進貨數量

    Dim allsum As Double = 0 '進貨金額


	Public PA01 As String = ""
	'進貨編號
	Public PItem As String = ""
	'PriByReceivedID = PRI暫存進貨編號
	Public PriByReceivedID As String = ""
    '按過OK,可以關閉此programe
    Public PrileByReceivedOK As Boolean = False
    '按修改的旗號
    Public PribolEdit As Boolean = True


    '調幾秒?
    Dim load_pic_x As Integer = 0
    Public pub_od As String = ""


    Public my_s採購單號 As String = ""
    Public my_s採購日期 As String = ""
    Public my_s採購據點 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, and only when the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes base disposal run even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
