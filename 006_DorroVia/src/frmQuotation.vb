' Declares the quotation form's designer controls and form-level fields: toolbar buttons, a C90
' label, link and text box, print buttons on an output panel, item-grid column positions, a file
' dialog and font fields.
Imports EZTDLL.CLASS001
Imports MessagingToolkit.QRCode.Codec
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop '匯入此NameSpace
Imports EZInvoice.FORM
Imports EINV.SDK

Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports EZRpWork.Report1

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQuotation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this partial class bind directly to these
    ''' controls' events.
    ''' </summary>
    Friend WithEvents cmdInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabC90 As System.Windows.Forms.Label
    Friend WithEvents LinkLabC90 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC90 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TxtIn As System.Windows.Forms.TextBox
    Friend WithEvents CReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents panOut1 As System.Windows.Forms.Panel
    Friend WithEvents cmdpr2 As System.Windows.Forms.Button
    Friend WithEvents cmdpr3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button

    Dim mycnStr As String
 
    ''' <summary>
    ''' Being Const, positions 9 and 10 are compiled into referencing code, so callers must be
    ''' rebuilt after a change.
    ''' </summary>
    Public Const ItemCol批號 As Integer = 9
    Public Const ItemCol有效日 As Integer = 10

   ''' <summary>
   ''' Declared without New, so it stays Nothing until assigned.
   ''' </summary>
   Dim ofd As OpenFileDialog '開啟檔案


    '字型 '20210324--START
#Region "# 設定物件 "
    Private mainFont As Font
    Private mainFont1 As Font
    Private mainFont2 As Font
    ''' <summary>
    ''' The byte array and font family sit beside the Font fields, sharing the form's lifetime.
    ''' </summary>
    Private c字形檔陣列 As Byte()
    Private c輸出字形 As FontFamily
#End Region

End Class
