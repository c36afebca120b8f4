''' <summary>
''' 商品標示 of one item, what the label screen (frmLabel) prints as its marking: the row of TBA011TM (A01 the item) with A02
''' the maker (廠商, TBA006), C01 製造日期, C02 原產地 and C11 成分. 確定 saves it and gHelp returns True; 條碼列印 opens the
''' barcode print (frmBarcode2), which takes this form's item and turns its printing choice (C326) on.
''' </summary>
Public Class frmItemMarked
    Dim lReturn As Boolean = False
    Private Sub frmItemMarked_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Text = IIf(titletype, "[" & Name & "]", "") & Text
        Try
            Dim dt As DataTable = SqlP_Table(AdoConn1, "select A02,C01,C02,C11 from TBA011TM where A01=?", TxtA01.Text)
            If dt.Rows.Count = 0 Then Exit Sub
            Txt廠商代碼.Text = Trim(dt.Rows(0)("A02") & "") : Txt製造日期.Text = Trim(dt.Rows(0)("C01") & "")
            Txt原產地.Text = Trim(dt.Rows(0)("C02") & "") : Txt成分.Text = Trim(dt.Rows(0)("C11") & "")
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Public Function gHelp(ByVal cC01 As String, ByVal cA01 As String) As Boolean
        TxtC01.Text = cC01 : TxtA01.Text = cA01
        ShowDialog()
        Return lReturn
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try
            Dim v() As Object = {Txt廠商代碼.Text.Trim, Txt製造日期.Text.Trim, Txt原產地.Text.Trim, Txt成分.Text.Trim, TxtA01.Text}
            If SqlP_Exec(AdoConn1, "update TBA011TM set A02=?,C01=?,C02=?,C11=? where A01=?", v) = 0 Then
                SqlP_Exec(AdoConn1, "insert into TBA011TM (A02,C01,C02,C11,A01) values (?,?,?,?,?)", v)
            End If
            lReturn = True
            Close()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        Dim f As New frmBarcode2 With {.Owner = Me}
        f.ShowDialog()
    End Sub
End Class
