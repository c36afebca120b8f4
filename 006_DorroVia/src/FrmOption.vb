' Declares controls for a Windows Forms form: labels, a text box, combo boxes and link labels,
' most named by a numeric code, plus an OpenFileDialog field and a ClassMSDB field. Because the
' class is Partial, these declarations merge with the rest of FrmOption into one class at compile
' time.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BarcodeLib.Barcode
Imports System.Web
Imports System.Net.Sockets

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmOption
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events. Controls are mostly paired
    ''' by a shared suffix, such as lblC910 with txtC910, or LabC950 with ComboC950.
    ''' </summary>
    Friend WithEvents lblC910 As System.Windows.Forms.Label
    Friend WithEvents txtC910 As System.Windows.Forms.TextBox
    Friend WithEvents lbl2C910 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelC910 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblC955 As System.Windows.Forms.Label
    Friend WithEvents ComboC955 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC954 As System.Windows.Forms.Label
    Friend WithEvents ComboC954 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC362 As System.Windows.Forms.ComboBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents ComboC952 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC952 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents ComboC402 As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel31 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabC950 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabC950 As System.Windows.Forms.Label
    Friend WithEvents ComboC950 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC951 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC951 As System.Windows.Forms.Label
    Friend WithEvents ComboC839 As System.Windows.Forms.ComboBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents LinkLabC951 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC949 As System.Windows.Forms.ComboBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents ComboC890 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC890 As System.Windows.Forms.Label
    Friend WithEvents ComboC947 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC947 As System.Windows.Forms.Label
    Friend WithEvents ComboC948 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC948 As System.Windows.Forms.Label
    Friend WithEvents ComboC919 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC919 As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private. It holds Nothing until it is assigned, so it must be created
    ''' before use.
    ''' </summary>
    Dim ofd As OpenFileDialog

    ''' <summary>
    ''' Also Private, and Nothing until assigned, so any call through it before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Dim AdoSer As ClassMSDB

End Class
