' Downloads e-invoice and allowance documents for a warehouse from web services and sends them to
' a printer. Printing happens either as a PDF handed to an external reader or as ESC/POS or raw
' bytes sent to a receipt printer. Each print or create routine first resolves the account,
' password, printer and carrier settings. These come from the Fun_Days globals when
' Fun_Days.PuC109 is "B", and otherwise from the TBA001WHM row of the given warehouse, where a
' per-computer printer from TBA001USER may replace the warehouse printer. PDF routines save the
' document under a Temp folder, then branch on Fun_Days.PuC276 to launch a reader, poll the print
' queue and end reader processes. Errors are raised with Err.Raise inside a Try, so one outer
' Catch per routine copies Err.Description into errMessage and returns False.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports EZTSlogic.Class_Fun_DataVerify
Module Fun_PrintEInv

    ''' <summary>
    ''' Looks up the printer stored for this computer in TBA001USER.C9024, keyed on the Fun_Days
    ''' system key, machine name, serial number, program id and the warehouse passed in. It changes
    ''' the ByRef printer only when it finds a non-blank value, so callers preload the argument with
    ''' the warehouse printer and let this call override it. The Boolean is False only when an
    ''' exception escapes the lookup; finding no row still returns True, and the callers shown
    ''' ignore the result.
    ''' </summary>
    Public Function fun_LoadComputer_電子發票印表機(ByRef DB As EZTSlogic.ClassDB,
                                       ByVal by_sWhID As String,
                                      ByRef refby_s印表機 As String) As Boolean

        Dim s_sql As String = ""
        Dim myDT As New DataTable
        Dim ERRString As String = ""
        Try
            ' The row must match on all five columns A01 to A05; a computer with no row for this
            ' warehouse simply keeps the printer its caller already holds.
            s_sql = " select C9024 from TBA001USER "
            s_sql += String.Format(" where A01={0}", SqlInsert(PubMS_SysKEY, False))
            s_sql += String.Format(" and A02={0}", SqlInsert(My.Computer.Name, False))
            s_sql += String.Format(" and A03={0}", SqlInsert(PubMS_SerNumber, False))
            s_sql += String.Format(" and A04={0}", SqlInsert(Fun_Days.PubMS_ProId, False))
            s_sql += String.Format(" and A05={0}", SqlInsert(by_sWhID, False))
            myDT = Fun_Days.AdoConn1.GetDataTable(DB, s_sql, ERRString)
            ' Only the first row is read; if several rows match the five keys, the others are
            ' ignored.
            If myDT.Rows.Count >= 1 Then
                ' When C9024 is blank, refby_s印表機 is left untouched and puC9024 takes the current
                ' Fun_Days.PuC285. When it is set, the trimmed value goes both to PuC285 and to
                ' the ByRef argument, so later code that reads PuC285 in "B" mode sees this
                ' computer's printer.
                If Fun_App10.Trim(myDT.Rows(0)("C9024")) = "" Then
                    '如果是空白,就要取系統預設值
                    puC9024 = Fun_Days.PuC285
                Else
                    PuC285 = Fun_App10.Trim(myDT.Rows(0)("C9024"))
                    refby_s印表機 = Fun_App10.Trim(myDT.Rows(0)("C9024"))
                End If
            End If

        Catch ex As Exception
            ' Any failure, including a GetDataTable call that throws or a missing C9024 column,
            ' lands here; the printer argument keeps whatever value it had before the call.
            Return False
        Finally
        End Try
        Return True
    End Function

    '20200616光貿 2發票印表機
    Public Function fun_LoadComputer_電子發票印表機_PDF光貿(ByRef DB As EZTSlogic.ClassDB,
                                       ByVal by_sWhID As String,
                                      ByRef refby_s印表機 As String) As Boolean

        Dim s_sql As String = ""
        Dim myDT As New DataTable
        Dim ERRString As String = ""
        Try
            ' Same five-key lookup as fun_LoadComputer_電子發票印表機, but on column C9027. Unlike the
            ' C9024 version it touches no global, and it assigns the ByRef value whenever a row
            ' exists, so a blank C9027 replaces the caller's printer with an empty string.
            s_sql = " select C9027 from TBA001USER "
            s_sql += String.Format(" where A01={0}", SqlInsert(PubMS_SysKEY, False))
            s_sql += String.Format(" and A02={0}", SqlInsert(My.Computer.Name, False))
            s_sql += String.Format(" and A03={0}", SqlInsert(PubMS_SerNumber, False))
            s_sql += String.Format(" and A04={0}", SqlInsert(Fun_Days.PubMS_ProId, False))
            s_sql += String.Format(" and A05={0}", SqlInsert(by_sWhID, False))
            myDT = Fun_Days.AdoConn1.GetDataTable(DB, s_sql, ERRString)
            If myDT.Rows.Count >= 1 Then
                refby_s印表機 = Fun_App10.Trim(myDT.Rows(0)("C9027"))
            End If
        Catch ex As Exception
            Return False
        Finally
        End Try
        Return True
    End Function

    '取用戶 的銷售單號
    Function fun_prn電子發票(ByVal le連續列印 As Boolean, _
                             ByVal str開立發票號碼 As String, _
                             ByVal str開立WH As String, _
                             ByVal str印出參數 As String, _
                             ByVal le印明細 As Boolean, _
                             ByVal by銷售單號 As String, _
                             ByRef errMessage As String) As Boolean
        ' Downloads one B2C invoice as a PDF from pub電子發票_Url with Basic authentication and prints
        ' it through the mode chosen by Fun_Days.PuC276. le連續列印 shortens the waits from 1000 ms to
        ' 500 ms, and le印明細 adds detail=true to the request. by銷售單號 is sent as the footer with the
        ' prefix 銷:. The method returns True after the print step finishes or is skipped, and
        ' False with errMessage set when anything raises before then.
        errMessage = ""
        Dim ERRString As String = ""
        Dim str廠商帳號 As String
        Dim str廠商密碼 As String
        Dim str電子發票印表機 As String
        Dim s電子發票載具條碼 As String = ""

        Dim Myfun As EZTSlogic.Bfun = New EZTSlogic.Bfun
        Try

            ' With PuC109 equal to "B", the account, password, printer and carrier setting come
            ' from the Fun_Days globals. Any other value reads them from the warehouse row
            ' instead, and then lets the per-computer C9024 printer override C285.
            If Fun_Days.PuC109 = "B" Then
                str廠商帳號 = Fun_Days.PuC283
                str廠商密碼 = Fun_Days.PuC284
                str電子發票印表機 = Fun_Days.PuC285
                s電子發票載具條碼 = Fun_Days.PuC312
            Else
                Dim dt As New DataTable
                ' Single quotes in the warehouse id are doubled before it is placed in the
                ' literal. If no TBA001WHM row has that A01, dt.Rows(0) throws and the outer Catch
                ' returns False.
                Dim strSqld As String = "select C283,C284,C285,C312 from TBA001WHM where A01='" & Replace(str開立WH, "'", "''") & "'"
                dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSqld, errMessage)
                Err.Description = Err.Description
                ' Err.Raise inside the Try throws, so control jumps straight to the outer Catch,
                ' which copies Err.Description into errMessage; every raised error in this module
                ' follows the same route.
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                str廠商帳號 = Fun_App10.Trim(dt.Rows(0)("C283"))
                str廠商密碼 = Fun_App10.Trim(dt.Rows(0)("C284"))
                str電子發票印表機 = Fun_App10.Trim(dt.Rows(0)("C285"))
                s電子發票載具條碼 = Fun_App10.Trim(dt.Rows(0)("C312"))
                ' The table is emptied only after all four columns are copied into locals. The
                ' C285 printer held in str電子發票印表機 is then passed ByRef to
                ' fun_LoadComputer_電子發票印表機, which overwrites it only when this computer has a
                ' non-blank C9024.
                dt.Clear()
                dt.Reset()
                '20200616     
                fun_LoadComputer_電子發票印表機(Fun_Days.AdoConn1, str開立WH, str電子發票印表機)
            End If

            ' The PDF goes to a Temp folder under the application start-up path, named by the
            ' trimmed invoice number, so reprinting the same invoice overwrites the earlier file
            ' through FileMode.Create. If the Temp folder does not exist, the FileStream
            ' constructor throws and the method returns False.
            Dim pdfFilePath As String = Application.StartupPath & String.Format("\Temp\{0}.pdf", str開立發票號碼.Trim)
            Dim url As String = ""

            Dim s銷售單號 As String = "銷:" & by銷售單號
            ' Example: base URL U, invoice AB12345678, t value P and sales number S01 give
            ' U/API/B2C/Print/AB12345678?t=P&footer=銷:S01&detail=true. Whatever fun_EICPrnDta
            ' returns for the carrier setting C312 follows it, joined into the format text before
            ' String.Format fills the placeholders.
            If le印明細 Then
                url = String.Format("{0}/API/B2C/Print/{1}?t={2}&footer={3}&detail=true" & DorroVia.Fun_Print2.fun_EICPrnDta(s電子發票載具條碼), pub電子發票_Url, str開立發票號碼, str印出參數, s銷售單號)
            Else
                url = String.Format("{0}/API/B2C/Print/{1}?t={2}&footer={3}" & DorroVia.Fun_Print2.fun_EICPrnDta(s電子發票載具條碼), pub電子發票_Url, str開立發票號碼, str印出參數, s銷售單號)
            End If

            ' Get the object used to communicate with the server.
            Dim request As HttpWebRequest = WebRequest.Create(url)
            ' The header has to be set before GetResponse, because GetResponse is what sends the
            ' request with its headers.
            SetBasicAuthHeader(request, str廠商帳號, str廠商密碼)

            ' An HTTP error status makes GetResponse throw a WebException, which the outer Catch
            ' turns into a False return carrying the exception text.
            Dim response As HttpWebResponse = request.GetResponse()
            Dim totalBytes As Long = response.ContentLength
            Dim responseStream As Stream = response.GetResponseStream()
            Dim fs As New FileStream(pdfFilePath, FileMode.Create)

            Dim trueValue As Boolean = True
            Dim totalDownloadedByte As Long = 0
            Dim by(1023) As Byte
            ' The body is copied in 1024-byte chunks until Read returns 0. Application.DoEvents
            ' around each write keeps the form's message loop running during a slow download, so
            ' other UI events can run while this method is still inside the loop.
            Dim downloadedByte As Integer = responseStream.Read(by, 0, by.Length)
            While downloadedByte > 0
                totalDownloadedByte = downloadedByte + totalDownloadedByte
                Application.DoEvents()
                fs.Write(by, 0, downloadedByte)
                downloadedByte = responseStream.Read(by, 0, by.Length)
                Application.DoEvents()
            End While

            ' Both streams are closed before the reader starts, so the PDF is fully flushed and no
            ' longer held open by this process when the external program opens it.
            fs.Close()
            responseStream.Close()

            '------------------------- 以下採用pdf列印方式進行取代 ----------
            Dim strCOMPort As String = ""
            Dim by資料 As String = ""
            Dim strPrn電子發票份數 As String = ""
            Dim intPrn電子發票份數 As String = ""

            strCOMPort = str電子發票印表機.Trim()
            by資料 = pdfFilePath

            ' A missing file raises the same text as a print failure, so errMessage does not tell
            ' a download problem apart from a file-system one. A zero-byte response still leaves
            ' an existing file that passes this test.
            If Not My.Computer.FileSystem.FileExists(by資料) Then
                Err.Description = "檔案列印異常"
                Err.Raise(1)
            End If
            ' Two deadlines are fixed before printing starts: startTime caps the whole wait at 180
            ' seconds, and ckTime gives the job 15 seconds to show up in the queue at all. Both
            ' are taken here, so the start-up sleep and WaitForInputIdle count against them.
            Dim startTime As DateTime = DateTime.Now.AddSeconds(180) 'PDF列印180秒 提供給印表機超時的時候使用
            Dim ckTime As DateTime = DateTime.Now.AddSeconds(15) 'PDF列印15秒 提供給一般偵測到answer是false的時候使用
            Dim prntStaterTrue As Boolean = False
            Dim prntStaterFalse As Boolean = False
            Dim strPrn電子發票檔名 As String = Path.GetFileName(by資料)

            ' PuC276 chooses how the PDF is printed: "B" starts the configured reader executable,
            ' "C" shells a fixed reader path chosen by bitness, and "Z" hands the file to
            ' Pub_call_process. Any other value prints nothing, and the method still returns True.
            Select Case Fun_Days.PuC276
                Case "B"
                    Dim TCP24 As New Process
                    TCP24.StartInfo.FileName = Fun_Days.puCPDFexeName
                    ' The reader gets /h /t, then the quoted PDF path, then the quoted printer
                    ' name, so names with spaces survive. Example: file C:\App\Temp\AB12345678.pdf
                    ' and printer POS-1 give /h /t "C:\App\Temp\AB12345678.pdf" "POS-1".
                    TCP24.StartInfo.Arguments = " /h /t " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort)
                    TCP24.Start()
                    ' The pause after starting the reader is 500 ms when printing continuously and
                    ' 1000 ms otherwise; the same choice is made again before the reader is
                    ' closed.
                    If le連續列印 Then
                        System.Threading.Thread.Sleep(500)
                    Else
                        System.Threading.Thread.Sleep(1000)
                    End If
                    ' WaitForInputIdle blocks until the started process's message loop is idle. It
                    ' throws when the process has no graphical interface, which the outer Catch
                    ' reports as a failure even though the print command has already been issued.
                    TCP24.WaitForInputIdle()
                    ' While the job has not yet been seen, each pass calls CheckPrintQueue with
                    ' the PDF file name and gives up once ckTime has passed. After the first True,
                    ' the loop waits for CheckPrintQueue to return True once more and then exits;
                    ' if it returns False after that, polling continues until startTime. Each pass
                    ' sleeps 200 ms, so a job that is seen at once leaves the loop after about 200
                    ' ms.
                    While DateTime.Now.CompareTo(startTime) < 0
                        If prntStaterTrue = False Then
                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                prntStaterTrue = True
                            Else
                                If DateTime.Now.CompareTo(ckTime) <= 0 Then
                                Else
                                    Exit While
                                End If
                            End If
                        Else
                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                prntStaterFalse = True
                                Exit While
                            End If
                        End If
                        System.Threading.Thread.Sleep(200)
                    End While

                    Try
                        If le連續列印 Then
                            System.Threading.Thread.Sleep(500)
                        Else
                            System.Threading.Thread.Sleep(1000)
                        End If
                        ' The reader window is asked to close, and Kill_process is then called
                        ' with the two reader process names rather than with the TCP24 handle.
                        ' Exceptions here are swallowed, so a problem while closing does not turn
                        ' a printed invoice into a False result.
                        TCP24.CloseMainWindow()   '關閉PDF工具
                        Call Kill_process("AcroRd32")
                        Call Kill_process("Acrobat")

                    Catch ex As Exception

                    End Try
                Case "C"
                    '列印電子發票明細單
                    Dim puCPDF位元 = Fun_Days.puCPDF位元
                    ' Only the exact text "64" selects the 64-bit installation path; anything
                    ' else, including blank, uses the 32-bit reader path. Shell starts the reader
                    ' without focus and returns without waiting for it.
                    If puCPDF位元 = "64" Then
                        Shell("""" & "C:\Program Files\Adobe\Acrobat DC\Acrobat\Acrobat.exe" & """" & " /h /t " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort), AppWinStyle.NormalNoFocus)
                    Else
                        Shell("""" & "C:\Program Files (x86)\Adobe\Acrobat Reader DC\Reader\AcroRd32.exe" & """" & " /h /t " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort), AppWinStyle.NormalNoFocus)
                    End If
                    If le連續列印 Then
                        System.Threading.Thread.Sleep(500)
                    Else
                        System.Threading.Thread.Sleep(1000)
                    End If

                    ' This is the same two-deadline polling as in "B", but with 100 ms between
                    ' passes and no WaitForInputIdle, since Shell gives no process object to wait
                    ' on.
                    While DateTime.Now.CompareTo(startTime) < 0
                        If prntStaterTrue = False Then
                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                prntStaterTrue = True
                            Else
                                If DateTime.Now.CompareTo(ckTime) <= 0 Then
                                Else
                                    Exit While
                                End If
                            End If
                        Else
                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                prntStaterFalse = True
                                Exit While
                            End If
                        End If
                        System.Threading.Thread.Sleep(100)
                    End While
                    Try
                        ' Only a 200 ms pause comes before the reader processes are ended by name
                        ' here, and no window close is attempted first.
                        System.Threading.Thread.Sleep(200)
                        Call Kill_process("AcroRd32")
                        Call Kill_process("Acrobat")
                    Catch ex As Exception

                    End Try
                Case "Z"
                    Try
                        ' In "Z" mode the PDF goes to Pub_call_process and the queue is not
                        ' polled. An exception is shown in a message box and swallowed, so the
                        ' method still returns True.
                        Pub_call_process(by資料, True, "", True)
                    Catch ex As Exception
                        MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                    End Try

            End Select

        Catch ex As Exception
            ' errMessage receives Err.Description, which inside this Catch reflects the exception
            ' just caught, whether it came from Err.Raise or from a .NET call.
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function

    '取用戶 的銷售單號
    Function fun_prn電子發票_光貿(ByVal le連續列印 As Boolean,
                           ByVal by_s開立發票號碼 As String,
                           ByVal str開立WH As String,
                           ByVal by_int_下載樣式 As Integer,
                           ByVal by銷售單號 As String,
                           ByRef errMessage As String) As Boolean
        ' Gets a download URL for the invoice from EZInvoice.amegoClass.fun_jsoninvoice_file and
        ' saves that document to Temp as <invoice>.pdf. It then always prints the file through
        ' Pub_call_process, whatever PuC276 holds. by_int_下載樣式 is passed through to the URL call
        ' unchanged.
        errMessage = ""
        Dim ERRString As String = ""
        Dim str廠商帳號 As String  '發票抬頭帳號(統一編號)
        Dim str廠商密碼 As String    '發票抬頭密碼(純數字*必須填值)
        Dim str電子發票印表機 As String = ""
        Dim s電子發票載具條碼 As String = ""

        '光貿應用
        Dim amego As New EZInvoice.amegoClass
        Dim Myfun As EZTSlogic.Bfun = New EZTSlogic.Bfun
        Try

            ' The account and password come from C393 and C394 rather than C283 and C284. In "B"
            ' mode the printer stays an empty string; otherwise it comes only from
            ' TBA001USER.C9027 through fun_LoadComputer_電子發票印表機_PDF光貿.
            If Fun_Days.PuC109 = "B" Then
                str廠商帳號 = Fun_Days.PuC393
                str廠商密碼 = Fun_Days.PuC394
            Else
                Dim dt As New DataTable
                Dim strSqld As String = "select C393,C394 from TBA001WHM where A01='" & Replace(str開立WH, "'", "''") & "'"
                dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSqld, errMessage)
                Err.Description = Err.Description
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                str廠商帳號 = Fun_App10.Trim(dt.Rows(0)("C393"))
                str廠商密碼 = Fun_App10.Trim(dt.Rows(0)("C394"))
                dt.Clear()
                dt.Reset()
                '20200616     
                fun_LoadComputer_電子發票印表機_PDF光貿(Fun_Days.AdoConn1, str開立WH, str電子發票印表機)
            End If

            Dim pdfFilePath As String = Application.StartupPath & String.Format("\Temp\{0}.pdf", by_s開立發票號碼.Trim)
            Dim url As String = ""
            Dim s銷售單號 As String = "銷:" & by銷售單號
One:
            ' fun_jsoninvoice_file fills url and errMessage through its ByRef arguments. A False
            ' return is raised again with that message, so the outer Catch keeps it in errMessage.
            If Not amego.fun_jsoninvoice_file(pub電子發票_Url_光貿, str廠商帳號, str廠商密碼, by_s開立發票號碼, by_int_下載樣式, url, errMessage) Then
                Err.Description = errMessage
                Err.Raise(1)
            End If

            ' Get the object used to communicate with the server.
            Dim request As HttpWebRequest = WebRequest.Create(url)

            ' No Authorization header is set here; the request relies on the URL returned by
            ' fun_jsoninvoice_file alone. The download then uses the same 1024-byte loop as the
            ' other routines.
            Dim response As HttpWebResponse = request.GetResponse()
            Dim totalBytes As Long = response.ContentLength
            Dim responseStream As Stream = response.GetResponseStream()
            Dim fs As New FileStream(pdfFilePath, FileMode.Create)

            Dim trueValue As Boolean = True
            Dim totalDownloadedByte As Long = 0
            Dim by(1023) As Byte
            Dim downloadedByte As Integer = responseStream.Read(by, 0, by.Length)
            While downloadedByte > 0
                totalDownloadedByte = downloadedByte + totalDownloadedByte
                Application.DoEvents()
                fs.Write(by, 0, downloadedByte)
                downloadedByte = responseStream.Read(by, 0, by.Length)
                Application.DoEvents()
            End While

            fs.Close()
            responseStream.Close()

            '------------------------- 以下採用pdf列印方式進行取代 ----------
            Dim strCOMPort As String = ""
            Dim by資料 As String = ""
            Dim strPrn電子發票份數 As String = ""
            Dim intPrn電子發票份數 As String = ""

            strCOMPort = str電子發票印表機.Trim()
            by資料 = pdfFilePath

            ' The existence check runs even after a successful download, so an empty response body
            ' still passes because the file was created.
            If Not My.Computer.FileSystem.FileExists(by資料) Then
                Err.Description = "檔案列印異常"
                Err.Raise(1)
            End If
            Dim startTime As DateTime = DateTime.Now.AddSeconds(180) 'PDF列印180秒 提供給印表機超時的時候使用
            Dim ckTime As DateTime = DateTime.Now.AddSeconds(15) 'PDF列印15秒 提供給一般偵測到answer是false的時候使用
            Dim prntStaterTrue As Boolean = False
            Dim prntStaterFalse As Boolean = False
            Dim strPrn電子發票檔名 As String = Path.GetFileName(by資料)
            Try
                ' Exceptions from Pub_call_process are shown to the user and swallowed, so a True
                ' return means the file was saved, not that it printed.
                Pub_call_process(by資料, True, "", True)
            Catch ex As Exception
                MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            End Try

        Catch ex As Exception
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function

    Function fun_prn電子發票_USBPOS_光貿(ByVal str開立發票號碼 As String,
                           ByVal str開立WH As String,
                           ByVal by_int正本副本 As Short,
                           ByVal by_le印明細 As Boolean,
                           ByVal by銷售單號 As String,
                           ByRef errMessage As String) As Boolean
        ' Asks fun_jsoninvoice_print for ready-to-print receipt data for one invoice, decodes it
        ' from Base64 and writes the bytes straight to a network printer over TCP, with no PDF or
        ' reader involved. by_int正本副本 becomes the copy count, and by_le印明細 becomes a detail flag
        ' of 1 or 0 for that call.
        errMessage = ""
        Dim ERRString As String = ""
        Dim str廠商帳號 As String  '發票抬頭帳號(統一編號)
        Dim str廠商密碼 As String    '發票抬頭密碼(純數字*必須填值)
        Dim str電子發票印表機 As String = ""
        Dim strjson As String = ""

        Try

            ' Here the printer setting is C395 (PuC395 in "B" mode) and must be a numeric IP
            ' address, since it is later parsed with IPAddress.Parse; no TBA001USER override is
            ' applied in this routine.
            If Fun_Days.PuC109 = "B" Then
                str廠商帳號 = Fun_Days.PuC393
                str廠商密碼 = Fun_Days.PuC394
                str電子發票印表機 = Fun_Days.PuC395
            Else
                Dim dt As New DataTable
                Dim strSqld As String = "select C393,C394,C395 from TBA001WHM where A01='" & Replace(str開立WH, "'", "''") & "'"
                dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSqld, errMessage)
                Err.Description = Err.Description
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                str廠商帳號 = Fun_App10.Trim(dt.Rows(0)("C393"))
                str廠商密碼 = Fun_App10.Trim(dt.Rows(0)("C394"))
                str電子發票印表機 = Fun_App10.Trim(dt.Rows(0)("C395"))
                dt.Clear()
                dt.Reset()
            End If

            Dim amego As New EZInvoice.amegoClass
            ' Int_printPaperFormat starts at 2 and only the Select on PuC416 below replaces it.
            Dim Int_printPaperFormat As Integer = 2  '1:A4 2:收據
            Dim printOriginalCount As Integer = by_int正本副本 '重複列印幾份(只在收據時顯示)
            Dim s1 As String = ""
