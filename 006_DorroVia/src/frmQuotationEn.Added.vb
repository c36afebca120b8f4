Partial Public Class frmQuotationEn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While a quotation is being changed (myDataFlag 2), the message when someone else has
    ''' deleted it meanwhile; "" otherwise.
    ''' </summary>
    Private Function ChackDataDelete() As String
        If myDataFlag <> 2 Then Return ""
        Dim dt As New DataTable
        Try
            AdoConn1.objCmd.CommandText = "select A01 from TBB009Q where A01=?"
            AdoConn1.objCmd.Parameters.AddWithValue("A01", TxtA01.Text.Trim)
            AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
            AdoConn1.objAdapt.Fill(dt)
        Finally
            AdoConn1.objCmd.Parameters.Clear()
        End Try
        Return If(dt.Rows.Count = 0, fw("此報價單已被刪除，無法更新!!"), "")
    End Function
End Class
