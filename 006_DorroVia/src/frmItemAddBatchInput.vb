' A modal dialog asks for a barcode length and a starting value, and proposes defaults from the
' existing C30 values in TBA011. gHelp shows the dialog, then copies both fields to its ByRef
' arguments. Its return value is bInput, which only Button1's validation sets to True. Cancel and
' the close box leave bInput False. Each edit of either box refreshes a preview built by AddZero.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.File
Imports System.Drawing.Text
Public Class frmItemAddBatchInput
    Dim bInput As Boolean = False
    Dim P1 As String = "10"
    Dim P2 As String = "1"
    Function gHelp(ByRef BLen As Int64, ByRef BF As String) As Boolean
        ShowDialog()
        ' An empty length gives 0, and any other text is converted implicitly.
        BLen = IIf(TextBoxC1.Text.Trim = "", 0, TextBoxC1.Text)
        BF = TextBoxC2.Text
        Return bInput
    End Function

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim SqlStr As String
        SqlStr = ""
        If TextBoxC1.Text.Trim = "" Then
            MsgBox_fw("請輸入條碼位數")
        Else
            ' SqlStr ends up holding only the start value's last character, or "" when the box is
            ' empty. IsNumeric("") is False, so an empty start value fails with the format error
            ' below.
            If TextBoxC2.Text.Trim <> "" Then
                SqlStr = TextBoxC2.Text.Trim
                SqlStr = SqlStr.Substring(SqlStr.Length - 1)
                If Not IsNumeric_X(SqlStr) Then TextBoxC2.Text = "" : MsgBox_fw("條碼尾數請輸入數字") : Exit Sub
            End If
            If Not IsNumeric(TextBoxC1.Text) Or Not IsNumeric(SqlStr) Then
                MsgBox_fw(fw("格式錯誤。"))
            Else
                If Convert.ToInt64(TextBoxC1.Text) > 50 Then
                    MsgBox_fw(fw("不得超過50碼"))
                ElseIf TextBoxC2.Text.Length > Convert.ToInt64(TextBoxC1.Text) Then
                    MsgBox_fw(fw("起始數據超過碼數"))
                Else
                    bInput = True
                    Me.Close()
                End If
            End If
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub prnInvoiceInput_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Icon = AppFromIcon()
        SetFontSize(Me)
        Me.Text = IIf(titletype = True, "[" & Me.Name & "]", "") & Me.Text
        Me.TextBoxC1.BackColor = Fun_Days.UnLockColor
        Me.TextBoxC2.BackColor = Fun_Days.UnLockColor

        Try
            ' ORDER BY sorts the text in descending order, not by number value. For example, "9"
            ' ranks above "10".
            Labelcode.Text = Fun_Days.Fun_GetData(AdoConn1, "select top 1 rtrim(C30) from TBA011 order by C30 DESC", False).Trim
        Catch ex As Exception
            Labelcode.Text = "0"
        End Try

        Try
            TextBoxC1.Text = Fun_Days.Fun_GetData(AdoConn1, "select top 1 len(C30) from TBA011 order by len(C30) DESC", False).Trim
        Catch ex As Exception
            TextBoxC1.Text = "6"
        End Try

        If IsNumeric(Labelcode.Text) Then '如果都是數字
            Try
                ' Numbers beyond Int64 make the conversion throw. If the value is longer than 10
                ' characters, only the last 10 digits are incremented. For example,
                ' "123456789012345678901" becomes "12345678901" followed by "2345678902".
                TextBoxC2.Text = (Convert.ToInt64(Labelcode.Text) + 1).ToString
            Catch ex As Exception
                If Labelcode.Text.Length > 10 Then
                    TextBoxC2.Text = Microsoft.VisualBasic.Left(Labelcode.Text, Labelcode.Text.Length - 10) & (Convert.ToInt64(Microsoft.VisualBasic.Right(Labelcode.Text, 10)) + 1).ToString
                Else
                    TextBoxC2.Text = "1"
                End If

            End Try
        End If
    End Sub

    Private Sub TextBoxC2_TextChanged(sender As Object, e As EventArgs) Handles TextBoxC2.TextChanged, TextBoxC1.TextChanged
        If IsNumeric(TextBoxC1.Text) Then
            ' The preview updates only while the length text is numeric, so invalid input leaves
            ' the last preview showing.
            Labelbacode.Text = AddZero(TextBoxC2.Text, Convert.ToInt64(TextBoxC1.Text))
            Labelbacode.Refresh()
        End If
    End Sub
End Class