One:
            Dim Int_str印明細 As Integer
            If by_le印明細 Then
                Int_str印明細 = 1
            Else
                Int_str印明細 = 0
            End If
            ' PuC416 values 1 to 5 and 7 to 12 are converted by CINT_X and used as the paper
            ' format; every other value, including 6, blank or 13, falls back to 2. Example: "9"
            ' gives 9, while "6" gives 2.
            Select Case Fun_Days.PuC416
                Case "1" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case "2" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case "3" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case "4" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case "5" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case "7" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case "8" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case "9" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case "10" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case "11" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case "12" : Int_printPaperFormat = CINT_X(Fun_Days.PuC416)
                Case Else
                    Int_printPaperFormat = 2
            End Select
            '20230607
            If Not amego.fun_jsoninvoice_print(pub電子發票_Url_光貿, str廠商帳號, str廠商密碼, str開立發票號碼, Int_printPaperFormat, printOriginalCount, Int_str印明細, s1, ERRString) Then
                ' A False from fun_jsoninvoice_print carries its reason in ERRString, which
                ' becomes the raised description and so errMessage. On success, s1 holds the
                ' Base64 print data.
                Err.Description = ERRString
                Err.Raise(1)
            End If

            '列印該張發票
            Dim data As Byte() = Convert.FromBase64String(s1)
            Dim host As String = str電子發票印表機
            ' Port 9100 is the raw TCP printing port; the bytes are sent as they are, with no
            ' framing and no reply read back.
            Dim port As Int32 = 9100

            Dim socket1 As Socket
            socket1 = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)

            Try
                ' The socket is IPv4 (InterNetwork), so the host must be a dotted IPv4 literal. A
                ' host name makes IPAddress.Parse throw and an unreachable printer makes Connect
                ' throw; both are raised again to the outer Catch.
                Dim destEndPoint = New IPEndPoint(IPAddress.Parse(host), port)
                socket1.Connect(destEndPoint)
                socket1.Send(data)
            Catch E As Exception
                Err.Description = Err.Description
                Err.Raise(1)
            Finally

                Try
                    ' The socket is closed in Finally, so it is released whether Send succeeded or
                    ' not; errors from Close itself are ignored.
                    socket1.Close()
                Catch ex As Exception
                End Try
            End Try
        Catch ex As Exception
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function
    Function fun_prn電子發票_USBPOS(ByVal str開立發票號碼 As String, _
                               ByVal str開立WH As String, _
                               ByVal by_int列印發票格式 As Integer, _
                               ByVal le印明細 As Boolean, _
                               ByVal by銷售單號 As String, _
                               ByRef errMessage As String) As Boolean
        ' Prints one invoice as ESC/POS through EINV.SDK. It fetches the invoice from the service
        ' with the account and password, adds an optional logo, and sends it to the C285 printer
        ' or the per-computer C9024 override. It also needs an AES key from C341; when none is
        ' stored, it asks the SDK profile for one and saves it on the warehouse row for later
        ' calls.
        errMessage = ""
        Dim ERRString As String = ""
        Dim str廠商帳號 As String
        Dim str廠商密碼 As String
        Dim str電子發票印表機 As String = ""
        Dim s電子發票載具條碼 As String = ""
        Dim s電子發票AESKEY As String = ""

        Dim le顯示KEY As Boolean
        Try

            If Fun_Days.PuC109 = "B" Then
                str廠商帳號 = Fun_Days.PuC283
                str廠商密碼 = Fun_Days.PuC284
                str電子發票印表機 = Fun_Days.PuC285
                s電子發票載具條碼 = Fun_Days.PuC312.Trim
                s電子發票AESKEY = Fun_App10.Trim(Fun_Days.PuC341) '------AESKEY是由SDK自動產生。 https://github.com/ECOSAss/eInvoice-sdk-python
            Else
                Dim dt As New DataTable
                Dim strSqld As String = "select C283,C284,C285,C312,C341 from TBA001WHM where A01='" & Replace(str開立WH, "'", "''") & "'"
                dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSqld, errMessage)
                Err.Description = Err.Description
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                str廠商帳號 = Fun_App10.Trim(dt.Rows(0)("C283"))
                str廠商密碼 = Fun_App10.Trim(dt.Rows(0)("C284"))
                str電子發票印表機 = Fun_App10.Trim(dt.Rows(0)("C285"))
                s電子發票載具條碼 = Fun_App10.Trim(dt.Rows(0)("C312"))
                s電子發票AESKEY = Fun_App10.Trim(dt.Rows(0)("C341")) '------AESKEY是由SDK自動產生。 https://github.com/ECOSAss/eInvoice-sdk-python
                dt.Clear()
                dt.Reset()
                '20200616     
                fun_LoadComputer_電子發票印表機(Fun_Days.AdoConn1, str開立WH, str電子發票印表機)
            End If
            ' le顯示KEY is True only when the carrier setting C312 is exactly "A" after trimming. It
            ' is passed as the last argument of PrintESCPOSInvoice.
            If s電子發票載具條碼 = "A" Then
                le顯示KEY = True
            Else
                le顯示KEY = False
            End If
