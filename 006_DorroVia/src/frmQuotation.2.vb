' Holds the quotation form's shared state: its form number, permission and lock flags, working
' DataTables, font collections and fixed column positions for two grids. Field initializers run
' before the constructor body, so every table and collection here exists before
' InitializeComponent builds the controls.
Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Public myFromID As String = cFormNo

    Private O_PUC21 As String = PuC21

    Dim leDaBiCo_dg2 As Boolean = True
    Dim leDBBiCo_dg2_Scroll As Boolean = True
    Dim leSeleLock As Boolean = False
    Public PriByCustOrderID As String = ""
    Public PribolEdit As Boolean = True
    Private PribolDel As Boolean = True
    Private PribolAdd As Boolean = True

    '*******************************************************
    Dim PrevResizeX As Long = 0, PrevResizeY As Long = 0
    ''' <summary>
    ''' The four tables are created empty with the form and are shared by every method of this
    ''' partial class that fills or reads them.
    ''' </summary>
    Dim mydt1 As New DataTable
    Dim mydt2 As New DataTable
    Dim mydt3 As New DataTable
    Dim mydt4 As New DataTable

    Dim prPrintStr As String = "", myDataFlag As Int16 = 0
    Private Const cFormNo As String = "1051"
    Private title1 As String = ""

    'myDataFlag 0:表示新增
    '           1:表示未結案的資料確認
    '           2:表示已結案的資料確認

    Public ColC01 = 1, ColC01Name = 2, ColC02 = 3
    Public ColC03 = 4, ColC07 = 5, ColC09 = 6, ColC10 = 7
    Public ColC15 = 8, ColC15Name = 9
    Public ColC17 = ItemCol有效日, ColC04 = 11, ColC04Name = 12
    ''' <summary>
    ''' ColC20 is 15 and ColC22 is 17, so no name in this list maps to index 16. The indexes are
    ''' positional, so reordering grid columns means updating these values.
    ''' </summary>
    Public ColC18 = 13, ColC19 = 14, ColC20 = 15, ColC22 = 17, ColC23 = 18, ColA03 = 19, ColFlag = 20
    Public ColDefAmt = 21, ColC43 = 22

    Public ItemColDL = 0, ItemColImage = 1, ItemColC01 = 2, ItemColC01Name = 3, ItemColC02 = 4, ItemColUnit = 5, ItemColC03 = 6, ItemColC04 = 7, ItemColC06 = 8
    ''' <summary>
    ''' Item grid indexes jump from 8 to 11 here, leaving positions 9 and 10 unnamed in this list.
    ''' </summary>
    Public ItemColC07 = 11, ItemColC08 = 12, ItemColC10 = 13
    Public ItemColC05 = 14, ItemColC05Name = 15
    Public ItemColkindid = 16, ItemColstaffp = 17
    Public ItemColC11 = 18, ItemColC12 = 19, ItemColC13 = 20, ItemColC14 = 21, ItemColC15 = 22, ItemColC16 = 23, ItemColA03 = 24, ItemColFlag = 25
    Public ItemColC17 = 26, ItemColC17List = 27
    Public ItemColINV = 28, ItemColPur = 29, ItemColOrd = 30
    Public ItemColDefAmt = 31
    Public ItemColC19 = 32, ItemColC20 = 33, ItemColC21 = 34, ItemColC22 = 35, ItemColC23 = 36, ItemColC24 = 37, ItemColC25 = 38, ItemColC02Old = 39
    Public ItemColfree = 40, ItemColunINV = 41, ItemColunOrd = 42, ItemColunPur = 43
    Public ItemColDisType = 44, ItemColDisCode = 45, ItemColDisDelID = 46, ItemColDedPoint = 47

    Private tbx As New DataTable
    Private tby As New DataTable
    Private tbz As New DataTable


    Private c自訂字形集合 As New Drawing.Text.PrivateFontCollection
    Private c系統字形集合 As New Drawing.Text.InstalledFontCollection
    ''' <summary>
    ''' The temporary-folder path is read once, when the form is constructed.
    ''' </summary>
    Private c暫存資料夾 = My.Computer.FileSystem.SpecialDirectories.Temp
    Private load_pic_x As Integer = 0
    Private dx_house As String = ""
    Private dx_house_name As String = ""
    Private PPC61 As String = "B"
    Dim my_whereTSQL As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
