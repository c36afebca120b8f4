' A settings form for invoice printing, shown modally through gHelp. On load it unlocks and
' enables its selectors and shows or hides controls based on the shared PuC111 and PuC276 values.
' It then fills the third-copy paper list from the default printer's paper sizes and restores the
' saved paper and alignment choices from the "MIDEREL" INI section. On close it writes those two
' choices back only when they differ from the values held in Fun_Print.
Imports System.IO

Partial Public Class frmDSInvoiceSet
    Inherits System.Windows.Forms.Form

#Region "FORM錯誤控管呼叫"
    ''' <summary>
    ''' The caller name is stored before ShowDialog so the form's code can read it; True comes back
    ''' once the dialog closes, and False if an exception reaches this call.
    ''' </summary>
    Public Function gHelp(ByVal byfromName As String) As Boolean
        Try
            myfromName = byfromName
            Me.ShowDialog()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "=Form Close離開寫入目前設定值="
    Private Sub frmDSInvoiceSet_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        '======================================
        '==寫入目前設定值==
        If ComboINV3.SelectedValue <> Fun_Print.INV3_paper Then
            Dim 預設值 As String
            預設值 = ComboINV3.SelectedValue
            ' The INI entry is written only when the selection changed, and Fun_Print.INV3_paper
            ' is updated only when ini_rw reports True, keeping the in-memory value and the file
            ' in step.
            If ini_rw("MIDEREL", "INV3PAPER", 預設值, True, True) = True Then
                Fun_Print.INV3_paper = ComboINV3.SelectedValue
            End If
        End If

        '寫入3聯CK
        '=========================================
        '=== 第3聯切齊 ==
        If CK_SN.Checked <> Fun_Print.INV3_CK Then
            Dim 預設值 As String
            預設值 = CK_SN.Checked
            ' The Boolean is stored as its string form, "True" or "False", which the CBool call in
            ' Load turns back into a checkbox state.
            If ini_rw("MIDEREL", "INV3CK", 預設值, True, True) = True Then
                Fun_Print.INV3_CK = CK_SN.Checked
            End If
        End If
        '=======================================
        '建立默認值==
        ini_write_ALL()

        ''==關閉視窗
        Me.Dispose()
    End Sub
