' Holds two private database helpers of the form. The first deletes the TBB014S rows for the
' document number in TxtA01 and rebuilds them. When PuC844 is "B" it writes one row from the total
' in TxtC12; otherwise it writes one row per fee line in the mydt3 grid. Unless PuC836 is "B", it
' first makes sure a matching TBA012 code exists. TBA012 statements run at once on AdoConn1, while
' the delete and the batched inserts go through Exec_SqlMSAC with the DB passed in. The second
' helper drops a work table named through Ft_Tb and assembles a cost query over TBB014, TBB015 and
' TBB015GS; both helpers report failure as False with text in referrmsg.
Imports EZTSlogic.Functions
Imports EZTSlogic.Fun_DB
Imports EZTSlogic.Fun_App


Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception, including the total check below, is caught and becomes False with
    ''' Err.Description copied into referrmsg, so callers must test the return value rather than
    ''' expect an exception.
    ''' </summary>
    Private Function pri_費用檔異動(ByRef DB As EZTSlogic.ClassDB, ByRef referrmsg As String) As Boolean
        Dim tSQL As String = ""
        Dim mySqlComm As New Text.StringBuilder
        Dim tFdA As String = ""
        ' Item number written to A03, starting at 1; in the grid branch it advances only for rows
        ' actually inserted.
        Dim mySeq As Int16


        Try
            mySeq = 1
            mySqlComm.Clear()
            ' Single quotes are doubled so the typed number stays inside the literal; this delete
            ' runs on its own before any insert is built, so the fee rows are replaced rather than
            ' appended to.
            tSQL = " Delete from TBB014S where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            mySqlComm.AppendLine(tSQL)
            If mySqlComm.Length > 0 Then
                Exec_SqlMSAC(DB, mySqlComm)
            End If

            mySqlComm.Clear()

            ' Mode "B" stores the whole fee as one row from TxtC12, and only when that amount is
            ' nonzero; any other value itemises it from the grid.
            If PuC844 = "B" Then
                If CDBL_X(TxtC12.Text) <> 0 Then
                    tFdA = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                    ' The update renames the fee code, and when ExecuteNonQuery reports no
                    ' affected rows the code is inserted instead, giving an update-then-insert
                    ' upsert.
                    If PuC836 <> "B" Then '進貨其他費用
                        tSQL = String.Format(" update TBA012 set C01={0}", SqlInsert("進貨其他費用"))
                        tSQL &= String.Format(" where A01={0}", SqlInsert(DB.puAC_Ce_進貨其他費用))
                        AdoConn1.objCmd.CommandText = tSQL
                        If CShort(AdoConn1.objCmd.ExecuteNonQuery()) <= 0 Then
                            ' 不存在，需新增
                            tSQL = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) "
                            tSQL &= String.Format(" values ({0},{1},0,'B','B','Y','C','" & Cdays() & "','B')", SqlInsert(DB.puAC_Ce_進貨其他費用), SqlInsert("進貨其他費用"))

                            AdoConn1.objCmd.CommandText = tSQL
                            AdoConn1.objCmd.ExecuteNonQuery()
                        End If
                    End If

                    tSQL = " insert into TBB014S(" & tFdA & ") values ("
                    tSQL &= SqlInsert(TxtA01.Text) & ","  '-- 單號 --
                    tSQL &= SqlInsert(ComboA02.SelectedValue) & ","  '-- 類別 --
                    tSQL &= SqlInsert(mySeq, 1) & ","  '項次
                    ' With PuC836 "B" the row uses PuCodeAc5202 and TBA012 is left untouched;
                    ' otherwise it uses the code ensured above.
                    If PuC836 = "B" Then
                        tSQL &= SqlInsert(PuCodeAc5202) & ","  ' 費用編號 
                    Else
                        tSQL &= SqlInsert(DB.puAC_Ce_進貨其他費用) & ","  ' 費用編號 
                    End If
                    ' The amount fills both C02 and C06, with 1 and 0 in the columns between and
                    ' zero tax in C07.
                    tSQL &= SqlInsert(TxtC12.Text, 1) & ","
                    tSQL &= SqlInsert("NTD") & ","
                    tSQL &= SqlInsert("1", 1) & ","
                    tSQL &= SqlInsert("0", 1) & ","
                    tSQL &= SqlInsert(TxtC12.Text, 1) & ","
                    tSQL &= SqlInsert("0", 1) & "," '單筆稅額
                    tSQL &= SqlInsert("進貨其他費用") & ","    '拋轉會計科目:
                    tSQL &= String.Format("{0},", SqlInsert("")) '拋轉會計科目:-相對
                    tSQL &= String.Format("{0})", SqlInsert("")) '會計傳票號碼
                    mySqlComm.AppendLine(tSQL)
                End If
            Else
                Dim bottom1_t As Decimal = 0
                tFdA = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                For ii As Integer = 0 To mydt3.Rows.Count - 1
                    ' Rows are skipped when the fee code is blank, the amount is not numeric or
                    ' the amount is zero; skipped rows use no item number.
                    If Trim(mydt3.Rows(ii).Item(G2ColSC01) & "") <> "" Then  '-- 品號 --
                        If IsNumeric(mydt3.Rows(ii).Item(G2ColSC02)) Then
                            If CDBL_X(mydt3.Rows(ii).Item(G2ColSC02)) <> 0 Then
                                If PuC836 <> "B" Then '進貨其他費用
                                    tSQL = String.Format(" update TBA012 set C01={0}", SqlInsert(mydt3.Rows(ii).Item(G2ColC01) & ""))
                                    tSQL &= String.Format(" where A01={0}", SqlInsert(mydt3.Rows(ii).Item(G2ColSC01)))
                                    AdoConn1.objCmd.CommandText = tSQL
                                    If CShort(AdoConn1.objCmd.ExecuteNonQuery()) <= 0 Then
                                        ' 不存在，需新增
                                        tSQL = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) "
                                        tSQL &= String.Format(" values ({0},{1},0,'B','B','Y','C','" & Cdays() & "','B')", SqlInsert(mydt3.Rows(ii).Item(G2ColSC01)), SqlInsert(mydt3.Rows(ii).Item(G2ColC01)))

                                        AdoConn1.objCmd.CommandText = tSQL
                                        AdoConn1.objCmd.ExecuteNonQuery()
                                    End If
                                End If

                                tSQL = " insert into TBB014S(" & tFdA & ") values ("
                                tSQL &= SqlInsert(TxtA01.Text) & ","  '-- 單號 --
                                tSQL &= SqlInsert(ComboA02.SelectedValue) & ","  '-- 類別 --
                                tSQL &= SqlInsert(mySeq, 1) & ","  '項次
                                tSQL &= SqlInsert(mydt3.Rows(ii).Item(G2ColSC01) & "") & ","  ' 費用編號
                                tSQL &= SqlInsert(mydt3.Rows(ii).Item(G2ColSC02) & "", 1) & ","  ' 費用金額
                                tSQL &= SqlInsert("NTD") & ","
                                tSQL &= SqlInsert("1", 1) & ","
                                tSQL &= SqlInsert("0", 1) & ","
                                tSQL &= SqlInsert(mydt3.Rows(ii).Item(G2ColSC02) & "", 1) & ","
                                tSQL &= SqlInsert("0", 1) & "," '單筆稅額
                                tSQL &= SqlInsert(mydt3.Rows(ii).Item(G2ColSC08) & "") & ","    '拋轉會計科目:
                                tSQL &= String.Format("{0},", SqlInsert("")) '拋轉會計科目:-相對
                                tSQL &= String.Format("{0})", SqlInsert("")) '會計傳票號碼
                                mySqlComm.AppendLine(tSQL)
                                ' Running total of inserted amounts, compared with TxtC12 after
                                ' the loop.
                                bottom1_t += CDBL_X(mydt3.Rows(ii).Item(G2ColSC02))
                                mySeq = mySeq + 1
                            End If
                        End If
                    End If
                Next


                ' Example: grid amounts 100 and 50 give items 1 and 2 and a total of 150; with
                ' TxtC12 at 150 the batch runs, while with 200 the raise jumps to Catch and the
                ' inserts held in mySqlComm are never executed.
                If bottom1_t <> CDBL_X(TxtC12.Text) Then
                    Err.Description = "資料發生異常!!請重新" & vbCrLf2 & "新增或修改一次。"
                    Err.Raise(1)
                End If

            End If
            ' All TBB014S inserts go in one Exec_SqlMSAC call, so the total check above finishes
            ' before any of them reach the database.
            If mySqlComm.Length > 0 Then
                Exec_SqlMSAC(DB, mySqlComm)
            End If

        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try

        Return True
    End Function

    Private Function pri_批號成本(ByVal by_s進貨單號 As String, ByRef referrmsg As String) As Boolean
        referrmsg = ""
        Try
            Dim tSQL As String
            ' The work table is dropped first so a select-into under the same name can create it
            ' afresh.
            tSQL = "Drop table " & Ft_Tb("upGSCost_230919")
            Call Exec_Sql(AdoConn1, tSQL)


            tSQL = "select " & Ft_IIF("sum(b.C04)=0", "0", "sum((b.C04 * b.C05)+b.C12) / sum(b.C04)") & " as newcost" & ",b.C01 as 商品代號_A1"
            tSQL &= ",a.C18 as 倉庫代號_A3"
            ' Ft_IIF_Isnull turns missing TBB015GS values into empty strings before trimming, so
            ' left-join misses yield '' rather than null.
            tSQL &= ",rtrim(" & Ft_IIF_Isnull("a2.C03", "''") & ") as 批號_A4"
            tSQL &= ",rtrim(" & Ft_IIF_Isnull("a2.C04", "''") & ") as 有效日_A5"
            tSQL &= " into " & Ft_Tb("upGSCost_230919") & " from ((TBB014 a inner join TBB015 b on a.A01 =b.A01)"
            tSQL &= " left join TBB015GS a2 on a.A01=a2.A01 and a.A03=a2.A03)"
            tSQL &= " where a.A01='" & by_s進貨單號 & "'"


            tSQL = "Drop table " & Ft_Tb("upGSCost_230919")
            Call Exec_Sql(AdoConn1, tSQL)

        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try

        Return True
    End Function

End Class
