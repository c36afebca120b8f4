' The date picker that ShowHelp.SelectDate opens: a month calendar, OK, and (OpCancelVs) a button that clears the date.
Public Class UseDate
    Inherits Form
    Private WithEvents Calendar1 As New MonthCalendar With {.MaxSelectionCount = 1, .Location = New Point(8, 8)}
    Private WithEvents ButtonOK As New Button With {.Text = "確定", .Size = New Size(80, 30)}
    Private WithEvents ButtonClear As New Button With {.Text = "清除", .Size = New Size(80, 30)}
    Private CheckAll As New CheckBox With {.Text = "勾選整批", .AutoSize = True}
    ''' <summary>
    ''' Only the two button handlers set these fields. If the dialog is closed by its frame, done
    ''' stays False and the caller's rDate is left unchanged.
    ''' </summary>
    Private picked As String, done As Boolean

    Public Sub New()
        Text = "日期" : FormBorderStyle = FormBorderStyle.FixedDialog : MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent : KeyPreview = True
        Controls.Add(Calendar1)
        ' The button row sits 8 pixels below the calendar. The width follows whichever reaches
        ' further right, the calendar or the check box.
        Dim y As Integer = Calendar1.Bottom + 8
        ButtonOK.Location = New Point(8, y) : ButtonClear.Location = New Point(96, y) : CheckAll.Location = New Point(184, y + 6)
        Controls.AddRange({ButtonOK, ButtonClear, CheckAll})
        ClientSize = New Size(Math.Max(Calendar1.Right, CheckAll.Right) + 8, y + 38)
        AcceptButton = ButtonOK
    End Sub

    ''' <summary>Shows the calendar at cKeyIn; rDate gets the day picked (yyyy/MM/dd) or "" when cleared. False when closed without either.</summary>
    Public Function SelectFormDate(ByVal cKeyIn As String, ByRef rDate As String, ByVal strUser As String, ByVal OpCancelVs As Boolean, ByRef le勾選整批 As Boolean) As Boolean
        ' Text that is not a date leaves the calendar on its default day.
        If IsDate(cKeyIn) Then Calendar1.SetDate(CDate(cKeyIn))
        If strUser <> "" Then Text &= " " & strUser
        ButtonClear.Visible = OpCancelVs
        CheckAll.Checked = le勾選整批
        ' fw runs after strUser is appended, so it sees the whole title.
        Text = fw(Text) : ButtonOK.Text = fw(ButtonOK.Text) : ButtonClear.Text = fw(ButtonClear.Text) : CheckAll.Text = fw(CheckAll.Text)
        ShowDialog()
        If done Then rDate = picked : le勾選整批 = CheckAll.Checked
        Return done
    End Function

    ''' <summary>
    ''' Because DateSelected is also handled, choosing a day closes the dialog at once. With
    ''' InvariantCulture the separators are always slashes.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click, Calendar1.DateSelected
        ' Hide ends ShowDialog's modal loop, so SelectFormDate can read picked.
        picked = Calendar1.SelectionStart.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) : done = True : Hide()
    End Sub
    Private Sub ButtonClear_Click(sender As Object, e As EventArgs) Handles ButtonClear.Click
        picked = "" : done = True : Hide()
    End Sub
End Class
