' Shared helpers: they read and write INI settings through the Windows profile API, build SQL
' literals and date-based serial numbers, and run two routines that update subscription and
' quantity records. The database routines take two SqlCommand objects, objSERCmd and objUSERCmd.
' Before each statement they overwrite CommandText, so a caller cannot rely on a command's text
' afterwards. SQL is built as strings: text values pass through SqlInsert or have their quotes
' doubled. Sequence keys come from NumberMYDSP, which pads with AddZero. A failure inside either
' database routine reaches the caller as VB error number 1.
Imports System.Data
Imports System.Data.SqlClient
Imports System
Imports System.Web
Imports System.Text
Imports Microsoft.Win32
Imports System.Math
Imports System.Net.Mail
Imports System.Management
Module M_Liu 
    ''' <summary>
    ''' The "A" alias makes the runtime marshal the strings as ANSI; only Ini_Key_Put calls this
    ''' declaration.
    ''' </summary>
    Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Long
#Region "讀寫設定檔用"
    '---------------------------------------------------------------------------------------
    ' 程式   : Ini_Key_get
    ' 功能   : 讀取 ini or 存取 INI 的設定值 type  Key
    ' 參數   : cFile As String - INI 檔路徑 ,cSection As String - INI 檔內[]中的中的值 , cKeyName As String - = 前面的值
    ' 回傳值 : 
    '---------------------------------------------------------------------------------------
    Public Function Ini_Key_get(ByVal cFile As String, ByVal cSection As String, ByVal cKeyName As String) As String
        Dim key_value As String
        Dim sLen As UInteger, rLen As UInteger
        ' The buffer holds 512 characters, and the API truncates any longer value to fit.
        sLen = Convert.ToUInt32(512) ' Ini檔內最大長度
        key_value = Space(CInt(sLen))
        ' The result is the count of characters copied, not counting the terminator; a missing
        ' section or key yields the "" default and so a count of 0.
        rLen = GetPrivateProfileString(cSection, cKeyName, "", key_value, sLen, cFile)
        If Int(rLen.ToString) > 0 Then
            ' Keeps only the copied characters, which drops the padding spaces left over from the
            ' 512-space buffer.
            Ini_Key_get = Left(key_value, Int(rLen.ToString))
        Else
            Ini_Key_get = ""
        End If
    End Function
    '---------------------------------------------------------------------------------------
    ' 程式   : Ini_Key_Put
    ' 功能   : 寫入 ini
    ' 參數   : cFile As String - INI 檔路徑 ,cSection As String - INI 檔內[]中的中的值 , cKeyName As String - = 前面的值 ,cData As String - 寫入的資料
    ' 回傳值 : 
    '---------------------------------------------------------------------------------------
    Public Function Ini_Key_Put(ByVal cFile As String, ByVal cSection As String, ByVal cKeyName As String, ByVal cData As String)
        Dim lRet As Long
        ' The API result is ignored, so the function returns "" whether or not the write worked.
        lRet = WritePrivateProfileString(cSection, cKeyName, cData, cFile)
        Ini_Key_Put = ""
    End Function
