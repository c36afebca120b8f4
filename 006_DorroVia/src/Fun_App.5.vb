' Helpers for fetching and installing files, fonts and desktop shortcuts, and for turning
' DataTable columns into lists and ordered, keyed tables bound to grids. A download goes through
' frmDownTV.gHelp and, when zipped, is unpacked by MySharpZip.CZip from Apppath into the target
' folder before the archive is deleted. barcodeInstall_MS chains these steps: it downloads any
' missing font files and then hands them to installFont. The file and font helpers report failure
' through a False result plus the ByRef msgx text, not by throwing. The checking routines compute
' sort keys o1/o2 from A01/C01 using s1/s2, pick one by PuC137, and replace the caller's table
' with a sorted copy.
Imports System.IO
Imports zxing
Imports BarcodeLib
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Printing
Imports EZTDLL.EZTFUN
Imports EZTSlogic
Imports System.Data.SqlClient
Imports EINV.SDK.贈品類配額查詢.Response
Imports MessagingToolkit.QRCode
Imports System.Runtime.InteropServices
Imports MessagingToolkit.QRCode.ExceptionHandler
Partial Module Fun_App

    ''' <summary>
    ''' Module-level path handed to PrLoad_字形檔案 in barcodeInstall; any routine in this module can
    ''' change it between calls.
    ''' </summary>
    Private strFile As String
