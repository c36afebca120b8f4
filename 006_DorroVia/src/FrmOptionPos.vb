' Declares part of a designer-generated partial Windows Forms class: labels, link labels, combo
' boxes, a picture box and a folder browser dialog, each held as a Friend WithEvents field so
' handlers can bind to it through Handles clauses. Two further OpenFileDialog variables are
' declared without New, so each stays Nothing until code assigns a dialog.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports EzTooL.clsEDCFirst
Imports EzTooL.clsEzPrint
Imports EINV.SDK
Imports EZTSlogic
Imports PrintTools
Imports EZTdwAES

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    'Windows Form 設計工具需要這個方法
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A WithEvents field is Nothing until an instance is assigned, and assigning a new instance
    ''' moves any Handles bindings from the old object to the new one.
    ''' </summary>
    Friend WithEvents LabC320 As System.Windows.Forms.Label
    Friend WithEvents LinkLabPA As System.Windows.Forms.LinkLabel
    Friend WithEvents LabPA As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This dialog is a component rather than a visible control and has no effect on the form's
    ''' layout.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel27 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC297 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC297 As System.Windows.Forms.Label
    Friend WithEvents ComboC298 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC298 As System.Windows.Forms.Label
    Friend WithEvents ComboC299 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC299 As System.Windows.Forms.Label
    Friend WithEvents ComboC372 As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents ComboC345 As System.Windows.Forms.ComboBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel29 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents ComboC321 As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC385 As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents ComboC397 As System.Windows.Forms.ComboBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents ComboC396 As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents LinkLabC950 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabC950 As System.Windows.Forms.Label
    Friend WithEvents ComboC950 As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabC951 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC951 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC951 As System.Windows.Forms.Label
    Friend WithEvents ComboC949 As System.Windows.Forms.ComboBox
    Friend WithEvents Label126 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level is Private. Without WithEvents, these dialogs' events can be wired only
    ''' through AddHandler, and reading either field before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Dim ofd As OpenFileDialog
    Dim ofd2 As OpenFileDialog

    '-------宣告一個變數接此matchid
End Class
