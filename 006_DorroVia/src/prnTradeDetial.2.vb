' Collects the filters for a transaction detail report (branch, date range, entry clerk, payment
' method and customer) and then records the search and prints it. The Load handler fills the combo
' boxes and sets the defaults. Button1 joins the chosen filters into a "|"-separated summary,
' passes it to ReportSearch and then calls subPrn2.
Partial Public Class prnTradeDetial
    Inherits System.Windows.Forms.Form

    Private Sub prnCusomerItemList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means this instance can't be shown again, so a new form is needed
        ' each time.
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TxtDay1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay1.DoubleClick
        TxtDay1.Text = ShowHelp.SelectDate(TxtDay1.Text, "", False, False, False)
    End Sub

    Private Sub TxtDay2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDay2.DoubleClick
        TxtDay2.Text = ShowHelp.SelectDate(TxtDay2.Text, "", False, False, False)
    End Sub

    Private Sub prnCusomerItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon
        ' The "[Name]" prefix is added only when Fun_Days.titletype is true, and Button1_Click
        ' strips it again before logging the title.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Me.Text & fw(" [依單據]")
        SetFontSize(Me)

        Dim Sql As String

        Call ComboLists(ComboWarehouse, fun_ComboWarehouseTSQL("B"), "", {""}, {pub_全據點}, LabWarehouse, Nothing, Nothing, Nothing)
        Call fun_comboAutoWith(Me.CreateGraphics, ComboWarehouse)

        Sql = " select A01 as cNo,C01 as cText "
        Sql = Sql & String.Format(" from TBB009AC Where A01 not in ('{0}') ", "00000")
        Sql = Sql & " order by A01"

        Call ComboLists(ComType, Sql, "Space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' The default range runs from the first day of the month of Cdays through Cdays itself.
        TxtDay1.Text = FormatDay(Cdays, "yyyy/MM/01")
        TxtDay2.Text = Cdays

        TxtDay1.BackColor = SelectColor
        TxtDay2.BackColor = SelectColor
        TxtC.BackColor = SelectColor

        ComboEmp.BackColor = UnLockColor
        ComType.BackColor = UnLockColor

        LabC.Text = ""

        ' The cost checkbox appears, already ticked, only when PuUC06 is "Y".
        If PuUC06 <> "Y" Then
            ckCosts.Visible = False
        Else
            ckCosts.Visible = True
            ckCosts.Checked = True
        End If

        If PuC109 = "B" Then
            LinkLabTypeWH.Visible = False
        End If

        If PuC141 = "B" Then
            ckCosts.Text = "列印成本相關(不含販券成本)"
        Else
            ckCosts.Text = "列印成本相關"
        End If

        ' The employee list is built from ComboWarehouse, so that combo must already be filled by
        ' the call above.
        Call ComboLists(ComboEmp, funEmpSql("A", ComboWarehouse, True, "", 0), "space", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ms_ttf(Me, "微軟正黑體")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sOutStr As String

        Try

            sOutStr = ""
            If ComboWarehouse.Visible Then sOutStr = sOutStr & "據點:" & ComboWarehouse.Text & "|"
            sOutStr = sOutStr & "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
            sOutStr = sOutStr & "打單人員:" & ComboEmp.Text & "|"
            sOutStr = sOutStr & "收款方式:" & ComType.Text & "|"
            If TxtC.Text.Trim <> "" Then sOutStr = sOutStr & "顧客:" & TxtC.Text & " " & LabC.Text & "|"

            ' The date, clerk and payment parts are always added, so the string always ends in "|"
            ' and this trims exactly that separator.
            If sOutStr.Trim <> "" Then sOutStr = sOutStr.Substring(0, sOutStr.Length - 1)

            Call ReportSearch(Me.Name, Me.Text.Replace("[" & Me.Name & "]", ""), sOutStr)

            subPrn2()

        Catch ex As Exception
            ' An exception from either the logging or the printing is reported through ShowMsg
            ' rather than propagated.
            Call ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub

End Class
