' Runs a three-step purchase wizard: pick a product, enter contact details, then get a one-time
' remittance account for the order. A state value step1 (1, 2 or 3) and the panels Panel1 to
' Panel3 track the step; pro1 switches between them and Button1 advances. Step three calls
' insertdata, which in one transaction reserves a unique virtual account and writes the order
' header (TP003) and its line (TP004). It then commits and may send an SMS and an email, which
' sendemail logs in TP005. loaddata and Button3 reopen an unpaid, unexpired order by its key, and
' the resize handlers rescale control widths to the form.
Imports System.Data.SqlClient
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports System.Data.OleDb
Public Class frm購買流程
    ''' <summary>
    ''' Shared helper object that supplies the connection Connf, the account key myDBID, the product
    ''' category SysType and the query helpers; every query in the form runs on its Connf.
    ''' </summary>
    Dim pub1 As New Pub
    Dim msg1, STATE, STATE1 As String
    Dim all1 As Integer = 0
    Dim tname, tname1, tid, per, outFax As String
    ''' <summary>
    ''' Product rows for step one; showtableA fills this table and then maps it onto the radio
    ''' buttons A1 to A12.
    ''' </summary>
    Dim tbA As New DataTable
    Dim c04x As String
    Dim c03 As Date
    Dim intZero As Integer
    Dim ConnL As OleDbConnection
    Dim strContext As String = ""
    ''' <summary>
    ''' Wizard step: 1 is product choice, 2 is contact details, 3 is remittance details.
    ''' Button1_Click reads this value to decide which pro1 branch runs next.
    ''' </summary>
    Dim step1 As Integer = 0
    ''' <summary>
    ''' Resets the wizard to step one, then prefills the contact fields from this account's
    ''' highest-keyed order. If that account has an unpaid, unexpired order in the current category,
    ''' it jumps straight to step three and shows that order.
    ''' </summary>
    Private Sub frm公司管理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "購買流程[共三步驟-馬上開通]" & "   帳號：" & pub1.myDBID
            btnExit.Visible = True
            Me.Icon = My.Resources.TooLIco
            Labelmemo.Text = "此匯款帳號僅供本次交易使用。在您匯款後，系統將馬上自動對帳，核對成功後，" & pub1.newline & "十分鐘內將寄送匯款成功簡訊至您的手機及您的EMAIL，並自動開通。"
            ' Runs before the prefill so the product buttons and the zero total exist even when
            ' the method exits early because there is no order history.
            pro1("0")
            Labelorderid.Text = ""

            TextBox收件.Text = ""
            TextBox郵區.Text = ""
            TextBox地址.Text = ""
            TextBox電話.Text = ""
            TextBox手機.Text = ""
            TextBoxEMAIL.Text = ""
            TextBox匯款帳號.Text = ""
            TextBox匯款銀行.Text = ""
            TextBoxPS.Text = ""
            Dim command As New SqlCommand
            Dim msname As String
            Try
                Dim temp As String
                Dim tbx As New DataTable

                command.Connection = pub1.Connf
                temp = "Select Top 1 C01,c08,c09,c10,c11,c12,c20,匯款期限 from TP003   where C23= '" & pub1.myDBID & "' order by c01 desc"

                If pub1.OP_Rec(pub1.Connf, tbx, temp, "") Then
                    TextBox收件.Text = tbx.Rows(0)("c08").ToString
                    TextBox郵區.Text = tbx.Rows(0)("c12").ToString
                    TextBox地址.Text = tbx.Rows(0)("c09").ToString
                    TextBox電話.Text = tbx.Rows(0)("c10").ToString
                    TextBox手機.Text = tbx.Rows(0)("c11").ToString
                    TextBoxEMAIL.Text = tbx.Rows(0)("c20").ToString
                    TLHand.Text = "戶名：範例商行"
                Else
                    ' With no earlier order the form stays on step one with empty contact fields.
                    Exit Sub
                End If
                ' The deadline compares as text against a yyyy/MM/dd string, so the order stays
                ' open through the whole deadline day. C07 other than 'Y' means the order is not
                ' marked paid.
                temp = "Select Top 1 C01 from TP003 where  C07<>'Y' and C23= '" & pub1.myDBID & "' and 分類='" & pub1.SysType & "' and 匯款期限>=CONVERT(varchar(10),getdate(),111) order by c01 desc"
                msname = Fun_GetData(command, temp).Trim
                If msname.Trim <> "" Then
                    step1 = 3
                    ' Passing True lets loaddata overwrite Labelmoney and Labelall with the
                    ' order's stored total.
                    loaddata(True, msname)
                    Panel2.Visible = False
                    Panel1.Visible = False
                    Panel3.Visible = True
                    Button1.Visible = False
                End If
                Exit Sub
            Catch ex As Exception

            Finally
                command.Dispose()
            End Try

        Catch ex As Exception
            ' End stops the whole application, not just this form, when the outer setup fails.
            MsgBox(Err.Description)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Moves between wizard steps: "0" goes back to product choice, "1" goes to the contact panel
    ''' and recomputes the total, and "2" validates the contact data and creates the order. Any
    ''' failed check exits and leaves step1 unchanged, so the user can press Button1 again.
    ''' </summary>
    Private Sub pro1(a1 As String)

        Select Case a1
            Case "0"
                step1 = 1
                Labelall.Text = "0"
                Panel1.Visible = True
                Panel2.Visible = False
                Panel3.Visible = False
                Button1.Visible = True
                CheckBox1.Checked = False
                SHOW1()
            Case "1"
                step1 = 2
                Panel2.Visible = True
                Panel1.Visible = False
                Panel3.Visible = False
                Button1.Visible = True
                CheckBox1.Checked = True
                comall()

            Case "2"
                ' Recipient, zip, address and mobile are required. Email is optional but must
                ' contain both "@" and "." when given.
                If TextBox手機.Text.Trim = "" Or TextBox地址.Text.Trim = "" Or TextBox郵區.Text.Trim = "" Or TextBox收件.Text.Trim = "" Then
                    MsgBox("紅字部份請輸入完整")
                    Exit Sub
                End If
                If TextBoxEMAIL.Text.Trim = "" Then
                Else
                    If InStr(TextBoxEMAIL.Text, "@") = 0 Or InStr(TextBoxEMAIL.Text, ".") = 0 Then
                        MsgBox("email輸入錯誤" & pub1.newline & "若有輸入EMAIL請輸入正確的EMAIL")
                        Exit Sub
                    End If
                End If
                If Not IsNumeric(TextBox手機.Text) Then
                    MsgBox("行動電話請輸入數字")
                    Exit Sub
                End If

                ' A mobile number that is not 10 characters only triggers a warning. Answering Yes
                ' aborts so the user can edit it, and No continues with the odd length.
                If TextBox手機.Text.Trim.Length <> 10 Then
                    Dim a As String = CInt(MsgBox("行動電話不為10碼，可能為不正確!!，是否!!重新填寫?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1))
                    If a = MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                Else
                    ' When the trimmed length is 10, CLEN must also give 10; the message ties a
                    ' mismatch to full-width digits, which it says cannot receive SMS.
                    If CLEN(TextBox手機.Text.Trim) <> 10 Then
                        MsgBox("錯誤!!行動電話，有全形數字，全形數字無法發送簡訊。")
                        Exit Sub
                    End If
                End If
                Try
                    frmLogImage.Show()
                    frmLogImage.ProgressBar1.Visible = True
                    frmLogImage.ProgressBar1.Minimum = 0
                    frmLogImage.ProgressBar1.Maximum = 12
                    frmLogImage.ProgressBar1.Value = 0
                    frmLogImage.ProgressBar1.Value += 1
                    frmLogImage.Refresh()

                    ' If insertdata raises, the catch shows the message and step1 stays 2, so the
                    ' panels do not move to the remittance view.
                    insertdata(pub1.myDBID)

                    frmLogImage.ProgressBar1.Value += 1
                    frmLogImage.Refresh()
                    step1 = 3

                    Panel2.Visible = False
                    Panel1.Visible = False
                    Panel3.Visible = True
                    Button1.Visible = False
                Catch ex As Exception
                    MsgBox(Err.Description, , tit)
                Finally
                    frmLogImage.Close()
                End Try

        End Select
    End Sub
    ''' <summary>
    ''' Loads one order by key for this account into the contact and remittance fields, then fills
    ''' DataGrid1 with its lines and sums them. Failures are raised again to the caller after the
    ''' reader is closed and the progress form is dismissed.
    ''' </summary>
    Private Sub loaddata(ByVal bool1 As Boolean, Optional ByVal by購買單號 As String = "")
        frmLogImage.Show()
        frmLogImage.ProgressBar1.Visible = True
        frmLogImage.ProgressBar1.Minimum = 0
        frmLogImage.ProgressBar1.Maximum = 12
        frmLogImage.ProgressBar1.Value = 0

        Dim dr As SqlDataReader = Nothing
        Try
            Dim lngid As Integer
            Dim sql, sql1, c08x As String

            c08x = ""

            frmLogImage.ProgressBar1.Value += 1
            Application.DoEvents()

            sql1 = by購買單號

            sql = "Select Top 1 * from TP003 where C01='" & sql1 & "' and C23= '" & pub1.myDBID & "'"

            If pub1.OP_DataRead(pub1.Connf, dr, sql, msg1) Then
                If dr.Read Then
                    ' A paid order ('Y') clears the remittance fields and leaves c08x empty, so
                    ' the line query below matches no order and the grid total comes out 0.
                    If dr("c07") = "Y" Then
                        c08x = ""
                        Labelorderid.Text = ""
                        TextBox匯款帳號.Text = ""
                        TextBox匯款銀行.Text = ""
                        TextBoxPS.Text = ""
                    Else
                        c08x = dr("c01").ToString
                        Labelorderid.Text = c08x
                        TextBox匯款帳號.Text = dr("c22").ToString
                        TextBox匯款銀行.Text = Trim(dr("c21").ToString) & " [板東分行]"
                        TextBoxPS.Text = dr("c16").ToString
                        ' The deadline shown is the stored date with 23:59 added, matching the
                        ' end-of-day comparison used when orders are looked up.
                        TLHand.Text = "戶名：範例商行" & Space(10) & "繳費期限：" & dr("匯款期限").ToString & " 23:59"
                    End If
                    TextBox收件.Text = dr("c08").ToString
                    TextBox郵區.Text = dr("c12").ToString
                    TextBox地址.Text = dr("c09").ToString
                    TextBox電話.Text = dr("c10").ToString
                    TextBox手機.Text = dr("c11").ToString
                    TextBoxEMAIL.Text = dr("c20").ToString
                Else
                    Labelorderid.Text = ""
                    TextBox收件.Text = ""
                    TextBox郵區.Text = ""
                    TextBox地址.Text = ""
                    TextBox電話.Text = ""
                    TextBox手機.Text = ""
                    TextBoxEMAIL.Text = ""
                    TextBox匯款帳號.Text = ""
                    TextBox匯款銀行.Text = ""
                    TextBoxPS.Text = ""
                End If
                dr.Close()

                frmLogImage.ProgressBar1.Value += 1
                Application.DoEvents()

                Dim tbx As New DataTable
                sql = "select a.c04 as 商品代碼,b.c03 as 商品名稱,b.c05 as 商品規格,a.c05 as 金額,a.c06 as 稅額,(a.c05 + a.c06) as 小計,a.c07 as 授權月 from TP004 a,TX02 b where a.c04 = b.c01 and a.c03 = '" & c08x & "'"

                If pub1.OP_Rec(pub1.Connf, tbx, sql, msg1) Then
                    DataGrid1.DataSource = tbx
                    DataGrid1.Refresh()
                End If

                frmLogImage.ProgressBar1.Value += 1
                Application.DoEvents()

                Dim intall1, intall2 As Integer
                intall1 = 0
                intall2 = 0
                ' Cells 3 and 4 are the 金額 and 稅額 columns in query order. For example, a line of
                ' 3600 with tax 0 gives 3600, and two such lines give 7200.
                For lngid = 0 To DataGrid1.RowCount - 1
                    intall1 = intall1 + CInt(DataGrid1.Rows(lngid).Cells(3).Value)
                    intall2 = intall2 + CInt(DataGrid1.Rows(lngid).Cells(4).Value)
                Next
                If bool1 Then
                    Labelmoney.Text = (intall1 + intall2).ToString
                    Labelall.Text = (intall1 + intall2).ToString
                End If

                frmLogImage.ProgressBar1.Value += 1
                frmLogImage.Refresh()
            End If

        Catch ex As Exception
            ' The description is kept and a new error is raised, so the caller's catch shows the
            ' original message.
            Err.Description = Err.Description

            Err.Raise(1)
        Finally
            If dr IsNot Nothing Then
                dr.Close()
                dr = Nothing
            End If
            frmLogImage.Close()
            Application.DoEvents()
        End Try
    End Sub
    Private Sub SHOW1()
        showtableA(tbA, 12, "1")
    End Sub

    ''' <summary>
    ''' Creates the order inside one transaction on Connf: it takes a new order key from
    ''' NumbershopMYDSP and reserves an unused virtual account. It then inserts the TP003 header and
    ''' the TP004 line and fills the form with the result. It commits before any notification, so a
    ''' failed SMS or email never undoes the order.
    ''' </summary>
    Private Sub insertdata(ByVal ByDBKey As String)
        Dim mycmdx As New SqlCommand
        Dim da As New SqlDataAdapter
        Dim strx1 As String
        Dim tb3 As New DataTable
        Dim itemname As String = ""
        Dim modname As String
        Dim str1 As String = ""
        Dim bool As Boolean = False
        Try
            Dim str As String
            Dim getvalue1 As String
            mycmdx.Connection = pub1.Connf
            ' Every command below runs in this transaction, including the counter update, so a
            ' later failure rolls the counter back too.
            mycmdx.Transaction = pub1.Connf.BeginTransaction
            getvalue1 = NumbershopMYDSP(mycmdx, "TP003", "C01", "")
            Dim a1 As String = ""
            ' Tries at most 101 counter values. Each try advances the shared counter, builds an
            ' account from it and the amount, and accepts the account only if none of the five
            ' order tables already holds it.
            For intx As Integer = 0 To 100
                strx1 = " select 目前號碼 from cardhome.dbo.EZ匯款編碼檔"
                a1 = Fun_GetData(mycmdx, strx1)
                ' The counter text plus 1 is added as a number (for example "41" gives 42) before
                ' it goes to AddZero with width 9.
                a1 = AddZero(a1 + 1, 9)
                strx1 = String.Format(" Update cardhome.dbo.EZ匯款編碼檔 Set 目前號碼={0}", SqlInsert(a1, False))
                mycmdx.CommandText = (strx1)
                mycmdx.ExecuteNonQuery()

                ' The candidate account is built from a fixed prefix joined to the counter,
                ' together with the current total in Labelall.
                str1 = pub1.fun取得虛擬帳號("6034" & a1, Labelall.Text)
                strx1 = "Select top 1 c06 from Cardhomex.dbo.匯款檔 where c06='" & str1 & "'"
                If Fun_GetData(mycmdx, strx1).Trim = "" Then
                    strx1 = "Select top 1 c06 from cardhome.dbo.EZ匯款檔 where c06='" & str1 & "'"
                    If Fun_GetData(mycmdx, strx1).Trim = "" Then
                        strx1 = "select c22 from ralsalioTool.dbo.TP003 where C22='" & str1 & "'"
                        If Fun_GetData(mycmdx, strx1).Trim = "" Then
                            strx1 = "select c22 from CHAIR.dbo.TP003 where C22='" & str1 & "'"
                            If Fun_GetData(mycmdx, strx1).Trim = "" Then
                                strx1 = "select c22 from Cardcool.dbo.TP003 where C22='" & str1 & "'"
                                If Fun_GetData(mycmdx, strx1).Trim = "" Then
                                    bool = True
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            ' If all 101 tries collided, the order is abandoned with a busy message and the outer
            ' catch rolls back.
            If Not bool Then
                Err.Description = "主機繁忙中，請稍後在試......"
                Err.Raise(1)
            End If
            strx1 = "select CONVERT(varchar(10),getdate(),111)"
            Dim v日期 As String
            v日期 = Fun_GetData(mycmdx, strx1).Trim
            ' The deadline is the server's date plus two days, so the 30th of a 31-day month
            ' becomes the 1st of the next month.
            v日期 = Format(DateAdd(DateInterval.Day, 2, CDate(v日期)), "yyyy/MM/dd")
            ' Contact text goes in as parameters. The order key, account, account key, category
            ' and deadline are joined into the text, and the paid flag starts as 'N'.
            strx1 = "insert into TP003(c01,c02,c03,c04,c05,c06,c07,c08,c09,c10,c11,c12,c13,c14,c15,c16,c17,c18,c19,c20,c21,c22,c23,c24,c25,c26,c27,分類,匯款期限) " & _
                    "values('" & getvalue1.ToString & "',getdate(),'1','',0,0,'N',@c08,@c09,@c10,@c11,@c12,@c13,'',@c15,@c16,0,NULL,'N',@c20,'國泰世華013','" & str1 & "','" & ByDBKey & "','','','','','" & pub1.SysType & "','" & v日期 & "')"
            TLHand.Text = "戶名：範例商行" & Space(10) & "繳費期限：" & v日期 & " 23:59"
            Try
                mycmdx.CommandText = (strx1)
                mycmdx.Parameters.AddWithValue("@c08", TextBox收件.Text)
                mycmdx.Parameters.AddWithValue("@c09", TextBox地址.Text)
                mycmdx.Parameters.AddWithValue("@c10", TextBox電話.Text)
                mycmdx.Parameters.AddWithValue("@c11", TextBox手機.Text)
                mycmdx.Parameters.AddWithValue("@c12", TextBox郵區.Text)
                mycmdx.Parameters.AddWithValue("@c13", TextBox抬頭.Text)
                mycmdx.Parameters.AddWithValue("@c15", TextBox統編.Text)
                mycmdx.Parameters.AddWithValue("@c16", TextBoxPS.Text)
                mycmdx.Parameters.AddWithValue("@c20", TextBoxEMAIL.Text)
                ' ExecuteNonQuery returns the affected row count, so "1" means the header row was
                ' written; the line item is added only in that case.
                str = mycmdx.ExecuteNonQuery()
                mycmdx.Parameters.Clear()
            Catch ex As Exception
                str = "0"
                Err.Description = "系統繁忙，請在購買一次。"
                Err.Raise(1)
            End Try
            If str = "1" Then
                ' Line numbers are numbered per order; a new order has no lines, so this gives 1.
                strx1 = " select isnull(max(c02),0)+1 from TP004 where c03='" & getvalue1.ToString & "'"
                mycmdx.CommandText = (strx1)
                Dim str2 As String = mycmdx.ExecuteScalar()
                If str2.Trim = "" Then
                    Err.Description = "系統繁忙，請在購買一次。"
                    Err.Raise(1)
                End If
                strx1 = " select isnull(rtrim(c03)+rtrim(c05),'') from TX02 where c01='" & Labelpro.Text & "'"
                modname = Fun_GetData(mycmdx, strx1)
                ' One line per order: the product from Labelpro, the amount from Labelall with tax
                ' 0, and the months from Labelmonth.
                strx1 = "insert into TP004(c02,c03,c04,c05,c06,c07,c08,模組名稱) " & _
                        " values(" & str2.ToString & ",'" & getvalue1 & "','" & Labelpro.Text & "'," & Labelall.Text & ",0," & Labelmonth.Text & ",'','" & modname & "')"
                mycmdx.CommandText = (strx1)
                str = mycmdx.ExecuteNonQuery()
                If str = "1" Then
                End If
            End If
            TextBox匯款銀行.Text = "國泰世華013 [板東分行]"
            TextBox匯款帳號.Text = str1
            Labelmoney.Text = Labelall.Text
            Labelorderid.Text = getvalue1
            strx1 = "select a.c04 as 商品代碼,b.c03 as 商品名稱,b.c05 as 商品規格,a.c05 as 金額, a.c06 as 稅額,(a.c05 + a.c06) as 小計,a.c07 as 授權月 from TP004 a,TX02 b where a.c04 = b.c01 and a.c03 = '" & getvalue1 & "'"
            mycmdx.CommandText = strx1
            da.SelectCommand = mycmdx
            da.Fill(tb3)
            If tb3.Rows.Count > 0 Then
                itemname = tb3.Rows(0)("商品名稱") & " " & tb3.Rows(0)("商品規格")
                DataGrid1.DataSource = tb3
                DataGrid1.Refresh()
            Else
                DataGrid1.DataSource = tb3
                DataGrid1.Refresh()
            End If
            ' Counts today's notification log rows for this mobile number, which limits notices to
            ' two a day per number.
            strx1 = "select isnull(count(*),0) as 數量 from TP005 a " & _
                    " where a.c02 = @c02 and a.c05 = 'EZ匯款通知' and convert(varchar(50),a.c03,111) = convert(varchar(50),getdate(),111)"
            mycmdx.CommandText = strx1
            mycmdx.Parameters.AddWithValue("@c02", TextBox手機.Text)
            Dim strxx As String = mycmdx.ExecuteScalar()
            mycmdx.Parameters.Clear()
            mycmdx.Transaction.Commit()


            Try
                ' With two or more notices already logged today, the order stands but no SMS or
                ' email is sent. Errors while sending are ignored because the data is already
                ' committed.
                If CInt(strxx) >= 2 Then
                    Exit Sub
                End If
                If Not pub1.puTest Then
                    sendemail(getvalue1, itemname, v日期) '發送通知
                End If
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' The null-conditional call covers a failure before BeginTransaction returned a
            ' transaction.
            mycmdx.Transaction?.Rollback()
            Err.Description = Err.Description
            Err.Raise(1)
        Finally
            tb3.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the SMS text and an HTML email with the account, amount, product and deadline, and
    ''' sends both. It then logs the SMS text against the mobile number and order in TP005; that log
    ''' is what insertdata counts for the daily limit.
    ''' </summary>
    Private Sub sendemail(ByVal orderid As String, Optional ByVal ByItemName As String = "", Optional ByVal By帳號有效日期 As String = "")
        Dim mytitle As String
        Dim Errormsg, tomessage, sql, str1 As String
        Dim myready1 As String
        mytitle = "DorroVia"

        myready1 = "EZ您好 戶名:範例商行 銀:國泰世華013(板東分行)帳" & TextBox匯款帳號.Text.Trim & " 金額:" & Labelmoney.Text.Trim & " 繳款期限:" & By帳號有效日期.Trim
        tomessage = "EZTOOL已接到您的訂單。<br>戶名：範例商行 <br> 匯款銀行：國泰世華 013 [板東分行]<br> 帳號：" & TextBox匯款帳號.Text & "<br> 金額：" & Labelmoney.Text & "<br> 商品：" & ByItemName & "<br> 繳款期限：" & By帳號有效日期 & " 23:59<br> 此帳號僅供本次交易使用。<br><br>您匯款後，系統將自動對帳，核對成功，十分鐘內將寄送匯款成功簡訊至您的手機。"
        Errormsg = ""
        str1 = ""
        ' The SMS result is not acted on; the email and the log insert run either way.
        If sendsm("http://smexpress.mitake.com.tw:9600/SmSendGet.asp?encoding=UTF8&username=<SMS_USERNAME>&password=<SMS_PASSWORD>&dstaddr=" & TextBox手機.Text & "&DestName=idea&dlvtime=&vldtime=300&smbody=" & System.Web.HttpUtility.UrlDecode(myready1) & "&response=http://www.portal.example/login.aspx") = "ok" Then
        End If
        SendEMailX("ec@shop.example", TextBoxEMAIL.Text.Trim, "staff@shop.example", "service@shop.example", "mail.shop.example", "service@shop.example", "<SMTP_PASSWORD>", myready1, tomessage, True, "", Errormsg, mytitle)
        sql = "insert into TP005(c02,c03,c04,c05,c06) " & _
              "values(@c02,getdate(),@c04,'EZ匯款通知',@c06)"
        Using cmdLog As New SqlCommand(sql, pub1.Connf)
            cmdLog.Parameters.AddWithValue("@c02", TextBox手機.Text)
            cmdLog.Parameters.AddWithValue("@c04", orderid)
            cmdLog.Parameters.AddWithValue("@c06", myready1)
            str1 = cmdLog.ExecuteNonQuery().ToString
        End Using
        ' The success box depends only on the log insert writing one row.
        If str1 = "1" Then
            MsgBox("【訂購成功】" & pub1.newline & "已發送匯款資料至您的【行動電話簡訊】及【EMAIL】" & pub1.newline & "匯款後，10分鐘內自動對帳，立即開通。", , tit)
        End If
    End Sub
    ''' <summary>
    ''' Sends an HTTP request to the given URL with a 10-second timeout. It returns "ok" whenever a
    ''' response arrives, without reading it, and otherwise returns the exception message and
    ''' source.
    ''' </summary>
    Public Function sendsm(ByVal url1 As String) As String
        Dim uri1 As Uri = New Uri(url1) '要傳送至哪 
        Dim request As Net.WebRequest = Net.WebRequest.Create(uri1) '建立WebRequest物件 
        request.Timeout = 10000 '這裡設定你Timeout的時間
        Dim response As Net.WebResponse
        Try
            response = request.GetResponse
            Return "ok"
        Catch ex As Exception
            Dim errmsg As String = "Error: "
            errmsg += ex.Message
            errmsg += " Line: "
            errmsg += ex.Source
            Return errmsg
        End Try
    End Function
    ''' <summary>
    ''' Sends one UTF-8 HTML message over SSL. The second address is the visible recipient and is
    ''' skipped when empty, while the first and third go as Bcc. It returns True on success,
    ''' otherwise False with the error text in msgxx.
    ''' </summary>
    Public Function SendEMailX(ByVal ToEMailAddressLists As String, _
                     ByVal ToEMailAddressLists1 As String, _
                     ByVal ToEMailAddressLists2 As String, _
                     ByVal FromEMailAddress As String, _
                      ByVal SmtpServer As String, _
                     ByVal UserName As String, _
                     ByVal Password As String, _
                     ByVal Subject As String, _
                            ByVal Body As String, _
                            ByVal sIsBodyHtml As Boolean, _
                            ByVal attachments As String, _
                            ByRef msgxx As String, _
                            ByVal cDisplyName As String) As Boolean
        Try
            Dim smtp1 As New System.Net.Mail.SmtpClient("smtp.gmail.com")
            smtp1.Credentials = New System.Net.NetworkCredential("service@tools.example", "<SMTP_PASSWORD>")
            smtp1.EnableSsl = True
            Dim Mail As New System.Net.Mail.MailMessage()
            Mail.IsBodyHtml = True

            Mail.SubjectEncoding = System.Text.Encoding.UTF8
            Mail.BodyEncoding = System.Text.Encoding.UTF8
            Mail.From = New System.Net.Mail.MailAddress("service@tools.example", cDisplyName, System.Text.Encoding.UTF8)
            Mail.Sender = New System.Net.Mail.MailAddress("service@tools.example", cDisplyName, System.Text.Encoding.UTF8)
            If ToEMailAddressLists1 <> "" Then
                Mail.To.Add(New System.Net.Mail.MailAddress(ToEMailAddressLists1, "", System.Text.Encoding.UTF8))
            End If
            Mail.Bcc.Add(New System.Net.Mail.MailAddress(ToEMailAddressLists))
            Mail.Bcc.Add(New System.Net.Mail.MailAddress(ToEMailAddressLists2))
            Mail.Subject = Subject
            Mail.Body = Body
            Mail.SubjectEncoding = System.Text.Encoding.UTF8
            smtp1.Send(Mail)
            msgxx = "Send OK"
            Return True
        Catch ex As Exception 'Failure
            msgxx = ex.Message().ToString()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads the products of the current category and shows one page of them on buttons A1 to
    ''' BUTCOUNT. Each button gets its text, tag and tooltip, and buttons past the last product are
    ''' hidden. If no products exist, pagecount is set to "0".
    ''' </summary>
    Private Sub showtableA(ByRef TBXXX As DataTable, ByVal BUTCOUNT As Integer, ByRef pagecount As String)
        Dim msg1 As String = ""
        Dim sql1, sql2 As String
        sql1 = "select a.c01 as 商品代碼,a.c03 as 商品名稱,a.c05 as 商品規格, a.c02 as 價格,a.c04 as 其他費用,a.c06 as 類別代碼,a.c07 as 商品備註, a.c08 as 租期 from TX02 a where a.c06 = '" & pub1.SysType & "'"
        pub1.OP_Rec(pub1.Connf, TBXXX, sql1, msg1)
        Dim X, Y, AA As Integer
        Dim strmod1 As String
        sql2 = ""
        If TBXXX.Rows.Count > 0 Then
            For X = 1 To BUTCOUNT
                ' Row index for a page slot. With page "1" and BUTCOUNT 12, slot 1 maps to row 0
                ' and slot 12 to row 11; page "2" would start at row 12.
                AA = (Convert.ToInt32(pagecount) - 1) * BUTCOUNT + X - 1
                If AA <= TBXXX.Rows.Count - 1 Then
                    strmod1 = TBXXX.Rows(AA)("商品名稱").ToString.Trim & " " & TBXXX.Rows(AA)("商品規格").ToString.Trim & pub1.newline & "NT$" & TBXXX.Rows(AA)("價格").ToString.Trim
                    ' The tag is "code|term|name", which A1_CheckedChanged splits. The text ends
                    ' in "NT$price", which comall parses after the "$".
                    buttonchang(Me.Controls.Find("A" & X.ToString, True)(0), strmod1, Convert.ToString(TBXXX.Rows(AA)("商品代碼")) & "|" & Convert.ToString(TBXXX.Rows(AA)("租期")) & "|" & Convert.ToString(TBXXX.Rows(AA)("商品名稱")), "A", Convert.ToString(TBXXX.Rows(AA)("商品備註")))
                Else
                    buttonchang(Me.Controls.Find("A" & X.ToString, True)(0), False)
                End If
            Next
        Else
            pagecount = "0"
        End If
    End Sub
    ''' <summary>
    ''' Shows a product on a button and resets it to the unselected image and unchecked state, with
    ''' the product note as its tooltip.
    ''' </summary>
    Private Sub buttonchang(ByRef BTB As RadioButton, ByVal btbtext As String, ByVal btbtag As String, ByVal style1 As String, ByVal memo As String)
        BTB.Text = btbtext
        BTB.Tag = btbtag
        BTB.BackgroundImage = fblack1.Image
        BTB.Checked = False
        ToolTip2.SetToolTip(BTB, memo)
    End Sub
    ''' <summary>
    ''' Sets only the button's visibility, used for slots that have no product.
    ''' </summary>
    Private Sub buttonchang(ByRef BTB As RadioButton, ByVal vis As Boolean)
        BTB.Visible = vis
    End Sub
    ''' <summary>
    ''' Width and height at the last rescale. Zero means no size has been recorded yet.
    ''' </summary>
    Private PrevResizeX As Long = 0
    Private PrevResizeY As Long = 0
    ''' <summary>
    ''' Rescales child controls horizontally once the width has changed by more than 10 pixels since
    ''' the last rescale. Minimizing is ignored so that a zero-sized window does not shrink the
    ''' layout.
    ''' </summary>
    Private Sub frmemail_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' The first resize event only records the starting size.
        If (PrevResizeX = 0) Then
            PrevResizeX = Me.Size.Width
            PrevResizeY = Me.Size.Height
            Exit Sub
        End If
        If (Math.Abs(PrevResizeX - Me.Size.Width) > 10) Then
            SubAutoFromX(Me, PrevResizeX)
        End If
    End Sub
    ''' <summary>
    ''' Scales each control's Left and Width by the ratio of the new form width to PrevResizeX,
    ''' recursing into containers, then stores the new width. For example, going from 800 to 1000
    ''' moves Left 100 and Width 200 to 125 and 250; results are rounded to whole pixels.
    ''' </summary>
    Sub SubAutoFromX(ByRef tmpForm As Form, ByRef PrevResizeX As Long)
        On Error Resume Next
        If PrevResizeX = 0 Then
            PrevResizeX = tmpForm.Size.Width
            Exit Sub
        End If
        For Each SubControl As Control In tmpForm.Controls
            If TypeOf SubControl Is MenuStrip Then Continue For
            If TypeOf SubControl Is ToolStrip Then Continue For
            SubControl.Left = (SubControl.Left / PrevResizeX) * tmpForm.Width
            SubControl.Width = SubControl.Width / PrevResizeX * tmpForm.Width
            If SubControl.HasChildren = True Then
                SubAutoControls(SubControl, PrevResizeX, tmpForm.Width)
            End If
        Next
        ' The field is passed by reference, so this updates the form's stored width for the next
        ' comparison.
        PrevResizeX = tmpForm.Size.Width
    End Sub
    ''' <summary>
    ''' Applies the same width ratio to every nested control; menu and tool strips keep their
    ''' geometry.
    ''' </summary>
    Private Sub SubAutoControls(ByRef container As Control, ByVal PrevResizeX As Double, ByVal leWith As Double)
        On Error Resume Next
        Dim SubControl As Control = Nothing
        For Each SubControl In container.Controls
            If TypeOf SubControl Is MenuStrip Then Continue For
            If TypeOf SubControl Is ToolStrip Then Continue For
            SubControl.Left = SubControl.Left / PrevResizeX * leWith
            SubControl.Width = SubControl.Width / PrevResizeX * leWith
            If SubControl.HasChildren = True Then SubAutoControls(SubControl, PrevResizeX, leWith)
        Next
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Recomputes the total from the buttons showing the selected image and writes it to Labelall,
    ''' which Button1_Click checks against "0".
    ''' </summary>
    Private Sub comall()
        Dim vi, xi1, xi2 As Integer
        vi = 0
        xi1 = 0
        xi2 = 0
        For xx As Integer = 1 To 12
            Dim rp1 As RadioButton
            rp1 = (Me.Controls.Find("A" & xx.ToString, True)(0))
            ' This compares image objects, so it detects the state set by A1_CheckedChanged, not
            ' the Checked property.
            If rp1.BackgroundImage Is fyallow1.Image Then
                Dim inrp As Integer = 0
                ' Keeps the text after the "$"; for example "Basic 12M" followed by "NT$3600"
                ' gives 3600.
                inrp = rp1.Text.Remove(0, rp1.Text.IndexOf("$") + 1)
                vi = vi + inrp
            End If
        Next
        Labelall.Text = vi

    End Sub
    ''' <summary>
    ''' Shared handler for A1 to A12. It runs on both check and uncheck, swapping the image. It also
    ''' copies the sender's tag fields into the product, month and name labels and recomputes the
    ''' total.
    ''' </summary>
    Private Sub A1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A1.CheckedChanged, A10.CheckedChanged, A11.CheckedChanged, A12.CheckedChanged, A2.CheckedChanged, A3.CheckedChanged, A4.CheckedChanged, A5.CheckedChanged, A6.CheckedChanged, A7.CheckedChanged, A8.CheckedChanged, A9.CheckedChanged
        Dim rp1 As RadioButton = sender
        If rp1.Checked Then
            rp1.BackgroundImage = fyallow1.Image
        Else
            rp1.BackgroundImage = fblack1.Image
        End If
        Dim arr1(2) As String
        ' Tags are only set by buttonchang, so a button that was never given a product would fail
        ' at this split.
        arr1 = rp1.Tag.ToString.Split("|")
        Labelproname.Text = arr1(2).ToString
        Labelpro.Text = arr1(0).ToString
        Labelmonth.Text = arr1(1).ToString
        comall()

    End Sub

    ''' <summary>
    ''' Advances the wizard from step 1 or 2 only after a product with a nonzero total is selected;
    ''' it is hidden on step 3.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Labelall.Text = "0" Then
            MsgBox("未選擇任何商品")
        Else
            If step1 = 1 Then
                pro1("1")
            ElseIf step1 = 2 Then
                pro1("2")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns to product choice, which resets the total to "0" and reloads the buttons.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        pro1("0")
    End Sub

    ''' <summary>
    ''' Reopens the account's highest-keyed order, but only if that same order is still unpaid and
    ''' its deadline has not passed. Otherwise it says there is no history or no unpaid order.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim msname, sql As String
        Dim mycmd As New SqlCommand
        Try
            mycmd.Connection = pub1.Connf

            sql = "Select Top 1 C01 from TP003   where C23= '" & pub1.myDBID & "' order by c01 desc"

            msname = Fun_GetData(mycmd, sql).Trim
            If msname.Trim = "" Then
                MsgBox("尚未購買過，無任何紀錄。")
                Exit Sub
            End If
            ' Rechecks the latest key with the unpaid and deadline conditions instead of searching
            ' older orders.
            sql = "Select Top 1 C01 from TP003 where C01='" & msname & "' and C07<>'Y' and C23= '" & pub1.myDBID & "' and 匯款期限>=CONVERT(varchar(10),getdate(),111) order by c01 desc"
            msname = Fun_GetData(mycmd, sql).Trim
            If msname.Trim = "" Then
                MsgBox("已無任何，上次購買未匯款紀錄。")
                Exit Sub
            End If
            step1 = 3
            loaddata(True, msname)
            Panel2.Visible = False
            Panel1.Visible = False
            Panel3.Visible = True
            Button1.Visible = False
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the remittance dialog for the shown order; it needs an account number and at least one
    ''' grid line.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If TextBox匯款帳號.Text.Trim = "" Then Exit Sub
        If DataGrid1.RowCount <= 0 Then Exit Sub
        Dim frm掃匯款 As New frm掃匯款
        frm掃匯款.Labelaccount.Text = TextBox匯款帳號.Text
        ' The product name and months come from the first grid line only.
        frm掃匯款.Labelproname.Text = DataGrid1.Rows(0).Cells("商品名稱").Value
        frm掃匯款.Labelmoney.Text = Labelmoney.Text
        frm掃匯款.Labelmonth.Text = DataGrid1.Rows(0).Cells("授權月").Value
        frm掃匯款.Labelorderid.Text = Labelorderid.Text
        frm掃匯款.Owner = Me
        Try

            frm掃匯款.ShowDialog()
        Catch ex As Exception
        Finally
            Application.DoEvents()
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub
End Class
