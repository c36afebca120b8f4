' Rebuilds a BOM document's cost-detail rows from the grid table mydt3, and removes the
' payment-request records linked to a processing order. The first function deletes every TBB163S
' row for the number in TxtA01. It then walks mydt3, optionally updates or inserts TBA012 per row,
' and queues TBB163S inserts that Exec_SqlMSAC runs as one batch. The second function finds the
' TBB167 record for the order and refuses if C09 is nonzero. Otherwise it deletes vouchers, TBB012
' entries and TBB168/TBB167 rows, then clears TBB163.C20. Both functions report failure through
' referrmsg and a False return.
Partial Public Class frmBOM
    Inherits System.Windows.Forms.Form

    Private Function pri_費用檔異動_bom(ByRef DB As EZTSlogic.ClassDB, ByRef referrmsg As String) As Boolean


        Dim mySql As String = ""
        Dim mySqlall As New System.Text.StringBuilder
        Dim myfields As String = ""
        ' Line number written to A03; it advances only for rows that are kept, so grid amounts 5,
        ' 0, 3 produce items 1 and 2 with no gap.
        Dim myitem As Int16 = 1
        Dim my拆解生產成本 As Decimal

        Try

            mySqlall.Clear()

            '-----------------------------------------------------------
            '執行刪除
            mySql = " Delete from TBB163S where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            ' The delete batch runs on its own before any insert is built, so the inserts below
            ' always start from an empty detail set for this document.
            mySqlall.AppendLine(mySql)
            '----執行刪除

            If mySqlall.Length > 0 Then Exec_SqlMSAC(DB, mySqlall)

            '執行新增
            mySqlall.Clear()
            '----執行新增
            my拆解生產成本 = 0

            ' Thirteen columns; the values appended below must follow this exact order.
            myfields = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"


            For i = 0 To mydt3.Rows.Count - 1

                ' A row is kept only if its code is non-blank and its amount is numeric and
                ' nonzero.
                If Trim(mydt3.Rows(i).Item(G2ColSC01) & "") <> "" Then

                    If IsNumeric(mydt3.Rows(i).Item(G2ColSC02)) = True Then

                        If CDBL_X(mydt3.Rows(i).Item(G2ColSC02)) <> 0 Then
                            ' When puC836 is "B", TBA012 is left untouched and only the detail row
                            ' is written.
                            If puC836 <> "B" Then

                                mySql = " update TBA012 set C01={0}"
                                mySql = String.Format(mySql, SqlInsert(mydt3.Rows(i).Item(G2ColC01) & ""))

                                mySql = mySql & String.Format(" where A01={0}", SqlInsert(mydt3.Rows(i).Item(G2ColSC01)))
                                AdoConn1.objCmd.CommandText = mySql
                                ' Update first; if no TBA012 row matched, insert one with fixed
                                ' defaults and the date from Cdays.
                                If CShort(AdoConn1.objCmd.ExecuteNonQuery()) <= 0 Then

                                    mySql = " insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) "
                                    mySql = mySql & String.Format(" values ({0},{1},0,'B','B','Y','C','" & Cdays() & "','B')", SqlInsert(mydt3.Rows(i).Item(G2ColSC01)), SqlInsert(mydt3.Rows(i).Item(G2ColC01)))
                                    AdoConn1.objCmd.CommandText = mySql
                                    Dim myret As Int16 = 0

                                    myret = AdoConn1.objCmd.ExecuteNonQuery()

                                End If
                            End If
                            '-----------------------------------------------------------
                            mySql = " insert into TBB163S(" & myfields & ") values ("
                            mySql = mySql & SqlInsert(TxtA01.Text) & ","
                            mySql = mySql & SqlInsert("A") & ","
                            mySql = mySql & SqlInsert(myitem, True) & ","
                            mySql = mySql & SqlInsert(mydt3.Rows(i).Item(G2ColSC01) & "") & ","
                            ' The grid amount fills both C02 and C06, while C03 to C05 and C07 get
                            ' the constants "NTD", 1, 0 and 0.
                            mySql = mySql & SqlInsert(mydt3.Rows(i).Item(G2ColSC02) & "", True) & ","
                            mySql = mySql & SqlInsert("NTD") & ","
                            mySql = mySql & SqlInsert("1", True) & ","
                            mySql = mySql & SqlInsert("0", True) & ","
                            mySql = mySql & SqlInsert(mydt3.Rows(i).Item(G2ColSC02) & "", True) & ","

                            mySql = mySql & SqlInsert("0", True) & ","

                            mySql = mySql & SqlInsert(mydt3.Rows(i).Item(G2ColSC08) & "") & ","

                            mySql = mySql & String.Format("{0},", SqlInsert(""))

                            mySql = mySql & String.Format("{0})", SqlInsert(""))

                            mySqlall.AppendLine(mySql)

                            my拆解生產成本 = my拆解生產成本 + CDBL_X(mydt3.Rows(i).Item(G2ColSC02))


                            myitem = myitem + 1

                        End If

                    End If

                End If
            Next


            ' Runs only when at least one grid row qualified.
            If mySqlall.Length > 0 Then Exec_SqlMSAC(DB, mySqlall)

        Catch ex As Exception
            ' Messages come from the VB Err object, so a message set before Err.Raise elsewhere
            ' reaches the caller unchanged.
            referrmsg = Err.Description
            Return False
        End Try

        Return True


    End Function
    Private Function fun_加工費用to其他支出_del(ByRef DB As EZTSlogic.ClassDB, by_加工單號 As String, ByRef referrmsg As String) As Boolean
        Dim mySql As String = ""

        Dim mydt2 As New DataTable

        Dim myDC單號 As String = ""
        Dim myDC類別 As String = ""
        Dim mySqlAll As New System.Text.StringBuilder
        referrmsg = ""
        Dim my檔號 As String = ""
        Try
            myDC類別 = "TBB163"
            myDC單號 = by_加工單號
            ' Looks up the payment request created for this processing order, keyed by source type
            ' "TBB163" and the order number.
            mySql = " select A01,C09 from TBB167 "
            mySql = mySql & " where C05='" & myDC類別 & "' and C06='" & (myDC單號 & "").Replace("'", "''") & "'"
            AdoConn1.objCmd.CommandText = mySql
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt2)
            ' With no linked request there is nothing to undo, so the function returns True.
            If mydt2.Rows.Count > 0 Then
                my檔號 = mydt2.Rows(0).Item("A01")
                ' A nonzero C09 blocks deletion; Err.Raise jumps to the Catch, which returns the
                ' Err message through referrmsg.
                If CDBL_X(mydt2.Rows(0).Item("C09")) <> 0 Then
                    Err.Description = "錯誤!!廠商加工費用，其他支出已付款" & vbCrLf2 & "請先點選，【廠商加工費用】，刪除已付款" & vbCrLf2 & "在執行此動作。"
                    Err.Raise(1)
                End If
                ' Steps run in order: vouchers, then TBB012 entries, then detail rows, then the
                ' header. A failure in any step stops the rest.
                If fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_請款單, my檔號, referrmsg) = False Then
                    Err.Description = referrmsg
                    Err.Raise(1)
                End If

                If fun_DelTBB012(AdoConn1, AdoConn1.Pu_TBB012_請款單, my檔號, "A", referrmsg) = False Then
                    Err.Description = referrmsg
                    Err.Raise(1)
                End If
                mySqlAll.Clear()
                ' TBB168 detail rows are deleted before their TBB167 header in the same batch.
                mySql = " Delete From TBB168 Where A01='" & (my檔號 & "").Replace("'", "''") & "'"
                mySqlAll.AppendLine(mySql)
                mySql = " Delete From TBB167 Where A01='" & (my檔號 & "").Replace("'", "''") & "'"
                mySqlAll.AppendLine(mySql)
                Exec_SqlMSAC(DB, mySqlAll)

                '在將該張請款單作業單號清空
                mySql = " update TBB163 "
                ' Clearing C20 unlinks the processing order from the deleted request.
                mySql = mySql & String.Format(" set C20={0}", SqlInsert(""))
                mySql = mySql & " where A01='" & (by_加工單號 & "").Replace("'", "''") & "'"
                ' This update goes through DB, while the lookup and the deletes above use
                ' AdoConn1.
                DB.objCmd.CommandText = mySql
                DB.objCmd.ExecuteNonQuery()

            Else
                Return True
            End If
        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function


End Class