One:
            ' The logo is looked up at Files/<account>.jpg under pub電子發票_Url. Any failure, such as
            ' no such file or a response that is not an image, leaves logoImage as Nothing, and
            ' printing continues without a logo.
            Dim logo_url = String.Format("{0}/Files/{1}.jpg", pub電子發票_Url, str廠商帳號)
            Dim logoImage As Drawing.Image = Nothing
            Try
                logoImage = System.Drawing.Image.FromStream(WebRequest.Create(logo_url).GetResponse().GetResponseStream())
            Catch ex As Exception
                logoImage = Nothing
            End Try

            Try
                ' One SDK client serves the profile lookup, GetInvoice and the print call, all
                ' under the same account and password.
                With New EINV.SDK.Client(str廠商帳號, str廠商密碼)
                    Dim s1 As String = ""


                    'First儲存EINV.SDK.Client(str廠商帳號, str廠商密碼)給AESKEY
                    If s電子發票AESKEY.Trim = "" Then
                        ' Second AESKEY是由SDK自動產生。 https://github.com/ECOSAss/eInvoice-sdk-python
                        s1 = .Profile().AESKey
                        ' A blank stored key is replaced by the key from .Profile() before
                        ' printing, so the print call always receives either the profile key or
                        ' the stored one.
                        s電子發票AESKEY = s1
                        Dim strSql As String

                        Try
                            ' The fetched key is written to TBA001WHM.C341 for the warehouse even
                            ' when the settings came from the "B" globals. A failed update is
                            ' ignored, and the print still goes ahead with the fetched key.
                            strSql = String.Format(" update TBA001WHM set C341={0} ", SqlInsert(s電子發票AESKEY, False))
                            strSql += String.Format(" where A01={0}", SqlInsert(str開立WH, False))
                            Fun_Days.AdoConn1.objCmd.CommandText = strSql
                            Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try
                    Else
                        s1 = s電子發票AESKEY
                    End If

                    'Third
                    Dim key As String = s1

                    ' by_int列印發票格式 is cast directly to InvoicePrintEnum, and the footer text is
                    ' 銷單號碼: followed by the sales number. The three empty argument slots leave the
                    ' SDK's default values in place.
                    EINV.SDK.Extention.PrintESCPOSInvoice(.GetInvoice(str開立發票號碼.Trim),
                                                        str電子發票印表機,
                                                        key, 'aes_key,
                                                        CType(by_int列印發票格式, EINV.SDK.Models.InvoicePrintEnum),
                                                        "銷單號碼:" & by銷售單號, le印明細, , , , logoImage, le顯示KEY)


                End With

            Catch ex As Exception
                ' SDK failures are raised again with the prefix (EINV.SDK error), so errMessage
                ' shows they came from the fetch or print call rather than from the settings
                ' lookup.
                Err.Description = "(EINV.SDK error)" & Err.Description
                Err.Raise(1)
            End Try
            Select Case Fun_Days.PuC276
                Case "B"
                Case "C"
                Case "Z"
            End Select
        Catch ex As Exception
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function

    Function fun_prn電子發票_USBPOS_TEST(ByVal by_電子發票帳號 As String, _
                           ByVal by_電子發票密碼 As String, _
                           ByVal by_電子發票印表機 As String, _
                           ByVal le印明細 As Boolean, _
                           ByVal le印公司資訊 As Boolean, _
                           ByRef errMessage As String) As Boolean
        ' Prints a fixed sample invoice with the account, password and printer passed in, without
        ' reading or writing any table. The AES key is fetched from the SDK profile on every call
        ' and is not stored. le印公司資訊 goes into the same final argument slot that
        ' fun_prn電子發票_USBPOS fills with le顯示KEY.
        errMessage = ""
        Dim str廠商帳號 = by_電子發票帳號
        Dim str廠商密碼 = by_電子發票密碼
        Dim str電子發票印表機 = by_電子發票印表機
        Try

            Dim logo_url = String.Format("{0}/Files/{1}.jpg", pub電子發票_Url, str廠商帳號)
            Dim logoImage As Drawing.Image = Nothing
            Try
                logoImage = System.Drawing.Image.FromStream(WebRequest.Create(logo_url).GetResponse().GetResponseStream())
            Catch ex As Exception
                logoImage = Nothing
            End Try

            Try

                With New EINV.SDK.Client(str廠商帳號, str廠商密碼)
                    Dim s電子發票AESKEY As String = ""

                    Dim c0401 = New EINV.SDK.Models.C0401Invoice()
                    Dim buyer = New EINV.SDK.Models.BuyerBase()
                    Dim seller = New EINV.SDK.Models.SellerBase()

                    Dim productList = New List(Of EINV.SDK.Models.C0401ProductItem)()
                    ' The single sample item is quantity 1 at 100 each, for a line total of 100,
                    ' with its tax type cast from 1. The invoice's TotalAmount and SalesAmount
                    ' below are also 100.
                    Dim prd1 = New EINV.SDK.Models.C0401ProductItem("測試商品", 1, 100, 100, "個", Nothing, Nothing, CType(1, EINV.SDK.Models.TaxTypeEnum))
                    productList.Add(prd1)


                    seller.Identifier = "12345678" '賣方統一編號
                    seller.Name = "測試公司" '賣方公司名稱

                    buyer.Identifier = "0000000000" '買方統一編號
                    buyer.Name = "0000000000" '買方公司名稱

                    c0401.InvoiceNumber = "XY12345678" '發票號碼(10 字符)
                    c0401.Buyer = buyer '發票買方
                    c0401.Seller = seller '發票賣方
                    c0401.PrintMark = "Y"
                    c0401.InvoiceDate = "20221031" '發票開立日期,格式為yyyymmdd, ex: 20170801
                    c0401.InvoiceTime = "10:00:21" '發票開立時間,非必要欄位,格式為hh:mm:ss  ,ex:17:54:59
                    c0401.RandomNumber = "1234" '發票隨機碼(4 字符)
                    c0401.DiscountAmount = 0
                    c0401.TotalAmount = 100 '總金額,含稅
                    c0401.SalesAmount = 100
                    c0401.TaxAmount = 0
                    c0401.TaxRate = 0.05D '零稅率時,此欄位為0 ,不課稅或免稅時 tax_type!=1 此欄位皆為0 ,應稅時為5 (%)
                    c0401.TaxType = 2 '課稅別, 1.應稅  2.零稅率  3.免稅  4.特種稅率(綜床稅率...)  9.混合應稅和免稅
                    c0401.ProductItem = productList

                    '取得AES_KEY AESKEY是由SDK自動產生。 https://github.com/ECOSAss/eInvoice-sdk-python

                    s電子發票AESKEY = .Profile().AESKey


                    'Third
                    Dim key As String = s電子發票AESKEY

                    ' Print format 3 is cast to InvoicePrintEnum and the footer uses a fixed sales
                    ' number, so every sample print is the same apart from the logo and the two
                    ' flags.
                    EINV.SDK.Extention.PrintESCPOSInvoice(c0401,
                                                        str電子發票印表機,
                                                        key, 'aes_key,
                                                        CType(3, EINV.SDK.Models.InvoicePrintEnum), _
                                                        "銷單號碼:20221031001", le印明細, , , , logoImage, le印公司資訊)


                End With

            Catch ex As Exception
                Err.Description = "(EINV.SDK error)" & Err.Description
                Err.Raise(1)
            End Try
            Select Case Fun_Days.PuC276
                Case "B"
                Case "C"
                Case "Z"
            End Select


        Catch ex As Exception
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function

    '取用戶 的銷售單號
    Function fun_prn電子發票折讓單(ByVal le連續列印 As Boolean, _
                             ByVal str開立發票號碼 As String, _
                             ByVal str開立WH As String, _
                             ByVal str印出參數 As String, _
                             ByVal le印明細 As Boolean, _
                             ByVal by銷售單號 As String, _
                             ByRef errMessage As String) As Boolean
        ' Follows the same download-then-print flow as fun_prn電子發票, but against the AllowancePrint
        ' endpoint, with the invoice number as both the path segment and the file name. The print
        ' step is the same PuC276 switch with the same waits and deadlines.
        errMessage = ""
        Dim ERRString As String = ""
        Dim str廠商帳號 As String
        Dim str廠商密碼 As String
        Dim str電子發票印表機 As String
        Dim s電子發票載具條碼 As String

        Dim Myfun As EZTSlogic.Bfun = New EZTSlogic.Bfun
        Try

            If Fun_Days.PuC109 = "B" Then
                str廠商帳號 = Fun_Days.PuC283
                str廠商密碼 = Fun_Days.PuC284
                str電子發票印表機 = Fun_Days.PuC285
                s電子發票載具條碼 = Fun_Days.PuC312
            Else
                Dim dt As New DataTable
                Dim strSqld As String = "select C283,C284,C285,C312 from TBA001WHM where A01='" & Replace(str開立WH, "'", "''") & "'"
                dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSqld, errMessage)
                Err.Description = Err.Description
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                str廠商帳號 = Fun_App10.Trim(dt.Rows(0)("C283"))
                str廠商密碼 = Fun_App10.Trim(dt.Rows(0)("C284"))
                str電子發票印表機 = Fun_App10.Trim(dt.Rows(0)("C285"))
                s電子發票載具條碼 = Fun_App10.Trim(dt.Rows(0)("C312"))
                dt.Clear()
                dt.Reset()
                '20200616     
                fun_LoadComputer_電子發票印表機(Fun_Days.AdoConn1, str開立WH, str電子發票印表機)
            End If

            Dim pdfFilePath As String = Application.StartupPath & String.Format("\Temp\{0}.pdf", str開立發票號碼.Trim)
            ' Example: base URL U, number AB12345678 and t value P give
            ' U/API/B2C/AllowancePrint/AB12345678?t=P.
            Dim url = String.Format("{0}/API/B2C/AllowancePrint/{1}?t={2}", pub電子發票_Url, str開立發票號碼, str印出參數)

            ' Get the object used to communicate with the server.
            Dim request As HttpWebRequest = WebRequest.Create(url)
            SetBasicAuthHeader(request, str廠商帳號, str廠商密碼)

            Dim response As HttpWebResponse = request.GetResponse()
            Dim totalBytes As Long = response.ContentLength
            Dim responseStream As Stream = response.GetResponseStream()
            Dim fs As New FileStream(pdfFilePath, FileMode.Create)

            Dim trueValue As Boolean = True
            Dim totalDownloadedByte As Long = 0
            Dim by(1023) As Byte
            Dim downloadedByte As Integer = responseStream.Read(by, 0, by.Length)
            While downloadedByte > 0
                totalDownloadedByte = downloadedByte + totalDownloadedByte
                Application.DoEvents()
                fs.Write(by, 0, downloadedByte)
                downloadedByte = responseStream.Read(by, 0, by.Length)
                Application.DoEvents()
            End While

            fs.Close()
            responseStream.Close()

            '------------------------- 以下採用pdf列印方式進行取代 ----------
            Dim strCOMPort As String = ""
            Dim by資料 As String = ""
            Dim strPrn電子發票份數 As String = ""
            Dim intPrn電子發票份數 As String = ""

            strCOMPort = str電子發票印表機.Trim()
            by資料 = pdfFilePath

            If Not My.Computer.FileSystem.FileExists(by資料) Then
                Err.Description = "檔案列印異常"
                Err.Raise(1)
            End If
            Dim startTime As DateTime = DateTime.Now.AddSeconds(180) 'PDF列印180秒 提供給印表機超時的時候使用
            Dim ckTime As DateTime = DateTime.Now.AddSeconds(15) 'PDF列印15秒 提供給一般偵測到answer是false的時候使用
            Dim prntStaterTrue As Boolean = False
            Dim prntStaterFalse As Boolean = False
            Dim strPrn電子發票檔名 As String = Path.GetFileName(by資料)

            ' Works like the invoice print switch: "B" waits on the started process and polls
            ' every 200 ms, "C" shells the reader and polls every 100 ms, and "Z" uses
            ' Pub_call_process.
            Select Case Fun_Days.PuC276
                Case "B"
                    Dim TCP24 As New Process
                    TCP24.StartInfo.FileName = Fun_Days.puCPDFexeName
                    TCP24.StartInfo.Arguments = " /h /t " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort)
                    TCP24.Start()
                    If le連續列印 Then
                        System.Threading.Thread.Sleep(500)
                    Else
                        System.Threading.Thread.Sleep(1000)
                    End If
                    TCP24.WaitForInputIdle()
                    While DateTime.Now.CompareTo(startTime) < 0
                        If prntStaterTrue = False Then
                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                prntStaterTrue = True
                            Else
                                If DateTime.Now.CompareTo(ckTime) <= 0 Then
                                Else
                                    Exit While
                                End If
                            End If
                        Else
                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                prntStaterFalse = True
                                Exit While
                            End If
                        End If
                        System.Threading.Thread.Sleep(200)
                    End While

                    Try
                        If le連續列印 Then
                            System.Threading.Thread.Sleep(500)
                        Else
                            System.Threading.Thread.Sleep(1000)
                        End If
                        TCP24.CloseMainWindow()   '關閉PDF工具
                        Call Kill_process("AcroRd32")
                        Call Kill_process("Acrobat")

                    Catch ex As Exception

                    End Try
                Case "C"
                    '列印電子發票折讓單
                    Dim puCPDF位元 = Fun_Days.puCPDF位元
                    If puCPDF位元 = "64" Then
                        Shell("""" & "C:\Program Files\Adobe\Acrobat DC\Acrobat\Acrobat.exe" & """" & " /h /t " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort), AppWinStyle.NormalNoFocus)
                    Else
                        Shell("""" & "C:\Program Files (x86)\Adobe\Acrobat Reader DC\Reader\AcroRd32.exe" & """" & " /h /t " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort), AppWinStyle.NormalNoFocus)
                    End If
                    If le連續列印 Then
                        System.Threading.Thread.Sleep(500)
                    Else
                        System.Threading.Thread.Sleep(1000)
                    End If

                    While DateTime.Now.CompareTo(startTime) < 0
                        If prntStaterTrue = False Then
                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                prntStaterTrue = True
                            Else
                                If DateTime.Now.CompareTo(ckTime) <= 0 Then
                                Else
                                    Exit While
                                End If
                            End If
                        Else
                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                prntStaterFalse = True
                                Exit While
                            End If
                        End If
                        System.Threading.Thread.Sleep(100)
                    End While
                    Try
                        System.Threading.Thread.Sleep(200)
                        Call Kill_process("AcroRd32")
                        Call Kill_process("Acrobat")
                    Catch ex As Exception

                    End Try
                Case "Z"
                    Try
                        Pub_call_process(by資料, True, "", True)
                    Catch ex As Exception
                        MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                    End Try

            End Select

        Catch ex As Exception
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function
    '取用戶 的銷售單號
    Function fun_prn電子發票折讓單_光貿(ByVal by_s開立發票號碼 As String, _
                             ByVal str開立WH As String, _
                             ByVal by_int_下載樣式 As Integer, _
                             ByVal by折讓單號 As String, _
                             ByRef errMessage As String) As Boolean
        ' Downloads an allowance document through the URL that fun_jsonallowance_file returns for
        ' by折讓單號, saves it under the invoice number's name, and prints it with Pub_call_process.
        errMessage = ""
        Dim ERRString As String = ""
        Dim str廠商帳號 As String  '發票抬頭帳號(統一編號)
        Dim str廠商密碼 As String    '發票抬頭密碼(純數字*必須填值)
        Dim str電子發票印表機 As String = ""
        Dim s電子發票載具條碼 As String = ""

        '光貿應用
        Dim amego As New EZInvoice.amegoClass
        Dim Myfun As EZTSlogic.Bfun = New EZTSlogic.Bfun
        Try

            If Fun_Days.PuC109 = "B" Then
                str廠商帳號 = Fun_Days.PuC393
                str廠商密碼 = Fun_Days.PuC394
            Else
                Dim dt As New DataTable
                Dim strSqld As String = "select C393,C394 from TBA001WHM where A01='" & Replace(str開立WH, "'", "''") & "'"
                dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSqld, errMessage)
                Err.Description = Err.Description
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                str廠商帳號 = Fun_App10.Trim(dt.Rows(0)("C393"))
                str廠商密碼 = Fun_App10.Trim(dt.Rows(0)("C394"))
                dt.Clear()
                dt.Reset()
                '20200616     
                fun_LoadComputer_電子發票印表機_PDF光貿(Fun_Days.AdoConn1, str開立WH, str電子發票印表機)
            End If

            Dim pdfFilePath As String = Application.StartupPath & String.Format("\Temp\{0}.pdf", by_s開立發票號碼.Trim)
            Dim url As String = ""
            ' The allowance number selects the document, while by_s開立發票號碼 only names the local
            ' file. Two allowances on one invoice therefore share a path, and the later download
            ' overwrites the earlier one.
            If Not amego.fun_jsonallowance_file(pub電子發票_Url_光貿, str廠商帳號, str廠商密碼, by折讓單號, by_int_下載樣式, url, errMessage) Then
                Err.Description = errMessage
                Err.Raise(1)
            End If

            ' Get the object used to communicate with the server.
            Dim request As HttpWebRequest = WebRequest.Create(url)

            Dim response As HttpWebResponse = request.GetResponse()
            Dim totalBytes As Long = response.ContentLength
            Dim responseStream As Stream = response.GetResponseStream()
            Dim fs As New FileStream(pdfFilePath, FileMode.Create)

            Dim trueValue As Boolean = True
            Dim totalDownloadedByte As Long = 0
            Dim by(1023) As Byte
            Dim downloadedByte As Integer = responseStream.Read(by, 0, by.Length)
            While downloadedByte > 0
                totalDownloadedByte = downloadedByte + totalDownloadedByte
                Application.DoEvents()
                fs.Write(by, 0, downloadedByte)
                downloadedByte = responseStream.Read(by, 0, by.Length)
                Application.DoEvents()
            End While

            fs.Close()
            responseStream.Close()

            '------------------------- 以下採用pdf列印方式進行取代 ----------
            Dim strCOMPort As String = ""
            Dim by資料 As String = ""
            Dim strPrn電子發票份數 As String = ""
            Dim intPrn電子發票份數 As String = ""

            strCOMPort = str電子發票印表機.Trim()
            by資料 = pdfFilePath

            If Not My.Computer.FileSystem.FileExists(by資料) Then
                Err.Description = "檔案列印異常"
                Err.Raise(1)
            End If
            Dim startTime As DateTime = DateTime.Now.AddSeconds(180) 'PDF列印180秒 提供給印表機超時的時候使用
            Dim ckTime As DateTime = DateTime.Now.AddSeconds(15) 'PDF列印15秒 提供給一般偵測到answer是false的時候使用
            Dim prntStaterTrue As Boolean = False
            Dim prntStaterFalse As Boolean = False
            Dim strPrn電子發票檔名 As String = Path.GetFileName(by資料)
            Try
                ' As in the other routines that use Pub_call_process, its exceptions are shown and
                ' swallowed, so a True return means the file was saved rather than that it
                ' printed.
                Pub_call_process(by資料, True, "", True)
            Catch ex As Exception
                MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
            End Try

        Catch ex As Exception
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function

    Function fun_prn電子發票折讓單_USBPOS(ByVal by折讓單號 As String, _
                           ByVal str開立WH As String, _
                           ByVal le印明細 As Boolean, _
                           ByVal by銷售單號 As String, _
                           ByRef errMessage As String) As Boolean
        ' Fetches one allowance by by折讓單號 through EINV.SDK and prints it as ESC/POS on the C285
        ' printer or the per-computer override, with the optional logo. Before printing, it makes
        ' sure an AES key is stored for the warehouse, fetching one from the SDK profile and
        ' saving it when C341 is blank.
        errMessage = ""
        Dim ERRString As String = ""
        Dim str廠商帳號 As String
        Dim str廠商密碼 As String
        Dim str電子發票印表機 As String
        Dim s電子發票載具條碼 As String = ""
        Dim s電子發票AESKEY As String = ""

        Try

            If Fun_Days.PuC109 = "B" Then
                str廠商帳號 = Fun_Days.PuC283
                str廠商密碼 = Fun_Days.PuC284
                str電子發票印表機 = Fun_Days.PuC285
                s電子發票載具條碼 = Fun_Days.PuC312.Trim
                s電子發票AESKEY = Fun_App10.Trim(Fun_Days.PuC341) '------AESKEY是由SDK自動產生。 https://github.com/ECOSAss/eInvoice-sdk-python
            Else
                Dim dt As New DataTable
                Dim strSqld As String = "select C283,C284,C285,C312,C341 from TBA001WHM where A01='" & Replace(str開立WH, "'", "''") & "'"
                dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSqld, errMessage)
                Err.Description = Err.Description
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                str廠商帳號 = Fun_App10.Trim(dt.Rows(0)("C283"))
                str廠商密碼 = Fun_App10.Trim(dt.Rows(0)("C284"))
                str電子發票印表機 = Fun_App10.Trim(dt.Rows(0)("C285"))
                s電子發票載具條碼 = Fun_App10.Trim(dt.Rows(0)("C312"))
                s電子發票AESKEY = Fun_App10.Trim(dt.Rows(0)("C341")) '------AESKEY是由SDK自動產生。 https://github.com/ECOSAss/eInvoice-sdk-python
                dt.Clear()
                dt.Reset()
                '20200616     
                fun_LoadComputer_電子發票印表機(Fun_Days.AdoConn1, str開立WH, str電子發票印表機)
            End If
            Dim le顯示KEY As Boolean
            If s電子發票載具條碼 = "A" Then
                le顯示KEY = True
            Else
                le顯示KEY = False
            End If

