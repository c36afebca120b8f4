Partial Public Class frmLease
    Inherits System.Windows.Forms.Form

    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        pub_SamMoney(Me, mydt2, mydt3, up1, mid1, down1, Nothing)
    End Sub

    ''' <summary>The current lease of myRS (TBB184) in the header, blank when there is none; then its services (TBB185) and
    ''' leased items (TBB186) and the totals. A copy (bolCopy) keeps the lines under a new number.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        Dim row As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        pub_ShowRecord(Me, row)
        If OpBoolShowGrid Then
            pub_FillLines(mydt2, "select 'DL' as G1D,a.*,b.C01 as C01Name from TBB185 a left join TBA015 b on a.C01=b.A01 where a.A01=? order by a.A03", TxtA01.Text.Trim)
            pub_FillLines(mydt3, "select 'DL' as G2D,'' as G2Image,a.*,b.C01 as C01Name,b.C59 as free from TBB186 a left join TBA011 b on a.C01=b.A01 where a.A01=? order by a.A03", TxtA01.Text.Trim)
            DataGridView1.DataSource = mydt2
            DataGridView2.DataSource = mydt3
            SamMoney(True, True, True)
        End If
        If bolCopy Then TxtA01.Text = fw("自動編號") : myDataFlag = 1
    End Sub

    ''' <summary>False with rMsg when the lease shown has been deleted meanwhile.</summary>
    Private Function ChackDataDelete(ByRef rMsg As String) As Boolean
        If SqlP_Get(AdoConn1, "select A01 from TBB184 where A01=?", TxtA01.Text.Trim) <> "" Then Return True
        rMsg = fw("此租借單已被刪除!!") & " " & TxtA01.Text
        Return False
    End Function

    ''' <summary>The other income (TBB012, kind 租借 "C") that the lease's deposit made.</summary>
    Private Function fun_租借押金_其他收入_刪除(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByRef rMsg As String) As Boolean
        Return Fun_App7.fun_DelTBB012(DB, PuTBB018_C08_租借, A01, "A", rMsg)
    End Function

    ''' <summary>The order that stands for the lease (TBB009L with its lines, same number as the lease) is deleted with it.</summary>
    Private Function fun_租借訂單刪除(ByRef DB As EZTSlogic.ClassDB, ByVal A01 As String, ByVal orderNo As String, ByVal bolDel As Boolean, ByRef rMsg As String) As Boolean
        Try
            For Each tb As String In {"TBB011LGS", "TBB011L", "TBB010L", "TBB009L"}
                SqlP_Exec(DB, "delete from " & tb & " where A01=?", If(orderNo.Trim = "", A01, orderNo.Trim))
            Next
            Return True
        Catch ex As Exception
            rMsg = ex.Message
            Return False
        End Try
    End Function
End Class
