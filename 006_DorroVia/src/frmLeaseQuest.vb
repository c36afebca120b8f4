''' <summary>
''' Lease search dialog: gHelp seeds the filters, loads the first results and shows the form
''' modally; on a confirmed choice it returns the chosen row and final filter values through its
''' ByRef arrays.
''' </summary>
Public Class frmLeaseQuest
    Private Sub frmLeaseQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        ' When titletype is set, the form's Name in brackets is put before the caption.
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, ByVal rColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal rStore As String, ByVal rC63 As String, ByVal bolDel As Boolean) As Boolean
        Text = cHname
        ' The combo holds only the caller's store value, as both text and value; & "" turns
        ' Nothing into an empty string.
        ComboListsNotDB(ComboA02, New String() {rStore & ""}, New String() {rStore & ""})
        ComboListsNotDB(ComboC63, New String() {rC63 & ""}, New String() {rC63 & ""})
        ' The default date window runs from two months before Cdays to two months after.
        TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -2, Cdays), "yyyy/MM/dd")
        TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 2, Cdays), "yyyy/MM/dd")
        LinkKW.Tag = "B" : ckDate.Checked = True
        Try
            ' The first query reads the filter controls just set above, so those steps must come
            ' first.
            ShowData(fun_FormQuestSQL(Me, False))
            ShowDialog()
            ' lReturn is read only after the modal dialog closes, so it reflects what happened
            ' while the dialog was open.
            If lReturn Then
                GetRow(aRet)
                ' Ten filter values in fixed order; the eighth is always "False".
                aSelFlag = New String() {TxtC01L.Text, TxtC01R.Text, ComboA02.SelectedValue & "", txtKW.Text, ComboC45.SelectedValue & "", ComboC63.SelectedValue & "", ComboSort.SelectedValue & "", "False", ckDate.Checked.ToString, LinkKW.Tag & ""}
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
        Return lReturn
    End Function

End Class
