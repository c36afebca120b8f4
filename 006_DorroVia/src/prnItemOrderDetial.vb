''' <summary>訂單未出: the open customer-order lines (TBB011L of orders TBB009L with C45 1, as the stock's 訂單未出 sums them) of an item, or
''' those of the order list's dates and shipping state.</summary>
Public Class prnItemOrderDetial
    Public hw1 As String = ""
    Public prtxtPhoto1 As String = ""
    Public prtxtPhoto2 As String = ""
    Public prtxtPhoto3 As String = ""

    Private Sub prnItemOrderDetial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("商品訂單明細")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>
    ''' Shows the open order lines of item a2 in warehouse a3 (else hw1; blank: all). Given a date range (a4 to a5, as the order
    ''' list passes it), the lines of the orders of those dates in its state a6 instead (1 待出貨, 3 已出貨, blank: both).
    ''' </summary>
    Public Shadows Function gHelp(ByVal a1 As Object, ByVal a2 As Object, Optional ByVal a3 As Object = "", Optional ByVal a4 As Object = Nothing, Optional ByVal a5 As Object = Nothing, Optional ByVal a6 As Object = Nothing,
                                  Optional ByVal a7 As Object = Nothing, Optional ByVal a8 As Object = Nothing, Optional ByVal a9 As Object = Nothing) As Boolean
        Dim wh As String = If(Trim(a3 & "") <> "", Trim(a3 & ""), hw1)
        Dim w As String = "b.C45='1'", v As New List(Of Object)
        If Trim(a4 & "") <> "" OrElse Trim(a5 & "") <> "" Then
            w = If(Trim(a6 & "") = "1", "b.C45<>'3'", If(Trim(a6 & "") = "3", "b.C45='3'", "1=1"))
            If Trim(a4 & "") <> "" Then w &= " and b.C01>=?" : v.Add(Trim(a4 & ""))
            If Trim(a5 & "") <> "" Then w &= " and b.C01<=?" : v.Add(Trim(a5 & ""))
        End If
        v.AddRange({Trim(a2 & ""), wh, wh})
        Try
            DataGridView1.DataSource = SqlTableP(AdoConn1, "select b.A01 as 訂單單號,b.C01 as 日期,b.C63 as 據點,a.C01 as 商品代碼,a.C02 as 數量 from TBB011L a" &
                " inner join TBB009L b on a.A01=b.A01 and a.A02=b.A02 where " & w & " and a.C01=? and (?='' or b.C63=?) order by b.C01,b.A01", v.ToArray)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "")
            Return False
        End Try
        ShowDialog()
        Return True
    End Function
End Class
