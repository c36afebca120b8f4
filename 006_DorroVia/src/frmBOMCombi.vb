' Finishes a processing order as a dialog. The caller passes the order number to gHelp and the
' user confirms a completion date. The confirm button then runs the assembly step, books the
' order's processing fees as a billing document and stamps the order header, all in one
' transaction on AdoConn1. Any failing step raises, which rolls back everything done so far and
' leaves the dialog open. Only a committed run sets bInput and closes the form.
Imports EZTSlogic

Public Class frmBOMCombi
    ''' <summary>
    ''' Order number from gHelp, used as the A01 key for every read and update of the order.
    ''' </summary>
    Private my_sNO As String = ""
    ''' <summary>
    ''' Becomes True only after the transaction has committed.
    ''' </summary>
    Private bInput As Boolean = False
    ''' <summary>
    ''' Blocks in ShowDialog until the form closes, then returns the Boolean flag as a String, so
    ''' the caller gets "True" only for a saved run.
    ''' </summary>
    Public Function gHelp(ByVal sNOData As String) As String
        my_sNO = sNOData
        ShowDialog()
        Return bInput
    End Function
    Private Sub frmBOMCombi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AppFromIcon()
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text & " [依單據]"
        SetFontSize(Me)
        ms_ttf(Me, "微軟正黑體")
        TxtC01.Text = Cdays()

        TxtC01.BackColor = SelectColor

    End Sub
    Private Sub TxtC01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtC01.DoubleClick
        ' The date picker opens only while the box is editable.
        If TxtC01.ReadOnly = False Then
            TxtC01.Text = SelectDate(TxtC01.Text, "", False, False, False)
        End If
    End Sub

    Private Sub ButtonToOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonToOther.Click
        Dim msg As String = ""
        ' ChackDay returns a non-empty message for an invalid date, and the handler stops before
        ' any transaction is opened.
        msg = ChackDay(TxtC01.Text, "完成日期", True)
        If msg.Trim <> "" Then
            MsgBox_fw(msg, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        Dim sSQL As New System.Text.StringBuilder
        Dim tmpErrString As String = ""
        ' Paired with the call in Finally, so it is undone on every exit path.
        sub_FormLoadMose(True)
        Try

            ' The transaction sits on AdoConn1's shared command, and the helpers below run their
            ' statements through that same connection object, so all their writes join it.
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

            ' Assembly runs before fee posting. Err.Description is set before Err.Raise so the
            ' exception shown in Catch carries the helper's own error text.
            If fun_BOM組裝作業(AdoConn1, my_sNO, TxtC01.Text, tmpErrString) = False Then
                Err.Description = tmpErrString
                Err.Raise(1)
            End If
            If fun加工費用to其他支出(AdoConn1, my_sNO, TxtC01.Text, tmpErrString) = False Then
                Err.Description = tmpErrString
                Err.Raise(1)
            End If

            sSQL.Clear()
            ' The header is stamped with the time and login user only after both steps succeed.
            sSQL.AppendLine("Update TBB163 set ")
            sSQL.AppendLine(String.Format("C17={0}", SqlInsert(getDay_19, False)))
            sSQL.AppendLine(String.Format(",C19={0}", SqlInsert(PubLoginID, False)))
            sSQL.AppendLine(String.Format("where A01={0}", SqlInsert(my_sNO, False)))
            Call Exec_Sql(AdoConn1, sSQL.ToString, 0, True, "")

            AdoConn1.objCmd.Transaction.Commit()

            MsgBox_fw("加工完成", MsgBoxStyle.OkOnly, "")
            bInput = True
            Me.Close()
        Catch ex As Exception
            ' Rollback undoes the assembly, the fee documents and the stamp together, and bInput
            ' stays False so gHelp returns "False".
            AdoConn1.objCmd.Transaction.Rollback()
            bInput = False
            MsgBox_fw(ex.Message, MsgBoxStyle.OkOnly, "")
        Finally
            sub_FormLoadMose(False)
        End Try

    End Sub
    Private Function fun加工費用to其他支出(ByRef DB As ClassDB, ByVal by_加工單號 As String, ByVal by_完工日期 As String, ByRef referrmsg As String) As Boolean
        ' When PuC952 is "B", fee posting is skipped entirely and reported as success.
        If PuC952 = "B" Then Return True
        Dim sSQL As String = "", sSQL2 As String = "", sOtherNo As String = ""
        Dim strError As String = ""

        Dim tmpDR As DataTable = New DataTable

        Dim uA11 As String = ""
        Dim uA01 As String = ""
        Dim uA09 As String = ""
        Dim c04name As String = ""
        Dim c08 As String = ""
        Dim c16 As String = ""

        referrmsg = ""

        Dim aFeee As String = "0"
        Try
            sSQL = " select a.*,b.C02 as 廠商編號,c.C02 as 廠商簡稱,b.C32 as inwhid from ((TBB163S a inner join TBB163 b on a.A01=b.A01)"
            sSQL = sSQL & " left join TBA006 c on b.C02=c.A01)"
            sSQL = sSQL & " where a.A01='" & Replace(by_加工單號, "'", "''") & "'"
            ' Fee lines with a zero amount are excluded from the query.
            sSQL = sSQL & " and a.C02 <> 0 " '比對廠商與料品單額限定0不顯示

            tmpDR = AdoConn1.GetDataTable(AdoConn1, sSQL, strError)
            If strError.Trim <> "" Then
                Err.Description = strError
                Err.Raise(1)
            End If
            ' With no fee lines there is nothing to post, so this counts as success.
            If tmpDR.Rows.Count <= 0 Then
                Return True
            End If

            Dim nn As Integer

            Dim c19 As String

            Dim c18 As String 'inwhid
            Dim c09 As String

            ' aFeee is a String, but VB's + with a numeric operand adds numerically, so amounts
            ' 150 and 50 give "200". The C01<>'' filter matches the detail loop, so the header
            ' total equals the sum of the lines.
            For Each rw_item As DataRow In tmpDR.Select("C01<>''")
                aFeee += CDBL_X(rw_item("C02").ToString)
            Next
            ' Without a vendor no document is written, and this still counts as success.
            If Trim(tmpDR.Rows(0).Item("廠商編號").ToString) = "" Then
                Return True
            End If
            uA01 = "TBB163"
            uA09 = "廠商加工單"
            uA11 = by_加工單號
            c04name = Trim(tmpDR.Rows(0).Item("廠商簡稱"))
            ' For order P001 and vendor short name ABC this gives "廠商加工單:P001,ABC".
            c16 = uA09 & ":" & uA11 & "," & c04name

            c18 = Trim(tmpDR.Rows(0).Item("inwhid"))
            c09 = by_完工日期

            ' A new TBB167 number based on the completion date. It is reused as A01 of every line
            ' and as the back-link on the order.
            c08 = NumberMY(AdoConn1, "TBB167", "A01", c09, False)   '請款單號

            '--------------------------------------------------
            '主體資料
            sSQL2 = " A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,C15,C16,C17,C18"

            ' Values map to sSQL2 by position, so both lists must stay in the same order. C08
            ' receives the fee total.
            sSQL = " insert into TBB167(" & sSQL2 & ") values ("
            sSQL = sSQL & SqlInsert(c08, False) & ","
            sSQL = sSQL & SqlInsert(c09, False) & ","
            sSQL = sSQL & SqlInsert(tmpDR.Rows(0).Item("廠商編號").ToString, False) & ","
            sSQL = sSQL & SqlInsert(c16, False) & ","
            sSQL = sSQL & String.Format("{0},", SqlInsert(c18, False))   '倉庫別
            sSQL = sSQL & SqlInsert(uA01, False) & ","
            sSQL = sSQL & SqlInsert(uA11, False) & ","
            sSQL = sSQL & SqlInsert("S", False) & ","
            sSQL = sSQL & SqlInsert(aFeee, True) & ","
            sSQL = sSQL & SqlInsert(0, True) & ","
            sSQL = sSQL & SqlInsert("", False) & ","
            sSQL = sSQL & SqlInsert("", False) & ","
            sSQL = sSQL & SqlInsert("", False) & ","
            sSQL = sSQL & SqlInsert(getDay_19, False) & ","
            sSQL = sSQL & SqlInsert(getDay_19, False) & ","
            sSQL = sSQL & SqlInsert(PubLoginID, False) & ","
            sSQL = sSQL & SqlInsert(PubLoginID, False) & ","
            sSQL = sSQL & SqlInsert("", False) & ","
            sSQL = sSQL & SqlInsert("", False) & ")"

            AdoConn1.objCmd.CommandText = sSQL
            AdoConn1.objCmd.ExecuteNonQuery()

            '請款單
            Call sub_OtherMather(DB, sOtherNo, c09, DB.Pu_TBB012_支出碼, "0", "0", strUserName, DB.Pu_TBB012_請款單, c08, c18, "")

            ' Line numbers A02 start at 1 and rise by one per fee row.
            nn = 1
            '--------------------------------------------------
            '明細資料

            For Each rw_item As DataRow In tmpDR.Select("C01<>''")
                Dim uB02 As String = Trim(rw_item("C01").ToString)

                '若 rw_item("C02").ToString 為空白  無法轉化數字

                Dim uB05 As String = CDBL_X(rw_item("C02").ToString)
                Dim tmpB02 As String = ""

                ' Looks up TBA140.C01 for the fee code. fun_AccCodeToOtherCode then checks the
                ' pair, and a failure aborts the whole function.
                tmpB02 = AdoConn1.GetData(AdoConn1, "Select C01 from TBA140 where A01='" & Replace(uB02, "'", "''") & "'", False)

                If fun_AccCodeToOtherCode(uB02, tmpB02, strError) = False Then
                    Err.Description = strError
                    Err.Raise(1)
                End If

                c19 = Trim(rw_item("C08"))

                ' The note is cut to its first 200 characters.
                If c19.Trim <> "" Then
                    c19 = Strings.Left(c19, 200)
                End If

                sSQL2 = " A01,A02,C01,C02,C03,C04,C05,C06,C07"
                sSQL = " insert into TBB168 (" & sSQL2 & ") values ("
                sSQL = sSQL & SqlInsert(c08, False) & ","
                ' C03 is written as 1, and C04 and C05 both get the line amount.
                sSQL = sSQL & SqlInsert(nn.ToString, True) & ","
                sSQL = sSQL & SqlInsert(tmpB02, False) & ","
                sSQL = sSQL & SqlInsert(c19, False) & ","
                sSQL = sSQL & SqlInsert("1", True) & ","
                sSQL = sSQL & SqlInsert(uB05, True) & ","
                sSQL = sSQL & SqlInsert(uB05, True) & ","
                sSQL = sSQL & SqlInsert("B", False) & ","
                sSQL = sSQL & SqlInsert(uB02, False) & ")"

                DB.objCmd.CommandText = sSQL
                DB.objCmd.ExecuteNonQuery()

                Call sub_OtherInData(DB, sOtherNo, uB02, c16, uB05, False)

                nn = nn + 1
            Next


            ' Totals are updated once, after all lines have been added.
            Call sub_OtherMatherUpSum(DB, sOtherNo)
            Dim TBB012A02 As String = ""
            ' Creates the voucher for bill c08 and returns its number in TBB012A02, which is then
            ' written into TBB167.C12.
            If fun_傳票_請款單_Add(DB, c08, c18, TBB012A02, strError) = False Then
                Err.Description = strError
                Err.Raise(1)
            End If

            sSQL = " Update TBB167"
            sSQL = sSQL & String.Format(" set C12={0}", SqlInsert(TBB012A02, False))
            sSQL = sSQL & " where A01='" & c08 & "'"
            DB.objCmd.CommandText = sSQL
            DB.objCmd.ExecuteNonQuery()


            ' TBB163.C20 links the order to the new bill number.
            sSQL = " update TBB163 "
            sSQL = sSQL & String.Format(" set C20={0}", SqlInsert(c08, False))
            sSQL = sSQL & " where A01='" & Replace(by_加工單號, "'", "''") & "'"
            DB.objCmd.CommandText = sSQL
            DB.objCmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            ' Err.Description holds either the text set before Err.Raise or the message of any
            ' other exception. The caller raises again with it, which rolls back the transaction.
            referrmsg = Err.Description
            Return False
        End Try
    End Function


End Class
