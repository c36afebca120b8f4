' Modal lookup form that returns a row chosen from a query result. gHelp resets the filter
' controls and optionally pre-fills C07 and C08. It snapshots the filter values into aSelFlagRetu,
' loads rStr into mydt and binds it through myRS, then blocks on ShowDialog. If lReturn is True
' once the dialog closes, the current row and the snapshot are copied into the caller's ByRef
' arrays. Both entry points disposes nothing shared beyond this instance, but gHelp disposes the
' form itself, so each call needs a new instance.
Partial Public Class frmCusomerQuest2
    Inherits System.Windows.Forms.Form

    Private Sub txtKW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKW.KeyPress
        ' Enter in the keyword box runs the same handler as clicking Button5.
        If e.KeyChar = Chr(13) Then
            Button5_Click(Button5, System.EventArgs.Empty)
        End If
    End Sub

    Public Function gHelp(ByVal cHname As String, ByVal rStr As String, ByVal cFname() As String, _
                          ByVal rColLen() As Double, ByRef aRet() As String, ByRef aSelFlag() As String, _
                          Optional ByVal aLikeColName() As String = Nothing, Optional ByVal aLikeColValue() As String = Nothing) As Boolean

        Me.Text = IIf(titletype, "[" & Name & "]", "") & cHname
        Try
            ' Reset first so any exception or a dialog closed without a selection returns False.
            lReturn = False

            '欄位清空
            TxtA01L.Text = ""
            TxtA01R.Text = ""
            TxtC08.Text = ""
            TxtC07.Text = ""
            TxtC02.Text = ""
            TxtC01.Text = ""
            ComboC24.SelectedIndex = -1

            ComboC32.SelectedIndex = -1
            TxtC04L.Text = ""
            TxtC04R.Text = ""
            TxtC17.Text = ""
            TxtC20.Text = ""
            TxtC15.Text = ""
            txtC35R.Text = ""
            txtC35L.Text = ""
            txtKW.Text = ""
            ComboC42.SelectedIndex = -1

            ' The two arrays are paired by index, so aLikeColValue must be at least as long as
            ' aLikeColName; names other than C07 or C08 are ignored.
            If aLikeColName IsNot Nothing And aLikeColValue IsNot Nothing Then
                For i As Integer = 0 To aLikeColName.Length - 1
                    Select Case aLikeColName(i).ToUpper
                        Case "C07".ToUpper
                            TxtC07.Text = aLikeColValue(i)
                        Case "C08".ToUpper
                            TxtC08.Text = aLikeColValue(i)
                    End Select
                Next
            End If

            '把舊資料搬回 但好像不會用到 只要心裡舒服 程式看起來清楚一些 why not?????
            aSelFlagRetu(1) = TxtA01L.Text
            aSelFlagRetu(2) = TxtA01R.Text
            aSelFlagRetu(3) = TxtC08.Text
            aSelFlagRetu(4) = TxtC07.Text
            aSelFlagRetu(5) = TxtC02.Text
            aSelFlagRetu(6) = TxtC01.Text
            aSelFlagRetu(8) = Trim(ComboC24.SelectedValue)
            aSelFlagRetu(9) = TxtC04L.Text
            aSelFlagRetu(10) = TxtC04R.Text
            aSelFlagRetu(11) = TxtC17.Text
            aSelFlagRetu(12) = TxtC15.Text
            aSelFlagRetu(13) = TxtC20.Text
            aSelFlagRetu(14) = Trim(ComboC42.SelectedValue)
            aSelFlagRetu(15) = Trim(ComboC32.SelectedValue)
            aSelFlagRetu(16) = txtC35L.Text.Trim
            aSelFlagRetu(17) = txtC35R.Text.Trim
            aSelFlagRetu(18) = txtKW.Text.Trim
            aSelFlagRetu(19) = ckDate.Checked
            aSelFlagRetu(20) = txtD1.Text.Trim
            aSelFlagRetu(21) = txtD2.Text.Trim
            aSelFlagRetu(22) = sType

            mydt.Clear()

            AdoConn1.objCmd.CommandText = rStr
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(mydt)
            ' rStr must return an A01 column with unique values, otherwise setting the key throws
            ' and the Catch branch reports it.
            mydt.PrimaryKey = New DataColumn() {mydt.Columns("A01")} '新增主要鍵值

            myRS.DataSource = mydt
            myRS.ResetBindings(False)

            Me.ShowDialog()

            If lReturn Then

                ' Slot 0 of aRet is left untouched; e.g. with UBound(aRet) = 3, aRet(1..3) receive
                ' columns 0..2 of the current row.
                For i As Integer = 0 To UBound(aRet) - 1
                    aRet(i + 1) = myRS.Current(i) & ""
                Next

                For i As Integer = 0 To UBound(aSelFlag) - 1
                    aSelFlag(i + 1) = aSelFlagRetu(i + 1)
                Next


            End If


        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally

            mydt.Dispose()
            ' The form is disposed here, so it cannot be shown again after gHelp returns.
            Me.Dispose()

        End Try
        Return lReturn
    End Function

    Public Function gHelp1(ByRef refdt As DataTable, ByRef referrmsg As String) As Boolean

        Try

            ' Reset drops the columns too, so on an exception the caller gets an empty,
            ' schema-less table and False.
            refdt.Clear()
            refdt.Reset()
            Me.ShowDialog()

            ' The caller's reference is replaced by a copy, so later changes to re_dtb do not
            ' reach it.
            refdt = re_dtb.Copy

        Catch ex As Exception
            gHelp1 = False
            Exit Function
        End Try
        gHelp1 = True
    End Function


End Class
