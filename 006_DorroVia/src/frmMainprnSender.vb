' Lets the user take a table of order rows and, for the rows ticked with CK=1, write them into
' spreadsheet cells, print address labels, or pass a copy of the table to the main form's
' background print worker. gHelp stores the table and shows the form modally. When an output
' succeeds, bolprn becomes the return value and the matching rows get their print count raised in
' TBB009L. Settings chosen in the combo boxes are saved through UpTBA001WH or UpTBA001WHM and
' copied into the matching Pu globals, so the next load shows them again. gHelp1 has to be called
' before gHelp, because the Load handler reads ShippedExport to decide which platform controls
' stay visible.
Imports System.Drawing.Printing

Public Class frmMainprnSender
    ''' <summary>
    ''' The caller's table, shared by every output path. The CK=1 filter that SubOut and
    ''' Button2_Click put on its DefaultView stays in place after a successful start, so later reads
    ''' of DefaultView.Count see only the ticked rows.
    ''' </summary>
    Dim dt1 As New DataTable
    ''' <summary>
    ''' Stores a reference to the caller's table, not a copy, and blocks until the dialog closes. It
    ''' returns False only if showing the dialog throws; otherwise it returns bolprn, which stays
    ''' False unless an output finished.
    ''' </summary>
    Public Function gHelp(ByRef dt As DataTable) As Boolean
        Try
            dt1 = dt
            ShowDialog()
        Catch ex As Exception
            Return False
        End Try
        Return bolprn
    End Function


    ''' <summary>
    ''' Written by sub1 or sub2 on the worker thread and read by RunWorkerCompleted to decide
    ''' whether to finish the output or only reset the progress display.
    ''' </summary>
    Dim bolOutSuccess As Boolean = False
    ''' <summary>
    ''' Return value of gHelp. It is set only after an output completes and the print counts have
    ''' been updated.
    ''' </summary>
    Dim bolprn As Boolean = False
    ''' <summary>
    ''' Chooses the export layout in DoWork: True uses the user's column mapping (sub1), False uses
    ''' the fixed header layout (sub2). Each button sets it before calling SubOut.
    ''' </summary>
    Dim bolSelect As Boolean = True
    ''' <summary>
    ''' Defaults to "A"; the value "B", set through gHelp1, hides the toolbar and the platform print
    ''' buttons and labels when the form loads.
    ''' </summary>
    Dim ShippedExport As String = "A"

    ''' <summary>
    ''' Only stores the mode string. It has to run before gHelp shows the form, since the Load
    ''' handler reads the value only once.
    ''' </summary>
    Public Function gHelp1(ByVal objValue As String) As Boolean
        Try
            ShippedExport = objValue
        Catch ex As Exception
            Return False
        End Try
        Return True


    End Function

    ''' <summary>
    ''' Disposes the form as soon as it closes, so a caller must not reuse the instance after gHelp
    ''' returns.
    ''' </summary>
    Private Sub frmMainprnOrder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmMainprnOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        ' When titletype is true, the caption is prefixed with the form's Name in brackets.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & Me.Text
        Try
            Me.Icon = MBastIn.AppFromIcon
            Fun_frmAuto.SetFontSize(Me)
            '----------------------------------------------------------------------------------------------
            '------列印連動---Start
            Dim mTextNos(9), mDisplayNos(9) As String
            ' Builds the choices 1 to 10 for ComboC99, the first sheet row that sub1 writes to;
            ' the text and the value are the same digit string.
            For i As Integer = 0 To 9
                mTextNos(i) = i + 1
                mDisplayNos(i) = i + 1
            Next
            Fun_Days.ComboListsNotDB(ComboC99, mTextNos, mDisplayNos)

            ' Resizes the arrays to 27 entries. Index 0 is an empty value, shown as "不列印" (do not
            ' print), so sub1 skips that field; indexes 1 to 26 map to Chr(64+i), e.g. i=3 gives
            ' "C".
            ReDim mTextNos(26), mDisplayNos(26) '宣告平行陣列
            For i As Integer = 0 To 26
                If i = 0 Then
                    mTextNos(i) = "" : mDisplayNos(i) = "不列印"
                Else
                    mTextNos(i) = Chr(64 + i) : mDisplayNos(i) = " " & Chr(64 + i) & " 欄"
                End If
            Next

            ' All fifteen mapping combos share one list of letters. Each combo's position, not its
            ' name, fixes which data field it controls in sub1 (Combo1 is A01, Combo9 is C02, and
            ' so on).
            Fun_Days.ComboListsNotDB(Combo1, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo2, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo3, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo4, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo5, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo6, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo7, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo8, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo9, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo10, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo11, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo12, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo13, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo14, mTextNos, mDisplayNos)
            Fun_Days.ComboListsNotDB(Combo15, mTextNos, mDisplayNos)
            '------列印連動---End

            ComboC99.BackColor = Fun_Days.UnLockColor
            Combo1.BackColor = Fun_Days.UnLockColor
            Combo2.BackColor = Fun_Days.UnLockColor
            Combo3.BackColor = Fun_Days.UnLockColor
            Combo4.BackColor = Fun_Days.UnLockColor
            Combo5.BackColor = Fun_Days.UnLockColor
            Combo6.BackColor = Fun_Days.UnLockColor
            Combo7.BackColor = Fun_Days.UnLockColor
            Combo8.BackColor = Fun_Days.UnLockColor
            Combo9.BackColor = Fun_Days.UnLockColor
            Combo10.BackColor = Fun_Days.UnLockColor
            Combo11.BackColor = Fun_Days.UnLockColor
            Combo12.BackColor = Fun_Days.UnLockColor
            Combo13.BackColor = Fun_Days.UnLockColor
            Combo14.BackColor = Fun_Days.UnLockColor
            Combo15.BackColor = Fun_Days.UnLockColor

            ComboC266.BackColor = Fun_Days.UnLockColor
            ComboC265.BackColor = Fun_Days.UnLockColor
            ComboC306.BackColor = Fun_Days.UnLockColor

            ComboC266.Enabled = True
            ComboC265.Enabled = True
            ComboC306.Enabled = True

            lblcount.Text = ""
            ' Runs after every list has been filled, so the stored values it assigns to
            ' SelectedValue can match existing items.
            subShowdata()

            btnAddress.Text = fw("地址條") & Fun_Days.strNewLine & fw("( 含單據條碼 )")
            Button3.Text = fw("制式Excel")
            btnExcel.Text = fw("自訂Excel") & Fun_Days.strNewLine & fw("( 單一格式 )")
            Button2.Text = fw("自訂Excel") & Fun_Days.strNewLine & fw("( 多格式 )")
            Button4.Text = fw("蝦皮") & Fun_Days.strNewLine & fw("(超取、宅配、店到家)")

            ' Running index into the printer arrays filled below.
            Dim i1 As Integer = 0
            Dim mTextNos1(3), mDisplayNos1(3) As String
            ' Values B, C, D and Z are what gets stored for setting C266; the texts shown are only
            ' labels.
            mTextNos1(0) = "B" : mDisplayNos1(0) = "預設模式"
            mTextNos1(1) = "C" : mDisplayNos1(1) = "Shell模式"
            mTextNos1(2) = "D" : mDisplayNos1(2) = "chrome瀏覽器模式"
            mTextNos1(3) = "Z" : mDisplayNos1(3) = "預覽列印"
            Fun_Days.ComboListsNotDB(ComboC266, mTextNos1, mDisplayNos1)
            ComboC266.SelectedValue = PuC266

            ReDim mTextNos1(1), mDisplayNos1(1) '宣告平行陣列

            mTextNos1(0) = "B" : mDisplayNos1(0) = "A4"
            mTextNos1(1) = "A" : mDisplayNos1(1) = "A6"

            Fun_Days.ComboListsNotDB(ComboC265, mTextNos1, mDisplayNos1)

            Dim c56 As String = PuC265
            ' Only "A" and "B" are valid for C265. Any other stored value, including an empty one,
            ' falls back to "B" in PuC265 and in the combo.
            If c56 = "B" OrElse c56 = "A" Then
                ComboC265.SelectedValue = PuC265
            Else
                PuC265 = "B"
                ComboC265.SelectedValue = "B"
            End If

            ' The arrays are sized from the installed printer count; with no printers the bound is
            ' -1, which gives empty arrays and an empty ComboC306.
            ReDim mTextNos1(PrinterSettings.InstalledPrinters.Count - 1) '宣告平行陣列
            ReDim mDisplayNos1(PrinterSettings.InstalledPrinters.Count - 1)
            For Each printerName As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                mTextNos1(i1) = printerName
                mDisplayNos1(i1) = printerName
                i1 = i1 + 1
            Next printerName

            Fun_Days.ComboListsNotDB(ComboC306, mTextNos1, mDisplayNos1)
            ComboC306.SelectedValue = PuC306

            ' Mode "B" from gHelp1 hides the toolbar and every platform print button and label
            ' listed here.
            If ShippedExport = "B" Then
                toolSet.Visible = False
                Button4.Visible = False
                Button5.Visible = False
                Button6.Visible = False
                Button7.Visible = False
                Button9.Visible = False
                Label19.Visible = False
                Label20.Visible = False
            End If


        Catch ex As Exception
            ' Any failure during setup is reported and the form closes instead of showing
            ' half-filled settings.
            Fun_Days.ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            dt.Dispose()
        End Try
        Fun_Days.ms_ttf(Me, "微軟正黑體")
    End Sub
    ''' <summary>
    ''' Loads the saved export settings into the controls. Where a setting is missing it writes a
    ''' default to storage and to the Pu global, so sub1 always finds a path, a start row and a
    ''' column mapping.
    ''' </summary>
    Private Sub subShowdata()

        If PuC87 = "" Then
            ' An empty saved path falls back to Excel\book1.xlsx under Apppath and is saved at
            ' once.
            txtC87.Text = Apppath & "\Excel\book1.xlsx"
            UpTBA001WH("C87", txtC87.Text.Trim & "", False, "", False)
            PuC87 = txtC87.Text.Trim
        Else
            txtC87.Text = PuC87
        End If

        ' A value of 0 means the start row was never set, so row 2 is chosen and saved. A
        ' non-numeric value makes CInt throw, which the Load handler's Catch reports before
        ' closing the form.
        If CInt(PuC99) = 0 Then
            ComboC99.SelectedValue = "2"
            UpTBA001WH("C99", ComboC99.SelectedValue & "", False, "", False)
            PuC99 = ComboC99.SelectedValue.ToString
        Else
            ComboC99.SelectedValue = CInt(PuC99)
        End If

        ' With no saved mapping, Combo1 to Combo15 get A to O in order. The selection handler is
        ' then called directly, because setting SelectedValue in code does not raise
        ' SelectionChangeCommitted, and the handler is what builds and saves the comma string.
        If PuC86 = "" Then
            Combo1.SelectedValue = "A"
            Combo2.SelectedValue = "B"
            Combo3.SelectedValue = "C"
            Combo4.SelectedValue = "D"
            Combo5.SelectedValue = "E"
            Combo6.SelectedValue = "F"
            Combo7.SelectedValue = "G"
            Combo8.SelectedValue = "H"
            Combo9.SelectedValue = "I"
            Combo10.SelectedValue = "J"
            Combo11.SelectedValue = "K"
            Combo12.SelectedValue = "L"
            Combo13.SelectedValue = "M"
            Combo14.SelectedValue = "N"
            Combo15.SelectedValue = "O"
            Combo1_SelectionChangeCommitted(Combo1, System.EventArgs.Empty)
        Else
            ' Stored entries map to the combos by position. Entries beyond the fifteenth are
            ' ignored, and combos past the last entry keep the selection they already had.
            Dim arra1() As String = Split(PuC86, ",")

            For i As Integer = 0 To UBound(arra1)
                Select Case i
                    Case 0 : Combo1.SelectedValue = arra1(i)
                    Case 1 : Combo2.SelectedValue = arra1(i)
                    Case 2 : Combo3.SelectedValue = arra1(i)
                    Case 3 : Combo4.SelectedValue = arra1(i)
                    Case 4 : Combo5.SelectedValue = arra1(i)
                    Case 5 : Combo6.SelectedValue = arra1(i)
                    Case 6 : Combo7.SelectedValue = arra1(i)
                    Case 7 : Combo8.SelectedValue = arra1(i)
                    Case 8 : Combo9.SelectedValue = arra1(i)
                    Case 9 : Combo10.SelectedValue = arra1(i)
                    Case 10 : Combo11.SelectedValue = arra1(i)
                    Case 11 : Combo12.SelectedValue = arra1(i)
                    Case 12 : Combo13.SelectedValue = arra1(i)
                    Case 13 : Combo14.SelectedValue = arra1(i)
                    Case 14 : Combo15.SelectedValue = arra1(i)
                End Select
            Next
        End If

    End Sub
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Stacks the three radio buttons vertically and puts each panel directly under its own button.
    ''' </summary>
    Sub DIMSUB()
        ButtonS2.Left = ButtonS1.Left
        ButtonS2.Top = ButtonS1.Top + ButtonS1.Height

        ButtonS3.Left = ButtonS2.Left
        ButtonS3.Top = ButtonS2.Top + ButtonS2.Height

        PanelS1.Left = ButtonS1.Left
        PanelS1.Top = ButtonS1.Top + ButtonS1.Height
        PanelS2.Left = ButtonS2.Left
        PanelS2.Top = ButtonS2.Top + ButtonS2.Height
        PanelS3.Left = ButtonS3.Left
        PanelS3.Top = ButtonS3.Top + ButtonS3.Height
    End Sub
    ''' <summary>
    ''' Moves the buttons below the checked one so they sit under its open panel. For example, with
    ''' ButtonS1 checked, ButtonS2 goes to the bottom of PanelS1 and ButtonS3 goes right below
    ''' ButtonS2.
    ''' </summary>
    Sub DIMSUB(ByRef ck1 As RadioButton)
        Select Case ck1.Name
            Case "ButtonS1"
                ButtonS2.Top = PanelS1.Top + PanelS1.Height
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
            Case "ButtonS2"
                ButtonS2.Left = ButtonS1.Left
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height

                ButtonS3.Left = PanelS2.Left
                ButtonS3.Top = PanelS2.Top + PanelS2.Height
            Case "ButtonS3"
                ButtonS2.Left = ButtonS1.Left
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                ButtonS3.Left = ButtonS2.Left
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
        End Select

    End Sub
    ''' <summary>
    ''' Hides all three panels, then shows the one that matches 1 to 3; any other value leaves all
    ''' of them hidden.
    ''' </summary>
    Sub VISSUB(ByVal INT1 As Integer)
        PanelS1.Visible = False
        PanelS2.Visible = False
        PanelS3.Visible = False

        Select Case INT1
            Case 1 : PanelS1.Visible = True
            Case 2 : PanelS2.Visible = True
            Case 3 : PanelS3.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' CheckedChanged fires for the button being unchecked as well as the one being checked.
    ''' Visibility follows whichever button is checked now, and the layout is applied only for the
    ''' sender that became checked.
    ''' </summary>
    Private Sub ButtonS2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonS1.CheckedChanged, ButtonS2.CheckedChanged, ButtonS3.CheckedChanged

        If ButtonS1.Checked Then
            VISSUB(1)
        ElseIf ButtonS2.Checked Then
            VISSUB(2)
        ElseIf ButtonS3.Checked Then
            VISSUB(3)
        End If
        Dim rdo As RadioButton = CType(sender, RadioButton)
        If rdo.Checked Then
            '先算完左邊位置使xy由這個得到後再傳入
            DIMSUB(rdo)
        End If
    End Sub

    ''' <summary>
    ''' Sends the whole table to the address-label form. Only when it reports success are the print
    ''' counts raised and the form's return value set.
    ''' </summary>
    Private Sub btnOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddress.Click
        Dim fm As New prnSendAddress
        fm.Owner = Me
        If fm.gHelp(dt1) Then
            bolprn = True
            sub_Update_prn(dt1)
        End If
    End Sub

    ''' <summary>
    ''' Tells the user how to send a new spreadsheet layout through the main screen's enquiry
    ''' upload.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Fun_Days.MsgBox_fw("請在【主畫面】【諮詢】【我有新問題】【上傳檔案】" + Fun_Days.strNewLine + _
                           "將您會用到的格式傳給EzTooL開發團隊。" + Fun_Days.strNewLine + _
                           "我們會經由開發團隊審核檔案後，進行開發。", MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Opens the custom spreadsheet panel at the same height as PanelS1.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        panExcel.Visible = True
        panExcel.Top = PanelS1.Top
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. bolSelect was set by the button that called SubOut, before the
    ''' worker started.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If bolSelect Then
            sub1()
        Else
            sub2()
        End If
    End Sub

    ''' <summary>
    ''' Every report made by sub1 and sub2 carries 1, so each written row moves the bar one step, up
    ''' to the filtered row count that SubOut set as Maximum.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.ProgressPercentage = 1 Then
            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' On success it fills the bar, leaves the workbook visible, releases the COM reference held in
    ''' X1, then raises the print counts and sets the return flag. Both paths clear the count label
    ''' and reset the bar for the next run.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If bolOutSuccess Then
            ProgressBar1.Value = dt1.DefaultView.Count
            ProgressBar1.Refresh()
            X1.Visible = True
            Runtime.InteropServices.Marshal.ReleaseComObject(X1)

            sub_Update_prn(dt1)
            bolprn = True
            lblcount.Text = ""
            ProgressBar1.Value = 0
        Else
            lblcount.Text = ""
            ProgressBar1.Value = 0
        End If

    End Sub


    ''' <summary>
    ''' Writes each row according to the saved mapping, starting at the saved start row. A failure
    ''' is reported, bolOutSuccess is set to False, and the sub exits, so the completion handler
    ''' does nothing more.
    ''' </summary>
    Private Sub sub1()
        Dim j As Integer
        Try
            PubOpenExcelApplication(X1)
            PubOpenExcel(X1, PuC87)
            X1.Visible = True
            X1.Worksheets(1).Activate

            ' Converts the saved start row string to a number; each data row moves it down by one.
            Dim strC99 As Integer = PuC99
            Dim cols() As String = New String(26) {}
            ' Split replaces the preallocated array, so its length is the number of
            ' comma-separated entries in PuC86 (15 when it was saved by the combo handler).
            cols = Split(PuC86, ",")

            '設定格式問題
            X1.Columns("A:Z").Select()
            ' Gives columns A to Z text format, so values that look like numbers, such as phone
            ' numbers, are kept as written.
            X1.Selection.NumberFormatLocal = "@"

            ' Loops over dt1.Rows, which the DefaultView filter does not restrict, so every row of
            ' the table is written, not only the ticked ones.
            For i As Integer = 0 To dt1.Rows.Count - 1
                ' The position in cols picks the data field and the letter stored there picks the
                ' sheet column: Asc("C") - 64 = 3. An empty entry means that field is not written.
                For col As Integer = 0 To UBound(cols)
                    If cols(col) <> "" Then
                        Select Case col
                            Case 0 : X1.Cells(strC99, Asc(cols(0)) - 64) = dt1.Rows(i).Item("A01").ToString
                            Case 1 : X1.Cells(strC99, Asc(cols(1)) - 64) = dt1.Rows(i).Item("C33").ToString
                            Case 2 : X1.Cells(strC99, Asc(cols(2)) - 64) = dt1.Rows(i).Item("P1").ToString
                            Case 3 : X1.Cells(strC99, Asc(cols(3)) - 64) = dt1.Rows(i).Item("P2").ToString
                            Case 4 : X1.Cells(strC99, Asc(cols(4)) - 64) = dt1.Rows(i).Item("C41").ToString
                            Case 5 : X1.Cells(strC99, Asc(cols(5)) - 64) = dt1.Rows(i).Item("P3").ToString
                            Case 6 : X1.Cells(strC99, Asc(cols(6)) - 64) = dt1.Rows(i).Item("P4").ToString
                            Case 7 : X1.Cells(strC99, Asc(cols(7)) - 64) = dt1.Rows(i).Item("C13").ToString
                            ' The amount field goes through FormatRound before it is written,
                            ' unlike the other fields.
                            Case 8 : X1.Cells(strC99, Asc(cols(8)) - 64) = FormatRound(dt1.Rows(i).Item("C02").ToString, True)
                            Case 9 : X1.Cells(strC99, Asc(cols(9)) - 64) = dt1.Rows(i).Item("C68").ToString  '雅虎除外
                            Case 10 : X1.Cells(strC99, Asc(cols(10)) - 64) = dt1.Rows(i).Item("C69").ToString  '雅虎除外
                            Case 11 : X1.Cells(strC99, Asc(cols(11)) - 64) = dt1.Rows(i).Item("C72").ToString  '雅虎除外
                            Case 12 : X1.Cells(strC99, Asc(cols(12)) - 64) = dt1.Rows(i).Item("C73").ToString  '雅虎除外
                            Case 13 : X1.Cells(strC99, Asc(cols(13)) - 64) = dt1.Rows(i).Item("C08").ToString  '雅虎除外
                            Case 14 : X1.Cells(strC99, Asc(cols(14)) - 64) = dt1.Rows(i).Item("C09").ToString  '雅虎除外
                        End Select
                    End If
                Next col
                strC99 += 1
                BackgroundWorker1.ReportProgress(1)
            Next i
            bolOutSuccess = True

        Catch ex As Exception
            Err.Description = Err.Description
            Fun_Days.ShowMsg(Me, ex, Err, "")
            bolOutSuccess = False
            GC.Collect()

            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Writes a fixed layout into the workbook at Excel\book1.xlsx: "&gt;" in A1, fifteen headers
    ''' in row 2, and data from row 3, with the fields in the same order as the default A to O
    ''' mapping.
    ''' </summary>
    Private Sub sub2()
        Try
            PubOpenExcelApplication(X1)
            PubOpenExcel(X1, Apppath & "\Excel\book1.xlsx") '開啟和讀取現有的Excel檔案
            ' Runs after the workbook opens and before anything is written, so the fixed layout is
            ' written to a freshly cleared sheet.
            ExcelCLS()
            X1.Visible = True
            X1.Worksheets(1).Activate
            X1.Cells(1, 1) = ">"
            X1.Cells(2, 1) = fw("訂單單號")
            X1.Cells(2, 2) = fw("銷售單號")
            X1.Cells(2, 3) = fw("收件人姓名")
            X1.Cells(2, 4) = fw("收件手機")
            X1.Cells(2, 5) = fw("收件電話")
            X1.Cells(2, 6) = fw("郵區")
            X1.Cells(2, 7) = fw("收件地址")
            X1.Cells(2, 8) = fw("訂單備註")
            X1.Cells(2, 9) = fw("訂單金額")
            X1.Cells(2, 10) = fw("出貨日")
            X1.Cells(2, 11) = fw("預計到貨日")
            X1.Cells(2, 12) = fw("物流備註一")
            X1.Cells(2, 13) = fw("物流備註二")
            X1.Cells(2, 14) = fw("訂購人")
            X1.Cells(2, 15) = fw("訂購人手機")


            X1.Columns("A:P").Select()
            X1.Selection.NumberFormatLocal = "@"


            Dim i As Integer
            Dim strC99 As Integer = 3

            ' Like sub1, this goes over every row of dt1, ignoring the CK filter on its
            ' DefaultView.
            For i = 0 To dt1.Rows.Count - 1
                X1.Cells(strC99, 1) = dt1.Rows(i).Item("A01").ToString  '訂單單號
                X1.Cells(strC99, 2) = dt1.Rows(i).Item("C33").ToString  '銷售單號
                X1.Cells(strC99, 3) = dt1.Rows(i).Item("P1").ToString  '收件人姓名
                X1.Cells(strC99, 4) = dt1.Rows(i).Item("P2").ToString  '收件手機
                X1.Cells(strC99, 5) = dt1.Rows(i).Item("C41").ToString  '收件電話
                X1.Cells(strC99, 6) = dt1.Rows(i).Item("P3").ToString  '郵區
                X1.Cells(strC99, 7) = dt1.Rows(i).Item("P4").ToString  '收件地址
                X1.Cells(strC99, 8) = dt1.Rows(i).Item("C13").ToString  '訂單備註
                X1.Cells(strC99, 9) = FormatRound(dt1.Rows(i).Item("C02").ToString, True)
                X1.Cells(strC99, 10) = dt1.Rows(i).Item("C68").ToString  '出貨日  ---雅虎除外
                X1.Cells(strC99, 11) = dt1.Rows(i).Item("C69").ToString  '預計到貨日  ---雅虎除外
                X1.Cells(strC99, 12) = dt1.Rows(i).Item("C72").ToString  '物流備註一  ---雅虎除外
                X1.Cells(strC99, 13) = dt1.Rows(i).Item("C73").ToString  '物流備註二  ---雅虎除外
                X1.Cells(strC99, 14) = dt1.Rows(i).Item("C08").ToString  '訂購人  ---雅虎除外
                X1.Cells(strC99, 15) = dt1.Rows(i).Item("C09").ToString  '訂購人手機  ---雅虎除外
                strC99 += 1
                BackgroundWorker1.ReportProgress(1)
            Next i
            bolOutSuccess = True
        Catch ex As Exception
            Err.Description = Err.Description
            Fun_Days.ShowMsg(Me, ex, Err, "")
            bolOutSuccess = False
            Exit Sub
        End Try
        ' Auto-fitting the columns is reached only on success, because the Catch exits first.
        X1.Columns("A:P").Select()
        '-----自適應欄寬-----
        X1.Selection.Columns.AutoFit()


    End Sub
    ''' <summary>
    ''' Adds 1 to the print count C61 for every A01 in the table where A02 = 'A'. Each key is quoted
    ''' with its apostrophes doubled: keys S01 and O'B give 'S01','O''B'. The table needs at least
    ''' one row; with none, Len(d01) - 1 is -1 and Left throws.
    ''' </summary>
    Private Sub sub_Update_prn(ByRef dt1 As DataTable)
        Dim Strcmd As String
        Dim d01 As String = ""
        For i As Integer = 0 To dt1.Rows.Count - 1
            d01 = d01 & "'" & dt1.Rows(i).Item("A01").ToString.Trim.Replace("'", "''") & "',"
        Next i
        ' Drops the trailing comma left by the loop.
        d01 = Microsoft.VisualBasic.Left(d01, Len(d01) - 1)

        '-----列印過的要寫入 c61 列印次數 -----
        Strcmd = " Update TBB009L set C61=C61+1"
        Strcmd = Strcmd & " Where A01 in (" & d01 & ") and A02='A'"
        AdoConn1.objCmd.CommandText = Strcmd
        AdoConn1.objCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Exports with the user's column mapping.
    ''' </summary>
    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        bolSelect = True
        SubOut()
    End Sub
    ''' <summary>
    ''' Limits the view to ticked rows, sizes the progress bar to match, then starts the worker.
    ''' With no ticked rows the filter is cleared and nothing runs. If the worker is already busy,
    ''' it only shows a message, but the label and the bar have already been reset.
    ''' </summary>
    Private Sub SubOut()
        Dim dt As New DataTable
        dt1.DefaultView.RowFilter = "CK=1"
        If dt1.DefaultView.ToTable.Rows.Count = 0 Then
            dt1.DefaultView.RowFilter = ""
            Fun_Days.MsgBox_fw("沒有選取任何資料。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = dt1.DefaultView.Count
        ProgressBar1.Value = 0

        lblcount.Text = fw("匯出資料共 " & dt1.DefaultView.Count & " 筆")

        If BackgroundWorker1.IsBusy Then
            MessageBox.Show(fw("正在執行"))
            Exit Sub
        End If
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Shared by all fifteen mapping combos. It joins their values in order with commas, so combos
    ''' set to not print leave empty slots, e.g. "A,B,,D,...". That keeps each position lined up for
    ''' Split in sub1. The string is saved as C86 and copied into PuC86.
    ''' </summary>
    Private Sub Combo1_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectionChangeCommitted, Combo2.SelectionChangeCommitted, Combo3.SelectionChangeCommitted, Combo4.SelectionChangeCommitted, Combo5.SelectionChangeCommitted, Combo6.SelectionChangeCommitted, Combo7.SelectionChangeCommitted, Combo8.SelectionChangeCommitted, Combo9.SelectionChangeCommitted, Combo10.SelectionChangeCommitted, Combo11.SelectionChangeCommitted, Combo12.SelectionChangeCommitted, Combo13.SelectionChangeCommitted, Combo14.SelectionChangeCommitted, Combo15.SelectionChangeCommitted
        Dim str1 As String = ""
        str1 = Combo1.SelectedValue & "," & Combo2.SelectedValue & "," & Combo3.SelectedValue &
               "," & Combo4.SelectedValue & "," & Combo5.SelectedValue & "," & Combo6.SelectedValue &
               "," & Combo7.SelectedValue & "," & Combo8.SelectedValue & "," & Combo9.SelectedValue &
               "," & Combo10.SelectedValue & "," & Combo11.SelectedValue & "," & Combo12.SelectedValue &
               "," & Combo13.SelectedValue & "," & Combo14.SelectedValue & "," & Combo15.SelectedValue
        UpTBA001WH("C86", str1 & "", False, "", False)
        PuC86 = str1
    End Sub

    Private Sub btnB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnB1.Click
        subGetFilePath(txtC87.Text)
    End Sub

    ''' <summary>
    ''' Splits the current path at its last backslash into a starting folder and a file name for the
    ''' open dialog. The path must contain a backslash, otherwise LastIndexOf returns -1 and
    ''' Substring throws.
    ''' </summary>
    Private Sub subGetFilePath(ByVal strPath As String)
        Dim newstr, newstr1 As String
        newstr = ""
        newstr1 = ""
        newstr = strPath.Substring(0, strPath.LastIndexOf("\")) & "\"
        newstr1 = strPath.Remove(0, (strPath.LastIndexOf("\") + 1))

        OpenFileDialog1.InitialDirectory = newstr
        OpenFileDialog1.Filter = "Excel Files(*.xls;*.csv;*.xlsx)|*.xls;*.csv;*.xlsx|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = newstr1
        OpenFileDialog1.RestoreDirectory = True

        ' Only a confirmed choice is shown, saved as C87 and copied into PuC87; cancelling keeps
        ' the previous path.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtC87.Text = OpenFileDialog1.FileName
            txtC87.Refresh()
            UpTBA001WH("C87", txtC87.Text.Trim & "", False, "", False)
            PuC87 = txtC87.Text.Trim
        End If
    End Sub

    ''' <summary>
    ''' Saves the chosen start row as C99 and copies it into PuC99, which sub1 reads on its next
    ''' run.
    ''' </summary>
    Private Sub ComboC99_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC99.SelectionChangeCommitted
        UpTBA001WH("C99", ComboC99.SelectedValue & "", False, "", False)
        PuC99 = ComboC99.SelectedValue.ToString
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        panExcel.Visible = False
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        bolSelect = False
        SubOut()
    End Sub

    ''' <summary>
    ''' Builds a comma-separated list of the ticked rows' A01 values, each passed through SqlInsert,
    ''' and gives the multi-format export form the source name and a matching where clause. Any
    ''' exception is swallowed without a message.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim dt2 As New DataTable
            Dim dtstr As String = ""
            dt1.DefaultView.RowFilter = "CK=1"
            dt2 = dt1.DefaultView.ToTable
            If dt2.Rows.Count = 0 Then
                dt1.DefaultView.RowFilter = ""
                Fun_Days.MsgBox_fw("沒有選取任何資料。", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            For i As Integer = 0 To dt2.Rows.Count - 1
                dtstr = dtstr & String.Format("{0},", SqlInsert(dt2.Rows(i).Item("A01") & "", False))
            Next
            If dtstr.Trim <> "" Then
                dtstr = dtstr.Substring(0, dtstr.Length - 1)

                Dim fm As New afrmTExcel1
                fm.gHelp("TBB009L_OUT", " where a.A01 in(" & dtstr & ")")
                fm.Close()
                fm.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Exports in the fixed layout.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        bolSelect = False
        SubOut()
    End Sub

    ''' <summary>
    ''' Each platform print button follows the same steps: require a saved printer in PuC306, refuse
    ''' while the main form's print worker is busy, swap in an independent copy of every row of dt1
    ''' (not only ticked ones), set the platform type tag, start the worker and tell the user it is
    ''' printing. The message is the same whether the job started or was refused.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If PuC306.Trim = "" Then
            Fun_Days.MsgBox_fw("上方【設定】請先設置【平台貨運單出單機】。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim msgstr As String = "蝦皮(超商取貨) 已在列印中,請稍後。" & Fun_Days.vbCrLf2
        msgstr = msgstr & "您可關閉畫面執行其他功能，" & Fun_Days.vbCrLf2
        msgstr = msgstr & "列印完畢系統會自動顯示。"
        If frmMain.BackgrWorkprn.IsBusy Then
            Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        frmMain.pubdt_Main_prn貨運單.Clear()
        frmMain.pubdt_Main_prn貨運單 = dt1.Copy
        frmMain.pub_Main_prn貨運單Type = "(shopee_API)"
        frmMain.BackgrWorkprn.RunWorkerAsync()
        Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Same steps as Button4_Click, with a different type tag and message text.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If PuC306.Trim = "" Then
            Fun_Days.MsgBox_fw("上方【設定】請先設置【平台貨運單出單機】。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim msgstr As String = "露天(超商取貨) 已在列印中,請稍後。" & Fun_Days.vbCrLf2
        msgstr = msgstr & "您可關閉畫面執行其他功能，" & Fun_Days.vbCrLf2
        msgstr = msgstr & "列印完畢系統會自動顯示。"
        If frmMain.BackgrWorkprn.IsBusy Then
            Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        frmMain.pubdt_Main_prn貨運單.Clear()
        frmMain.pubdt_Main_prn貨運單 = dt1.Copy
        frmMain.pub_Main_prn貨運單Type = "(ruten)"
        frmMain.BackgrWorkprn.RunWorkerAsync()
        Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Only hides panOut1.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        panOut1.Visible = False
    End Sub

    ''' <summary>
    ''' Saves only when the value actually changed, then copies it into PuC266 so the two stay in
    ''' step.
    ''' </summary>
    Private Sub ComboC264_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC266.SelectionChangeCommitted
        If PuC266 <> ComboC266.SelectedValue Then
            UpTBA001WHM("C266", ComboC266.SelectedValue, False, "", False)
            PuC266 = ComboC266.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Same change check and save for the label paper size C265.
    ''' </summary>
    Private Sub ComboC265_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC265.SelectionChangeCommitted
        If PuC265 <> ComboC265.SelectedValue Then
            UpTBA001WHM("C265", ComboC265.SelectedValue, False, "", False)
            PuC265 = ComboC265.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Same change check and save for the printer in C306, which the platform print buttons
    ''' require.
    ''' </summary>
    Private Sub ComboC306_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboC306.SelectionChangeCommitted
        If PuC306 <> ComboC306.SelectedValue Then
            UpTBA001WHM("C306", ComboC306.SelectedValue, False, "", False)
            PuC306 = ComboC306.SelectedValue
        End If
    End Sub
    ''' <summary>
    ''' When PuC109 is "A" it opens FrmOption with auto_index "X"; otherwise it opens frmMainprnSOp
    ''' for the current warehouse. Any error is ignored.
    ''' </summary>
    Private Sub 平台貨運單設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 平台貨運單設定ToolStripMenuItem.Click

        Try
            If PuC109 = "A" Then
                Dim fm As New FrmOption
                fm.Owner = Me
                fm.auto_index = "X"
                fm.ShowDialog()
            Else
                Dim fa As New frmMainprnSOp
                fa.gHelp("", PuWarehouse, "B", "") '指定顯示倉庫
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same steps as Button4_Click, with a different type tag and message text.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If PuC306.Trim = "" Then
            Fun_Days.MsgBox_fw("上方【設定】請先設置【平台貨運單出單機】。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim msgstr As String = "雅虎拍賣(超商取貨) 已在列印中,請稍後。" & Fun_Days.vbCrLf2
        msgstr = msgstr & "您可關閉畫面執行其他功能，" & Fun_Days.vbCrLf2
        msgstr = msgstr & "列印完畢系統會自動顯示。"
        If frmMain.BackgrWorkprn.IsBusy Then
            Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        frmMain.pubdt_Main_prn貨運單.Clear()
        frmMain.pubdt_Main_prn貨運單 = dt1.Copy
        frmMain.pub_Main_prn貨運單Type = "(bidyahoo)"
        frmMain.BackgrWorkprn.RunWorkerAsync()
        Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Same steps as Button4_Click, with a different type tag and message text.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If PuC306.Trim = "" Then
            Fun_Days.MsgBox_fw("上方【設定】請先設置【平台貨運單出單機】。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim msgstr As String = "7-11(店到店) 已在列印中,請稍後。" & Fun_Days.vbCrLf2
        msgstr = msgstr & "您可關閉畫面執行其他功能，" & Fun_Days.vbCrLf2
        msgstr = msgstr & "列印完畢系統會自動顯示。"
        If frmMain.BackgrWorkprn.IsBusy Then
            Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        frmMain.pubdt_Main_prn貨運單.Clear()
        frmMain.pubdt_Main_prn貨運單 = dt1.Copy
        frmMain.pub_Main_prn貨運單Type = "(7-11)"
        frmMain.BackgrWorkprn.RunWorkerAsync()
        Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Same steps as Button4_Click, but the type tag joins three platform tags so that one run
    ''' covers them all.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If PuC306.Trim = "" Then
            Fun_Days.MsgBox_fw("上方【設定】請先設置【平台貨運單出單機】。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim msgstr As String = "蝦皮(超商取貨) 已在列印中,請稍後。" & Fun_Days.vbCrLf2
        msgstr = msgstr & "您可關閉畫面執行其他功能，" & Fun_Days.vbCrLf2
        msgstr = msgstr & "列印完畢系統會自動顯示。"
        If frmMain.BackgrWorkprn.IsBusy Then
            Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        frmMain.pubdt_Main_prn貨運單.Clear()
        frmMain.pubdt_Main_prn貨運單 = dt1.Copy
        frmMain.pub_Main_prn貨運單Type = "(shopee_API)(ruten)(bidyahoo)"
        frmMain.BackgrWorkprn.RunWorkerAsync()
        Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Prints directly through Fun_Appdef on the UI thread, with no printer check and no busy check
    ''' on the main form's worker.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Fun_Appdef.fun_prn_蝦皮雅虎露天_貨運單_出貨單(dt1)
    End Sub

    ''' <summary>
    ''' Same steps as Button4_Click, with a type tag that has no brackets.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If PuC306.Trim = "" Then
            Fun_Days.MsgBox_fw("上方【設定】請先設置【平台貨運單出單機】。", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        Dim msgstr As String = "嘉里大榮 已在列印中,請稍後。" & Fun_Days.vbCrLf2
        msgstr = msgstr & "您可關閉畫面執行其他功能，" & Fun_Days.vbCrLf2
        msgstr = msgstr & "列印完畢系統會自動顯示。"
        If frmMain.BackgrWorkprn.IsBusy Then

            Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        frmMain.pubdt_Main_prn貨運單.Clear()
        frmMain.pubdt_Main_prn貨運單 = dt1.Copy
        frmMain.pub_Main_prn貨運單Type = "KERRY_API"
        frmMain.BackgrWorkprn.RunWorkerAsync()

        Fun_Days.MsgBox_fw(msgstr, MsgBoxStyle.OkOnly, "")
    End Sub
End Class
