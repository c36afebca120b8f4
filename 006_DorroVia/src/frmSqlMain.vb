' Compares record counts and the latest transaction date held in the database opened with
' AdoAccess_ConnStr (the a-fields) against the same tables read through Fun_Days.AdoConn1 and
' AdoSer (the s-fields), and uses the result to enable or lock the two transfer directions. gHelp
' must store the connection in AdoSer before the form is shown, because Load, Button6 and Button2
' all use AdoSer. Load fills the fields once; Button4, Button1 and Label10 re-check them at click
' time, and Button6 re-reads the s-fields after another dialog closes. The five radio buttons
' drive which panel is visible and how the buttons and panels stack, through VISSUB and DIMSUB.
Imports EZTSlogic
Imports System.Text
Public Class frmSqlMain
    ''' <summary>
    ''' Set by the caller before showing the form; when True, Load checks ButtonS4 so that the panel
    ''' belonging to it opens first.
    ''' </summary>
    Public s_4 As Boolean = False ' 重要操作必須再一次輸入密碼
    ''' <summary>
    ''' a1, a2, a3, aH and apro come from the AdoAccess_ConnStr connection: a1 is the TBB009 row
    ''' count, a2 the TBA037 count, apro the TBA011 count, a3 the largest TBB009.C01, and aH the
    ''' TBA106 count.
    ''' </summary>
    Private a1 As String = ""
    Private a2 As String = ""
    Private a3 As String = ""
    Private aH As String = ""
    Private apro As String = ""
    ''' <summary>
    ''' s1, s2, spro and s3 mirror a1, a2, apro and a3 for the same tables on Fun_Days.AdoConn1; s4
    ''' is the count of valid authorized machines, and s5 is the fee text, both read through AdoSer.
    ''' </summary>
    Private s1 As String = ""
    Private s2 As String = ""
    Private s3 As String = ""
    Private s4 As String = ""
    Private s5 As String = ""
    Private spro As String = ""
    ''' <summary>
    ''' Server connection handed in by gHelp; this form reuses it and does not open it itself.
    ''' </summary>
    Private AdoSer As ClassMSDB = Nothing

    ''' <summary>
    ''' Stores DB, then shows the form modally and disposes it in Finally. tf_return is only ever
    ''' assigned False, so the method always returns False, whether or not an error was shown.
    ''' </summary>
    Public Function gHelp(ByRef DB As ClassMSDB) As Boolean
        Dim tf_return As Boolean = False
        Try
            AdoSer = DB
            Me.ShowDialog()
        Catch ex As Exception
            tf_return = False
            ShowMsg(Me, ex, Err, "", False)
        Finally
            Me.Dispose()
        End Try
        Return tf_return
    End Function

    Private Sub frmMainprnSale_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmAnalysisMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form name is added in brackets to the title only when titletype is set.
        Me.Text = If(titletype, "[" & Me.Name & "]", "") & "企業版管理 - " & PubMSCompName & " [ " & PubMSCompUser & " ]"
        Dim AdoTmp As EZTSlogic.ClassDB = Nothing
        Dim dt As New DataTable
        Dim sqls, sql5X As New StringBuilder
        Dim ErrMsg_m As String = ""
        Dim sqls1, sqls2, sqls3 As String

        ToolTip2.SetToolTip(LinkLabel7, "繳納付費功能或付費用戶費用，繳費後自動對帳自動開通")
        ToolTip2.SetToolTip(Button3, "登入管理頁面將沒有用到的電腦登出。")
        ToolTip2.SetToolTip(Button4, "將" & Pub_Ver & "的資料轉至企業版，限申裝後一個月內轉入，超過一個月將無法轉入")
        ToolTip2.SetToolTip(Labelconn, "您所購買的授權套數，也就是最大同時登入電腦數。當您要增加授權電腦數量時，請洽EzTooL企業專區。")
        ToolTip2.SetToolTip(Label6, "您所購買的授權套數，也就是最大同時登入電腦數。當您要增加授權電腦數量時，請洽EzTooL企業專區。")
        ToolTip2.SetToolTip(Labelconn1, "您目前的連線登入電腦數，若發現數量不正確，請按左邊按鈕登入企業專區，將不需要用的電腦登出。")
        ToolTip2.SetToolTip(Label3, "您目前的連線登入電腦數，若發現數量不正確，請按左邊按鈕登入企業專區，將不需要用的電腦登出。")
        ToolTip2.SetToolTip(ButtonS4, "若轉入按鈕鎖住，代表您已轉過資料且企業版的資料比" + Pub_Ver & "資料還要新，或是您已轉過資料並且申裝日期超過1個月。")
        ToolTip2.SetToolTip(ButtonS1, "繳費、授權期限狀況。")
        ToolTip2.SetToolTip(ButtonS2, "授權電數量、連線登入電腦數量狀況。")
        ToolTip2.SetToolTip(Button5, "若您有付費購買客制功能，而EzTooL告知您已完工；按此即可取得您付費購買的功能。")
        Try

            Me.Icon = AppFromIcon()
            SetFontSize(Me)
            Labelconn.Text = PubMSCompQty

            ' A failed open is turned into a raised error carrying ErrMsg_m, so the outer Catch
            ' shows it and closes the form.
            If Not OpenDB(AdoTmp, ErrMsg_m, AdoAccess_ConnStr) Then
                Err.Description = ErrMsg_m
                Err.Raise(1)
            End If


            ' The TBA106 count has its own Try, so any failure becomes "0". That zero later locks
            ' both transfer buttons at the aH check.
            Try
                sqls.Clear()
                sqls.AppendLine(" select count(*) as count1 from TBA106")
                aH = Fun_Days.Fun_GetData(AdoTmp, sqls.ToString, False)
            Catch ex As Exception
                aH = "0"
            End Try
            sqls.Clear()
            sqls.AppendLine(" select count(*) as count1 from TBB009")
            a1 = Fun_Days.Fun_GetData(AdoTmp, sqls.ToString, False)

            sqls.Clear()
            sqls.AppendLine(" select count(*) as count1 from TBA037")
            a2 = Fun_Days.Fun_GetData(AdoTmp, sqls.ToString, False)

            sqls.Clear()
            sqls.AppendLine(" select count(*) as count1 from TBA011")
            apro = Fun_Days.Fun_GetData(AdoTmp, sqls.ToString, False)

            sqls.Clear()
            ' When TBB009 is empty the expression yields an empty string, so a3 is blank and is
            ' replaced later by the 1900/01/01 sentinel.
            sqls.AppendLine(" select iif(isnull(max(C01)),'',max(C01)) as date1 from TBB009 ")
            a3 = Fun_Days.Fun_GetData(AdoTmp, sqls.ToString, False).Trim


            ' One row with four columns (s1, s2, spro, s3), giving the same four figures as the
            ' separate queries above.
            sqls1 = "select (select count(*) as count1 from TBB009) as s1,(select count(*) as count1 from TBA037) as s2,(select count(*) as count1 from TBA011) as spro,(select isnull(max(C01),'') as date1 from TBB009) as s3"
            ' Sums the monthly price of modules bought with 購買方式='1' whose expiry is at most 10
            ' days from today. Already-expired modules are included too: an expiry 3 days ago
            ' gives -3, which is still <= 10.
            sqls2 = "Select isnull(sum(b.月租定價), 0)"
            sqls2 = sqls2 + " from Telbevia.dbo.EZ用戶模組 a left join Telbevia.dbo.EZ系統模組 b on a.模組代碼=b.模組代碼"
            sqls2 = sqls2 + " where datediff(day,CONVERT(varchar(10),getdate(),111),a.使用期限)<=10"
            sqls2 = sqls2 + $" and 購買方式='1' and 申裝帳號={SqlInsert(PubMSCompUser, False)}"
            ' One row: s4 is the count of rows with 有效='Y' for this company account, s5 is the
            ' total 費用 where 授權期限 is before 2999/12/31, and s6 is the sqls2 sum embedded as a
            ' subquery.
            sqls3 = "select (select count(*) as countx from telbevia.dbo.EZ授權電腦 where 企業帳號=" & SqlInsert(PubMSCompUser, False) & " and 有效='Y') as s4,"
            sqls3 = sqls3 + "(select isnull(sum(費用),0) from telbevia.dbo.EZ申裝資料 where 授權期限<'2999/12/31' and 申裝帳號=" & SqlInsert(PubMSCompUser, False) & ") as s5,"
            sqls3 = sqls3 + "(" & sqls2 & ") as s6"
            Dim dt1 As New DataTable
            Dim dt2 As New DataTable
            ' And, not AndAlso, so both queries run even when the first fails. Here s5 gets only
            ' the suffix added and s6 is ignored, whereas Button6 adds s6 into s5. s5 is not
            ' written to any label in this method.
            If Fun_Days.Fun_GetData(Fun_Days.AdoConn1, sqls1, dt1, False) And Fun_Days.Fun_GetData(AdoSer, sqls3, dt2, False) Then
                s1 = dt1.Rows(0)("s1").ToString.Trim
                s2 = dt1.Rows(0)("s2").ToString.Trim
                spro = dt1.Rows(0)("spro").ToString.Trim
                s3 = dt1.Rows(0)("s3").ToString.Trim
                s4 = dt2.Rows(0)("s4").ToString.Trim
                s5 = dt2.Rows(0)("s5").ToString.Trim + "  /  月"
            Else
                MsgBox_fw("無法取得主機資料，請至官網連繫我們。", , "")
                ' Close only requests closing; Load keeps running through the label and button
                ' checks below.
                Me.Close()
            End If

            ' Checking ButtonS1 raises CheckedChanged, which shows PanelS1 and lays out the button
            ' stack.
            ButtonS1.Checked = True
            Labela1.Text = a1
            Labela2.Text = a2
            Labelapro.Text = apro
            Labela3.Text = a3
            Labels1.Text = s1
            Labels2.Text = s2

            Labelspro.Text = spro
            Labels3.Text = s3
            Labelconn1.Text = s4

            ' The same figures are copied into a second set of labels.
            Labela11.Text = a1
            Labela22.Text = a2
            Labelapro1.Text = apro
            Labela33.Text = a3
            Labels11.Text = s1
            Labels22.Text = s2
            Labelspro1.Text = spro
            Labels33.Text = s3

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
            Me.Close()
        Finally
            dt.Dispose()
        End Try

        ' Blank dates become the 1900/01/01 sentinel, so the emptiness tests compare against it
        ' and Convert.ToDateTime below gets a parseable value.
        If a3.Trim = "" Then a3 = "1900/01/01"
        If s3.Trim = "" Then s3 = "1900/01/01"

        ' 不能轉的狀況
        ' 1.單機沒資料轉
        ' 2.某項資料 企業版 > 單機版
        ' 3.轉入一個月後


        If Convert.ToInt32(a1) = 0 And Convert.ToInt32(a2) = 0 And Convert.ToInt32(apro) = 0 And a3.Trim = "1900/01/01" Then
            ' Transfer-in is locked when the local side is empty: all three counts are zero and
            ' the date is still the sentinel.
            Button4.Text = fw("無資料可轉入")
            Button4.Enabled = False
        End If

        ' Transfer-out is locked when the server side is empty by the same rule.
        If Convert.ToInt32(s1) = 0 And Convert.ToInt32(s2) = 0 And Convert.ToInt32(spro) = 0 And s3.Trim = "1900/01/01" Then
            Button1.Text = fw("無資料可轉出")
            Button1.Enabled = False
        End If

        ' Transfer-in stays open only if every local count is at least the server count and the
        ' local date is not earlier. For example, a1=120 and s1=130 falls into the Else branch and
        ' locks Button4, even if the other figures are higher.
        If Convert.ToInt32(a1) >= Convert.ToInt32(s1) And Convert.ToInt32(a2) >= Convert.ToInt32(s2) And Convert.ToInt32(apro) >= Convert.ToInt32(spro) And Convert.ToDateTime(a3) >= Convert.ToDateTime(s3) Then
        Else
            Button4.Text = fw("己轉入資料，無需再轉")
            Button4.Enabled = False
        End If

        ' This check runs after the others, so for a zero TBA106 count its text overrides any
        ' earlier label on Button4 and also locks Button1.
        If CDBL_X(aH) = 0 Then
            Button4.Text = fw("據點為0，無法轉檔")
            Button4.Enabled = False
            Button1.Text = fw("據點為0，無法轉檔")
            Button1.Enabled = False
        End If

        If s_4 Then ' 重要操作必須再一次輸入密碼
            ButtonS4.Checked = True
        End If

        ' ButtonS5 and its panel are offered only when pub_convert_single is "Y".
        If pub_convert_single = "Y" Then
            ButtonS5.Visible = True
        Else
            ButtonS5.Visible = False
        End If

        ms_ttf(Me, "微軟正黑體")
        If PuUC06 <> "Y" Then
            LinkLabel7.Enabled = False
        End If

        ' Button7 replaces Button1 when transfer-out is locked. It opens the same conversion form,
        ' but without the empty-data check and with CheckBox1 hidden.
        If Button1.Enabled = False Then
            Button7.Visible = True
        Else
            Button7.Visible = False
        End If


        ' Both ID boxes are display-only and shown in LockColor.
        txtTit.Text = PubMyID
        Me.txtTit2.Text = Pub_ckeyIDF
        txtTit.BackColor = LockColor
        txtTit2.BackColor = LockColor
        txtTit.ReadOnly = True
        txtTit2.ReadOnly = True


        ' LinkLabel9 takes LinkLabel7's position on the form.
        LinkLabel9.Location = LinkLabel7.Location
        ' The PIN link is shown only when PubMSComp_OPENGOV equals 51.
        If PubMSComp_OPENGOV = 51 Then
            LinkLabel_PIN.Visible = True
        Else
            LinkLabel_PIN.Visible = False
        End If

    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Opens the enterprise login page with the company user and computer name in the query string.
    ''' If the first browser executable cannot be started, a second one is tried, and a failure
    ''' there is swallowed.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim OPENok As Boolean = False
        Try
            Process.Start("chrome.exe", pubhttpMain & "EnterpriseLogin.aspx?busid=" & PubMSCompUser & "&cuname=" & My.Computer.Name)
            OPENok = True
        Catch ex As Exception
            OPENok = False
        End Try
        If Not OPENok Then
            Try
                Process.Start("Iexplore.exe", pubhttpMain & "EnterpriseLogin.aspx?busid=" & PubMSCompUser & "&cuname=" & My.Computer.Name)
            Catch ex As Exception
                OPENok = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Re-validates at click time, because Label10 also routes here. Checks run in order and the
    ''' first failing one shows its message and returns: the one-month limit (only when the server
    ''' already has data), an empty local side, each count, and finally the date.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If a3.Trim = "" Then a3 = "1900/01/01"
        If s3.Trim = "" Then s3 = "1900/01/01"

        '不能轉的狀況
        ' 1.單機沒資料轉
        ' 2.某項資料 企業版 > 單機版
        ' 3.轉入一個月後


        '第一個條件，有目前電腦日期減申裝日為三十一天以上，企業版，只要有資料者，則無法轉資料
        If Convert.ToInt32(s1) = 0 And Convert.ToInt32(s2) = 0 And Convert.ToInt32(spro) = 0 And s3.Trim = "1900/01/01" Then
        Else
            ' A gap of 32 days or more between PubMSCompDayFirst and PubMSserDAY blocks the
            ' transfer; a gap of exactly 31 days still passes.
            If DateDiff(DateInterval.Day, Convert.ToDateTime(PubMSCompDayFirst), Convert.ToDateTime(PubMSserDAY)) > 31 Then
                MsgBox_fw("您已經轉過資料，且申裝日期已超過1個月，無法轉換資料，如果尚需轉資料，請至官網來信洽詢", , "")
                Exit Sub
            End If
        End If

        If Convert.ToInt32(a1) = 0 And Convert.ToInt32(a2) = 0 And Convert.ToInt32(apro) = 0 And a3.Trim = "1900/01/01" Then
            MsgBox_fw(Pub_Ver & "的交易顧客商品資料皆為0，無法轉入", , "")
            Exit Sub
        End If

        ' Each table is compared separately, so the message names the first item whose local count
        ' is below the server's.
        If Convert.ToInt32(a1) < Convert.ToInt32(s1) Then
            MsgBox_fw(Pub_Ver & "的交易資料筆數小於企業版，無法轉入", , "")
            Exit Sub
        End If

        If Convert.ToInt32(a2) < Convert.ToInt32(s2) Then
            MsgBox_fw(Pub_Ver & "的顧客資料筆數小於企業版，無法轉入", , "")
            Exit Sub
        End If

        If Convert.ToInt32(apro) < Convert.ToInt32(spro) Then
            MsgBox_fw(Pub_Ver & "的商品資料筆數小於企業版，無法轉入", , "")
            Exit Sub
        End If

        If Convert.ToDateTime(a3) < Convert.ToDateTime(s3) Then
            MsgBox_fw(Pub_Ver & "的最後交易日小於企業版，無法轉入", , "")
            Exit Sub
        End If


        ' Only after every check passes is the transfer form shown modally; it is then closed and
        ' disposed.
        Dim f As New frmMainAsToMS
        f.ShowDialog()
        f.Close()
        f.Dispose()

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens help topic "0-2".
        frmHelp.gHelp("0-2", "", "")
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Nothing happens unless EZCuSys.exe is already in the startup folder.
        If System.IO.File.Exists(Application.StartupPath & "\EZCuSys.exe") Then
            If MsgBox_fw("系統內已有您專屬的客制功能，是否需要再一次取得?", vbYesNo, "") = vbYes Then
                ' Starts the update program, then shuts this application down through END1,
                ' because the message says a restart is required.
                prvfunLoadExe("DorroViaCuUp", "")
                MsgBox_fw("系統即將關閉，請關閉後自行重新啟動。" + strNewLine + strNewLine + "PS.【取得客制功能】系統需重新啟動。", , "")
                ' 重開 
                END1(False, "", Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the frmSqlMode dialog closes, re-queries the server figures so the s-fields reflect
    ''' any change. Unlike Load, s5 becomes the numeric sum of s5 and s6 plus the suffix: s5=1200
    ''' and s6=300 give "1500  /  月". The labels are not refreshed here.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Dim sqls As New StringBuilder
        Dim m As New frmSqlMode
        m.ShowDialog()
        m.Close()
        m.Dispose()

        Dim sqls2 As String
        sqls2 = "Select isnull(sum(b.月租定價), 0)"
        sqls2 = sqls2 + " from Telbevia.dbo.EZ用戶模組 a left join Telbevia.dbo.EZ系統模組 b on a.模組代碼=b.模組代碼"
        sqls2 = sqls2 + " where datediff(day,CONVERT(varchar(10),getdate(),111),a.使用期限)<=10"
        sqls2 = sqls2 + $" and 購買方式='1' and 申裝帳號={SqlInsert(PubMSCompUser, False)}"
        Dim sqls1 As String = "select (select count(*) as count1 from TBB009) as s1,(select count(*) as count1 from TBA037) as s2,(select count(*) as count1 from TBA011) as spro,(select isnull(max(C01),'') as date1 from TBB009) as s3"
        Dim sqls3 As String = "select (select count(*) as countx from telbevia.dbo.EZ授權電腦 where 企業帳號=" & SqlInsert(PubMSCompUser, False) & " and 有效='Y' ) as s4,"
        sqls3 = sqls3 + "(select isnull(sum(費用),0) from telbevia.dbo.EZ申裝資料 where 授權期限<'2999/12/31' and 申裝帳號=" & SqlInsert(PubMSCompUser, False) & ") as s5,"
        sqls3 = sqls3 + "(" & sqls2 & ") as s6"

        sqls.Clear()
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        If Fun_Days.Fun_GetData(Fun_Days.AdoConn1, sqls1, dt1, False) And Fun_Days.Fun_GetData(AdoSer, sqls3, dt2, False) Then
            s1 = dt1.Rows(0)("s1").ToString.Trim
            s2 = dt1.Rows(0)("s2").ToString.Trim
            spro = dt1.Rows(0)("spro").ToString.Trim
            s3 = dt1.Rows(0)("s3").ToString.Trim
            s4 = dt2.Rows(0)("s4").ToString.Trim
            s5 = CDbl(dt2.Rows(0)("s5").ToString.Trim) + CDbl(dt2.Rows(0)("s6").ToString.Trim) & "  /  月"
        Else
            MsgBox_fw("無法取得主機資料，請至官網連繫我們。", , "")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Hides all five panels, then shows the one numbered INT1; any value outside 1 to 5 leaves
    ''' every panel hidden.
    ''' </summary>
    Sub VISSUB(ByVal INT1 As Integer)
        PanelS1.Visible = False
        PanelS2.Visible = False
        PanelS3.Visible = False
        PanelS4.Visible = False
        PanelS5.Visible = False


        Select Case INT1
            Case 1
                PanelS1.Visible = True
            Case 2
                PanelS2.Visible = True
            Case 3
                PanelS3.Visible = True
            Case 4
                PanelS4.Visible = True
            Case 5
                PanelS5.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Aligns all buttons to ButtonS1's Left and stacks them top to bottom, placing the chosen
    ''' button's panel directly under that button and pushing the later buttons below it. For
    ''' ButtonS3, PanelS3.Top is ButtonS3's bottom and ButtonS4 starts at PanelS3's bottom. In the
    ''' ButtonS1 case, ButtonS2 starts under PanelS1 without moving PanelS1 itself.
    ''' </summary>
    Sub DIMSUB(ByRef ck1 As RadioButton)
        ButtonS2.Left = ButtonS1.Left
        ButtonS3.Left = ButtonS1.Left
        ButtonS4.Left = ButtonS1.Left
        ButtonS5.Left = ButtonS1.Left
        PanelS5.Left = PanelS1.Left
        Select Case ck1.Name
            Case "ButtonS1"
                ButtonS2.Top = PanelS1.Top + PanelS1.Height
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
                ButtonS4.Top = ButtonS3.Top + ButtonS3.Height
                ButtonS5.Top = ButtonS4.Top + ButtonS4.Height
            Case "ButtonS2"
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                PanelS2.Top = ButtonS2.Top + ButtonS2.Height
                ButtonS3.Top = PanelS2.Top + PanelS2.Height
                ButtonS4.Top = ButtonS3.Top + ButtonS3.Height
                ButtonS5.Top = ButtonS4.Top + ButtonS4.Height
            Case "ButtonS3"
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
                PanelS3.Top = ButtonS3.Top + ButtonS3.Height
                ButtonS4.Top = PanelS3.Top + PanelS3.Height
                ButtonS5.Top = ButtonS4.Top + ButtonS4.Height
            Case "ButtonS4"
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
                ButtonS4.Top = ButtonS3.Top + ButtonS3.Height
                PanelS4.Top = ButtonS4.Top + ButtonS4.Height
                ButtonS5.Top = PanelS4.Top + PanelS4.Height
            Case "ButtonS5"
                ButtonS2.Top = ButtonS1.Top + ButtonS1.Height
                ButtonS3.Top = ButtonS2.Top + ButtonS2.Height
                ButtonS4.Top = ButtonS3.Top + ButtonS3.Height
                ButtonS5.Top = ButtonS4.Top + ButtonS4.Height
                PanelS5.Top = ButtonS5.Top + ButtonS5.Height
        End Select

    End Sub

    ''' <summary>
    ''' Shared by all five radio buttons. CheckedChanged fires for both the button losing and the
    ''' button gaining the check, so layout is redone only for the one whose Checked is now True.
    ''' </summary>
    Private Sub ButtonS2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ButtonS4.CheckedChanged, ButtonS3.CheckedChanged, ButtonS2.CheckedChanged, ButtonS1.CheckedChanged, ButtonS5.CheckedChanged

        If ButtonS1.Checked = True Then
            VISSUB(1)
        ElseIf ButtonS2.Checked = True Then
            VISSUB(2)
        ElseIf ButtonS3.Checked = True Then
            VISSUB(3)
        ElseIf ButtonS4.Checked = True Then
            VISSUB(4)
        ElseIf ButtonS5.Checked = True Then
            VISSUB(5)
        End If

        Dim r As System.Windows.Forms.RadioButton = CType(sender, System.Windows.Forms.RadioButton)
        If r.Checked Then
            DIMSUB(r)
        End If
    End Sub

    Private Sub Label10_Click(sender As System.Object, e As System.EventArgs) Handles Label10.Click
        ' Forwards to the Button4 handler so a click on the label goes through the same checks.
        Button4_Click(Button4, System.EventArgs.Empty)
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' When TV.exe is missing from Apppath it is downloaded first, and it is started only if
        ' the download dialog returns True.
        If Not My.Computer.FileSystem.FileExists(Apppath + "\TV.exe") Then
            If frmDownTV.gHelp("TV", ".exe", "遠端控管下載中................", "", "", "", True, 0) Then
                Shell("TV ", AppWinStyle.NormalNoFocus)
            End If
        Else
            Shell("TV ", AppWinStyle.NormalNoFocus)
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        GetWeb(pubhttpMain & "EZfaq.aspx?Vid=H&cid=H1", False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Asks for confirmation first; the empty-server check runs only after the user agrees.
        If MsgBox_fw("※注意" & strNewLine2 &
                     "此動作會將您【企業版】的資料全部轉入至【" & pub_單Name & "】，" & strNewLine2 &
                     "並且移除您的【企業版】，若日後要申請【企業版】，必須重新申請。" & strNewLine2 &
                     "是否確定要轉換成【標準版】?", vbYesNo, "") = vbYes Then

            ' 1.單機沒資料轉
            ' 2.某項資料 企業版 > 單機版
            If Convert.ToInt32(s1) = 0 And Convert.ToInt32(s2) = 0 And Convert.ToInt32(spro) = 0 And s3.Trim = "1900/01/01" Then
                MsgBox_fw("企業版的交易顧客商品資料皆為0，無法轉出", , "")
                Exit Sub
            End If

            ' The conversion form is owned by this form and shown modally.
            Dim f As New frmMainMsToAs
            f.Owner = Me
            f.ShowDialog()
        End If
    End Sub

  
    Private Sub LinkLabel5_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        GetWeb(pubhttpMain & "TEAM.EXE", False)
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        ' Same confirmation as Button1, but without the empty-data check, and the conversion
        ' form's CheckBox1 is forced off and hidden.
        If MsgBox_fw("※注意" & strNewLine2 &
                       "此動作會將您【企業版】的資料全部轉入至【" & pub_單Name & "】，" & strNewLine2 &
                       "並且移除您的【企業版】，若日後要申請【企業版】，必須重新申請。" & strNewLine2 &
                       "是否確定要轉換成【標準版】?", vbYesNo, "") = vbYes Then
            Dim f As New frmMainMsToAs
            f.Owner = Me
            f.CheckBox1.Checked = False
            f.CheckBox1.Visible = False
            f.ShowDialog()
        End If
    End Sub

    Private Sub LinkLabel6_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        fun_AnyDesk_Start()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens a separate connection for the payment form and closes it in Finally, whether the
    ''' dialog succeeds or raises.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Dim tmpAdo As ClassMSDB = Nothing
        Dim ErrMsg_m As String = ""
        Try
            If Not OpenDB(tmpAdo, ErrMsg_m) Then
                Err.Description = ErrMsg_m
                Err.Raise(1)
            Else
                frmSQLModeSHOP.gHelp(tmpAdo)
            End If
        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)
        Finally
            If tmpAdo IsNot Nothing Then
                tmpAdo.Close()
            End If
        End Try
    End Sub

    Private Sub LinkLabel8_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        prvfunLoadExe("ElraLio", "")
        END1(False, "", Nothing)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The input is read as an IP address when it contains a dot, and as a system ID otherwise.
        ' Single quotes are doubled before the text is placed in SQL.
        Dim sqlstr As String = ""
        If TextBox1.Text = "" Then
            MsgBox_fw("請勿空白", , "")
            Exit Sub
        End If
        If InStr(TextBox1.Text, ".") <> 0 Then
            ' Deleting before inserting means re-entering the same IP replaces its tb01 row rather
            ' than adding a second one; the TP102 row for this company and IP is then removed.
            sqlstr = "delete telbevia.dbo.tb01 where C01='" & TextBox1.Text.Replace("'", "''") & "'"
            AdoSer.objCmd.CommandText = sqlstr
            AdoSer.objCmd.ExecuteNonQuery()

            sqlstr = "insert into telbevia.dbo.tb01 (C01,C02,C03) values('" & TextBox1.Text.Replace("'", "''") & "','" & PubMSCompUser.Replace("'", "''") & "',getdate())"
            AdoSer.objCmd.CommandText = sqlstr
            AdoSer.objCmd.ExecuteNonQuery()
            sqlstr = "delete ralsalioTooL.dbo.TP102  where C02='" & PubMSCompUser.Replace("'", "''") & "' and C05='" & TextBox1.Text.Replace("'", "''") & "'"
            AdoSer.objCmd.CommandText = sqlstr
            AdoSer.objCmd.ExecuteNonQuery()
            MsgBox_fw("成功授權，該IP可正常登入", , "")
        Else
            ' A system ID must be exactly 17 characters and begin with "20"; anything else is
            ' rejected before any SQL runs.
            If TextBox1.Text.Length <> 17 OrElse TextBox1.Text.Substring(0, 2) <> "20" Then
                MsgBox_fw("系統ID輸入錯誤，請輸入17碼系統ID", , "")
                Exit Sub
            End If
            ' Any error from the tb01c insert is ignored, so the TP102 delete still runs.
            Try
                sqlstr = "insert into telbevia.dbo.tb01c (C01,C02) "
                sqlstr = sqlstr + " Values('" & TextBox1.Text.Replace("'", "''") & "','" & PubMSCompUser.Replace("'", "''") & "')"
                AdoSer.objCmd.CommandText = sqlstr
                AdoSer.objCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                sqlstr = "delete ralsalioTooL.dbo.TP102 "
                sqlstr = sqlstr + "  where C02='" & TextBox1.Text.Replace("'", "''") & "'"
                AdoSer.objCmd.CommandText = sqlstr
                AdoSer.objCmd.ExecuteNonQuery()

                ' The success message appears only when the TP102 delete completed without an
                ' exception.
                MsgBox_fw("成功授權，該系統ID可正常登入", , "")

            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub LinkLabel9_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        ' The authorization letter form is shown modally and owned by this form.
        Dim fr As New frmAuthorizationLetter
        fr.Owner = Me
        fr.ShowDialog()
    End Sub

    Private Sub LinkLabel_PIN_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_PIN.LinkClicked
        Dim ErrMsg As String = ""
        Dim mAdoTmp As EZTSlogic.ClassMSDB = Nothing
        ' The error is raised before the Try below, so this method does not handle it.
        If Not OpenDB(mAdoTmp, ErrMsg) Then
            Err.Description = ErrMsg
            Err.Raise(1)
            Exit Sub
        End If
        Dim frSQLMode1 As New EZTDLL.frmSQLMode1
        Dim strerr As String = ""
        Try
            strerr = errMessage_x

            ' When no list is set, it defaults to PubMyID wrapped in single quotes.
            If pin_a04_string = "" Then
                pin_a04_string = "'" & PubMyID & "'"
            End If

            If Pub_PUC743_END = "" And PuC743 <> "" Then
                ' The end date is computed once, as PuC743 plus Pub_ACCESS_BUY_MONTH days. A value
                ' of 30 gives a date 30 days after PuC743, formatted yyyy/MM/dd.
                Pub_PUC743_END = FormatDay(DateAdd(DateInterval.Day, Pub_ACCESS_BUY_MONTH, CDate(PuC743)), "yyyy/MM/dd")
            End If
            frSQLMode1.gHelp(mAdoTmp, PubDBType, strerr, PubMSCompUser, PuC743, Pub_PUC743_END, PubMyID, pub_開放評價, PUB_HAIRnetOptionC04, pin_a04_string)
            frSQLMode1.Close()
            frSQLMode1.Dispose()
        Catch ex As Exception
            ' Shows strerr, which was copied from errMessage_x before the call, rather than the
            ' exception's own message.
            MsgBox_fw(strerr, , "") : Exit Sub
        End Try

    End Sub

End Class
