Partial Public Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the invoice of one sale modally: myDataFlag "1" issues it. The amounts before tax,
    ''' the tax and the total show in lblC06, lblC07 and lbltotal. le無銷售 opens the no-sale
    ''' invoice menu; ref無銷售開立成功 tells whether such an invoice was issued. True when an
    ''' invoice was issued or voided (GY).
    ''' </summary>
    Public Function gHelp(ByVal by銷售單號 As String, ByVal by客編 As String, ByVal by備註 As String, ByVal byMoney As String, ByVal byTax As String, ByVal byTotal As String, ByVal byDataFlag As String, ByVal byPOS As Boolean, ByVal bySMoney As Double, ByVal byForm As String, ByVal by載具分類 As String, ByVal by載具numeric As String, Optional ByVal le無銷售 As Boolean = False, Optional ByRef ref無銷售開立成功 As Boolean = False) As Boolean
        str銷售單號 = by銷售單號 : str客編 = by客編 : str備註 = by備註
        lblC06.Text = byMoney : lblC07.Text = byTax : lbltotal.Text = byTotal
        myDataFlag = byDataFlag : bPOS = byPOS : douSMoney = bySMoney : mygHelpForm = byForm
        my載具分類 = by載具分類 : my載具numeric = by載具numeric : my無銷售功能開啟 = le無銷售
        GY = False : my無銷售開立成功 = False
        sub_發票明細()
        Me.ShowDialog()
        ref無銷售開立成功 = my無銷售開立成功
        Return GY
    End Function

    ''' <summary>
    ''' The invoice lines into mydt1 and the grid, as frmDSInvoiceBatch lists them: to issue (myDataFlag "1"), the
    ''' sale's services (TBB010, 'A'), goods (TBB011 and TBB011GR, 'B'), freight and total discount (TBB009, 'D');
    ''' otherwise the lines of its issued invoice (TBINVOD).
    ''' </summary>
    Private Sub sub_發票明細()
        If myDataFlag = "1" Then
            mydt1 = SqlP_Table(AdoConn1, "select a.A01 as 銷售單號,'A' as 項目類別代碼,a.C01 as 項目代碼,b.C01 as 項目名稱," & Ft_IIF("a.C22=0", "1", "a.C22") &
                " as 數量,a.C03 as 金額,'' as free,a.C02 as 單價 from TBB010 a,TBA015 b where a.C01=b.A01 and a.C24='' and a.C01<>? and a.C01<>? and a.A01=?" &
                " union all select a.A01,'B',a.C01,b.C01,a.C02,a.C04,b.C59,a.C03 from TBB011 a,TBA011 b where a.C01=b.A01 and a.C17='' and a.A01=?" &
                " union all select a.A01,'B',a.C01,b.C01,a.C02,a.C04,b.C59,a.C03 from TBB011GR a,TBA011 b where a.C01=b.A01 and a.A01=?" &
                " union all select A01,'D','D1','運費',1,C36,'',C36 from TBB009 where C36<>0 and A01=?" &
                " union all select A01,'D','D2','總額折扣',1,C35,'',C35 from TBB009 where C35<>0 and A01=?",
                PuPOS維修品, PuPOS租借品, str銷售單號, str銷售單號, str銷售單號, str銷售單號, str銷售單號)
        Else
            mydt1 = SqlP_Table(AdoConn1, "select b.C17 as 銷售單號,a.C01 as 項目類別代碼,a.C02 as 項目代碼,a.C03 as 項目名稱,a.C04 as 數量,a.C05 as 金額,'' as free,0 as 單價" &
                " from TBINVOD a,TBINVO b where a.A01=b.A01 and b.C10='Y' and b.C17=?", str銷售單號)
        End If
        DataGridView1.DataSource = mydt1
    End Sub
End Class
