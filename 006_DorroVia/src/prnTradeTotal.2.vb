' Handles the help link and shows or hides the warehouse selector as rb2 is checked or unchecked.
Imports System.Drawing.Printing

' prnTradeTotal : partial 結算單列印
Partial Public Class prnTradeTotal
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked  '開啟說明文件
        frmHelp.gHelp("10-01", "", "")   '開啟說明文件
    End Sub

    Private Sub rb2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged

        ' CheckedChanged fires on both checking and unchecking, so choosing another option runs
        ' the Else branch and shows the selector again.
        If rb2.Checked = True Then
            ComboWarehouse.Visible = False
            LabWarehouse.Visible = False
            ComboWarehouse.SelectedValue = ""
        Else

            ' PuWarehouse fills in only when nothing is selected, so an existing choice survives
            ' re-showing.
            If ComboWarehouse.SelectedValue Is Nothing Then
                ComboWarehouse.SelectedValue = PuWarehouse
            End If


            ComboWarehouse.Visible = True
            LabWarehouse.Visible = True

        End If
    End Sub
End Class
