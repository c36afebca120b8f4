''' <summary>
''' Query dialog that seeds ComboC09, ComboC32 and ComboC06 with one entry each and a date range
''' around Cdays, then loads its rows and waits modally. After a confirmed close it returns the
''' chosen row and the filters used; rFlag only passes through to the caller.
''' </summary>
Public Class frmBOMQuest
    Private Sub frmBOMQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, ByVal rColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal rFlag As String, ByVal rC09 As String, ByVal rC32 As String, ByVal rC06 As String) As Boolean
        Text = cHname
        ' Each combo gets one value/text entry; & "" makes a Nothing argument an empty string.
        ComboListsNotDB(ComboC09, New String() {rC09 & ""}, New String() {rC09 & ""})
        ComboListsNotDB(ComboC32, New String() {rC32 & ""}, New String() {rC32 & ""})
        ComboListsNotDB(ComboC06, New String() {rC06 & ""}, New String() {rC06 & ""})
        ' The start date is two months before Cdays and the end date two months after.
        TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -2, Cdays), "yyyy/MM/dd")
        TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 2, Cdays), "yyyy/MM/dd")
        Try
            ShowData(fun_FormQuestSQL(Me, False))
            ' ShowDialog blocks until the form closes, so lReturn reflects the user's choice on
            ' the next line.
            ShowDialog()
            If lReturn Then
                GetRow(aRet)
                ' The order is from date, to date, keyword, ComboC09, ComboC32, then rFlag
                ' unchanged. ComboC06 is seeded but not returned.
                aSelFlag = New String() {TxtC01L.Text, TxtC01R.Text, txtKW.Text, ComboC09.SelectedValue & "", ComboC32.SelectedValue & "", rFlag}
            End If
        Catch ex As Exception
            ' A failure in loading or in the dialog is shown, and lReturn is returned as it
            ' stands.
            ShowMsg(Me, ex, Err, "")
        End Try
        Return lReturn
    End Function

End Class
