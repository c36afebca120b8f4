Public Class frmCusomerQuest
    Dim lReturn As Boolean = False
    Dim cQuery As String = "", cTitles() As String = Nothing
    ' The spend range bounds the total spent (C35, "0") or the number of purchases (C49, "1").
    Dim sType As String = "0"
    Private Sub frmCusomerQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
    End Sub

    ''' <summary>
    ''' The customer query: lists the rows of cnStr (the caller's SQL, whose ' where 1=0 ' gives way to the conditions keyed above
    ''' the grid) under the titles cFname(1..), searched at once when a keyword a9 or a starting customer code a12 is passed.
    ''' On 確定 with a row picked, aRet(1..) get its columns in order (1 the code, 2 the name) and aSelFlag(1..22) the conditions,
    ''' where the customer screen's 查詢 reads them.
    ''' </summary>
    Public Function gHelp(ByVal cHname As Object, ByVal cnStr As Object, ByRef cFname As Object, ByRef rColLen As Object, ByRef aRet As Object, ByRef aSelFlag As Object, Optional ByVal a7 As Object = Nothing, Optional ByVal a8 As Object = Nothing, Optional ByVal a9 As Object = Nothing, Optional ByVal a10 As Object = Nothing, Optional ByVal a11 As Object = Nothing, Optional ByVal a12 As Object = Nothing) As Boolean
        lReturn = False
        Text = cHname & ""
        cQuery = Replace(cnStr & "", " where 1=0 ", " where 1=1 ") : cTitles = cFname
        Try
            ComboLists(ComboC24, funEmpSql_1("", PuWarehouse, True, "", 1), "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ComboLists(ComboC42, " select a.a01 as cNo, a.c01 as cText from tba011PrTy a where a.C01<>'' order by a.a01 ", "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
        ComboListsNotDB(ComboC32, New String() {"", "Y"}, New String() {fw("正常"), fw("作廢")})
        ComboC32.SelectedValue = ""
        txtKW.Text = Trim(a9 & "") : TxtA01L.Text = Trim(a12 & "")
        If txtKW.Text <> "" OrElse TxtA01L.Text <> "" Then Button5.PerformClick()
        ShowDialog()
        If Not (lReturn AndAlso frmPickList.PickToArray(DataGridView1, aRet)) Then Return False
        Dim conditions() As String = {"", TxtA01L.Text, "", TxtC08.Text, TxtC07.Text, TxtC02.Text, TxtC01.Text, "", ComboC24.SelectedValue & "",
            TxtC04L.Text, TxtC04R.Text, TxtC17.Text, TxtC15.Text, TxtC20.Text, ComboC42.SelectedValue & "", ComboC32.SelectedValue & "",
            txtC35L.Text.Trim, txtC35R.Text.Trim, txtKW.Text.Trim, ckDate.Checked.ToString, txtD1.Text.Trim, txtD2.Text.Trim, sType}
        If aSelFlag Is Nothing OrElse UBound(aSelFlag) < 22 Then ReDim Preserve aSelFlag(22)
        For i As Integer = 1 To 22
            aSelFlag(i) = conditions(i)
        Next
        Return True
    End Function

    ''' <summary>查詢: the customers of the caller's SQL that meet each condition keyed, as the customer screen's 查詢 applies them.</summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim w As String = " and C32=?", values As New List(Of Object) From {ComboC32.SelectedValue & ""}
        Dim likeAny = Sub(value As String, cols As String)
                          If value.Trim = "" Then Exit Sub
                          w &= " and (" & String.Join(" or ", Split(cols, ",").Select(Function(c) c & " like ?")) & ")"
                          values.AddRange(Split(cols, ",").Select(Function(c) CObj("%" & value.Trim & "%")))
                      End Sub
        Dim between = Sub(col As String, lo As String, hi As String)
                          w &= " and " & col & " between ? and ?" : values.Add(lo) : values.Add(hi)
                      End Sub
        likeAny(TxtA01L.Text, "A01") : likeAny(TxtC08.Text, "C08,C09") : likeAny(TxtC07.Text, "C07") : likeAny(TxtC02.Text, "C02,C03")
        likeAny(TxtC01.Text, "C01,C36,C37") : likeAny(TxtC17.Text, "C17") : likeAny(TxtC15.Text, "C15,C47") : likeAny(TxtC20.Text, "C20,C40,C41")
        likeAny(txtKW.Text, "C02,A01,C03,C07,C08,C09,C01,C36,C37,C17,C20,C40,C41,C15,C47,C14,C19,C22,C43,C44")
        If ComboC24.SelectedValue & "" <> "" Then w &= " and C24=?" : values.Add(ComboC24.SelectedValue & "")
        If Trim(ComboC42.SelectedValue & "") <> "" Then w &= " and C42=?" : values.Add(If(Trim(ComboC42.SelectedValue & "") = "0", "", ComboC42.SelectedValue & ""))
        If TxtC04L.Text.Trim <> "" AndAlso TxtC04R.Text.Trim <> "" Then between("right(C04,5)", TxtC04L.Text.Trim, TxtC04R.Text.Trim)
        If IsNumeric(txtC35L.Text.Trim) AndAlso IsNumeric(txtC35R.Text.Trim) Then between(If(sType = "1", "C49", "C35"), txtC35L.Text.Trim, txtC35R.Text.Trim)
        If txtD1.Text.Trim <> "" AndAlso txtD2.Text.Trim <> "" Then between(If(ckDate.Checked, "left(C53,10)", "left(C52,10)"), txtD1.Text.Trim, txtD2.Text.Trim)
        frmPickList.ShowQuery(Me, DataGridView1, cQuery & w & " order by A01", cTitles, values.ToArray)
    End Sub

    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        If e.KeyChar = Chr(13) Then Button5.PerformClick()
    End Sub

    ''' <summary>The spend range bounds either the total spent (累計消費金) or the number of purchases (累計消費次).</summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        sType = If(sType = "0", "1", "0")
        LinkLabel2.Text = fw(If(sType = "0", "累計消費金", "累計消費次"))
    End Sub

    ''' <summary>Ticked, the date range is on the last change (C53) instead of the creation (C52).</summary>
    Private Sub ckDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckDate.CheckedChanged
        ckDate.Text = fw(If(ckDate.Checked, "修改日期", "建立日期"))
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        lReturn = True
        Close()
    End Sub
End Class
