' Declares the designer-managed part of a Windows Forms dialog: its controls, the per-instance
' fields it keeps, its constructor and its disposal. The constructor calls InitializeComponent to
' build the controls, and Dispose releases the components container along with the base form.
Imports System.Net.Mail
Imports EzTooL.mail2
Imports EzTooL.ClassMicrosoft

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSMailMsg
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if releasing the container throws;
        ' components is only touched when disposing is True.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtC175 As System.Windows.Forms.TextBox
    Friend WithEvents txtC174 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ckEzSend As System.Windows.Forms.CheckBox
    Friend WithEvents ComboM6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboM5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSendInvTest As System.Windows.Forms.Button
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel

    Private CLle As Boolean = False
    Dim mydt As New DataTable
    Dim AdoSER As ClassMSDB = Nothing
    Dim prtxtPhoto As String = ""
    Dim ofd As OpenFileDialog
    Dim myOtName As String = "xls"
    Dim myOtDNO As String = ""
    ''' <summary>
    ''' String fields declared without an initialiser, like these, start as Nothing rather than an
    ''' empty string.
    ''' </summary>
    Dim strfrm As String
    Dim strfrm_txt As String
    Dim strfrm_txt2 As String
    Dim strfrm_txt3 As String
    Dim strA01 As String
    Dim strA03 As String = "0"
    Dim strMailAdd As String
    Dim strFrmTit As String
    Dim intQty As Integer = 0
    ''' <summary>
    ''' Holds file extensions in one string, separated by the full-width 、 character rather than a
    ''' comma, so any split must use that character.
    ''' </summary>
    Dim gmail_err_file As String = ".ade、.adp、.bat、.chm、.cmd、.com、.cpl、.exe、.hta、.ins、.isp、.jse、.lib、.lnk、.mde、.msc、.msp、.mst、.pif、.scr、.sct、.shb、.sys、.vb、.vbe、.vbs、vxd、.wsc、.wsf、.wsh"

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before anything uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
