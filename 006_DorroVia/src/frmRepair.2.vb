' Holds the constructor, disposal logic and form-level state of a Windows Forms window. The
' constructor builds the controls, and Dispose frees the designer component container before the
' base form. The fields below are shared by the rest of the class: data tables, flags and strings
' that its members read and change while the form is open.
Imports System.Drawing.Text

Partial Public Class frmRepair
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls are created here before any other code can run against them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Cleanup happens only on an explicit dispose, and only if a component container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, base disposal still runs if component disposal throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項

    Public myFromID As String = "1107"
    Public PriByCustOrderID As String = ""
    Public PrileByCustOK As Boolean = False
    Public PribolEdit As Boolean = True
    Public PribolDel As Boolean = False
    ''' <summary>
    ''' Read once, when the form instance is constructed.
    ''' </summary>
    Dim O_PUC21 As String = Fun_Days.PuC21
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable
    Dim mydt4 As New DataTable
    Dim mydtdiff As New DataTable
    Dim prPrintStr As String = ""
    Dim myDataFlag As Int16 = 0
    Dim title1 As String = ""
    Dim mydtAllAR As New DataTable
    Dim tbx As New DataTable
    Dim tby As New DataTable
    Dim tbz As New DataTable
    Dim c自訂字形集合 As New Drawing.Text.PrivateFontCollection
    Dim c系統字形集合 As New Drawing.Text.InstalledFontCollection
    ''' <summary>
    ''' Temporary folder path, fixed when the form is constructed.
    ''' </summary>
    Dim c暫存資料夾 = My.Computer.FileSystem.SpecialDirectories.Temp
    Dim xdel As Boolean = False
    Dim load_pic_x As Integer = 0
    Dim dx_house As String = ""
    Dim dx_house_name As String = ""
    Dim PPC61 As String = "B"
    Dim leSeleLock As Boolean = False
    Dim od_del As Boolean = True
    Dim mydtill_Item_Edit As Boolean = False
    Dim mySaledtItem As New DataTable
    Dim myleHp As Boolean = False
    Dim edit_state1 As Boolean = False
    Public bol_del As Boolean = False
    Dim myA01indata As String = ""
    Dim my_autoadd As Boolean = False
    Dim my_whereTSQL As String = ""

End Class
