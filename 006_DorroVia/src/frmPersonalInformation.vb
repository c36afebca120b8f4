' Loads one account's profile from a SQL Server database into the form's fields and lets the user
' edit and save it. On load, ShowData opens the form-level connection PriConn1SER and fills the
' boxes from the row whose account matches PubMSCompUser. The save button checks the fields, then
' reuses that same connection to update two tables in turn before closing it. SetCmdParams binds
' values to each command by position. The remaining handlers only toggle a pop-up panel and show a
' hint about the e-mail field.
Imports EZTSlogic.ClassDB
Imports EZTSlogic.ClassSyncData

Imports EzTooL.Fun_Days

Public Class frmPersonalInformation

    Public show_close As Boolean = True
    ''' <summary>
    ''' Opened by ShowData during Load and reused by Button1_Click, so saving depends on the
    ''' connection made at load time; both buttons close it before closing the form.
    ''' </summary>
    Dim PriConn1SER As EZTSlogic.ClassDB = Nothing

#Region "frmPack"

    Private Sub frmCardMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close releases the form's resources, so a new instance is needed to show it
        ' again.
        Me.Dispose()
    End Sub

    Private Sub frmCardMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When Fun_Days.titletype is true the caption gains a prefix such as
        ' "[frmPersonalInformation]" before the existing title.
        Me.Text = IIf(Fun_Days.titletype, "[" & Me.Name & "]", "") & Me.Text
        Dim dt As DataTable = New DataTable
        Me.Icon = MBastIn.AppFromIcon()
        Call SetFontSize(Me)

        Try
            If Not PubLoginID.Trim = "" Then
            End If
            ' ShowData runs before the region items are added below, so ComboBox1.Text is set from
            ' the stored value rather than chosen from the list.
            Call ShowData()
            Call ms_ttf(Me, "微軟正黑體")
        Catch ex As Exception

        Finally
            dt.Dispose()
        End Try

        ' The region choices are added after the data load; the value saved later is whatever
        ' ComboBox1.Text holds.
        ComboBox1.Items.Add("台灣")
        ComboBox1.Items.Add("中國大陸")
        ComboBox1.Items.Add("香港")
        ComboBox1.Items.Add("澳門")
        ComboBox1.Items.Add("新加坡")
        ComboBox1.Items.Add("其他地區")
    End Sub
