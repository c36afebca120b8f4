' Holds the form's disposal logic, its constructor and the form-level state fields; the
' constructor builds the controls through InitializeComponent, and Dispose releases the components
' container before the base form cleans up.
Imports EzTooL.frmMailCard.MailDefines
Imports Aspose
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSMailSales
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base form is still disposed if releasing the container throws.
        Try
            ' The container is released only on explicit disposal, not from finalization, and is
            ' skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to this form.
    ''' </summary>
    Dim CLle As Boolean = False
    Dim mydt As New DataTable
    Dim AdoSER As ClassMSDB = Nothing
    Dim prtxtPhoto As String()
    Dim prtxtPhoto1 As String = ""
    ''' <summary>
    ''' Declared without New, so it stays Nothing until assigned.
    ''' </summary>
    Dim ofd As OpenFileDialog     '宣告開啟檔案物件
    Dim strfrm As String
    Dim strfrm_txt As String
    Dim strfrm_txt2 As String
    Dim strfrm_txt3 As String
    Dim strMailAdd As String
    Dim strFrmTit As String
    Dim intQty As Integer = 0
    ''' <summary>
    ''' Public, so code outside the form can read or replace this table.
    ''' </summary>
    Public Cdt As New DataTable
    Dim Cmaillog As New DataTable
    Dim bolAutoSend As Boolean
    Public SQLstring_main As String = ""
    Dim intOk As Integer = 0
    Dim intNo As Integer = 0
    Dim ComboT1_x As String = ""
    Dim comboT2_x As String = ""
    Dim txtT1_x As String = ""
    Dim txtT2_x As String = ""
    Dim txtT3_x As String = ""

    Dim mycnStr_X As String = ""
    Dim STRSQL_X As String

    Dim strBackTime As String
    Dim zi As Integer = 0

    Dim y_Sendemail As String
    Dim y_strTit As String
    Dim y_strBody As String
    Dim y_CNo As String
    Dim y_Sno As String
    Dim y_strfrm As String
    Dim slp_flag As Integer = 5

    Dim txtEmail_x As String = ""
    Dim txtUPW_x As String = ""

    Dim loop1 As Boolean = False

    Dim loopcount As Integer = 1

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
