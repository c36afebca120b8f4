' Builds the customer summary for the period TxtC01L to TxtC01R. btnQry aggregates TBB009 sales
' per customer and per customer and store, fills in the last amount and the days without a
' purchase from the sales table mydt3, gathers follow-ups, and hands everything to fun_add_daat to
' make mydt1 and mydt2. subShowRP then binds mydt1 to the repeater. The queried customer codes are
' kept in sel_in_custID and copied into prn_CustMain_240301, which is dropped and rebuilt on each
' query. subShowRP must run after mydt1 is rebuilt, because it rebinds every label to the new
' table.
Partial Public Class frmCustMain
    ''' <summary>
    ''' 查詢: the customers who bought in the period TxtC01L~R with their totals (mydt1), the same per store (mydt2), their sales
    ''' (mydt3) and follow-ups (TBB115Service/TBB115Item); the ids go to the temporary table prn_CustMain_240301 too.
    ''' </summary>
    Private Sub btnQry_Click(sender As Object, e As EventArgs) Handles btnQry.Click
        Dim msg As String = ""
        Try
            sub_FormLoadMose(True)
            Dim d1 As String = TxtC01L.Text.Trim, d2 As String = TxtC01R.Text.Trim
            ' {0} is the name table and {1} its join column. Sales without a customer code are
            ' left out, and 最後消費金額 and 天未消費 are placeholders that the loop below fills.
            Dim sums As String = ",max(a.C01) as 最後日,count(*) as 消費次數,sum(a.C10+a.C11) as 累計消費,avg(a.C10+a.C11) as 平均消費金額,0.0 as 最後消費金額,0 as 天未消費" &
                " from TBB009 a left join {0} b on {1}=b.A01 where a.C04<>'' and a.C01 between ? and ? group by a.C04"
            Dim rs1 As DataTable = SqlP_Table(AdoConn1, "select a.C04 as cuid,max(b.C02) as cuidName" & String.Format(sums, "TBA037", "a.C04"), d1, d2)
            Dim rs2 As DataTable = SqlP_Table(AdoConn1, "select a.C04 as cuid,a.C43 as whid,max(b.C01) as whidName" & String.Format(sums, "TBA106", "a.C43") & ",a.C43", d1, d2)
            sel_in_custID = String.Join(",", rs1.AsEnumerable().Select(Function(r) SqlInsert(r("cuid"), False)))
            ' When no customer bought in the period, the value is '' so the IN lists below stay
            ' valid and match nothing.
            If sel_in_custID = "" Then sel_in_custID = "''"
            Exec_Sql(AdoConn1, "drop table " & Ft_Tb("prn_CustMain_240301"), 0, False, "")
            Exec_Sql(AdoConn1, "select A01 as cuid into " & Ft_Tb("prn_CustMain_240301") & " from TBA037 where A01 in (" & sel_in_custID & ")", 0, False, "")
            If Not fun_orderall(mydt3, msg) Then Throw New Exception(msg)
            For Each t As DataTable In {rs1, rs2}
                For Each r As DataRow In t.Rows
                    Dim f As String = "cuid='" & (r("cuid") & "").Replace("'", "''") & "'" & If(t Is rs2, " and whid='" & (r("whid") & "").Replace("'", "''") & "'", "")
                    Dim last() As DataRow = mydt3.Select(f, "銷售日期 desc")
                    ' The latest sale of the customer (and of the store, for rs2) in mydt3 gives
                    ' the last amount; for example, 服務小計 300 and 商品小計 200 make 500. Days without a
                    ' purchase are today minus 最後日, rounded by CInt.
                    If last.Length > 0 Then r("最後消費金額") = CDBL_X(last(0)("服務小計")) + CDBL_X(last(0)("商品小計"))
                    r("天未消費") = CInt((Date.Today - Sql2Date(r("最後日"))).TotalDays)
                Next
            Next
            Dim trk As String = "select C10 as cuid,C05 as 應追蹤日期,C06 as 已追蹤 from {0} where C10 in (" & sel_in_custID & ")"
            ' Item follow-ups are counted only when C14 is empty.
            Dim dtTrk As DataTable = SqlP_Table(AdoConn1, String.Format(trk, "TBB115Service") & " union all " & String.Format(trk, "TBB115Item") & " and C14=''")
            mydt1 = New DataTable : mydt2 = New DataTable
            For Each c As String In {"顧客代號", "顧客名稱", "倉庫代號", "倉庫名稱", "追蹤訊息"}
                If c.StartsWith("倉") Then mydt2.Columns.Add(c) Else mydt1.Columns.Add(c)
            Next
            mydt2.Columns.Add("顧客代號")
            For Each c As String In {"上次消費額", "消費次數", "平均消費額", "累計消費", "多久未消費"}
                mydt1.Columns.Add(c, GetType(Double)) : mydt2.Columns.Add(c, GetType(Double))
            Next
            If Not fun_add_daat(rs1, rs2, mydt1, mydt2, dtTrk, msg) Then Throw New Exception(msg)
            show_rp(mydt1.Rows.Count > 0)
            subShowRP(True)
        Catch ex As Exception
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            lblloading.Text = ""
            sub_FormLoadMose(False)
        End Try
    End Sub

    ''' <summary>Binds the customer list (mydt1) to DataRepeater1, sorted by the column chosen in ComboSort in the direction of lkSort; bolFirst goes back to the first customer.</summary>
    Private Sub subShowRP(ByVal bolFirst As Boolean)
        If mydt1.Columns.Contains(ComboSort.Text) Then mydt1.DefaultView.Sort = ComboSort.Text & lkSort.Tag
        ' ToTable copies the rows in the sorted order, so the repeater follows that order.
        mydt1 = mydt1.DefaultView.ToTable
        DataRepeater1.DataSource = Nothing
        For Each b In {New With {.c = CType(LKPID, Control), .f = "顧客代號"}, New With {.c = CType(lblPname, Control), .f = "顧客名稱"},
                       New With {.c = CType(lblA1, Control), .f = "上次消費額"}, New With {.c = CType(lblA2, Control), .f = "消費次數"},
                       New With {.c = CType(lblA3, Control), .f = "平均消費額"}, New With {.c = CType(lblA4, Control), .f = "累計消費"},
                       New With {.c = CType(lblA5, Control), .f = "多久未消費"}, New With {.c = CType(lkTrack, Control), .f = "追蹤訊息"}}
            ' Bindings are dropped before rebinding because mydt1 is a new table after each sort.
            b.c.DataBindings.Clear()
            b.c.DataBindings.Add("Text", mydt1, b.f)
        Next
        DataRepeater1.DataSource = mydt1
        If bolFirst AndAlso mydt1.Rows.Count > 0 Then DataRepeater1.CurrentItemIndex = 0
    End Sub
End Class
