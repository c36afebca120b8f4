Partial Public Class frmLease
    Inherits System.Windows.Forms.Form

    Dim myRow As DataRowView

    Private Sub SamMoney(Optional up1 As Boolean = True, Optional mid1 As Boolean = True, Optional down1 As Boolean = True)
        pub_SamMoney(Me, mydt2, mydt3, up1, mid1, down1, AddressOf custax)
    End Sub

    ''' <summary>The current lease of myRS in the header, its whole row read from TBB184 (myRow; the list holds only a few
    ''' columns), blank when there is none; then its services (TBB185) and leased items (TBB186) and the totals. A copy
    ''' (bolCopy) keeps the lines under a new number.</summary>
    Private Sub subShowData(Optional ByVal OpBoolShowGrid As Boolean = True, Optional ByVal bolCopy As Boolean = False)
        Dim row As DataRowView = If(myRS.Count > 0, CType(myRS.Current, DataRowView), Nothing)
        If row IsNot Nothing Then
            Dim full As DataTable = SqlP_Table(AdoConn1, "select * from TBB184 where A01=? and A02=?", row("A01") & "", row("A02") & "")
            If full.Rows.Count > 0 Then row = full.DefaultView(0)
        End If
        myRow = row
        pub_ShowRecord(Me, row)
        LinkLabC90.Tag = Nothing
        If row IsNot Nothing AndAlso row.Row.Table.Columns.Contains("C63") Then dx_house = row("C63") & ""
        If OpBoolShowGrid Then
            ShowGrid()
            SamMoney(True, True, True)
        End If
        If bolCopy Then TxtA01.Text = fw("自動編號") : myDataFlag = 1 : UnLocks() : SetButtons2(False)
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
