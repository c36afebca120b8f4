' Handles the form's edit and cancel buttons. Edit checks whether the current record may be
' changed, reloads it from TBB014 into mydt1, and sets myDataFlag to 2. Cancel sets the flag back
' to 0 and locks the fields.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class frmItemReceived2
    Inherits System.Windows.Forms.Form

#Region "cmd  "

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' With no bound records there is nothing to edit.
        If myRS.Count <= 0 Then Exit Sub

        Dim X As String, SQLr As String
        Dim i As Short = -1
        Dim mydt3 As New DataTable

        Dim mydt4 As New DataTable
        Try
            X = Fun_App.ChackDataDelete_AppItemInOut(Me.Name, TxtA01.Text, ComboA02.SelectedValue, LabelPAY1.Text)
            ' A non-empty message means editing is refused. Setting Err.Description before raising
            ' lets the Catch block show that text through ShowMsg.
            If Fun_App10.Trim(X) <> "" Then
                Err.Description = X : Err.Raise(1)
            End If
            ' Finds the row by its two-part key, A01 then A02.
            i = mydt1.Rows.IndexOf(mydt1.Rows.Find(New Object() {TxtA01.Text, ComboA02.SelectedValue}))

            SQLr = " select * from TBB014 where A01=" & Fun_Days.SqlInsert(TxtA01.Text, False) & " and A02=" & Fun_Days.SqlInsert(ComboA02.SelectedValue, False) & ""
            With Fun_Days.AdoConn1
                .objCmd.CommandText = SQLr
                .objAdapt.SelectCommand = .objCmd
                .objAdapt.Fill(mydt3)
            End With
            If mydt3.Rows.Count <= 0 Then
                Err.Description = "錯誤!!資料異常!!" : Err.Raise(1)
            Else
                ' Columns are copied by position, so TBB014's column order must match mydt1's.
                For Y As Short = 0 To mydt3.Columns.Count - 1
                    mydt1.Rows(i)(Y) = mydt3.Rows(0)(Y)
                Next
                myRS.DataSource = mydt1
                myRS.ResetBindings(False)
            End If
            myDataFlag = 2 : subShowData(True, False) : UnLocks()
            SetButtons2(False, True, False, False)
        Catch ex As Exception
            ' Any failure leaves myDataFlag at 0, not 2.
            ShowMsg(Me, ex, Err, "", False) : myDataFlag = 0
        Finally
            mydt3.Dispose()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            myDataFlag = 0
            SetButtons2(True, True, False, False)
            subShowData(True, False) : Locks()
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        End Try

    End Sub
#End Region
End Class
