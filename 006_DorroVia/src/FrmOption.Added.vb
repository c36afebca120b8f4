Partial Public Class FrmOption
    Inherits System.Windows.Forms.Form

    ''' <summary>The settings of this warehouse (TBA001WH), of this computer (TBA001USER) and of the paid modules (TBA001M) that the
    ''' screen shows, queued on sb after the general settings (TBA001).</summary>
    Private Sub UP_TBA001WH(ByVal sb As System.Text.StringBuilder, ByRef strSql As String)
        pub_UpSettings(Me, "TBA001WH", "A01=" & SqlInsert(PuWarehouse), sb)
    End Sub
    Private Sub UP_TBA001USER(ByVal sb As System.Text.StringBuilder, ByRef strSql As String)
        pub_UpSettings(Me, "TBA001USER", "A01=" & SqlInsert(PubMS_SysKEY) & " and A02=" & SqlInsert(My.Computer.Name) & " and A03=" & SqlInsert(PubMS_SerNumber) & " and A04=" & SqlInsert(PubMS_ProId), sb)
    End Sub
    Private Sub UP_TBA001M(ByVal sb As System.Text.StringBuilder, ByRef strSql As String)
        pub_UpSettings(Me, "TBA001M", "", sb)
    End Sub

    ''' <summary>This computer's copy of the settings shown (ini section FrmOption).</summary>
    Private Sub ini_write_ALL()
        pub_ini_Settings(Me, "FrmOption", True)
    End Sub

    Private Function pri_get_uptbcol(ByVal tb As String, ByVal size As String, ByVal col1 As String, ByVal col2 As String, ByVal col3 As String,
                                     ByRef rSel As String, ByRef rCol As String, ByRef rErr As String) As Boolean
        Return pub_get_uptbcol(tb, size, col1, col2, col3, rSel, rCol, rErr)
    End Function

    ''' <summary>One warehouse (C109 "B") keeps all in warehouse 10010, so the per-warehouse choice C715 is then "B" and locked.</summary>
    Private Sub ComboC109_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ComboC109.SelectionChangeCommitted
        If ComboC109.SelectedValue & "" = "B" Then ComboC715.SelectedValue = "B"
        ComboC715.Enabled = ComboC109.SelectedValue & "" <> "B"
    End Sub
End Class
