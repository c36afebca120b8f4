' Copies a test invoice PDF under a fixed name and hands it to a mail form, tracks the Shift key
' for the invoice grid, and writes flag edits back to the database. The mail step needs
' prnTestInvoice.pdf in the application folder; the copy goes to the Temp subfolder as
' ZZ12345678_Send.pdf. Editing the flag column runs an UPDATE at once through the shared AdoConn1
' command. The key handlers only set key_shift; other code reads it.
Imports System.Data.SqlClient
Imports System.IO.File

Partial Public Class frmDSInvoiceBatch
    Inherits System.Windows.Forms.Form

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim sFile As String = ""
        Dim sfilename As String = "ZZ12345678"
        sFile = Fun_Days.Apppath & "\prnTestInvoice.pdf"
        Dim M11 As String
        ' The grid must hold at least one row; appending "" turns a null cell into an empty
        ' string.
        M11 = DataGridView1.Item(1, 0).Value & ""
        If My.Computer.FileSystem.FileExists(sFile) = True Then

            If My.Computer.FileSystem.FileExists(Fun_Days.Apppath & "\Temp\" & sfilename & "_Send.pdf") Then
                ' Setting the attributes to Archive alone clears any read-only flag, so the delete
                ' does not fail.
                System.IO.File.SetAttributes(Fun_Days.Apppath & "\Temp\" & sfilename & "_Send.pdf", IO.FileAttributes.Archive)
                My.Computer.FileSystem.DeleteFile(Fun_Days.Apppath & "\Temp\" & sfilename & "_Send.pdf")
            End If
            My.Computer.FileSystem.CopyFile(sFile, Fun_Days.Apppath & "\Temp\" & sfilename & "_Send.pdf", True)

            Dim VEXT As String = "pdf"

            Dim myfrm As New frmSMailMsg
            ' The first-row value is wrapped as a quoted item with a trailing comma, so A1 is
            ' passed as 'A1',.
            myfrm.gHelp("'" + M11 + "',", "9", Fun_frmAuto.fw("eMail交付客戶發票"), True, False, VEXT, sfilename, "")
            myfrm.Close()
            myfrm.Dispose()
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.Shift = True Then
            ' key_shift stays True until a KeyUp arrives with Shift no longer held.
            key_shift = True
        End If
    End Sub

    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        If e.Shift = False Then
            key_shift = False
        End If
    End Sub


    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' A negative row index means a header cell, so there is no data row to update.
        If e.RowIndex < 0 Then Exit Sub
        If DataGridView1.Rows.Count <= 0 Then Exit Sub
        Dim C As Integer = e.ColumnIndex
        Select Case C
            Case GEFlag
                ' A blank GC04 cell gives no A01 key, so no update is sent.
                If Trim(DataGridView1.Item(GC04, e.RowIndex).Value & "") <> "" Then
                    Dim strM05 As String = Trim(DataGridView1.Item(GC04, e.RowIndex).Value & "")
                    Dim strM01 As String = Trim(DataGridView1.Item(GEFlag, e.RowIndex).Value & "")
                    Dim M15 As String = ctime5()
                    Dim SQLX1 = " update TBA037 set"
                    ' Writes the flag cell into C20 of the TBA037 row whose A01 equals the GC04
                    ' cell.
                    SQLX1 = SQLX1 & " C20 = " & SqlInsert(strM01, False)
                    SQLX1 = SQLX1 & " where A01=" & SqlInsert(strM05, False)

                    AdoConn1.objCmd.CommandText = SQLX1
                    AdoConn1.objCmd.ExecuteNonQuery()
                End If
        End Select
    End Sub

    Private Sub txtKW_TextChanged(sender As Object, e As EventArgs) Handles txtKW.TextChanged
        ' Any edit to the keyword box resets TxtC01L to two months before Cdays().
        TxtC01L.Text = DateAdd(DateInterval.Month, -2, Cdays()).ToString("yyyy/MM/dd")
    End Sub

End Class
