' Saves the detail lines of a transfer document held in mydt2 by rebuilding its TBB110, TBB110GS
' and TBB110GR rows. DtillUpdate first builds one SQL batch. The batch deletes the document's old
' rows, creates two empty temp tables and inserts each grid line, expanding combination items into
' their components from TBA011GRIT. Plain and combination item codes are validated before that
' batch runs. After it runs, every item is checked against TBA011 through the temp tables, and
' only then does a second batch copy the temp rows into TBB110 and TBB110GR and drop the temp
' tables. Any failure comes back as False with the text in errMessage.
Imports EZTSlogic.eztcount
Imports System.Windows.Forms.DataGridView

Imports System.Text
Imports System.Data.OleDb
Imports EZInvoice
Imports EINV.SDK

Partial Public Class frmTransferMaster1
    Inherits System.Windows.Forms.Form

    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Column indexes into mydt2 rows for lot number, expiry date and the two further GS fields;
    ''' only plain (non-combination) lines read them when writing TBB110GS.
    ''' </summary>
    Private Const Col批號 As Integer = 11
    Private Const Col有效日 As Integer = 12
    Private Const Col_GS3 As Integer = 13
    Private Const Col_GS4 As Integer = 14

    ''' <summary>
    ''' Returns True once both batches have run. Any Err.Raise or database exception is caught and
    ''' turned into False. Because Err.Raise is called without a description, it takes the
    ''' Err.Description set just before it, so that text reaches errMessage. DB carries the batches
    ''' and the post-batch checks, while the component lookup and the service check run at once
    ''' through AdoConn1.
    ''' </summary>
    Private Function DtillUpdate(ByRef DB As EZTSlogic.ClassDB, ByRef errMessage As String) As Boolean
        Dim S1 As String = ""
        ' nowSno numbers detail lines (A02) in TBB110Temp and TBB110GS; nowSno平台 separately
        ' numbers combination rows in TBB110GRTemp. E.g. plain, plain, then a combo with three
        ' components written here gives A02 1,2,3,4,5 and one GR row numbered 1.
        Dim nowSno As Integer = 1
        ''調撥來源組合 序
        Dim nowSno平台 As Integer = 1
        ' IsData records that at least one line was queued; IsQty0 records a zero-quantity line so
        ' the empty-save message can say why.
        Dim IsData As Boolean = False
        Dim IsQty0 As Boolean = False
        ' Comma-separated quoted item codes gathered during the loop for the checks after it; the
        ' trailing comma is trimmed before use.
        Dim NotItemA01 As String = ""
        Dim ExistServiceItemA01 As String = ""

        Dim sqlS As New System.Text.StringBuilder
        Dim dt As New DataTable
        Dim dr As DataRow, i As Integer
        errMessage = ""
        Try

            sqlS.Length = 0
            ' Deleting first lets a resave replace the whole document; doubling apostrophes keeps
            ' the quoted A01 literal intact. None of this runs until Exec_SqlMSAC receives the
            ' batch.
            S1 = " Delete From TBB110 Where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            sqlS.AppendLine(S1)

            S1 = " Delete From TBB110GS Where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            sqlS.AppendLine(S1)

            S1 = " Delete From TBB110GR Where A01='" & TxtA01.Text.Replace("'", "''") & "'"
            sqlS.AppendLine(S1)

            ' The always-false WHERE copies the table structure with no rows, so each temp table
            ' has the same columns in the same order as its source; the final Select * copy
            ' depends on that.
            S1 = " select * into " & Ft_TableTemp("TBB110Temp") & " from TBB110 where 1=0 "
            sqlS.AppendLine(S1)

            S1 = " select * into " & Ft_TableTemp("TBB110GRTemp") & " from TBB110GR where 1=0 "
            sqlS.AppendLine(S1)

            ' A row is used only if column 6 is numeric and nonzero and column 2 (item code) is
            ' not blank. Non-numeric quantities and blank codes are skipped without any flag,
            ' while zero quantities set IsQty0.
            For i = 0 To mydt2.Rows.Count - 1
                If IsNumeric(mydt2.Rows(i).Item(6)) Then
                    If CDBL_X(mydt2.Rows(i).Item(6)) <> 0 Then
                        If Trim(mydt2.Rows(i).Item(2) & "") <> "" Then
                            ' A non-blank column 18 marks a combination item: its own row goes to
                            ' TBB110GRTemp and its components are expanded below.
                            If Trim(mydt2.Rows(i).Item(18) & "") <> "" Then  ' 組合商品
                                Dim S2 As String = " A01,A02,C01,C02,C03,C04,C05"
                                S1 = " insert into " & Ft_TableTemp("TBB110GRTemp") & " (" & S2 & ") values ("
                                S1 &= SqlInsert(TxtA01.Text) & ","
                                S1 &= SqlInsert(nowSno平台, True) & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(2) & "") & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(6) & "", True) & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(9) & "") & ","

                                S1 &= SqlInsert("") & ","
                                S1 &= SqlInsert("") & ")"
                                sqlS.AppendLine(S1)

                                ' Collected for the service check after the loop.
                                ExistServiceItemA01 &= SqlInsert(mydt2.Rows(i).Item(2)) & ","

                                ' The component list is read immediately through AdoConn1, not as
                                ' part of the batch; clearing dt stops components of an earlier
                                ' combo from carrying over.
                                dt.Clear()
                                S1 = "Select C01 as 商品代號,C02 as 數量 from TBA011GRIT"
                                S1 = S1 & String.Format(" where A01={0}", SqlInsert(mydt2.Rows(i).Item(2)))
                                AdoConn1.objCmd.CommandText = S1
                                AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                                AdoConn1.objAdapt.Fill(dt)

                                For Each dr In dt.Rows
                                    ' Component quantity is the per-combo quantity times the line
                                    ' quantity, e.g. 2 per combo and 3 combos gives 6; the product
                                    ' passes through a String before converting back.
                                    Dim tt As String = CDBL_X(dr("數量")) * CDBL_X(mydt2.Rows(i).Item(6) & "")
                                    Dim nowQty As Double = CDBL_X(tt)

                                    Dim TBMFC01 As New DataTable

                                    ' Fetches lot and expiry rows for the component under the
                                    ' ComboC02 selection; a False return aborts the whole save.
                                    If Not fun_GetItem_批號_有效日(SqlInsert(Trim(dr("商品代號").ToString & "")), ComboC02.SelectedValue & "", CDBL_X(tt), TBMFC01, errMessage) Then
                                        Err.Description = errMessage
                                        Err.Raise(1)
                                    Else

                                        ' With lot rows found and publeB5GS set, the helper writes
                                        ' the component's lines from TBMFC01 into sqlS; otherwise
                                        ' one line without lot data is written here.
                                        If TBMFC01.Rows.Count > 0 And publeB5GS Then  '20180703
                                            If Not pri_組合商品_批號_有效日(TBMFC01, Trim(dr("商品代號").ToString & ""), mydt2.Rows(i).Item(2) & "", nowSno, nowQty, sqlS, errMessage) Then
                                                Err.Description = errMessage
                                                Err.Raise(1)
                                            End If
                                        Else

                                            S2 = " A01,A02,C01,C02,C03,C04,C05"
                                            S1 = " insert into " & Ft_TableTemp("TBB110Temp") & " (" & S2 & ") values ("
                                            S1 &= SqlInsert(TxtA01.Text) & ","
                                            S1 &= SqlInsert(nowSno, True) & ","
                                            S1 &= SqlInsert(Trim(dr("商品代號").ToString & "")) & ","
                                            S1 &= SqlInsert(tt, True) & ","
                                            S1 &= SqlInsert(mydt2.Rows(i).Item(9) & "") & ","

                                            S1 &= SqlInsert("") & ","
                                            ' C05 on a component row holds the parent combination
                                            ' code; plain rows leave it empty.
                                            S1 &= SqlInsert(mydt2.Rows(i).Item(2) & "") & ")"

                                            sqlS.AppendLine(S1)

                                            S2 = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                                            ' TBB110GS is inserted directly rather than through a
                                            ' temp table, so the first batch writes it. For
                                            ' components C03 to C06 stay empty, C07 gets the
                                            ' multiplied quantity, C08 gets 0 and C09 gets
                                            ' ComboC03's value.
                                            S1 = " insert into TBB110GS  (" & S2 & ") values ("   '20180628     新增批號 
                                            S1 &= SqlInsert(TxtA01.Text) & ","
                                            S1 &= SqlInsert(nowSno, True) & ","
                                            S1 &= SqlInsert(dr("商品代號").ToString & "") & ","
                                            S1 &= SqlInsert(ComboC02.SelectedValue & "") & ","
                                            S1 &= SqlInsert("") & ","
                                            S1 &= SqlInsert("") & ","
                                            S1 &= SqlInsert("") & ","
                                            S1 &= SqlInsert("") & ","
                                            S1 &= SqlInsert(tt, True) & ","


                                            S1 &= SqlInsert("0", True) & ","
                                            S1 &= SqlInsert(ComboC03.SelectedValue & "") & ","
                                            S1 &= SqlInsert("") & ","
                                            S1 &= SqlInsert("") & ")"
                                            sqlS.AppendLine(S1)

                                            nowSno = nowSno + 1
                                        End If

                                    End If

                                Next
                                ' The combination counter advances once per combination, and
                                ' IsData is set even if TBA011GRIT returned no components.
                                nowSno平台 = nowSno平台 + 1
                                IsData = True
                            Else

                                ' Plain item codes collected for fun_chackItemNotGRItem.
                                NotItemA01 &= SqlInsert(mydt2.Rows(i).Item(2)) & ","
                                Dim S2 As String = " A01,A02,C01,C02,C03,C04,C05"
                                S1 = " insert into " & Ft_TableTemp("TBB110Temp") & " (" & S2 & ") values ("
                                S1 &= SqlInsert(TxtA01.Text) & ","
                                S1 &= SqlInsert(nowSno, True) & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(2) & "") & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(6) & "", True) & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(9) & "") & ","

                                S1 &= SqlInsert("") & ","
                                S1 &= SqlInsert("") & ")"

                                sqlS.AppendLine(S1)

                                S2 = " A01,A02,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                                S1 = " insert into TBB110GS  (" & S2 & ") values ("	 '20180628     新增批號 
                                S1 &= SqlInsert(TxtA01.Text) & ","
                                S1 &= SqlInsert(nowSno, True) & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(2) & "") & ","
                                S1 &= SqlInsert(ComboC02.SelectedValue & "") & ","
                                ' The lot number is trimmed and uppercased; expiry and GS3/GS4
                                ' come straight from the grid columns named by the constants.
                                S1 &= SqlInsert(Trim(mydt2.Rows(i).Item(Col批號)).ToString.ToUpper) & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(Col有效日)) & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(Col_GS3)) & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(Col_GS4)) & ","
                                S1 &= SqlInsert(mydt2.Rows(i).Item(6) & "", True) & ","
                                S1 &= SqlInsert("0", True) & ","
                                S1 &= SqlInsert(ComboC03.SelectedValue & "") & ","
                                S1 &= SqlInsert("") & ","
                                S1 &= SqlInsert("") & ")"
                                sqlS.AppendLine(S1)

                                nowSno = nowSno + 1
                                IsData = True
                            End If
                        End If
                    Else
                        IsQty0 = True
                    End If
                End If
            Next

            ' Runs before the batch, so a rejected item leaves the existing document rows
            ' untouched; a non-empty return becomes the error text.
            If NotItemA01.Trim <> "" Then
                NotItemA01 = NotItemA01.Substring(0, NotItemA01.Length - 1)
                Dim S4 As String = fun_chackItemNotGRItem(DB, NotItemA01)
                If S4.Trim <> "" Then
                    Err.Description = S4
                    Err.Raise(1)
                End If
            End If

            If ExistServiceItemA01.Trim <> "" Then
                ExistServiceItemA01 = ExistServiceItemA01.Substring(0, ExistServiceItemA01.Length - 1)
                ' Any combination listed in TBA011GRSA blocks the save; the message lists each
                ' such code with its TBA011 C01 value.
                S1 = "select a.A01 + ' ' + b.C01 from (TBA011GRSA as a inner join TBA011 as b on a.A01=b.A01)"
                S1 = S1 & " where a.A01 in (" & ExistServiceItemA01 & ")"
                Dim S4 As String = AdoConn1.GetData(AdoConn1, S1)
                If S4.Trim <> "" Then
                    Err.Description = "組合商品不能存在有服務,無法處理更新。" & vbCrLf2 & S4
                    Err.Raise(1)
                End If
            End If

            ' Without a usable line nothing is executed, and the message depends on whether a zero
            ' quantity was seen.
            If IsData = False Then
                If IsQty0 Then
                    Err.Description = "調撥數量皆為零,無需調撥!!無法存檔!!"
                    Err.Raise(1)
                Else
                    Err.Description = "錯誤!!無任何明細資料,無法存檔!!"
                    Err.Raise(1)
                End If
            Else

                ' First batch: deletes, temp-table creation, temp inserts and direct TBB110GS
                ' inserts. The temp tables must exist before the existence checks below can query
                ' them.
                Exec_SqlMSAC(DB, sqlS)
                ' The left join keeps temp codes missing from TBA011; any returned text names them
                ' and aborts before the copy into TBB110.
                S1 = "Select a.C01 from " & Ft_TableTemp("TBB110Temp") & " a left join TBA011 b on a.C01=b.A01"
                S1 = S1 & " where b.A01 is null"
                Dim S3 As String = Fun_GetData(DB, S1).Trim
                If S3.Trim <> "" Then
                    Err.Description = S3 & ",商品資料不存在."
                    Err.Raise(1)
                End If

                S1 = "Select a.C01 from " & Ft_TableTemp("TBB110GRTemp") & " a left join TBA011 b on a.C01=b.A01"
                S1 = S1 & " where b.A01 is null"
                S3 = Fun_GetData(DB, S1).Trim
                If S3.Trim <> "" Then
                    Err.Description = S3 & ",商品資料不存在."
                    Err.Raise(1)
                End If



                sqlS.Length = 0
                ' Select * relies on the temp table having exactly these seven columns in this
                ' order, inherited from the structure copy.
                S1 = " insert into TBB110 (A01,A02,C01,C02,C03,C04,C05) "
                S1 = S1 & " Select * from " & Ft_TableTemp("TBB110Temp")
                sqlS.AppendLine(S1)

                S1 = " insert into TBB110GR (A01,A02,C01,C02,C03,C04,C05) "
                S1 = S1 & " Select * from " & Ft_TableTemp("TBB110GRTemp")
                sqlS.AppendLine(S1)

                ' Temp tables are dropped in the same batch as the copy, on the success path only.
                S1 = " Drop Table " & Ft_TableTemp("TBB110Temp")
                sqlS.AppendLine(S1)

                S1 = " Drop Table " & Ft_TableTemp("TBB110GRTemp")
                sqlS.AppendLine(S1)

                Exec_SqlMSAC(DB, sqlS)
            End If
            Return True
        Catch ex As Exception
            ' Err.Raise surfaces here too, so validation messages and database errors reach the
            ' caller the same way.
            errMessage = ex.Message
            Return False
        End Try
    End Function
End Class
