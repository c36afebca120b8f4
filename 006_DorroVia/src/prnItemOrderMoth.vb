' Modal form that takes a warehouse, a date range and an optional item filter through gHelp,
' stores them in form fields and then shows itself as a dialog.
Partial Public Class prnItemOrderMoth
    Inherits System.Windows.Forms.Form



    Public Function gHelp(ByVal byfrmType As String _
                                    , ByVal byfrmName As String _
                                    , ByVal byWhID As String _
                                    , ByVal byBgDate As String _
                                    , ByVal byEdDate As String _
                                    , Optional ByVal byItemCode As String = "" _
                                    , Optional ByVal byItemName As String = ""
                        ) As Boolean
        Try
            ' When byfrmType trims to empty, myfrmType keeps its earlier value, while every other
            ' field below is overwritten on each call.
            If Fun_App10.Trim(byfrmType) <> "" Then
                myfrmType = byfrmType
            End If

            myItemCode = byItemCode
            myItemName = byItemName
            myBgDate = byBgDate
            myEdDate = byEdDate
            myfrmName = byfrmName
            myWhID = byWhID
            ' The fields must be set before this call, which blocks until the dialog closes.
            ShowDialog()

        Catch ex As Exception
            ' Errors are shown in a message box and not rethrown.
            Fun_Days.MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try

        ' True comes back even after a caught error, so callers can't tell the two cases apart.
        Return True
    End Function
    Private Sub prnItemOrderMoth_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Once disposed, this instance can't be shown again.
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