One:
            '列印該張折讓單
            Dim logo_url = String.Format("{0}/Files/{1}.jpg", pub電子發票_Url, str廠商帳號)
            Dim logoImage As Drawing.Image = Nothing
            Try
                logoImage = System.Drawing.Image.FromStream(WebRequest.Create(logo_url).GetResponse().GetResponseStream())
            Catch ex As Exception
                logoImage = Nothing
            End Try

            Try

                With New EINV.SDK.Client(str廠商帳號, str廠商密碼)
                    Dim s1 As String = ""


                    ' The key check and save match fun_prn電子發票_USBPOS, including writing C341 for
                    ' the warehouse and ignoring a failed update.
                    If s電子發票AESKEY.Trim = "" Then
                        ' AESKEY是由SDK自動產生。 https://github.com/ECOSAss/eInvoice-sdk-python
                        s1 = .Profile().AESKey
                        s電子發票AESKEY = s1
                        Dim strSql As String

                        Try
                            strSql = String.Format(" update TBA001WHM set C341={0} ", SqlInsert(s電子發票AESKEY, False))
                            strSql += String.Format(" where A01={0}", SqlInsert(str開立WH, False))
                            Fun_Days.AdoConn1.objCmd.CommandText = strSql
                            Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try
                    End If


                    ' PrintESCPOSAllowance receives the allowance, the printer and the logo. Any
                    ' failure in GetAllowance or in printing is raised again with the SDK prefix.
                    EINV.SDK.Extensions.PrintESCPOSAllowance(.GetAllowance(by折讓單號), str電子發票印表機, logoImage)
                End With

            Catch ex As Exception
                Err.Description = "(EINV.SDK error)" & Err.Description
                Err.Raise(1)
            End Try
            Select Case Fun_Days.PuC276
                Case "B"
                Case "C"
                Case "Z"
            End Select
        Catch ex As Exception
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function

    '取用戶 的銷售單號
    Function fun_create_電子發票Pdf(ByVal le連續列印 As Boolean, _
                             ByVal str開立發票號碼 As String, _
                             ByVal str開立WH As String, _
                             ByVal str印出參數 As String, _
                             ByVal le印明細 As Boolean, _
                             ByVal le副本 As Boolean, _
                             ByVal by銷售單號 As String, _
                             ByRef errMessage As String) As Boolean
        ' Downloads an invoice PDF into Temp under the invoice number and stops there, leaving
        ' printing to the caller. It reads the account, password and carrier setting from the same
        ' sources as fun_prn電子發票 but applies no printer override.
        Dim str廠商帳號 As String
        Dim str廠商密碼 As String
        Dim s電子發票載具條碼 As String = ""

        Dim Myfun As EZTSlogic.Bfun = New EZTSlogic.Bfun
        Try

            If Fun_Days.PuC109 = "B" Then
                str廠商帳號 = Fun_Days.PuC283
                str廠商密碼 = Fun_Days.PuC284
                s電子發票載具條碼 = Fun_Days.PuC312
            Else
                Dim dt As New DataTable
                Dim strSqld As String = "select C283,C284,C285,C312 from TBA001WHM where A01='" & Replace(str開立WH, "'", "''") & "'"
                dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSqld, errMessage)
                Err.Description = Err.Description
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                str廠商帳號 = Fun_App10.Trim(dt.Rows(0)("C283"))
                str廠商密碼 = Fun_App10.Trim(dt.Rows(0)("C284"))
                s電子發票載具條碼 = Fun_App10.Trim(dt.Rows(0)("C312"))
                dt.Clear()
                dt.Reset()
            End If

            Dim pdfFilePath As String = Application.StartupPath & String.Format("\Temp\{0}.pdf", str開立發票號碼.Trim)
            Dim url As String = ""
            Dim s銷售單號 As String = "銷:" & by銷售單號
            ' The two flags give four request variants: le印明細 adds detail=true, and le副本 adds
            ' duplicate=true after it. Example: with both True the query ends
            ' ?t=P&footer=銷:S01&detail=true&duplicate=true, and with both False only t and footer
            ' are sent. The fun_EICPrnDta text is appended in every case.
            If le印明細 Then
                If le副本 Then
                    url = String.Format("{0}/API/B2C/Print/{1}?t={2}&footer={3}&detail=true&duplicate=true" & DorroVia.Fun_Print2.fun_EICPrnDta(s電子發票載具條碼), pub電子發票_Url, str開立發票號碼, str印出參數, s銷售單號)
                Else
                    url = String.Format("{0}/API/B2C/Print/{1}?t={2}&footer={3}&detail=true" & DorroVia.Fun_Print2.fun_EICPrnDta(s電子發票載具條碼), pub電子發票_Url, str開立發票號碼, str印出參數, s銷售單號)
                End If
            Else
                If le副本 Then
                    url = String.Format("{0}/API/B2C/Print/{1}?t={2}&footer={3}&duplicate=true" & DorroVia.Fun_Print2.fun_EICPrnDta(s電子發票載具條碼), pub電子發票_Url, str開立發票號碼, str印出參數, s銷售單號)
                Else
                    url = String.Format("{0}/API/B2C/Print/{1}?t={2}&footer={3}" & DorroVia.Fun_Print2.fun_EICPrnDta(s電子發票載具條碼), pub電子發票_Url, str開立發票號碼, str印出參數, s銷售單號)
                End If
            End If

            ' Get the object used to communicate with the server.
            Dim request As HttpWebRequest = WebRequest.Create(url)
            SetBasicAuthHeader(request, str廠商帳號, str廠商密碼)

            Dim response As HttpWebResponse = request.GetResponse()
            Dim totalBytes As Long = response.ContentLength
            Dim responseStream As Stream = response.GetResponseStream()
            Dim fs As New FileStream(pdfFilePath, FileMode.Create)

            Dim trueValue As Boolean = True
            Dim totalDownloadedByte As Long = 0
            Dim by(1023) As Byte
            Dim downloadedByte As Integer = responseStream.Read(by, 0, by.Length)
            While downloadedByte > 0
                totalDownloadedByte = downloadedByte + totalDownloadedByte
                Application.DoEvents()
                fs.Write(by, 0, downloadedByte)
                downloadedByte = responseStream.Read(by, 0, by.Length)
                Application.DoEvents()
            End While

            ' The method returns True as soon as the streams are closed; unlike the print
            ' routines, it does not check that the file exists.
            fs.Close()
            responseStream.Close()

        Catch ex As Exception
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function

    Function fun_create_電子發票Pdf_光貿(ByVal by_s開立發票號碼 As String, _
                             ByVal by_s開立WH As String, _
                             ByVal by_int_下載樣式 As Integer, _
                             ByVal by銷售單號 As String, _
                             ByRef errMessage As String) As Boolean
        '20230818增加 光貿

        Dim str廠商帳號 As String  '發票抬頭帳號(統一編號)
        ' Saves the document from the fun_jsoninvoice_file URL to Temp as <invoice>.pdf without
        ' printing it, using the C393 and C394 account settings.
        Dim str廠商密碼 As String    '發票抬頭密碼(純數字*必須填值)

        '光貿應用
        Dim amego As New EZInvoice.amegoClass
        Dim ERRString As String = ""
        Dim s1 As String = ""
        Try

            If Fun_Days.PuC109 = "B" Then
                str廠商帳號 = Fun_Days.PuC393
                str廠商密碼 = Fun_Days.PuC394
            Else
                Dim dt As New DataTable
                Dim strSqld As String = "select C393,C394 from TBA001WHM where A01='" & Replace(by_s開立WH, "'", "''") & "'"
                dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSqld, errMessage)
                Err.Description = Err.Description
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                str廠商帳號 = Fun_App10.Trim(dt.Rows(0)("C393"))
                str廠商密碼 = Fun_App10.Trim(dt.Rows(0)("C394"))
                dt.Clear()
                dt.Reset()
            End If
            Dim pdfFilePath As String = Application.StartupPath & String.Format("\Temp\{0}.pdf", by_s開立發票號碼.Trim)
            Dim url As String = ""
            ' Here the failure text comes back in ERRString rather than errMessage. It is copied
            ' into Err.Description so the outer Catch still reports it.
            If Not amego.fun_jsoninvoice_file(pub電子發票_Url_光貿, str廠商帳號, str廠商密碼, by_s開立發票號碼, by_int_下載樣式, url, ERRString) Then
                Err.Description = ERRString
                Err.Raise(1)
            End If

            ' Get the object used to communicate with the server.
            Dim request As HttpWebRequest = WebRequest.Create(url)

            Dim response As HttpWebResponse = request.GetResponse()
            Dim totalBytes As Long = response.ContentLength
            Dim responseStream As Stream = response.GetResponseStream()
            Dim fs As New FileStream(pdfFilePath, FileMode.Create)

            Dim trueValue As Boolean = True
            Dim totalDownloadedByte As Long = 0
            Dim by(1023) As Byte
            Dim downloadedByte As Integer = responseStream.Read(by, 0, by.Length)
            While downloadedByte > 0
                totalDownloadedByte = downloadedByte + totalDownloadedByte
                Application.DoEvents()
                fs.Write(by, 0, downloadedByte)
                downloadedByte = responseStream.Read(by, 0, by.Length)
                Application.DoEvents()
            End While

            fs.Close()
            responseStream.Close()

        Catch ex As Exception
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function

