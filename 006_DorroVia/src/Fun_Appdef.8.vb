' Expands bills of materials into issue lines, and posts or reverses BOM material issues and
' assembly receipts. Appdef_AddFiles walks the TBA167 component table recursively. It uses stock
' in TBB005 at the issue location to decide whether a sub-assembly is taken whole or broken down
' into its own materials, and it appends one row per consumed item to the caller's table. The four
' posting functions share one pattern: check the closing date for the location and date, adjust
' TBB stock and GS stock with a sign of -1 or +1, and recompute average cost through CostAvg1; the
' cancel functions delete the document's rows last. Each failure sets Err.Description and raises,
' so the Catch returns False with that text in referrMessage.
Partial Module Fun_Appdef

    ''' <summary>
    ''' Appends to TData one row per material consumed when producing str數量 units of sItem, copying
    ''' the document number, product and quantity from MRow. Usage is TBA167.C01 times str數量, and
    ''' cost is the unit cost TBA011.C34 times that usage. oItem is the parent of sItem and is only
    ''' read when sItem has no component rows.
    ''' </summary>
    Private Sub Appdef_AddFiles(ByVal s領料據點 As String, ByVal sItem As String, ByVal oItem As String, _
                                ByRef MRow As System.Data.DataRow, ByRef TData As DataTable, _
                                ByVal str數量 As String, ByRef DB As EZTSlogic.ClassDB)
        Dim TbB As New DataTable
        Dim SC1 As String
        Dim Atmp As New DataTable
        ' Loads the direct components of sItem: each TBA167 row links parent A01 to component A02
        ' with per-unit usage C01. The left joins add the component name, its unit name through
        ' TBA011.C07, and its unit cost C34, which stay null when a lookup finds nothing.
        SC1 = "select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,"
        SC1 += "b.C34 as 成本"
        SC1 += " from ((TBA167 a left join TBA011 b on a.A02=b.A01) "
        SC1 += " left join TBA105 as c on b.C07=c.A01)"
        SC1 += String.Format(" where a.A01={0}", Fun_Days.SqlInsert(sItem, False))
        DB.objCmd.CommandText = SC1
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(TbB)
        Dim DR1 As Data.DataRow
        ' No component rows means sItem is a plain material, so one line is built from the TBA167
        ' row linking it to its parent oItem. Recursive calls pass only items already found to
        ' have components, so this branch serves the outer caller; when oItem is empty nothing is
        ' added.
        If TbB.Rows.Count = 0 Then
            If oItem <> "" Then
                ' Reset clears both rows and columns, so Fill starts from an empty table instead
                ' of appending to earlier results and Rows(0) is the row just read.
                Atmp.Reset()
                SC1 = "select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,"
                SC1 += "b.C34 as 成本"
                SC1 += " from ((TBA167 a left join TBA011 b on a.A02=b.A01) left join TBA105 as c on b.C07=c.A01) "
                SC1 += String.Format(" where a.A01={0} and a.A02={1}", Fun_Days.SqlInsert(oItem, False), Fun_Days.SqlInsert(sItem, False))
                DB.objCmd.CommandText = SC1
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(Atmp)
                DR1 = TData.NewRow
                DR1.Item("單號") = MRow.Item("單號")
                DR1.Item("產品代號") = MRow.Item("產品代號")
                DR1.Item("數量") = MRow.Item("數量")
                DR1.Item("材料代號") = Atmp.Rows(0).Item("A02")
                DR1.Item("材料名稱") = Atmp.Rows(0).Item("A02N")
                ' Example: C01 = 2 per unit and str數量 = "5" give 用量 10. With 成本 3 the line cost is
                ' 3 × 2 × 5 = 30, while 單位成本 and 單位用量 keep the per-unit 3 and 2.
                DR1.Item("用量") = Atmp.Rows(0).Item("C01") * Fun_App.CDBL_X(str數量)
                DR1.Item("單位") = MRow.Item("單位")
                DR1.Item("材料單位") = Atmp.Rows(0).Item("材料單位")
                DR1.Item("成本") = Fun_App.CDBL_X(Atmp.Rows(0).Item("成本")) * Fun_App.CDBL_X(Atmp.Rows(0).Item("C01")) * _
                    Fun_App.CDBL_X(str數量)
                DR1.Item("單位成本") = Fun_App.CDBL_X((Atmp.Rows(0).Item("成本")))
                DR1.Item("單位用量") = Fun_App.CDBL_X((Atmp.Rows(0).Item("C01")))
                TData.Rows.Add(DR1)
            End If
        Else
            ' Each component is checked for components of its own. A plain material is consumed in
            ' full, while a sub-assembly is first drawn from stock and only the shortfall is
            ' expanded.
            For Each R1 As DataRow In TbB.Rows
                Atmp.Reset()
                SC1 = "select a.A01,a.A02,b.C01 as A02N,a.C01,c.C01 as 材料單位,"
                SC1 += "b.C34 as 成本"
                SC1 += " from ((TBA167 a left join TBA011 b on a.A02=b.A01)"
                SC1 += " left join TBA105 as c on b.C07=c.A01)"
                ' Checks whether component R1.A02 is itself a parent in TBA167. Each result is
                ' fully loaded into a DataTable before the next query, so the shared command
                ' object can be reassigned here and in the recursive calls.
                SC1 += String.Format(" where a.A01={0}", Fun_Days.SqlInsert(R1.Item("A02"), False))
                DB.objCmd.CommandText = SC1
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(Atmp)

                ' Plain material: the line reuses the values already read into R1, with usage C01
                ' × str數量.
                If Atmp.Rows.Count = 0 Then
                    DR1 = TData.NewRow
                    DR1.Item("單號") = MRow.Item("單號")
                    DR1.Item("產品代號") = MRow.Item("產品代號")
                    DR1.Item("數量") = MRow.Item("數量")
                    DR1.Item("材料代號") = R1.Item("A02")
                    DR1.Item("材料名稱") = R1.Item("A02N")
                    DR1.Item("用量") = R1.Item("C01") * Fun_App.CDBL_X(str數量)
                    DR1.Item("單位") = MRow.Item("單位")
                    DR1.Item("材料單位") = R1.Item("材料單位")
                    DR1.Item("成本") = Fun_App.CDBL_X(R1.Item("成本")) * Fun_App.CDBL_X(R1.Item("C01")) * _
                        Fun_App.CDBL_X(str數量)
                    DR1.Item("單位成本") = Fun_App.CDBL_X(R1.Item("成本"))
                    DR1.Item("單位用量") = Fun_App.CDBL_X(R1.Item("C01"))
                    TData.Rows.Add(DR1)
                Else
                    Dim TbC As New Data.DataTable
                    Dim sql5 As String = ""
                    ' Reads the sub-assembly's stock record at the issue location s領料據點; its C01
                    ' is compared below with the quantity required.
                    SC1 = " select * from TBB005"
                    SC1 += String.Format(" where A01={0}", Fun_Days.SqlInsert(R1.Item("A02"), False))
                    SC1 += String.Format(" and A03={0}", Fun_Days.SqlInsert(s領料據點, False))
                    TbC = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, SC1, sql5)
                    If TbC.Rows.Count > 0 Then
                        If Fun_App.CDBL_X(TbC.Rows(0).Item("C01")) > 0 Then
                            ' Enough stock: the sub-assembly itself is issued for the full C01 ×
                            ' str數量, and its components are not expanded.
                            If Fun_App.CDBL_X(TbC.Rows(0).Item("C01")) >= Fun_App.CDBL_X(R1.Item("C01")) * Fun_App.CDBL_X(str數量) Then
                                DR1 = TData.NewRow
                                DR1.Item("單號") = MRow.Item("單號")
                                DR1.Item("產品代號") = MRow.Item("產品代號")
                                DR1.Item("數量") = MRow.Item("數量")
                                DR1.Item("材料代號") = R1.Item("A02")
                                DR1.Item("材料名稱") = R1.Item("A02N")
                                DR1.Item("用量") = R1.Item("C01") * Fun_App.CDBL_X(str數量)
                                DR1.Item("單位") = MRow.Item("單位")
                                DR1.Item("材料單位") = R1.Item("材料單位")
                                DR1.Item("成本") = Fun_App.CDBL_X(R1.Item("成本")) * _
                                                    Fun_App.CDBL_X(R1.Item("C01")) * Fun_App.CDBL_X(str數量)
                                DR1.Item("單位成本") = Fun_App.CDBL_X(R1.Item("成本"))
                                DR1.Item("單位用量") = Fun_App.CDBL_X(R1.Item("C01"))
                                TData.Rows.Add(DR1)
                            Else
                                ' Partial stock: the line takes all the stock and the rest is
                                ' expanded. Example: C01 = 2, str數量 = 5 and stock 4 give a line
                                ' with 用量 4 costing 成本 × 4. Then AQty = 10 − 4 = 6 is passed down,
                                ' so the sub-assembly's components are issued for 6 units.
                                Dim AQty As String
                                AQty = CDBL_X(R1.Item("C01")) * Fun_App.CDBL_X(str數量) - Fun_App.CDBL_X(TbC.Rows(0).Item("C01"))
                                DR1 = TData.NewRow
                                DR1.Item("單號") = MRow.Item("單號")
                                DR1.Item("產品代號") = MRow.Item("產品代號")
                                DR1.Item("數量") = MRow.Item("數量")
                                DR1.Item("材料代號") = R1.Item("A02")
                                DR1.Item("材料名稱") = R1.Item("A02N")
                                DR1.Item("用量") = TbC.Rows(0).Item("C01")
                                DR1.Item("單位") = MRow.Item("單位")
                                DR1.Item("材料單位") = R1.Item("材料單位")
                                DR1.Item("成本") = Fun_App.CDBL_X(R1.Item("成本")) * TbC.Rows(0).Item("C01")
                                DR1.Item("單位成本") = Fun_App.CDBL_X(R1.Item("成本"))
                                DR1.Item("單位用量") = Fun_App.CDBL_X(R1.Item("C01"))
                                TData.Rows.Add(DR1)
                                ' The sub-assembly becomes sItem and its parent R1.A01 becomes
                                ' oItem, so the next level's usage is multiplied by the shortfall
                                ' quantity.
                                Appdef_AddFiles(s領料據點, R1.Item("A02"), R1.Item("A01"), MRow, TData, AQty, DB)

                            End If
                        Else
                            ' Zero or negative stock: the whole required quantity is expanded into
                            ' the sub-assembly's components.
                            Appdef_AddFiles(s領料據點, R1.Item("A02"), R1.Item("A01"), MRow, TData, R1.Item("C01") * Fun_App.CDBL_X(str數量), DB)

                        End If
                    Else
                        ' No stock record at this location is handled like zero stock.
                        Appdef_AddFiles(s領料據點, R1.Item("A02"), R1.Item("A01"), MRow, TData, R1.Item("C01") * Fun_App.CDBL_X(str數量), DB)
                    End If
                    TbC.Clear()
                End If
            Next
        End If
        TbB.Clone()
        TbB.Dispose()
        Atmp.Dispose()
    End Sub

    ''' <summary>
    ''' Posts BOM material issue by領料單號. Stock for the TBB019 lines is reduced with sign -1, batch
    ''' and serial checks run when puC24 is "B", and average cost for TBB018 is recomputed last
    ''' under type "3". Returns False with the reason in referrMessage at the first failing step.
    ''' </summary>
    Public Function fun_BOM領料處理(ByRef DB As EZTSlogic.ClassDB, ByVal by領料單號 As String, _
         ByVal by領料據點 As String, ByVal by領料日期 As String, _
         ByRef referrMessage As String) As Boolean
        Dim by減庫存 As String = "A"
        referrMessage = ""
        Try
            '檢查結帳
            If Not (Fun_App10.CheckCloseDate(by領料據點, by領料日期, referrMessage, "")) Then
                ' Setting Err.Description before Err.Raise(1) makes the raised error carry this
                ' text, which the Catch copies back into referrMessage.
                Err.Description = referrMessage : Err.Raise(1) '有資料錯誤
            End If

            '計算庫存
            If Not fun_whstock(DB, "TBB019", "TBB019", True, -1, by領料單號, "A", referrMessage) Then
                Err.Description = referrMessage : Err.Raise(1) '有資料錯誤
            End If

            If Not fun_whstock_GS(AdoConn1, "TBB019GS", "TBB019GS", by領料日期, -1, by領料單號, referrMessage) Then
                Err.Description = referrMessage : Err.Raise(1) '有資料錯誤 
            End If

            If puC24 = "B" Then
                Dim M1 As String = "" '檢查序號是否可用  
                ' A True result with a non-empty message counts as an error here; True with an
                ' empty message lets the issue continue.
                If Fun_App.CkStack(AdoConn1, "TBB018", by領料單號, referrMessage, False, "材料據點:") Then
                    If referrMessage <> "" Then
                        Err.Description = referrMessage : Err.Raise(1) '有資料錯誤
                    End If
                End If

                ' Problems come back in two ways: False with referrMessage, or True with messages
                ' in M1. Either one aborts the issue.
                If Not Fun_App.Ck_批號_有效日_庫存(AdoConn1, "TBB019GS", by領料單號, M1, referrMessage) Then
                    Err.Description = referrMessage : Err.Raise(1) '有資料錯誤 
                Else
                    If M1.Trim <> "" Then
                        Err.Description = M1 : Err.Raise(1) '有資料錯誤  
                    End If
                End If
            End If
            ' Runs only after every check has passed, so cost is recomputed just for an issue that
            ' was accepted.
            CostAvg1(AdoConn1, "TBB018", by領料單號, "3", by減庫存, False)
        Catch ex As Exception
            referrMessage = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reverses an issue. The same stock calls run with sign +1 to restore quantities, TBB012
    ''' records for the number are removed, and then the GS, detail and header rows go. Stock is
    ''' restored while the rows still exist, and the deletes run last.
    ''' </summary>
    Public Function fun_BOM取消領料處理(ByRef DB As EZTSlogic.ClassDB, ByVal by領料單號 As String, _
     ByVal by領料據點 As String, ByVal by領料日期 As String, _
     ByRef referrMessage As String) As Boolean
        Dim A_CR As New System.Text.StringBuilder
        Dim SC1 As String = ""
        Referrmessage = ""
        Try
            '檢查結帳
            If Not (Fun_App10.CheckCloseDate(by領料據點, by領料日期, Referrmessage, "")) Then
                Err.Description = Referrmessage : Err.Raise(1) '有資料錯誤
            End If

            '計算庫存
            If Not fun_whstock(AdoConn1, "TBB019", "TBB019", True, 1, by領料單號, "A", Referrmessage) Then
                Err.Description = Referrmessage : Err.Raise(1) '有資料錯誤
            End If

            If Not fun_whstock_GS(AdoConn1, "TBB019GS", "TBB019GS", by領料日期, 1, by領料單號, Referrmessage) Then
                Err.Description = Referrmessage : Err.Raise(1) '有資料錯誤
            End If

            If Not Fun_App7.fun_DelTBB012(AdoConn1, "A", by領料單號, "A", referrmessage) Then
                Err.Description = referrmessage
                Err.Raise(1) '有資料錯誤
            End If
            A_CR.Clear()

            ' Doubling single quotes keeps a number that contains an apostrophe inside the SQL
            ' literal. The three statements are sent to Exec_SqlMSAC together.
            SC1 = " Delete From TBB019GS Where A01='" & Replace(by領料單號, "'", "''") & "'"
            A_CR.AppendLine(SC1)
            SC1 = " Delete From TBB019 Where A01='" & Replace(by領料單號, "'", "''") & "'"
            A_CR.AppendLine(SC1)
            SC1 = " Delete From TBB018 Where A01='" & Replace(by領料單號, "'", "''") & "'"
            A_CR.AppendLine(SC1)

            If A_CR.Length > 0 Then Exec_SqlMSAC(AdoConn1, A_CR, False, Nothing, Nothing)

            ' When PuC41 is "Y", the deletion is logged under type "3" with "D|" and the login id.
            If PuC41 = "Y" Then
                Fun_App.funLog("3", by領料單號, 0, 0, "D|" & PubLoginID, by領料據點, "", "", "", Nothing, "")
            End If
        Catch ex As Exception
            Referrmessage = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Posts an assembly receipt. Finished lines from TBB015BOM are added to TBB015 stock with sign
    ''' +1, and GS stock is added the same way. The header total is then checked, average cost is
    ''' recomputed for TBB014 under type "1", and any voucher under the purchase code for this
    ''' number is deleted.
    ''' </summary>
    Public Function fun_BOM組裝入庫處理(ByRef DB As EZTSlogic.ClassDB, ByVal by入庫單號 As String, _
         ByVal by入庫據點 As String, ByVal by入庫日期 As String, _
         ByRef referrMessage As String) As Boolean
        Dim by增庫存 As String = "A"
        Dim SC1 As String
        Referrmessage = ""

        Try
            If Not (Fun_App10.CheckCloseDate(by入庫據點, by入庫日期, Referrmessage, "")) Then
                Err.Description = Referrmessage : Err.Raise(1) '有資料錯誤
            End If

            If Not fun_whstock(AdoConn1, "TBB015BOM", _
                             "TBB015", True, 1, by入庫單號, "A", Referrmessage) Then
                Err.Description = Referrmessage : Err.Raise(1) '有資料錯誤
            End If

            If Not fun_whstock_GS(AdoConn1, "TBB015GS", "TBB015GS", by入庫日期, 1, by入庫單號, Referrmessage) Then
                Err.Description = Referrmessage : Err.Raise(1) '有資料錯誤
            End If

            ' Rejects the receipt when the header's net total is negative. For example, C04 = 100,
            ' C13 = 5 and C24 = 120, with the others 0, give −15. Fun_GetData returns A01 only
            ' when such a row exists.
            SC1 = " select A01 from TBB014 where C04+C12+C13+C14+C25-C24 < 0"
            SC1 += " and A01='" & Replace(by入庫單號, "'", "''") & "'"
            If Fun_GetData(AdoConn1, SC1, False).Trim <> "" Then
                Err.Description = "錯誤!!本單總計，不得負數。" : Err.Raise(1) '有資料錯誤
            End If

            ' Placed after the negative-total check, so cost is not recomputed for a rejected
            ' receipt.
            CostAvg1(AdoConn1, "TBB014", by入庫單號, "1", by增庫存, False)

            '分錄和作帳
            If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_進貨, by入庫單號, Referrmessage) Then
                Err.Description = Referrmessage
                Err.Raise(1) '有資料錯誤
            End If
            If PuC41 = "Y" Then
                Fun_App.funLog("1", by入庫單號, 0, 0, "A|加工入庫", by入庫據點, "", "", "", Nothing, "")
            End If
        Catch ex As Exception
            Referrmessage = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Cancels an assembly receipt. Stock and GS stock are reduced with sign -1, an edit check runs
    ''' when puC24 is "B", cost is recomputed with "D", and the voucher is removed. Then the GS,
    ''' detail, TBB014S and header rows are deleted in one batch.
    ''' </summary>
    Public Function fun_BOM取消組裝入庫處理(ByRef DB As EZTSlogic.ClassDB, ByVal by入庫單號 As String, _
         ByVal by入庫據點 As String, ByVal by入庫日期 As String, _
         ByRef referrMessage As String) As Boolean
        Dim A_CR As New System.Text.StringBuilder
        Dim SC1 As String
        Referrmessage = ""
        Try
            '檢查結帳
            If Not (Fun_App10.CheckCloseDate(by入庫據點, by入庫日期, Referrmessage, "")) Then
                Err.Description = Referrmessage : Err.Raise(1) '有資料錯誤
            End If

            '計算庫存
            If Not fun_whstock(AdoConn1, "TBB015BOM", _
                               "TBB015", True, -1, by入庫單號, by入庫據點, Referrmessage) Then
                Err.Description = Referrmessage : Err.Raise(1) '有資料錯誤
            End If

            If Not fun_whstock_GS(AdoConn1, "TBB015GS", "TBB015GS", by入庫日期, -1, by入庫單號, Referrmessage) Then
                Err.Description = Referrmessage : Err.Raise(1) '有資料錯誤
            End If

            If puC24 = "B" Then
                ' Here a True result signals a problem and aborts the cancel.
                If Fun_App.fun_CkStackedit(AdoConn1, "TBB014", by入庫單號, pub_Del, Referrmessage, Fun_App.pufunLog_組裝單) Then
                    Err.Description = Referrmessage : Err.Raise(1) '有資料錯誤
                End If
            End If

            ' Passes "D" and True, where the receipt passed by增庫存 ("A") and False.
            CostAvg1(AdoConn1, "TBB014", by入庫單號, "1", "D", True)

            '分錄和作帳
            If Not fun_傳票_Del(AdoConn1, AdoConn1.puACC_InCode_進貨, by入庫單號, Referrmessage) Then
                Err.Description = Referrmessage
                Err.Raise(1) '有資料錯誤
            End If

            ' Detail tables are deleted before the TBB014 header, in the order the statements are
            ' appended.
            SC1 = " Delete From TBB015GS Where A01='" & Replace(by入庫單號, "'", "''") & "'"
            A_CR.AppendLine(SC1)
            SC1 = " Delete From TBB015 Where A01='" & Replace(by入庫單號, "'", "''") & "'"
            A_CR.AppendLine(SC1)
            SC1 = " Delete From TBB014S Where A01='" & Replace(by入庫單號, "'", "''") & "'"
            A_CR.AppendLine(SC1)
            SC1 = " Delete From TBB014 Where A01='" & Replace(by入庫單號, "'", "''") & "'"
            A_CR.AppendLine(SC1)

            Exec_SqlMSAC(AdoConn1, A_CR, False, Nothing, Nothing)

            If PuC41 = "Y" Then
                Fun_App.funLog("1", by入庫單號, 0, 0, "D|加工入庫", by入庫據點, "", "", "", Nothing, "")
            End If
        Catch ex As Exception
            Referrmessage = Err.Description
            Return False
        End Try
        Return True
    End Function

End Module
