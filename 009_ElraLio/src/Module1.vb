''' <summary>
''' Provides shared UI-localisation helpers plus small process, permission and number utilities.
''' Text goes through fw, which only when PuC153 is "A" runs T_C's term swaps and then
''' simplified-character conversion. fun_FromTWtoCN applies fw to a form's caption and controls, and
''' Sub_fromfromTwtoCn recurses into nested containers. SetFontSize is a guarded entry point into
''' that walk, so PuC153 must be set before forms are shown.
''' </summary>
Module Module1
    Public Const PubTW As String = "TW"
    Public Const PubCN As String = "CN"
    ''' <summary>
    ''' Only "A" turns conversion on; the default "B", or any other value, makes fw return its input
    ''' unchanged.
    ''' </summary>
    Public PuC153 As String = "B" '用來指定中文繁簡轉換
    Public PubSysTWCN As String = "TW" '固定使用

    Public pubhttpMain As String = "http://www.sample-vendor.example/"
    ''' <summary>
    ''' Built once when the module initialises, so a later change to pubhttpMain does not update
    ''' this value.
    ''' </summary>
    Public cHttpHelp As String = pubhttpMain & "teach/"

    '台灣繁體轉大陸簡體
    Public Function T_C(ByVal cTextTW As String) As String
        ' The chained Replace calls run left to right, so a later pair sees earlier output: "連線"
        ' becomes "連接" on the later line, after the earlier "連接" to "通路" pair has already run, and
        ' stays "連接". Nothing input throws here.
        cTextTW = cTextTW.Replace("網路", "網絡").Replace("電腦", "計算機").Replace("程式", "程序").Replace("資料庫", "數據庫")
        cTextTW = cTextTW.Replace("軟體", "軟件").Replace("硬體", "硬件").Replace("防毒", "殺毒").Replace("登入", "登錄")
        cTextTW = cTextTW.Replace("螢幕", "螢屏").Replace("當機", "死機").Replace("列印", "打印").Replace("登出", "註銷")
        cTextTW = cTextTW.Replace("記憶體", "內存").Replace("預設", "默認").Replace("桌面", "壁紙").Replace("伺服器", "服務器")
        cTextTW = cTextTW.Replace("視窗", "窗口").Replace("連接", "通路").Replace("磁碟機", "磁盤").Replace("檔案", "文件")
        cTextTW = cTextTW.Replace("硬碟", "硬盤").Replace("圖示", "圖標").Replace("進階", "高級").Replace("互動", "交互")
        cTextTW = cTextTW.Replace("稽核", "審核").Replace("重新開機", "重新啟動").Replace("反應", "反饋").Replace("線上", "在線")
        cTextTW = cTextTW.Replace("連結", "鍵結").Replace("主機", "服務器").Replace("設定", "設置").Replace("元件", "組件")
        cTextTW = cTextTW.Replace("作業系統", "操作系統").Replace("晶片", "芯片").Replace("連線", "連接").Replace("合約", "合同")
        ' "點擊滑鼠2下" is replaced before "滑鼠", giving "鼠標雙擊"; reversing the pairs would leave
        ' "點擊鼠標2下".
        cTextTW = cTextTW.Replace("點擊二下", "雙擊").Replace("點擊滑鼠2下", "鼠標雙擊").Replace("滑鼠", "鼠標")
        cTextTW = cTextTW.Replace("工作列", "任務欄").Replace("用戶端", "客戶端").Replace("展示", "演示").Replace("字型", "字體")
        cTextTW = cTextTW.Replace("送出", "提交").Replace("支援", "支持").Replace("關聯", "聯動")
        cTextTW = cTextTW.Replace("檢視", "查看").Replace("資訊", "信息").Replace("行動電話", "移動電話")
        cTextTW = cTextTW.Replace("西元", "公元").Replace("行銷", "營銷").Replace("需求", "訴求")
        cTextTW = cTextTW.Replace("信箱", "郵箱").Replace("封鎖", "阻止").Replace("促銷", "擴銷")
        Return cTextTW
    End Function

    '繁簡轉換
    Public Function fw(ByVal cTextTW As String) As String
        Try
            Select Case PuC153
                Case "A"
                    ' Terms are swapped while still in traditional characters, because T_C's
                    ' patterns are written in traditional form.
                    cTextTW = T_C(cTextTW) '先將字轉換,再轉簡體
                    ' LCID 2052 selects mainland Chinese for the StrConv character mapping.
                    fw = StrConv(cTextTW, VbStrConv.SimplifiedChinese, 2052)
                Case Else
                    fw = cTextTW
            End Select
        Catch ex As Exception

            ' If StrConv fails, the returned text already carries T_C's term swaps but not
            ' simplified characters; a Nothing input comes back as Nothing.
            fw = cTextTW
        End Try
    End Function
    '顯示方式(台灣轉大陸繁簡轉換)
    Public Function fun_FromTWtoCN(ByRef tmpForm As Form) As Boolean
        ' Returning False here leaves the form untouched, so callers can tell that no conversion
        ' was applied.
        If PuC153 <> "A" Then
            Return False
        End If
        Try
            tmpForm.Text = fw(tmpForm.Text)
            ' Only the form's direct children are walked here; nested ones are reached through
            ' Sub_fromfromTwtoCn.
            For Each container As Control In tmpForm.Controls

                If TypeOf container Is Label Then
                    container.Text = fw(container.Text)
                ElseIf TypeOf container Is Windows.Forms.LinkLabel Then
                    container.Text = fw(container.Text)
                ElseIf TypeOf container Is RadioButton Then
                    container.Text = fw(container.Text)
                ElseIf TypeOf container Is CheckBox Then
                    container.Text = fw(container.Text)
                ElseIf TypeOf container Is Button Then
                    container.Text = fw(container.Text)
                ElseIf TypeOf container Is MenuStrip Then
                    ' MenuStrip derives from ToolStrip, so this branch must come before the
                    ' ToolStrip test, or menus would take the toolbar path.
                    Dim myMenu As MenuStrip = container
                    '處理Menu
                    For Each m As ToolStripItem In myMenu.Items
                        If TypeOf m Is ToolStripMenuItem Then
                            m.Text = fw(m.Text)
                            m.ToolTipText = fw(m.ToolTipText)
                        End If
                    Next
                ElseIf TypeOf container Is ToolStrip Then
                    Dim MyToolbar As ToolStrip = container
                    ''處理ToolBar
                    For Each T As ToolStripItem In MyToolbar.Items
                        If TypeOf T Is ToolStripButton Then
                            T.Text = fw(T.Text)
                            T.ToolTipText = fw(T.ToolTipText)
                        End If
                    Next
                Else
                    ' Controls that match none of the types above and have no children, such as
                    ' text boxes, keep their text.
                    If container.HasChildren Then
                        If TypeOf container Is GroupBox Then
                            container.Text = fw(container.Text)
                        End If
                        Sub_fromfromTwtoCn(container)
                    End If
                End If

            Next
        Catch ex As Exception
            ' An exception stops the walk, but the controls already converted keep their new text.
            Return False
        End Try
        Return True
    End Function


    '講RichTextBox,MenuStrip......從 台灣轉大陸簡體
    Private Sub Sub_fromfromTwtoCn(ByRef container As Control)
        ' Failures are swallowed here, so an error stops only this container's remaining children
        ' and the caller's loop continues.
        Try
            Dim containerf As Control = Nothing
            For Each containerf In container.Controls
                If TypeOf containerf Is Label Then
                    containerf.Text = fw(containerf.Text)
                ElseIf TypeOf containerf Is Windows.Forms.LinkLabel Then
                    containerf.Text = fw(containerf.Text)
                ElseIf TypeOf containerf Is RadioButton Then
                    containerf.Text = fw(containerf.Text)
                ElseIf TypeOf containerf Is CheckBox Then
                    containerf.Text = fw(containerf.Text)
                ElseIf TypeOf containerf Is Button Then
                    containerf.Text = fw(containerf.Text)
                ElseIf TypeOf containerf Is MenuStrip Then
                    Dim myMenu As MenuStrip = containerf
                    '處理Menu
                    For Each m As ToolStripItem In myMenu.Items
                        If TypeOf m Is ToolStripMenuItem Then
                            m.Text = fw(m.Text)
                            m.ToolTipText = fw(m.ToolTipText)
                        End If
                    Next
                ElseIf TypeOf containerf Is ToolStrip Then
                    Dim MyToolbar As ToolStrip = containerf
                    ''處理ToolBar
                    For Each T As ToolStripItem In MyToolbar.Items
                        If TypeOf T Is ToolStripButton Then
                            T.Text = fw(T.Text)
                            T.ToolTipText = fw(T.ToolTipText)
                        End If
                    Next
                Else
                    If containerf.HasChildren Then
                        If TypeOf containerf Is GroupBox Then
                            containerf.Text = fw(containerf.Text)
                        End If
                        Sub_fromfromTwtoCn(containerf)
                    End If
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    Public Sub SetFontSize(ByVal c As Control)
        On Error Resume Next
        ' The conversion needs a Form; a non-Form control fails the implicit cast, and On Error
        ' Resume Next makes that a no-op. No font is changed.
        fun_FromTWtoCN(c)
    End Sub

    Public Sub set_everyone(ByVal path1 As String)
        Try
            Dim thisdir As System.IO.DirectoryInfo
            thisdir = New System.IO.DirectoryInfo(path1)

            Dim thisDirSecurity As System.Security.AccessControl.DirectorySecurity
            thisDirSecurity = thisdir.GetAccessControl
            Dim fsar As System.Security.AccessControl.FileSystemAccessRule
            fsar = New _
            System.Security.AccessControl.FileSystemAccessRule("Everyone", _
            System.Security.AccessControl.FileSystemRights.FullControl, _
            System.Security.AccessControl.AccessControlType.Allow)
            thisDirSecurity.AddAccessRule(fsar)
            thisdir.SetAccessControl(thisDirSecurity)
        Catch ex As Exception
        End Try

    End Sub


    '呼叫程式
    Public Sub Pub_call_process(ByVal path1 As String, ByVal byleHidden As Boolean, Optional ByVal by參數 As String = "")
        Dim objProcess As New Process
        objProcess.StartInfo.FileName = path1
        ' Arguments are set only when something other than blank space is given.
        If by參數.Trim <> "" Then
            objProcess.StartInfo.Arguments = by參數
        End If

        If byleHidden Then
            objProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        Else
            objProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        End If
        objProcess.Start()
        ' Close and Dispose free only this Process object; the started program keeps running.
        objProcess.Close()
        objProcess.Dispose()
    End Sub

    '文字轉數值---------------------
    Public Function CDBL_X(ByVal INSER) As Double
        Try
            ' Appending "" turns Nothing into an empty string and a number into its text, so Trim
            ' always has a string.
            INSER = INSER & ""
            If IsNumeric(INSER.Trim) Then
                CDBL_X = Convert.ToDouble(INSER.Trim)
            Else
                CDBL_X = 0.0
            End If
        Catch ex As Exception
            CDBL_X = 0.0
        End Try
    End Function
End Module
