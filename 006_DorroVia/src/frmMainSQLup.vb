''' <summary>
''' An upgrade screen. On load it shows the running product version, and clicking the link label
''' passes the fixed download address held in strURL to GetWeb.
''' </summary>
Public Class frmMainSQLup
    Dim strURL As String = "http://downloads.example/files/"

    ''' <summary>
    ''' Shows the running version; the link opens the download page of the newest one.
    ''' </summary>
    Private Sub frmMainSQLup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("軟體升級")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
        ' AutoSize lets the label grow to fit the translated prefix and the version text.
        LabelVer.AutoSize = True
        ' Application.ProductVersion is read from the assembly's version attributes, so the label
        ' always shows the version of the build that is running.
        LabelVer.Text = fw("目前版本") & " " & Application.ProductVersion
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        GetWeb(strURL)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
