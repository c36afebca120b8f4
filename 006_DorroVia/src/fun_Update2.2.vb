' Brings a database up to later schema versions, with one private Sub per version step. Each Sub
' gets an open ClassDB and the version code it installs. It shows that code on frmLogImage and
' builds its statements in a StringBuilder, one per line, with separate text for MSSQL and for any
' other PubDBType. It then splits that text at line breaks and runs each piece through DB.objCmd.
' Only after all of those succeed does it write the code into TBA021.C06 and PcnMinDBNo, so those
' two values record the last step that completed.
Partial Module fun_Update2
    ''' <summary>
    ''' Creates the TBB006RP table. There is no Try block, so an error from any statement leaves the
    ''' Sub before the version stamp, and TBA021 and PcnMinDBNo keep the old code.
    ''' </summary>
    Private Sub Update10527(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '   POS功能相容,,保修50->第四版
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the form at once, because the SQL work that follows runs on this same
        ' thread and would otherwise hold the new text back.
        frmLogImage.Refresh()
        '============================= 
        Dim strSQL As New System.Text.StringBuilder
        Dim SQLt(), stxt As String
        '----------------------------
        stxt = ""
        strSQL.Clear()
        '-------------- 
        Select Case PubDBType
            Case "MSSQL" '服務器類型 MSSQL
                ' Create Table has no existence check, so this step fails on a database that
                ' already holds TBB006RP.
                stxt = "  Create Table TBB006RP"
                stxt = stxt & " (A01 char (5),"
                stxt = stxt & " A02 nchar (26),"
                stxt = stxt & " A03 int,"
                stxt = stxt & " C01 char (10) Null," 'A103
                stxt = stxt & " C02 decimal (16,4) Null," 'A105
                stxt = stxt & " C03 decimal (16,4) Null," 'A106
                stxt = stxt & " C04 decimal (16,4) Null," 'A107
                stxt = stxt & " C05 varchar (30) Null," 'A109
                stxt = stxt & " C06 nvarchar (255) Null," 'A110
                stxt = stxt & " C07 nvarchar (255) Null," 'A111
                stxt = stxt & " C08 varchar (20) Null," 'B01
                stxt = stxt & " C09 varchar (20) Null," 'B01
                stxt = stxt & " C10 char (19) Null," 'B02
                stxt = stxt & " C11 char (19) Null," 'B02
                ' Rows are unique by A01, A02 and A03 taken together, not by any one of them.
                stxt = stxt & " PRIMARY KEY  (A01,A02,A03))"
                strSQL.AppendLine(stxt)
            Case Else
                stxt = "  Create Table TBB006RP"
                stxt = stxt & " (A01 char (5),"
                stxt = stxt & " A02 char (26),"
                stxt = stxt & " A03 int,"
                stxt = stxt & " C01 char (10) Null," 'A103
                stxt = stxt & " C02 double Null," 'A105
                stxt = stxt & " C03 double Null," 'A106
                stxt = stxt & " C04 double Null," 'A107
                stxt = stxt & " C05 varchar (30) Null," 'A109
                stxt = stxt & " C06 varchar (255) Null," 'A110
                stxt = stxt & " C07 varchar (255) Null," 'A111
                stxt = stxt & " C08 varchar (20) Null," 'B01
                stxt = stxt & " C09 varchar (20) Null," 'B01
                stxt = stxt & " C10 char (19) Null," 'B02
                stxt = stxt & " C11 char (19) Null," 'B02
                stxt = stxt & " PRIMARY KEY  (A01,A02,A03))"
                strSQL.AppendLine(stxt)
        End Select
        ' AppendLine ends each statement with a line break, so the split leaves a last element
        ' that holds no statement, and the loop stops at UBound - 1 to skip it. Each statement
        ' must therefore stay on a single line.
        SQLt = strSQL.ToString.Split(vbCrLf)
        For i = 0 To UBound(SQLt) - 1
            DB.objCmd.CommandText = SQLt(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        '=================================================================== 
        strSQL.Clear()
        ' There is no WHERE clause, so every row of TBA021 gets the new code in C06.
        strSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = strSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        '=====================================================================
        strSQL.Clear()
        ' Set last, after the TBA021 write, so it only moves forward once the database records the
        ' same code.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds the same eight columns, C86 to C93, to both TBB009Q and TBB009L, fills them in existing
    ''' rows, and sets TBA001WH.C152 to 'B'.
    ''' </summary>
    Private Sub Update10528(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '   POS功能相容
        '   抬頭與訂單明細 
        '   計算項目與尺寸  
        '   產品依訂金與上樣衍生與人工圖等 
        '   下單後自動換單號
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '============================= 
        Dim strSQL As New System.Text.StringBuilder
        Dim SQLt() As String
        '-------------- 
        strSQL.Clear()
        '-------------- 
        Select Case PubDBType
            Case "MSSQL" '服務器類型 MSSQL
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C86 nvarchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C87 nvarchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C88 nvarchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C89 nvarchar(100) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C90 nvarchar(100) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C91 char(1) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C92 decimal(16,4) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C93 decimal(16,4) null")
                ' Runs as its own command after the eight ALTERs above, so the columns already
                ' exist. It replaces the nulls that existing rows would get with empty text and
                ' zero, and with no WHERE it fills every row.
                strSQL.AppendLine("update TBB009Q set C86='',C87='',C88='',C89='',C90='',C91='',C92=0,C93=0")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C86 nvarchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C87 nvarchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C88 nvarchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C89 nvarchar(100) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C90 nvarchar(100) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C91 char(1) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C92 decimal(16,4) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C93 decimal(16,4) null")
                strSQL.AppendLine("update TBB009L set C86='',C87='',C88='',C89='',C90='',C91='',C92=0,C93=0")
                ' Applies to every row of TBA001WH and overwrites any earlier C152 value.
                strSQL.AppendLine("update TBA001WH set C152='B'")
            Case Else
                ' Same statements as the MSSQL branch, with varchar in place of nvarchar and
                ' double in place of decimal(16,4).
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C86 varchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C87 varchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C88 varchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C89 varchar(100) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C90 varchar(100) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C91 char(1) null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C92 double null")
                strSQL.AppendLine("ALTER TABLE  TBB009Q add C93 double null")
                strSQL.AppendLine("update TBB009Q set C86='',C87='',C88='',C89='',C90='',C91='',C92=0,C93=0")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C86 varchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C87 varchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C88 varchar(200) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C89 varchar(100) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C90 varchar(100) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C91 char(1) null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C92 double null")
                strSQL.AppendLine("ALTER TABLE  TBB009L add C93 double null")
                strSQL.AppendLine("update TBB009L set C86='',C87='',C88='',C89='',C90='',C91='',C92=0,C93=0")
                strSQL.AppendLine("update TBA001WH set C152='B'")
        End Select
        '----------------
        SQLt = strSQL.ToString.Split(vbCrLf)
        ' The 19 lines appended in either branch give 19 commands, run in the order they were
        ' appended, plus the empty last element that is skipped.
        For i = 0 To UBound(SQLt) - 1
            DB.objCmd.CommandText = SQLt(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        '=================================================================== 
        strSQL.Clear()
        ' The version stamp, reached only if all 19 commands above succeeded.
        strSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = strSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        '=====================================================================
        strSQL.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBA103GP, keyed by the single column A01, so each A01 value can appear once.
    ''' </summary>
    Private Sub Update10529(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '   POS功能相容,,保修50->第四版
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '============================= 
        Dim strSQL As New System.Text.StringBuilder
        Dim SQLt(), stxt As String
        '----------------------------
        stxt = ""
        strSQL.Clear()
        '-------------- 
        Select Case PubDBType
            ' Both branches build the same statement, including nchar and nvarchar, so the text
            ' does not change with PubDBType.
            Case "MSSQL" '服務器類型 MSSQL
                stxt = " Create Table TBA103GP"
                stxt = stxt & " (A01 nchar (15),"
                stxt = stxt & " C01 nvarchar (100) Null," '名稱 
                stxt = stxt & " C02 nvarchar (255) Null," '預設說明 
                stxt = stxt & " C03 varchar (100) Null," '來源0
                stxt = stxt & " C04 varchar (100) Null," '來源1
                stxt = stxt & " C05 varchar (100) Null," '來源2
                stxt = stxt & " C06 varchar (100) Null," '來源3
                stxt = stxt & " C07 varchar (100) Null," '來源4
                stxt = stxt & " C08 int Null," '子組數量
                stxt = stxt & " C09 char (1) Null," '單選/複選
                stxt = stxt & " C10 char (10) Null,"
                stxt = stxt & " PRIMARY KEY (A01))"
                strSQL.AppendLine(stxt)
            Case Else
                stxt = " Create Table TBA103GP"
                stxt = stxt & " (A01 nchar (15),"
                stxt = stxt & " C01 nvarchar (100) Null," '名稱 
                stxt = stxt & " C02 nvarchar (255) Null," '預設說明 
                stxt = stxt & " C03 varchar (100) Null," '來源0
                stxt = stxt & " C04 varchar (100) Null," '來源1
                stxt = stxt & " C05 varchar (100) Null," '來源2
                stxt = stxt & " C06 varchar (100) Null," '來源3
                stxt = stxt & " C07 varchar (100) Null," '來源4
                stxt = stxt & " C08 int Null," '子組數量
                stxt = stxt & " C09 char (1) Null," '單選/複選
                stxt = stxt & " C10 char (10) Null,"
                stxt = stxt & " PRIMARY KEY (A01))"
                strSQL.AppendLine(stxt)
        End Select
        ' The split gives one Create Table statement and the skipped empty element.
        SQLt = strSQL.ToString.Split(vbCrLf)
        For i = 0 To UBound(SQLt) - 1
            DB.objCmd.CommandText = SQLt(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        '=================================================================== 
        strSQL.Clear()
        strSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = strSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        '=====================================================================
        strSQL.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Replaces the TBA015 row whose A01 is PuPOS提貨券 with a freshly built one, then sets C09 to 'W'
    ''' in TBA151 rows where it is empty text.
    ''' </summary>
    Private Sub Update10530(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '   POS無需發票
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        '============================= 
        Dim strSQL As New System.Text.StringBuilder
        Dim SQLt() As String, TestL As String, stxt As String
        '-------------- 
        Select Case PubDBType
            Case "MSSQL" '服務器類型 MSSQL
                strSQL.Clear()
                ' Deleting first means that, once both commands succeed, exactly one TBA015 row
                ' carries this code, even if rows with it were already there. The delete puts the
                ' code between quotes directly, while the insert passes it through SqlInsert.
                TestL = " Delete From TBA015 where A01='" & PuPOS提貨券 & "'"
                strSQL.AppendLine(TestL)
                '----------------
                stxt = "A01,C01,C02,C03,C04,C11,"
                stxt &= "C21,C22,C23,"
                stxt &= "C24,C31,C32,C33,C34,C35,C36,C37,C38"
                ' The 18 columns take the 18 values below in the same order. A01 gets PuPOS提貨券,
                ' C01 and C03 get PuPOS提貨券名稱, and C04 gets 'G'. C31 and C32 get Cdays, C33 gets
                ' strUserName, and C35 gets 'Y'. C11 and C34 get empty text, and C02, C21 to C24
                ' and C36 to C38 get 0. A new column needs a value at the matching place.
                TestL = " insert into TBA015 (" & stxt & ") values ("
                TestL &= SqlInsert(PuPOS提貨券, False) & ","
                TestL &= SqlInsert(PuPOS提貨券名稱, False) & ","
                ' Throughout this list SqlInsert gets True as its second argument for the zeros
                ' and False for the text values.
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(PuPOS提貨券名稱, False) & ","
                TestL &= SqlInsert("G", False) & ","
                TestL &= SqlInsert("", False) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(Cdays, False) & ","
                TestL &= SqlInsert(Cdays, False) & ","
                TestL &= SqlInsert(strUserName, False) & ","
                TestL &= SqlInsert("", False) & ","
                TestL &= SqlInsert("Y", False) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(0, True) & ")"
                strSQL.AppendLine(TestL)
                ' Only rows where C09 equals empty text change; rows where C09 is null do not
                ' match = '' and stay as they are.
                strSQL.AppendLine("update TBA151 set C09='W' where C09=''")
            Case Else
                strSQL.Clear()
                TestL = " Delete From TBA015 where A01='" & PuPOS提貨券 & "'"
                strSQL.AppendLine(TestL)
                '----------------
                stxt = "A01,C01,C02,C03,C04,C11,"
                stxt &= "C21,C22,C23,"
                stxt &= "C24,C31,C32,C33,C34,C35,C36,C37,C38"
                TestL = " insert into TBA015 (" & stxt & ") values ("
                TestL &= SqlInsert(PuPOS提貨券, False) & ","
                TestL &= SqlInsert(PuPOS提貨券名稱, False) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(PuPOS提貨券名稱, False) & ","
                TestL &= SqlInsert("G", False) & ","
                TestL &= SqlInsert("", False) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(Cdays, False) & ","
                TestL &= SqlInsert(Cdays, False) & ","
                TestL &= SqlInsert(strUserName, False) & ","
                TestL &= SqlInsert("", False) & ","
                TestL &= SqlInsert("Y", False) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(0, True) & ","
                TestL &= SqlInsert(0, True) & ")"
                strSQL.AppendLine(TestL)
                strSQL.AppendLine("update TBA151 set C09='W' where C09=''")
        End Select
        '----------------
        SQLt = strSQL.ToString.Split(vbCrLf)
        ' Three commands run here, in order: the delete, the insert and the TBA151 update,
        ' followed by the skipped empty element.
        For i = 0 To UBound(SQLt) - 1
            DB.objCmd.CommandText = SQLt(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        '=================================================================== 
        strSQL.Clear()
        ' As in the earlier steps, the stamp comes after the data changes, so a failed delete,
        ' insert or update leaves the old version code in place.
        strSQL.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = strSQL.ToString
        DB.objCmd.ExecuteNonQuery()
        '=====================================================================
        strSQL.Clear()
        ' Updated only after TBA021 holds the same code.
        PcnMinDBNo = bycNo
    End Sub
End Module
