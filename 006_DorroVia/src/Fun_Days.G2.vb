' Members of Fun_Days that its mail pieces use and the first commit does not hold (helper G2).
Partial Module Fun_Days
    ''' <summary>The accounts automatic mail goes out through: address A01, ID C01, password C02, order C03.</summary>
    Public TBmail As DataTable = MailTable("A01", "C01", "C02", "C03")
    ''' <summary>Mails waiting to be sent, one row each (mail_tbtemp for a batch); the columns sub_AddMail fills.</summary>
    Public mail_tb As DataTable = MailTable("strTit", "strBody", "txtEmail", "txtUPW", "txtUSN", "strMail", "strFilePath", "strFilePath2", "del_file")
    Public mail_tbtemp As DataTable = mail_tb.Clone()
    Private Function MailTable(ByVal ParamArray cols() As String) As DataTable
        MailTable = New DataTable
        For Each c As String In cols
            MailTable.Columns.Add(c, If(c = "del_file", GetType(Boolean), GetType(String)))
        Next
    End Function
    ''' <summary>The text between the first sStart and the sEnd after it ("" when either is missing).</summary>
    Public Function funGetMidStr(ByVal Body As String, ByVal sStart As String, ByVal sEnd As String) As String
        Dim i As Integer = Body.IndexOf(sStart, StringComparison.Ordinal)
        If i < 0 Then Return ""
        i += sStart.Length
        Dim j As Integer = Body.IndexOf(sEnd, i, StringComparison.Ordinal)
        Return If(j < 0, "", Body.Substring(i, j - i).Trim)
    End Function
    ''' <summary>Adds to dt (first column) every text that stands between sStart and sEnd in Body.</summary>
    Public Sub funGetMidStr_PIC(ByVal Body As String, ByVal sStart As String, ByVal sEnd As String, ByRef dt As DataTable)
        Dim i As Integer = 0
        Do
            i = Body.IndexOf(sStart, i, StringComparison.Ordinal)
            If i < 0 Then Exit Do
            i += sStart.Length
            Dim j As Integer = Body.IndexOf(sEnd, i, StringComparison.Ordinal)
            If j < 0 Then Exit Do
            dt.Rows.Add(Body.Substring(i, j - i).Trim)
            i = j + sEnd.Length
        Loop
    End Sub
End Module
