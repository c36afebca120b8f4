''' <summary>
''' A modal dialog that records a new range of consignment numbers under one TBA180 record. gHelp
''' stores the record key and a carrier code in fields and then shows the form; btnOut2 reads those
''' fields, so they must be set before the dialog opens. On save, btnOut2 opens a transaction and
''' checks the year and the start, end and used numbers, with the required length taken from the
''' record's C11 value. It rejects a start or end number that falls inside an active TBA181 range
''' for the same year and tag. It then inserts one TBA181 row with the next A02 sequence and
''' commits; any raised error rolls back, shows its message and leaves the dialog open.
''' </summary>
Public Class frmLogisticsNoDetail
    ''' <summary>
    ''' Key of the TBA180 record. It is used to read C11, to number A02 and as A01 of the inserted
    ''' row.
    ''' </summary>
    Private my流水號 As String = ""
    '貨運碼
    Private my貨運碼 As String = ""
    ''' <summary>
    ''' Returns False only if setting the fields or showing the dialog throws. It returns True after
    ''' the dialog closes, whether or not a row was saved.
    ''' </summary>
    Public Function gHelp(ByVal s流水號 As String, ByVal s貨運碼 As String) As Boolean
        Try
            my流水號 = s流水號
            my貨運碼 = s貨運碼

            ' Blocks until the form closes, so both fields must be assigned before this call.
            Me.ShowDialog()

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Private Sub frmLogisticsNoDetail_Load(sender As Object, e As EventArgs) Handles Me.Load
        '視窗icon
        Me.Icon = MBastIn.AppFromIcon

        ' When titletype is true, the form name is appended to the caption in brackets.
        Me.Text = Me.Text & IIf(titletype, "[" & Me.Name & "]", "")


        '設定字體大小
        Fun_frmAuto.SetFontSize(Me)

        TxtC01.BackColor = UnLockColor
        TxtC02.BackColor = UnLockColor
        TxtC03.BackColor = UnLockColor
        TxtC04.BackColor = UnLockColor

        ' Prefills the year box with the first four characters of Cdays.
        TxtC01.Text = Strings.Left(Cdays, 4)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnOut2_Click(sender As Object, e As EventArgs) Handles btnOut2.Click
        Dim S_ALLTxt As String = ""
        Dim sSQLs As String = ""
        ' Paired with sub_FormLoadMose(False) in Finally, so it is reset on every exit path.
        sub_FormLoadMose(True)
        Try
            Dim errMsg As String = ""
            Dim sSQL As New Text.StringBuilder
            Dim sDataCt As String = ""
            ' The transaction starts before any validation, so every Err.Raise below lands in
            ' Catch and rolls it back, even when nothing has been written.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction

            TxtC01.Text = TxtC01.Text.Trim()
            TxtC02.Text = TxtC02.Text.Trim()
            TxtC03.Text = TxtC03.Text.Trim()
            TxtC04.Text = TxtC04.Text.Trim()

            ' Messages from all three checks are joined, and one raise reports them together. C04
            ' is skipped here because it is optional.
            S_ALLTxt &= ChackFun.ChackData(TxtC01.Text, "西元年", 4, True)
            S_ALLTxt &= ChackFun.ChackData(TxtC02.Text, "起始託運單號", 20, True)
            S_ALLTxt &= ChackFun.ChackData(TxtC03.Text, "截止託運單號", 20, True)
            If S_ALLTxt <> "" Then
                Err.Description = S_ALLTxt : Err.Raise(1)
            End If

            If Not (IsNumeric_X(TxtC01.Text.Trim)) Then
                Err.Description = "西元年需為數字" : Err.Raise(1)
            Else
                ' After the numeric check, the year must be exactly four characters: "2024"
                ' passes, while "24" fails.
                TxtC01.Text = Fun_App10.Trim(TxtC01.Text)
                If TxtC01.Text.Trim.Length <> 4 Then
                    Err.Description = "西元年需4位數字" : Err.Raise(1)
                End If
            End If

            Dim dt流水號 As New DataTable
            Dim s全速達追繳貨號 As String = ""
            sSQLs = "select * from TBA180 "
            sSQLs &= String.Format(" where A01={0}", SqlInsert(my流水號, False))
            dt流水號 = AdoConn1.GetDataTable(AdoConn1, sSQLs, errMsg)
            If errMsg.Trim <> "" Then Err.Description = errMsg : Err.Raise(1)
            If dt流水號.Rows.Count <= 0 Then
                Err.Description = "資料發生異常,請關閉此頁面,重新查詢一次。" : Err.Raise(1)
            Else
                ' C11 from the first matching row selects the required number length in the Select
                ' below.
                s全速達追繳貨號 = Fun_App10.Trim(dt流水號.Rows(0).Item("C11"))
            End If
            dt流水號.Clear()

            ' Upper-casing lets "a" and "b" match. "A" requires 11 characters and "B" requires 10;
            ' any other value rejects the save. Lengths are checked on the typed text, before the
            ' numeric conversion below.
            Select Case s全速達追繳貨號.ToUpper
                Case "A"
                    '常溫
                    If TxtC02.Text.Trim.Length <> 11 Then
                        Err.Description = "大榮貨運,起始託運單號,【常溫】貨號為11碼,請輸入正確!!" : Err.Raise(1)
                    End If
                    If TxtC03.Text.Trim.Length <> 11 Then
                        Err.Description = "大榮貨運,截止託運單號,【常溫】貨號為11碼,請輸入正確!!" : Err.Raise(1)
                    End If

                    If TxtC04.Text.Trim <> "" Then
                        If TxtC04.Text.Trim.Length <> 11 Then
                            Err.Description = "大榮貨運,截止託運單號,【常溫】貨號為11碼,請輸入正確!!" : Err.Raise(1)
                        End If
                    End If

                Case "B"
                    '低溫
                    If TxtC02.Text.Trim.Length <> 10 Then
                        Err.Description = "大榮貨運,起始託運單號,【低溫】貨號為10碼,請輸入正確!!" : Err.Raise(1)
                    End If
                    If TxtC03.Text.Trim.Length <> 10 Then
                        Err.Description = "大榮貨運,截止託運單號,【低溫】貨號為10碼,請輸入正確!!" : Err.Raise(1)
                    End If

                    If TxtC04.Text.Trim <> "" Then
                        If TxtC04.Text.Trim.Length <> 10 Then
                            Err.Description = "大榮貨運,截止託運單號,【低溫】貨號為10碼,請輸入正確!!" : Err.Raise(1)
                        End If
                    End If

                Case Else
                    Err.Description = "資料發生異常,大榮貨運API設置,請重新修改【溫層】資料" : Err.Raise(1)
            End Select


            If Not (IsNumeric_X(TxtC02.Text.Trim)) Then
                Err.Description = "起始託運單號需為數字" : Err.Raise(1)
            Else
                ' The box text is replaced with the value returned by CDBL_X, and later
                ' comparisons use that value.
                TxtC02.Text = CDBL_X(TxtC02.Text)
            End If

            If Not (IsNumeric_X(TxtC03.Text.Trim)) Then
                Err.Description = "截止託運單號需為數字" : Err.Raise(1)
            Else
                TxtC03.Text = CDBL_X(TxtC03.Text)
            End If

            If TxtC04.Text.Trim <> "" Then
                If Not (IsNumeric_X(TxtC04.Text.Trim)) Then
                    Err.Description = "已用號碼需為數字" : Err.Raise(1)
                Else
                    TxtC04.Text = CDBL_X(TxtC04.Text)
                End If
            End If

            ' Equal start and end numbers are accepted; only start greater than end is rejected.
            If (CDBL_X(TxtC02.Text) > CDBL_X(TxtC03.Text)) Then
                Err.Description = "截止託運單號需大於起始託運單號" : Err.Raise(1)
            End If

            If TxtC04.Text.Trim <> "" Then
                ' The used number must lie within start..end inclusive. For example, with a range
                ' of 100..150, a used number of 99 or 151 is rejected.
                If (CDBL_X(TxtC04.Text) < CDBL_X(TxtC02.Text)) Or (CDBL_X(TxtC04.Text) > CDBL_X(TxtC03.Text)) Then
                    Err.Description = "已用號碼需介於起始託運單號及截止託運單號之間" : Err.Raise(1)
                End If
            End If


            Dim dtCk As New DataTable
            '-----------------------------------------------------------
            sSQLs = " select a.A01,b.C03 as sName"
            sSQLs &= " from (TBA181 a inner join TBA180 b on a.A01=b.A01) "
            sSQLs &= " where a.C06=''"
            sSQLs &= String.Format(" and a.C07={0}", SqlInsert("KERRY_API", False))
            sSQLs &= String.Format(" and {0} between a.C02 and a.C03", SqlInsert(TxtC02.Text, False))
            sSQLs &= String.Format(" and a.C01={0}", SqlInsert(TxtC01.Text, False))
            dtCk = AdoConn1.GetDataTable(AdoConn1, sSQLs, errMsg)
            If errMsg.Trim <> "" Then Err.Description = errMsg : Err.Raise(1)
            If dtCk.Rows.Count >= 1 Then
                ' Only the first clashing row's sName is reported.
                Err.Description = "【起始託運單號】，年度:" & TxtC01.Text & vbCrLf2 & "API設置名稱:" & dtCk.Rows(0).Item("sName") & ",已存在!!" & vbCrLf2 & "如還是必須設置此託運單號。" & vbCrLf2 & "請至【大榮貨運API設置】查詢此API設置名稱,並將年度:" & TxtC01.Text & ",託運單號作廢或刪除。"
                Err.Raise(1)
            End If

            ' Reset clears the columns as well as the rows, so the DataTable can be refilled by
            ' the next query.
            dtCk.Clear() : dtCk.Reset()
            '-----------------------------------------------------------
            sSQLs = " select a.A01,b.C03 as sName"
            sSQLs &= " from (TBA181 a inner join TBA180 b on a.A01=b.A01) "
            sSQLs &= " where a.C06=''"
            sSQLs &= String.Format(" and a.C07={0}", SqlInsert("KERRY_API", False))
            sSQLs &= String.Format(" and {0} between a.C02 and a.C03", SqlInsert(TxtC03.Text, False))
            sSQLs &= String.Format(" and a.C01={0}", SqlInsert(TxtC01.Text, False))
            dtCk = AdoConn1.GetDataTable(AdoConn1, sSQLs, errMsg)
            If errMsg.Trim <> "" Then Err.Description = errMsg : Err.Raise(1)
            If dtCk.Rows.Count >= 1 Then
                Err.Description = "【截止託運單號】，年度:" & TxtC01.Text & vbCrLf2 & "API設置名稱:" & dtCk.Rows(0).Item("sName") & ",已存在!!" & vbCrLf2 & "如還是必須設置此託運單號。" & vbCrLf2 & "請至【大榮貨運API設置】查詢此API設置名稱,並將年度:" & TxtC01.Text & ",託運單號作廢或刪除。"
                Err.Raise(1)
            End If
            dtCk.Clear() : dtCk.Reset()
            '-----------------------------------------------------------
            sSQL.Clear()
            sSQL.AppendLine("select Max(A02) from TBA181")
            sSQL.AppendLine(String.Format("where A01={0}", SqlInsert(my流水號, False)))
            ' A02 is a per-record sequence, one more than the current maximum. An empty result
            ' means no rows yet and gives 1; a maximum of 3 gives 4.
            sDataCt = AdoConn1.GetData(AdoConn1, sSQL.ToString, False)
            If sDataCt = "" Then
                sDataCt = "1"
            Else
                sDataCt = (Convert.ToDecimal(sDataCt) + 1).ToString
            End If

            Dim TableKey As String = "A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
            Dim iTotalQty As String = ""

            If TxtC04.Text.Trim = "" Then
                ' With no used number, the quantity is end minus start: 100..150 gives 50. With a
                ' used number of 120, it is 150 − 120 − 1 = 29. The result is stored as text.
                iTotalQty = CDBL_X(TxtC03.Text) - CDBL_X(TxtC02.Text)
            Else
                iTotalQty = CDBL_X(TxtC03.Text) - CDBL_X(TxtC04.Text) - 1
            End If

            sSQL.Clear()

            ' Values follow the TableKey order. C06 is written empty, so the new row counts as
            ' active in the overlap checks above. C09 gets today's date and C10 gets the login ID.
            sSQL.AppendLine("insert into TBA181 (" & TableKey & ")values (")
            sSQL.AppendLine(String.Format("{0},", SqlInsert(my流水號.Trim, False)))
            sSQL.AppendLine(String.Format("{0},", SqlInsert(sDataCt.ToString.Trim, True)))
            sSQL.AppendLine(String.Format("{0},", SqlInsert(TxtC01.Text, True)))
            sSQL.AppendLine(String.Format("{0},", SqlInsert(TxtC02.Text, False)))
            sSQL.AppendLine(String.Format("{0},", SqlInsert(TxtC03.Text, False)))
            sSQL.AppendLine(String.Format("{0},", SqlInsert(TxtC04.Text, False)))
            sSQL.AppendLine(String.Format("{0},", SqlInsert(iTotalQty, True)))
            sSQL.AppendLine(String.Format("{0},", SqlInsert("", False)))
            sSQL.AppendLine(String.Format("{0},", SqlInsert("KERRY_API", False)))
            sSQL.AppendLine(String.Format("{0},", SqlInsert(my貨運碼, False)))
            sSQL.AppendLine(String.Format("{0},", SqlInsert(Now.ToString("yyyy/MM/dd"), False)))
            sSQL.AppendLine(String.Format("{0})", SqlInsert(PubLoginID, False)))
            AdoConn1.objCmd.CommandText = sSQL.ToString
            ' The insert runs on objCmd, which carries the transaction begun above, so the Commit
            ' below makes it permanent.
            AdoConn1.objCmd.ExecuteNonQuery()
            '-----------------------------------------------------------

            AdoConn1.objCmd.Transaction.Commit()
            MsgBox_fw("儲存完成!!", MsgBoxStyle.OkOnly, "")
            ' The form closes only after a successful commit; on an error it stays open so the
            ' input can be corrected.
            Me.Close()
        Catch ex As Exception
            ' Discards the insert, or the empty transaction if validation failed, before the
            ' message is shown.
            AdoConn1.objCmd.Transaction.Rollback()
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            sub_FormLoadMose(False)
        End Try
    End Sub
End Class
