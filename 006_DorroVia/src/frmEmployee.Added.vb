<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEmployee
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Grid column indexes in the order ShowGrid selects its columns.
    ''' </summary>
    Private Const ColA01 As Short = 0, ColA02 As Short = 1, ColC01 As Short = 2, ColC04 As Short = 3, ColC26 As Short = 4,
                  ColC02 As Short = 5, ColC27 As Short = 6, ColC05 As Short = 7, ColC06 As Short = 8, ColC11 As Short = 9,
                  ColC15 As Short = 10, ColC22 As Short = 23

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf frmEmployee_Load
        AddHandler FormClosed, AddressOf frmEmployee_FormClosed
        AddHandler Resize, AddressOf frmEmployee_Resize
        AddHandler KeyUp, AddressOf frmEmployee_KeyUp
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Dim PrevResizeX As Long = 0
    Dim PrevResizeY As Long = 0

    ''' <summary>Cards are scanned as plain characters: the input language goes to an English one when one is installed.</summary>
    Private Sub key_en()
        For Each l As InputLanguage In InputLanguage.InstalledInputLanguages
            If l.Culture.TwoLetterISOLanguageName = "en" Then InputLanguage.CurrentInputLanguage = l : Exit For
        Next
    End Sub
End Class
