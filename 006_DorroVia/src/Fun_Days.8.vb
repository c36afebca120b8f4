' Builds HTML notification mails from a template file, queues them as rows in shared mail tables,
' and restyles WinForms controls for font, colour and DPI. funReadySendMail drives the mail path.
' It picks a template and loads it with funGetBodyhtm, fills the placeholder tokens through
' subSetBody, then passes the finished body to sub_mail_tb_Rows_Add. That method appends to
' mail_tb or mail_tbtemp under a lock. getMailSet separately unpacks a pipe-delimited sender
' setting into its parts. ImeSet walks a form's top-level controls, while FindSubControl_ttf
' recurses through a control tree and gives childless controls most of its restyling.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.IO
Imports vb = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports EZInvoice
Imports System.Drawing.Printing
Imports EINV.SDK
Imports EINV.SDK.DataFormat
Imports EINV.SDK.Model.Response
Imports EINV.SDK.Model.JwtResponse

Partial Module Fun_Days

    ''' <summary>
    ''' Returns True when the body was built and queued (or, in test mode, handed back), and False
    ''' with the exception text in msgxx otherwise. arrSendInfo is read by position: 0 title, 2–4
    ''' sender account fields, 5 recipient, 6–7 attachment paths, 8 delete flag; index 1 is not
    ''' read. bolShowDt picks the detail-table template and decides which arrays subSetBody needs.
    ''' </summary>
    Public Function funReadySendMail(ByRef arrSendInfo() As String, ByRef arrhead() As String, ByRef arrBody() As String, ByRef arrEnd() As String, ByRef arrDtTit() As String, ByRef dt As DataTable, ByRef msgxx As String, Optional bolShowDt As Boolean = False, Optional bolShowSys As Boolean = True, _
                                     Optional bolShowTotal As Boolean = True, Optional have_pic As Boolean = False, Optional bolBCC As Boolean = False, Optional bolTest As Boolean = False, Optional batch1 As Boolean = False) As Boolean
        Try
            Dim filename As String = ""
            Dim strBody As String = ""
            '讀取html
            '--------
            If bolShowDt Then
                ' The template path has no extension; the file is opened exactly as named under
                ' the application folder's htm directory.
                filename = Apppath & "\htm\Pub_style_D"
            Else
                filename = Apppath & "\htm\Pub_style"
            End If

            ' If the file can't be read, a message box appears and the body comes back empty, yet
            ' placeholder replacement still runs on it and a mail row is still queued.
            strBody = funGetBodyhtm(filename)

            '依預設代碼取代
            subSetBody(strBody, arrhead, arrBody, arrEnd, arrDtTit, dt, bolShowSys, bolShowDt, bolShowTotal, have_pic)
            '--------
            If bolTest = False Then
                '新增内容
                sub_mail_tb_Rows_Add(arrSendInfo(0), strBody, _
                               arrSendInfo(2), _
                               arrSendInfo(3), _
                               arrSendInfo(4), arrSendInfo(5), _
                               arrSendInfo(6), _
                               arrSendInfo(7), arrSendInfo(8), batch1)
            Else
                ' In test mode nothing is queued; the filled HTML goes back to the caller through
                ' arrBody(0), overwriting the first body line.
                arrBody(0) = strBody
            End If

            ' This copy step runs whether or not bolTest is set, so a test call with bolBCC still
            ' queues mail rows.
            If bolBCC Then
                '再送密件副本給系統用email
                Dim tmpdt As New DataTable
                ' Queues one extra mail per distinct address in TBBEMAILIN, each with the same
                ' body, sender and attachments as the main one; only the recipient (slot 5) is
                ' swapped.
                Fun_GetData(AdoConn1, "select distinct C01 from TBBEMAILIN", tmpdt, False)
                If tmpdt.Rows.Count > 0 Then
                    For ix1 As Integer = 0 To tmpdt.Rows.Count - 1
                        sub_mail_tb_Rows_Add(arrSendInfo(0), strBody, _
                               arrSendInfo(2), _
                               arrSendInfo(3), _
                               arrSendInfo(4), tmpdt.Rows(ix1).Item(0).ToString.Trim, _
                               arrSendInfo(6), _
                               arrSendInfo(7), arrSendInfo(8), batch1)
                    Next ix1
                End If
            End If
        Catch ex As Exception
            ' Err.Description reflects the exception just caught, so msgxx carries its message.
            msgxx = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Splits strSet on "|" and assigns fields by position: 0 address, 1 user ID, 2 password, 3
    ''' sender name, 4 send flag. Fields past the end of the string leave their ByRef outputs
    ''' untouched, so callers should preset them. Example: "a@x|u1|pw||1" sets strUSN to
    ''' PubMSCompName because field 3 is empty, and bolEzSend to True via CBool("1"). A field 4 that
    ''' is neither boolean nor numeric makes CBool throw, and nothing here catches it.
    ''' </summary>
    Public Sub getMailSet(ByVal strSet As String, ByRef strEmail As String, ByRef strUID As String, ByRef strUPW As String, ByRef strUSN As String, ByRef bolEzSend As Boolean)
        '讀取寄件資訊
        Dim arr_MailSet() As String
        arr_MailSet = Split(strSet, "|")
        For j As Integer = 0 To UBound(arr_MailSet)
            ' j is an Integer matched against string cases; Option Strict Off converts them, so j
            ' = 0 matches "0".
            Select Case j
                Case "0"
                    strEmail = arr_MailSet(j)
                Case "1"
                    strUID = arr_MailSet(j)
                Case "2"
                    strUPW = arr_MailSet(j)
                Case "3"
                    If arr_MailSet(j) = "" Then
                        strUSN = PubMSCompName
                    Else
                        strUSN = arr_MailSet(j)
                    End If
                Case "4"
                    bolEzSend = CBool(arr_MailSet(j))
            End Select
        Next
    End Sub

    '加入寄信記錄
    Public Sub sub_mail_tb_Rows_Add(ByVal strTit As String, _
                                    ByVal strBody As String, _
                                    ByVal UserEmail As String, _
                                    ByVal UserPW As String, _
                                    ByVal UserSendName As String, _
                                    ByVal sendMail As String, _
                                    ByVal strFilePath As String, _
                                    ByVal strFilePath2 As String, _
                                    ByVal del_file As String, _
           Optional ByVal batch1 As Boolean = False)
        ' batch1 routes the row to mail_tbtemp instead of mail_tb; both tables must already have
        ' the nine named columns or the assignment throws. Each table is locked while its row is
        ' built and added, so callers queueing through this method don't add to the same table at
        ' once.
        If batch1 Then
            SyncLock mail_tbtemp
                Dim dr As DataRow = mail_tbtemp.NewRow()
                dr("strTit") = strTit
                dr("strBody") = strBody
                dr("txtEmail") = UserEmail
                dr("txtUPW") = UserPW
                dr("txtUSN") = UserSendName
                dr("strMail") = sendMail
                dr("strFilePath") = strFilePath
                dr("strFilePath2") = strFilePath2
                dr("del_file") = del_file
                mail_tbtemp.Rows.Add(dr)
            End SyncLock
        Else
            SyncLock mail_tb
                Dim dr As DataRow = mail_tb.NewRow()
                dr("strTit") = strTit
                dr("strBody") = strBody
                dr("txtEmail") = UserEmail
                dr("txtUPW") = UserPW
                dr("txtUSN") = UserSendName
                dr("strMail") = sendMail
                dr("strFilePath") = strFilePath
                dr("strFilePath2") = strFilePath2
                dr("del_file") = del_file
                mail_tb.Rows.Add(dr)
            End SyncLock
        End If
    End Sub

    '讀取HTML的String資料
    Public Function funGetBodyhtm(ByVal filename As String) As String
        ' Starting from "" means a failed read returns whatever text was gathered before the
        ' error, possibly nothing.
        funGetBodyhtm = ""
        Try
            ' 讀檔
            Dim objReader As New System.IO.StreamReader(filename, System.Text.Encoding.Default)
            Do While objReader.EndOfStream <> True
                ' ReadLine strips line breaks and nothing adds them back, so lines are joined end
                ' to end; markup or words split across lines get glued together.
                funGetBodyhtm = funGetBodyhtm & objReader.ReadLine
            Loop
            objReader.Close()
            objReader.Dispose()
        Catch ex As Exception
            ' Errors are shown to the user rather than rethrown, so funReadySendMail can't tell a
            ' missing template from an empty one.
            MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
        End Try

    End Function

    '內文替換成實際內容
    Public Sub subSetBody(ByRef strBody As String, ByRef arrhead() As String, ByRef arrBody() As String, ByRef arrEnd() As String, ByRef arrDtTit() As String, ByRef dt1 As DataTable, bolShowSys As Boolean, bolShowDt As Boolean, bolShowTotal As Boolean, Optional have_pic As Boolean = False)
        ' Replaces the template's € tokens with HTML, writing back through ByRef strBody. The
        ' detail branch reads arrhead(0..1), arrBody(0..3) and arrEnd(0..1); the plain branch
        ' reads only arrBody(0) and arrEnd(0..1). Line feeds in these texts become <br/>.
        Dim strTop As String = "" '內文第一段
        Dim strEnd As String = "" '內文第二段
        Dim tmpxi As Integer = 0
        ini_read("22", tmpxi)   '銷售行業；
        strTop = fw("<center>本系統由&nbsp;<a href=https://www.google.com.tw/search?q=DorroVia+ERP>DorroVia ERP</a>&nbsp;提供；全台好評第一</center>") '預設第一段資料
        Dim strsys As String = fw("此信件為系統自動發送，請勿直接回覆。") '預設系統提示資料
        '--------
        If bolShowSys Then
            strsys = fw("此信件為系統自動發送，請勿直接回覆。")
        Else
            ' With bolShowSys off, €13 is cleared and the no-reply notice is dropped.
            strsys = ""
        End If

        '內文第一段
        strBody = strBody.Replace("€99", strTop)
        '內文第二段
        strBody = strBody.Replace("€200", strEnd)

        ' €99 and €200 are replaced above before any shorter token; if €9 ran first it would eat
        ' the start of €99 and leave a stray 9. strEnd is empty, so €200 is simply removed.
        If bolShowDt = True Then
            strBody = strBody.Replace("€3", arrhead(0).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€4", arrhead(1).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€5", arrBody(0).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€6", arrBody(1).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€7", arrBody(2).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€8", arrBody(3).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€11", arrEnd(0).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€12", arrEnd(1).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€13", strsys)

            ' strtmp0 builds the whole detail table that finally replaces €9; one outer table
            ' holds a nested block for the header and for each data row.
            Dim strtmp0 = "<table cellspacing=0 cellpadding=0 width=100% style='padding:0;margin:0'>"
            Dim strtmp1 = ""
            Dim strtmp2 = ""
            Dim strtmp3 = ""
            Dim strtmp4 = ""
            Dim strtmp5 = ""
            Dim strtmp6 = ""
            Dim strtmp7 = ""
            Dim strtmp8 = ""
            Dim strtmp9 = ""
            Dim strtmp10 = ""
            Dim strtmp11 = ""
            Dim ix1 As Integer = 10
            Dim ix2 As Integer = 2 '總欄位數
            Dim tmpstr1 As String = ""
            ' ix2 is the column count. Worked example: 4 titles give ix2 = 4 and ix1 = 60/3 = 20,
            ' so the 40% first column plus three 20% columns fill 100%. With 8 titles, 60/7 ≈ 8.57
            ' becomes 9 on assignment to Integer, and the widths add up to 103%.
            ix2 = UBound(arrDtTit) + 1
            ix1 = 60 / (ix2 - 1)        '60是好扣減的%數值，總寬60%才能去掉兩邊空白然後寬度為100%

            tmpstr1 = "'>"
            ' strtmp1 and strtmp6 open and close two nested tables with fixed side-padding cells;
            ' every header and row block must sit between this pair or the markup goes unbalanced.
            strtmp1 = "<tr><td width=2.673%>&nbsp;</td><td><table cellspacing=0 cellpadding=0 width=100% style='padding:0;margin:0'><tr>" & _
                                "<td width=3.546%>&nbsp;</td><td><table cellspacing=0 cellpadding=0 width=100% style='padding:0;margin:0'>" ' 用來存放暫時字串
            ' strtmp2 and strtmp5 are blank 8px spacer rows, strtmp3 a dotted top rule and strtmp4
            ' a dotted bottom rule. strtmp8 is a full-width caption row, strtmp9 the 40% first
            ' cell, strtmp10 middle cells with a right border and strtmp11 the last cell without
            ' one. strtmp8–11 leave their style attribute open so tmpstr1 can add to it and close
            ' the tag.
            strtmp2 = "<tr><td width=100% height=8 colspan=" & ix2 & " style='font-size:8px;line-height:8px'>&nbsp;</td></tr>"
            strtmp3 = "<tr><td width=100% height=8 colspan=" & ix2 & " style='border-top:1px dotted #999;font-size:8px;line-height:8px'>&nbsp;</td></tr>"
            strtmp8 = "<tr><td height=17 colspan=" & ix2 & " style='color:#999;font-size:1.08em;padding:0;margin:0"
            strtmp9 = "<tr><td  width=40% colspan=0 dir=ltr style='border-right:1px dotted #999;color:#333;font-size:1.33em;padding:0;margin:0"
            strtmp10 = "<td  width=" & ix1 & "% style='border-right:1px dotted #999;color:#333;font-size:1.33em;text-align:center;padding:0; margin:0"
            strtmp11 = "<td  width=" & ix1 & "% style='color:#333;font-size:1.33em;text-align:center;padding:0;margin:0"
            strtmp4 = "<tr><td width=100% height=8 colspan=" & ix2 & " style='border-bottom:1px dotted #999;font-size:8px;line-height:8px'>&nbsp;</td></tr>"
            strtmp5 = "<tr><td width=100% height=8 colspan=" & ix2 & " style='font-size:8px;line-height:8px'>&nbsp;</td></tr>"
            strtmp6 = "</table></td><td width=3.546%>&nbsp;</td></tr></table></td><td width=2.673%>&nbsp;</td></tr>" ' 用來存放暫時字串

            strtmp7 = strtmp7 & strtmp1

            ' The header starts with an empty caption row, giving it the same
            ' caption-row-then-cells shape as each data row below.
            strtmp7 = strtmp7 & strtmp8 & tmpstr1 & "&nbsp;</td></tr>"

            ' The first title uses the 40% cell, the last closes the row, and any in between
            ' become middle cells.
            For ix3 As Integer = 0 To UBound(arrDtTit)
                If ix3 = 0 Then
                    strtmp7 = strtmp7 & strtmp9 & tmpstr1 & arrDtTit(ix3) & "</td>"
                ElseIf ix3 <> UBound(arrDtTit) Then
                    strtmp7 = strtmp7 & strtmp10 & tmpstr1 & arrDtTit(ix3) & "</td>"
                Else
                    strtmp7 = strtmp7 & strtmp11 & tmpstr1 & arrDtTit(ix3) & "</td></tr>"
                End If
            Next

            strtmp7 = strtmp7 & strtmp4 & strtmp6

            strtmp0 = strtmp0 & strtmp7
            For ix4 As Integer = 0 To dt1.Rows.Count - 1 '畫欄位
                ' Even-indexed rows (0, 2, 4…) get a pale background; tmpstr1 is reused to close
                ' each open style attribute in the row.
                If ix4 Mod 2 = 0 Then
                    tmpstr1 = ";background-color:#fcfcf9'>"
                Else
                    tmpstr1 = "'>"
                End If
                ' Rows are separated by plain spacers, but when bolShowTotal is set the last row
                ' gets a dotted top rule that marks it off as the total line.
                If ix4 <> dt1.Rows.Count - 1 Then
                    strtmp0 = strtmp0 & strtmp1 & strtmp2
                Else
                    If bolShowTotal = True Then
                        strtmp0 = strtmp0 & strtmp1 & strtmp3
                    Else
                        strtmp0 = strtmp0 & strtmp1 & strtmp2
                    End If
                End If

                Dim new_item As String = ""
                Dim new_des As String = ""

                ' Column 0 may hold "code@@note". Example: "A01@@red" gives new_item "A01" and
                ' new_des equal to the fw result for the summary label followed by "red"; "A01@@"
                ' leaves new_des empty, so no label is added. Without @@ the whole trimmed value
                ' is the item.
                If InStr(dt1.Rows(ix4).Item(0).ToString.Trim, "@@") <> 0 Then
                    new_item = Left(dt1.Rows(ix4).Item(0).ToString.Trim, dt1.Rows(ix4).Item(0).ToString.Trim.IndexOf("@@"))
                    new_des = dt1.Rows(ix4).Item(0).ToString.Trim.Remove(0, dt1.Rows(ix4).Item(0).ToString.Trim.IndexOf("@@") + 2)
                    If new_des <> "" Then new_des = Fun_frmAuto.fw("&nbsp;&nbsp;摘要:") & new_des
                Else
                    new_item = dt1.Rows(ix4).Item(0).ToString.Trim
                    new_des = ""
                End If

                If have_pic Then
                    ' The path is Apppath\Image\Item with the code appended directly, e.g. "A01"
                    ' checks "...\Image\ItemA01" with no separator or extension. When that file
                    ' exists, the code is wrapped in €itemS/€itemE tokens left in the HTML, and
                    ' the code appears again after <br>.
                    If My.Computer.FileSystem.FileExists(Apppath & "\Image\Item" & new_item) Then
                        strtmp0 = strtmp0 & strtmp8 & tmpstr1 & "€itemS" & new_item & "€itemE" & new_des & "<br>" & new_item & "</td></tr>"
                    Else
                        strtmp0 = strtmp0 & strtmp8 & tmpstr1 & new_item & new_des & "</td></tr>"
                    End If
                Else
                    strtmp0 = strtmp0 & strtmp8 & tmpstr1 & new_item & new_des & "</td></tr>"
                End If

                ' Cell k comes from column k+1 of dt1 because column 0 holds the item, so dt1
                ' needs at least UBound(arrDtTit)+2 columns.
                For ix7 As Integer = 0 To UBound(arrDtTit)
                    If ix7 = 0 Then
                        strtmp0 = strtmp0 & strtmp9 & tmpstr1 & dt1.Rows(ix4).Item(ix7 + 1) & "</td>"
                    ElseIf ix7 <> UBound(arrDtTit) Then
                        strtmp0 = strtmp0 & strtmp10 & tmpstr1 & dt1.Rows(ix4).Item(ix7 + 1) & "</td>"
                    Else
                        strtmp0 = strtmp0 & strtmp11 & tmpstr1 & dt1.Rows(ix4).Item(ix7 + 1) & "</td></tr>"
                    End If
                Next
                strtmp0 = strtmp0 & strtmp5 & strtmp6
            Next
            strtmp0 = strtmp0 & "</table>"
            ' The finished table replaces €9 last, after the longer tokens are gone.
            strBody = strBody.Replace("€9", strtmp0)


        Else
            ' The plain template gets only the opening line (from arrBody(0) into €3), the two
            ' closing lines and the notice; any other token in it stays unreplaced.
            strBody = strBody.Replace("€3", arrBody(0).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€11", arrEnd(0).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€12", arrEnd(1).Replace(vbLf, "<br/>"))
            strBody = strBody.Replace("€13", strsys)
        End If
    End Sub

    Public Function ms_ttf(ByRef form1 As Form, Optional ByVal fontname As String = "微軟正黑體") As Boolean
        ms_ttf = True

    End Function

    ''' <summary>
    ''' Calls FindSubControl on each top-level control of form1 with the control-type name and IME
    ''' modes, then may maximize the form. Controls with blank names are skipped along with their
    ''' children. Returns False if any step throws.
    ''' </summary>
    Public Function ImeSet(ByRef form1 As Form, _
                           Optional ByVal ctrlname As String = "TextBox", _
                           Optional ByVal mod1 As System.Windows.Forms.ImeMode = ImeMode.OnHalf, _
                           Optional ByVal ctrlnameno As String = "", _
                           Optional ByVal mod2 As System.Windows.Forms.ImeMode = ImeMode.Disable) As Boolean
        Dim ctlobj As Control
        Try
            For Each ctlobj In form1.Controls
                If ctlobj.Name.Trim <> "" Then
                    FindSubControl(ctlobj, ctrlname, mod1, ctrlnameno, mod2)
                End If
            Next
            ' When PuC104 is "A", forms that offer a maximize box open maximized; forms without
            ' one keep their state.
            If PuC104 = "A" Then If form1.MaximizeBox Then form1.WindowState = FormWindowState.Maximized
            If Pub_TestMode Then
                Select Case form1.Name
                    Case "frmPhraseAll", "frmSaleCode2", "frmItem", "frmEmployee", "frmCusomer", "frmMainSupplier"
                End Select
            End If

            ms_ttf(form1, "微軟正黑體")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Recurses through a control tree. Controls with children get only grid selection mode and tab
    ''' captions passed through fw, while childless controls get the font, colour and DPI changes.
    ''' Type checks compare GetType().Name, so a subclass with its own type name is not restyled.
    ''' </summary>
    Private Sub FindSubControl_ttf(ByVal Ctl As Control, ByVal fontname As String)
        Dim tmpstr As String
        Dim iy As Integer
        '20201030  結合日本需求作調整
        If Ctl.Controls.Count > 0 Then
            If Ctl.GetType().Name.ToString.ToLower = "datagridview" Then
                ' Cell selection is forced on each DataGridView that reaches this container
                ' branch.
                CType(Ctl, DataGridView).SelectionMode = DataGridViewSelectionMode.CellSelect
            End If
            For Each subCtl As Control In Ctl.Controls
                FindSubControl_ttf(subCtl, fontname)
            Next
            ' Tab captions are rewritten after the children are processed; this name check is
            ' case-sensitive, unlike the others.
            If Ctl.GetType().Name.ToString = "TabControl" Then
                For iy = 0 To CType(Ctl, TabControl).TabCount - 1
                    CType(Ctl, TabControl).TabPages(iy).Text = fw(CType(Ctl, TabControl).TabPages(iy).Text)
                Next
            End If
        Else
            ' Only fonts of 12pt or more switch to fontname, keeping size and style; if the font
            ' can't be created, the error is swallowed and the old font stays.
            If Ctl.Font.Size >= 12 Then
                Try
                    Ctl.Font = New Font(fontname, Ctl.Font.Size, Ctl.Font.Style)
                Catch ex As Exception
                End Try
            End If
            tmpstr = Ctl.GetType().Name.ToString
            If Ctl.GetType().Name.ToString.ToLower = "label" Then
                ' Pure black or white label text becomes near-black (30,30,30).
                If CType(Ctl, Label).ForeColor = Color.Black Or CType(Ctl, Label).ForeColor = Color.White Then
                    CType(Ctl, Label).ForeColor = Color.FromArgb(30, 30, 30)
                ElseIf CType(Ctl, Label).ForeColor = Color.DarkRed Then
                ElseIf CType(Ctl, Label).ForeColor = Color.Navy Then
                End If
                ' Only borderless labels that are now near-black and not on a LightGoldenrodYellow
                ' background turn transparent; labels with other text colours keep their
                ' background.
                If CType(Ctl, Label).BorderStyle = System.Windows.Forms.BorderStyle.None And CType(Ctl, Label).ForeColor = Color.FromArgb(30, 30, 30) And CType(Ctl, Label).BackColor <> Color.LightGoldenrodYellow Then
                    CType(Ctl, Label).BackColor = Color.Transparent
                End If
                If InStr_fw(CType(Ctl, Label).Name, "LL12") <> 0 Then
                    ' This DPI rule also appears for buttons and tool items: 96–101 keeps the
                    ' size, 102–107 sets 10pt, 108–999 sets 9.75pt, and values outside 96–999
                    ' leave it unchanged.
                    Select Case Pudpi
                        Case 96 To 101
                        Case 102 To 107
                            CType(Ctl, Label).Font = New Font(CType(Ctl, Label).Font.FontFamily, 10, CType(Ctl, Label).Font.Style)
                        Case 108 To 999
                            CType(Ctl, Label).Font = New Font(CType(Ctl, Label).Font.FontFamily, 9.75, CType(Ctl, Label).Font.Style)
                    End Select
                End If
                If InStr_fw(CType(Ctl, Label).Name, "LL12") <> 0 Then
                End If
            End If
            If Ctl.GetType().Name.ToString.ToLower = "button" Then
                ' Every childless Button gets near-black text, whatever its previous colour.
                CType(Ctl, Button).ForeColor = Color.FromArgb(30, 30, 30)
                If InStr_fw(CType(Ctl, Button).Name, "ButtonPr") <> 0 Then
                    Select Case Pudpi
                        Case 96 To 101
                        Case 102 To 107
                            CType(Ctl, Button).Font = New Font(CType(Ctl, Button).Font.FontFamily, 10, CType(Ctl, Button).Font.Style)
                        Case 108 To 999
                            CType(Ctl, Button).Font = New Font(CType(Ctl, Button).Font.FontFamily, 9.75, CType(Ctl, Button).Font.Style)
                    End Select
                End If
            End If
            If Ctl.GetType().Name.ToString.ToLower = "checkbox" Then
                If CType(Ctl, CheckBox).ForeColor = Color.Black Or CType(Ctl, CheckBox).ForeColor = Color.White Then
                    CType(Ctl, CheckBox).ForeColor = Color.FromArgb(30, 30, 30)
                End If
            End If
            If Ctl.GetType().Name.ToString.ToLower = "textbox" Then
                ' Only fully opaque pure-white backgrounds become UnLockColor; comparing channels
                ' matches both Color.White and an ARGB white, which Color equality treats as
                ' different.
                If CType(Ctl, TextBox).BackColor.A = 255 And CType(Ctl, TextBox).BackColor.R = 255 And CType(Ctl, TextBox).BackColor.G = 255 And CType(Ctl, TextBox).BackColor.B = 255 Then
                    CType(Ctl, TextBox).BackColor = UnLockColor
                End If
            End If
            If Ctl.GetType().Name.ToString.ToLower = "combobox" Then
                If CType(Ctl, ComboBox).BackColor.A = 255 And CType(Ctl, ComboBox).BackColor.R = 255 And CType(Ctl, ComboBox).BackColor.G = 255 And CType(Ctl, ComboBox).BackColor.B = 255 Then
                    CType(Ctl, ComboBox).BackColor = UnLockColor
                End If
            End If
            ' MenuStrip derives from ToolStrip, so the ToolStrip cast works for both. This branch
            ' sits in the childless path, so a strip is restyled only when its Controls collection
            ' is empty.
            If Ctl.GetType().Name.ToString.ToLower = "toolstrip" Or Ctl.GetType().Name.ToString.ToLower = "menustrip" Then
                CType(Ctl, ToolStrip).BackgroundImageLayout = ImageLayout.Stretch
                If Ctl.GetType().Name.ToString.ToLower = "toolstrip" Then
                    Dim tmpxi As Integer = 0
                    Dim tmpxi2 As Integer = 0
                    get_WH(tmpxi, tmpxi2)
                    ' The loop starts at 1, so item 0's colour and text are never set here; items
                    ' whose text differs from the marker checked below get light grey text.
                    For iy = 1 To CType(Ctl, ToolStrip).Items.Count - 1
                        If tmpxi2 < 720 And tmpxi >= 1020 Then
                            If CType(Ctl, ToolStrip).Name.ToLower = "toolstrip_x" Or CType(Ctl, ToolStrip).Name.ToLower = "toolstrip_y" Then
                            End If
                        End If
                        If CType(Ctl, ToolStrip).Items(iy).Text.Trim.ToUpper <> "DORROVIA" Then
                            CType(Ctl, ToolStrip).Items(iy).ForeColor = Color.FromArgb(210, 210, 210)
                        End If
                        ' When item 0 reads DORROVIA, items get bold 10pt with a 5px bottom
                        ' margin. Otherwise they get bold 12pt, and at 102 dpi and up item 0 is
                        ' resized too, once for every item.
                        If CType(Ctl, ToolStrip).Items(0).Text.Trim.ToUpper = "DORROVIA" Then
                            CType(Ctl, ToolStrip).Items(iy).Font = New Font(fontname, 10, FontStyle.Bold)
                            CType(Ctl, ToolStrip).Items(iy).Margin = New Padding(0, 0, 0, 5)
                            Select Case Pudpi
                                Case 96 To 101
                                Case 102 To 107
                                    CType(Ctl, ToolStrip).Items(iy).Font = New Font(CType(Ctl, ToolStrip).Items(iy).Font.FontFamily, 10, CType(Ctl, ToolStrip).Items(iy).Font.Style)
                                Case 108 To 999
                                    CType(Ctl, ToolStrip).Items(iy).Font = New Font(CType(Ctl, ToolStrip).Items(iy).Font.FontFamily, 9.75, CType(Ctl, ToolStrip).Items(iy).Font.Style)
                            End Select
                        Else
                            CType(Ctl, ToolStrip).Items(iy).Font = New Font(fontname, 12, FontStyle.Bold)
                            Select Case Pudpi
                                Case 96 To 101
                                Case 102 To 107
                                    CType(Ctl, ToolStrip).Items(0).Font = New Font(CType(Ctl, ToolStrip).Items(0).Font.FontFamily, 10, CType(Ctl, ToolStrip).Items(0).Font.Style)
                                    CType(Ctl, ToolStrip).Items(iy).Font = New Font(CType(Ctl, ToolStrip).Items(iy).Font.FontFamily, 10, CType(Ctl, ToolStrip).Items(iy).Font.Style)
                                Case 108 To 999
                                    CType(Ctl, ToolStrip).Items(0).Font = New Font(CType(Ctl, ToolStrip).Items(0).Font.FontFamily, 9.75, CType(Ctl, ToolStrip).Items(0).Font.Style)
                                    CType(Ctl, ToolStrip).Items(iy).Font = New Font(CType(Ctl, ToolStrip).Items(iy).Font.FontFamily, 9.75, CType(Ctl, ToolStrip).Items(iy).Font.Style)
                            End Select
                        End If
                        ' Each item's text goes through fw after its styling is applied.
                        CType(Ctl, ToolStrip).Items(iy).Text = fw(CType(Ctl, ToolStrip).Items(iy).Text)
                    Next
                End If
                If Ctl.GetType().Name.ToString.ToLower = "menustrip" Then
                    ' Menu items from index 1 also go through fw; item 0 keeps its text.
                    For iy = 1 To CType(Ctl, MenuStrip).Items.Count - 1
                        CType(Ctl, MenuStrip).Items(iy).Text = fw(CType(Ctl, MenuStrip).Items(iy).Text)
                    Next
                End If
            End If
        End If
    End Sub

End Module
