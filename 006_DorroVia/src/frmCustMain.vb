' Declares a Windows Forms form whose designer-generated part holds its child controls as
' WithEvents fields, disposes its component container, and carries per-form state such as a
' connection string, several DataTables, flags and counters. The constructor does nothing but call
' InitializeComponent, and Dispose frees the component container only on an explicit dispose
' before always passing control to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCustMain
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form dispose still runs if disposing the container
        ' throws.
        Try
            ' Managed components are released only when disposing is True, meaning an explicit
            ' Dispose call rather than finalization; the Nothing check avoids a null dereference
            ' when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal releases the form's window handle and child controls, so it runs last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents LabB4 As System.Windows.Forms.Label
    Friend WithEvents LabB3 As System.Windows.Forms.Label
    Friend WithEvents LabC4 As System.Windows.Forms.Label
    Friend WithEvents txtPhoto_A As System.Windows.Forms.TextBox
    Friend WithEvents LKPID_A As System.Windows.Forms.LinkLabel
    Friend WithEvents PicItem_A As System.Windows.Forms.PictureBox
    Friend WithEvents LabC1 As System.Windows.Forms.Label
    Friend WithEvents LabC3 As System.Windows.Forms.Label
    Friend WithEvents TxtC31 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' DataRepeater comes from the Visual Basic Power Packs library, which must be referenced for
    ''' this form to compile.
    ''' </summary>
    Friend WithEvents DataRepeater2 As Microsoft.VisualBasic.PowerPacks.DataRepeater
    Friend WithEvents lblB3 As System.Windows.Forms.Label
    Friend WithEvents lblB5 As System.Windows.Forms.Label
    Friend WithEvents lblB1 As System.Windows.Forms.Label
    Friend WithEvents LabB2 As System.Windows.Forms.Label
    Friend WithEvents LabB5 As System.Windows.Forms.Label
    Friend WithEvents LabB1 As System.Windows.Forms.Label
    Friend WithEvents lblWHN As System.Windows.Forms.Label
    Friend WithEvents lblWHN_ID As System.Windows.Forms.Label
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataRepeater3 As Microsoft.VisualBasic.PowerPacks.DataRepeater
    Friend WithEvents lblC3 As System.Windows.Forms.Label
    Friend WithEvents lblC2 As System.Windows.Forms.Label
    Friend WithEvents lblC1 As System.Windows.Forms.Label
    Friend WithEvents LabC2 As System.Windows.Forms.Label
    Friend WithEvents PicItem As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lkTrack As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabC4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblC6 As System.Windows.Forms.Label
    Friend WithEvents LabC6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabCustMsg As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents cmd2 As System.Windows.Forms.Button
    Friend WithEvents cmd1 As System.Windows.Forms.Button
    Friend WithEvents cmd3 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblX As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Dim at class level makes these fields Private, and both start at 0.
    ''' </summary>
    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0

    Private myDataFlag As Short = 0
    Private mycnStr As String

    Private ofd As OpenFileDialog

    ''' <summary>
    ''' Public fields such as tb1, xi, P1, aRets and the flags below can be read and changed by any
    ''' code holding the form instance.
    ''' </summary>
    Public tb1 As New DataTable
    Public xi As Integer = 0

    Private lRetFlag As String

    Private sel_in_custID As String = ""
    ''' <summary>
    ''' Each DataTable is created along with the form, so these fields start as empty tables rather
    ''' than Nothing.
    ''' </summary>
    Private mydt1 As New DataTable
    Private mydt2 As New DataTable
    Private mydt3 As New DataTable
    Private mydt3_Item As New DataTable
    Private mydt3_Type As New DataTable

    Private Const ColImage As Integer = 0
    Public P1 As Integer

    Public pubA01 As String
    Private myFromID As String = "1072"

    Private load_pic_x As Integer = 0
    ''' <summary>
    ''' The three bind flags start True, while qry1 further down starts False.
    ''' </summary>
    Private bolRP3dBind As Boolean = True
    Private bolRP2dBind As Boolean = True
    Private bolRP1dBind As Boolean = True

    Private allsale1 As Double
    Private douTotalS As Double = 0
    Private qry1 As Boolean = False
    Public aRets As String() = Nothing

    Public mouse_flg As Boolean = False
    Public main_index As Integer = 0
    Public reload1 As Boolean = False
    Public all_hw As Boolean = True


    Private datetype As String = ""
    Private now_hw As String = ""
    ''' <summary>
    ''' This field name mixes Latin and CJK characters and must be spelled exactly wherever it is
    ''' referenced.
    ''' </summary>
    Private s_msg購買日 As String = ""

    ''' <summary>
    ''' In Visual Basic, field initializers run before the constructor body, so every field above
    ''' already holds its starting value when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
