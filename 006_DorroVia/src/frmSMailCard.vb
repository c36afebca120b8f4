' Declares the designer half of a form: its state fields, a constructor that builds the controls,
' and disposal of the component container.
Imports System
Imports System.Net.Mail
Imports System.Net.Mime
Imports System.Web
Imports System.Security.Cryptography
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSMailCard
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Dim CLle As Boolean = False
    ''' <summary>
    ''' mydt and Cdt are created with the form, so code that uses them never finds Nothing.
    ''' </summary>
    Dim mydt As New DataTable
    Dim AdoSER As ClassMSDB = Nothing
    Dim prtxtPhoto As String()
    Dim ofd As OpenFileDialog
    '20201013
    Dim strfrm As String
    Dim strfrm_txt As String
    Dim strfrm_txt2 As String
    Dim strfrm_txt3 As String
    Dim strA01 As String
    Dim strMailAdd As String
    Dim strFrmTit As String
    Dim intQty As Integer = 0
    Dim Cdt As New DataTable
    Dim bolAutoSend As Boolean 'iocSendMsgToMail 自動訊息發送設定

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not from a finalizer, and only
            ' when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally, the base Form disposal still runs when disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
'20201216,'20201120,20200304,20210224