#End Region

    ''' <summary>
    ''' OLE DB binds "?" placeholders by position, so values must come in the order the placeholders
    ''' appear in CommandText; clearing first keeps a reused command from carrying over earlier
    ''' parameters.
    ''' </summary>
    Private Sub SetCmdParams(ByVal ParamArray values() As Object)
        PriConn1SER.objCmd.Parameters.Clear()
        For Each v As Object In values
            PriConn1SER.objCmd.Parameters.AddWithValue("?", v)
        Next
    End Sub

    Private Sub ShowData()
        Dim dt As New DataTable
        Dim msgs As String = ""
        Dim Errs As String = ""

        Try
            Dim ConnectionString As String
            ConnectionString = String.Format("Provider=SQLOLEDB.1;UID={0}", PuUID_SER)
            ConnectionString += String.Format(";PWD={0}", PuPwss_SER)
            ConnectionString += String.Format(";Database={0}", PuDataBase_SER)
            ConnectionString += String.Format(";Server={0}", PuServer_SER)
            ConnectionString += ";Connect Timeout=15;OLE DB Service=-4"
            ' A failed OpenDB raises error 1 with OpenDB's message, which sends control to the
            ' Catch below.
            If Not (OpenDB(PriConn1SER, Errs, ConnectionString)) Then
                Err.Description = Errs
                Err.Raise(1)
            End If
            msgs = "select 公司名稱,聯絡人,聯絡電話,行動電話,email,產業別,所在地區,發票抬頭,統一編號,郵遞區號,收件地址,"
            msgs += "email2,email3 from cardhome.dbo.EZ申裝資料"
            msgs += " where 申裝帳號=?"
            PriConn1SER.objCmd.CommandText = msgs
            SetCmdParams(PubMSCompUser)
            PriConn1SER.objAdapt.SelectCommand = PriConn1SER.objCmd
            PriConn1SER.objAdapt.Fill(dt)
            PriConn1SER.objCmd.Parameters.Clear()
            ' Only the first matching row is used; with no match the fields stay empty.
            If dt.Rows.Count > 0 Then
                TextBox1.Text = dt.Rows(0)("公司名稱").ToString.Trim & ""
                TextBox2.Text = dt.Rows(0)("聯絡人").ToString.Trim & ""
                TextBox3.Text = dt.Rows(0)("聯絡電話").ToString.Trim & ""
                TextBox4.Text = dt.Rows(0)("行動電話").ToString.Trim & ""
                TextBox5.Text = dt.Rows(0)("email").ToString.Trim & ""
                TextBox6.Text = dt.Rows(0)("產業別").ToString.Trim & ""
                ComboBox1.Text = dt.Rows(0)("所在地區").ToString.Trim & ""
                TextBox7.Text = dt.Rows(0)("email2").ToString.Trim & ""
                TextBox8.Text = dt.Rows(0)("發票抬頭").ToString.Trim & ""
                TextBox9.Text = dt.Rows(0)("統一編號").ToString.Trim & ""
                TextBox10.Text = dt.Rows(0)("郵遞區號").ToString.Trim & ""
                TextBox11.Text = dt.Rows(0)("收件地址").ToString.Trim & ""
                TextBox12.Text = dt.Rows(0)("email3").ToString.Trim & ""
            End If
        Catch ex1 As Exception
            ' Any failure while connecting or reading lands here and leaves the fields as they
            ' were.
            Errs = "連線失敗" & vbCrLf2
            Errs += "請重新嘗試或檢查您的網路連線"
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Msgdas As String
        ' Company, contact, phone, mobile, e-mail, industry, postal code and address are required;
        ' email2, email3, invoice title and tax ID may be blank.
        If (TextBox1.Text.Trim = "" Or TextBox2.Text.Trim = "" Or TextBox3.Text.Trim = "" Or TextBox4.Text.Trim = "" Or TextBox5.Text.Trim = "" Or TextBox6.Text.Trim = "" Or TextBox10.Text.Trim = "" Or TextBox11.Text.Trim = "") Then
            MsgBox_fw("請勿空白")
            Exit Sub
        End If
        If ContainsChtString(TextBox5.Text) = True Or ContainsChtString(TextBox9.Text) = True Then
            MsgBox_fw("e-mail或統一編號" & vbCrLf & "不得輸入中文字或全型字")
            Exit Sub
        End If
        ' IsNumeric refuses separators, so "0912345678" passes but "02-2345-6789" is rejected.
        If IsNumeric(TextBox3.Text) = False Or IsNumeric(TextBox4.Text) = False Or IsNumeric(TextBox10.Text) = False Then
            MsgBox_fw("電話及郵遞區號" & vbCrLf & "請輸入數字")
            Exit Sub
        End If
        Try
            Msgdas = " UPDATE cardhome.dbo.EZ申裝資料 SET "
            Msgdas += "公司名稱=?,聯絡人=?,聯絡電話=?,行動電話=?,email=?,產業別=?,所在地區=?,email2=?,發票抬頭=?,統一編號=?,郵遞區號=?,收件地址=?,email3=? "
            Msgdas += "Where 申裝帳號 =?"
            PriConn1SER.objCmd.CommandText = Msgdas
            ' Fourteen values: the thirteen SET columns in their listed order, then PubMSCompUser
            ' for the WHERE key.
            SetCmdParams(TextBox1.Text.Trim, TextBox2.Text.Trim, TextBox3.Text.Trim, TextBox4.Text.Trim, TextBox5.Text.Trim, TextBox6.Text.Trim, ComboBox1.Text.Trim, TextBox7.Text.Trim, TextBox8.Text.Trim, TextBox9.Text.Trim, TextBox10.Text.Trim, TextBox11.Text.Trim, TextBox12.Text.Trim, PubMSCompUser)
            PriConn1SER.objCmd.ExecuteNonQuery()

            ' The second table receives only the contact fields, keyed by the same account; if the
            ' first update throws, this one does not run.
            Msgdas = " UPDATE [ralsalioTooL].[dbo].[TP107] SET "
            Msgdas += "公司名稱=?,聯絡人=?,聯絡電話=?,行動電話=?,email=?,email2=?,email3=? "
            Msgdas += "Where 企業帳號 =?"
            PriConn1SER.objCmd.CommandText = Msgdas
            ' Eight values: seven SET columns, then the account key last.
            SetCmdParams(TextBox1.Text.Trim, TextBox2.Text.Trim, TextBox3.Text.Trim, TextBox4.Text.Trim, TextBox5.Text.Trim, TextBox7.Text.Trim, TextBox12.Text.Trim, PubMSCompUser)
            PriConn1SER.objCmd.ExecuteNonQuery()
            PriConn1SER.objCmd.Parameters.Clear()
            MsgBox_fw("修改成功。")
            If PriConn1SER IsNot Nothing Then
                PriConn1SER.Close()
            End If
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If PriConn1SER IsNot Nothing Then
            PriConn1SER.Close()
        End If
        Me.Close()

    End Sub

    Private Sub Linksummons_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAddEM.LinkClicked
        ' The panel is placed just below the link each time it opens; a second click hides it.
        If PanelS5.Visible = False Then
            PanelS5.Visible = True
            PanelS5.Left = LinkAddEM.Left
            PanelS5.Top = LinkAddEM.Bottom
        Else
            PanelS5.Visible = False
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        PanelS5.Visible = False
    End Sub

    Private Sub linkQue_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkQue.LinkClicked
        MsgBox_fw("請務必輸入正確，將會以此E-mail發送WEB行動裝置驗證碼。" & vbCrLf2 & "如果有其他E-mail需要接收，可以在右側新增")
    End Sub
End Class
