''' <summary>
''' Opens a modal pick list over a query result and returns the chosen row's cell values plus the
''' filters the user left on screen. gHelp first loads each combo with one given value and a date
''' window, then fills the grid and waits on ShowDialog. It copies results into aRet and aSelFlag
''' only when lReturn comes back true.
''' </summary>
Public Class frmPurchaseQuest0

    Private Sub frmPurchaseQuest0_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' Shows the rows of rStr; Button1 searches again with this screen's filters. A double-clicked
    ''' row goes back in aRet(1..n), index 0 unused, and the filters in aSelFlag.
    ''' </summary>
    Public Function gHelp(ByVal cHname As Object, ByVal rStr As Object, ByRef cFname As Object, ByRef rColLen As Object, ByRef aRet As Object, ByRef aSelFlag As Object _
                          , Optional ByVal rStore As Object = "", Optional ByVal rWh As Object = "" _
                          , Optional ByVal a9 As Object = Nothing, Optional ByVal a10 As Object = Nothing, Optional ByVal a11 As Object = Nothing) As Boolean
        Text = cHname & ""
        ComboListsNotDB(ComboA02, New String() {rStore & ""}, New String() {rStore & ""})
        ComboListsNotDB(ComboC09, New String() {rWh & ""}, New String() {rWh & ""})
        ComboListsNotDB(ComboC06, New String() {"" & ""}, New String() {"" & ""})
        ' The window spans two months before and after Cdays. A Cdays that CDate rejects throws
        ' here, before the Try.
        TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -2, CDate(Cdays)), "yyyy/MM/dd")
        TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 2, CDate(Cdays)), "yyyy/MM/dd")
        Try
            ShowData(rStr & "")
            ShowDialog()
            If lReturn Then
                Dim ret(DataGridView1.ColumnCount) As String
                For i As Integer = 0 To DataGridView1.ColumnCount - 1
                    ret(i + 1) = DataGridView1.CurrentRow.Cells(i).Value & ""
                Next
                aRet = ret
                ' The slots hold both dates, the keyword, the warehouse value (an empty string
                ' when nothing is selected) and an empty fifth slot.
                aSelFlag = New String() {TxtC01L.Text, TxtC01R.Text, txtKW.Text, ComboC09.SelectedValue & "", ""}
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
        Return lReturn
    End Function

End Class
