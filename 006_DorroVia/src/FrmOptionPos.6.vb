' Event handlers on the options form that show or hide dependent controls when a combo box
' selection is committed, and open help content when link labels are clicked. Visibility of
' ComboC345 and ComboC320, each with its label, is recomputed from current selections every time
' the related combo commits.
Partial Public Class FrmOptionPos
    Inherits System.Windows.Forms.Form

#Region "變更 單別"
    Private Sub ComboC321_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC321.SelectionChangeCommitted
        ' Values A and C reveal ComboC345 and its label; any other value hides both.
        If ComboC321.SelectedValue = "A" Or ComboC321.SelectedValue = "C" Then
            Label120.Visible = True
            ComboC345.Visible = True
        Else
            Label120.Visible = False
            ComboC345.Visible = False
        End If
    End Sub
#End Region

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Both help links pass a topic code plus two empty arguments.
        frmHelp.gHelp("P-01-2", "", "")
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        frmHelp.gHelp("P-01-1", "", "")
    End Sub

#Region "變更 單別"
    Private Sub ComboC241_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboC241.SelectionChangeCommitted

        ' ComboC320 shows only when ComboC241 is B, ComboC120 is not B, and Fun_Days.PuC111 is E
        ' or F; e.g. B, A, E shows it, while B, B, E hides it.
        If ComboC241.SelectedValue = "B" Then
            If ComboC120.SelectedValue <> "B" Then
                Select Case Fun_Days.PuC111
                    Case "E", "F"
                        ComboC320.Visible = True
                        LabC320.Visible = True
                    Case Else
                        ComboC320.Visible = False
                        LabC320.Visible = False
                End Select
            Else
                ComboC320.Visible = False
                LabC320.Visible = False
            End If
        Else
            ComboC320.Visible = False
            LabC320.Visible = False
        End If
    End Sub
#End Region

    Private Sub LinkLabC950_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabC950.LinkClicked
        ' Shows a fixed message listing the document types this setting applies to.
        Fun_Days.MsgBox_fw("適用於POS、報價單、訂單、銷售單及銷退單。", vbOKOnly, "")
    End Sub

    Private Sub LinkLabC951_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabC951.LinkClicked
        Fun_Days.GetWeb("https://www.vendor-help.example/teach/pic14.png", False)
    End Sub

End Class
