' Part of a Windows Forms screen. It turns the rows of two grid tables into SQL, runs field
' double-click shortcuts and totals the main grid. The two fee functions walk mydt2 (expense) and
' mydt8 (income) the same way. When PuC836 is not "B", each one writes TBA012 straight through
' AdoConn1. It then adds insert statements for temp tables to the caller's StringBuilder and adds
' each row's amount to a running total, returning False with a message on error. The amount
' double-clicks switch between zero and leTemp1 - leTemp5 and then call SamMoney. subGpdt writes
' the totals of mydt to lblSumM.
Partial Public Class frmARToReverseAll
    Inherits System.Windows.Forms.Form

    '退貨


#Region "支出費用"
    ''' <summary>
    ''' Returns True unless an exception occurs. leOthOK ends True only if at least one row produced
    ''' temp inserts. dec支出費用 is never reset here, so it adds onto whatever value the caller passes
    ''' in.
    ''' </summary>
    Private Function pri_支出費用(ByRef leOthOK As Boolean, ByRef dec支出費用 As Double, ByRef sb As System.Text.StringBuilder, ByRef referrmsg As String) As Boolean

        ' Cleared first, so a run with no qualifying rows reports False even if the caller passed
        ' True.
        leOthOK = False
        Dim strSql As String = ""
        Dim myIndex As Integer = 1
        Dim myTable As String = ""


        Try

            '原DataGridview有存在此項目
            For i As Integer = 0 To mydt2.Rows.Count - 1
                ' Rows with a blank A02 are skipped completely, including the TBA012 write.
                If Trim(mydt2.Rows(i).Item("A02") & "") <> "" Then
                    ' With PuC836 equal to "B", TBA012 is not touched, but the temp statements
                    ' below are still built.
                    If PuC836 <> "B" Then
                        strSql = String.Format(" update TBA012 set C01={0}", SqlInsert(mydt2.Rows(i).Item(2) & ""))
                        '則update
                        strSql &= String.Format(" where A01={0}", SqlInsert(mydt2.Rows(i).Item(1)))
                        AdoConn1.objCmd.CommandText = strSql
                        ' Update-then-insert. If no TBA012 row has this A01, the update affects 0
                        ' rows and a new row is inserted with the same A01 and C01.
                        If CShort(AdoConn1.objCmd.ExecuteNonQuery()) <= 0 Then
                            '由於TBA012會有變動值，所以加入Insert Update的偵測功能以確保資料正確性
                            strSql = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) "
                            ' Cdays() is spliced into the SQL text as the C07 value. The other
                            ' constants are fixed for every inserted row.
                            strSql &= String.Format(" values ({0},{1},0,'B','B','Y','C','" & Cdays() & "','B')", SqlInsert(mydt2.Rows(i).Item(1)), SqlInsert(mydt2.Rows(i).Item(2)))
                            AdoConn1.objCmd.CommandText = strSql
                            Dim RCount As Short = AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                    End If
                    ' C01 must be numeric and non-zero before any temp SQL is produced.
                    If IsNumeric(mydt2.Rows(i).Item("C01")) = True Then
                        If mydt2.Rows(i).Item("C01") <> 0 Then
                            ' The amount is added before the sign check. A negative row has
                            ' already changed the total by the time the error is raised.
                            dec支出費用 += DEC_X(mydt2.Rows(i).Item("C01"))
                            ' TBA012 has already been written for this row, and statements for
                            ' earlier rows are already in sb, when this check fails. Neither is
                            ' undone here.
                            If DEC_X(mydt2.Rows(i).Item("C01")) <= 0 Then
                                Err.Description = "其他支出,費用不可【小於等於零】"
                                ' Jumps to the Catch block, which returns False with this message
                                ' in referrmsg.
                                Err.Raise(1)
                            End If
                            ' Positional insert with six values. Item(3) is passed with the True
                            ' flag, the same flag used for the numeric index below.
                            strSql = "Insert into " & Ft_TableTemp("TBB102Temp")
                            strSql += " Values("
                            strSql += String.Format("{0},", SqlInsert(""))
                            strSql += String.Format("{0},", SqlInsert(mydt2.Rows(i).Item(1)))
                            strSql += String.Format("{0},", SqlInsert(mydt2.Rows(i).Item(3), True))
                            strSql += String.Format("{0},", SqlInsert(mydt2.Rows(i).Item(4)))
                            strSql += String.Format("{0},", SqlInsert(""))
                            strSql += String.Format("{0})", SqlInsert(""))
                            sb.AppendLine(strSql)

                            myTable = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09"
                            strSql = " insert into " & Ft_TableTemp("TBB013Temp") & " (" & myTable & ") values ("
                            strSql &= SqlInsert("") & ","
                            strSql &= SqlInsert("A") & ","
                            ' A03 is the grid position plus one, not a count of rows emitted. For
                            ' example, if only rows 0 and 2 qualify, the values are 1 and 3.
                            strSql &= SqlInsert(myIndex + i, True) & ","
                            strSql &= SqlInsert(mydt2.Rows(i).Item(1)) & ","
                            strSql &= SqlInsert(mydt2.Rows(i).Item(4)) & ","
                            strSql &= SqlInsert(mydt2.Rows(i).Item(3), True) & ","
                            strSql &= SqlInsert("") & ","
                            strSql &= SqlInsert("N") & ","
                            strSql &= SqlInsert("") & ","
                            strSql &= SqlInsert("") & ","
                            strSql &= SqlInsert("") & ","

                            strSql &= SqlInsert("") & ")"
                            sb.AppendLine(strSql)

                            leOthOK = True

                        End If
                    End If
                End If
            Next


            Return True

        Catch ex As Exception
            ' Err.Description carries the message set before Err.Raise for the amount check.
            referrmsg = Err.Description
            Return False
        End Try

    End Function


#End Region

#Region "收入費用"
    ''' <summary>
    ''' Same steps as pri_支出費用, but it reads mydt8, adds to dec收入費用 and targets the TBB102UnTemp and
    ''' TBB013UnTemp temp tables.
    ''' </summary>
    Private Function pri_收入費用(ByRef leOthOK As Boolean, ByRef dec收入費用 As Double, ByRef sb As System.Text.StringBuilder, ByRef referrmsg As String) As Boolean

        leOthOK = False
        Dim strSql As String = ""
        Dim myIndex As Integer = 1
        Dim myTable As String = ""


        Try

            '原DataGridview有存在此項目
            For i As Integer = 0 To mydt8.Rows.Count - 1
                ' Blank-A02 rows are skipped, as on the expense side.
                If Trim(mydt8.Rows(i).Item("A02") & "") <> "" Then
                    If PuC836 <> "B" Then
                        strSql = String.Format(" update TBA012 set C01={0}", SqlInsert(mydt8.Rows(i).Item(2) & ""))
                        '則update
                        strSql &= String.Format(" where A01={0}", SqlInsert(mydt8.Rows(i).Item(1)))
                        AdoConn1.objCmd.CommandText = strSql
                        ' If no TBA012 row was updated, one is inserted with the row's A01 and
                        ' C01.
                        If CShort(AdoConn1.objCmd.ExecuteNonQuery()) <= 0 Then
                            '由於TBA012會有變動值，所以加入Insert Update的偵測功能以確保資料正確性
                            strSql = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) "
                            strSql &= String.Format(" values ({0},{1},0,'B','B','Y','C','" & Cdays() & "','B')", SqlInsert(mydt8.Rows(i).Item(1)), SqlInsert(mydt8.Rows(i).Item(2)))
                            AdoConn1.objCmd.CommandText = strSql
                            Dim RCount As Short = AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                    End If
                    If IsNumeric(mydt8.Rows(i).Item("C01")) = True Then
                        If mydt8.Rows(i).Item("C01") <> 0 Then
                            dec收入費用 += DEC_X(mydt8.Rows(i).Item("C01"))
                            ' Runs after the amount is added and after the TBA012 write, so
                            ' earlier effects remain when it fails.
                            If DEC_X(mydt8.Rows(i).Item("C01")) <= 0 Then
                                Err.Description = "其他收入,費用不可【小於等於零】"
                                Err.Raise(1)
                            End If
                            strSql = "Insert into " & Ft_TableTemp("TBB102UnTemp")
                            strSql += " Values("
                            strSql += String.Format("{0},", SqlInsert(""))

                            strSql += String.Format("{0},", SqlInsert(mydt8.Rows(i).Item(1)))
                            strSql += String.Format("{0},", SqlInsert(mydt8.Rows(i).Item(3), True))
                            strSql += String.Format("{0},", SqlInsert(mydt8.Rows(i).Item(4)))

                            strSql += String.Format("{0},", SqlInsert(""))
                            strSql += String.Format("{0})", SqlInsert(""))
                            sb.AppendLine(strSql)

                            myTable = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09"
                            strSql = " insert into " & Ft_TableTemp("TBB013UnTemp") & " (" & myTable & ") values ("
                            strSql &= SqlInsert("") & ","
                            strSql &= SqlInsert("A") & ","
                            ' Numbering follows the mydt8 row position, so skipped rows leave
                            ' gaps.
                            strSql &= SqlInsert(myIndex + i, True) & ","
                            strSql &= SqlInsert(mydt8.Rows(i).Item(1)) & ","
                            strSql &= SqlInsert(mydt8.Rows(i).Item(4)) & ","
                            strSql &= SqlInsert(mydt8.Rows(i).Item(3), True) & ","
                            strSql &= SqlInsert("") & ","
                            strSql &= SqlInsert("N") & ","
                            strSql &= SqlInsert("") & ","
                            strSql &= SqlInsert("") & ","
                            strSql &= SqlInsert("") & ","

                            strSql &= SqlInsert("") & ")"
                            sb.AppendLine(strSql)

                            leOthOK = True

                        End If
                    End If
                End If
            Next


            Return True

        Catch ex As Exception
            ' The message comes from Err.Description. On the amount check, this is the income text
            ' set above.
            referrmsg = Err.Description
            Return False
        End Try

    End Function


#End Region

#Region "雙擊設置金額"
    ''' <summary>
    ''' TxtC04 is zeroed first, so only one of the two amount boxes holds the balance. For example,
    ''' with leTemp1 = 1000 and leTemp5 = 300, the first double-click sets 700 and the next sets 0.
    ''' </summary>
    Private Sub TxtC02_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC02.DoubleClick
        TxtC04.Text = "0"
        If TxtC02.Text = CDbl(leTemp1 - leTemp5) Then
            TxtC02.Text = "0"
        Else
            TxtC02.Text = CDbl(leTemp1 - leTemp5)
        End If
        ' SamMoney runs after both boxes have their new values.
        SamMoney(False, 0)
    End Sub
    ''' <summary>
    ''' Mirror of the TxtC02 handler: TxtC02 is zeroed and TxtC04 switches between 0 and leTemp1 -
    ''' leTemp5.
    ''' </summary>
    Private Sub TxtC04_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC04.DoubleClick
        TxtC02.Text = "0"
        If TxtC04.Text = CDbl(leTemp1 - leTemp5) Then
            TxtC04.Text = "0"
        Else
            TxtC04.Text = CDbl(leTemp1 - leTemp5)
        End If
        SamMoney(False, 0)
    End Sub
#End Region

#Region "雙擊選擇日期"
    Private Sub TxtC01L2_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01L2.DoubleClick
        ' The date picker opens with the box's current text, and its result replaces that text.
        TxtC01L2.Text = ShowHelp.SelectDate(TxtC01L2.Text, "", False, False, False)
    End Sub
    Private Sub TxtC01R2_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01R2.DoubleClick
        TxtC01R2.Text = ShowHelp.SelectDate(TxtC01R2.Text, "", False, False, False)
    End Sub
    Private Sub TxtC01L3_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01L3.DoubleClick
        TxtC01L3.Text = ShowHelp.SelectDate(TxtC01L3.Text, "", False, False, False)
    End Sub
    Private Sub TxtC01R3_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01R3.DoubleClick
        TxtC01R3.Text = ShowHelp.SelectDate(TxtC01R3.Text, "", False, False, False)
    End Sub
    Private Sub TxtC01L4_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01L4.DoubleClick
        ' Opens the picker with TxtC01L2's text, not TxtC01L4's own.
        TxtC01L4.Text = ShowHelp.SelectDate(TxtC01L2.Text, "", False, False, False)
    End Sub
    Private Sub TxtC01R4_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtC01R4.DoubleClick
        ' Opens the picker with TxtC01R2's text, not TxtC01R4's own.
        TxtC01R4.Text = ShowHelp.SelectDate(TxtC01R2.Text, "", False, False, False)
    End Sub

#End Region


#Region "統計DataGridView的應收、已收、未收總數"
    ''' <summary>
    ''' Totals the C37, C38 and Amt columns of mydt into a single label line.
    ''' </summary>
    Private Sub subGpdt()
        If mydt.Rows.Count > 0 Then
            ' Grouping on the constant "" puts every row in one group, so the query returns a
            ' single row of totals.
            Dim query As Object = From row In mydt.Rows.Cast(Of DataRow)()
                                  Group row By SV = "" Into g = Group, C37 = Sum(Convert.ToDouble(row("C37"))), C38 = Sum(Convert.ToDouble(row("C38"))), Amt = Sum(Convert.ToDouble(row("Amt")))
                                  Select SV, C37, C38, Amt

            ' Runs once because of the single group. The label is set, not appended to.
            For Each tx As Object In query
                lblSumM.Text = fw("應收：") & FormatRound(tx.C37, False, False) & fw("　已收：") & FormatRound(tx.C38, False, False) & fw("　未收：") & FormatRound(tx.Amt, False, False)

            Next
        Else
            ' An empty grid clears the label instead of showing zero totals.
            lblSumM.Text = ""
        End If
    End Sub
#End Region

End Class
