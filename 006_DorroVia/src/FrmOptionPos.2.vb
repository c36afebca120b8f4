' Holds the form's fields with their starting values, builds its controls on construction, and on
' disposal releases designer-created components before the base Form disposes itself.
Partial Public Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Dim prleFromOK As Boolean = False
    Dim prtxtPhoto As String = ""
    Dim prtxtPhoto2 As String = ""
    Public auto_index As String = ""
    Dim msg2 As Integer = 0
    Dim prileC11 As Boolean = False

    Public myFromID As String = "1065"
    Private sC43 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose; when disposing is False,
            ' managed objects are left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
