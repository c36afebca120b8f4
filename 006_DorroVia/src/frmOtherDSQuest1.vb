''' <summary>The search of the other-income slips (frmOtherDS1's 查詢): frmPaymentQuest's dialog on TBB171, the columns that
''' fun_FormColHand gives this screen, the customer (TBA037) beside them.</summary>
Public Class frmOtherDSQuest1
    Inherits frmPaymentQuest

    Public Sub New()
        MyBase.New()
        Name = "frmOtherDSQuest1"
    End Sub

    ''' <summary>The slips of the date range, the site chosen and the keyword (in the memo or number), newest first.</summary>
    Protected Overrides Sub ShowData(ByVal tSql As String)
        Dim v As New List(Of Object) From {TxtC01L.Text.Trim, TxtC01R.Text.Trim}
        Dim sql As String = "select " & fun_FormColHand(Name, True) & " from TBB171 a left join TBA037 b on a.C02=b.A01 where a.C01 between ? and ?"
        If ComboC04.SelectedValue & "" <> "" Then sql &= " and a.C04=?" : v.Add(ComboC04.SelectedValue & "")
        If txtKW.Text.Trim <> "" Then sql &= " and (a.C03 like ? or a.A01 like ?)" : v.Add("%" & txtKW.Text.Trim & "%") : v.Add("%" & txtKW.Text.Trim & "%")
        mydt = SqlTableP(AdoConn1, sql & " order by a.C01 desc,a.A01 desc", v.ToArray)
        DataGridView1.DataSource = mydt
    End Sub
End Class
