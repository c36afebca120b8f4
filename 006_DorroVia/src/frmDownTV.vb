''' <summary>
''' A modal dialog that copies one stored file to local disk while showing progress. The file comes
''' either from a binary database column or from an HTTP server. gHelp opens the database, copies
''' its arguments into the form's fields and shows the form modally. Timer1_Tick then picks one
''' download routine from the file name, prfilepath and prMSSQL. Each database routine first reads
''' the column's byte length with DATALENGTH, then pulls 131072-byte slices with READTEXT into a
''' FileStream until that length is reached. Every routine closes the form in its Finally block,
''' which ends ShowDialog so gHelp can close the connection, dispose the form and return leRn.
''' </summary>
Public Class frmDownTV
    Dim AdoSer As ClassMSDB

    ''' <summary>
    ''' Result flag returned by gHelp. It is cleared at the start of gHelp and set True by a routine
    ''' that finishes its download.
    ''' </summary>
    Dim leRn As Boolean
    Dim priFileName As String
    Dim priFileType As String
    Dim priTitle As String

    Dim all_path1 As String
    Dim prfilepath As String

    Dim prfileNameCloseExe As String


    ''' <summary>
    ''' Defaults to True, but gHelp always overwrites it. True sends a prfilepath download to the
    ''' database path; False sends it to the HTTP path.
    ''' </summary>
    Dim prMSSQL As Boolean = True

    ''' <summary>
    ''' Expected byte length of an HTTP download. The downloaded file must match it exactly.
    ''' </summary>
    Dim prsize As Integer
    ''' <summary>
    ''' Entry point for the dialog. The database is opened before anything else, so a failed
    ''' connection never shows the form. Every argument is stored in a field before ShowDialog,
    ''' because frmDownTV_Load and Timer1_Tick read only those fields. The form is disposed in
    ''' Finally, so each instance serves a single call.
    ''' </summary>
    Public Function gHelp(ByVal byFileName As String, ByVal byFileType As String, ByVal bytitle As String, Optional ByVal all_path As String = "", Optional ByVal byfilepath As String = "", Optional ByVal byfileNameCloseExe As String = "", Optional ByVal byMSSQL As Boolean = True, Optional ByVal bySize As Integer = 0) As Boolean
        Dim SQLS As String = ""

        Try
            leRn = False

            ' A False result raises an error with a network-connection message. The Catch below
            ' catches it, shows the message and makes gHelp return False.
            Dim ss As Boolean = Fun_Days.OpenDB(AdoSer, SQLS)

            If ss = False Then
                Err.Description = "您的電腦【無法上網】或" & vbCrLf & vbCrLf & "可能有【網路斷斷續續】的情況" & vbCrLf & vbCrLf & ",勿使用品質不佳的3G上網或無線網路。"
                Err.Raise(1)
            End If
            priFileName = byFileName

            priFileType = byFileType
            priTitle = bytitle

            all_path1 = all_path
            prfilepath = byfilepath

            prfileNameCloseExe = byfileNameCloseExe

            prMSSQL = byMSSQL

            prsize = bySize
            ' The account backup is keyed by PubMSCompUser, so an empty account is rejected here,
            ' before the dialog ever opens.
            If priFileName.ToUpper = "AccessUpDBDown".ToUpper Then
                If Fun_Days.PubMSCompUser.Trim = "" Then
                    Err.Description = "無（企業帳號）無法下載備份數據."
                    Err.Raise(1)
                End If
            End If

            ' Blocks until a download routine calls Me.Close in its Finally block.
            Me.ShowDialog()
            ' leRn is set True here once the dialog closes, so only an exception raised in this
            ' method makes gHelp return False.
            leRn = True

        Catch ex As Exception
            leRn = False
            ShowMsg(Me, ex, Err, "", False)

        Finally
            ' AdoSer is checked for Nothing before closing, because the Finally block also runs
            ' when opening failed.
            If AdoSer IsNot Nothing Then
                AdoSer.Close()
            End If
            ' Dispose runs after every path, so callers must create a new form for each download.
            Me.Dispose()
        End Try
        Return leRn
    End Function

    ''' <summary>
    ''' Runs only while the form is shown modally, so the download starts after ShowDialog has
    ''' begun. The timer is disabled before dispatching; the routines pump messages with DoEvents,
    ''' and an enabled timer could re-enter this handler.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not Me.Modal Then Exit Sub
        Timer1.Enabled = False
        ' Dispatch order: the account backup, then the EZRpWork executable, then a download to an
        ' explicit prfilepath (database or HTTP), and otherwise a plain database download into the
        ' startup or given folder.
        Select Case priFileName.ToUpper
            Case "AccessUpDBDown".ToUpper
                Call PrDownSysDBBackDown()

            Case "EZRpWork".ToUpper
                Call PrDownExcelWorkSys()
            Case Else
                If prfilepath.Trim <> "" Then
                    If prMSSQL Then
                        Call PrDownSys_CloseExe()
                    Else
                        Dim HttpURL As String = "http://www.updates.example/public/"
                        Dim HttpURL_BK As String = "http://mirror.example/ERPOUT/"
                        Dim referrMessage As String = ""
                        ' The second address is tried first. The first address is used only when
                        ' that attempt returns False.
                        If PrDownSys_CloseExe_Http_DownTV(HttpURL_BK, referrMessage) = False Then
                            PrDownSys_CloseExe_Http_DownTV(HttpURL, referrMessage)
                        End If

                    End If

                Else
                    Call PrDownSys()
                End If

        End Select
    End Sub
    Private Sub frmDownTV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = AppFromIcon()
        ' When titletype is set, the form name in brackets is placed before the caller's title.
        Me.Text = IIf(titletype, "[" & Me.Name & "]", "") & priTitle
    End Sub

    ''' <summary>
    ''' Downloads the row whose A01 equals priFileName from column C01. For example, priFileName
    ''' "Report" with priFileType ".dll" and no all_path1 gives StartupPath\Report.dll.
    ''' </summary>
    Private Sub PrDownSys()
        Dim SQLS, SQLw As String
        Dim Col As String = priFileName
        Dim FaColumn As String = "C01"
        Dim TableName As String = "CHAIR.dbo.HAIRUpdateDB"
        Dim Readtext_size As Integer = 131072
        Dim file_path As String
        If all_path1 = "" Then
            file_path = Application.StartupPath & "\" & priFileName & priFileType

        Else
            file_path = all_path1 & "\" & priFileName & priFileType

        End If
        Try

            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            Me.Refresh()

            ' Single quotes in the key are doubled so they stay inside the SQL string literal.
            SQLw = " A01='" & Replace(Col, "'", "''") & "'"
            ' DATALENGTH gives the stored byte count. A missing row or a NULL column leads to the
            ' "no data" error below.
            SQLS = "SELECT DATALENGTH(" & FaColumn & ") FROM " & TableName & " WHERE " & SQLw
            AdoSer.objCmd.CommandText = SQLS
            Dim info = AdoSer.objCmd.ExecuteScalar
            If Not info Is Nothing AndAlso Not info Is DBNull.Value Then
                Dim dbInfo As Integer = info


                ' The bar counts slices plus one. For 300000 bytes: Int(2.29)=2, plus 1 gives 3,
                ' and slices of 131072, 131072 and 37856 step it to 3. For exactly 262144 bytes
                ' the maximum is 3 but only 2 slices run, so the value is set to Maximum after the
                ' loop.
                ProgressBar1.Maximum = Int(dbInfo / Readtext_size) + 1
                ProgressBar1.Visible = True
                ProgressBar1.Value = 0
                ProgressBar1.Refresh()

                ' TEXTPTR finds the column's text pointer, and READTEXT returns {1} bytes starting
                ' at offset {0}. Both are filled in per slice by String.Format.
                Dim mySQL As String = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & FaColumn & ") FROM " & TableName & " WHERE " & SQLw & " READTEXT " & TableName & "." & FaColumn & " @ptrval {0} {1}"
                Dim currentByte As Integer = 0
                ' FileMode.Create truncates any existing file at the target path.
                Dim tmpf As New IO.FileStream(file_path, IO.FileMode.Create)

                While currentByte < dbInfo
                    ' Each slice is a full 131072 bytes, except the last, which takes only the
                    ' remainder.
                    Dim Be_Valu As Integer = IIf(dbInfo - currentByte >= Readtext_size, Readtext_size, (dbInfo - currentByte))
                    ' Each slice waits half a second, so a 300000-byte file spends at least 1.5
                    ' seconds in sleeps.
                    System.Threading.Thread.Sleep(500)

                    TL.Text = Fun_frmAuto.fw("檔案：") & Format(currentByte, "##,##0") & "/" & Format(dbInfo, "##,##0")
                    ProgressBar1.Refresh()
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()

                    Me.Refresh()
                    Me.Update()
                    ' The loop runs on the UI thread, so DoEvents is what lets the label and
                    ' progress bar repaint between slices.
                    Application.DoEvents()

                    AdoSer.objCmd.CommandText = String.Format(mySQL, currentByte, Be_Valu)
                    ' ExecuteScalar returns this slice as a byte array.
                    Dim myByte() As Byte = AdoSer.objCmd.ExecuteScalar

                    TL.Text = Fun_frmAuto.fw("檔案：") & Format(currentByte, "##,##0") & "/" & Format(dbInfo, "##,##0")
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()

                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()

                    tmpf.Write(myByte, 0, myByte.Length)
                    ' The offset advances by the requested slice size, which READTEXT must match
                    ' for the next offset to be right.
                    currentByte += Be_Valu

                    ProgressBar1.Value += 1
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()

                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()

                End While

                tmpf.Close()

                ProgressBar1.Value = ProgressBar1.Maximum
                ProgressBar1.Refresh()
                Me.Refresh()


            Else
                ' Raised when no row or a NULL column was found. The Catch shows the message and
                ' leRn stays False.
                Err.Description = "無資料，可供下載。"
                Err.Raise(1)
            End If

            leRn = True


        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)

        Finally
            ' Runs on success and failure alike. Me.Close ends the ShowDialog call in gHelp.
            TL.Text = ""


            ProgressBar1.Visible = False

            Me.Close()
        End Try


    End Sub


    ''' <summary>
    ''' Same slice loop as PrDownSys, but it writes to the exact path in prfilepath. If a process
    ''' name was given, that process is killed first, before the Try, so a running file can be
    ''' overwritten.
    ''' </summary>
    Private Sub PrDownSys_CloseExe()
        Dim SQLS, SQLw As String
        Dim Col As String = priFileName
        Dim FaColumn As String = "C01"
        Dim TableName As String = "CHAIR.dbo.HAIRUpdateDB"
        Dim Readtext_size As Integer = 131072

        Dim file_path As String = prfilepath

        If prfileNameCloseExe.Trim <> "" Then

            Fun_App.Kill_process(prfileNameCloseExe)
        End If
        Try

            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            Me.Refresh()

            SQLw = " A01='" & Replace(Col, "'", "''") & "'"
            SQLS = "SELECT DATALENGTH(" & FaColumn & ") FROM " & TableName & " WHERE " & SQLw
            AdoSer.objCmd.CommandText = SQLS
            Dim info = AdoSer.objCmd.ExecuteScalar
            If Not info Is Nothing AndAlso Not info Is DBNull.Value Then
                Dim dbInfo As Integer = info


                ProgressBar1.Maximum = Int(dbInfo / Readtext_size) + 1
                ProgressBar1.Visible = True
                ProgressBar1.Value = 0
                ProgressBar1.Refresh()

                Dim mySQL As String = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & FaColumn & ") FROM " & TableName & " WHERE " & SQLw & " READTEXT " & TableName & "." & FaColumn & " @ptrval {0} {1}"
                Dim currentByte As Integer = 0
                Dim tmpf As New IO.FileStream(file_path, IO.FileMode.Create)

                While currentByte < dbInfo
                    Dim Be_Valu As Integer = IIf(dbInfo - currentByte >= Readtext_size, Readtext_size, (dbInfo - currentByte))
                    System.Threading.Thread.Sleep(500)

                    TL.Text = Fun_frmAuto.fw("檔案：") & Format(currentByte, "##,##0") & "/" & Format(dbInfo, "##,##0")
                    ProgressBar1.Refresh()
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()

                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()

                    AdoSer.objCmd.CommandText = String.Format(mySQL, currentByte, Be_Valu)
                    Dim myByte() As Byte = AdoSer.objCmd.ExecuteScalar

                    TL.Text = Fun_frmAuto.fw("檔案：") & Format(currentByte, "##,##0") & "/" & Format(dbInfo, "##,##0")
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()

                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()

                    tmpf.Write(myByte, 0, myByte.Length)
                    currentByte += Be_Valu

                    ProgressBar1.Value += 1
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()

                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()

                End While

                tmpf.Close()

                ProgressBar1.Value = ProgressBar1.Maximum
                ProgressBar1.Refresh()
                Me.Refresh()


            Else
                Err.Description = "無資料，可供下載。"
                Err.Raise(1)
            End If

            leRn = True


        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)

        Finally
            TL.Text = ""

            ProgressBar1.Visible = False

            Me.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Downloads baseURL plus the file name into Apppath\BackUp, checks the size, then copies the
    ''' file to prfilepath. It returns True on success. On any failure it returns False with
    ''' Err.Description in referrMessage, which lets Timer1_Tick try the other address.
    ''' </summary>
    Private Function PrDownSys_CloseExe_Http_DownTV(ByVal strURL As String, ByRef referrMessage As String) As Boolean
        referrMessage = ""
        Dim Col As String = priFileName

        Dim file_path As String = prfilepath

        Dim file_NEW As System.IO.FileInfo

        If prfileNameCloseExe.Trim <> "" Then

            Fun_App.Kill_process(prfileNameCloseExe)
        End If

        ' The staging file goes into a BackUp folder that this method does not create. Opening the
        ' stream fails if the folder is missing, and the method then returns False.
        Dim file_path_BK As String = Fun_Days.Apppath & "\BackUp\" & Col

        strURL = strURL & Col

        Try

            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            Me.Refresh()

            Dim hwReq As System.Net.HttpWebRequest
            Dim hwRes As System.Net.HttpWebResponse
            hwReq = System.Net.WebRequest.Create(strURL)
            ' An HTTP error or an unreachable host throws here and goes to the outer Catch, so the
            ' method returns False.
            hwRes = hwReq.GetResponse()
            Dim leg As Long = hwRes.ContentLength

            If Not Me.ProgressBar1 Is Nothing Then
                ' The bar here counts bytes, not slices, so Maximum is the reported content length
                ' plus one.
                Me.ProgressBar1.Maximum = CInt(leg) + 1
                System.Windows.Forms.Application.DoEvents()
            End If

            Dim smRead As System.IO.Stream
            smRead = hwRes.GetResponseStream()

            Dim smWrite As System.IO.Stream
            smWrite = New System.IO.FileStream(file_path_BK, IO.FileMode.Create)

            Try
                Dim dl As Long = 0
                Dim size As Integer
                ' The response is copied in 1024-byte reads until Read returns 0.
                Dim b(1023) As Byte

                size = smRead.Read(b, 0, b.Length)

                While (size > 0)

                    dl = size + dl

                    System.Windows.Forms.Application.DoEvents()
                    smWrite.Write(b, 0, size)
                    If Not Me.ProgressBar1 Is Nothing Then
                        ' The bar shows the running byte total.
                        Me.ProgressBar1.Value = CInt(dl)
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    size = smRead.Read(b, 0, b.Length)
                    System.Windows.Forms.Application.DoEvents()
                End While
            Catch ex As Exception
                ' A copy failure is raised again so the outer Catch returns False. The inner
                ' Finally closes both streams first.
                Err.Description = Err.Description
                Err.Raise(1)
            Finally

                Try
                    smWrite.Close()
                    smRead.Close()
                Catch exa As Exception
                End Try

            End Try

            If My.Computer.FileSystem.FileExists(file_path_BK) Then

                file_NEW = My.Computer.FileSystem.GetFileInfo(file_path_BK)


                ' The saved length must equal prsize exactly. With prsize 50000, a 50000-byte file
                ' is copied, while 49999 bytes raise "download failed". With the default prsize of
                ' 0, any non-empty download fails.
                If CInt(file_NEW.Length) <> prsize Then
                    Err.Description = "下載檔案失敗。" & Col
                    Err.Raise(1)
                Else
                    ' The copy is skipped when the target is the staging file itself. Otherwise
                    ' CopyTo overwrites the target.
                    If file_path.Trim <> file_path_BK.Trim Then
                        file_NEW.CopyTo(file_path, True)
                    End If

                End If
            Else
                Err.Description = "下載檔案失敗。" & Col
                Err.Raise(1)
            End If

            leRn = True

            Return True


        Catch ex As Exception
            referrMessage = Err.Description

            Return False

        Finally
            TL.Text = ""

            ProgressBar1.Visible = False

            ' The form is closed even after a failure. Timer1_Tick may still call this method
            ' again for the other address.
            Me.Close()
        End Try


    End Function
    ''' <summary>
    ''' Downloads the company backup from column C04 of another table. The row is keyed by
    ''' PubMSCompUser rather than by the file name. The Catch is empty, so a failure closes the
    ''' dialog without a message.
    ''' </summary>
    Private Sub PrDownSysDBBackDown()

        Dim SQLS, SQLw As String
        Dim Col As String = priFileName
        Dim FaColumn As String = "C04"
        Dim TableName As String = "ralsalioAccDB.dbo.TBBAccessDB"

        Dim Readtext_size As Integer = 131072
        Dim file_path As String
        If all_path1 = "" Then
            file_path = Application.StartupPath & "\" & priFileName & priFileType
        Else
            file_path = all_path1 & "\" & priFileName & priFileType

            ' A custom folder is created when missing, so the FileStream below can open. The
            ' startup folder is assumed to exist.
            If Not My.Computer.FileSystem.DirectoryExists(all_path1) Then
                System.IO.Directory.CreateDirectory(all_path1)
            End If

        End If

        Try

            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            Me.Refresh()

            ' The key comes from the account checked in gHelp.
            SQLw = " A01='" & Replace(PubMSCompUser, "'", "''") & "'"
            SQLS = "SELECT DATALENGTH(" & FaColumn & ") FROM " & TableName & " WHERE " & SQLw
            AdoSer.objCmd.CommandText = SQLS
            Dim info = AdoSer.objCmd.ExecuteScalar
            If Not info Is Nothing AndAlso Not info Is DBNull.Value Then
                Dim dbInfo As Integer = info


                ProgressBar1.Maximum = Int(dbInfo / Readtext_size) + 1
                ProgressBar1.Visible = True
                ProgressBar1.Value = 0
                ProgressBar1.Refresh()

                Dim mySQL As String = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & FaColumn & ") FROM " & TableName & " WHERE " & SQLw & " READTEXT " & TableName & "." & FaColumn & " @ptrval {0} {1}"
                Dim currentByte As Integer = 0
                Dim tmpf As New IO.FileStream(file_path, IO.FileMode.Create)

                While currentByte < dbInfo
                    Dim Be_Valu As Integer = IIf(dbInfo - currentByte >= Readtext_size, Readtext_size, (dbInfo - currentByte))
                    System.Threading.Thread.Sleep(500)

                    TL.Text = Fun_frmAuto.fw("檔案：") & Format(currentByte, "##,##0") & "/" & Format(dbInfo, "##,##0")
                    ProgressBar1.Refresh()
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()

                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()

                    AdoSer.objCmd.CommandText = String.Format(mySQL, currentByte, Be_Valu)
                    Dim myByte() As Byte = AdoSer.objCmd.ExecuteScalar

                    TL.Text = Fun_frmAuto.fw("檔案：") & Format(currentByte, "##,##0") & "/" & Format(dbInfo, "##,##0")
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()

                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()

                    tmpf.Write(myByte, 0, myByte.Length)
                    currentByte += Be_Valu

                    ProgressBar1.Value += 1
                    ProgressBar1.Refresh()
                    ProgressBar1.Update()

                    Me.Refresh()
                    Me.Update()
                    Application.DoEvents()

                End While

                tmpf.Close()

                ProgressBar1.Value = ProgressBar1.Maximum
                ProgressBar1.Refresh()
                Me.Refresh()


            Else
                Err.Description = "無資料，可供下載。"
                Err.Raise(1)
            End If

            leRn = True

            ' Called only after the download succeeds, with this form and a font name.
            Fun_Days.ms_ttf(Me, "微軟正黑體")
        Catch ex As Exception

        Finally
            TL.Text = ""

            ProgressBar1.Visible = False

            Me.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Refreshes StartupPath\&lt;name&gt;.exe from the row keyed 'EZRpWork', ignoring priFileType.
    ''' The local file's size is compared with the stored length, and the download runs only when
    ''' they differ. A missing local file counts as size 0.
    ''' </summary>
    Private Sub PrDownExcelWorkSys()

        Dim SQLS, SQLw As String
        Dim Col As String = priFileName
        Dim FaColumn As String = "C01"
        Dim TableName As String = "CHAIR.dbo.EZ客制程式正式"

        Dim Readtext_size As Integer = 131072

        Dim file_path As String = Application.StartupPath & "\" & priFileName & ".exe"
        Dim size As Long = 0

        If My.Computer.FileSystem.FileExists(file_path) Then
            size = My.Computer.FileSystem.GetFileInfo(file_path).Length
        End If

        ' The EZRpWork process is killed before any check, even when the file turns out to be
        ' current.
        Fun_App.Kill_process("EZRpWork")
        Try

            SQLw = " A01='EZRpWork'"
            SQLS = "SELECT DATALENGTH(" & FaColumn & ") FROM " & TableName & " WHERE " & SQLw
            AdoSer.objCmd.CommandText = SQLS
            Dim info = AdoSer.objCmd.ExecuteScalar
            If Not info Is Nothing AndAlso Not info Is DBNull.Value Then
                Dim dbInfo As Integer = info
                ' Equal sizes skip the download but still set leRn True. For example, 1048576
                ' local bytes against 1048576 stored bytes downloads nothing.
                If size <> dbInfo Then
                    ProgressBar1.Visible = True
                    ProgressBar1.Refresh()
                    Me.Refresh()

                    ProgressBar1.Maximum = Int(dbInfo / Readtext_size) + 1
                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    ProgressBar1.Refresh()

                    Dim mySQL As String = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & FaColumn & ") FROM " & TableName & " WHERE " & SQLw & " READTEXT " & TableName & "." & FaColumn & " @ptrval {0} {1}"
                    Dim currentByte As Integer = 0
                    Dim tmpf As New IO.FileStream(file_path, IO.FileMode.Create)

                    While currentByte < dbInfo
                        Dim Be_Valu As Integer = IIf(dbInfo - currentByte >= Readtext_size, Readtext_size, (dbInfo - currentByte))
                        System.Threading.Thread.Sleep(500)

                        TL.Text = Fun_frmAuto.fw("檔案：") & Format(currentByte, "##,##0") & "/" & Format(dbInfo, "##,##0")
                        ProgressBar1.Refresh()
                        ProgressBar1.Refresh()
                        ProgressBar1.Update()

                        Me.Refresh()
                        Me.Update()
                        Application.DoEvents()

                        AdoSer.objCmd.CommandText = String.Format(mySQL, currentByte, Be_Valu)
                        Dim myByte() As Byte = AdoSer.objCmd.ExecuteScalar

                        TL.Text = Fun_frmAuto.fw("檔案：") & Format(currentByte, "##,##0") & "/" & Format(dbInfo, "##,##0")
                        ProgressBar1.Refresh()
                        ProgressBar1.Update()

                        Me.Refresh()
                        Me.Update()
                        Application.DoEvents()

                        tmpf.Write(myByte, 0, myByte.Length)
                        currentByte += Be_Valu

                        ProgressBar1.Value += 1
                        ProgressBar1.Refresh()
                        ProgressBar1.Update()

                        Me.Refresh()
                        Me.Update()
                        Application.DoEvents()

                    End While

                    tmpf.Close()

                    ProgressBar1.Value = ProgressBar1.Maximum
                    ProgressBar1.Refresh()
                    Me.Refresh()

                End If
            Else
                Err.Description = "無資料，可供下載。"
                Err.Raise(1)
            End If

            leRn = True

        Catch ex As Exception
            ShowMsg(Me, ex, Err, "", False)

        Finally
            TL.Text = ""

            ProgressBar1.Visible = False

            Me.Close()
        End Try


    End Sub
End Class