#Region "報表列印,限制網路列印,設定授權,使用者帳號密碼"
    '20171204
    Private Sub SetBasicAuthHeader(ByVal request As WebRequest, _
                               ByVal userName As String, _
                               ByVal userPassword As String)

        ' Builds a standard Basic credential: the user and password joined by a colon, encoded
        ' with Encoding.Default (the system ANSI code page), then converted to Base64. Example:
        ' user a and password b give a:b, the bytes 61 3A 62, and the header value Basic YTpi.
        Dim authInfo As String = userName + ":" + userPassword
        authInfo = Convert.ToBase64String(Encoding.Default.GetBytes(authInfo))
        request.Headers("Authorization") = "Basic " + authInfo
    End Sub

    ''' <summary>
    ''' Returns True only when LocalMachine\Software holds the vendor subkey named in the code and
    ''' that subkey holds the reader subkey opened next. A missing key at either level returns
    ''' False, as does an exception such as a missing Software key or denied access. Only the
    ''' presence of the keys is tested; no value inside them is read.
    ''' </summary>
    Function fun_chack_adbobe() As Boolean
        Try
            Dim regAdobe As Microsoft.Win32.RegistryKey
            regAdobe = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Adobe")
            If Not regAdobe Is Nothing Then
                Dim regAcrobatReader As Microsoft.Win32.RegistryKey
                regAcrobatReader = regAdobe.OpenSubKey("Acrobat Reader")
                If Not regAcrobatReader Is Nothing Then
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

