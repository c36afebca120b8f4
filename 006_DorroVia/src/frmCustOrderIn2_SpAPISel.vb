''' <summary>
''' Modal picker for one of two codes, A or B. gHelp shows the form with ShowDialog, copies the
''' chosen code to its ByRef argument, and returns True only when Button1 closed it. Load restores
''' the last choice from the ini file, and Button1 writes the new one back.
''' </summary>
Public Class frmCustOrderIn2_SpAPISel
    Dim leOK As Boolean = False
    Dim my店到店_寄送店分類 As String = ""

    Public Function gHelp(ByRef by_蝦皮店到店_寄送店分類 As String) As Boolean
        Try
            ShowDialog()
            ' Runs even after cancel, so the argument gets "" or, when the stored value was
            ' neither A nor B, "A".
            by_蝦皮店到店_寄送店分類 = my店到店_寄送店分類
        Catch ex As Exception
            Return False
        End Try
        Return leOK
    End Function


    Private Sub frmCustOrderIn2_SpAPISel_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = MBastIn.AppFromIcon
        Call Fun_frmAuto.SetFontSize(Me)
        Text = IIf(titletype, "[" & Me.Name & "]", "") & "蝦皮店到店選項"
        Dim loinit As String = ""
        ini_rw("frmCustOrderIn2_SpAPISel", "ComboC02", loinit, False, False)
        ' Any other stored value, including empty, falls back to A.
        Select Case Trim(loinit)
            Case "A", "B"
            Case Else
                loinit = "A"
                my店到店_寄送店分類 = "A"
        End Select
        Dim value1(1) As String, title1(1) As String
        value1(0) = "A"
        title1(0) = "蝦皮便利店"
        value1(1) = "B"
        title1(1) = "OK便利店"
        Call ComboListsNotDB(ComboC02, value1, title1)
        ComboC02.SelectedValue = loinit.Trim
        ComboC02.BackColor = UnLockColor
    End Sub
    '執行
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim loT As String = Trim(ComboC02.SelectedValue)
        ' Saved so the next Load preselects this code.
        ini_rw("frmCustOrderIn2_SpAPISel", "ComboC02", loT, True, True)
        my店到店_寄送店分類 = ComboC02.SelectedValue
        leOK = True
        Me.Close()
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Makes gHelp return False.
        leOK = False
        Me.Close()
    End Sub
End Class