#End Region
    ''' <summary>
    ''' The literal "space" gives ""; any other input is split on commas and each piece goes through
    ''' Chr, so "65,66" becomes "AB".
    ''' </summary>
    Public Function FunPOut(ByVal strTemp) As String
        Dim strSpilt, strData
        Dim i As Double
        Dim StrReturn As String = ""
        If strTemp = "space" Then
            FunPOut = ""
        Else
            strSpilt = Split(strTemp, ",")
            For i = 0 To UBound(strSpilt)
                StrReturn = StrReturn & Chr(strSpilt(i))
            Next
            FunPOut = StrReturn
        End If
    End Function
    '抓取設定sql指令後回傳值
    Public Function Fun_GetData(ByRef objCmd As SqlCommand, ByVal rStr As String) As String
        Dim rValue As String = ""
        objCmd.CommandText = rStr
        ' When the query returns no row, ExecuteScalar gives Nothing, which becomes "".
        rValue = objCmd.ExecuteScalar
        If rValue Is Nothing Then rValue = ""
        Return rValue
    End Function
    ''' <summary>
    ''' In numeric mode, a trimmed numeric value is passed through CDbl, so " 12.50 " gives "12.5",
    ''' and anything non-numeric gives "0". In text mode, each single quote becomes a space before
    ''' the value is wrapped in quotes, so "O'Neil" gives "'O Neil'".
    ''' </summary>
    Public Function SqlInsert(ByVal cRValue As String, ByVal BooIsnumeric As Boolean)
        Dim cData As String
        If BooIsnumeric = True Then
            If IsNumeric(Trim(cRValue)) = True Then
                cData = CDbl(Trim(cRValue))
            Else
                cData = 0
            End If
        Else
            cRValue = Replace(Trim(cRValue), "'", " ")
            cData = "'" & Trim(cRValue) & "'"
        End If
        Return cData
    End Function
    ''' <summary>
    ''' Extends a subscription by ByADDMoth months and returns the installation key. The new expiry
    ''' also goes back through RefNewDay, and the old one through RefDiffDay. Both are set before
    ''' the later writes, so they may hold values even when an error is raised. Every table read
    ''' uses Rows(0), so an empty table stops the routine with error 1.
    ''' </summary>
    Public Function fun_uHAIRnetMothADD(ByRef objSERCmd As SqlCommand, ByRef objUSERCmd As SqlCommand, ByVal ByADDMoth As Integer, ByVal ByAccount As String, ByRef RefNewDay As String, ByRef RefDiffDay As String) As String
        Dim RsMs2 As DataSet
        Dim SADP1 As New SqlDataAdapter
        Dim SADP2 As New SqlDataAdapter
        Dim rsA As New DataSet
        Dim cSql As String, tempKey As String
        Dim DaySt As String = ""
        Dim UserName As String = ""
        Dim Smmn As String = "" '客戶編號
        Dim cResult As String = ""
        Dim RstE As String = ""
        Dim Day1 As String = ""
        Dim NewDay As String = ""
        Dim DiffDay As String = ""
        Dim DiiffQty As Integer = 0
        Dim RsOffice As DataSet
        Dim RstP As String = ""
        Dim NewMth As Integer = 0
        Dim ByMessage As Boolean = True
        Dim Qty As Double = 0
        Dim Price As Double = 0
        Dim S2Str As String = ""
        Dim Dai As Integer = 0
        Dim Shu As Integer = 0
        Dim Yin As Integer = 0
        Dim RT1 As String = ""
        Dim cKey As String = "" '讀取設備的key
        Dim MachineKey As String = ""
        Dim S2Key As String = ""   '主機key
        Dim CustomerKey As String = ""
        Dim Qty1 As Integer = 0
        Dim CustomerKeyID As String = ""
        Dim RA02 As String = "" '序號(金鑰)
        Dim Ndt As New DataTable
        Dim RNewDay As String = ""
        Dim stpKey As String = ""
        Try
            Try
                Dim cpuinf As String
                ' Reads the baseboard serial and processor ID through WMI; together with A03 and
                ' cKey they identify the record in CustomerChackListM.
                Dim SearchPROC001 As New ManagementObjectSearcher("SELECT * FROM Win32_BaseBoard")
                Dim PROC001 As ManagementObject
                ' If WMI returns several instances, the last one read wins.
                For Each PROC001 In SearchPROC001.Get()
                    cpuinf = UCase(PROC001("SerialNumber") & "")
                    S2Key = cpuinf
                Next
                SearchPROC001.Dispose()

                Dim SearchPROC002 As New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
                Dim PROC002 As ManagementObject
                For Each PROC002 In SearchPROC002.Get()
                    cpuinf = UCase(PROC002("ProcessorId") & "")
                    MachineKey = cpuinf
                Next
                SearchPROC002.Dispose()

            Catch ex As Exception
                ' When WMI fails, both keys get the same fixed text so the lookup and insert below
                ' can still run.
                S2Key = "無法讀取"
                MachineKey = "無法讀取"
            End Try
            cSql = " select C06=C19 from TBA001"
            objUSERCmd.CommandText = cSql
            SADP1.SelectCommand = objUSERCmd
            SADP1.Fill(rsA, "R1")
            ' TBA001.C19 holds the current expiry as text.
            DiffDay = rsA.Tables("R1").Rows(0).Item("C06")
            RefDiffDay = DiffDay
            ' Uses the server's date rather than the client's; style 111 gives yyyy/MM/dd.
            Day1 = Fun_GetData(objSERCmd, "select CONVERT(varchar(10),getdate(),111)")
            ' This is a string comparison, which only orders correctly because both values are in
            ' yyyy/MM/dd. The extension starts from the later of today and the current expiry, so
            ' lapsed time is not refunded. DateAdd clamps the day: one month added to a 31st lands
            ' on the last day of a shorter month.
            If DiffDay <= Day1 Then
                NewDay = Format(DateAdd(DateInterval.Month, ByADDMoth, CDate(Day1)), "yyyy/MM/dd")
            Else
                NewDay = Format(DateAdd(DateInterval.Month, ByADDMoth, CDate(DiffDay)), "yyyy/MM/dd")
            End If
            RefNewDay = NewDay
            ' The first row of R2 supplies A03 for the lookup and C10/C21 for the insert.
            cSql = " select A03=C04,C10=C05,C21=C03 from TBA021"
            objUSERCmd.CommandText = cSql
            SADP1.SelectCommand = objUSERCmd
            SADP1.Fill(rsA, "R2")

            cSql = " select C01=a.C01,C02=b.C01,C03=b.C05,"
            cSql = cSql & " C04=b.C06,C05=b.C10,cKey=isnull(a.C04,'')"
            cSql = cSql & " from TBA022 a left join TBA004 b on a.C01=b.A01 "
            objUSERCmd.CommandText = cSql
            SADP1.SelectCommand = objUSERCmd
            SADP1.Fill(rsA, "R3")
            ' TBA022.C04 keeps the installation key. A value that parses as a date is reused;
            ' otherwise a server timestamp (style 121, with milliseconds) is created and saved.
            If IsDate(Trim(rsA.Tables("R3").Rows(0).Item("cKey"))) = True Then
                cKey = Trim(rsA.Tables("R3").Rows(0).Item("cKey"))
            Else
                cKey = Fun_GetData(objSERCmd, "select CONVERT(varchar(50),getdate(),121)")
                ' There is no WHERE clause, so every TBA022 row receives the same key.
                cSql = " Update TBA022 set C04='" + cKey + "'"
                objUSERCmd.CommandText = cSql
                objUSERCmd.ExecuteNonQuery()
            End If
            cSql = " Select A01,A02,A03,C07,C08,C11,C12,C22=isnull(C22,'A'),C23=isnull(C23,'') From CustomerChackListM "
            cSql = cSql + " where A01='" + Replace(MachineKey, "'", "''") + "'"
            cSql = cSql + " and A02='" + Replace(S2Key, "'", "''") + "'"
            cSql = cSql + " and A03='" & Replace(rsA.Tables("R2").Rows(0).Item("A03") & "", "'", "''") & "'"
            cSql = cSql + " and A04='" + cKey + "'"
            objSERCmd.CommandText = cSql
            SADP2.SelectCommand = objSERCmd
            SADP2.Fill(Ndt)
            If Ndt.Rows.Count <= 0 Then
                ' These 27 column names are matched by position with the 27 values appended below,
                ' so add or remove entries in both places together.
                tempKey = "A01,A02,A03,A04,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11,C12,C13,C14,"
                tempKey = tempKey + "C15,C16,C17,C18,C19,C20,C21,C22,C23"
                cSql = " Insert CustomerChackListM (" + tempKey + ") Values("
                cSql = cSql & SqlInsert(MachineKey, False) & ","       'A01
                cSql = cSql & SqlInsert(S2Key, False) & ","       'A02
                cSql = cSql & SqlInsert(rsA.Tables("R2").Rows(0).Item("A03") & "", False) & "," 'A03
                cSql = cSql & SqlInsert(cKey, False) & "," 'A04
                cSql = cSql & SqlInsert(rsA.Tables("R3").Rows(0).Item("C01") & "", False) & ","
                cSql = cSql & SqlInsert(rsA.Tables("R3").Rows(0).Item("C02") & "", False) & ","
                cSql = cSql & SqlInsert(rsA.Tables("R3").Rows(0).Item("C03") & "", False) & ","
                cSql = cSql & SqlInsert(rsA.Tables("R3").Rows(0).Item("C04") & "", False) & ","
                cSql = cSql & SqlInsert(rsA.Tables("R3").Rows(0).Item("C05") & "", False) & ","
                cSql = cSql & SqlInsert(NewDay, False) & "," 'C06
                cSql = cSql & SqlInsert(NewDay, False) & "," 'C07
                cSql = cSql & SqlInsert("", False) & ","    'C08
                cSql = cSql & SqlInsert("", False) & ","    'C09
                cSql = cSql & SqlInsert(rsA.Tables("R2").Rows(0).Item("C10") & "", False) & "," 'C10
                cSql = cSql & SqlInsert("", False) & ","    'C11
                cSql = cSql & SqlInsert("", False) & ","    'C12
                ' C13 and C14 take the server time, and C15 is empty.
                cSql = cSql & "getdate(),getdate(),''," 'C13,C14,C15
                cSql = cSql & SqlInsert(CStr(0), True) & ","    'C16
                cSql = cSql & SqlInsert(CStr(0), True) & ","    'C17
                cSql = cSql & SqlInsert(CStr(0), True) & ","    'C18
                cSql = cSql & SqlInsert(CStr(0), True) & ","    'C19
                cSql = cSql & SqlInsert("0", True) & ","    'C20
                cSql = cSql & SqlInsert(rsA.Tables("R2").Rows(0).Item("C21") & "", False) & ","    'C21
                cSql = cSql & SqlInsert(rsA.Tables("R2").Rows(0).Item("C21") & "", False) & ","    'C22
                cSql = cSql & SqlInsert("", False) & ")"    'C23
                objSERCmd.CommandText = cSql
                objSERCmd.ExecuteNonQuery()
            Else
                ' An existing record only has its two date columns, C06 and C07, moved to the new
                ' expiry.
                cSql = " Update CustomerChackListM  Set C07='" + NewDay + "',C06='" + NewDay + "' where A01='" + Replace(MachineKey, "'", "''") + "'"
                cSql = cSql + " and A02='" + Replace(S2Key, "'", "''") + "'"
                cSql = cSql + " and A03='" & Replace(rsA.Tables("R2").Rows(0).Item("A03") & "", "'", "''") & "'"
                cSql = cSql + " and A04='" + cKey + "'"
                objSERCmd.CommandText = cSql
                objSERCmd.ExecuteNonQuery()
            End If
            ' Marks the account's TP003 row with flag Y and the key, and stores the old expiry in
            ' C25 and the new one in C26.
            cSql = " Update TP003 Set C24='Y',C23='" & cKey & "', C25='" & Replace(DiffDay, "'", "''") & "',C26='" + NewDay + "' where C01='" + Replace(ByAccount, "'", "''") + "'"
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()
            cSql = " Update TP004 Set C08=getdate() where C03='" + Replace(ByAccount, "'", "''") + "'"
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()
            ' There is no WHERE clause; the next call reads this value back as DiffDay, so
            ' repeated calls add their months on top of each other.
            cSql = " Update TBA001 Set C19='" + NewDay + "'"
            objUSERCmd.CommandText = cSql
            objUSERCmd.ExecuteNonQuery()
        Catch ex As Exception
            Err.Description = Err.Description
            ' The original exception message is not passed on; callers see only error number 1.
            Err.Raise(1)
        Finally

        End Try
        Return cKey
    End Function
    ''' <summary>
    ''' Records a quantity of ByQty against key ByKeyId. The log row goes to MS002 through a temp
    ''' table. The quantity is added to the MS001 balance, an MM002 movement row is written,
    ''' MM001.C02 is reduced, and the account's TP003 flag is set. The function returns ByKeyId
    ''' unchanged, and objUSERCmd is not used.
    ''' </summary>
    Public Function fun_ixroZaMsgQty(ByRef objSERCmd As SqlCommand, ByRef objUSERCmd As SqlCommand, ByVal ByQty As Integer, ByVal ByAccount As String, ByVal ByKeyId As String) As String
        Dim cSql As String
        Dim cKey As String = ByKeyId
        Dim Smmn As String = ""
        Dim SADP1 As New SqlDataAdapter
        Dim SADP2 As New SqlDataAdapter
        Try
            ' Reads TP003.C08 for the account; it is used only when a new MS001 row has to be
            ' created.
            cSql = " select isnull(c08,'') from TP003 where c01 ='" + Replace(ByAccount, "'", "''") + "'"
            Smmn = Fun_GetData(objSERCmd, cSql)
            ' WHERE 1=0 copies MS002's column layout without copying rows, so the INSERT ...
            ' SELECT * below lines up column by column.
            cSql = " select * into #MS002 from MS002 where 1=0"
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()
            Dim s2Key As String
            ' The key has the form yyyyMMdd plus a four-digit daily sequence.
            s2Key = NumberMYDSP(objSERCmd, "MS002", "A01")
            cSql = " Insert #MS002 (A01,C01,C02,C03,c04) Values("
            cSql = cSql & SqlInsert(s2Key, False) & ","
            ' C01 carries the key id that links this row to MS001.A01.
            cSql = cSql & SqlInsert(cKey, False) & ","
            cSql = cSql & "getdate(),"
            cSql = cSql & SqlInsert(CStr(ByQty), True) & ","
            cSql = cSql & SqlInsert(ByAccount, False) & ")"
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()
            cSql = "insert MS002 select * from #MS002 "
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()
            '進貨付款
            cSql = " update a Set a.C02=a.C02+b.C03"
            ' Adds the quantity to an existing MS001 balance. This runs before the insert below,
            ' so a row created there is not counted twice.
            cSql = cSql & " From  MS001 a join #MS002 b on a.A01=b.C01 "
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()
            ' Creates the MS001 row only when the key has none yet, using the key, the TP003.C08
            ' value and the quantity.
            cSql = " insert MS001 "
            cSql = cSql & " select a.C01,'" & Replace(Smmn, "'", "''") & "',a.C03 from #MS002 a "
            cSql = cSql & "left join MS001 b on a.C01=b.A01"
            cSql = cSql & " where b.A01 Is null"
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()
            Dim s1Key As String
            s1Key = NumberMYDSP(objSERCmd, "MM002", "A01")
            ' The movement row has a blank C01 and -1 in C04.
            cSql = " Insert MM002 (A01,C01,C02,C03,c04) Values("
            cSql = cSql & SqlInsert(s1Key, False) & ","
            cSql = cSql & SqlInsert("", False) & ","
            cSql = cSql & "getdate(),"
            cSql = cSql & SqlInsert(CStr(ByQty), True) & ","
            cSql = cSql & SqlInsert(CStr(-1), True) & ")"
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()
            ' ByQty is an Integer, so it is concatenated into the SQL directly; with no WHERE
            ' clause, every MM001 row is reduced.
            cSql = " Update MM001 Set C02=C02-" & ByQty
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()
            cSql = " Update TP003 Set C24='Y' where C01='" + Replace(ByAccount, "'", "''") + "'"
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()
            ' The temp table lasts for the session on this connection, so it is dropped at the
            ' end.
            cSql = " Drop Table #MS002"
            objSERCmd.CommandText = cSql
            objSERCmd.ExecuteNonQuery()

        Catch ex As Exception
            Err.Description = Err.Description
            Err.Raise(1)
        End Try

        fun_ixroZaMsgQty = cKey
    End Function
    ''' <summary>
    ''' Counts bytes in Encoding.Default rather than characters; under a double-byte ANSI code page,
    ''' a Chinese character counts as 2 and an ASCII letter as 1.
    ''' </summary>
    Public Function CLEN(ByVal rStr As String) As Integer
        Dim clen1 As Integer = Encoding.Default.GetBytes(rStr).Length
        Return clen1
    End Function
    ''' <summary>
    ''' Adds leading zeros until the length reaches Lens, so ("7", 4) gives "0007"; a value already
    ''' that long or longer comes back unchanged.
    ''' </summary>
    Public Function AddZero(ByVal AAA As String, ByVal Lens As Integer) As String
        Dim aaa1 As String
        Dim bbb As String

        aaa1 = AAA
        If Len(aaa1) > Lens Then
            AddZero = aaa1
            Exit Function
        ElseIf Len(aaa1) = Lens Then
            AddZero = aaa1
            Exit Function
        Else
            Do Until Len(aaa1) = Lens
                bbb = "0" & aaa1
                aaa1 = bbb
            Loop
            AddZero = aaa1
        End If
    End Function
    ''' <summary>
    ''' Returns the next daily key for pTable.pField: the date as yyyyMMdd followed by four digits.
    ''' If rDay is blank, the server's date is used. pTable and pField are inserted as SQL
    ''' identifiers.
    ''' </summary>
    Public Function NumberMYDSP(ByRef objSERCmd As SqlCommand, ByVal pTable As String, ByVal pField As String, Optional ByVal rDay As String = "") As String
        ' create a DataAdapter object
        Dim rsA As New SqlDataAdapter
        Dim Str1 As String = ""
        Dim Str2 As String = ""
        Dim rStr As String = ""
        ' create a DataTable
        Dim pDataTable As DataTable
        pDataTable = New DataTable
        If rDay.Trim = "" Then
            objSERCmd.CommandText = "select CONVERT(varchar(10),getdate(),111)"
            rDay = objSERCmd.ExecuteScalar
        End If
        ' The key column is text, so BETWEEN compares strings; this bounds the search to keys of
        ' the given day.
        Str2 = Format(CDate(rDay), "yyyyMMdd") & "0000"
        rStr = Format(CDate(rDay), "yyyyMMdd") & "9999"
        Str1 = "select " & pField & " from " & pTable
        Str1 = Str1 & " where " & pField & " between "
        Str1 = Str1 & "'" & Str2 & "' and '" & rStr & "'"
        Str1 = Str1 & " order by " & pField & " desc "
        objSERCmd.CommandText = Str1
        rsA.SelectCommand = objSERCmd
        rsA.Fill(pDataTable)
        If pDataTable.Rows.Count > 0 Then
            ' Takes the highest key of the day and adds 1 to its last four digits; for example, a
            ' maximum ending in 0041 gives the same date prefix followed by 0042.
            NumberMYDSP = Format(CDate(rDay), "yyyyMMdd") & _
            AddZero(CDbl(Microsoft.VisualBasic.Right(CDbl(pDataTable.Rows(0).Item(pField)), 4)) + 1, 4)
        Else
            ' The first key of a day ends in 0001.
            NumberMYDSP = Format(CDate(rDay), "yyyyMMdd") & "0001"
        End If
        pDataTable.Reset()
        pDataTable.Dispose()
    End Function
    ''' <summary>
    ''' Works like NumberMYDSP, but only the window 1001–4999 of the day is searched, so same-day
    ''' keys outside it do not affect the next number.
    ''' </summary>
    Public Function NumbershopMYDSP(ByRef objSERCmd As SqlCommand, ByVal pTable As String, ByVal pField As String, Optional ByVal rDay As String = "") As String
        '-----------------------------------------------------------------------------------------
        ' 程式  ：NumbershopMYDSP
        ' 功能  : 自動編號程式
        ' 參數  : objSERCmd As SqlCommand
        '         pTable    - 資料表名
        '         pField    - 鍵值
        '         rDay      - 編號日期,空白時取今天
        ' 回傳值: 新的編號
        '-----------------------------------------------------------------------------------------
        Dim rsA As New SqlDataAdapter
        Dim Str1 As String = ""
        Dim Str2 As String = ""
        Dim rStr As String = ""
        Dim pDataTable As DataTable
        pDataTable = New DataTable
        If rDay.Trim = "" Then
            objSERCmd.CommandText = "select CONVERT(varchar(10),getdate(),111)"
            rDay = objSERCmd.ExecuteScalar
        End If
        ' Bounds the search to the 1001–4999 band; when nothing is found, the function starts the
        ' day at 1001 rather than 0001.
        Str2 = Format(CDate(rDay), "yyyyMMdd") & "1001"
        rStr = Format(CDate(rDay), "yyyyMMdd") & "4999"
        Str1 = "select " & pField & " from " & pTable
        Str1 = Str1 & " where " & pField & " between "
        Str1 = Str1 & "'" & Str2 & "' and '" & rStr & "'"
        Str1 = Str1 & " order by " & pField & " desc "
        objSERCmd.CommandText = Str1
        rsA.SelectCommand = objSERCmd
        rsA.Fill(pDataTable)
        If pDataTable.Rows.Count > 0 Then
            NumbershopMYDSP = Format(CDate(rDay), "yyyyMMdd") & _
            AddZero(CDbl(Microsoft.VisualBasic.Right(CDbl(pDataTable.Rows(0).Item(pField)), 4)) + 1, 4)
        Else
            NumbershopMYDSP = Format(CDate(rDay), "yyyyMMdd") & "1001"
        End If
    End Function
End Module