#End Region
    ''' <summary>
    ''' Prints all rows of dtprn as one job. EZInvoice.InvoiceClient.fun_prn_Invoice gets every row and a
    ''' single output path, and the reader then prints that one file. The C312 setting passes
    ''' through fun_EICPrnDta, as in single printing.
    ''' </summary>
    Function fun_prn整批電子發票(ByVal dtprn As DataTable, _
                                  ByVal str開立WH As String, _
                              ByRef errMessage As String) As Boolean
        Dim ERRString As String = ""
        Dim str廠商帳號 As String
        Dim str廠商密碼 As String
        Dim str電子發票印表機 As String
        Dim Myfun As EZTSlogic.Bfun = New EZTSlogic.Bfun
        ' i計數 holds the number of rows to print, and later sets how many extra queue checks the
        ' polling loop makes before it stops waiting.
        Dim i計數 As Integer = dtprn.Rows.Count
        Dim strPrn電子發票份數 As String = ""
        Try

            ' The carrier setting C312 is loaded into strPrn電子發票份數 and is used only through
            ' fun_EICPrnDta. The batch path applies no per-computer printer override.
            If Fun_Days.PuC109 = "B" Then
                str廠商帳號 = Fun_Days.PuC283
                str廠商密碼 = Fun_Days.PuC284
                str電子發票印表機 = Fun_Days.PuC285
                strPrn電子發票份數 = Fun_Days.PuC312
            Else
                Dim dt As New DataTable
                Dim strSqld As String = "select C283,C284,C285,C312 from TBA001WHM where A01='" & Replace(str開立WH, "'", "''") & "'"
                dt = Fun_Days.AdoConn1.GetDataTable(Fun_Days.AdoConn1, strSqld, errMessage)
                Err.Description = Err.Description
                If Err.Description <> "" Then
                    Err.Raise(1)
                End If
                str廠商帳號 = Fun_App10.Trim(dt.Rows(0)("C283"))
                str廠商密碼 = Fun_App10.Trim(dt.Rows(0)("C284"))
                str電子發票印表機 = Fun_App10.Trim(dt.Rows(0)("C285"))
                strPrn電子發票份數 = Fun_App10.Trim(dt.Rows(0)("C312"))
                dt.Clear()
                dt.Reset()

            End If
            '20230828
            Dim strK As String = Format(Now, "yyyyMMddHHmmssfff")
            ' The batch PDF is named with a yyyyMMddHHmmssfff timestamp under Fun_Days.Apppath
            ' rather than the start-up path. Consecutive batches therefore get separate files
            ' unless they start in the same millisecond.
            Dim pdfFilePath As String = Fun_Days.Apppath & String.Format("\Temp\{0}.pdf", strK.Trim)

            '列印出發票pdf檔
            Dim Class1 As New EZInvoice.InvoiceClient
            Dim str錯誤訊息 As String = ""
            '20230828 
            Dim str版號 As String = "C"
            ' A False from fun_prn_Invoice only shows str錯誤訊息 in a message box, and execution goes
            ' on to the print step. There the "B" branch raises if no PDF was written, and the
            ' other branches try to print the path as it is.
            If Not Class1.fun_prn_Invoice(dtprn, pub電子發票_Url, str廠商帳號, str廠商密碼, pdfFilePath, fun_EICPrnDta(strPrn電子發票份數), str錯誤訊息) Then
                MsgBox(str錯誤訊息)
            End If

            '------------------------- 以下採pdf列印方式進行取代 ----------
            Dim strCOMPort As String = ""
            Dim by資料 As String = ""
            Dim strPrn電子發票檔名 As String = ""
            Dim startTime As DateTime
            Dim ckTime As DateTime
            Dim prntStaterTrue As Boolean
            Dim prntStaterFalse As Boolean

            strCOMPort = str電子發票印表機.Trim()
            by資料 = pdfFilePath

            '改用設定逾時時間 依用戶筆數
            Dim timeout As Integer = 300
            ' The timeout is 300 seconds up to 38 rows and 8 seconds per row above that. Example:
            ' 30 rows keep 300 s, while 50 rows give 400 s.
            If dtprn.Rows.Count > 38 Then
                timeout = dtprn.Rows.Count * 8
            End If

            Select Case Fun_Days.PuC276
                Case "B"
                    Dim TCP24 As New Process
                    If Not My.Computer.FileSystem.FileExists(by資料) Then
                        Err.Description = "檔案列印異常"
                        Err.Raise(1)
                    End If
                    ' Above 36 rows the reader is started with /p, and the method returns without
                    ' waiting, polling or closing the reader. Only batches of 36 rows or fewer go
                    ' through the queue polling below.
                    If dtprn.Rows.Count > 36 Then
                        TCP24.StartInfo.FileName = Fun_Days.puCPDFexeName
                        TCP24.StartInfo.Arguments = " /p " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort)
                        TCP24.Start()
                    Else
                        TCP24.StartInfo.FileName = Fun_Days.puCPDFexeName
                        TCP24.StartInfo.Arguments = " /h /t " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort)
                        TCP24.Start()
                        TCP24.WaitForInputIdle()


                        '文件有傳到印表機
                        startTime = DateTime.Now.AddSeconds(timeout) 'PDF列印逾時秒數 提供給印表機超時的時候使用
                        Dim ckTime1 As DateTime = DateTime.Now.AddSeconds(15) 'PDF列印15秒 提供給一般偵測到answer是false的時候使用
                        Dim prntStaterTrue1 As Boolean = False
                        Dim strPrn電子發票檔名1 As String = Path.GetFileName(by資料)

                        ' The first phase matches the single-invoice loop: give up if the job is
                        ' not seen within 15 seconds. Once the job has been seen, each further
                        ' True from CheckPrintQueue triggers extra checks whose number grows with
                        ' i計數, and the loop ends only when all of them return True. Any False
                        ' resumes polling every 100 ms until the timeout.
                        While DateTime.Now.CompareTo(startTime) < 0
                            If prntStaterTrue1 = False Then
                                If Myfun.CheckPrintQueue(strPrn電子發票檔名1) = True Then
                                    prntStaterTrue1 = True
                                Else
                                    If DateTime.Now.CompareTo(ckTime1) <= 0 Then
                                    Else
                                        Exit While
                                    End If
                                End If
                            Else
                                If Myfun.CheckPrintQueue(strPrn電子發票檔名1) = True Then
                                    ' Example: 4 rows exit on the first repeat sighting; 12 rows
                                    ' need one more True after 1 s; 30 rows need two more, 1 s
                                    ' apart; 41 or more need three. Case Is <= 5 also covers 0
                                    ' rows.
                                    Select Case i計數
                                        Case Is <= 5
                                            Exit While
                                        Case 6 To 20
                                            System.Threading.Thread.Sleep(1000)
                                            If Myfun.CheckPrintQueue(strPrn電子發票檔名1) = True Then
                                                Exit While
                                            End If
                                        Case 21 To 40
                                            System.Threading.Thread.Sleep(1000)
                                            If Myfun.CheckPrintQueue(strPrn電子發票檔名1) = True Then
                                                System.Threading.Thread.Sleep(1000)
                                                If Myfun.CheckPrintQueue(strPrn電子發票檔名1) = True Then
                                                    Exit While
                                                End If
                                            End If
                                        Case Else
                                            System.Threading.Thread.Sleep(1000)

                                            If Myfun.CheckPrintQueue(strPrn電子發票檔名1) = True Then
                                                System.Threading.Thread.Sleep(1000)
                                                If Myfun.CheckPrintQueue(strPrn電子發票檔名1) = True Then
                                                    System.Threading.Thread.Sleep(1000)
                                                    If Myfun.CheckPrintQueue(strPrn電子發票檔名1) = True Then
                                                        Exit While
                                                    End If

                                                End If
                                            End If
                                    End Select
                                End If
                            End If
                            System.Threading.Thread.Sleep(100)
                        End While

                        Try
                            ' One second after polling ends, the reader window is asked to close
                            ' and both reader process names are passed to Kill_process; any
                            ' failure here is ignored.
                            System.Threading.Thread.Sleep(1000)
                            '電子發票的欄位在5個的時候 可能會鎖住檔案，關不掉所以採用關閉所有PDF行程方式、						
                            TCP24.CloseMainWindow()   '關閉PDF工具
                            Call Kill_process("AcroRd32")
                            Call Kill_process("Acrobat")

                        Catch ex As Exception

                        End Try
                    End If
                Case "C"
                    ' Mode "C" uses the same 36-row split: larger batches shell the reader with /p
                    ' and return at once, while smaller ones use /h /t and are polled. The 64-bit
                    ' path is chosen when puCPDF位元 equals "64".
                    If dtprn.Rows.Count > 36 Then
                        If puCPDF位元 = CStr(64) Then
                            Shell("""" & "C:\Program Files\Adobe\Acrobat DC\Acrobat\Acrobat.exe" & """" & " /p " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort), AppWinStyle.NormalNoFocus)
                        Else
                            Shell("""" & "C:\Program Files (x86)\Adobe\Acrobat Reader DC\Reader\AcroRd32.exe" & """" & " /p " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort), AppWinStyle.NormalNoFocus)
                        End If
                    Else
                        If puCPDF位元 = CStr(64) Then
                            Shell("""" & "C:\Program Files\Adobe\Acrobat DC\Acrobat\Acrobat.exe" & """" & " /h /t " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort), AppWinStyle.NormalNoFocus)
                        Else
                            Shell("""" & "C:\Program Files (x86)\Adobe\Acrobat Reader DC\Reader\AcroRd32.exe" & """" & " /h /t " & """" & by資料 & """" & " " & String.Format("""{0}""", strCOMPort), AppWinStyle.NormalNoFocus)
                        End If

                        ' The deadlines are taken after Shell returns, so the 15-second window
                        ' starts once the reader has been launched; unlike mode "B", there is no
                        ' start-up wait here.
                        startTime = DateTime.Now.AddSeconds(timeout) 'PDF列印逾時秒數 提供給印表機超時的時候使用
                        ckTime = DateTime.Now.AddSeconds(15) 'PDF列印15秒 提供給一般偵測到answer是false的時候使用
                        prntStaterTrue = False
                        strPrn電子發票檔名 = Path.GetFileName(by資料)
                        While DateTime.Now.CompareTo(startTime) < 0
                            If prntStaterTrue = False Then
                                If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                    prntStaterTrue = True
                                Else
                                    If DateTime.Now.CompareTo(ckTime) <= 0 Then
                                    Else
                                        Exit While
                                    End If
                                End If
                            Else
                                If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                    ' Mode "C" uses the same row-count tiers as mode "B", with
                                    ' each extra check 1 s apart.
                                    Select Case i計數
                                        Case Is <= 5
                                            Exit While
                                        Case 6 To 20
                                            System.Threading.Thread.Sleep(1000)
                                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                                Exit While
                                            End If
                                        Case 21 To 40
                                            System.Threading.Thread.Sleep(1000)
                                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                                System.Threading.Thread.Sleep(1000)
                                                If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                                    Exit While
                                                End If
                                            End If
                                        Case Else
                                            System.Threading.Thread.Sleep(1000)
                                            If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                                System.Threading.Thread.Sleep(1000)
                                                If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                                    System.Threading.Thread.Sleep(1000)
                                                    If Myfun.CheckPrintQueue(strPrn電子發票檔名) = True Then
                                                        Exit While
                                                    End If
                                                End If
                                            End If
                                    End Select
                                End If
                            End If
                            System.Threading.Thread.Sleep(100)
                        End While
                        Try
                            System.Threading.Thread.Sleep(1000)
                            '電子發票的欄位在5個的時候 可能會鎖住檔案，關不掉所以採用關閉所有PDF行程方式、
                            Call Kill_process("AcroRd32")
                            Call Kill_process("Acrobat")
                        Catch ex As Exception

                        End Try
                    End If
                ' "Z" passes the batch PDF to Pub_call_process without the existence check that
                ' "B" makes; its errors are shown and swallowed.
                Case "Z"
                    Try
                        Pub_call_process(by資料, True, "", True)
                    Catch ex As Exception
                        MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                    End Try
            End Select

        Catch ex As Exception
            errMessage = Err.Description
            Return False

        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sends a GET to the given URL and returns True only when the trimmed response body is exactly
    ''' true in lower case. Any other body, an HTTP error status or a network failure returns False.
    ''' The body is decoded with Encoding.Default.
    ''' </summary>
    Function fun_chack電子發票帳號密碼(ByVal url As String) As Boolean
        Try
            Dim myRequest As System.Net.WebRequest = _
             System.Net.WebRequest.Create(url)

            Dim myResponse As System.Net.WebResponse = myRequest.GetResponse()

            Dim sr As System.IO.StreamReader = _
                New System.IO.StreamReader(myResponse.GetResponseStream, _
                                           System.Text.Encoding.Default)
            Dim result As String = sr.ReadToEnd()
            sr.Close()
            myResponse.Close()

            ' The comparison is case-sensitive, so a body of True or TRUE returns False.
            If Fun_App10.Trim(result) = "true" Then '代表成功
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
End Module
