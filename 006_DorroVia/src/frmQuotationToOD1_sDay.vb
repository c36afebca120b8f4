''' <summary>
''' Modal dialog that asks whether a specific collection date applies and, if so, which date. gHelp
''' seeds the date, shows the form, then reads back the checkbox state and date that Button1_Click
''' stored in shared fields; leOK tells the caller whether the user confirmed. The text box and its
''' label are shown or hidden from the checkbox state both at load and whenever the checkbox
''' changes.
''' </summary>
Public Class frmQuotationToOD1_sDay

    Private leOK As Boolean = False
    Private my_ck As String = "", my_day As String = ""

    Public Function gHelp(ByRef ref_ck As Boolean, ByRef ref_day As String) As Boolean
        Try
            my_day = ref_day
            Me.ShowDialog()
            ' If the form closes without Button1 setting my_ck, it is still empty, so CBool throws
            ' and the catch returns False, leaving both ByRef arguments unchanged.
            ref_ck = CBool(my_ck)
            ref_day = my_day
        Catch ex As Exception
            Return False
        End Try
        Return leOK
    End Function

    Private Sub frmQuotationToOD1_sDay_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon()
        Call Fun_frmAuto.SetFontSize(Me)
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & "收款日期"
        ini_rw("frmQuotationToOD1_sDay", "CKODay", CKODay.Checked, False, False)

        txtOutD.Text = my_day

        If CKODay.Checked = True Then
            txtOutD.Visible = True
            Label10.Visible = True
        Else
            txtOutD.Visible = False
            Label10.Visible = False
        End If
        txtOutD.BackColor = SelectColor
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If CKODay.Checked = True Then
            ' A non-empty result from ChackDay counts as a failed check, so the dialog stays open
            ' and nothing is stored.
            If ChackFun.ChackDay(txtOutD.Text, "指定收款日", True) <> "" Then
                MsgBox("收款日期必須輸入" & vbCrLf2 & "並且日期格式必須為 yyyy/MM/dd" & vbCrLf2 & _
                       "請重新選擇日期後，在執行【確定收款】")
                Exit Sub
            End If
            my_ck = CStr(CKODay.Checked)
            my_day = txtOutD.Text
            ini_rw("frmQuotationToOD1_sDay", "CKODay", CKODay.Checked, True, True)
            leOK = True
        Else
            ' Unchecked means no specific date, so an empty day is returned even if the text box
            ' held one.
            my_ck = CStr(False)
            my_day = ""
            ini_rw("frmQuotationToOD1_sDay", "CKODay", CKODay.Checked, True, True)
            leOK = True
        End If
        Me.Close()
    End Sub

    Private Sub CKODay_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CKODay.CheckedChanged
        If CKODay.Checked = True Then
            txtOutD.Visible = True
            Label10.Visible = True
        Else
            txtOutD.Visible = False
            Label10.Visible = False
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        leOK = False
        Me.Close()
    End Sub

    Private Sub txtOutD_DoubleClick(sender As Object, e As System.EventArgs) Handles txtOutD.DoubleClick
        txtOutD.Text = ShowHelp.SelectDate(txtOutD.Text, "", False, False, False)
    End Sub
End Class
