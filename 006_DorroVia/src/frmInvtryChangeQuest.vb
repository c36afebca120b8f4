''' <summary>
''' Modal pick list: gHelp gives the store and warehouse combos one value each, sets a date range
''' two months either side of Cdays, runs the form's query and shows the dialog. When it closes with
''' lReturn set, the chosen row goes to aRet and the filter used goes to aSelFlag.
''' </summary>
Public Class frmInvtryChangeQuest
    Private Sub frmInvtryChangeQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, ByVal rColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, ByVal rStore As String, ByVal rWh As String) As Boolean
        Text = cHname
        ComboListsNotDB(ComboA02, New String() {rStore & ""}, New String() {rStore & ""})
        ComboListsNotDB(ComboC13, New String() {rWh & ""}, New String() {rWh & ""})
        TxtC01L.Text = FormatDay(DateAdd(DateInterval.Month, -2, Cdays), "yyyy/MM/dd")
        TxtC01R.Text = FormatDay(DateAdd(DateInterval.Month, 2, Cdays), "yyyy/MM/dd")
        Try
            ShowData(fun_FormQuestSQL(Me, False))
            ShowDialog()
            ' aRet and aSelFlag keep what the caller passed unless lReturn is set, so callers must
            ' test the returned value before reading them.
            If lReturn Then
                GetRow(aRet)
                aSelFlag = New String() {TxtC01L.Text, TxtC01R.Text, txtKW.Text, ComboC13.SelectedValue & ""}
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
        End Try
        Return lReturn
    End Function

End Class
