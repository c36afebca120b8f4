' Holds form-level state for a partial form class: grid column indexes, data tables, flags and
' public fields that other code can set or read, plus a constructor that builds the designer
' controls.
Imports EzTooL.EzInterface.Tools
Imports EzTooL.EzInterface


Partial Public Class frmBOMItemReceived
    Dim objPicBox As New frmDSPicBox
    Dim prtxtPhoto As String = ""
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0

    Dim mydtdiff As New DataTable
    Dim mydt1 As New DataTable, mydt2 As New DataTable
    Dim mydtTBB014Dep As New DataTable
    Dim myDataFlag As Short = 0
    Dim mycnStr As String
    Public myFromID As String = "1102" '----傳票格別
    '-----------------------------Grid----------------------------------
    Const ColDel As Integer = 0
    Const ColImage As Integer = 1
    Const ColC01 As Integer = 2
    Const ColC01Name As Integer = 3
    Const ColC02 As Integer = 4
    Const ColC03 As Integer = 5
    Const ColC04 As Integer = 6
    Const ColUnit As Integer = 7
    Const ColC05 As Integer = 8
    Const ColC06 As Integer = 9
    Const ColC07 As Integer = 10
    Const ColC08 As Integer = 11
    Const ColC09 As Integer = 12
    Const ColC10 As Integer = 13
    Const ColAmt As Integer = 14
    Const ColQty As Integer = 15

    ''' <summary>
    ''' Unlike the neighbouring constants, these four indexes are plain fields, so code could
    ''' reassign them at run time.
    ''' </summary>
    Dim Col批號 = 16
    Dim Col有效日 = 17
    Dim Col_GS3 = 18
    Dim Col_GS4 = 19
    Const Colop1 As Integer = 20
    Const ColFlag As Integer = 21
    Const ColA03 As Integer = 22
    Const ColC12 As Integer = 23
    '-------------------------------------------------------------------
    Dim prosum As Double = 0, allsum As Double = 0
    Public PA01 As String = "", PItem As String = ""
    Public PriByReceivedID As String = ""
    Public PrileByReceivedOK As Boolean = False
    Public PribolEdit As Boolean = True
    Dim load_pic_x As Integer = 0
    Public pub_od As String = ""

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the controls the rest of the form
    ''' works with.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
