' Holds the shared field state and the construction and disposal of one part of the partial
' FrmOption form. Its fields are shared with the class's other parts, and the constructor builds
' the designer controls first.
Imports System.Data.SqlClient
Imports System.IO.File
Imports EzTooL.DBC
Imports EzTooL.PosFun

#Disable Warning BC42353 ' 非同步函式 'FrmOption_Load' 缺少 'Await' 運算子，會以同步方式執行。請考慮使用 'Await' 運算子來等候非封鎖 API 呼叫，或使用 'Await Task.Run(...)' 等候背景執行緒。
Partial Public Class FrmOption
    Inherits System.Windows.Forms.Form

    Public auto_index As String = ""
    Public proi As Integer = 0
    Dim prleFromOK As Boolean = False
    Dim prtxtPhoto As String = ""
    Dim msg1 As Integer = 0
    ''' <summary>
    ''' Created with the form, so this table is never Nothing.
    ''' </summary>
    Dim proid_tb As New DataTable
    Dim prileC11 As Boolean = False

    Public myFromID As String = "1000"

    Public SHOW_BIG As Boolean = False

    Dim myC06 As String = ""
    Dim myC09 As String = ""
    Dim sC43 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項

End Class
