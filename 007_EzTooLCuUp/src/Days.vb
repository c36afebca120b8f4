' Holds the program's shared file names and database settings along with helpers built on them.
' The helpers cover a reversible character-code string encoding, INI reads and writes through the
' Windows profile API, and two OpenDB overloads that each return an opened connection wrapper.
' PubDBType decides whether the OLE DB overload builds a SQL Server string from the PuSQL_ fields
' or uses the caller's string. The SqlClient overload always builds its string from the PuServer_
' and PuUID_ fields. When a generated string fails to open, both overloads write replacement
' credentials into the module fields and retry once, so later calls reuse those credentials.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.ControlChars
Module Days
    '#######################實體資料庫開始##########################################

    Public PuMyDBZip As String = "ralsalioDsp.mdf" '實體資料庫原名
    Public PuMyDBZipUn As String = "ralsalioDspBackUp.mdf" '備份實體資料庫原名
    Public puMyDBName As String = "ralsalio.mdf" '實體資料庫異名
    Public puMyDBNameUn As String = "ralsalioBackUp.mdf" '備份實體資料庫異名
    Public PuMyDBBackUp As String = "ralsalioUn.mdf" '實體資料庫下載異名
    Public puMyININame As String = "hiSys.ini" '系統組態檔名
    Public puMyINTName_MSSQL As String = "hiSys.dll" '實體資料庫連結檔名
    Public puMyINTName_MSSQL_Code As String = "hiSysCode.ini" '實體資料庫密碼檔

    Public PuServer_SER As String = "ts-server.example" '伺服器位置(ts)
    Public PuUID_SER As String = "appuser" '登入者identifier
    Public PuPWD_SER As String = "<password>" '登入者密碼
    Public PuDataBase_SER As String = "CHAIR" '資料庫
    Public PuSQL_DBSER As String = "" '使用資料庫
    Public PuSQL_SER As String = "sql-server.example"
    Public PuSQL_UID As String = "dbuser"
    Public PuSQL_PWS As String = "<password>"
    '#######################實體資料庫結束##########################################
    '#######################資料庫變數開始########################################
    'ok 資料庫操作進入點--------------------------------------------------
    'ok 設定資料庫位置
    Public Apppath As String = Application.StartupPath

    Public PubMSCompUser As String = ""

    ''' <summary>
    ''' Defaults to the Access path. Any value other than the two constants makes OpenDB return True
    ''' without assigning DB.
    ''' </summary>
    Public PubDBType As String = PubDBAccessName
    Public Const PubDBMsSqlName As String = "MSSQL"
    Public Const PubDBAccessName As String = "ACCESS"

    ''' <summary>
    ''' Typed Object and overwritten by the MSSQL branch of OpenDB, so after that call it no longer
    ''' points at the Access file.
    ''' </summary>
    Public AdoConn1_ConnStr As Object = "Provider=Microsoft.Jet.OLEDB.4.0;data Source=" & Application.StartupPath & "\" & puMyDBName & ";Jet OLEDB:Database Password=<password>;"

    '#######################系統變數開始#########################################
    '加密編碼設定
    Public Function FunPIn(ByVal strTemp As String) As String
        Dim strTmp = "", i As Double
        If strTemp = "" Then
            Return "space"
        Else
            For i = 1 To Len(strTemp)
                ' For later positions Mid returns more than one character, but Asc reads only the
                ' first, so each code belongs to position i.
                strTmp = strTmp & Asc(Mid(strTemp, i, i + 1)) & ","
            Next
        End If
        Return Left(strTmp, Len(strTmp) - 1)
    End Function
    '解密編碼設定
    Public Function FunPOut(ByVal strTemp) As String
        Dim strTmp = "", i As Double
        If strTemp = "space" Then
            Return ""
        Else
            Dim astr As Object
            astr = Split(strTemp, ",")
            For i = 0 To UBound(astr)
                strTmp = strTmp & Chr(astr(i))
            Next
        End If
        Return strTmp
    End Function
    '########################系統變數結束########################################
    '#######################檔案讀寫開始#########################################
    '檔案進入點

    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Long

    ''' <summary>
    ''' Reads one key into a 512-character buffer and keeps only as many characters as the API
    ''' reports copying. A missing section or key therefore gives an empty string, and longer values
    ''' come back cut to the buffer.
    ''' </summary>
    Public Function Ini_Key_get(ByVal cFile As String, ByVal cSection As String, ByVal cKeyName As String) As String
        Dim myStr As String
        Dim r As UInt32
        Dim nsize As UInt32

        nsize = Convert.ToUInt32(512)
        myStr = Space(512)

        r = GetPrivateProfileString(cSection, cKeyName, "", myStr, nsize, cFile) '鑑別 section 與 key值正確回寫字數 錯誤則為零 return myStr
        If Int(r.ToString) > 0 Then
            Return Left(myStr, Int(r.ToString)) 'myStr 為回傳的引用字串
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Writes cData under the given section and key. The API result goes into ret, and the function
    ''' returns an empty string whatever that result is.
    ''' </summary>
    Public Function Ini_Key_Put(ByVal cFile As String, ByVal cSection As String, ByVal cKeyName As String, ByVal cData As String)
        Dim ret As Long
        ret = WritePrivateProfileString(cSection, cKeyName, cData, cFile)
        Return ""
    End Function

    '#######################檔案讀寫結束#########################################
    '#######################資料庫開始##########################################
    '資料庫類別 --------------------------------------------------

    '資料庫進入點 --------------------------------------------------
    '開啟資料庫進入點 --------------------------------------------------
    Public Function OpenDB(ByRef DB As ClassDB, ByRef cErrMsg As String, ByVal ByAcc_connStr As String) As Boolean

        Dim cTmpMsg As String = ""

        Try
            Select Case PubDBType
                Case PubDBMsSqlName
                    ' A blank caller string means the string is built from the module fields: UID,
                    ' PWD, Database and Server in that order, with a 15-second connect timeout.
                    If ByAcc_connStr.Trim() = "" Then
                        AdoConn1_ConnStr = String.Format("Provider=SQLOLEDB.1;UID={0}", PuSQL_UID)
                        AdoConn1_ConnStr &= String.Format(";PWD={0}", PuSQL_PWS)
                        AdoConn1_ConnStr &= String.Format(";Database={0}", PuSQL_DBSER)
                        AdoConn1_ConnStr &= String.Format(";Server={0}", PuSQL_SER)
                        AdoConn1_ConnStr &= ";Connect Timeout=15;OLE DB Service=-4"
                        DB = New ClassDB(AdoConn1_ConnStr)
                        ' The failed wrapper is closed and dropped before the credentials are
                        ' replaced and the same string is rebuilt for a second attempt.
                        If Not DB.Open(cTmpMsg) Then
                            '連線失敗 換登入者
                            DB.Close()
                            DB = Nothing

                            PuSQL_UID = "dbuser"
                            PuSQL_PWS = "<password>"
                            AdoConn1_ConnStr = String.Format("Provider=SQLOLEDB.1;UID={0}", PuSQL_UID)
                            AdoConn1_ConnStr &= String.Format(";PWD={0}", PuSQL_PWS)
                            AdoConn1_ConnStr &= String.Format(";Database={0}", PuSQL_DBSER)
                            AdoConn1_ConnStr &= String.Format(";Server={0}", PuSQL_SER)
                            AdoConn1_ConnStr &= ";Connect Timeout=15;OLE DB Service=-4"
                            DB = New ClassDB(AdoConn1_ConnStr)
                            If Not DB.Open(cTmpMsg) Then
                                ' Copying the Open message into Err before raising lets the single
                                ' Catch read it back from Err.Description.
                                Err.Description = cTmpMsg
                                Err.Raise(1)
                            End If
                        End If
                    Else
                        ' A non-blank caller string is used as given, and there is no retry.
                        DB = New ClassDB(ByAcc_connStr)
                        If Not DB.Open(cTmpMsg) Then
                            Err.Description = cTmpMsg
                            Err.Raise(1)
                        End If
                    End If
                Case PubDBAccessName
                    DB = New ClassDB(ByAcc_connStr)
                    If Not DB.Open(cTmpMsg) Then
                        Err.Description = cTmpMsg
                        Err.Raise(1)
                    End If
                Case Else
            End Select
        Catch ex As Exception
            cErrMsg = Err.Description
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds a SqlClient string from PuServer_SER, PuDataBase_SER, PuUID_SER and PuPWD_SER with a
    ''' 15-second timeout, then opens it and retries once with replacement credentials if that
    ''' fails. cErrMsg is cleared first, so it is empty whenever the result is True.
    ''' </summary>
    Public Function OpenDB(ByRef DB As ClassDBMS, ByRef cErrMsg As String) As Boolean

        Dim cTmpMsg As String = ""

        Try
            cErrMsg = ""
            ' This local hides the module-level AdoConn1_ConnStr, so that field is left untouched
            ' by this overload.
            Dim AdoConn1_ConnStr As String = ""

            AdoConn1_ConnStr = String.Format("Data Source={0};", PuServer_SER)
            AdoConn1_ConnStr += String.Format("Initial Catalog={0};", PuDataBase_SER)
            AdoConn1_ConnStr += String.Format("Persist Security Info=false;")
            AdoConn1_ConnStr += String.Format("User ID={0};", PuUID_SER)
            AdoConn1_ConnStr += String.Format("Password={0};", PuPWD_SER)
            AdoConn1_ConnStr += String.Format("Connection Timeout=15")
            DB = New ClassDBMS(AdoConn1_ConnStr)
            If Not DB.Open(cTmpMsg) Then
                DB.Close()
                DB = Nothing

                PuUID_SER = "dbuser"
                PuPWD_SER = "<password>"
                '資料連線----------
                AdoConn1_ConnStr = String.Format("Data Source={0};", PuServer_SER)
                AdoConn1_ConnStr += String.Format("Initial Catalog={0};", PuDataBase_SER)
                AdoConn1_ConnStr += String.Format("Persist Security Info=false;")
                AdoConn1_ConnStr += String.Format("User ID={0};", PuUID_SER)
                AdoConn1_ConnStr += String.Format("Password={0};", PuPWD_SER)
                AdoConn1_ConnStr += String.Format("Connection Timeout=15")
                DB = New ClassDBMS(AdoConn1_ConnStr)
                ' If this second attempt fails, DB is left holding the unopened second wrapper
                ' when False is returned.
                If Not DB.Open(cTmpMsg) Then
                    Err.Description = cTmpMsg
                    Err.Raise(1)
                End If
            End If
        Catch ex As Exception
            cErrMsg = Err.Description
            Return False
        End Try

        Return True
    End Function


    '資料庫進入點 --------------------------------------------------
    '########################資料庫結束########################################
End Module
