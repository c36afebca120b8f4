''' <summary>What the small report menus share: one button a report, each opening its screen with this menu as owner, and 關閉.</summary>
Public Class frmReportHub
    Inherits System.Windows.Forms.Form

    Private ReadOnly Panel1 As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .Padding = New Padding(12)}
    Friend WithEvents cmdClose As New Button With {.Name = "cmdClose", .Text = "關閉", .Size = New Size(160, 40)}

    Public Sub New()
        ClientSize = New Size(360, 240)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(Panel1)
    End Sub

    Private Sub frmReportHub_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        Panel1.Controls.Add(cmdClose)
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & fw(Text)
    End Sub

    ''' <summary>Adds the button text, which runs open.</summary>
    Protected Sub AddReport(ByVal text As String, ByVal open As Action)
        Dim b As New Button With {.Text = fw(text), .Size = New Size(160, 40)}
        AddHandler b.Click, Sub(s, a) open()
        Panel1.Controls.Add(b)
    End Sub

    ''' <summary>Shows report f as a dialog of this menu.</summary>
    Protected Sub ShowReport(ByVal f As Form)
        f.Owner = Me
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
