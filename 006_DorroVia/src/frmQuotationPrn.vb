Public Class frmQuotationPrn

    Private Sub frmQuotationPrn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & fw("報價單列印")
        Me.Icon = AppFromIcon()
        SetFontSize(Me)
    End Sub

    ''' <summary>確定 prints quotation a1 on A4 as the program prints its documents: the rows sub_PrnA58_78_SQL reads for this
    ''' screen, laid out by PrnXA431, on the default printer.</summary>
    Protected Overrides Function Confirmed(ByVal a1 As Object) As Boolean
        Dim tbx As New DataTable, tby As New DataTable, tbz As New DataTable, str1 As String = ""
        Try
            sub_PrnA58_78_SQL(tbx, tby, tbz, a1 & "", "A", Me)
            PrnXA431(Me, tbx, tby, tbz, str1, prPrintStr)
            Return PrintPages(New List(Of String) From {str1})
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Return False
        Finally
            Exec_Sql(AdoConn1, "Drop table " & Ft_TableTemp("PrintDitll") & "", 0, False, "")
        End Try
    End Function

End Class
