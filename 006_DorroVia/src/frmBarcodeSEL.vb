Public Class frmBarcodeSEL
    ''' <summary>
    ''' Shows this form modally, ignores any exception raised while it is open, and returns True in
    ''' every case.
    ''' </summary>
    Public Function gHelp(ByRef BrObjLabel As System.Windows.Forms.Label, ByRef BycPrnName As String) As Boolean
        Try
            Me.ShowDialog()

        Catch ex As Exception

        End Try

        Return True
    End Function
    
    Private Sub frmBarcodeSEL_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' When titletype is set, the title gets the form's name in brackets in front of it.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text

        ' Labels 10, 11 and 12 reuse lbl_B39_9's font family at point sizes 10, 11 and 12.
        lbl_B39_10.Font = New Font(lbl_B39_9.Font.FontFamily, 10)
        lbl_B39_11.Font = New Font(lbl_B39_9.Font.FontFamily, 11)
        lbl_B39_12.Font = New Font(lbl_B39_9.Font.FontFamily, 12)
        '以下為載入現有印表機設定。

        Dim result = PrintDocument1.PrinterSettings.PrinterName
        Dim iCount As Integer
        Dim key(), value() As String
        Dim k As String
        '下拉印表機習軟體抓取現有印表機名稱
        ReDim value(System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1)
        ReDim key(System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1)
        ' Each printer name goes into both arrays, so the combo shows and stores the same string.
        For Each k In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            value(iCount) = k
            key(iCount) = k
            iCount += 1
        Next k
        Fun_Days.ComboListsNotDB(ComboPrn, value, key)
        ' Preselects the printer that PrintDocument1's settings currently name.
        ComboPrn.SelectedValue = result
        ms_ttf(Me, "微軟正黑體")
    End Sub
End Class
