' Saves the detail lines of the transfer document whose key is in TxtA01. The save first clears
' that key's rows from TBB108GS, TBB108 and TBB108GR. It then queues an insert for every grid row
' of mydt2 that has a nonzero quantity, putting the TBB108/TBB108GR rows in temp tables and the
' TBB108GS rows straight into the real table. A composite item is expanded into its components
' from TBA011GRIT. Once the batch has run, the code checks that every item exists, updates stock
' through fun_whstock and fun_whstock_GS, copies the temp rows into TBB108 and TBB108GR, and drops
' the temp tables.
Imports System.Text
Imports EzTooL.Fun_Language_TW
Imports EZTSlogic
Imports System.Linq
Imports EZTDLL
Imports System.Data.SqlClient

Partial Public Class frmTransferMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column indexes in mydt2 for the values that the TBB108GS insert of a plain item writes to
    ''' C03–C06: Col批號 (written upper-cased), Col有效日, Col_GS3 and Col_GS4.
    ''' </summary>
    Private Const Col批號 As Integer = 11
    Private Const Col有效日 As Integer = 12
    Private Const Col_GS3 As Integer = 13
    Private Const Col_GS4 As Integer = 14

    ''' <summary>
    ''' Returns True on success; on any failure it sets errMessage and returns False. Each
    ''' Err().Raise below carries the Description set just before it into the Catch, which copies it
    ''' into errMessage.
    ''' </summary>
    Private Function DtillUpdate(ByRef DB As ClassDB, ByRef errMessage As String) As Boolean 'Dt ill Update
        Dim Li_Col As Integer
        Dim tmpStr, tmpStr2 As String
        ' NSXH numbers the A02 of TBB108Temp and TBB108GS rows across plain items and expanded
        ' components alike; C06 separately numbers the composite header rows in TBB108GRTemp.
        Dim NSXH As Integer = 1
        Dim C06 As Integer = 1
        ' isDetail records that at least one row was queued; isDetail0 records that a row with a
        ' zero quantity was seen, which picks the error message when nothing was queued.
        Dim isDetail As Boolean : isDetail = False
        Dim isDetail0 As Boolean : isDetail0 = False
        ' sA02 and sGRGr_A02 collect quoted, comma-separated item codes for the IN-list checks
        ' after the loop; each ends with a trailing comma that is trimmed later.
        Dim sA02 As String = ""
        Dim sGRGr_A02 As String = ""
        Dim sMsg As String
        Dim sb As New StringBuilder
        Dim dt As New DataTable
        errMessage = ""
        Try
            sb.Length = 0

            ' Nothing in sb runs until Exec_SqlMSAC further down, so these deletes run in the same
            ' batch ahead of the TBB108GS inserts queued below. Keeping them first stops the fresh
            ' rows from being deleted.
            tmpStr = " Delete From TBB108GS Where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            sb.AppendLine(tmpStr)


            '刪除主檔及明細檔
            tmpStr = " Delete From TBB108 Where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            sb.AppendLine(tmpStr)
            tmpStr = " Delete From TBB108GR Where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            sb.AppendLine(tmpStr)

            '產生TEMP TABLE
            tmpStr = " select * into " & Ft_TableTemp("TBB108Temp") & " from TBB108 where 1=0 "
            sb.AppendLine(tmpStr)
            tmpStr = " select * into " & Ft_TableTemp("TBB108GRTemp") & " from TBB108GR where 1=0 "
            sb.AppendLine(tmpStr)


            For Li_Col = 0 To Me.mydt2.Rows.Count - 1
                ' A row whose quantity (column 6) is not numeric is skipped silently, and a zero
                ' quantity only sets isDetail0. A row with an empty item code (column 2) is also
                ' skipped.
                If IsNumeric(mydt2.Rows(Li_Col)(6)) Then
                    If CDBL_X(mydt2.Rows(Li_Col)(6)) <> 0 Then

                        '要判斷是否為組合商品
                        If Trim(mydt2.Rows(Li_Col)(2) & "") <> "" Then
                            ' A non-empty column 18 marks the row as a composite item. The
                            ' composite itself goes to TBB108GRTemp, and its components go to
                            ' TBB108Temp/TBB108GS.
                            If Trim(mydt2.Rows(Li_Col)(18) & "") <> "" Then
                                tmpStr = " A01,A02,C01,C02,C03,C04,C05"
                                tmpStr2 = " insert into " & Ft_TableTemp("TBB108GRTemp") & " (" & tmpStr & ") values ("
                                tmpStr2 = tmpStr2 & SqlInsert(TxtA01.Text, False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(C06, True) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(2) & "", False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(6) & "", True) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(9) & "", False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert("", False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert("", False) & ")"


                                sb.AppendLine(tmpStr2)

                                '組合商品
                                sGRGr_A02 = sGRGr_A02 & SqlInsert(mydt2.Rows(Li_Col)(2), False) & ","

                                ' dt is reused for each composite row, so it must be cleared
                                ' before Fill, otherwise the components of earlier rows would pile
                                ' up. This read goes through AdoConn1 while the queued deletes
                                ' have not yet run.
                                dt.Clear()
                                tmpStr = "Select C01 as 商品代號,C02 as 數量 from TBA011GRIT where A01='" & (mydt2.Rows(Li_Col)(2) & "").Replace("'", "''") & "'"

                                AdoConn1.objCmd.CommandText = tmpStr
                                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                                AdoConn1.objAdapt.Fill(dt)

                                For Each dr As DataRow In dt.Rows
                                    Dim stmpC08 As String
                                    Dim dtmpC08 As Double
                                    Dim dtm06 As DataTable = New DataTable
                                    ' Component quantity is the per-unit component count times the
                                    ' row quantity; for example, 2 per unit × 3 transferred gives
                                    ' 6.
                                    stmpC08 = CDBL_X(dr("數量")) * CDBL_X(mydt2.Rows(Li_Col)(6) & "")
                                    dtmpC08 = CDBL_X(stmpC08)
                                    '商品批號讀取

                                    If fun_GetItem_批號_有效日(SqlInsert(Trim(dr("商品代號").ToString & ""), False), ComboC02.SelectedValue & "", CDBL_X(stmpC08), dtm06, errMessage) = False Then
                                        Err().Description = errMessage
                                        Err().Raise(1)
                                    Else
                                        ' When batch rows come back and publeB5GS is set,
                                        ' pri_組合商品_批號_有效日_TM queues the component rows into sb,
                                        ' receiving NSXH and sb. Otherwise the component is
                                        ' written below as one row with empty batch fields.
                                        If dtm06.Rows.Count > 0 And publeB5GS Then
                                            If pri_組合商品_批號_有效日_TM(dtm06, Trim(dr("商品代號").ToString & ""), mydt2.Rows(Li_Col)(2) & "", NSXH, dtmpC08, sb, errMessage) = False Then
                                                Err().Description = errMessage
                                                Err().Raise(1)
                                            End If
                                        Else
                                            tmpStr = " A01,A02,C01,C02,C03,C04,C05"
                                            tmpStr2 = " insert into " & Ft_TableTemp("TBB108Temp") & " (" & tmpStr & ") values ("
                                            tmpStr2 = tmpStr2 & SqlInsert(TxtA01.Text, False) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert(NSXH, True) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert(Trim(dr("商品代號").ToString & ""), False) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert(stmpC08, True) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(9) & "", False) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert("", False) & ","
                                            ' C05 of the component row holds the parent
                                            ' composite's code, which links the component to its
                                            ' composite.
                                            tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(2) & "", False) & ")"
                                            sb.AppendLine(tmpStr2)
                                            '明細檔增加一筆 on 20170607
                                            tmpStr = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                                            tmpStr2 = " insert into TBB108GS  (" + tmpStr + ") values ("
                                            tmpStr2 = tmpStr2 & SqlInsert(TxtA01.Text, False) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert(NSXH, True) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert(dr("商品代號").ToString & "", False) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert(ComboC02.SelectedValue & "", False) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert("", False) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert("", False) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert("", False) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert("", False) & ","
                                            ' The component quantity goes into C07, with C08 fixed
                                            ' at 0 and C09 taken from ComboC03. The batch columns
                                            ' C03–C06 are left empty here, unlike the plain-item
                                            ' insert further down.
                                            tmpStr2 = tmpStr2 & SqlInsert(stmpC08, True) & ","
                                            tmpStr2 = tmpStr2 & SqlInsert("0", True) & ","
                                            tmpStr2 = tmpStr2 & String.Format("{0},", SqlInsert(ComboC03.SelectedValue & "", False))
                                            tmpStr2 = tmpStr2 & String.Format("{0},", SqlInsert("", False))
                                            tmpStr2 = tmpStr2 & String.Format("{0})", SqlInsert("", False))
                                            sb.AppendLine(tmpStr2)

                                            NSXH = NSXH + 1
                                        End If
                                    End If
                                Next
                                ' C06 advances once per composite row, regardless of how many
                                ' component rows NSXH advanced by.
                                C06 = C06 + 1

                                isDetail = True
                            Else
                                ' Only plain items are gathered into sA02, for the
                                ' fun_chackItemNotGRItem check after the loop.
                                sA02 = sA02 & SqlInsert(mydt2.Rows(Li_Col)(2), False) & ","

                                tmpStr = " A01,A02,C01,C02,C03,C04,C05"
                                tmpStr2 = " insert into " & Ft_TableTemp("TBB108Temp") & " (" & tmpStr & ") values ("
                                tmpStr2 = tmpStr2 & SqlInsert(TxtA01.Text, False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(NSXH, True) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(2) & "", False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(6) & "", True) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(9) & "", False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert("", False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert("", False) & ")"
                                sb.AppendLine(tmpStr2)

                                '明細檔增加一筆
                                tmpStr = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                                tmpStr2 = " insert into TBB108GS  (" + tmpStr + ") values ("
                                tmpStr2 = tmpStr2 & SqlInsert(TxtA01.Text, False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(NSXH, True) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(2) & "", False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(ComboC02.SelectedValue & "", False) & ","
                                ' Trim turns a DBNull batch cell into an empty string before
                                ' ToUpper, so batch codes are stored upper-cased.
                                tmpStr2 = tmpStr2 & SqlInsert(Trim(mydt2.Rows(Li_Col)(Col批號)).ToString.ToUpper, False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(Col有效日), False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(Col_GS3), False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(Col_GS4), False) & ","
                                tmpStr2 = tmpStr2 & SqlInsert(mydt2.Rows(Li_Col)(6) & "", True) & ","
                                tmpStr2 = tmpStr2 & SqlInsert("0", True) & ","
                                tmpStr2 = tmpStr2 & String.Format("{0},", SqlInsert(ComboC03.SelectedValue & "", False))
                                tmpStr2 = tmpStr2 & String.Format("{0},", SqlInsert("", False))
                                tmpStr2 = tmpStr2 & String.Format("{0})", SqlInsert("", False))
                                sb.AppendLine(tmpStr2)

                                NSXH = NSXH + 1


                                isDetail = True
                            End If

                        End If

                    Else
                        isDetail0 = True
                    End If

                End If
            Next

            If sA02.Trim <> "" Then
                ' Removes the trailing comma, turning for example 'A','B', into 'A','B' so it can
                ' be used inside an IN list.
                sA02 = sA02.Substring(0, sA02.Length - 1)

                ' Any non-empty message returned for the plain items stops the save.
                sMsg = fun_chackItemNotGRItem(DB, sA02)
                If sMsg.Trim <> "" Then
                    Err().Description = sMsg
                    Err().Raise(1)
                End If
            End If

            If sGRGr_A02.Trim <> "" Then
                sGRGr_A02 = sGRGr_A02.Substring(0, sGRGr_A02.Length - 1)
                ' Any composite item that has a TBA011GRSA entry blocks the save, and each
                ' offending code is listed next to its TBA011 C01 value in the error.
                tmpStr = "select a.A01 + ' ' + b.C01 from (TBA011GRSA as a inner join TBA011 as b on a.A01=b.A01)"
                tmpStr = tmpStr & " where a.A01 in (" & sGRGr_A02 & ")"
                sMsg = AdoConn1.GetData(AdoConn1, tmpStr, False)
                If sMsg.Trim <> "" Then
                    Err().Description = "組合商品不能存在有服務,無法處理更新。" & vbCrLf2 & sMsg
                    Err().Raise(1)
                End If
            End If

            ' When no row was queued, the error says either that every quantity was zero or that
            ' no detail exists. In both cases the queued deletes and temp tables are never
            ' executed.
            If Not isDetail Then
                If isDetail0 Then
                    Err().Description = "調撥數量皆為零,無需調撥!!無法存檔!!"
                    Err().Raise(1)
                Else
                    Err().Description = "錯誤!!無任何明細資料,無法存檔!!"
                    Err().Raise(1)
                End If
            Else

                ' This runs the deletes, the temp-table creation and every insert queued in the
                ' loop as one batch, so the temp tables exist for the checks that follow.
                Exec_SqlMSAC(DB, sb, False, Nothing, Nothing)
                ' The left join keeps only temp rows whose C01 has no TBA011 match, so any
                ' returned text names items that do not exist.
                tmpStr = "Select a.C01 from " & Ft_TableTemp("TBB108Temp") & " a left join TBA011 b on a.C01=b.A01"
                tmpStr = tmpStr & " where b.A01 is null"
                sMsg = Fun_GetData(DB, tmpStr, False).Trim
                If sMsg.Trim <> "" Then
                    Err().Description = sMsg & ",商品資料不存在."
                    Err().Raise(1)
                End If

                tmpStr = "Select a.C01 from " & Ft_TableTemp("TBB108GRTemp") & " a left join TBA011 b on a.C01=b.A01"
                tmpStr = tmpStr & " where b.A01 is null"
                sMsg = Fun_GetData(DB, tmpStr, False).Trim
                If sMsg.Trim <> "" Then
                    Err().Description = sMsg & ",商品資料不存在."
                    Err().Raise(1)
                End If

                '更新庫存資料
                If fun_whstock(AdoConn1, "TBB108", Ft_Tb("TBB108Temp"), True, -1, TxtA01.Text, "", errMessage) = False Then
                    Err().Description = errMessage
                    Err().Raise(1)
                End If

                '更新庫存資料 B5的GS3和GS4
                If fun_whstock_GS(AdoConn1, "TBB108GS", "TBB108GS", TxtC01.Text, -1, TxtA01.Text, errMessage) = False Then
                    Err().Description = errMessage
                    Err().Raise(1)
                End If


                '由暫存檔寫入正式檔
                sb.Length = 0
                ' SELECT * relies on the temp table having exactly the seven listed columns in
                ' this order, which holds only while TBB108 itself has that layout.
                tmpStr = " insert into TBB108 (A01,A02,C01,C02,C03,C04,C05) "
                tmpStr = tmpStr & " Select * from " & Ft_TableTemp("TBB108Temp")
                sb.AppendLine(tmpStr)
                tmpStr = " insert into TBB108GR (A01,A02,C01,C02,C03,C04,C05) "
                tmpStr = tmpStr & " Select * from " & Ft_TableTemp("TBB108GRTemp")
                sb.AppendLine(tmpStr)

                '刪除暫存檔
                tmpStr = " Drop Table " & Ft_TableTemp("TBB108Temp")
                sb.AppendLine(tmpStr)
                tmpStr = " Drop Table " & Ft_TableTemp("TBB108GRTemp")
                sb.AppendLine(tmpStr)

                ' Runs the second batch, which copies the temp rows into the real tables and drops
                ' the temp tables.
                Exec_SqlMSAC(DB, sb, False, Nothing, Nothing)
            End If

            Return True

        Catch ex As Exception
            errMessage = ex.Message
            Return False
        End Try

    End Function
End Class
