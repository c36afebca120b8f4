' Saves the form's option and layout settings when it closes, and opens it as a modal dialog with
' caller-supplied arguments. Checkbox states become "A"/"B" codes, written through
' Fun_App2.UpTBA001WH and kept in the matching Pu variables. Combo selections, sort tags, a link
' label and the max quantity go to ini_rw. gHelp stores its arguments in form fields before
' showing the dialog.
Imports EzTooL.Fun_Days
Imports EzTooL.Fun_frmAuto

Partial Class frmCustOrderIn2
    Inherits System.Windows.Forms.Form


    Private Sub frmCustOrderIn_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Fun_App2.UpTBA001WH("C169", IIf(ck169.Checked, "A", "B") & "", False, "", False)
        PuC169 = IIf(ck169.Checked, "A", "B")
        Fun_App2.UpTBA001WH("C170", IIf(ckC170.Checked, "A", "B") & "", False, "", False)

        PuC170 = IIf(ckC170.Checked, "A", "B")
        ' Unlike ck169 and ckC170, ckMail is inverted: checked stores "B" and unchecked stores
        ' "A".
        Fun_App2.UpTBA001WH("C202", IIf(ckMail.Checked, "B", "A") & "", False, "", False)
        PuC202 = IIf(ckMail.Checked, "B", "A")

        ini_rw("frmCustOrderIn2", "ComboBoxSN", ComboBoxSN.SelectedValue & "", True, True)
        ini_rw("frmCustOrderIn2", "ComboBoxSNX", ComboBoxSNX.SelectedValue & "", True, True)
        ini_rw("frmCustOrderIn2", "lkSort", lkSort.Tag, True, True)
        ini_rw("frmCustOrderIn2", "lkSortX", lkSortX.Tag, True, True)
        ini_rw("frmCustOrderIn2", "LinkLabel7_T", fw(LinkLabel7.Text), True, True)
        ini_rw("frmCustOrderIn2", "LinkLabel7", LinkLabel7.Tag, True, True)
        ini_rw("frmCustOrderIn2", "TxtMaxQty", TxtMaxQty.Text, True, True)
    End Sub


    Public Function gHelp(byFlag As String, byWhID As String, byBgDate As String, byEdDate As String,
                          Optional byle訂單T出貨F As Boolean = True, Optional bytxtKW As String = "", Optional by_來源 As String = "") As Boolean
        Try
            my_呼叫來源 = by_來源
            myBgDate = byBgDate
            myEdDate = byEdDate
            myFlag = byFlag
            myWhID = byWhID
            myckDate = byle訂單T出貨F
            mytxtKW = bytxtKW
            ' ShowDialog blocks until the form closes, so the FormClosed saving runs before gHelp
            ' returns.
            Me.ShowDialog()

        Catch ex As Exception
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")

        End Try
        ' True is returned even after an error was caught and shown.
        Return True
    End Function

End Class
