' Declares the designer-side members of a Windows form: its child controls, two data tables,
' resize and state values, column position constants, and public fields that other code can set or
' read. The constructor builds the controls through InitializeComponent, and Dispose releases the
' component container before the base form cleans up.
Imports System.ComponentModel
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBOMMaterialOut
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still disposes even if releasing the
        ' components throws.
        Try
            ' The components field is Nothing when no container was created, so the check avoids a
            ' null reference; disposing is False when called from a finalizer, where managed
            ' objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TxtC10 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents ComboA02 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LKC09 As System.Windows.Forms.LinkLabel

    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0

    Private mydt1 As New DataTable
    Private mydt2 As New DataTable

    Private myDataFlag As Short = 0

    Private mycnStr As String

    Public PA01 As String = ""

    Public PItem As String = ""

    ''' <summary>
    ''' Column positions run from 0 to 16, each one higher than the last, so inserting a column
    ''' means shifting every later constant.
    ''' </summary>
    Private Const ColDL As Integer = 0
    Private Const ColImage As Integer = 1
    Private Const ColC01 As Integer = 2
    Private Const ColC02 As Integer = 3
    Private Const ColC02Name As Integer = 4
    Private Const ColC03 As Integer = 5
    Private Const ColC04 As Integer = 6
    Private Const ColUnit As Integer = 7
    Private Const ColC05 As Integer = 8
    Private Const ColC06 As Integer = 9
    Private Const Col批號 As Integer = 10
    Private Const Col有效日 As Integer = 11
    Private Const Col_GS3 As Integer = 12
    Private Const Col_GS4 As Integer = 13
    Private Const ColC07 As Integer = 14
    Private Const ColC08 As Integer = 15
    Private Const ColC08Name As Integer = 16
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    Public myFromID As String = "1101"

    Private load_pic_x As Integer = 0

    ''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public PriByReceivedID As String = ""
    Public PrileByReceivedOK As Boolean = False
    Public PribolEdit As Boolean = True

End Class
