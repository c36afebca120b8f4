' Declares the state of a Windows Forms dialog: its WithEvents controls, import counters, a data
' table, and a set of string fields that map column letters A through L to supplier fields. The
' constructor only builds the controls, and the Dispose override releases the component container
' before the base form cleans up. Everything here is per instance, so each opened form starts
' again from the initial values shown.
Imports System.Data.SqlClient
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSupplierInput
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents lets Handles clauses bind event handlers to these controls; assigning a
    ''' new control to a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblCount2 As System.Windows.Forms.Label
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents CheckCuID As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOPEN As System.Windows.Forms.CheckBox
    Friend WithEvents TL1 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents panSet As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnset As System.Windows.Forms.Button
    Friend WithEvents ComboEmail As System.Windows.Forms.ComboBox
    Friend WithEvents ComboTel As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboPhone As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents TL2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnIn As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErr As System.Windows.Forms.Label
    Friend WithEvents lblRt As System.Windows.Forms.Label
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxkind As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabOption As System.Windows.Forms.LinkLabel
    Friend WithEvents Ck1_自訂 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel

    Dim Y As Integer = 3
    Dim X2 As String
    Dim strErr As String
    Dim END1 As Boolean = False
    Dim cPrnNum As String

    Const nMaxLine As Integer = 46

    ''' <summary>
    ''' Created at declaration, so the table is never Nothing, even before any other code runs.
    ''' </summary>
    Dim dtC As New System.Data.DataTable

    ''' <summary>
    ''' Both counters start at zero for each new form instance.
    ''' </summary>
    Dim intErr As Integer = 0
    Dim intRight As Integer = 0
    Dim my_str_tbname As String = "TBA006"
    Dim MaxCol As String = "Z"
    ''' <summary>
    ''' Each Col_ field holds one column letter, assigned in sequence from A to K for the data
    ''' fields, with Col_errormsg at L. MaxCol is Z, which lies beyond all of them. The letters are
    ''' distinct, and changing one moves only that field.
    ''' </summary>
    Dim Col_廠商名稱 As String = "A"
    Dim Col_簡稱 As String = "B"
    Dim Col_聯絡人 As String = "C"
    Dim Col_電話 As String = "D"
    Dim Col_手機 As String = "E"
    Dim Col_傳真 As String = "F"
    Dim Col_Email As String = "G"
    Dim Col_地址 As String = "H"
    Dim Col_廠商代碼 As String = "I"
    Dim Col_備註 As String = "J"
    Dim Col_統一編號 As String = "K"
    Dim Col_errormsg As String = "L"

    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent returns, so any setup added to this
    ''' constructor must come after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees MyBase.Dispose runs even if disposing the container throws.
        Try
            ' The container is released only on an explicit dispose and only if it was ever
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
