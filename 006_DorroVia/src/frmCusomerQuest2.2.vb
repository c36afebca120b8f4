' Builds a printable summary of the customer query's filter settings and starts the report for the
' rows already in tbx. Button1_Click refuses to print when tbx is empty. Otherwise it asks
' fun_紀錄報表條件 for a condition string and passes it to ReportSearch under the form name plus "01".
' Only then does it call subPrn, so the condition is recorded before printing starts.
Partial Public Class frmCusomerQuest2
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty result table stops here with a message, so neither ReportSearch nor subPrn
        ' runs.
        If tbx.Rows.Count <= 0 Then
            MsgBox_fw("無資料可印", MsgBoxStyle.OkOnly, "")
            Exit Sub
        Else
            Dim _cCondition As String = ""
            _cCondition = fun_紀錄報表條件()
            ReportSearch(Me.Name & "01", "顧客匯出", _cCondition)
            subPrn()
        End If
    End Sub

    ''' <summary>
    ''' Joins each filled-in filter as "label:value", separated by "|". For example, keyword "abc"
    ''' and mobile "0912" give "關鍵字:abc|行動電話:0912" once the trailing separator is removed.
    ''' </summary>
    Private Function fun_紀錄報表條件() As String
        Dim cT_cp As String = ""

        Try

            If txtKW.Text.Trim <> "" Then cT_cp = cT_cp & "關鍵字:" & txtKW.Text.Trim & Chr(124)
            If Trim(ComboC42.SelectedValue) <> "" Then cT_cp = cT_cp & "身份類別:" & Trim(ComboC42.SelectedText) & Chr(124)
            If TxtC08.Text.Trim <> "" Then cT_cp = cT_cp & "行動電話:" & TxtC08.Text.Trim & Chr(124)
            If TxtC17.Text.Trim <> "" Then cT_cp = cT_cp & "自行編號:" & TxtC17.Text.Trim & Chr(124)
            If TxtC07.Text.Trim <> "" Then cT_cp = cT_cp & "住宅(電):" & TxtC07.Text.Trim & Chr(124)
            If TxtC02.Text.Trim <> "" Then cT_cp = cT_cp & "姓名:" & TxtC02.Text.Trim & Chr(124)
            If TxtC15.Text.Trim <> "" Then cT_cp = cT_cp & "地址:" & TxtC15.Text.Trim & Chr(124)
            If TxtC01.Text.Trim <> "" Then cT_cp = cT_cp & "卡號:" & TxtC01.Text.Trim & Chr(124)
            ' The birthday boxes show the mask "__/__" when blank, so that text counts as empty.
            ' If only one bound is set, the other side of "~" is left as it is, e.g.
            ' "05/01~__/__".
            If TxtC04L.Text.Trim <> "__/__" Or TxtC04R.Text.Trim <> "__/__" Then cT_cp = cT_cp & "生日:" & TxtC04L.Text.Trim & _
                "~" & TxtC04R.Text.Trim & Chr(124)
            If Trim(ComboC24.SelectedValue) <> "" Then cT_cp = cT_cp & "服務人員:" & Trim(ComboC24.SelectedText) & Chr(124)
            If TxtC20.Text.Trim <> "" Then cT_cp = cT_cp & "備註:" & TxtC20.Text.Trim & Chr(124)
            ' Range filters are listed when either bound is filled, so a missing bound leaves that
            ' side of "~" blank, e.g. "累計消費:100~".
            If txtC35L.Text.Trim <> "" Or txtC35R.Text.Trim <> "" Then cT_cp = cT_cp & "累計消費:" & txtC35L.Text.Trim & _
                "~" & txtC35R.Text.Trim & Chr(124)
            If txtD1.Text.Trim <> "" Or txtD2.Text.Trim <> "" Then cT_cp = cT_cp & "建立日期:" & txtD1.Text.Trim & _
                "~" & txtD2.Text.Trim & Chr(124)
            If Trim(ComboC32.SelectedValue) <> "" Then cT_cp = cT_cp & "狀態:" & Trim(ComboC32.SelectedText) & Chr(124)
            If TxtC33L.Text.Trim <> "" Or TxtC33R.Text.Trim <> "" Then cT_cp = cT_cp & "消費日區間:" & TxtC33L.Text.Trim & _
                "~" & TxtC33R.Text.Trim & Chr(124)
            If TxtC33AmtL.Text.Trim <> "" Or TxtC33AmtR.Text.Trim <> "" Then cT_cp = cT_cp & "區間累計消費:" & TxtC33AmtL.Text.Trim & _
                "~" & TxtC33AmtR.Text.Trim & Chr(124)

            If Trim(ComboC06.SelectedValue) <> "" Then cT_cp = cT_cp & "性別:" & Trim(ComboC06.SelectedText) & Chr(124)
            If Trim(ComboS01.SelectedValue) <> "" Then cT_cp = cT_cp & "未消費天數:" & Trim(ComboS01.SelectedText) & Chr(124)
            If TxtS02.Text.Trim <> "" Then cT_cp = cT_cp & "自訂未消費天數:" & TxtS02.Text.Trim & "以上" & Chr(124)

            If Trim(ComboWarehouse.SelectedValue) <> "" Then cT_cp = cT_cp & "曾經消費據點:" & Trim(ComboWarehouse.SelectedText) & Chr(124)
            If Trim(ComboCard.SelectedValue) <> "" Then cT_cp = cT_cp & "卡片到期:" & Trim(ComboCard.SelectedText) & Chr(124)
            ' Here "1" counts as the unset value rather than an empty string, so only other
            ' choices are recorded.
            If Trim(ComboDay.SelectedValue) <> "1" Then cT_cp = cT_cp & "到期剩餘天數:" & Trim(ComboDay.SelectedText) & Chr(124)

            If TBB009_C03.Text.Trim <> "" Then cT_cp = cT_cp & "銷售單備註:" & TBB009_C03.Text.Trim & Chr(124)
            If TxtMoney.Text.Trim <> "" Then cT_cp = cT_cp & "應收帳款到期金額超過:" & TxtMoney.Text.Trim & Chr(124)

            Dim cA As String = ""
            Dim cB As String = ""

            For i As Integer = 0 To tb1.Rows.Count - 1

                ' The first character of column 0 picks the category label from A to D. Rows with
                ' any other prefix add nothing.
                cA = Strings.Left(tb1.Rows(i).Item(0).ToString.Trim, 1)
                cB = tb1.Rows(i).Item(1).ToString.Trim

                Select Case cA
                    Case "A"
                        cT_cp = cT_cp & "商品類別:" & cB & Chr(124)
                    Case "B"
                        cT_cp = cT_cp & "商品:" & cB & Chr(124)
                    Case "C"
                        cT_cp = cT_cp & "服務類別:" & cB & Chr(124)
                    Case "D"
                        cT_cp = cT_cp & "服務項目:" & cB & Chr(124)
                End Select

            Next

            ' Every entry ends in "|", so dropping the last character removes only the final
            ' separator. When no filter was set, the fixed "export all data" text is returned
            ' instead.
            If cT_cp.Trim <> "" Then
                cT_cp = cT_cp.Substring(0, cT_cp.Length - 1)
            Else
                cT_cp = cT_cp & "全部資料匯出"
            End If

            Return cT_cp

        Catch ex As Exception
            ' On any exception, the conditions gathered so far are returned as is, still ending in
            ' "|".
            Return cT_cp
        End Try
    End Function

End Class
