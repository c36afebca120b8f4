' Declares the controls of a Windows Forms dialog: text boxes, check boxes, combo boxes, labels,
' link labels and two buttons, along with a print count, a lines-per-page constant and a public
' string field. The constructor runs InitializeComponent, and Dispose releases the component
' container before handing off to the base form. The serial-port, file-system and SQL Server
' client imports are for the rest of the class.
Imports System.IO.Ports
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Data.SqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class prnSaleItemList
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls with Handles clauses. Friend lets
    ''' other code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtC As System.Windows.Forms.TextBox
    Friend WithEvents LabC As System.Windows.Forms.Label
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents lblC02 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TxtSupplier As System.Windows.Forms.TextBox
    Friend WithEvents ckCosts As System.Windows.Forms.CheckBox
    Friend WithEvents LabWarehouse As System.Windows.Forms.Label
    Friend WithEvents ComboWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents ckPrnPs As System.Windows.Forms.CheckBox
    Friend WithEvents ckPrnS As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CkprnTBB005 As System.Windows.Forms.CheckBox
    Friend WithEvents TxtType As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabType As System.Windows.Forms.LinkLabel
    Friend WithEvents CkMemo As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Txtitem2 As System.Windows.Forms.TextBox
    Friend WithEvents CombobarCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Comboinv As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxkind As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtWH As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabTypeWH As System.Windows.Forms.LinkLabel
    Friend WithEvents CKMessage As System.Windows.Forms.CheckBox

    Dim cPrnNum As String           '記錄列印的張數
    Const nMaxLine As Integer = 46  '列印的每頁行數
    ''' <summary>
    ''' Starts as an empty string, so reads before any assignment get "" rather than Nothing.
    ''' </summary>
    Public hw1 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' The component container is released only on an explicit Dispose (disposing True) and
            ' only when it exists. The finalizer path leaves it alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
