' Upgrades the database schema and data one version step at a time, with one private routine per
' version number passed in as bycNo. Each routine puts bycNo on the frmLogImage status label and
' builds its SQL in the module-level sb. It picks MSSQL types (nchar, nvarchar, decimal) or other
' types (char, varchar, double) from PubDBType, then runs the statements one by one through
' DB.objCmd. Only after those statements succeed does it write bycNo into TBA021.C06 and set
' PcnMinDBNo, so an exception leaves the stored version unchanged. Update10197 depends on the
' TBB009AC table and C46 columns that Update10196 creates, so those two must run in that order.
Imports EZTSlogic
Imports System.Text
Partial Module fun_Update
#Region "現行資料版本號最前版次"
    ''' <summary>
    ''' Adds nullable columns C48 to C50 to TBA011. C49 and C50 become decimal(16,2) on MSSQL and
    ''' double elsewhere, so their stored type depends on the engine.
    ''' </summary>
    Private Sub Update10185(ByRef DB As ClassDB, ByVal bycNo As String)
        ' The SQL below runs synchronously, so Refresh forces the label to repaint now instead of
        ' after the whole step finishes.
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Select Case PubDBType
            Case "MSSQL"
                ' sb is shared by every routine, so it is emptied before each batch; leftover text
                ' would otherwise run again as SQL.
                sb.Clear()
                sb.AppendLine("alter table TBA011 add C48 nchar(1) Null")
                sb.AppendLine("alter table TBA011 add C49 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011 add C50 decimal(16,2) Null")
                ' Existing rows get '' and 0 in the new columns instead of Null.
                sb.AppendLine("Update TBA011 Set C48='',C49=0,C50=0")
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA011 add C48 char(1) Null")
                sb.AppendLine("alter table TBA011 add C49 double Null")
                sb.AppendLine("alter table TBA011 add C50 double Null")
                sb.AppendLine("Update TBA011 Set C48='',C49=0,C50=0")
        End Select
        Dim sTemp() As String
        ' AppendLine ends each statement with CrLf, so "A\r\nB\r\n" splits into "A", "\nB" and
        ' "\n". Pieces after the first keep a leading line feed, which SQL treats as whitespace.
        sTemp = sb.ToString.Split(ControlChars.Cr) ' 以跳行符號分割字串
        ' Stopping at UBound - 1 skips the last piece, which holds only the final line feed. With
        ' the example above, UBound is 2 and only "A" and "\nB" execute.
        For j As Integer = 0 To UBound(sTemp) - 1
            DB.objCmd.CommandText = sTemp(j)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' The UPDATE has no WHERE clause, so every row of TBA021 gets C06 set to bycNo.
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' PcnMinDBNo is assigned only after the TBA021 write, so the in-memory version never runs
        ' ahead of the stored one.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Changes no schema: it makes six SubAddTBA003 calls for codes 1060 to 1065 in the listed
    ''' order, then records the version.
    ''' </summary>
    Private Sub Update10186(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        SubAddTBA003(DB, "1060") '統編類別維護 現金發票 發票種類 
        SubAddTBA003(DB, "1061") '統編類別維護 三聯式發票
        SubAddTBA003(DB, "1062") '統編類別維護 二聯式發票
        SubAddTBA003(DB, "1063") '收款型態/經歷單號 現金發票 發票種類
        SubAddTBA003(DB, "1064") '收款型態/經歷單號 三聯式發票
        SubAddTBA003(DB, "1065") '收款型態/經歷單號 二聯式發票
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Makes sure TBA106 has a row whose A01 is 10010, inserting one only when the lookup finds
    ''' none, so repeating the step does not duplicate the key.
    ''' </summary>
    Private Sub Update10191(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sTemp() As String
        Dim bln_Has10010 As Boolean = False
        ' Only an empty trimmed result from Fun_GetData leaves bln_Has10010 False and leads to the
        ' insert.
        If Fun_GetData(DB, String.Format("select A01 from TBA106 where A01={0}", SqlInsert("10010", False)), False).Trim = "" Then
            bln_Has10010 = False
        Else
            bln_Has10010 = True
        End If
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                '10010
                If bln_Has10010 = False Then
                    ' The VALUES list names no columns, so it depends on TBA106 having exactly
                    ' these thirteen columns in this order. Both branches append the same
                    ' statement.
                    sb.AppendLine(String.Format("Insert into TBA106 values({0},'總公司','','','','','','N','N','N','','',0)", SqlInsert("10010", False))) '連線據點資料檔
                End If
            Case Else
                sb.Clear()
                '10010
                If bln_Has10010 = False Then
                    sb.AppendLine(String.Format("Insert into TBA106 values({0},'總公司','','','','','','N','N','N','','',0)", SqlInsert("10010", False))) '連線據點資料檔
                End If
        End Select
        ' When the row already exists sb is empty, so Split returns one empty element and UBound
        ' is 0. The loop then runs from 0 to -1 and nothing executes.
        sTemp = sb.ToString.Split(ControlChars.Cr) ' 以跳行符號分割字串
        For j As Integer = 0 To UBound(sTemp) - 1
            DB.objCmd.CommandText = sTemp(j)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds columns C66 to C71 to TBB009L and C10 to C24 to TBA011PrTick, fills them for existing
    ''' rows, and creates TBA011PrTickD, TBA011PrTickH and TBA011PrTickX. SubAddTBA003 then runs for
    ''' code 1066.
    ''' </summary>
    Private Sub Update10192(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strTable As String
        Dim sTemp() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBB009L add C66 nvarchar(255) Null") '"高鐵車次
                sb.AppendLine("alter table TBB009L add C67 nvarchar(255) Null") '"車廂
                sb.AppendLine("alter table TBB009L add C68 nvarchar(255) Null") '"座位
                sb.AppendLine("alter table TBB009L add C69 nvarchar(255) Null") '"攜帶寵物
                sb.AppendLine("alter table TBB009L add C70 nvarchar(255) Null") '"乘客身分證號
                sb.AppendLine("alter table TBB009L add C71 decimal(16,2) Null") '"原價
                ' Gives the six new TBB009L columns '' or 0 so existing rows hold no Nulls.
                sb.AppendLine("Update TBB009L Set C66='',C67='',C68='',C69='',C70='',C71=0") '"高鐵車次,"車廂,"座位,"攜帶寵物,"乘客身分證號,"原價
                sb.AppendLine("alter table TBA011PrTick add C10 char(1) Null") '"是否列印發票
                sb.AppendLine("alter table TBA011PrTick add C11 char(1) Null") '"是否列印 二聯 發票 因四聯是國稅局規定的固定格式
                sb.AppendLine("alter table TBA011PrTick add C12 char(1) Null") '"是否包含收訖金額 
                sb.AppendLine("alter table TBA011PrTick add C13 char(1) Null") '"收訖單位別
                sb.AppendLine("alter table TBA011PrTick add C14 nvarchar(255) Null") '"左上角印字
                sb.AppendLine("alter table TBA011PrTick add C15 nvarchar(255) Null") '"減項
                sb.AppendLine("alter table TBA011PrTick add C16 char(1) Null") '"是否含SPA                                    
                sb.AppendLine("alter table TBA011PrTick add C17 decimal(16,2) Null") '"SPA方案
                sb.AppendLine("alter table TBA011PrTick add C18 char(1) Null") '"是否列印租借名稱 
                sb.AppendLine("alter table TBA011PrTick add C19 char(1) Null") '"是否列印租借性質  Y/是否有當年度續租資料 M 
                sb.AppendLine("alter table TBA011PrTick add C20 char(1) Null") '"是否列印租借密碼 
                sb.AppendLine("alter table TBA011PrTick add C21 char(1) Null") '"購買種類 0全部 1僅期貨 2僅SPA  B期貨+記帳
                sb.AppendLine("alter table TBA011PrTick add C22 decimal(16,2) Null") '"明細加收金額 
                sb.AppendLine("alter table TBA011PrTick add C23 decimal(16,2) Null") '"發票總金額計算用(免稅)       
                sb.AppendLine("alter table TBA011PrTick add C24 decimal(16,2) Null") '"發票總金額計算用(零稅率)  
                ' Sets all fifteen new TBA011PrTick columns, C10 through C24, for every existing
                ' row in one statement.
                sb.AppendLine("Update TBA011PrTick Set C10='',C11='',C12='',C13='',C14='',C15=0,C16='',C17=0,C18='',C19='',C20='',C21='',C22=0,C23=0,C24=0")
                ' Each CREATE TABLE is built by concatenation with no line breaks and added with
                ' one AppendLine, so the Cr split keeps the whole statement as one command.
                strTable = " Create Table TBA011PrTickD"
                strTable += " (A01 nchar (15) ,"
                strTable += " A02 decimal (16,0) ,"
                strTable += " C01 nvarchar (255) Null,"    '"列印項目
                strTable += " C02 char (1) Null,"         '"是否反向符號
                strTable += " C03 char (1) Null,"         '"是否列印單號
                strTable += " C04 nvarchar (255) Null,"    '"自訂列印項目
                strTable += " C05 char (1) Null,"         '"發票商品名稱使用同列印項目名稱
                strTable += " C06 nchar (12) Null,"       '"單號
                strTable += " C07 nvarchar (255) Null,"    '"扣項1
                strTable += " C08 nvarchar (255) Null,"    '"扣項2
                strTable += " C09 nchar (12) Null,"       '"單號
                strTable += " C10 nvarchar (255) Null,"    '"加項1
                strTable += " C11 nvarchar (255) Null,"    '"加項2
                strTable += " C12 nvarchar (255) Null,"    '"扣除條件項目 
                strTable += " C13 nvarchar (255) Null,"   '"加入條件項目 
                strTable += " C14 decimal (16,2) Null"    '"此筆金額
                ' The key (A01, A02) lets one A01 hold several lines numbered by A02.
                strTable += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strTable)
                strTable = " Create Table TBA011PrTickH"
                strTable += " (A01 nchar (15) ,"  '"發票號碼
                strTable += " A02 nchar (5) "    '"單別
                strTable += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strTable)
                ' TBA011PrTickX is keyed on A01, A02 and A03 together, so rows are unique only on
                ' the three-column combination.
                strTable = " Create Table TBA011PrTickX"
                strTable += " (A01 nchar (15 ),"  '"單號
                strTable += " A02 nchar (20),"   '"客戶編號
                strTable += " A03 char (1),"     '"送達日
                strTable += " C01 decimal (11,2) Null," '"期貨購買金額
                strTable += " C02 char (1) Null," '"是否有當年度續租資料
                strTable += " C03 char (1) Null," '"是否含SPA方案  Y
                strTable += " C04 decimal (11,2) Null" '"SPA方案金額
                strTable += " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(strTable)
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB009L add C66 varchar(255) Null") '"高鐵車次
                sb.AppendLine("alter table TBB009L add C67 varchar(255) Null") '"車廂
                sb.AppendLine("alter table TBB009L add C68 varchar(255) Null") '"座位
                sb.AppendLine("alter table TBB009L add C69 varchar(255) Null") '"攜帶寵物
                sb.AppendLine("alter table TBB009L add C70 varchar(255) Null") '"乘客身分證號
                ' The non-MSSQL branch stores C71 as double and every amount column below as
                ' double instead of decimal(16,2).
                sb.AppendLine("alter table TBB009L add C71 double Null") '"原價
                sb.AppendLine("Update TBB009L Set C66='',C67='',C68='',C69='',C70='',C71=0") '"高鐵車次,"車廂,"座位,"攜帶寵物,"乘客身分證號,"原價

                sb.AppendLine("alter table TBA011PrTick add C10 char(1) Null")                       '"是否列印發票
                sb.AppendLine("alter table TBA011PrTick add C11 char(1) Null")                       '"是否列印 二聯 發票 因四聯是國稅局規定的固定格式
                sb.AppendLine("alter table TBA011PrTick add C12 char(1) Null")                       '"是否包含收訖金額 
                sb.AppendLine("alter table TBA011PrTick add C13 char(1) Null")                       '"收訖單位別
                sb.AppendLine("alter table TBA011PrTick add C14 varchar(255) Null")                       '"左上角印字
                sb.AppendLine("alter table TBA011PrTick add C15 varchar(255) Null")                       '"減項
                sb.AppendLine("alter table TBA011PrTick add C16 char(1) Null")                       '"是否含SPA                                    
                sb.AppendLine("alter table TBA011PrTick add C17 double Null")                    '"SPA方案
                sb.AppendLine("alter table TBA011PrTick add C18 char(1) Null")                       '"是否列印租借名稱 
                sb.AppendLine("alter table TBA011PrTick add C19 char(1) Null")                       '"是否列印租借性質  Y/是否有當年度續租資料 M 
                sb.AppendLine("alter table TBA011PrTick add C20 char(1) Null")                       '"是否列印租借密碼 
                sb.AppendLine("alter table TBA011PrTick add C21 char(1) Null")                       '"購買種類 0全部 1僅期貨 2僅SPA  B期貨+記帳
                sb.AppendLine("alter table TBA011PrTick add C22 double Null")                    '"明細加收金額 
                sb.AppendLine("alter table TBA011PrTick add C23 double Null")                    '"發票總金額計算用(免稅)       
                sb.AppendLine("alter table TBA011PrTick add C24 double Null")                    '"發票總金額計算用(零稅率)  
                sb.AppendLine("Update TBA011PrTick Set C10='',C11='',C12='',C13='',C14='',C15=0,C16='',C17=0,C18='',C19='',C20='',C21='',C22=0,C23=0,C24=0")

                ' The non-MSSQL table layouts match the MSSQL ones column for column, using char,
                ' varchar and double types.
                strTable = " Create Table TBA011PrTickD"
                strTable += " (A01 char (15) ,"                  '"流水摘要檔
                strTable += " A02 double ,"                  '"流水號
                strTable += " C01 varchar (255) Null,"     '"列印項目
                strTable += " C02 char (1) Null,"          '"是否反向符號
                strTable += " C03 char (1) Null,"          '"是否列印單號
                strTable += " C04 varchar (255) Null,"     '"自訂列印項目
                strTable += " C05 char (1) Null,"          '"發票商品名稱使用同列印項目名稱
                strTable += " C06 char (12) Null,"        '"單號
                strTable += " C07 varchar (255) Null,"     '"扣項1
                strTable += " C08 varchar (255) Null,"     '"扣項2
                strTable += " C09 char (12) Null,"        '"單號
                strTable += " C10 varchar (255) Null,"     '"加項1
                strTable += " C11 varchar (255) Null,"     '"加項2
                strTable += " C12 varchar (255) Null,"     '"扣除條件項目 
                strTable += " C13 varchar (255) Null,"     '"加入條件項目 
                strTable += " C14 double Null,"           '"此筆金額
                strTable += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strTable)

                strTable = " Create Table TBA011PrTickH"
                strTable += " (A01 char (15) ,"               '"發票號碼
                strTable += " A02 nchar (5), "                '"單別
                strTable += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strTable)
                strTable = " Create Table TBA011PrTickX"
                strTable += " (A01 char (15 ),"                '"單號
                strTable += " A02 char (20),"             '"客戶編號
                strTable += " A03 char (1),"              '"送達日
                strTable += " C01 double Null," '"期貨購買金額
                strTable += " C02 char (1) Null," '"是否有當年度續租資料
                strTable += " C03 char (1) Null," '"是否含SPA方案  Y
                strTable += " C04 double Null," '"SPA方案金額
                strTable += " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(strTable)
        End Select
        '發票項目主檔
        sTemp = sb.ToString.Split(ControlChars.Cr) ' 以跳行符號分割字串
        ' All ALTER, UPDATE and CREATE statements run in the order they were appended, so each
        ' column exists before the UPDATE that fills it.
        For j As Integer = 0 To UBound(sTemp) - 1
            DB.objCmd.CommandText = sTemp(j)
            DB.objCmd.ExecuteNonQuery()
        Next
        ' Code 1066 is registered only after the new tables exist and before the version is
        ' stored.
        SubAddTBA003(DB, "1066") ' 發票項目主檔狀態
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Rewrites eight-character C01 values in TBB100 and TBB100AP into slashed form, then adds
    ''' columns to TBB006 and TBB007. The value rewrites are queued in sb and run as one batch
    ''' before the column changes.
    ''' </summary>
    Private Sub Update10194(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim tmpstr As String
        Dim sTemp() As String
        Dim dt As New DataTable
        ' sb collects the per-row UPDATEs from both tables, so it must start empty.
        sb.Clear()
        'TBB100 出租合約單
        tmpstr = " Select A01,C01 from TBB100 where len(rtrim(C01))=8"
        DB.objCmd.CommandText = tmpstr
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(dt)
        Dim C01 As String
        Dim bydate As String
        For I As Integer = 0 To dt.Rows.Count - 1
            bydate = Trim(dt.Rows(I)("C01"))
            ' Characters 0 to 3, 4 to 5 and 6 to 7 are joined with slashes, so text laid out as
            ' YYYYMMDD becomes YYYY/MM/DD.
            bydate = bydate.Substring(0, 4) + "/" + bydate.Substring(4, 2) + "/" + bydate.Substring(6, 2)
            ' Values that do not form a real date fail IsDate, produce no UPDATE, and keep their
            ' original text.
            If IsDate(bydate) Then
                ' The parsed date is reformatted with yyyy/MM/dd through FormatDay, then written
                ' back to the row matched by A01.
                C01 = FormatDay(CDate(bydate), "yyyy/MM/dd")
                tmpstr = "Update TBB100 Set "
                tmpstr += String.Format(" C01={0}", SqlInsert(C01, False))
                tmpstr += String.Format(" where A01={0}", SqlInsert(dt.Rows(I)("A01"), False))
                sb.AppendLine(tmpstr)
            End If
        Next
        ' Reset clears the columns as well as the rows, so the next Fill builds a fresh schema for
        ' TBB100AP.
        dt.Clear()
        dt.Reset()
        'TBB100AP 租借智能租賃單
        tmpstr = " Select A01,C01 from TBB100AP where len(rtrim(C01))=8"
        DB.objCmd.CommandText = tmpstr
        DB.objAdapt.SelectCommand = DB.objCmd
        DB.objAdapt.Fill(dt)
        ' Same conversion as the TBB100 loop, now queuing UPDATEs for TBB100AP.
        For I As Integer = 0 To dt.Rows.Count - 1
            bydate = Trim(dt.Rows(I)("C01"))
            bydate = bydate.Substring(0, 4) + "/" + bydate.Substring(4, 2) + "/" + bydate.Substring(6, 2)
            If IsDate(bydate) Then
                C01 = FormatDay(CDate(bydate), "yyyy/MM/dd")
                tmpstr = "Update TBB100AP Set "
                tmpstr += String.Format(" C01={0}", SqlInsert(C01, False))
                tmpstr += String.Format(" where A01={0}", SqlInsert(dt.Rows(I)("A01"), False))
                sb.AppendLine(tmpstr)
            End If
        Next
        dt.Clear()
        dt.Reset()
        ' If no row in either table qualified, sb is empty and this loop runs nothing.
        sTemp = sb.ToString.Split(ControlChars.Cr) ' 以跳行符號分割字串
        For j As Integer = 0 To UBound(sTemp) - 1
            DB.objCmd.CommandText = sTemp(j)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' Only MSSQL and ACCESS have a branch here. For any other PubDBType, sb stays empty,
        ' nothing is added to TBB006 or TBB007, and the version below is still recorded.
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()

                ' C14 is char(8) in both branches, the same width as the undelimited values
                ' converted above.
                sb.AppendLine("alter table TBB006 add C14 char(8) Null")
                sb.AppendLine("alter table TBB006 add C15 nvarchar(255) Null")
                sb.AppendLine("alter table TBB006 add C16 decimal(16,2) Null")
                sb.AppendLine("Update TBB006 Set C14='',C15='',C16=0")
                sb.AppendLine("alter table TBB007 add C06 decimal(16,2) Null")
                sb.AppendLine("alter table TBB007 add C07 decimal(16,2) Null")
                sb.AppendLine("Update TBB007 Set C06=0,C07=0")
            Case "ACCESS"
                sb.Clear()
                sb.AppendLine("alter table TBB006 add C14 char(8) Null")
                ' The ACCESS branch uses nvarchar for C15 and double for the amount columns.
                sb.AppendLine("alter table TBB006 add C15 nvarchar(255) Null")
                sb.AppendLine("alter table TBB006 add C16 double Null")
                sb.AppendLine("Update TBB006 Set C14='',C15='',C16=0")
                sb.AppendLine("alter table TBB007 add C06 double Null")
                sb.AppendLine("alter table TBB007 add C07 double Null")
                sb.AppendLine("Update TBB007 Set C06=0,C07=0")
        End Select
        sTemp = sb.ToString.Split(ControlChars.Cr) ' 以跳行符號分割字串
        For j As Integer = 0 To UBound(sTemp) - 1
            DB.objCmd.CommandText = sTemp(j)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds C51 to C53 to TBA011 with '' for existing rows, and creates TBA011GRIT and TBA011GRSA.
    ''' </summary>
    Private Sub Update10195(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sTemp() As String
        Dim strTable As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBA011 add C51 char(1) Null")
                sb.AppendLine("alter table TBA011 add C52 char(10) Null")
                sb.AppendLine("alter table TBA011 add C53 char(10) Null")
                sb.AppendLine("Update TBA011 Set C51='',C52='',C53=''")
                ' Both new tables are keyed on A01 plus an int A02 and carry three amount columns.
                ' They differ only in C01, which is 15 characters here and 3 in TBA011GRSA.
                strTable = " Create Table TBA011GRIT"
                strTable += " (A01 char (15),"
                strTable += " A02 int,"
                strTable += " C01 char (15) Null,"
                strTable += " C02 decimal (16,2) Null,"
                strTable += " C03 decimal (16,2) Null,"
                strTable += " C04 decimal (16,2) Null,"
                strTable += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strTable)
                strTable = " Create Table TBA011GRSA"
                strTable += " (A01 char (15),"
                strTable += " A02 int,"
                strTable += " C01 char (3) Null,"
                strTable += " C02 decimal (16,2) Null,"
                strTable += " C03 decimal (16,2) Null,"
                strTable += " C04 decimal (16,2) Null,"
                strTable += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strTable)
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA011 add C51 char(1) Null")
                sb.AppendLine("alter table TBA011 add C52 char(10) Null")
                sb.AppendLine("alter table TBA011 add C53 char(10) Null")
                sb.AppendLine("Update TBA011 Set C51='',C52='',C53=''")
                strTable = " Create Table TBA011GRIT"
                strTable += " (A01 char (15),"
                strTable += " A02 int,"
                strTable += " C01 char (15) Null,"
                strTable += " C02 double Null,"
                strTable += " C03 double Null,"
                strTable += " C04 double Null,"
                strTable += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strTable)
                strTable = " Create Table TBA011GRSA"
                strTable += " (A01 char (15),"
                strTable += " A02 int,"
                strTable += " C01 char (3) Null,"
                strTable += " C02 double Null,"
                strTable += " C03 double Null,"
                strTable += " C04 double Null,"
                strTable += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(strTable)
        End Select
        sTemp = sb.ToString.Split(ControlChars.Cr) ' 以跳行符號分割字串
        For j As Integer = 0 To UBound(sTemp) - 1
            DB.objCmd.CommandText = sTemp(j)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds a char(5) C46 to TBB009, TBB009R and TBB009T, adds C44 and C45 to TBB009R, and creates
    ''' the TBB009AC code table. New columns are set to '' for existing rows.
    ''' </summary>
    Private Sub Update10196(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sTemp() As String
        Dim strTable As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBB009 add C46 char(5) Null")
                sb.AppendLine("Update TBB009 Set C46=''")
                sb.AppendLine("alter table TBB009R add C44 nvarchar(20) Null")
                sb.AppendLine("alter table TBB009R add C45 nchar(20) Null")
                sb.AppendLine("alter table TBB009R add C46 char(5) Null")
                sb.AppendLine("Update TBB009R Set C44='',C45='',C46=''")
                sb.AppendLine("alter table TBB009T add C46 char(5) Null")
                sb.AppendLine("Update TBB009T Set C46=''")
                ' TBB009AC's char(5) key matches the width of the C46 columns added above, which
                ' Update10197 fills with these codes.
                strTable = " Create Table TBB009AC"
                strTable += " (A01 char (5),"
                strTable += " C01 nvarchar (255) Null,"
                strTable += " PRIMARY KEY  (A01))"
                sb.AppendLine(strTable)
            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB009 add C46 char(5) Null")
                sb.AppendLine("Update TBB009 Set C46=''")
                sb.AppendLine("alter table TBB009R add C44 varchar(20) Null")
                sb.AppendLine("alter table TBB009R add C45 char(20) Null")
                sb.AppendLine("alter table TBB009R add C46 char(5) Null")
                sb.AppendLine("Update TBB009R Set C44='',C45='',C46=''")
                sb.AppendLine("alter table TBB009T add C46 char(5) Null")
                sb.AppendLine("Update TBB009T Set C46=''")
                strTable = " Create Table TBB009AC"
                strTable += " (A01 char (5),"
                strTable += " C01 varchar (255) Null,"
                strTable += " PRIMARY KEY  (A01))"
                sb.AppendLine(strTable)
        End Select
        sTemp = sb.ToString.Split(ControlChars.Cr) ' 以跳行符號分割字串
        For j As Integer = 0 To UBound(sTemp) - 1
            DB.objCmd.CommandText = sTemp(j)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Fills TBB009AC with four codes and classifies each existing TBB009 row into one of them
    ''' through C46. C46 in TBB009R and TBB009T is only reset to ''.
    ''' </summary>
    Private Sub Update10197(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sTemp() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' Backfills C37 as C12 + C13 only where C12 is nonzero and C37 is still 0, so rows
                ' that already have a C37 keep their value.
                sb.AppendLine("update tbb009 set c37 = c12+ c13 where c12 <> 0 And c37 = 0 ")
                ' Seeds codes 00001 to 00004 into TBB009AC; the classification below stores these
                ' same codes in TBB009.C46.
                sb.AppendLine("insert into TBB009AC(A01,C01) values('00001','現金')")
                sb.AppendLine("insert into TBB009AC(A01,C01) values('00002','信用卡')")
                sb.AppendLine("insert into TBB009AC(A01,C01) values('00003','應收帳款')")
                sb.AppendLine("insert into TBB009AC(A01,C01) values('00004','儲值抵扣')")
                ' C46 is cleared first, and each rule below touches only rows still '', so the
                ' first matching rule wins and the order of the rules matters.
                sb.AppendLine("update TBB009 set C46=''")
                ' Worked cases: C12 = 100 gives 00002 even though C37 was just set. C12 = 0 with
                ' C37 = 50 gives 00003. C12 = 0, C37 = 0 and C13 = 30 gives 00001. A row matching
                ' none of these but with C25 nonzero gives 00004.
                sb.AppendLine("update TBB009 set C46='00002' where C12 <> 0 and C46=''")
                sb.AppendLine("update TBB009 set C46='00003' where C37 <> 0 and C46=''")
                sb.AppendLine("update TBB009 set C46='00001' where C37 = 0 and C12 =0 and C13 <> 0 and C46=''")
                sb.AppendLine("update TBB009 set C46='00004' where C25 <> 0 and C46=''")
                ' TBB009R and TBB009T get no classification and are left with '' in C46.
                sb.AppendLine("update TBB009R set C46=''")
                sb.AppendLine("update TBB009T set C46=''")
            Case Else
                sb.Clear()
                sb.AppendLine("update tbb009 set c37 = c12+ c13 where c12 <> 0 And c37 = 0 ")
                sb.AppendLine("insert into TBB009AC(A01,C01) values('00001','現金')")
                sb.AppendLine("insert into TBB009AC(A01,C01) values('00002','信用卡')")
                sb.AppendLine("insert into TBB009AC(A01,C01) values('00003','應收帳款')")
                sb.AppendLine("insert into TBB009AC(A01,C01) values('00004','儲值抵扣')")
                sb.AppendLine("update TBB009 set C46=''")
                sb.AppendLine("update TBB009 set C46='00002' where C12 <> 0 and C46=''")
                sb.AppendLine("update TBB009 set C46='00003' where C37 <> 0 and C46=''")
                sb.AppendLine("update TBB009 set C46='00001' where C37 = 0 and C12 =0 and C13 <> 0 and C46=''")
                sb.AppendLine("update TBB009 set C46='00004' where C25 <> 0 and C46=''")
                sb.AppendLine("update TBB009R set C46=''")
                sb.AppendLine("update TBB009T set C46=''")
        End Select
        sTemp = sb.ToString.Split(ControlChars.Cr) ' 以跳行符號分割字串
        For j As Integer = 0 To UBound(sTemp) - 1
            DB.objCmd.CommandText = sTemp(j)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates TBB010F and TBB011F, records the version, then tries to drop two temporary tables.
    ''' </summary>
    Private Sub Update10198(ByRef DB As ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim strTable As String
        Dim sTemp() As String
        ' sb is not cleared in this routine, so it must be empty on entry; each routine above ends
        ' with sb.Clear.
        Select Case PubDBType
            Case "MSSQL"
                strTable = "Create Table TBB010F"
                strTable += " (A01 nchar(12),"
                strTable += " A02 nchar(5) ,"
                strTable += " A03 int,"
                strTable += " A04 int,"
                strTable += " C01 nchar(3) Null,"
                strTable += " C02 nvarchar(50) Null,"
                ' The key spans A01, A02, A03 and A04, so a row is unique only on all four
                ' together.
                strTable += " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(strTable) '出租合約單 租借設備檔
                strTable = "Create Table TBB011F"
                strTable += " (A01 nchar(12),"
                strTable += " A02 nchar(5) ,"
                strTable += " A03 int,"
                strTable += " A04 int,"
                ' TBB011F matches TBB010F except that C01 is 15 characters wide instead of 3.
                strTable += " C01 nchar(15) Null,"
                strTable += " C02 nvarchar(50) Null,"
                strTable += " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(strTable)

            Case Else
                strTable = "Create Table TBB010F"
                strTable += " (A01 char(12),"
                strTable += " A02 char(5) ,"
                strTable += " A03 int,"
                strTable += " A04 int,"
                strTable += " C01 char(3) Null,"
                strTable += " C02 varchar(50) Null,"
                strTable += " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(strTable) '出租合約單 租借設備檔
                strTable = "Create Table TBB011F"
                strTable += " (A01 char(12),"
                strTable += " A02 char(5) ,"
                strTable += " A03 int,"
                strTable += " A04 int,"
                strTable += " C01 char(15) Null,"
                strTable += " C02 varchar(50) Null,"
                strTable += " PRIMARY KEY (A01,A02,A03,A04))"
                sb.AppendLine(strTable)

        End Select
        sTemp = sb.ToString.Split(ControlChars.Cr) ' 以跳行符號分割字串
        For j As Integer = 0 To UBound(sTemp) - 1
            DB.objCmd.CommandText = sTemp(j)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' The drops run after the version has been stored. Any error is caught and ignored, so a
        ' temporary table that is absent does not stop the upgrade. Ft_TableTemp supplies the
        ' actual table name.
        Try
            strTable = " Drop Table " + Ft_TableTemp("TBB012Temp")
            DB.objCmd.CommandText = strTable
            DB.objCmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            strTable = " Drop Table " + Ft_TableTemp("TBB013Temp")
            DB.objCmd.CommandText = strTable
            DB.objCmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' PcnMinDBNo is set last, after both drop attempts, whatever their outcome.
        PcnMinDBNo = bycNo
    End Sub
#End Region
End Module