#Region "檔案"
    '傳入檔案路徑, 不含檔名,傳入壓縮處理後下載的檔名
    Public Function zip_download_file(ByVal file_path As String, ByVal file_name As String, ByVal download_memo As String, _
                                      ByRef msgx As String, ByVal zip_bool As Boolean, Optional ck_file As String = "", Optional all_path1 As String = "") As Boolean
        Try
            ' A non-empty ck_file that already exists counts as success, so nothing is downloaded
            ' or unpacked.
            If ck_file <> "" Then
                If My.Computer.FileSystem.FileExists(ck_file) Then
                    Return True
                End If
            End If

            '須壓縮者為 True 反之亦然
            If zip_bool Then

                ' The archive is read back from Apppath, not file_path, so gHelp must leave it
                ' there. When gHelp returns False the block is skipped and the function still
                ' returns True.
                If frmDownTV.gHelp(file_name, ".zip", download_memo, all_path1, "", "", True, 0) Then
                    Dim zz1 As New MySharpZip.CZip
                    Dim msgx1 As String
                    Try
                        ' UnZipFile reports success with the text "Success". An exception is
                        ' mapped to "0" so the check below treats it as a failed extraction.
                        msgx1 = zz1.UnZipFile(Apppath & "\" & file_name & ".zip", file_path & "\") '解壓縮
                    Catch ex As Exception
                        msgx1 = "0"
                    End Try
                    If msgx1 <> "Success" Then
                        Err.Description = "解壓失敗,無法使用測試模式"
                        ' Err.Raise jumps to the outer Catch, which copies this description into
                        ' msgx and returns False.
                        Err.Raise("1")
                    End If
                    ' The archive is removed only after a successful extraction, so a failed unzip
                    ' leaves it in Apppath.
                    If My.Computer.FileSystem.FileExists(Apppath & "\" & file_name & ".zip") Then
                        My.Computer.FileSystem.DeleteFile(Apppath & "\" & file_name & ".zip")
                    End If
                End If
            Else
                ' In the unzipped case the result of gHelp is ignored, so this branch always ends
                ' in True unless gHelp throws.
                frmDownTV.gHelp("" & file_name & "", "", download_memo, all_path1, "", "", True, 0)
            End If
        Catch ex As Exception
            ' Inside a Catch the Err object holds the caught exception, so msgx gets either the
            ' raised description or the exception's message.
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' No exception handling: a missing or unreadable folder makes GetFiles throw straight to the
    ''' caller, unlike the Boolean-returning helpers.
    ''' </summary>
    Public Function GetAllFilesOnTheDirectory(ByVal folderPath As String, _
      ByVal includeSubdirectories As Boolean _
      ) As FileInfo()

        '宣告一個集合來儲存找到的所有檔案
        Dim fileInfos As New List(Of FileInfo)

        '使用DirectoryInfo類別取出目錄中的所有檔案
        '以及目錄中所有的子目錄
        Dim dir As New DirectoryInfo(folderPath)
        fileInfos.AddRange(dir.GetFiles)

        '當如果指定要GetAllFilesOnTheDirectory將搜尋子目錄的檔案
        '那麼使用遞義呼叫來GetAllFilesOnTheDirectory這個共享函式
        'GetAllFilesOnTheDirectory取回所有的FileInfo物件
        '這個回傳的資料使用AddRange方法將結果加入集合內儲存。
        If includeSubdirectories Then
            ' Recursion is depth-first, so the top-level files come first and then each
            ' subfolder's whole tree in turn.
            For Each subDir As DirectoryInfo In dir.GetDirectories
                fileInfos.AddRange(GetAllFilesOnTheDirectory( _
                    subDir.FullName, True))
            Next
        End If

        Return fileInfos.ToArray '將集合內資料回傳
    End Function
    '參數一複製到參數二路徑; m=msgx
    Public Function copy_dir(ByVal o_dir As String, ByVal d_dir As String, ByRef msgx As String) As Boolean
        Try
            ' The destination is emptied only when it exists and holds at least one top-level
            ' file. A destination with only subfolders is merged into without being cleared.
            If Directory.Exists(d_dir) Then

                If My.Computer.FileSystem.GetFiles(d_dir).Count <> 0 Then

                    ' Attributes are reset to Normal so that read-only files do not make
                    ' Directory.Delete fail. Only top-level files and files one folder down are
                    ' reset.
                    For Each s1 As String In My.Computer.FileSystem.GetFiles(d_dir)
                        Dim new_file1 As New FileInfo(s1)
                        Dim att1 As FileAttributes
                        att1 = FileAttributes.Normal
                        new_file1.Attributes = att1
                    Next

                    Dim fileInfoList As New List(Of FileInfo)

                    Dim dir As New DirectoryInfo(d_dir)
                    fileInfoList.AddRange(dir.GetFiles)


                    For Each dir2 As DirectoryInfo In dir.GetDirectories
                        For Each s1 As String In My.Computer.FileSystem.GetFiles(dir2.FullName)
                            Dim new_file1 As New FileInfo(s1)
                            Dim att1 As FileAttributes
                            att1 = FileAttributes.Normal
                            new_file1.Attributes = att1
                        Next
                    Next


                    ' Delete and recreate leave an empty destination, so the copy below yields an
                    ' exact image of o_dir.
                    Directory.Delete(d_dir, True)
                    Directory.CreateDirectory(d_dir)

                End If

            End If

            ' Overwrite is True, so in the merge case a same-named file such as a.txt is replaced
            ' while files missing from o_dir stay.
            My.Computer.FileSystem.CopyDirectory( _
               o_dir, d_dir, True)
        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Wraps CreateShortCut so that COM failures from the shell object come back as msgx and False
    ''' instead of an exception.
    ''' </summary>
    Public Function add_desk(ByVal d_dir As String, ByVal desk_file As String, ByVal desk_name As String, ByRef msgx As String) As Boolean
        Try

            CreateShortCut(d_dir, desk_file, desk_name)

        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Uses the late-bound WScript.Shell COM object to write strName.LNK on the current user's
    ''' Desktop. Saving under an existing name replaces that shortcut.
    ''' </summary>
    Private Sub CreateShortCut(ByRef strFolder As String, ByRef strExe As String, ByRef strName As String)
        Dim WSH = CreateObject("WScript.Shell")
        With WSH.CreateShortCut(WSH.SpecialFolders("Desktop") & "\" & strName & ".LNK")
            .TargetPath = WSH.ExpandEnvironmentStrings(strFolder & "\" & strExe)
            .WorkingDirectory = strExe
            .Description = strName
            .WindowStyle = 4
            ' The ",0" suffix makes the shortcut show the first icon embedded in the target
            ' executable.
            .IconLocation = WSH.ExpandEnvironmentStrings(strFolder & "\" & strExe & ",0")
            .Save()
        End With
    End Sub


    ''' <summary>
    ''' A font counts as installed on an exact family-name match with fontname, or, when fontname2
    ''' is given, also when InStr_fw finds fontname2 inside the family name.
    ''' </summary>
    Public Function barcodeInstall(ByRef msgx As String, fontname As String, ByVal fontfile As String, Optional fontname2 As String = "") As Boolean
        Dim exist As Boolean = False
        Try
            Dim fff As Drawing.Text.InstalledFontCollection = New Drawing.Text.InstalledFontCollection
            For Each ff As System.Drawing.FontFamily In fff.Families
                If fontname2 = "" Then
                    If ff.Name = fontname Then
                        exist = True
                        Exit For
                    End If
                Else
                    If (InStr_fw(ff.Name, fontname2) <> 0 Or ff.Name = fontname) Then
                        exist = True
                        Exit For
                    End If
                End If
            Next
            If exist Then
                msgx = "ready"
                Return True
            End If

            ' Runs only when no match was found. A False result, like a False from installFont, is
            ' raised and ends as msgx plus False.
            If PrLoad_字形檔案(strFile, fontname) = False Then
                Err.Description = msgx
                Err.Raise("1")
            End If

            ' fontfile is a bare file name; installFont copies it from the application's startup
            ' folder.
            If installFont(fontfile, fontname, msgx) = False Then
                Err.Description = msgx
                Err.Raise("1")
            End If
        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function
    Public Function barcodeInstall_MS(ByRef msgx As String) As Boolean
        Dim exist As Boolean = False
        Try
            Dim fff As Drawing.Text.InstalledFontCollection = New Drawing.Text.InstalledFontCollection
            For Each ff As System.Drawing.FontFamily In fff.Families
                ' Detection accepts any family whose name contains the Chinese name, or one named
                ' exactly msjh. Either one skips both the download and the install.
                If (InStr_fw(ff.Name, "微軟正黑") <> 0 Or ff.Name = "msjh") Then
                    exist = True
                    Exit For
                End If
            Next
            If exist Then
                msgx = "ready"
                Return True
            End If

            Dim FontName1 As String
            Dim FontSource1 As String
            Dim FontDestFile1 As String
            FontName1 = "msjh"
            FontSource1 = Apppath & "\" & FontName1 & ".zip"
            FontDestFile1 = Apppath & "\" & FontName1 & ".ttf"

            Dim FontName2 As String
            Dim FontSource2 As String
            Dim FontDestFile2 As String
            FontName2 = "msjhbd"
            FontSource2 = Apppath & "\" & FontName2 & ".zip"
            FontDestFile2 = Apppath & "\" & FontName2 & ".ttf"
            ' Each .ttf is fetched only when missing from Apppath. The zip path is passed as
            ' ck_file, so a leftover archive counts as already done. The download results are
            ' ignored, and a failure surfaces later when installFont cannot copy the file.
            If My.Computer.FileSystem.FileExists(FontDestFile1) = False Then
                zip_download_file(Apppath, FontName1, "下載中... ", msgx, True, FontSource1)
            End If
            If My.Computer.FileSystem.FileExists(FontDestFile2) = False Then
                zip_download_file(Apppath, FontName2, "下載中... ", msgx, True, FontSource2)
            End If

            ' installFont reads from Application.StartupPath, so the files unpacked into Apppath
            ' are found only when both name the same folder. The regular font is installed before
            ' the bold one, and a failure on the first skips the second.
            If installFont("msjh.ttf", "msjh", msgx) = False Then
                Err.Description = msgx
                Err.Raise("1")
            End If
            If installFont("msjhbd.ttf", "msjhbd", msgx) = False Then
                Err.Description = msgx
                Err.Raise("1")
            End If
        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function
    ' 安裝字型
    Public Function installFont(ByVal FontFileName As String, ByVal FontName As String, ByRef msgx As String) As Boolean
        ' 支援windows環境
        Dim FontDest As String = String.Concat(System.Environment.GetEnvironmentVariable("WINDIR") & "\fonts", "\", FontFileName)
        ' The only check is whether the file already sits in %WINDIR%\fonts. If it does, nothing
        ' is registered and the result is True.
        Try
            ' 檢查字型是否已安裝過
            If Not System.IO.File.Exists(FontDest) Then
                ' 拷貝字型到windows字型目錄
                System.IO.File.Copy( _
                System.Windows.Forms.Application.StartupPath & "\" & FontFileName, _
                FontDest)

                ' AddFontResource makes the copied font usable in the current session without a
                ' restart.
                AddFontResource(FontDest)

                ' Writes the "Name(TrueType)" entry in the fonts section so the font is listed
                ' again after a restart.
                WriteProfileString("fonts", FontName & "(TrueType)", FontFileName)
            End If
        Catch ex As System.Exception
            ' Unlike the other helpers, this one builds msgx from ex.Message with a prefix. A copy
            ' refused for lack of rights to the Windows folder ends here.
            msgx = "安裝失敗！原因：" & ex.Message
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "TBB009AC,有料號就檢查,庫存可用數必須大於等於1,無料號就檢查核銷, 回傳符合檢查的資料列表到tb1"
    '標準出貨單
    Public Function TBB009AC_SHOW(ByVal TBB009_ID As String, ByVal myAr As DataTable) As String
        ' Returns a comma-joined list with no trailing comma, or "" when nothing qualifies. With
        ' an empty myAr the list comes from the database, otherwise from myAr's A03N values; for
        ' A03N "P1" and "P2" the result is "P1,P2".
        Dim sql9 As String = ""
        Dim s1 As String = ""
        Dim bt117_9 As New DataTable
        If myAr.Rows.Count <= 0 Then
            ' Single quotes in the ID are doubled so it stays inside the SQL literal. Only
            ' TBB009AR rows with C01 above zero contribute, and distinct removes repeats.
            sql9 = "select distinct b.C01 from TBB009AR a inner join TBB009AC b on a.A03= b.A01 where a.A01='" & Replace(TBB009_ID & "", "'", "''") & "' and a.C01 > 0"
            Fun_GetData(AdoConn1, sql9, bt117_9, False)
            For ii As Integer = 0 To bt117_9.Rows.Count - 1
                If bt117_9.Rows(ii).Item(0).ToString.Trim <> "" Then
                    s1 = s1 & bt117_9.Rows(ii).Item(0).ToString.Trim & ","
                End If
            Next
        Else
            For ii As Integer = 0 To myAr.Rows.Count - 1
                '檢查料號
                If IsNumeric(myAr.Rows(ii).Item("C01").ToString & "") AndAlso _
                        myAr.Rows(ii).Item("C01").ToString > 0 AndAlso _
                        myAr.Rows(ii).Item("A03N").ToString.Trim <> "" Then
                    s1 = s1 & myAr.Rows(ii).Item("A03N").ToString.Trim & ","
                End If
            Next
        End If
        If s1 <> "" Then
            ' Drops the separator added after the last value.
            s1 = Left(s1, Len(s1) - 1)
        End If
        Return s1
    End Function
    '刪除資料表中的"空白"資料列
    Public Function tb_cls_space(ByRef tb1 As DataTable, colname1 As String) As Boolean
        Dim r1 As Integer = 0
        ' Walking backwards keeps RemoveAt from shifting rows not yet visited; removing row 3 of
        ' 0–4 leaves rows 0–2 at their indices. DBNull reads as "" and is removed too.
        For r1 = tb1.Rows.Count - 1 To 0 Step -1 '從第n列值開始判斷
            If tb1.Rows(r1).Item(colname1).ToString.Trim = "" Then
                tb1.Rows.RemoveAt(r1)
            End If
        Next
        Return True
    End Function
    '參數一為傳出結果, 參數二為 tb1的欄位名, 未參數三為 是否要加''
    Public Function tb_to_colstr(ByRef tb1 As DataTable, colname1 As String, Optional dot As Boolean = True) As String
        tb_to_colstr = ""
        Dim i As Integer = 0
        Dim tb2 As New DataTable
        ' ToTable(True, ...) keeps one row per distinct raw value. Trimming comes later, so "A"
        ' and " A" both appear, and blank values are skipped.
        tb2 = tb1.DefaultView.ToTable(True, colname1)
        For i = 0 To tb2.Rows.Count - 1
            If tb2.Rows(i).Item(colname1).ToString <> "" Then
                ' With dot True the values A and B give 'A','B', ready for an SQL IN list; with
                ' dot False they give A,B.
                If dot Then
                    tb_to_colstr = tb_to_colstr & "'" & tb2.Rows(i).Item(colname1).ToString.Trim & "',"
                Else
                    tb_to_colstr = tb_to_colstr & "" & tb2.Rows(i).Item(colname1).ToString.Trim & ","
                End If
            End If

        Next
        If Len(tb_to_colstr) <> 0 Then
            tb_to_colstr = Left(tb_to_colstr, Len(tb_to_colstr) - 1)
        End If
    End Function
    '核對用 tb1有資料欄位A01, C01 要自己2欄位
    Public Sub pro_data_shot(ByRef tb1 As DataTable, ByRef dg1 As DataGridView)
        ' tb1 must have the columns s1, s2, A01, C01, o1 and o2. With a blank s1 the keys are just
        ' the lowercased A01 and C01. Otherwise the suffix "-s1" or "_s1" in the lowercased code
        ' is replaced by AddZero(s2, 10); for A01 "ab-x", s1 "x" and s2 "5", o1 becomes "ab"
        ' followed by that value.
        Dim ii As Integer = 0
        For ii = 0 To tb1.Rows.Count - 1 '從第n列值開始判斷
            If tb1.Rows(ii).Item("s1").ToString.Trim = "" Then
                tb1.Rows(ii).Item("o1") = tb1.Rows(ii).Item("A01").ToString.ToLower
                tb1.Rows(ii).Item("o2") = tb1.Rows(ii).Item("C01").ToString.ToLower
            Else
                If InStr_fw(tb1.Rows(ii).Item("A01").ToString(), "-") <> 0 Then
                    tb1.Rows(ii).Item("o1") = tb1.Rows(ii).Item("A01").ToString.ToLower.Replace("-" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
                ' When A01 has both separators, this replacement starts again from A01 and
                ' overwrites the "-" result. A code with neither separator leaves o1 at its
                ' previous value.
                If InStr_fw(tb1.Rows(ii).Item("A01").ToString(), "_") <> 0 Then
                    tb1.Rows(ii).Item("o1") = tb1.Rows(ii).Item("A01").ToString.ToLower.Replace("_" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(ii).Item("C01").ToString(), "-") <> 0 Then
                    tb1.Rows(ii).Item("o2") = tb1.Rows(ii).Item("C01").ToString.ToLower.Replace("-" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(ii).Item("C01").ToString(), "_") <> 0 Then
                    tb1.Rows(ii).Item("o2") = tb1.Rows(ii).Item("C01").ToString.ToLower.Replace("_" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
            End If

        Next
        ' PuC137 "B" orders by the A01-derived key; any other value orders by the C01-derived key.
        If PuC137 = "B" Then
            tb1.DefaultView.Sort = "o1" 'A01
        Else
            tb1.DefaultView.Sort = "o2" 'A01
        End If

        ' ToTable materialises the sorted view, and because tb1 is ByRef the caller's variable now
        ' points to this new table, not the original.
        tb1 = (tb1.DefaultView.ToTable).Copy
        ' A01 must be unique here, or setting the key throws; the key also lets callers find rows
        ' by A01.
        tb1.PrimaryKey = {tb1.Columns("A01")}
        dg1.DataSource = tb1

        dg1.Refresh()

    End Sub
    '核對用_GS
    Public Sub pro_data_shot_GS(ByRef tb1 As DataTable, ByRef dg1 As DataGridView)
        ' Builds the same o1/o2 keys and ordering as pro_data_shot. It differs only in the
        ' composite key, so one A01 may appear once per lot number and expiry date.
        Dim ii As Integer = 0
        For ii = 0 To tb1.Rows.Count - 1 '從第n列值開始判斷
            If tb1.Rows(ii).Item("s1").ToString.Trim = "" Then
                tb1.Rows(ii).Item("o1") = tb1.Rows(ii).Item("A01").ToString.ToLower
                tb1.Rows(ii).Item("o2") = tb1.Rows(ii).Item("C01").ToString.ToLower
            Else
                If InStr_fw(tb1.Rows(ii).Item("A01").ToString(), "-") <> 0 Then
                    tb1.Rows(ii).Item("o1") = tb1.Rows(ii).Item("A01").ToString.ToLower.Replace("-" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(ii).Item("A01").ToString(), "_") <> 0 Then
                    tb1.Rows(ii).Item("o1") = tb1.Rows(ii).Item("A01").ToString.ToLower.Replace("_" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(ii).Item("C01").ToString(), "-") <> 0 Then
                    tb1.Rows(ii).Item("o2") = tb1.Rows(ii).Item("C01").ToString.ToLower.Replace("-" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(ii).Item("C01").ToString(), "_") <> 0 Then
                    tb1.Rows(ii).Item("o2") = tb1.Rows(ii).Item("C01").ToString.ToLower.Replace("_" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
            End If

        Next
        'TBB009AC.A01加批號,有效日期

        If PuC137 = "B" Then
            tb1.DefaultView.Sort = "o1" 'A01
        Else
            tb1.DefaultView.Sort = "o2" 'A01
        End If

        tb1 = (tb1.DefaultView.ToTable).Copy
        ' Needs the 批號 and 有效日 columns; a repeated A01 + lot + expiry combination throws.
        tb1.PrimaryKey = {tb1.Columns("A01"), tb1.Columns("批號"), tb1.Columns("有效日")}
        dg1.DataSource = tb1

        dg1.Refresh()

    End Sub
    '核對用-列印
    Public Sub pro_data_shot_prn(ByRef tb1 As DataTable)
        ' Same key building and ordering without a key or grid binding. The sorted copy is
        ' returned only through the ByRef tb1.
        Dim ii As Integer = 0
        For ii = 0 To tb1.Rows.Count - 1 '從第n列值開始判斷
            If tb1.Rows(ii).Item("s1").ToString.Trim = "" Then
                tb1.Rows(ii).Item("o1") = tb1.Rows(ii).Item("A01").ToString.ToLower
                tb1.Rows(ii).Item("o2") = tb1.Rows(ii).Item("C01").ToString.ToLower
            Else
                If InStr_fw(tb1.Rows(ii).Item("A01").ToString(), "-") <> 0 Then
                    tb1.Rows(ii).Item("o1") = tb1.Rows(ii).Item("A01").ToString.ToLower.Replace("-" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(ii).Item("A01").ToString(), "_") <> 0 Then
                    tb1.Rows(ii).Item("o1") = tb1.Rows(ii).Item("A01").ToString.ToLower.Replace("_" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(ii).Item("C01").ToString(), "-") <> 0 Then
                    tb1.Rows(ii).Item("o2") = tb1.Rows(ii).Item("C01").ToString.ToLower.Replace("-" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
                If InStr_fw(tb1.Rows(ii).Item("C01").ToString(), "_") <> 0 Then
                    tb1.Rows(ii).Item("o2") = tb1.Rows(ii).Item("C01").ToString.ToLower.Replace("_" & tb1.Rows(ii).Item("s1").ToString.ToLower, AddZero(tb1.Rows(ii).Item("s2").ToString, 10))
                End If
            End If

        Next
        If PuC137 = "B" Then
            tb1.DefaultView.Sort = "o1" 'A01
        Else
            tb1.DefaultView.Sort = "o2" 'A01
        End If

        tb1 = (tb1.DefaultView.ToTable).Copy

    End Sub
    '找數字
    Public Sub pro_find_data(ByRef tb1 As DataTable, colname As String, bt1 As String, bt2 As String, ByRef dg1 As DataGridView)
        ' Does nothing unless both bounds are numeric. tb1 needs a num1 column. A colname other
        ' than the four handled cases leaves num1 as it was.
        If IsNumeric(bt1) And IsNumeric(bt2) Then
            Dim ii As Integer = 0
            For ii = 0 To tb1.Rows.Count - 1
                Select Case colname
                    Case "A01"
                        tb1.Rows(ii).Item("num1") = CDBL_X(str_findnum(tb1.Rows(ii).Item("A01").ToString, "A01"))
                    Case "C01"
                        tb1.Rows(ii).Item("num1") = CDBL_X(str_findnum(tb1.Rows(ii).Item("C01").ToString, "C01"))
                    Case "C09"
                        ' C09 is converted directly, while the other columns first have their
                        ' number pulled out by str_findnum.
                        tb1.Rows(ii).Item("num1") = CDBL_X(tb1.Rows(ii).Item("C09"))
                    Case "Qty"
                        tb1.Rows(ii).Item("num1") = CDBL_X(str_findnum(tb1.Rows(ii).Item("Qty").ToString, "Qty"))
                End Select

            Next
            ' Both bounds are inclusive: bt1 "10" and bt2 "20" give "num1 >= 10 and num1 <=20",
            ' keeping 10 through 20.
            tb1.DefaultView.RowFilter = "num1 >= " & bt1 & " and num1 <=" & bt2
            tb1.DefaultView.Sort = "num1"
            ' Rows outside the range are not carried into the new table, so the caller's tb1 loses
            ' them for good.
            tb1 = (tb1.DefaultView.ToTable).Copy
            ' As in pro_data_shot, a duplicate A01 among the kept rows makes this assignment
            ' throw.
            tb1.PrimaryKey = {tb1.Columns("A01")}
            dg1.DataSource = tb1
            dg1.Refresh()
        End If
    End Sub
#End Region
End Module
