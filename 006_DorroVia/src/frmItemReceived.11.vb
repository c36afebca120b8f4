' Keeps a receiving document's expense and deposit links in step with the source records they use,
' and removes those links again on delete. Each save helper first frees the source rows the
' document held, setting TBB167.C11 back to empty or TBB022.C24 back to 0, and deletes its child
' rows. It then claims each row selected in mydtTBB014T or mydtTBB014Dep with a conditional update
' and inserts new child rows numbered from 1. pri_訂金自動餘額處理 adds more of the supplier's deposits
' while they fit in the document's C16 amount. The helpers work through the ClassDB passed in or
' through AdoConn1, and they report failure by Err.Raise, so the Catch returns False with
' Err.Description in referrMssage.
Imports EZTSlogic
Partial Public Class frmItemReceived
    Inherits System.Windows.Forms.Form

    '其他支出
    Private Function pri_非進貨商費用處理(ByRef DB As ClassDB, ByVal by進貨單號 As String, ByRef referrMssage As String) As Boolean
        ' Cleared first so that a True result always comes with an empty message; GetDataTable
        ' below also writes into it, and a non-empty value after that call counts as a failure.
        referrMssage = ""
        Try
            Dim strExec As New System.Text.StringBuilder
            Dim mydt As New DataTable

            strExec.Clear()

            strExec.AppendLine("select * from TBB014T")
            strExec.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            mydt = DB.GetDataTable(DB, strExec.ToString, referrMssage)
            If referrMssage <> "" Then
                ' Err.Raise throws into the Catch below, which copies Err.Description into
                ' referrMssage; every failure in these helpers leaves by this path.
                Err.Description = referrMssage
                Err.Raise(1)
            End If
            ' Every expense this document held before is freed first, so that expenses still
            ' selected can pass the conditional claim further down; without this they would still
            ' carry 'Y' and be rejected as already used.
            For Each ROW As DataRow In mydt.Rows

                strExec.Clear()
                strExec.AppendLine("Update TBB167")
                strExec.AppendLine("set C11=''")
                strExec.AppendLine(String.Format("where A01={0}", SqlInsert(ROW("C01").ToString, False)))
                DB.objCmd.CommandText = strExec.ToString
                DB.objCmd.ExecuteNonQuery()

            Next

            strExec.Clear()

            strExec.AppendLine("Delete from TBB014T")
            strExec.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            DB.objCmd.CommandText = strExec.ToString
            DB.objCmd.ExecuteNonQuery()

            Dim ITEM As Integer = 1
            ' mydtTBB014T holds the current selection, and ITEM numbers the new rows 1, 2, 3 in
            ' that order, so old A03 values are not kept.
            For Each ROW As DataRow In mydtTBB014T.Rows

                strExec.Clear()
                ' The expense is claimed only while C11 is still empty; zero affected rows means
                ' another document holds it or the A01 is not found, and the save is refused.
                strExec.AppendLine("Update TBB167")
                strExec.AppendLine("set C11='Y'")
                strExec.AppendLine(String.Format("where A01={0}", SqlInsert(ROW("C01").ToString, False)))
                strExec.AppendLine("and C11=''")
                DB.objCmd.CommandText = strExec.ToString

                If DB.objCmd.ExecuteNonQuery = 0 Then
                    Err.Description = String.Format("其他支出:{0},費用已被使用." & vbCrLf2 & _
                                                    "請重新選擇.", ROW("C01").ToString)
                    Err.Raise(1)
                End If

                strExec.Clear()
                strExec.AppendLine("insert into TBB014T(A01,A02,A03,C01,C02,C03,C04,C05,C06) values(")
                strExec.AppendLine(String.Format("{0},", SqlInsert(by進貨單號, False)))
                strExec.AppendLine(String.Format("{0},", SqlInsert("A", False)))
                ' In these helpers the second SqlInsert argument is False for text values and True
                ' for numeric ones.
                strExec.AppendLine(String.Format("{0},", SqlInsert(ITEM, True)))
                strExec.AppendLine(String.Format("{0},", SqlInsert(ROW("C01").ToString, False)))
                strExec.AppendLine(String.Format("{0},", SqlInsert(ROW("C02").ToString, False)))
                ' C03 and C04 start at 0, C05 is empty, and C06 records TBB167 as the table that
                ' C01 refers to.
                strExec.AppendLine("0,")
                strExec.AppendLine("0,")
                strExec.AppendLine("'','TBB167')")
                DB.objCmd.CommandText = strExec.ToString
                DB.objCmd.ExecuteNonQuery()

                ITEM += 1
            Next

        Catch ex As Exception
            referrMssage = Err.Description
            Return False
        End Try

        Return True
    End Function

    '計算訂金
    Private Function pri_訂金處理(ByRef DB As ClassDB, ByVal by進貨單號 As String, ByRef referrMssage As String) As Boolean
        referrMssage = ""
        Try
            Dim strExec As New System.Text.StringBuilder
            Dim mydt As New DataTable

            strExec.Clear()

            strExec.AppendLine("select * from TBB014Dep")
            strExec.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            mydt = DB.GetDataTable(DB, strExec.ToString, referrMssage)
            If referrMssage <> "" Then
                Err.Description = referrMssage
                Err.Raise(1)
            End If
            ' This uses the same free-then-claim order as the expense helper, here on TBB022.C24,
            ' where 0 means free and 1 means used.
            For Each ROW As DataRow In mydt.Rows

                strExec.Clear()
                strExec.AppendLine("Update TBB022")
                strExec.AppendLine("set C24=0")
                strExec.AppendLine(String.Format("where A01={0}", SqlInsert(ROW("C01").ToString, False)))
                DB.objCmd.CommandText = strExec.ToString
                DB.objCmd.ExecuteNonQuery()

            Next

            strExec.Clear()

            strExec.AppendLine("Delete from TBB014Dep")
            strExec.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            DB.objCmd.CommandText = strExec.ToString
            DB.objCmd.ExecuteNonQuery()

            Dim ITEM As Integer = 1
            For Each ROW As DataRow In mydtTBB014Dep.Rows

                strExec.Clear()
                strExec.AppendLine("Update TBB022")
                strExec.AppendLine("set C24=1")
                strExec.AppendLine(String.Format("where A01={0}", SqlInsert(ROW("C01").ToString, False)))
                ' The C24=0 condition lets a deposit be claimed once only; a second document that
                ' tries it gets zero affected rows and the error below.
                strExec.AppendLine("and C24=0")
                DB.objCmd.CommandText = strExec.ToString

                If DB.objCmd.ExecuteNonQuery = 0 Then
                    Err.Description = String.Format("採購單:{0},訂金已被使用." & vbCrLf2 & _
                                                    "請重新選擇.", ROW("C01").ToString)
                    Err.Raise(1)
                End If

                strExec.Clear()
                strExec.AppendLine("insert into TBB014Dep(A01,A02,A03,C01,C02,C03,C04,C05) values(")
                strExec.AppendLine(String.Format("{0},", SqlInsert(by進貨單號, False)))
                strExec.AppendLine(String.Format("{0},", SqlInsert("A", False)))
                strExec.AppendLine(String.Format("{0},", SqlInsert(ITEM, True)))
                strExec.AppendLine(String.Format("{0},", SqlInsert(ROW("C01").ToString, False)))
                strExec.AppendLine(String.Format("{0},", SqlInsert(ROW("C02").ToString, False)))
                strExec.AppendLine("0,")
                strExec.AppendLine("0,")
                ' Unlike TBB014T, TBB014Dep rows have no source-table column.
                strExec.AppendLine("'')")
                DB.objCmd.CommandText = strExec.ToString
                DB.objCmd.ExecuteNonQuery()

                ITEM += 1
            Next

        Catch ex As Exception
            referrMssage = Err.Description
            Return False
        End Try

        Return True
    End Function

    '調撥商品訂金扣除
    Private Function pri_訂金自動餘額處理(ByRef DB As ClassDB, ByVal by進貨單號 As String, _
                                           ByVal by廠商代號 As String, ByRef referrMssage As String) As Boolean
        referrMssage = ""

        '沒有廠商代號
        If by廠商代號.Trim = "" Then Return True

        Try
            Dim strExec As New System.Text.StringBuilder
            Dim mydt As New DataTable
            Dim mySql As String = ""
            Dim myTBB014_C16 As Decimal = 0

            Dim mydt2 As New DataTable, referrstr As String = ""
            Dim MyInteger As Integer

            mySql = " select C16 from TBB014 "
            mySql += String.Format(" where A01={0}", SqlInsert(TxtA01.Text, False))
            ' C16 is read for the document shown in TxtA01, while the child rows below are keyed
            ' by by進貨單號.
            myTBB014_C16 = AdoConn1.GetData(AdoConn1, mySql, False)

            '取得表頭 訂金
            mySql = " select A01,(C25) as 訂金 from TBB022 "
            mySql += " where C24 = 0 "
            mySql += String.Format(" and C02={0}", SqlInsert(by廠商代號, False))
            mySql += " and C25 >0"
            ' Only free, positive deposits of this supplier that are no larger than the starting
            ' C16 are fetched, in A01 order.
            mySql += String.Format(" and C25 <={0}", SqlInsert(myTBB014_C16.ToString, True))
            mySql += " order by A01"


            mydt2 = AdoConn1.GetDataTable(AdoConn1, mySql, referrstr)
            If referrstr.Trim <> "" Then
                Err.Description = referrstr : Err.Raise(1)
            End If

            ' Example: C16 is 1000 and the deposits are 300, 500 and 400 in A01 order. The first
            ' two are taken, leaving 700 and then 200. The loop stops at 400 because 200 is less,
            ' so any later deposit is not tried, even a smaller one.
            For MyInteger = 0 To mydt2.Rows.Count - 1
                Dim myC25 As String = ""
                myC25 = mydt2.Rows(MyInteger)("訂金") & ""
                If Convert.ToDouble(myTBB014_C16) < CDBL_X(myC25) Then
                    Exit For
                End If

                mySql = String.Format(" select max(A03) from TBB014Dep where A01={0} ", SqlInsert(by進貨單號, False))
                ' New rows follow the highest A03 already stored for the document, so rows written
                ' by pri_訂金處理 keep their numbers.
                Dim myA03 As Int16 = CINT_X(AdoConn1.GetData(AdoConn1, mySql, False)) + 1

                strExec.Clear()
                strExec.AppendLine("insert into TBB014Dep(A01,A02,A03,C01,C02,C03,C04,C05) values(")
                strExec.AppendLine(String.Format("{0},", SqlInsert(by進貨單號, False)))
                strExec.AppendLine(String.Format("{0},", SqlInsert("A", False)))
                strExec.AppendLine(String.Format("{0},", SqlInsert(myA03.ToString, True)))
                strExec.AppendLine(String.Format("{0},", SqlInsert(mydt2.Rows(MyInteger)("A01"), False)))
                strExec.AppendLine(String.Format("{0},", SqlInsert(mydt2.Rows(MyInteger)("訂金"), True)))
                strExec.AppendLine("0,")
                strExec.AppendLine("0,")
                strExec.AppendLine("'')")
                DB.objCmd.CommandText = strExec.ToString
                ' The insert goes through DB, while the TBB022 and TBB014 updates below go through
                ' AdoConn1.
                Dim MyShort As Int16 = DB.objCmd.ExecuteNonQuery

                mySql = " update TBB022 set C24=1 "
                mySql += String.Format(" where A01={0}", SqlInsert(mydt2.Rows(MyInteger)("A01"), False))
                mySql += " and C24 = 0"
                AdoConn1.objCmd.CommandText = mySql
                ' Zero rows means the deposit was claimed elsewhere after the select, and the save
                ' stops.
                If CShort(AdoConn1.objCmd.ExecuteNonQuery) <= 0 Then
                    Err.Description = "資料異常,請重新按下!!更新。" : Err.Raise(1)
                End If

                '更新進貨單
                mySql = " Update TBB014 set "
                ' The deposit amount moves from C16 into C24 on the document row keyed by TxtA01
                ' and ComboA02.
                mySql += String.Format("C24 = C24+{0}", SqlInsert(myC25, True))
                mySql += String.Format(",C16 = C16-{0}", SqlInsert(myC25, True))
                mySql += String.Format(" where A01={0} and A02={1}", SqlInsert(TxtA01.Text, False), SqlInsert(ComboA02.SelectedValue, False))
                AdoConn1.objCmd.CommandText = mySql
                If CShort(AdoConn1.objCmd.ExecuteNonQuery) <= 0 Then
                    Err.Description = "資料異常,請重新按下!!更新。" : Err.Raise(1)
                End If

                ' The local remainder is lowered by the same amount, so the check at the top of
                ' the loop compares against the new C16.
                myTBB014_C16 = Convert.ToDouble(myTBB014_C16) - CDBL_X(myC25)

            Next


        Catch ex As Exception
            referrMssage = Err.Description
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Frees every TBB022 row referenced by the document's TBB014Dep rows, then deletes those rows
    ''' without claiming any new ones.
    ''' </summary>
    Private Function pri_刪除訂金處理(ByRef DB As ClassDB, ByVal by進貨單號 As String, ByRef referrMssage As String) As Boolean
        referrMssage = ""
        Try
            Dim strExec As New System.Text.StringBuilder
            Dim mydt As New DataTable

            strExec.Clear()

            strExec.AppendLine("select * from TBB014Dep")
            strExec.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            mydt = DB.GetDataTable(DB, strExec.ToString, referrMssage)
            If referrMssage <> "" Then
                Err.Description = referrMssage
                Err.Raise(1)
            End If
            For Each ROW As DataRow In mydt.Rows

                strExec.Clear()
                strExec.AppendLine("Update TBB022")
                strExec.AppendLine("set C24=0")
                strExec.AppendLine(String.Format("where A01={0}", SqlInsert(ROW("C01").ToString, False)))
                DB.objCmd.CommandText = strExec.ToString
                DB.objCmd.ExecuteNonQuery()

            Next

            strExec.Clear()
            strExec.AppendLine("Delete from TBB014Dep")
            strExec.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            DB.objCmd.CommandText = strExec.ToString
            DB.objCmd.ExecuteNonQuery()

        Catch ex As Exception
            referrMssage = Err.Description
            Return False
        End Try

        Return True
    End Function

    '刪除其他支出費用
    Private Function pri_刪除非進貨商費用處理(ByRef DB As ClassDB, ByVal by進貨單號 As String, ByRef referrMssage As String) As Boolean
        ' This is the delete counterpart of pri_非進貨商費用處理: it frees each TBB167 expense and removes
        ' all TBB014T rows of the document.
        referrMssage = ""
        Try
            Dim strExec As New System.Text.StringBuilder
            Dim mydt As New DataTable

            strExec.Clear()

            strExec.AppendLine("select * from TBB014T")
            strExec.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            mydt = DB.GetDataTable(DB, strExec.ToString, referrMssage)
            If referrMssage <> "" Then
                Err.Description = referrMssage
                Err.Raise(1)
            End If
            For Each ROW As DataRow In mydt.Rows

                strExec.Clear()
                strExec.AppendLine("Update TBB167")
                strExec.AppendLine("set C11=''")
                strExec.AppendLine(String.Format("where A01={0}", SqlInsert(ROW("C01").ToString, False)))
                DB.objCmd.CommandText = strExec.ToString
                DB.objCmd.ExecuteNonQuery()

            Next

            strExec.Clear()
            strExec.AppendLine("Delete from TBB014T")
            strExec.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            DB.objCmd.CommandText = strExec.ToString
            DB.objCmd.ExecuteNonQuery()

        Catch ex As Exception
            referrMssage = Err.Description
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' When the document's C07 holds a TBB108 key, this calls fun_whstock and fun_whstock_GS with
    ''' that key, then removes the TBB107, TBB108 and TBB108GS rows keyed by it and clears C07; a
    ''' document with an empty C07 is left unchanged.
    ''' </summary>
    Private Function pri_刪除自動調撥處理(ByRef DB As ClassDB, ByVal by進貨單號 As String, ByRef referrMssage As String) As Boolean
        referrMssage = ""

        Try
            Dim strExec As New System.Text.StringBuilder
            Dim mydt As New DataTable
            Dim referrSr As String = ""
            Dim CMD As String = ""

            strExec.Clear()
            strExec.AppendLine("select A01,C07 from TBB014")
            strExec.AppendLine(String.Format("where A01={0}", SqlInsert(by進貨單號, False)))
            mydt = DB.GetDataTable(DB, strExec.ToString, referrMssage)
            If referrMssage <> "" Then
                Err.Description = referrMssage
                Err.Raise(1)
            End If
            For Each ROW As DataRow In mydt.Rows

                Dim mySr_TBB108 As String = Trim(ROW("C07").ToString)

                If mySr_TBB108.Trim <> "" Then
                    ' Both stock calls run before the deletes, and a failure in either raises
                    ' before any row is removed.
                    If Not fun_whstock(AdoConn1, "TBB108", "TBB108", True, 1, mySr_TBB108, "", referrSr) Then
                        Err.Description = referrSr : Err.Raise(1)
                    End If

                    If Not fun_whstock_GS(AdoConn1, "TBB108GS", "TBB108GS", TxtC01.Text, 1, mySr_TBB108, referrSr) Then
                        Err.Description = referrSr : Err.Raise(1)
                    End If

                    strExec.Clear()
                    CMD = String.Format(" Delete From TBB107 where A01={0}", SqlInsert(mySr_TBB108, False))
                    strExec.AppendLine(CMD)
                    CMD = String.Format(" Delete From TBB108 where A01={0}", SqlInsert(mySr_TBB108, False))
                    strExec.AppendLine(CMD)
                    CMD = String.Format(" Delete From TBB108GS where A01={0}", SqlInsert(mySr_TBB108, False))
                    strExec.AppendLine(CMD)
                    CMD = String.Format(" update TBB014 set C07='' where A01={0}", SqlInsert(by進貨單號, False))
                    strExec.AppendLine(CMD)
                    ' All four statements are sent together in one call on AdoConn1, not on DB.
                    Exec_SqlMSAC(AdoConn1, strExec, False, Nothing, Nothing)

                End If

            Next

        Catch ex As Exception
            referrMssage = Err.Description
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Sets 12-point bold Arial on the C04 cell of each grid row whose C04 value differs from its
    ''' C03 value, comparing both as decimals; matching rows keep their style, and any exception is
    ''' swallowed, leaving the rows done so far changed.
    ''' </summary>
    Private Sub sub_gridfontMax()
        Try
            Dim fnt As String = "Arial"

            For i As Integer = 0 To DataGridView1.RowCount - 1
                Dim nowday As Decimal = DEC_X(DataGridView1.Rows(i).Cells(ColC04).Value & "")
                If nowday <> DEC_X(DataGridView1.Rows(i).Cells(ColC03).Value & "") Then
                    DataGridView1.Rows(i).Cells(ColC04).Style.Font = New System.Drawing.Font(fnt, 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The background worker's DoWork runs the font marking.
    ''' </summary>
    Private Sub BackgroundWorkerBKCk_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBKCk.DoWork
        sub_gridfontMax()

    End Sub
End Class