#End Region

    '載入表單
    Private Sub frmDSInvoiceSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.Text = fw("發票機設定") Then
        End If
        ' When titletype is set, the form name is prefixed in brackets, e.g.
        ' "[frmDSInvoiceSet]發票機設定".
        Me.Text = IIf(titletype, "[" + Me.Name + "]", "") & Me.Text
        Me.Icon = AppFromIcon()
        SetFontSize(Me)  '設定字型大小

        Me.Height = 430
        '''20140818  修改-END

        fun_LoadComputerOption(AdoConn1)  '=20200818 新增啟用不同ComputerOption=

        ComboC73.BackColor = UnLockColor
        ComboC74.BackColor = UnLockColor
        ComboBox1.BackColor = UnLockColor    '=20130310 新增參考單號
        ComboC111.BackColor = UnLockColor  '=20120606 新增共用環境設定=
        ComboC112.BackColor = UnLockColor  '=20120606 新增共用環境設定=
        '=20120629 新增統一發票列印功能=
        ComboC233.BackColor = UnLockColor
        ComboC243.BackColor = UnLockColor
        ComboC276.BackColor = UnLockColor
        ComboC324.BackColor = UnLockColor
        ComboC313.BackColor = UnLockColor ' --20190610 (第三聯)
        ComboC800.BackColor = UnLockColor '賣方蓋章資訊
        ComboC761.BackColor = UnLockColor '= C761 買方識別碼。
        ComboC73.Enabled = True
        ComboC74.Enabled = True
        ComboBox1.Enabled = True
        ComboC111.Enabled = True
        ComboC112.Enabled = True
        ComboC233.Enabled = True
        ComboC243.Enabled = True
        ComboC276.Enabled = True
        ComboC313.Enabled = True
        ComboC800.Enabled = True
        ComboC761.Enabled = True
        CKC279.Enabled = True   '=20200727 自訂品號小於11碼,按序號補0
        CKC312.Enabled = True   '=20200919 御財寶,電子積點為立即發行

        Call setcombobox()   '=20130117 設定下拉選單內容=
        ImeSet(Me, "TextBox", ImeMode.OnHalf, "", ImeMode.Disable)  '=20120907 設定輸入法為全半形英數模式=
        Call sub2or3()
        ' The third-copy selector and its label start hidden, so only the PuC111 = "A" branch
        ' below shows them.
        Lab313.Visible = False
        ComboC313.Visible = False
        If PuC111 = "A" Then
            '= C310-C311-C312-C313 共用統一發票機
            ComboC233.Visible = True
            LabelC233.Visible = True
            ComboC243.Visible = True
            ComboC313.Visible = True
            Lab313.Visible = True
            ComboC313.Visible = True
        Else
            ComboC233.Visible = False
            LabelC233.Visible = False
            ComboC243.Visible = False
            ComboC313.Visible = False
        End If
        If PuC111 = "E" Or PuC111 = "F" Then
            '判斷權限
            If pro_mode_all("XYZ014") = False Then
                ComboC111.SelectedValue = "C"
                PuC111 = "C"
                ComboC111_SelectionChangeCommitted(ComboC111, System.EventArgs.Empty)
                Exit Sub
            End If

            If TxtC283.Text <> "" Then '=20140128 由圖片來判斷是否已申請流水號=
                ' When OpenDB returns False, an error carrying a network-trouble message is raised
                ' out of Load.
                If OpenDB(AdoSer, cTemp) = False Then
                    Err.Description = "您的電腦【無法上網】或" & vbCrLf & vbCrLf & "可能有【網路斷斷續續】的情況" & vbCrLf & vbCrLf & ",勿使用品質不佳的3G上網或無線網路。"
                    Err.Raise(1)
                End If
                Dim Img_path As String = pub電子發票_Url & "/Files/" & TxtC283.Text.Trim & ".jpg"
                Try
                    ' The image is requested from the server at <pub電子発票_Url>/Files/<TxtC283>.jpg;
                    ' any failure, such as a missing file or a lost connection, leaves the picture
                    ' empty.
                    If System.Drawing.Image.FromStream(System.Net.WebRequest.Create(Img_path).GetResponse().GetResponseStream()) IsNot Nothing Then
                        PictureBox1.Image = System.Drawing.Image.FromStream(System.Net.WebRequest.Create(Img_path).GetResponse().GetResponseStream())
                    Else
                        PictureBox1.Image = Nothing
                    End If
                Catch ex As Exception
                    PictureBox1.Image = Nothing
                End Try

            End If
            '=== E-INVOCE ===
            Call INV_SET() '先檢查是否不是申請過,再決定要不要INV_SET()
        End If
        ' Mode "D" hides ComboC324 and its label; every other value shows them.
        If PuC276 = "D" Then '==D:台北OPEN POINT
            ComboC324.Visible = False
            Label12.Visible = False
        Else
            ComboC324.Visible = True
            Label12.Visible = True
        End If

        Dim i As Integer = 0  '=20130918目前預設印表機PRINTDOC1
        ' Each array is sized Count + 1 because slot 0 holds the blank "preset paper" entry. A
        ' printer with 5 paper sizes gives indices 0 to 5, and the loop fills 1 to 5.
        Dim List_CodeS(PrintDocument1.PrinterSettings.PaperSizes.Count) As String
        Dim List_TextS(PrintDocument1.PrinterSettings.PaperSizes.Count) As String
        List_CodeS(0) = ""
        List_TextS(0) = fw("預帶紙張")
        i = 1
        For Each ps As System.Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            List_CodeS(i) = ps.PaperName
            List_TextS(i) = ps.PaperName
            i = i + 1
        Next
        ComboListsNotDB(ComboINV3, List_CodeS, List_TextS)
        '=20220307 自動換行加入
        Dim temp As String = ""
        ' An empty saved value selects the blank first entry. The selection is left alone when
        ' ini_rw returns False.
        If ini_rw("MIDEREL", "INV3PAPER", temp, False, True) Then
            If temp <> "" Then
                ComboINV3.SelectedValue = temp
            Else
                ComboINV3.SelectedValue = ""
            End If
        End If
        '=================================
        Dim Inv3_CK As String = ""
        If ini_rw("MIDEREL", "INV3CK", Inv3_CK, False, True) Then
            ' An empty stored value means unchecked; otherwise the stored "True" or "False" is
            ' parsed.
            If Inv3_CK = "" Then
                CK_SN.Checked = False
            Else
                CK_SN.Checked = CBool(Inv3_CK)
            End If
        End If
        '''20140818  修改-BGN
        Me.Width = 400
        Me.Height = 560
        ' The button is placed 50 pixels above the form's bottom edge. With a 30-pixel button, Top
        ' = 560 - (30 + 50) = 480.
        btnSet.Top = (Me.Height - (btnSet.Height + 50))

        ini_read_ALL()

    End Sub
#Region "Variables"
#End Region

End Class
