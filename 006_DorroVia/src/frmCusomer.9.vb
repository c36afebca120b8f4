' Handles customer-form events: one link passes TxtA01 and TxtC02 to a point-editing form, another
' toggles Panel1, where Button8 stores the C63 and C64 selections in the TBA037 row keyed by
' TxtA01 and Button6 hides the panel.
Partial Public Class frmCusomer
    Inherits System.Windows.Forms.Form

    Private Sub LinkC01_積點_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkC01_積點.LinkClicked
        ' An A01 value that is blank or only whitespace counts as empty, so no form opens.
        If Not TxtA01.Text.Trim = "" Then
            Dim oForm As New prnPointEditDiff
            oForm.gHelp(TxtA01.Text & "", TxtC02.Text & "")
            ' The form is closed as soon as gHelp returns.
            oForm.Close()
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            Dim SQL_Save As String = "Update TBA037 set"
            ' Appending "" turns a missing selection into an empty string.
            SQL_Save &= " C63=" & SqlInsert(ComboC63.SelectedValue & "", False) & ","
            SQL_Save &= " C64=" & SqlInsert(ComboC64.SelectedValue & "", False)
            SQL_Save &= " where A01=" & SqlInsert(TxtA01.Text, False)
            AdoConn1.objCmd.CommandText = SQL_Save
            AdoConn1.objCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' Runs whether the update succeeded or threw.
        Panel1.Visible = False
    End Sub

    Private Sub LinkLabel1_LinkClicked_3(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If Panel1.Visible = False Then
            Panel1.Visible = True
        Else
            Panel1.Visible = False
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Panel1.Visible = False
    End Sub
End Class
