Partial Public Class prnARLIst
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the receivables listing modally for one customer and date range, as
    ''' prnARListP2.gHelp does; byPrnType is the print type the list starts on.
    ''' </summary>
    Public Function gHelp(ByVal by顧客ID As String, ByVal by顧客名稱 As String, ByVal bysDate As String, ByVal byeDate As String, Optional ByVal leOverdue As Boolean = False, Optional ByVal byPrnType As String = "1") As Boolean
        my顧客ID = by顧客ID
        my顧客名稱 = by顧客名稱
        mysDate = bysDate
        myeDate = byeDate
        myleOverdue = leOverdue
        myDef_ComboPrnType = byPrnType
        Me.ShowDialog()
        Return True
    End Function


    ''' <summary>The report's filters as "label:value|..." for ReportSearch: store, dates, customer or supplier, keyword and print modes.</summary>
    Private Sub prnSelectmsg(ByRef cWhere As String)
        cWhere = ""
        If ComboWarehouse.Visible Then cWhere &= "據點:" & ComboWarehouse.Text & "|"
        If TxtDay1.Visible Then cWhere &= "日期區間:" & TxtDay1.Text & "~" & TxtDay2.Text & "|"
        If rbC02.Visible AndAlso rbC02.Checked Then cWhere &= "廠商|" & If(txtC02.Text.Trim <> "", "廠商:" & txtC02.Text & " " & LabC02.Text & "|", "")
        If rbC04.Visible AndAlso rbC04.Checked Then cWhere &= "顧客|" & If(txtC04.Text.Trim <> "", "顧客:" & txtC04.Text & " " & LabC04.Text & "|", "")
        If txtKW.Text.Trim <> "" Then cWhere &= "關鍵字:" & txtKW.Text & "|"
        If ckPrnPs.Checked OrElse cKprn0.Checked Then cWhere &= "列印模式:" & If(ckPrnPs.Checked, "列印交易備註,", "") & If(cKprn0.Checked, "列印應收金額為零,", "")
        If cWhere <> "" Then cWhere = cWhere.Substring(0, cWhere.Length - 1)
    End Sub
End Class
