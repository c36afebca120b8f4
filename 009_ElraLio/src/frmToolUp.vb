' Updates the installed program from a database server and from two HTTP mirrors, and offers a
' manual archive download. On load the form exits if another copy is already running, writes three
' helper batch scripts into BackUp if they are missing, and picks server and web addresses from
' whether cn.dll exists. Button1 starts Timer1, whose tick reads file lists and sizes over
' ClassDB, then fetches files by HTTP through PrDownSysFileHttp, trying the mirror-b URL before
' the mirror-a URL. If the per-file update fails it falls back to the full archive and
' SysDownRAR.bat. Each download path hides Button1 and Button2, shows ProgressBar1 and restores
' them in a Finally block, and Kill_process stops the related programs before files are replaced.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class frmToolUp
    ''' <summary>
    ''' Process name passed to Kill_process by every update path. The generated batch scripts and
    ''' the A01 filters spell the same name as literals, so changing this constant alone does not
    ''' change them.
    ''' </summary>
    Public Const PuSysType As String = "DorroVia"
    ''' <summary>
    ''' Same text as the A01 key that PrDownSysZip writes into its query as a literal.
    ''' </summary>
    Public Const PuSysTypeZip As String = "EZTooLZIP"
    ''' <summary>
    ''' Load overwrites PuServer_SER according to PuC153, so this starting value only lasts until
    ''' the form has loaded.
    ''' </summary>
    Public PuServer_SER As String = "dbhost.example"
    Public PuUID_SER As String = "updateuser"
    Public PuPWD_SER As String = "YOUR_PASSWORD"
    Public PuDataBase_SER As String = "CHAIR"
    ''' <summary>
    ''' TL shows this text again in the Finally blocks of the database download methods after each
    ''' transfer ends.
    ''' </summary>
    Public cSysTemName As String = Module1.fw("「EZ程式更新」")
    Private leButtonAuto As Boolean = False
    Public strNewLine2 As String = vbCrLf & vbCrLf                              '換行
    ''' <summary>
    ''' Shown when ClassDB.Open returns False. The callers append " ..c" before raising it.
    ''' </summary>
    Public offline_msg As String = fw("【系統無法與EzTooL連線】" _
                & strNewLine2 _
                & "可能原因:" _
                & strNewLine2 _
                & "(1)網路斷線、網路頻寬太低、網路訊號不佳" _
                & strNewLine2 _
                & "請檢查您的網路連線環境。" _
                & strNewLine2 _
                & "(2)防毒軟體或防火牆阻擋EzTooL" _
                & strNewLine2 _
                & "請參照您的防毒軟體或防火牆使用手冊將EzTooL列為可允許軟體。" _
                & strNewLine2 _
                & "或是直接關閉您的防毒軟體或防火牆。" _
                & strNewLine2 _
                & "PS.EzTooL使用 TCP Port: 1433、1434、1435、1436")

    Private Sub frmToolUp_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    ''' <summary>
    ''' Runs once at startup. It stops a second running copy, creates any missing helper scripts
    ''' under BackUp, then sets the region flags and the server and web addresses that the update
    ''' and help links use.
    ''' </summary>
    Private Sub frmToolUp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.EZ164
        Dim d1 As String, d2 As String, d3 As String
        d2 = ""
        d3 = ""
        ' GetProcessesByName includes this process, so a length above 1 means another copy with
        ' the same name is running, and End quits before any file is touched.
        Dim strProcessName As String = Process.GetCurrentProcess.ProcessName '取得現行程式名
        Dim ps() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(strProcessName) '取得正在執行的 Process 
        If ps.Length > 1 Then End
        set_everyone(Application.StartupPath)
        ' Each script is written only if it does not already exist, so an existing script is kept.
        ' SysStart.bat logs the date and pings loopback three times with a 1000 ms timeout, which
        ' gives roughly a two-second pause. It then starts the main executable, and Timer1_Tick
        ' calls it just before End.
        d1 = Application.StartupPath & "\BackUp\SysStart.bat"
        If My.Computer.FileSystem.FileExists(d1) = False Then
            d3 = vbCrLf
            d3 = d3 & "@ DATE /T > .\BackUp\DownExelog.txt" & vbCrLf
            d3 = d3 & "@ ping 127.0.0.1 -n 3 -w 1000 > nul" & vbCrLf
            d3 = d3 & "START DorroVia.EXE" & vbCrLf
            d3 = d3 & "EXIT" & vbCrLf
            My.Computer.FileSystem.WriteAllText(d1, d3, False, Encoding.Default)
        End If
        ' Extracts EZCuDown.rar from BackUp into the current folder with -y, which overwrites
        ' without asking, and appends the output to the log. A missing archive jumps to ErrEnd.
        ' The relative .\BackUp paths only resolve when the working directory is the startup
        ' folder.
        d1 = Application.StartupPath & "\BackUp\EZCuDownRAR.bat"
        If My.Computer.FileSystem.FileExists(d1) = False Then
            d3 = vbCrLf
            d3 = d3 & "@ DATE /T > .\BackUp\DownExelog.txt" & vbCrLf
            d3 = d3 & "if not Exist .\BackUp\EZCuDown.rar Goto ErrEnd" & vbCrLf
            d3 = d3 & "@ ping 127.0.0.1 -n 3 -w 1000 > nul" & vbCrLf
            d3 = d3 & "@ .\BackUp\rar x .\BackUp\EZCuDown.rar .\ -y >> .\BackUp\DownExelog.txt" & vbCrLf
            d3 = d3 & vbCrLf
            d3 = d3 & "EXIT" & vbCrLf
            d3 = d3 & vbCrLf
            d3 = d3 & "GOTO END" & vbCrLf
            d3 = d3 & ":ErrEND" & vbCrLf
            d3 = d3 & vbCrLf
            d3 = d3 & ":End" & vbCrLf
            d3 = d3 & "@ Time /T >> .\BackUp\DownExelog.txt" & vbCrLf
            My.Computer.FileSystem.WriteAllText(d1, d3, False, Encoding.Default)
        End If
        ' Same layout as the script above, but for SysDown.rar, and it restarts the main
        ' executable after extracting. PrDownSys, PrDownSys_AdoConn and PrDownSys_Http all run
        ' this script after saving SysDown.rar.
        d1 = Application.StartupPath & "\BackUp\SysDownRAR.bat"
        If My.Computer.FileSystem.FileExists(d1) = False Then
            d3 = vbCrLf
            d3 = d3 & "@ DATE /T > .\BackUp\DownExelog.txt" & vbCrLf
            d3 = d3 & "if not Exist .\BackUp\SysDown.rar Goto ErrEnd" & vbCrLf
            d3 = d3 & "@ ping 127.0.0.1 -n 3 -w 1000 > nul" & vbCrLf
            d3 = d3 & "@ .\BackUp\rar x .\BackUp\SysDown.rar .\ -y >> .\BackUp\DownExelog.txt" & vbCrLf
            d3 = d3 & "START DorroVia.EXE" & vbCrLf
            d3 = d3 & "EXIT" & vbCrLf
            d3 = d3 & vbCrLf
            d3 = d3 & "GOTO END" & vbCrLf
            d3 = d3 & ":ErrEND" & vbCrLf
            d3 = d3 & vbCrLf
            d3 = d3 & ":END" & vbCrLf
            d3 = d3 & vbCrLf
            d3 = d3 & "@ Time /T >> .\BackUp\DownExelog.txt" & vbCrLf
            My.Computer.FileSystem.WriteAllText(d1, d3, False, Encoding.Default)
        End If

        ' The presence of cn.dll in the startup folder is the only input here: if present,
        ' PubSysTWCN is CN and PuC153 becomes A; if absent, TW and B.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\cn.dll") = True Then
            PubSysTWCN = "CN"
        Else
            PubSysTWCN = "TW"
        End If
        If PubSysTWCN = "TW" Then
            PuC153 = "B"
        Else
            PuC153 = "A"
        End If

        SetFontSize(Me)
        ' PuC153 A pairs the portal-b host, used both as the database server and as the web root,
        ' with its help path. B pairs dbhost with the portal-a web root. LinkLabel2 later opens
        ' pubhttpMain followed by "05/".
        If PuC153 = "A" Then
            PuServer_SER = "portal-b.example"
            pubhttpMain = "http://portal-b.example/"
            cHttpHelp = pubhttpMain & "teach/"
        Else
            PuServer_SER = "dbhost.example"
            pubhttpMain = "http://portal-a.example/"
            cHttpHelp = pubhttpMain & "teach/"
        End If
    End Sub
    ''' <summary>
    ''' Downloads the main archive from the C01 column of HAIRUpdateDB on its own ClassDB connection
    ''' and closes that connection in Finally. With no file name it saves to BackUp\SysDown.rar,
    ''' kills the related programs, runs SysDownRAR.bat and ends the process. With a name, as
    ''' LinkLabel1 passes, it only saves the file and reports completion.
    ''' </summary>
    Private Sub PrDownSys(Optional ByVal byfileName As String = "")
        Dim d1 As String, d2 As String, d3 As String, d4 As String
        d2 = ""
        d3 = ""
        Dim strProcessName As String = Process.GetCurrentProcess.ProcessName '取得現行程式名
        Dim ps() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(strProcessName) '取得正在執行的 Process 
        ' Starts as Nothing so the Finally block can tell whether a connection was ever created
        ' before closing it.
        Dim AdoSER As ClassDB = Nothing '設定連接變數
        Dim ServerFiled4 As String, autofield As String, table2 As String
        Dim i As Double
        Dim bytesRead As Integer
        ServerFiled4 = "C01"
        table2 = "HAIRUpdateDB"
        ' Chunk size for each READTEXT request: 131072 bytes.
        bytesRead = 1024 * 128

        If byfileName.Trim = "" Then
            d1 = Application.StartupPath & "\BackUp\SysDown.rar"
        Else
            d1 = byfileName
        End If

        Try
            TL.Text = fw("更新檔案下載中")
            LinkLabel1.Enabled = True
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            Me.Refresh()
            autofield = " A01='DorroVia'"

            ' DATALENGTH returns the byte length of the stored blob. No matching row or a NULL
            ' column yields Nothing or DBNull, which leads to the no-data error below.
            d4 = "SELECT DATALENGTH(" & ServerFiled4 & ") FROM " & table2 & " WHERE " & autofield
            AdoSER = New ClassDB(1, "")
            ' The connection string argument is the empty d2 here.
            If AdoSER.Open(d2) = False Then
                ' Description is set before Raise(1), which keeps it, so the Catch block's
                ' MsgBox(Err.Description) shows this text.
                Err.Description = offline_msg & " ..c"
                Err.Raise(1)
            End If
            AdoSER.objCmd.CommandText = d4
            Dim oTemp As Object = AdoSER.objCmd.ExecuteScalar()
            If Not oTemp Is Nothing AndAlso Not oTemp Is System.DBNull.Value Then
                Dim size As Integer
                size = CInt(oTemp)
                ' Example: size 300000 gives Int(2.29) + 1 = 3. The loop below runs three times,
                ' adding 1 each time, so Value ends at 3. An exact multiple such as 262144 gives a
                ' Maximum of 3 but only two steps.
                ProgressBar1.Maximum = Int(size / bytesRead) + 1 '設定ProgressBar的最大值

                ProgressBar1.Visible = True
                ProgressBar1.Value = 0
                Me.up_process(ProgressBar1)
                TL.Text = fw("檔案：0/") & Format(size, "##,##0")
                Me.Refresh()

                ' Read the data in chunks
                d4 = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & ServerFiled4 & ") FROM " & table2 & " WHERE " & autofield & " READTEXT " & table2 & "." & ServerFiled4 & " @ptrval {0} {1}"
                Dim bytesRead1 As Integer
                Dim buffer() As Byte
                Dim currentSize As Integer = 0
                Dim tPath As String = d1

                ' Set up the FileStream
                Dim fs As New FileStream(tPath, FileMode.Create)

                Do While currentSize < size
                    ' Requests the smaller of the chunk size and the remaining bytes. For 300000
                    ' bytes that is 131072, 131072, then 37856.
                    bytesRead1 = IIf(size - currentSize >= bytesRead, bytesRead, size - currentSize)
                    ' The half-second pause runs on the UI thread once per chunk. DoEvents keeps
                    ' the window painting, and the hidden buttons keep Button1 and Button2 from
                    ' being clicked again meanwhile.
                    System.Threading.Thread.Sleep(500)
                    TL.Text = fw("檔案：") & Format(currentSize, "##,##0") & "/" & Format(size, "##,##0")
                    Me.up_process(ProgressBar1)
                    Application.DoEvents()
                    AdoSER.objCmd.CommandText = String.Format(d4, currentSize, bytesRead1)
                    buffer = AdoSER.objCmd.ExecuteScalar
                    TL.Text = fw("檔案：") & Format(currentSize, "##,##0") & "/" & Format(size, "##,##0")
                    Me.up_process(ProgressBar1)
                    Application.DoEvents()
                    ' Writes however many bytes the server returned, while currentSize advances by
                    ' the requested count. These match when the server returns the full slice.
                    fs.Write(buffer, 0, buffer.Length)
                    currentSize += bytesRead1
                    Me.up_process(ProgressBar1, 1)
                    Application.DoEvents()
                Loop

                ' Release the Stream
                fs.Close()


                Me.up_process(ProgressBar1)
                Me.Refresh()
            Else
                Err.Description = fw("無資料，可供下載。")
                Err.Raise(1)
            End If
            ' Only the default-path call replaces the installation. The four named programs are
            ' killed so the batch script can overwrite their files, and End then quits this
            ' updater as well.
            If byfileName.Trim = "" Then
                d2 = PuSysType
                Kill_process(d2)
                d2 = "DorroViaOption"
                Kill_process(d2)
                d2 = "HairEzMail"
                Kill_process(d2)
                d2 = "ElraLioZip"
                Kill_process(d2)
                Dim lefile1 As Boolean = False
                Try
                    ' Shell first tries the path relative to the working directory. Only if that
                    ' throws is the absolute path tried, wrapped in quotes so spaces in the
                    ' startup folder survive.
                    i = Shell(".\BackUp\SysDownRAR.bat")
                    lefile1 = True
                Catch ex As Exception
                    lefile1 = False
                End Try
                Try
                    If lefile1 = False Then i = Shell("""" & Application.StartupPath & "\BackUp\SysDownRAR.bat"" ")
                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
                End
            Else
                ' A user-chosen path only saves the archive. No process is stopped and nothing is
                ' extracted.
                MsgBox(fw("下載完成!!"))
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' Restores the controls hidden at the start, whether the download succeeded or raised.
            If Not AdoSER Is Nothing Then AdoSER.Close()
            TL.Text = cSysTemName
            ProgressBar1.Visible = False
            Button1.Visible = True
            Button2.Visible = True
            LinkLabel1.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Same download as PrDownSys with the default BackUp\SysDown.rar, but it uses a connection the
    ''' caller has already opened and never closes it; Timer1_Tick_備份 closes it. After a successful
    ''' download it always kills the programs, runs SysDownRAR.bat and ends.
    ''' </summary>
    Private Sub PrDownSys_AdoConn(ByRef AdoSER As ClassDB)
        Dim d1 As String, d2 As String, d3 As String, d4 As String
        d2 = ""
        d3 = ""
        Dim strProcessName As String = Process.GetCurrentProcess.ProcessName '取得現行程式名
        Dim ps() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(strProcessName) '取得正在執行的 Process 
        Dim ServerFiled4 As String, autofield As String, table2 As String
        Dim i As Double
        Dim bytesRead As Integer
        ServerFiled4 = "C01"
        table2 = "HAIRUpdateDB"
        bytesRead = 1024 * 128
        d1 = Application.StartupPath & "\BackUp\SysDown.rar"
        Try
            TL.Text = fw("更新檔案下載中")
            LinkLabel1.Enabled = True
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            Me.Refresh()
            autofield = " A01='DorroVia'"

            d4 = "SELECT DATALENGTH(" & ServerFiled4 & ") FROM " & table2 & " WHERE " & autofield
            ' The caller must pass an open connection, because this method issues commands without
            ' calling Open.
            AdoSER.objCmd.CommandText = d4
            Dim oTemp As Object = AdoSER.objCmd.ExecuteScalar()
            If Not oTemp Is Nothing AndAlso Not oTemp Is System.DBNull.Value Then
                Dim size As Integer
                size = CInt(oTemp)
                ProgressBar1.Maximum = Int(size / bytesRead) + 1 '設定ProgressBar的最大值

                ProgressBar1.Visible = True
                ProgressBar1.Value = 0
                Me.up_process(ProgressBar1)
                TL.Text = fw("檔案：0/") & Format(size, "##,##0")
                Me.Refresh()

                ' Read the data in chunks
                d4 = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & ServerFiled4 & ") FROM " & table2 & " WHERE " & autofield & " READTEXT " & table2 & "." & ServerFiled4 & " @ptrval {0} {1}"
                Dim bytesRead1 As Integer
                Dim buffer() As Byte
                Dim currentSize As Integer = 0
                Dim tPath As String = d1

                ' Set up the FileStream
                Dim fs As New FileStream(tPath, FileMode.Create)

                Do While currentSize < size
                    bytesRead1 = IIf(size - currentSize >= bytesRead, bytesRead, size - currentSize)
                    System.Threading.Thread.Sleep(500)
                    TL.Text = fw("檔案：") & Format(currentSize, "##,##0") & "/" & Format(size, "##,##0")
                    Me.up_process(ProgressBar1)
                    Application.DoEvents()

                    AdoSER.objCmd.CommandText = String.Format(d4, currentSize, bytesRead1)
                    buffer = AdoSER.objCmd.ExecuteScalar()
                    TL.Text = fw("檔案：") & Format(currentSize, "##,##0") & "/" & Format(size, "##,##0")
                    Me.up_process(ProgressBar1)
                    Application.DoEvents()

                    fs.Write(buffer, 0, buffer.Length)
                    currentSize += bytesRead1
                    Me.up_process(ProgressBar1, 1)
                    Application.DoEvents()
                Loop

                ' Release the Stream
                fs.Close()


                Me.up_process(ProgressBar1)
                Me.Refresh()
            Else
                Err.Description = fw("無資料，可供下載。")
                Err.Raise(1)
            End If
            ' Reached only after the whole blob has been written. The no-data branch raises first
            ' and skips the process kills.
            d2 = PuSysType
            Kill_process(d2)
            d2 = "DorroViaOption"
            Kill_process(d2)
            d2 = "HairEzMail"
            Kill_process(d2)
            d2 = "ElraLioZip"
            Kill_process(d2)
            Dim lefile As Boolean = False
            Try
                i = Shell(".\BackUp\SysDownRAR.bat")
                lefile = True
            Catch ex As Exception
                lefile = False
            End Try
            Try
                If lefile = False Then i = Shell("""" & Application.StartupPath & "\BackUp\SysDownRAR.bat"" ")
            Catch ex As Exception
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
            End
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' Unlike PrDownSys, this Finally leaves AdoSER open, because the caller owns the
            ' connection.
            TL.Text = cSysTemName
            ProgressBar1.Visible = False
            Button1.Visible = True
            Button2.Visible = True
            LinkLabel1.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' HTTP fallback for the full archive. It saves DORROVIA.rar to BackUp\SysDown.rar, trying the
    ''' mirror-b URL first and then the mirror-a URL. It then kills the related programs and runs
    ''' SysDownRAR.bat, trying Pub_call_process, a relative Shell and then a quoted absolute Shell,
    ''' stopping at the first one that does not throw. Timer1_Tick calls it when PrDownfineUpHttp
    ''' fails.
    ''' </summary>
    Private Sub PrDownSys_Http()
        Dim d2 As String, d3 As String
        d2 = ""
        d3 = ""
        Dim strProcessName As String = Process.GetCurrentProcess.ProcessName '取得現行程式名
        Dim ps() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(strProcessName) '取得正在執行的 Process
        Dim errMessage2 As String = ""
        Dim sourceFile, sourceFile_1, saveFile, saveFileBackuo, by顯示中文 As String, 大小 As Integer, byle檔案唯獨, 直接下載 As Boolean
        Dim i As Double

        Dim fileName As String = "DORROVIA.rar"
        sourceFile = "http://mirror-a.example/public/" & fileName
        sourceFile_1 = "http://mirror-b.example/ERPOUT/" & fileName
        saveFile = Application.StartupPath & "\BackUp\SysDown.rar"
        saveFileBackuo = Application.StartupPath & "\BackUp\SysDown.rar"
        大小 = -1
        byle檔案唯獨 = False
        by顯示中文 = "檔案下載中..."
        直接下載 = True
        Try
            ' PrDownSysFileHttp clears errMessage2 at entry, so only the second mirror's message
            ' reaches Err.Description.
            If Not PrDownSysFileHttp(sourceFile_1, fileName, saveFile, saveFileBackuo, 大小, byle檔案唯獨, by顯示中文, 直接下載, errMessage2) Then
                If Not PrDownSysFileHttp(sourceFile, fileName, saveFile, saveFileBackuo, 大小, byle檔案唯獨, by顯示中文, 直接下載, errMessage2) Then
                    Err.Description = errMessage2
                    Err.Raise(1)
                End If
            End If

            d2 = PuSysType
            Kill_process(d2)
            d2 = "DorroViaOption"
            Kill_process(d2)
            d2 = "HairEzMail"
            Kill_process(d2)
            d2 = "ElraLioZip"
            Kill_process(d2)
            Dim lefile As Boolean = False
            Try
                Call Pub_call_process(Application.StartupPath & "\BackUp\SysDownRAR.bat", False, "")
                lefile = True
            Catch ex As Exception
                lefile = False
            End Try
            Try
                If lefile = False Then
                    i = Shell(".\BackUp\SysDownRAR.bat")
                    lefile = True
                End If
            Catch ex As Exception
                lefile = False
            End Try
            Try
                If lefile = False Then
                    i = Shell("""" & Application.StartupPath & "\BackUp\SysDownRAR.bat"" ")
                End If
            Catch ex As Exception
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
            End
        Catch ex As Exception
            ' Finally is empty here. Timer1_Tick, the only caller, restores the controls in its
            ' own Finally.
            MsgBox(Err.Description)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Database variant of the zip package step. It reads the blob whose A01 is EZTooLZIP into
    ''' BackUp\SysDown.zip in 128 KB chunks over the caller's connection. It then kills four
    ''' programs, with EZGetImage in place of ElraLioZip, and unzips into the startup folder. It
    ''' returns True on success; on failure it returns False and puts the message in errMessasge.
    ''' </summary>
    Private Function PrDownSysZip(ByRef AdoSER As ClassDB, ByRef errMessasge As String) As Boolean
        Dim d1 As String, d2 As String, d3 As String, d4 As String
        d2 = ""
        d3 = ""
        Dim strProcessName As String = Process.GetCurrentProcess.ProcessName '取得現行程式名
        Dim ps() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(strProcessName) '取得正在執行的 Process 
        Dim ServerFiled4 As String, autofield As String, table2 As String
        Dim bytesRead As Integer
        ServerFiled4 = "C01"
        table2 = "HAIRUpdateDB"
        bytesRead = 1024 * 128
        d1 = Application.StartupPath & "\BackUp\SysDown.zip"
        Try
            TL.Text = fw("更新檔案下載中")
            LinkLabel1.Enabled = True
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            Me.Refresh()
            ' Literal key equal to PuSysTypeZip.
            autofield = " A01='EZTooLZIP'"

            d4 = "SELECT DATALENGTH(" & ServerFiled4 & ") FROM " & table2 & " WHERE " & autofield
            AdoSER.objCmd.CommandText = d4
            Dim oTemp As Object = AdoSER.objCmd.ExecuteScalar()
            If Not oTemp Is Nothing AndAlso Not oTemp Is System.DBNull.Value Then
                Dim size As Integer
                size = CInt(oTemp)
                ProgressBar1.Maximum = Int(size / bytesRead) + 1 '設定ProgressBar的最大值

                ProgressBar1.Visible = True
                ProgressBar1.Value = 0
                Me.up_process(ProgressBar1)
                TL.Text = fw("檔案：0/") & Format(size, "##,##0")
                Me.Refresh()

                ' Read the data in chunks
                d4 = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & ServerFiled4 & ") FROM " & table2 & " WHERE " & autofield & " READTEXT " & table2 & "." & ServerFiled4 & " @ptrval {0} {1}"
                Dim bytesRead1 As Integer
                Dim buffer() As Byte
                Dim currentSize As Integer = 0
                Dim tPath As String = d1

                ' Set up the FileStream
                Dim fs As New FileStream(tPath, FileMode.Create)

                Do While currentSize < size
                    bytesRead1 = IIf(size - currentSize >= bytesRead, bytesRead, size - currentSize)
                    System.Threading.Thread.Sleep(500)
                    TL.Text = fw("檔案：") & Format(currentSize, "##,##0") & "/" & Format(size, "##,##0")
                    Me.up_process(ProgressBar1)
                    Application.DoEvents()

                    AdoSER.objCmd.CommandText = String.Format(d4, currentSize, bytesRead1)
                    buffer = AdoSER.objCmd.ExecuteScalar()
                    TL.Text = fw("檔案：") & Format(currentSize, "##,##0") & "/" & Format(size, "##,##0")
                    Me.up_process(ProgressBar1)
                    Application.DoEvents()

                    fs.Write(buffer, 0, buffer.Length)
                    currentSize += bytesRead1
                    Me.up_process(ProgressBar1, 1)
                    Application.DoEvents()
                Loop

                ' Release the Stream
                fs.Close()


                Me.up_process(ProgressBar1)
                Me.Refresh()
            Else
                Err.Description = fw("無資料，可供下載。")
                Err.Raise(1)
            End If
            d2 = PuSysType
            Kill_process(d2)
            d2 = "DorroViaOption"
            Kill_process(d2)
            d2 = "HairEzMail"
            Kill_process(d2)
            d2 = "EZGetImage"
            Kill_process(d2)
            ' The text UnZipFile returns is kept in msg but never inspected, so only an exception
            ' counts as a failed extraction.
            Dim zipTool As New MySharpZip.CZip()
            Try
                Dim msg As String
                msg = zipTool.UnZipFile(d1, Application.StartupPath & "\")
            Catch ex As Exception
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
        Catch ex As Exception
            errMessasge = Err.Description
            PrDownSysZip = False
            ' The GoTo leaves through Finally, which still restores the controls, and jumps past
            ' the final True assignment, so the function returns False.
            GoTo ErrEND
        Finally
            TL.Text = cSysTemName
            ProgressBar1.Visible = False
            Button1.Visible = True
            Button2.Visible = True
            LinkLabel1.Enabled = True
        End Try
        PrDownSysZip = True
ErrEND:
    End Function
    ''' <summary>
    ''' HTTP variant of the zip step. It downloads EZTOOLZIP.zip into BackUp from the mirror-b URL,
    ''' falling back to mirror-a, without a size check. It then kills four programs and unzips into
    ''' the startup folder. Timer1_Tick ignores the Boolean it returns.
    ''' </summary>
    Private Function PrDownSysZipHttp(ByRef errMessage As String) As Boolean
        Dim d2 As String, d3 As String
        d2 = ""
        d3 = ""
        Dim strProcessName As String = Process.GetCurrentProcess.ProcessName '取得現行程式名
        Dim ps() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(strProcessName) '取得正在執行的 Process
        Try
            Dim sourceFile, sourceFile_1, saveFile, saveFileBackuo, by顯示中文 As String, 大小 As Integer, byle檔案唯獨, 直接下載 As Boolean
            Dim FileX1 As MySharpZip.CZip

            Dim fileName As String = "EZTOOLZIP.zip"

            sourceFile = "http://mirror-a.example/public/" & fileName
            sourceFile_1 = "http://mirror-b.example/ERPOUT/" & fileName
            saveFile = Application.StartupPath & "\BackUp\" & fileName
            saveFileBackuo = Application.StartupPath & "\BackUp\" & fileName
            大小 = -1
            byle檔案唯獨 = False
            by顯示中文 = "檔案下載中..."
            直接下載 = True

            If Not PrDownSysFileHttp(sourceFile_1, fileName, saveFile, saveFileBackuo, 大小, byle檔案唯獨, by顯示中文, 直接下載, errMessage) Then
                If Not PrDownSysFileHttp(sourceFile, fileName, saveFile, saveFileBackuo, 大小, byle檔案唯獨, by顯示中文, 直接下載, errMessage) Then
                    Err.Description = errMessage
                    Err.Raise(1)
                End If
            End If


            d2 = PuSysType
            Kill_process(d2)
            d2 = "DorroViaOption"
            Kill_process(d2)
            d2 = "HairEzMail"
            Kill_process(d2)
            d2 = "EZGetImage"
            Kill_process(d2)
            FileX1 = New MySharpZip.CZip()
            Try
                Dim msg As String
                msg = FileX1.UnZipFile(saveFile, Application.StartupPath & "\")
            Catch ex As Exception
                Err.Description = Err.Description
                Err.Raise(1)
            End Try
        Catch ex As Exception
            errMessage = Err.Description
            PrDownSysZipHttp = False
            GoTo ErrEND
        Finally
        End Try
        PrDownSysZipHttp = True
ErrEND:
    End Function
    ''' <summary>
    ''' Database variant of the per-file update. It kills the related programs, lists the
    ''' DataBaseUpHA rows with A01 'EZ' ordered by C02, A03 and A02, and downloads each named blob
    ''' through PrDownSysFileAdoSer into the startup folder or its A03 subfolder. Failures are
    ''' collected; any failure ends in a generic error and False, otherwise a success box is shown
    ''' and it returns True.
    ''' </summary>
    Private Function PrDownfineUp(ByRef AdoSER As ClassDB, ByRef errMessage As String) As Boolean
        Dim errMessage2 As String = ""
        Dim strerrMessage As New Text.StringBuilder
        Try
            Dim d As String, d1 As String
            Dim rowCntA As Integer
            Dim fileZIP, fileDIR As String


            Dim sdtRs As New DataTable

            d = PuSysType
            Kill_process(d)
            d = "DorroViaOption"
            Kill_process(d)
            d = "HairEzMail"
            Kill_process(d)
            d = "EZGetImage"
            Kill_process(d)


            d1 = "select * from CHAIR.dbo.DataBaseUpHA where A01='EZ' order by C02,A03,A02"
            AdoSER.objCmd.CommandText = d1
            AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
            AdoSER.objAdapt.Fill(sdtRs)

            For rowCntA = 0 To sdtRs.Rows.Count - 1
                ' Concatenating "" turns DBNull into an empty string before Trim, so a NULL A02 or
                ' A03 gives "" instead of throwing.
                fileZIP = Trim(sdtRs.Rows(rowCntA).Item("A02") & "")
                fileDIR = ""
                If Trim(sdtRs.Rows(rowCntA).Item("A03") & "") = "" Then
                    fileDIR = fileZIP
                Else
                    fileDIR = Trim(sdtRs.Rows(rowCntA).Item("A03") & "") & "\" & fileZIP

                    Dim folderPath As String
                    Try
                        ' Errors while creating the folder are swallowed. If the folder is still
                        ' missing, the FileStream in PrDownSysFileAdoSer fails and that row's
                        ' message is collected.
                        folderPath = Application.StartupPath & "\" & Trim(sdtRs.Rows(rowCntA).Item("A03") & "")
                        If My.Computer.FileSystem.DirectoryExists(folderPath) = False Then
                            My.Computer.FileSystem.CreateDirectory(folderPath)
                        End If
                    Catch ex As Exception
                    End Try
                End If
                System.Threading.Thread.Sleep(200)
                ' A C01 of 1 passes True, which makes the file read-only after writing. Any other
                ' value leaves it writable.
                If CDBL_X(sdtRs.Rows(rowCntA).Item("C01") & "") <> 1 Then
                    ' Example: A02 "x.dll" with A03 "Lib" writes to the startup folder's
                    ' Lib\x.dll. An empty A03 writes x.dll directly in the startup folder. A02 is
                    ' also the A01 key looked up in HAIRUpdateDB.
                    If Not PrDownSysFileAdoSer(AdoSER, fileZIP, Application.StartupPath & "\" & fileDIR, False, errMessage) Then
                        strerrMessage.AppendLine(errMessage)
                        ' A failed row stops the loop only when its C02 is non-blank and a message
                        ' came back. Other failures are recorded and the remaining rows still run.
                        If Trim(sdtRs.Rows(rowCntA).Item("C02") & "") <> "" Then
                            If errMessage.Trim <> "" Then Exit For
                        End If
                    End If
                Else
                    If Not PrDownSysFileAdoSer(AdoSER, fileZIP, Application.StartupPath & "\" & fileDIR, True, errMessage) Then
                        strerrMessage.AppendLine(errMessage)
                        If Trim(sdtRs.Rows(rowCntA).Item("C02") & "") <> "" Then
                            If errMessage.Trim <> "" Then Exit For
                        End If
                    End If
                End If
            Next
            sdtRs.Clear()
            sdtRs.Dispose()
            ' The collected per-file messages are not returned; errMessage receives only the
            ' generic failure text that the Catch block copies from Err.
            If strerrMessage.Length > 0 Then
                Err.Description = fw("更新失敗!!發生錯誤!!")
                Err.Raise(1)
            Else
                MsgBox(fw("更新成功!!"))
            End If
            PrDownfineUp = True
        Catch ex As Exception
            errMessage = Err.Description
            PrDownfineUp = False
            GoTo ErrEND
        Finally
        End Try
ErrEND:
    End Function
    ''' <summary>
    ''' HTTP variant of the per-file update over rows the caller has already filled: A02 file name,
    ''' A03 subfolder, C01 read-only flag and size. It kills the related programs first, then
    ''' downloads each row into BackUp and copies it into place. A row that fails on both mirrors
    ''' raises at once, which ends the loop and returns False.
    ''' </summary>
    Private Function PrDownfineUpHttp(ByRef sdtRs As DataTable, ByRef errMessage As String) As Boolean
        Dim errMessage2 As String = ""
        Dim strerrMessage As New Text.StringBuilder
        Try
            Dim d2 As String
            Dim rowCntA As Integer

            Dim fileZIP, fileDIR, sourceFile, sourceFile_1, saveFile, saveFileBackuo, by顯示中文 As String, 大小 As Integer, byle檔案唯獨, 直接下載 As Boolean
            d2 = PuSysType
            Kill_process(d2)
            d2 = "DorroViaOption"
            Kill_process(d2)
            d2 = "HairEzMail"
            Kill_process(d2)
            d2 = "EZGetImage"
            Kill_process(d2)

            For rowCntA = 0 To sdtRs.Rows.Count - 1
                fileZIP = Trim(sdtRs.Rows(rowCntA).Item("A02") & "")
                fileDIR = ""
                If Trim(sdtRs.Rows(rowCntA).Item("A03") & "") = "" Then
                    fileDIR = fileZIP
                Else
                    fileDIR = Trim(sdtRs.Rows(rowCntA).Item("A03") & "") & "\" & fileZIP

                    Dim folderPath As String
                    Try
                        folderPath = Application.StartupPath & "\" & Trim(sdtRs.Rows(rowCntA).Item("A03") & "")
                        If My.Computer.FileSystem.DirectoryExists(folderPath) = False Then
                            My.Computer.FileSystem.CreateDirectory(folderPath)
                        End If
                    Catch ex As Exception
                    End Try
                End If
                System.Threading.Thread.Sleep(200)
                Application.DoEvents()

                Dim fileName As String = fileZIP
                sourceFile = "http://mirror-a.example/public/" & fileName
                sourceFile_1 = "http://mirror-b.example/ERPOUT/" & fileName
                ' The download lands in BackUp under the file name, and PrDownSysFileHttp copies
                ' it to this final path only after its length matches the expected size.
                saveFile = Application.StartupPath & "\" & fileDIR
                saveFileBackuo = Application.StartupPath & "\BackUp\" & fileName
                大小 = CDBL_X(sdtRs.Rows(rowCntA).Item("size"))

                byle檔案唯獨 = False
                by顯示中文 = String.Format("檢查檔案【{0}】...c", fileName)
                直接下載 = False

                If CDBL_X(sdtRs.Rows(rowCntA).Item("C01") & "") <> 1 Then
                    byle檔案唯獨 = False
                Else
                    byle檔案唯獨 = True
                End If

                If Not PrDownSysFileHttp(sourceFile_1, fileName, saveFile, saveFileBackuo, 大小, byle檔案唯獨, by顯示中文, 直接下載, errMessage) Then
                    If Not PrDownSysFileHttp(sourceFile, fileName, saveFile, saveFileBackuo, 大小, byle檔案唯獨, by顯示中文, 直接下載, errMessage) Then
                        Err.Description = errMessage
                        Err.Raise(1)
                    End If
                End If
                Application.DoEvents()
            Next
            ' The table belongs to the caller, and clearing and disposing it here means it cannot
            ' be reused after this call.
            sdtRs.Clear()
            sdtRs.Dispose()

            If strerrMessage.Length > 0 Then
                Err.Description = fw("更新失敗!!發生錯誤!!")
                Err.Raise(1)
            End If

            PrDownfineUpHttp = True
        Catch ex As Exception
            errMessage = Err.Description
            PrDownfineUpHttp = False
            GoTo ErrEND
        Finally
        End Try
ErrEND:
    End Function
    ''' <summary>
    ''' Writes one blob, chosen by A01, from HAIRUpdateDB to byFileName. It downloads only when the
    ''' local length differs from DATALENGTH. Returns True on success, or when no matching blob
    ''' exists. On an exception it returns False with the message.
    ''' </summary>
    Private Function PrDownSysFile(ByRef AdoSER As ClassDB, ByVal byA01 As String, ByVal byFileName As String, ByRef errMessage As String) As Boolean
        Dim d1 As String, d2 As String, d3 As String, d4 As String
        d2 = ""
        d3 = ""
        Dim strProcessName As String = Process.GetCurrentProcess.ProcessName '取得現行程式名
        Dim ps() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(strProcessName) '取得正在執行的 Process 
        Dim ServerFiled4 As String, autofield As String, table2 As String
        Dim bytesRead As Integer
        ServerFiled4 = "C01"
        table2 = "HAIRUpdateDB"
        bytesRead = 1024 * 128

        Dim locaFileSize As Integer = 0
        Dim tPath As String
        errMessage = ""
        Try
            tPath = byFileName
            If My.Computer.FileSystem.FileExists(tPath) Then
                Dim myFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(tPath)

                ' A missing file leaves locaFileSize at 0, so any blob with a non-zero length is
                ' downloaded.
                locaFileSize = myFileInfo.Length
            End If

            TL.Text = fw("更新檔案下載中")
            LinkLabel1.Enabled = True
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            Me.Refresh()
            ' Doubling single quotes keeps the name inside the SQL literal: O'x becomes 'O''x'.
            autofield = " A01='" & Replace(byA01, "'", "''") & "'"

            d4 = "SELECT DATALENGTH(" & ServerFiled4 & ") FROM " & table2 & " WHERE " & autofield
            AdoSER.objCmd.CommandText = d4
            Dim oTemp As Object = AdoSER.objCmd.ExecuteScalar()
            If Not oTemp Is Nothing AndAlso Not oTemp Is System.DBNull.Value Then
                Dim size As Integer
                size = CInt(oTemp)
                ' Only the lengths are compared. A local file of the same size but different
                ' content is left as it is.
                If locaFileSize <> size Then
                    ProgressBar1.Maximum = Int(size / bytesRead) + 1 '設定ProgressBar的最大值

                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    Me.up_process(ProgressBar1)
                    TL.Text = "檔案：0/" & Format(size, "##,##0")

                    ' Read the data in chunks
                    d4 = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & ServerFiled4 & ") FROM " & table2 & " WHERE " & autofield & " READTEXT " & table2 & "." & ServerFiled4 & " @ptrval {0} {1}"
                    Dim bytesRead1 As Integer
                    Dim buffer() As Byte
                    Dim currentSize As Integer = 0

                    ' Set up the FileStream
                    Dim fs As New FileStream(tPath, FileMode.Create)

                    Do While currentSize < size
                        bytesRead1 = IIf(size - currentSize >= bytesRead, bytesRead, size - currentSize)
                        System.Threading.Thread.Sleep(500)
                        TL.Text = fw("檔案：") & Format(currentSize, "##,##0") & "/" & Format(size, "##,##0")
                        Me.up_process(ProgressBar1)
                        Application.DoEvents()

                        AdoSER.objCmd.CommandText = String.Format(d4, currentSize, bytesRead1)
                        buffer = AdoSER.objCmd.ExecuteScalar()
                        TL.Text = fw("檔案：") & Format(currentSize, "##,##0") & "/" & Format(size, "##,##0")
                        Me.up_process(ProgressBar1)
                        Application.DoEvents()

                        fs.Write(buffer, 0, buffer.Length)
                        currentSize += bytesRead1
                        Me.up_process(ProgressBar1, 1)
                        Application.DoEvents()
                    Loop

                    ' Release the Stream
                    fs.Close()
                End If
                Me.up_process(ProgressBar1)
                Me.Refresh()
            End If
        Catch ex As Exception
            errMessage = Err.Description
            PrDownSysFile = False
            GoTo ErrEND
        Finally
            TL.Text = cSysTemName
            ProgressBar1.Visible = False
            Button1.Visible = True
            Button2.Visible = True
            LinkLabel1.Enabled = True
        End Try
        PrDownSysFile = True
ErrEND:
    End Function
    ''' <summary>
    ''' Same download as PrDownSysFile, used per row by PrDownfineUp. It also clears the read-only
    ''' attribute on an existing target before comparing, and sets it again afterwards when lefile
    ''' is True.
    ''' </summary>
    Private Function PrDownSysFileAdoSer(ByRef AdoSER As ClassDB, ByVal byA01 As String, ByVal byFileName As String, ByVal lefile As Boolean, ByRef errMessage As String) As Boolean
        Dim d1 As String, d2 As String, d3 As String, d4 As String
        d2 = ""
        d3 = ""
        Dim strProcessName As String = Process.GetCurrentProcess.ProcessName '取得現行程式名
        Dim ps() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName(strProcessName) '取得正在執行的 Process 
        Dim ServerFiled4 As String, autofield As String, table2 As String
        Dim bytesRead As Integer
        ServerFiled4 = "C01"
        table2 = "HAIRUpdateDB"
        bytesRead = 1024 * 128

        Dim locaFileSize As Integer = 0
        Dim tPath As String
        errMessage = ""
        Try
            tPath = byFileName
            If My.Computer.FileSystem.FileExists(tPath) Then
                Dim myFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(tPath)

                locaFileSize = myFileInfo.Length
                ' Clearing read-only first lets FileMode.Create overwrite a file that an earlier
                ' run marked read-only.
                myFileInfo.IsReadOnly = False
            End If

            TL.Text = fw("檢查檔案!!【" & byA01 & "】是否正常!!")
            LinkLabel1.Enabled = True
            Button1.Visible = False
            Button2.Visible = False
            ProgressBar1.Visible = True
            ProgressBar1.Refresh()
            Me.Refresh()
            autofield = " A01='" & Replace(byA01, "'", "''") & "'"

            d4 = "SELECT DATALENGTH(" & ServerFiled4 & ") FROM " & table2 & " WHERE " & autofield
            AdoSER.objCmd.CommandText = d4
            Dim oTemp As Object = AdoSER.objCmd.ExecuteScalar()
            If Not oTemp Is Nothing AndAlso Not oTemp Is System.DBNull.Value Then
                Dim size As Integer
                size = CInt(oTemp)

                If locaFileSize <> size Then
                    ProgressBar1.Maximum = Int(size / bytesRead) + 1 '設定ProgressBar的最大值

                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    Me.up_process(ProgressBar1)
                    TL.Text = "檔案：0/" & Format(size, "##,##0")

                    ' Read the data in chunks
                    d4 = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & ServerFiled4 & ") FROM " & table2 & " WHERE " & autofield & " READTEXT " & table2 & "." & ServerFiled4 & " @ptrval {0} {1}"
                    Dim bytesRead1 As Integer
                    Dim buffer() As Byte
                    Dim currentSize As Integer = 0

                    ' Set up the FileStream
                    Dim fs As New FileStream(tPath, FileMode.Create)

                    Do While currentSize < size
                        bytesRead1 = IIf(size - currentSize >= bytesRead, bytesRead, size - currentSize)
                        System.Threading.Thread.Sleep(500)
                        TL.Text = fw("檔案：") & Format(currentSize, "##,##0") & "/" & Format(size, "##,##0")
                        Me.up_process(ProgressBar1)
                        Application.DoEvents()

                        AdoSER.objCmd.CommandText = String.Format(d4, currentSize, bytesRead1)
                        buffer = AdoSER.objCmd.ExecuteScalar()
                        TL.Text = fw("檔案：") & Format(currentSize, "##,##0") & "/" & Format(size, "##,##0")
                        Me.up_process(ProgressBar1)
                        Application.DoEvents()

                        fs.Write(buffer, 0, buffer.Length)
                        currentSize += bytesRead1
                        Me.up_process(ProgressBar1, 1)
                        Application.DoEvents()
                    Loop

                    ' Release the Stream
                    fs.Close()
                End If
                Me.up_process(ProgressBar1)
            End If

            ' Applied whether or not a download happened, so an unchanged file still gets the flag
            ' the row asks for.
            If lefile = True Then
                If My.Computer.FileSystem.FileExists(tPath) Then
                    Dim myFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(tPath)
                    myFileInfo.IsReadOnly = True
                End If
            End If

        Catch ex As Exception
            errMessage = Err.Description
            PrDownSysFileAdoSer = False
            GoTo ErrEND
        Finally
            TL.Text = cSysTemName
            ProgressBar1.Visible = False
            Button1.Visible = True
            Button2.Visible = True
            LinkLabel1.Enabled = True
        End Try
        PrDownSysFileAdoSer = True
ErrEND:
    End Function
    ''' <summary>
    ''' Core HTTP step used by every HTTP path. It compares the final file's length with by檔案大小 and,
    ''' when they differ, streams the URL into by檔案暫存位置 in 1 KB blocks. Outside direct mode it
    ''' checks that the saved length equals the expected size and copies the file to by檔案位置. Any
    ''' exception, including an HTTP error from GetResponse, makes it return False with the message.
    ''' </summary>
    Private Function PrDownSysFileHttp(ByVal byURL As String, ByVal by檔案名稱 As String, ByVal by檔案位置 As String, ByVal by檔案暫存位置 As String, ByVal by檔案大小 As Integer,
                                       ByVal byle檔案唯獨 As Boolean, ByVal by顯示中文 As String, ByVal byle直接下載 As Boolean, ByRef errMessage As String) As Boolean
        Dim d1 As String, d2 As String
        d1 = ""
        d2 = ""
        Dim locaFileSize As Integer = 0
        errMessage = ""
        Try
            If My.Computer.FileSystem.FileExists(by檔案位置) Then
                Dim myFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(by檔案位置)

                locaFileSize = myFileInfo.Length
                myFileInfo.IsReadOnly = False
            End If
            ' Direct mode sets the expected size to -1, which no file length can equal, so the
            ' download always happens and the size check below is skipped.
            If byle直接下載 = True Then by檔案大小 = -1

            TL.Text = fw(by顯示中文)

            ' A missing final file counts as length 0, so an expected size of 0 with no file makes
            ' no request and returns True.
            If locaFileSize <> by檔案大小 Then
                Dim request As HttpWebRequest = HttpWebRequest.Create(byURL)
                Dim response As HttpWebResponse = request.GetResponse()
                Dim contLen As Long = response.ContentLength
                If Not ProgressBar1 Is Nothing Then
                    ' One above the reported length, so assigning the running byte count stays
                    ' within range when the body matches the header. A 5000-byte body gives a
                    ' Maximum of 5001.
                    ProgressBar1.Maximum = contLen + 1
                    Application.DoEvents()
                End If
                Dim stream As Stream = response.GetResponseStream()
                Dim fs As New FileStream(by檔案暫存位置, FileMode.Create)

                ' Read returns 0 at the end of the stream, which ends the loop. A read may fill
                ' only part of the buffer, which is why only iBytesRead bytes are written.
                Dim byBuffer(1023) As Byte
                Dim iBytesRead As Integer
                Dim length As Long = 0
                iBytesRead = stream.Read(byBuffer, 0, byBuffer.Length)
                While iBytesRead > 0
                    length += iBytesRead
                    Application.DoEvents()
                    fs.Write(byBuffer, 0, iBytesRead)

                    If Not ProgressBar1 Is Nothing Then
                        ProgressBar1.Value = length
                        Application.DoEvents()
                    End If
                    iBytesRead = stream.Read(byBuffer, 0, byBuffer.Length)
                    Application.DoEvents()
                End While

                fs.Close()
                stream.Close()

                If My.Computer.FileSystem.FileExists(by檔案暫存位置) Then
                    If byle直接下載 = False Then
                        Dim myFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(by檔案暫存位置)

                        locaFileSize = myFileInfo.Length
                        ' Example: an expected 40960 bytes against 40000 saved raises a failure
                        ' naming the file, so the caller moves on to the other mirror or aborts.
                        If locaFileSize <> by檔案大小 Then
                            Err.Description = "下載檔案失敗。" & by檔案名稱
                            Err.Raise(1)
                        Else
                            ' Copies over the final file with overwrite. Earlier in this method
                            ' that file's read-only attribute was cleared. When the two paths are
                            ' equal, the downloaded file is already in place.
                            If by檔案位置.Trim <> by檔案暫存位置.Trim Then
                                myFileInfo.CopyTo(by檔案位置, True)
                            End If
                        End If
                    End If
                Else
                    Err.Description = "下載檔案失敗。" & by檔案名稱
                    Err.Raise(1)
                End If
            End If

            ' Uses the final path. In direct mode the callers pass the same path for both, so the
            ' flag still reaches the downloaded file.
            If byle檔案唯獨 = True Then
                If My.Computer.FileSystem.FileExists(by檔案位置) Then
                    Dim myFileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(by檔案位置)

                    myFileInfo.IsReadOnly = True
                End If
            End If

        Catch ex As Exception
            errMessage = Err.Description
            PrDownSysFileHttp = False
            GoTo ErrEND
        Finally
        End Try
        PrDownSysFileHttp = True
ErrEND:
    End Function

    ''' <summary>
    ''' The main update run. It fetches the two zip helper DLLs, runs the zip package step, then
    ''' runs the per-file update. On success it runs SysStart.bat and ends; otherwise it falls back
    ''' to the full archive. The database connection is used only to read lists and sizes, and every
    ''' file comes over HTTP.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes each click produce one run, even though DoEvents inside
        ' the downloads lets more timer messages through.
        Timer1.Enabled = False
        Dim errMsg As String = ""
        Dim AdoSER As ClassDB = Nothing
        Dim AdoSERStr As String = ""

        Dim d2 As String
        Dim d9 As Integer

        Dim f_dt As DataTable = New DataTable
        Dim erPC As DataTable = New DataTable
        LinkLabel1.Enabled = True
        Button1.Visible = False
        Button2.Visible = False
        ProgressBar1.Visible = True

        Try
            AdoSER = New ClassDB(1, "")
            If AdoSER.Open(AdoSERStr) = False Then
                Err.Description = offline_msg & " ..c"
                Err.Raise(1)
            End If
            ' Sizes of the two DLLs are read first because they are downloaded before
            ' PrDownSysZipHttp, which creates MySharpZip.CZip to extract.
            d2 = " select A01,DATALENGTH(C01) as size "
            d2 &= " from CHAIR.dbo.HAIRUpdateDB"
            d2 &= " where A01 in('MySharpZip.dll','ICSharpCode.SharpZipLib.dll')"
            AdoSER.objCmd.CommandText = d2
            AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
            AdoSER.objAdapt.Fill(f_dt)

            ' Rows for A01 'EZ' with C08 of 0 or 2 and an empty C04, each with the size of its
            ' blob. The inner join drops any listed file that has no blob in HAIRUpdateDB.
            d2 = "  select a.A02,a.A03,a.C01,DATALENGTH(b.C01) as size from "
            d2 &= " CHAIR.dbo.DataBaseUpHA a inner join CHAIR.dbo.HAIRUpdateDB b on  a.A02 = b.A01"
            d2 &= " where a.A01='EZ' and a.C08 in(0,2) and C04=''"
            d2 &= " order by a.A03,a.C08"
            AdoSER.objCmd.CommandText = d2
            AdoSER.objAdapt.SelectCommand = AdoSER.objCmd
            AdoSER.objAdapt.Fill(erPC)
            Dim byC01, byURL, byURL_1, bySaveFile, bySaveFileBase As String, by檔案大小 As Integer, by檔案是否為唯獨 As Boolean, by顯示中文 As String, by直接下載 As Boolean
            ' Each DLL goes to the startup folder through BackUp with a size check. Failing on
            ' both mirrors raises, skipping every later step for this run.
            For d9 = 0 To f_dt.Rows.Count - 1
                byC01 = f_dt.Rows(d9).Item("A01")

                byURL = "http://mirror-a.example/public/" & byC01
                byURL_1 = "http://mirror-b.example/ERPOUT/" & byC01
                bySaveFile = Application.StartupPath & "\" & byC01
                bySaveFileBase = Application.StartupPath & "\BackUp\" & byC01

                by檔案大小 = CDBL_X(f_dt.Rows(d9).Item("size"))
                by檔案是否為唯獨 = False
                by顯示中文 = fw("檔案檢查.." & byC01)

                by直接下載 = False
                '============ 檔案下載 ==============
                If Not PrDownSysFileHttp(byURL_1, byC01, bySaveFile, bySaveFileBase, by檔案大小, by檔案是否為唯獨, by顯示中文, by直接下載, errMsg) Then
                    If Not PrDownSysFileHttp(byURL, byC01, bySaveFile, bySaveFileBase, by檔案大小, by檔案是否為唯獨, by顯示中文, by直接下載, errMsg) Then
                        Err.Description = errMsg
                        Err.Raise(1)
                    End If
                End If
            Next

            Dim lefile As Boolean = False
            ' Its result is ignored, so a failed zip step does not stop the per-file update. The
            ' next call clears errMsg through PrDownSysFileHttp.
            Call PrDownSysZipHttp(errMsg)

            ' Success runs SysStart.bat, which pauses before starting the main executable, then
            ' quits this updater. Failure downloads and extracts the full archive through
            ' PrDownSys_Http.
            If Not PrDownfineUpHttp(erPC, errMsg) Then
                lefile = False
            Else
                lefile = True
            End If

            If lefile Then
                Call Pub_call_process(Application.StartupPath & "\BackUp\SysStart.bat", False, "")
                End
            End If

            If lefile = False Then
                PrDownSys_Http()
            End If
        Catch ex As Exception
            MsgBox(fw(Err.Description))
        Finally
            TL.Text = fw("「EZ程式更新」")
            If Not AdoSER Is Nothing Then AdoSER.Close()
            ProgressBar1.Visible = False
            Button1.Visible = True
            Button2.Visible = True
            LinkLabel1.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Database-only copy of the tick sequence with no Handles clause. It uses PrDownSysFile,
    ''' PrDownSysZip and PrDownfineUp on one connection. It falls back to PrDownSys_AdoConn on that
    ''' same connection and closes it in Finally.
    ''' </summary>
    Private Sub Timer1_Tick_備份(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Timer1.Enabled = False
        Dim errMsg As String = ""
        Dim AdoSER As ClassDB = Nothing
        Dim AdoSERStr As String = ""

        Try
            AdoSER = New ClassDB(1, "")
            If AdoSER.Open(AdoSERStr) = False Then
                Err.Description = offline_msg & " ..c"
                Err.Raise(1)
            End If

            ' Fetches the zip library before MySharpZip.dll and both before PrDownSysZip, the step
            ' that extracts. A failure on either raises and skips the rest.
            If PrDownSysFile(AdoSER, "ICSharpCode.SharpZipLib.dll", Application.StartupPath & "\ICSharpCode.SharpZipLib.dll", errMsg) = False Then
                Err.Description = errMsg
                Err.Raise(1)
            End If
            If PrDownSysFile(AdoSER, "MySharpZip.dll", Application.StartupPath & "\MySharpZip.dll", errMsg) = False Then
                Err.Description = errMsg
                Err.Raise(1)
            End If

            Dim lefile As Boolean = False
            Call PrDownSysZip(AdoSER, errMsg)

            If PrDownfineUp(AdoSER, errMsg) = False Then
                lefile = False
            Else
                lefile = True
            End If

            If lefile Then
                ' Starts the executable directly rather than through SysStart.bat as Timer1_Tick
                ' does.
                Call Pub_call_process(Application.StartupPath & "\dorrovia.exe", True, "")
                End
            End If

            If lefile = False Then
                PrDownSys_AdoConn(AdoSER)
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            If Not AdoSER Is Nothing Then AdoSER.Close()
        End Try
    End Sub

    '關閉
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The update runs in the next Timer1 tick rather than inside this click handler.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Timer1.Enabled = True
        Me.Timer1.Start()
    End Sub

    ''' <summary>
    ''' Lets the user save the full archive anywhere. PrDownSys with a path only downloads, and
    ''' neither stops programs nor extracts.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim sf As New SaveFileDialog
        Dim d1 As String

        sf.Filter = "rar files (*.rar)|*.rar"
        sf.FilterIndex = 2
        sf.RestoreDirectory = True
        sf.FileName = "SysDown.rar"
        sf.InitialDirectory = Application.StartupPath
        If sf.ShowDialog = Windows.Forms.DialogResult.OK Then
            d1 = sf.FileName
            Call PrDownSys(d1)
            ' PrDownSys handles its own errors, so Explorer opens with the chosen file selected
            ' whether or not the download succeeded.
            Process.Start("explorer.exe", "/select, """ & d1 & """")
        End If
    End Sub

    ''' <summary>
    ''' Opens the page under pubhttpMain with the first browser executable. If starting it throws,
    ''' the second executable is tried, and a failure there is swallowed.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim leitem As Boolean = False
        Try
            Process.Start("chrome.exe", pubhttpMain & "05/")
            leitem = True
        Catch ex As Exception
            leitem = False
        End Try
        If leitem = False Then
            Try
                Process.Start("Iexplore.exe", pubhttpMain & "05/")
            Catch ex As Exception
                leitem = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' With add1 0 it only repaints the bar; otherwise it first adds add1 to Value. If setting
    ''' Value or repainting throws, for example when Value would pass Maximum, the bar is hidden
    ''' instead of the error propagating.
    ''' </summary>
    Private Sub up_process(ByRef bar1 As System.Windows.Forms.ProgressBar, Optional ByVal add1 As Integer = 0)
        Try
            If add1 = 0 Then
                bar1.Refresh()
                bar1.Update()
            Else
                bar1.Value = bar1.Value + add1
                bar1.Refresh()
                bar1.Update()
            End If
        Catch ex As Exception
            bar1.Visible = False
            bar1.Refresh()
        End Try
    End Sub

    '把該程式所有行程殺掉
    Public Sub Kill_process(ByVal process_id As String)
        Dim i As Integer
        Dim p As System.Diagnostics.Process()
        ' Process names are given without the .exe extension. The list is fetched again for the
        ' loop, so a process started between the two calls is also included.
        If Process.GetProcessesByName(process_id).Length > 0 Then
            p = Process.GetProcessesByName(process_id)

            ' One Try wraps the whole loop, so if one Kill throws, the remaining processes are
            ' left running and the error is swallowed.
            Try
                For i = 0 To p.Length - 1
                    ' Kill does not wait for the process to exit here. The scripts these callers
                    ' launch pause before extracting.
                    p(i).Kill()
                Next
            Catch ex As Exception

            End Try
        End If

        p = Nothing
    End Sub

End Class
