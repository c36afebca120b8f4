' Creates a batch-number adjustment document for one sales order whose batch-change rows have
' blank batch and expiry. Settings checks come first. Then TBB011GS rows with empty C03 and C04
' are matched to TBB005GS rows whose C01 is negative. Sold batch details come from
' fun_GetItem_批號_有效日, and the matching TBB005GS rows get a timestamp in C02. Both tables then go
' to fun_批號調整單. Any failure is raised into the Catch, which returns False with the message in
' referrmsg.
Imports System.Data.SqlClient
Imports EZTDLL.ClassFun
Imports EZTSlogic.ClassDB
Imports System.Management

Partial Module Fun_AppInv
    ''' <summary> 依銷售單:進貨取批號,有效日的【調整】單 </summary>
    ''' <param name="DB"></param>
    ''' <param name="by_s銷售單號">銷售單號</param>
    ''' <param name="by_s單據日期">單據日期 yyyyMMdd</param>
    ''' <param name="by_s說明">說明文字</param>
    ''' <param name="referrmsg"></param>
    ''' <returns></returns>
    Public Function fun_批號_銷售單_調整單(ByRef DB As EZTSlogic.ClassDB,
                                          ByVal by_s銷售單號 As String, ByVal by_s單據日期 As String,
                                          ByVal by_s說明 As String,
                                          ByRef referrmsg As String) As Boolean
        ' Returns True without doing anything unless PuC841 or PuC842 is "A".
        If PuC841 <> "A" And PuC842 <> "A" Then Return True '不啟用
        If PuC927 = "B" Then Return True '銷售單時執行
        ''取銷售單批號異動 TBB011GS.C03=''
        Dim Msql As String = ""
        Dim dsC As New DataTable
        Dim msgNo As String = ""
        Dim r_sBoxNo As String = "" '進貨單單別/單號
        Dim I As Integer = 0
        Dim s貨號 As String = ""
        referrmsg = ""
        Try
            Msql = " Select a.*,b.C01 from "
            Msql &= " (select C01 as A01 "
            Msql &= ",C02 as A03,C03 as A04"
            Msql &= ",C04 as A05,C05 as A06,C06 as A07,sum(C07) as 原始數"
            Msql &= " from TBB011GS"
            Msql &= String.Format(" Where A01 ={0}", SqlInsert(by_s銷售單號, False))
            Msql &= " and C03='' and C04=''"
            ' Groups by the key columns and sums C07 as 原始數; the join on six keys keeps only
            ' TBB005GS rows whose C01 is below zero.
            Msql &= " group by C01,A02,C02,C03,C04,C05,C06) a "
            Msql &= " inner join TBB005GS b on a.A01=b.A01 And a.A03=b.A03 And a.A04=b.A04 And a.A05=b.A05 And a.A06=b.A06 And a.A07=b.A07"
            Msql &= " where b.C01 < 0"
            dsC = DB.GetDataTable(DB, Msql, msgNo)
            ' A non-empty msgNo is raised so the Catch reports it through referrmsg.
            If msgNo.Trim <> "" Then
                Err.Description = msgNo
                Err.Raise(1)
            End If
            ' With no matching rows there is nothing to adjust, which counts as success.
            If dsC.Rows.Count <= 0 Then Return True
            '------------
            Dim s銷售單號 As String = ""
            ' Builds a comma-separated list of quoted A01 values for the later IN clause; s貨號
            ' keeps only the last row's A03.
            For I = 0 To dsC.Rows.Count - 1
                s貨號 = Trim(dsC.Rows(I)("A03"))
                If s銷售單號.Trim = "" Then
                    s銷售單號 = String.Format("{0}", SqlInsert(dsC.Rows(I)("A01"), False))
                Else
                    '組回原單號
                    s銷售單號 &= String.Format(",{0}", SqlInsert(dsC.Rows(I)("A01"), False))
                End If
            Next
            If s銷售單號.Trim <> "" Then
                '銷售單號,取已銷售批號明細
                Dim dsR As New DataTable
                If fun_GetItem_批號_有效日(s銷售單號, s貨號, 0, dsR, msgNo) = False Then
                    Err.Description = msgNo
                    Err.Raise(1)
                End If
                '取到批號,有效日
                '將銷售單號/批號異動舊的取消掉
                If dsR.Rows.Count > 0 Then
                    ' This timestamp is written to C02 on the old rows, which marks them as
                    ' cancelled before the adjustment is created.
                    Dim cSts As String = getDayyyyyMMddHHmmssfff()
                    Msql = " update TBB005GS "
                    Msql &= String.Format(" set C02={0}", SqlInsert(cSts, False))
                    Msql &= " where A01 in(" & s銷售單號 & ")"
                    Msql &= String.Format(" and A03={0}", SqlInsert(s貨號, False))
                    DB.objCmd.CommandText = Msql
                    DB.objCmd.ExecuteNonQuery()
                    Dim rMsg As String = by_s說明 & " 銷售單:" & by_s銷售單號 & " 因批號,有效日空白,產生批號調整單"
                    ' Passes type "B" with both tables; r_sBoxNo receives the new document's
                    ' number but is not returned.
                    If fun_批號調整單(DB, "B", by_s銷售單號, by_s單據日期, dsC, dsR, rMsg, r_sBoxNo, msgNo) = False Then
                        Err.Description = msgNo
                        Err.Raise(1)
                    End If
                End If
            End If
        Catch ex As Exception
            referrmsg = Err.Description
            Return False
        End Try
        Return True
    End Function

End Module
