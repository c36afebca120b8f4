' Reads a spreadsheet into the preview tables using the column mapping picked in the 26 combos,
' then refreshes three message areas whether the read succeeded or failed.
Partial Public Class frmQuotationInput
    Inherits System.Windows.Forms.Form

    ''' <summary>Reads the Excel file into the preview orders, items and services by the columns chosen in Combo1..Combo26.</summary>
    Private Sub checkExl(ByVal filename As String)
        ' Each combo adds its selected value, or an empty string when nothing is chosen, in
        ' Combo1..Combo26 order.
        Dim cols() As String = (From c In {Combo1, Combo2, Combo3, Combo4, Combo5, Combo6, Combo7, Combo8, Combo9, Combo10, Combo11, Combo12, Combo13,
                                           Combo14, Combo15, Combo16, Combo17, Combo18, Combo19, Combo20, Combo21, Combo22, Combo23, Combo24, Combo25, Combo26}
                                Select c.SelectedValue & "").ToArray
        Try
            END1 = pub_報價單Excel檢查(filename, CINT_X(ComboC732.SelectedValue), cols, dtO, dtP, dtS, Y, intErr, intRight)
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            END1 = False
        End Try
        showmsg1(1) : showmsg1(2) : showmsg1(3)
    End Sub
End Class
