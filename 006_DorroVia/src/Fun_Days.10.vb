' Shared helpers for a WinForms app: switching which numbered panel a few named forms show,
' opening URLs in a browser, running SQL against a remote server, compacting and archiving a local
' Access database, extracting archives, and loading fonts from embedded resources. The server
' helpers follow one chain: the ClassMSDB overload of OpenDB builds a connection from module-level
' settings and retries once with a fallback account. AccToServerTB or AccToServerEXEC then run a
' single statement and close the connection, and CK_Account builds a lookup on AccToServerTB. Most
' functions report failure as a False result plus error text in a ByRef message argument. Font
' loading keeps the loaded family and its bytes in module state, so later calls reuse or replace
' them.
Imports BarcodeLib.Barcode
Imports BarcodeLib
Imports System.IO
Partial Module Fun_Days

    ''' <summary>
    ''' Hides every panel that a recognised form exposes, then shows the panel numbered by INT1. The
    ''' form is matched by its Name string and cast to its concrete type to reach the panels. Any
    ''' other name leaves every panel reference Nothing. For example, VISSUB(f, 2) on frmConver2
    ''' hides PanelS1 to PanelS3 and then shows PanelS2.
    ''' </summary>
    Sub VISSUB(ByRef Formx As Form, ByVal INT1 As Integer)
        Dim x1 As frmMainprnSale2 = Nothing
        Dim x2 As frmMarketingMain = Nothing
        Dim PanelS1 As Panel = Nothing
        Dim PanelS2 As Panel = Nothing
        Dim PanelS3 As Panel = Nothing
        Dim PanelS4 As Panel = Nothing
        Dim PanelS5 As Panel = Nothing
        Select Case Formx.Name
            Case "frmMainprnSale2"
                ' The narrowing from Form works because the Name check has already picked the
                ' matching concrete type.
                x1 = Formx

                Dim ButtonS1 As ButtonBase = x1.ButtonS1
                Dim ButtonS2 As ButtonBase = x1.ButtonS2
                Dim ButtonS3 As ButtonBase = x1.ButtonS3
                Dim ButtonS4 As ButtonBase = x1.ButtonS3
                PanelS1 = x1.PanelS1
                PanelS2 = x1.PanelS2
                PanelS3 = x1.PanelS3
                PanelS4 = x1.PanelS4
                PanelS4.Visible = False
            Case "frmMarketingMain"
                x2 = Formx

                Dim ButtonS1 As ButtonBase = x2.ButtonS1
                Dim ButtonS2 As ButtonBase = x2.ButtonS2
                Dim ButtonS3 As ButtonBase = x2.ButtonS3
                Dim ButtonS4 As ButtonBase = x2.ButtonS3
                PanelS1 = x2.PanelS1
                PanelS2 = x2.PanelS2
                PanelS3 = x2.PanelS3
                PanelS4 = x2.PanelS4
            Case "frmConver2"
                Dim x As frmConver2
                x = Formx

                Dim ButtonS1 As ButtonBase = x.ButtonS1
                Dim ButtonS2 As ButtonBase = x.ButtonS2
                Dim ButtonS3 As ButtonBase = x.ButtonS3
                PanelS1 = x.PanelS1
                PanelS2 = x.PanelS2
                PanelS3 = x.PanelS3
        End Select

        ' Each reference is checked because frmConver2 supplies only three panels and unmatched
        ' forms supply none.
        If PanelS1 IsNot Nothing Then PanelS1.Visible = False
        If PanelS2 IsNot Nothing Then PanelS2.Visible = False
        If PanelS3 IsNot Nothing Then PanelS3.Visible = False
        If PanelS4 IsNot Nothing Then PanelS4.Visible = False

        ' The chosen panel is used without a null check, so INT1 must name a panel the form has.
        ' Values outside 1 to 5 leave every panel hidden.
        Select Case INT1
            Case 1
                PanelS1.Visible = True
            Case 2
                PanelS2.Visible = True
            Case 3
                PanelS3.Visible = True
            Case 4
                ' Panel 4 is reached through the typed variable, which is set only for the two
                ' forms that own a PanelS4.
                If Formx.Name = "frmMainprnSale2" Then x1.PanelS4.Visible = True
                If Formx.Name = "frmMarketingMain" Then x2.PanelS4.Visible = True
            Case 5
                If Formx.Name = "FrmOption" Then PanelS5.Visible = True
        End Select

    End Sub
    ''' <summary>
    ''' Runs a web feature only for a logged-in company user. If PubMSCompUser is non-empty, it
    ''' opens url and returns True. Otherwise it shows a message telling the user an account must be
    ''' signed in on this computer, with addtxt1 before and addtxt2 after that text. It then offers
    ''' the login dialog and returns False whatever the user does there.
    ''' </summary>
    Function Get_Notbuy(ByVal url As String, Optional ByVal addtxt1 As String = "", Optional ByVal addtxt2 As String = "") As Boolean
        If PubMSCompUser <> "" Then
            ' The True result reports the account check, not whether the browser actually opened.
            GetWeb(url)
            Return True
        End If

        MsgBox_fw(addtxt1 & strNewLine2 & "此功能必需擁有EzTooL企業帳號，" & strNewLine2 & _
                  "並將該帳號登入本電腦才能使用" & strNewLine2 & _
                  "請至軟體主畫面【升級】【試用版用戶登入】" & strNewLine2 & _
                  "登入您的電腦。" & strNewLine2 & _
                  addtxt2, vbOKOnly, "" _
                  )
        If MsgBox_fw("是否現在登入本電腦?", vbYesNo, "") = vbYes Then
            ' ShowDialog blocks until the login form closes. Because False is still returned, the
            ' page opens only on a later call.
            frmMainAsUp.ShowDialog()
        End If
        Return False
    End Function

    ''' <summary>
    ''' Makes up to three launch attempts and returns True at the first one that does not throw.
    ''' First, when PubSysTWCN differs from PubTW, it passes url straight to the shell. Next, it
    ''' starts the named browser executable with url as its argument: Chrome, or Internet Explorer
    ''' when IE1 is set. Last, it tries the shell again.
    ''' </summary>
    Public Function GetWeb(ByVal url As String, Optional ByVal IE1 As Boolean = False) As Boolean
        Dim pub_openOK As Boolean = False
        Dim PUB_BROWTYPE As String = ""
        If IE1 = True Then
            PUB_BROWTYPE = "Iexplore.exe"
        Else
            PUB_BROWTYPE = "chrome.exe"
        End If

        Try
            ' A failure here is swallowed so that the explicit browser is still tried next.
            If PubSysTWCN <> PubTW Then
                Process.Start(url)
                pub_openOK = True
                Return True
            End If
        Catch ex As Exception
            pub_openOK = False
        End Try

        Try
            ' If the named executable cannot be started, Process.Start throws and the catch hands
            ' url to the shell's registered handler instead.
            System.Diagnostics.Process.Start(PUB_BROWTYPE, url)
            pub_openOK = True
            Return True
        Catch ex As Exception
            Try
                Process.Start(url)
                pub_openOK = True
                Return True
            Catch ex2 As Exception
                pub_openOK = False
            End Try

        End Try

        ' This line is reached only when every attempt threw, so the result is False.
        Return pub_openOK
    End Function
    ''' <summary>
    ''' Opens the help page for a form code, and only "11-01" is mapped. When puHttpHelpType is "C"
    ''' or "U", that letter is appended to the page name: type "C" gives cHttpHelp &amp;
    ''' "11-01C.htm", any other type gives "11-01.htm". Unknown codes open nothing, and the result
    ''' is True either way.
    ''' </summary>
    Public Function GetWebHelp(ByVal bycFormName As String) As Boolean
        Select Case puHttpHelpType
            Case "C", "U"
                Select Case bycFormName.ToUpper()
                    Case "11-01"
                        If GetWeb(cHttpHelp & "11-01" & puHttpHelpType & ".htm") Then
                        End If
                End Select
            Case Else
                Select Case bycFormName.ToUpper()
                    Case "11-01"
                        Call GetWeb(cHttpHelp & "11-01.htm")
                End Select
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Runs a query on the remote server and adds its rows to tb1. A fresh connection comes from
    ''' the ClassMSDB overload of OpenDB, so AdoSer need not be open beforehand, and it is closed on
    ''' both success and failure. On success msgx is emptied. On any failure msgx carries the error
    ''' text and the result is False.
    ''' </summary>
    Public Function AccToServerTB(ByRef AdoSer As ClassMSDB, ByRef Sqlstring As String, ByRef tb1 As DataTable, ByRef msgx As String) As Boolean
        Try
            Dim StrErr As String = ""

            ' Err.Raise turns an open failure into an exception, so the single catch below does
            ' the closing and message reporting.
            If OpenDB(AdoSer, StrErr) = False Then Err.Raise(1, , StrErr)

            AdoSer.objCmd.CommandText = Sqlstring
            AdoSer.objAdapt.SelectCommand = AdoSer.objCmd
            AdoSer.objAdapt.Fill(tb1)
            AdoSer.Close()
            msgx = ""
            Return True
        Catch ex As Exception
            AdoSer.Close()
            ' Err.Description holds the message of the exception just caught, including text
            ' passed to Err.Raise above.
            msgx = Err.Description
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Executes one non-query statement in its own transaction on a fresh server connection. It
    ''' commits on success, rolls back on failure, and closes the connection in both cases. Returns
    ''' True with an empty msgx, or False with the error text.
    ''' </summary>
    Public Function AccToServerEXEC(ByRef AdoSer As ClassMSDB, ByRef Sqlstring As String, ByRef msgx As String) As Boolean
        Try
            Dim StrErr As String = ""

            If OpenDB(AdoSer, StrErr) = False Then Err.Raise(1, , StrErr)
            Try
                AdoSer.objCmd.Transaction = AdoSer.Cn.BeginTransaction()
                AdoSer.objCmd.CommandText = Sqlstring
                AdoSer.objCmd.ExecuteNonQuery()
                AdoSer.objCmd.Transaction.Commit()
            Catch ex As Exception
                AdoSer.objCmd.Transaction.Rollback()
                ' Re-raising after the rollback sends control to the outer catch. That catch
                ' closes the connection and fills msgx with the original failure's message.
                Err.Raise(1, , Err.Description)
            End Try

            AdoSer.Close()
            msgx = ""
            Return True
        Catch ex As Exception
            AdoSer.Close()
            msgx = Err.Description
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Reads c06 from the newest row for userAccount and compares it with Account. msgx receives a
    ''' code: "0" when no row exists, "1" when c06 equals Account, "2" when it differs. oldacc
    ''' receives the stored c06, or empty when there is no row. The result is True for all three
    ''' codes. It is False only when the query fails, and msgx then holds error text instead of a
    ''' code.
    ''' </summary>
    Public Function CK_Account(ByRef userAccount As String, ByRef Account As String, ByRef msgx As String, ByRef oldacc As String) As Boolean
        Dim dt As New DataTable

        Dim sqlx As String = ""

        Dim msgx1 As String = ""


        ' Single quotes in userAccount are doubled so the value stays inside its SQL literal. TOP
        ' 1 with the descending sort picks the row with the highest c02, then the highest c03.
        sqlx = "select top 1 c06 from cardhome.dbo.EZ匯款檔 where 申裝帳號='" & Replace(userAccount, "'", "''") & "' order by c02 desc,c03 desc"

        Dim AdoSer As ClassMSDB = Nothing
        Try
            If AccToServerTB(AdoSer, sqlx, dt, msgx1) = True Then
                If dt.Rows.Count = 0 Then
                    oldacc = ""
                    msgx = "0"
                    Return True
                End If
                ' The column is compared in its text form, and a DBNull value becomes an empty
                ' string.
                If dt.Rows(0).Item(0).ToString = Account Then
                    oldacc = dt.Rows(0).Item(0).ToString
                    msgx = "1"
                    Return True
                Else
                    oldacc = dt.Rows(0).Item(0).ToString
                    msgx = "2"
                    Return True
                End If
            Else
                Err.Raise(1, , msgx1)
            End If
        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Writes AorB into column C139 of the TBA001WH row whose A01 equals PuWarehouse, using the
    ''' shared AdoConn1 connection. Quotes in both values are doubled. Any failure returns False
    ''' without passing on the error text.
    ''' </summary>
    Public Function Ckguest(ByVal AorB As String) As Boolean

        Dim SqlX1 As String = ""
        Dim StrErr As String = ""

        SqlX1 = "update TBA001WH set C139 = '" & Replace(AorB, "'", "''") & "' where A01='" & Replace(PuWarehouse, "'", "''") & "'"

        Try
            If Exec_Sql(AdoConn1, SqlX1, 0, False, StrErr) = False Then Err.Raise(1, , StrErr)

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Decides whether the local Access database is due for compacting, using the date stored under
    ''' key "600" of section OPTION in the app's ini file. It returns True when that date is 30 or
    ''' more days from Cdays in either direction: 31 days gives True, 29 gives False. A blank or
    ''' unparsable value is replaced with today's date and the result is False, which starts a new
    ''' 30-day period. The SQL Server type and other types return False.
    ''' </summary>
    Function ck_compact_date() As Boolean
        Dim Pubini_Onlytime As String = ""
        Select Case PubDBType
            Case PubDBAccessName
                Pubini_Onlytime = Ini_Key_get(Apppath & "\" & puMyININame, "OPTION", "600")
                Pubini_Onlytime = Fun_App10.Trim(Pubini_Onlytime)
                If Pubini_Onlytime.Trim <> "" Then
                    If IsDate(Pubini_Onlytime.Trim) Then
                        If Math.Abs(DateDiff(DateInterval.Day, CDate(Pubini_Onlytime), CDate(Cdays))) >= 30 Then
                            Return True
                        End If
                    Else
                        Ini_Key_Put(Apppath & "\" & puMyININame, "OPTION", "600", FormatDay(Now(), "yyyy/MM/dd"))

                    End If
                Else
                    Ini_Key_Put(Apppath & "\" & puMyININame, "OPTION", "600", FormatDay(Now(), "yyyy/MM/dd"))
                End If
            Case PubDBMsSqlName

                Return False
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Compacts souse_File into dis_File with the JRO Jet engine, then deletes the source and
    ''' renames the compacted copy to the source name. On success souse_File holds the compacted
    ''' data and dis_File is gone. On a compact failure the source is left untouched, and msgx asks
    ''' the user to run again and to restart if the problem repeats.
    ''' </summary>
    Public Function Compact_MDB_X(ByVal souse_File As String, ByVal dis_File As String, ByRef msgx As String) As Boolean

        ' CompactDatabase will not write over an existing file, so a leftover destination from an
        ' earlier run is removed first.
        If File.Exists(dis_File) = True Then File.Delete(dis_File)

        Dim m_ConnectString_OutLive As String = "Provider=Microsoft.Jet.OLEDB.4.0;data Source=" & souse_File & ";Jet OLEDB:Database Password=<MDB_PASSWORD>;"
        ' The destination uses the same provider and password settings as the source, so the
        ' compacted file opens with the same connection details.
        Dim m_ConnectString_Live As String = "Provider=Microsoft.Jet.OLEDB.4.0;data Source=" & dis_File & ";Jet OLEDB:Database Password=<MDB_PASSWORD>;"
        Dim jetEngine = New JRO.JetEngine
        Try
            jetEngine.CompactDatabase(m_ConnectString_OutLive, m_ConnectString_Live)
        Catch ex As Exception
            msgx = "加速程式發生錯誤,可能為上次執行發生錯誤,請再執行一次" & vbLf + vbCr & "錯誤訊息:" & ex.Message & vbLf + vbCr & "如再發生相同問題,請重新開機再執行。"
            Return False
        End Try
        If File.Exists(souse_File) = True Then File.Delete(souse_File)

        ' Rename needs souse_File to be absent, which the delete just above guarantees.
        Rename(dis_File, souse_File)
        Return True
    End Function

    ''' <summary>
    ''' Works on a copy at TempPath_souse so startPath itself is never compacted. TempPath_dis is
    ''' only scratch space for the compact. Entries go to the archive root (directory ""), plus
    ''' the settings file (puMyININame) when add_hisys_ini is set.
    ''' </summary>
    Public Function ZipFile(ByVal startPath As String, ByVal TempPath_souse As String, ByVal TempPath_dis As String, ByRef endPath As String, ByRef msgx As String, Optional ByVal fast1 As Boolean = True, Optional ByVal add_hisys_ini As Boolean = True) As Boolean

        Try
            If File.Exists(endPath) Then
                File.Delete(endPath)
            End If
            If File.Exists(TempPath_souse) Then
                File.Delete(TempPath_souse)
            End If
            File.Copy(startPath, TempPath_souse, True)

            ' Compact_MDB_X leaves the compacted data under the TempPath_souse name, so the same
            ' path is zipped whether or not fast1 is set.
            If fast1 Then
                If Compact_MDB_X(TempPath_souse, TempPath_dis, msgx) = False Then Err.Raise(1, , msgx)
            End If
            Try

                Using zip1 As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile


                    zip1.AddFile(TempPath_souse, "")
                    If add_hisys_ini Then
                        zip1.AddFile(Apppath & "\" & puMyININame, "")
                    End If
                    ' endPath was deleted at the start, so a failed run leaves no older archive at
                    ' that path.
                    zip1.Save(endPath)
                End Using
            Catch ex As Exception
                ' The error is re-raised so the outer catch fills msgx and returns False.
                Err.Raise(1, , Err.Description)
            End Try
        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Extracts rather than compresses. When InStr_fw finds ".gz" in startPath, the file is
    ''' gunzipped into endPath. Otherwise MySharpZip.CZip unpacks it into the application folder,
    ''' and endPath is only deleted. Returns False with msgx set when extraction fails.
    ''' </summary>
    Public Function ZipFileX(ByVal startPath As String, ByVal endPath As String, ByRef msgx As String) As Boolean
        Try
            If File.Exists(endPath) Then
                File.Delete(endPath)
            End If
            If InStr_fw(startPath, ".gz") <> 0 Then
                Dim oFileStream As IO.FileStream
                Dim oZipStream As IO.Compression.GZipStream
                Dim oCompressedFile As IO.FileStream
                Dim sngByte As Integer

                oFileStream = IO.File.OpenRead(startPath)       ' open the file to read
                oCompressedFile = IO.File.Create(endPath)
                ' Because leaveOpen is True, disposing the GZipStream does not close oFileStream,
                ' which is why the Finally disposes it separately.
                oZipStream = New IO.Compression.GZipStream(oFileStream, IO.Compression.CompressionMode.Decompress, True)   ' 在解壓縮的動作中, 必須設定開啟來源檔案
                Try                                     'save the decompressed info to the new file
                    sngByte = oZipStream.ReadByte()
                    ' ReadByte returns -1 at the end of the stream, which ends the copy loop.
                    Do Until sngByte = -1
                        oCompressedFile.WriteByte(sngByte)
                        sngByte = oZipStream.ReadByte()
                    Loop
                Finally
                    oZipStream.Flush()                  'close the files
                    oZipStream.Dispose()
                    oFileStream.Flush()
                    oFileStream.Dispose()
                    oCompressedFile.Flush()
                    oCompressedFile.Dispose()
                End Try
            Else
                Dim tempx As New MySharpZip.CZip
                Dim strTemp As String
                Try
                    ' Only the exact text "Success" counts as success. A thrown exception becomes
                    ' "0" and is treated as a failure.
                    strTemp = CStr(tempx.UnZipFile(startPath, Apppath & "\"))
                Catch ex As Exception           '解壓失敗
                    strTemp = "0"
                End Try
                If strTemp <> "Success" Then
                    Err.Raise(1, , "解壓失敗")
                End If

                Return True
            End If
        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Loads a font family from an embedded resource into the shared collection c自訂字形集合 and caches
    ''' it in c輸出字形. It applies the family to the label at size1, keeping the label's style. When
    ''' By從記憶體掛入 is False, the bytes are written into c暫存資料夾 and added as a font file. Otherwise, or
    ''' if that path throws, they are added from memory and the label switches to compatible text
    ''' rendering. Families(0) is returned, so the collection's first family is the one used.
    ''' </summary>
    Public Function PrLoad_外掛字形(ByVal By字形物件 As Label, ByVal By字形資源名稱 As String, Optional ByVal By從記憶體掛入 As Boolean = False, Optional ByVal size1 As Integer = 9) As FontFamily


        ' A cached IDAutomationHC39M family is reused without reloading. Any other cached family
        ' forces the memory path.
        If c輸出字形 IsNot Nothing Then
            If c輸出字形.Name = "IDAutomationHC39M" Then
                By字形物件.Font = New Font(c輸出字形, size1, By字形物件.Font.Style)
                Return c輸出字形
            End If
            By從記憶體掛入 = True
        End If

        Try
            ' For example, "IDAutomationHC39M.ttf" splits to "IDAutomationHC39M", and that name is
            ' the resource key looked up next.
            Dim c檔案資訊 As New FileInfo(Split(By字形資源名稱, ".")(0))
            Dim c檔案名 As String = c檔案資訊.Name
            c字形檔陣列 = CType(My.Resources.ResourceManager.GetObject(c檔案名), Byte())
            If By從記憶體掛入 Then
                Dim c指標 As IntPtr
                c指標 = Runtime.InteropServices.Marshal.UnsafeAddrOfPinnedArrayElement(c字形檔陣列, 0)
                c自訂字形集合.AddMemoryFont(c指標, c字形檔陣列.Length)
                By字形物件.UseCompatibleTextRendering = True ' 因分別繪圖 兩種設定 才會像同樣顯示
            Else
                Dim c暫存檔 As System.IO.FileStream
                c暫存檔 = New System.IO.FileStream(c暫存資料夾 & "\" & By字形資源名稱, System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)
                c暫存檔.Write(c字形檔陣列, 0, c字形檔陣列.Length)
                c暫存檔.Close()
                c暫存檔.Dispose()
                c自訂字形集合.AddFontFile(c暫存資料夾 & "\" & By字形資源名稱)
            End If
            c輸出字形 = c自訂字形集合.Families(0)
        Catch ex As Exception
            Dim c指標 As IntPtr
            c指標 = Runtime.InteropServices.Marshal.UnsafeAddrOfPinnedArrayElement(c字形檔陣列, 0)
            c自訂字形集合.AddMemoryFont(c指標, c字形檔陣列.Length)
            By字形物件.UseCompatibleTextRendering = True ' 因分別繪圖 兩種設定 才會像同樣顯示
            c輸出字形 = c自訂字形集合.Families(0)
        End Try
        By字形物件.Font = New Font(c輸出字形, size1, By字形物件.Font.Style)
        Return c輸出字形
    End Function

    ''' <summary>
    ''' Writes the embedded resource named wordname to Path1, creating or overwriting the file. A
    ''' missing resource gives Nothing, and the Length access then throws into the catch, giving
    ''' False. This function shares c字形檔陣列 with PrLoad_外掛字形 and replaces the bytes that function
    ''' last loaded.
    ''' </summary>
    Public Function PrLoad_字形檔案(ByVal Path1 As String, ByVal wordname As String) As Boolean
        Try
            c字形檔陣列 = CType(My.Resources.ResourceManager.GetObject(wordname), Byte())
            Dim c暫存檔 As System.IO.FileStream
            c暫存檔 = New System.IO.FileStream(Path1, System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)
            c暫存檔.Write(c字形檔陣列, 0, c字形檔陣列.Length)
            c暫存檔.Close()
            c暫存檔.Dispose()
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds an OLE DB SQL Server string from the *_SER settings and passes it to OpenDB as the
    ''' explicit string. The MS SQL branch then opens it in place of the PuSQL_* settings. Open
    ''' errors come back in Message2.
    ''' </summary>
    Public Function OPEN_AdoConn1SER(ByRef DB1 As EZTSlogic.ClassDB, ByRef cmsg As String) As Boolean
        Dim Message1 As String = ""
        Dim Message2 As String = ""

        Try

            Message1 = String.Format("Provider=SQLOLEDB.1;UID={0}", PuUID_SER)
            Message1 = Message1 & String.Format(";PWD={0}", PuPwss_SER)
            Message1 = Message1 & String.Format(";Database={0}", PuDataBase_SER)
            Message1 = Message1 & String.Format(";Server={0}", PuServer_SER)
            Message1 = Message1 & ";Connect Timeout=15;OLE DB Service=-4"
            Call OpenDB(DB1, Message2, Message1)

            Return True
        Catch ex As Exception
            cmsg = Err.Description & "，" & Message2
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Creates and opens DB according to PubDBType. For MS SQL with a blank ByAcc_connStr, it
    ''' builds an OLE DB string from the PuSQL_* settings into AdoConn1_ConnStr. If that open fails,
    ''' it retries once with the fallback account, which also overwrites PuSQL_UID and PuSQL_PWS for
    ''' later calls. A non-blank string, or the Access type, is opened as given. Returns False with
    ''' referrmesge set when the final open fails.
    ''' </summary>
    Public Function OpenDB(ByRef DB As EZTSlogic.ClassDB, ByRef referrmesge As String, ByVal ByAcc_connStr As String) As Boolean
        Dim StrErr As String = "" '宣告錯誤訊息參數
        referrmesge = ""
        Try
            Select Case PubDBType
                Case PubDBMsSqlName
                    If ByAcc_connStr.Trim = "" Then '不安指定目錄
                        AdoConn1_ConnStr = String.Format("Provider=SQLOLEDB.1;UID={0}", PuSQL_UID)
                        AdoConn1_ConnStr = AdoConn1_ConnStr & String.Format(";PWD={0}", PuSQL_PWS)
                        AdoConn1_ConnStr = AdoConn1_ConnStr & String.Format(";Database={0}", PuSQL_DBSER)
                        AdoConn1_ConnStr = AdoConn1_ConnStr & String.Format(";Server={0}", PuSQL_SER)
                        AdoConn1_ConnStr = AdoConn1_ConnStr & ";Connect Timeout=15;OLE DB Service=-4"
                        DB = New EZTSlogic.ClassDB(AdoConn1_ConnStr)


                        If DB.Open(StrErr) = False Then
                            '重新連上一次
                            DB.Close()
                            DB = Nothing
                            PuSQL_UID = "appdbuser"
                            PuSQL_PWS = "<DB_PASSWORD>"
                            AdoConn1_ConnStr = String.Format("Provider=SQLOLEDB.1;UID={0}", PuSQL_UID)
                            AdoConn1_ConnStr = AdoConn1_ConnStr & String.Format(";PWD={0}", PuSQL_PWS)
                            AdoConn1_ConnStr = AdoConn1_ConnStr & String.Format(";Database={0}", PuSQL_DBSER)
                            AdoConn1_ConnStr = AdoConn1_ConnStr & String.Format(";Server={0}", PuSQL_SER)
                            AdoConn1_ConnStr = AdoConn1_ConnStr & ";Connect Timeout=15;OLE DB Service=-4"
                            DB = New EZTSlogic.ClassDB(AdoConn1_ConnStr)
                            If DB.Open(StrErr) = False Then Err.Raise(1, , StrErr)
                        End If
                    Else
                        DB = New EZTSlogic.ClassDB(ByAcc_connStr)
                        If DB.Open(StrErr) = False Then Err.Raise(1, , StrErr)
                    End If

                Case PubDBAccessName
                    DB = New EZTSlogic.ClassDB(ByAcc_connStr)
                    If DB.Open(StrErr) = False Then Err.Raise(1, , StrErr)
            End Select
        Catch ex As Exception
            referrmesge = Err.Description
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Overload used by the server helpers above. It builds a string without an OLE DB Provider key
    ''' from the *_SER settings for ClassMSDB. If the first open fails, it retries once with the
    ''' fallback account. It returns False with cErrMsg set only when that retry also fails.
    ''' </summary>
    Public Function OpenDB(ByRef DB As ClassMSDB, ByRef cErrMsg As String) As Boolean
        Dim sConnStr As String
        Dim StrErr As String = ""
        Try
            cErrMsg = ""

            sConnStr = String.Format("Data Source={0};", PuServer_SER)
            sConnStr = sConnStr & String.Format("Initial Catalog={0};", PuDataBase_SER)
            sConnStr = sConnStr & String.Format("Persist Security Info=false;")
            sConnStr = sConnStr & String.Format("User ID={0};", PuUID_SER)
            sConnStr = sConnStr & String.Format("Password={0};", PuPwss_SER)
            sConnStr = sConnStr & String.Format("Connection Timeout=15")

            DB = New ClassMSDB(sConnStr)
            If DB.Open(StrErr) = False Then

                DB.Close()
                DB = Nothing

                ' Overwriting the shared settings means later calls here, and OPEN_AdoConn1SER,
                ' start with the fallback account.
                PuUID_SER = "appdbuser"
                PuPwss_SER = "<DB_PASSWORD>"

                sConnStr = String.Format("Data Source={0};", PuServer_SER)
                sConnStr = sConnStr & String.Format("Initial Catalog={0};", PuDataBase_SER)
                sConnStr = sConnStr & String.Format("Persist Security Info=false;")
                sConnStr = sConnStr & String.Format("User ID={0};", PuUID_SER)
                sConnStr = sConnStr & String.Format("Password={0};", PuPwss_SER)
                sConnStr = sConnStr & String.Format("Connection Timeout=15")

                DB = New ClassMSDB(sConnStr)
                If DB.Open(StrErr) = False Then Err.Raise(1, , StrErr)

            End If

        Catch ex As Exception
            cErrMsg = Err.Description
            Return False
        End Try
        Return True
    End Function


End Module
