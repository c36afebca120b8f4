' Applies a series of numbered database upgrade steps. Each step writes a progress message and
' repaints frmLogImage. It then runs schema or data SQL through DB.objCmd, choosing column types
' by PubDBType ("MSSQL" or anything else). Most steps collect one statement per line in the shared
' sb, split the text at the line breaks and run each piece as its own command. When every
' statement succeeds, the step stamps bycNo into TBA021.C06 and PcnMinDBNo and clears sb. Some
' steps depend on earlier ones: Update10243 uses the TBB009AC.C02 column added by Update10239, and
' Update10244 alters the TBA112 table created by Update10241.
Imports System.Text

Partial Module fun_Update

    '依客戶需求不同加入更新程式
    Private Sub Update10238(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Recomputes stock for step bycNo. It zeroes TBB005.C03, builds a summary table of TBB011L
        ' quantities, calls MLogin.InventoryQty, then runs one TBA151 update through the shared
        ' split-and-execute loop.
        Dim strSQLCmd As String
        Dim ChkArray() As String

        '設定目前工作
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the form at once, so the message shows before the SQL below blocks the
        ' UI thread.
        frmLogImage.Refresh()

        '處理文字
        Select Case PubDBType
            ' Both branches issue the same statements, so the chosen database type does not change
            ' this step.
            Case "MSSQL"
                '修改庫存資料
                '	將庫存數量下為0的商品重新計算其庫存數量，否則其他分店的數量不正確
                strSQLCmd = " Update TBB005 set C03=0"
                ' Every TBB005 row is reset first, including rows that will get no total from the
                ' summary, so none keeps an old C03 value.
                DB.objCmd.CommandText = strSQLCmd
                DB.objCmd.ExecuteNonQuery()
                '	將目前資本庫表的品號/顏色/尺吋/量酧數加總
                strSQLCmd = " Select a.C01 as A01,a.A02,b.C63 as A03,0 as C01,"
                strSQLCmd &= " ' ' as C02,sum(a.C02) as C03,0 as C04,0 as C05 "
                ' SELECT ... INTO creates the table it fills, so the name returned by Ft_TableTemp
                ' must not already exist as a table when this runs.
                strSQLCmd &= " into " & MLogin.Ft_TableTemp("subInventoryQty") & " from TBB011L a"
                strSQLCmd &= " inner join TBB009L b on a.A01=b.A01 and a.A02=b.A02"
                ' The inner join drops TBB011L rows with no TBB009L row on the same A01 and A02.
                ' The filter also drops rows whose TBB009L match has C45 other than '1'.
                strSQLCmd &= " where b.C45='1'"
                strSQLCmd &= " Group by a.C01,a.A02,b.C63"
                DB.objCmd.CommandText = strSQLCmd
                DB.objCmd.ExecuteNonQuery()
                '	更新庫存數量
                MLogin.InventoryQty(DB)
                ' InventoryQty is called only after C03 has been zeroed and the summary table
                ' filled. sb is cleared here so the split loop below runs only the TBA151
                ' statement.
                sb.Clear()
                ' Rows with an empty C07 or a zero C08 get C07='Y' and C08=999. A row with C07='N'
                ' and C08=5 is left unchanged.
                sb.AppendLine("update TBA151 set C07='Y',C08=999 where C07='' or C08=0 ")
            ' Repeats the MSSQL branch statement for statement.
            Case Else
                '修改庫存資料
                '	將庫存數量下為0的商品重新計算其庫存數量，否則其他分店的數量不正確
                strSQLCmd = " Update TBB005 set C03=0"
                DB.objCmd.CommandText = strSQLCmd
                DB.objCmd.ExecuteNonQuery()
                '	將目前資本庫表的品號/顏色/尺吋/量酧數加總
                strSQLCmd = " Select a.C01 as A01,a.A02,b.C63 as A03,0 as C01,"
                strSQLCmd &= " ' ' as C02,sum(a.C02) as C03,0 as C04,0 as C05 "
                strSQLCmd &= " into " & MLogin.Ft_TableTemp("subInventoryQty") & " from TBB011L a"
                strSQLCmd &= " inner join TBB009L b on a.A01=b.A01 and a.A02=b.A02"
                strSQLCmd &= " where b.C45='1'"
                strSQLCmd &= " Group by a.C01,a.A02,b.C63"
                DB.objCmd.CommandText = strSQLCmd
                DB.objCmd.ExecuteNonQuery()
                '	更新庫存數量
                MLogin.InventoryQty(DB)
                sb.Clear()
                sb.AppendLine("update TBA151 set C07='Y',C08=999 where C07='' or C08=0 ")
        End Select

        '处理文字
        ChkArray = sb.ToString.Split(vbCrLf)
        ' AppendLine ends every statement with a line break, so the split leaves one empty element
        ' after the last statement. The UBound - 1 limit skips it. Here one statement gives two
        ' elements, so the loop runs only index 0.
        For ii = 0 To UBound(ChkArray) - 1
            ' Each line is its own command, and the first one that throws stops the loop and
            ' leaves the rest unrun.
            DB.objCmd.CommandText = ChkArray(ii)
            DB.objCmd.ExecuteNonQuery()
        Next

        '執行完刪除
        sb.Clear()
        ' There is no WHERE clause, so every TBA021 row gets C06 = bycNo. Single quotes are
        ' doubled, so 10'1 is written as '10''1'. This line is reached only if no earlier command
        ' threw, which means the version is recorded only after the step fully succeeds.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        ' Leaves sb empty on exit, which later steps that append without clearing first depend on.
        sb.Clear()

        '更新版控資料
        PcnMinDBNo = bycNo
    End Sub


    '依客戶需求不同加入更新程式
    Private Sub Update10239(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Adds expense columns C18–C25 to eight sales and return tables, extra columns to TBB009AC
        ' and T020, and fills them on existing rows. All 81 statements go through the split loop.
        Dim ChkArray() As String

        '設定目前工作
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        '處理文字
        Select Case PubDBType
            ' The MSSQL branch uses nvarchar and decimal(16,2). The other branch uses varchar and
            ' double for the same columns.
            Case "MSSQL"
                ' Clears sb so this step's statements start from an empty text.
                sb.Clear()
                '銷輔料檔--用於紀錄每一筆的費用支出項目
                sb.AppendLine("alter table TBB011L add C18 nvarchar(255) Null")
                sb.AppendLine("alter table TBB011L add C19 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011L add C20 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011L add C21 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011L add C22 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011L add C23 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011L add C24 decimal(16,2) Null")
                sb.AppendLine("alter table TBB011L add C25 decimal(16,2) Null")
                ' The new columns are added as Null, so existing rows would hold NULL. This UPDATE
                ' gives them '' and 0 instead. It runs as a separate command after the ALTERs, so
                ' SQL Server compiles it only once the columns exist.
                sb.AppendLine("Update TBB011L set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                '銷輔料檔--用於紀錄每一筆的費用支出項目
                sb.AppendLine("alter table TBB011LGR add C18 nvarchar(255) Null")
                sb.AppendLine("alter table TBB011LGR add C19 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011LGR add C20 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011LGR add C21 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011LGR add C22 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011LGR add C23 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011LGR add C24 decimal(16,2) Null")
                sb.AppendLine("alter table TBB011LGR add C25 decimal(16,2) Null")
                sb.AppendLine("Update TBB011LGR set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                '銷貨單主檔--用於紀錄費用支出項目
                sb.AppendLine("alter table TBB011 add C18 nvarchar(255) Null")
                sb.AppendLine("alter table TBB011 add C19 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011 add C20 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011 add C21 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011 add C22 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011 add C23 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011 add C24 decimal(16,2) Null")
                sb.AppendLine("alter table TBB011 add C25 decimal(16,2) Null")
                sb.AppendLine("Update TBB011 set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                sb.AppendLine("alter table TBB011GR add C18 nvarchar(255) Null")
                sb.AppendLine("alter table TBB011GR add C19 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011GR add C20 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011GR add C21 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011GR add C22 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011GR add C23 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011GR add C24 decimal(16,2) Null")
                sb.AppendLine("alter table TBB011GR add C25 decimal(16,2) Null")
                sb.AppendLine("Update TBB011GR set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                '進退貨單主檔--用於紀錄費用支出項目
                sb.AppendLine("alter table TBB011R add C18 nvarchar(255) Null")
                sb.AppendLine("alter table TBB011R add C19 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011R add C20 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011R add C21 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011R add C22 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011R add C23 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011R add C24 decimal(16,2) Null")
                sb.AppendLine("alter table TBB011R add C25 decimal(16,2) Null")
                sb.AppendLine("Update TBB011R set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                sb.AppendLine("alter table TBB011RGR add C18 nvarchar(255) Null")
                sb.AppendLine("alter table TBB011RGR add C19 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011RGR add C20 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011RGR add C21 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011RGR add C22 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011RGR add C23 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011RGR add C24 decimal(16,2) Null")
                sb.AppendLine("alter table TBB011RGR add C25 decimal(16,2) Null")
                sb.AppendLine("Update TBB011RGR set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                '銷貨單主檔--用於紀錄費用支出項目
                sb.AppendLine("alter table TBB011D add C18 nvarchar(255) Null")
                sb.AppendLine("alter table TBB011D add C19 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011D add C20 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011D add C21 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011D add C22 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011D add C23 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011D add C24 decimal(16,2) Null")
                sb.AppendLine("alter table TBB011D add C25 decimal(16,2) Null")
                sb.AppendLine("Update TBB011D set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                sb.AppendLine("alter table TBB011GRD add C18 nvarchar(255) Null")
                sb.AppendLine("alter table TBB011GRD add C19 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011GRD add C20 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011GRD add C21 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011GRD add C22 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011GRD add C23 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011GRD add C24 decimal(16,2) Null")
                sb.AppendLine("alter table TBB011GRD add C25 decimal(16,2) Null")
                sb.AppendLine("Update TBB011GRD set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                '客戶關聯帳戶檔
                sb.AppendLine("alter table TBB009AC add C02 char(1) Null")
                sb.AppendLine("alter table TBB009AC add C03 char(1) Null")
                sb.AppendLine("alter table TBB009AC add C04 nvarchar(255) Null")
                sb.AppendLine("alter table TBB009AC add C05 nvarchar(255) Null")
                sb.AppendLine("Update TBB009AC set C02='',C03='',C04='',C05=''")

                '銀行帳戶基本檔
                sb.AppendLine("alter table T020 add C29 nvarchar(255) Null")
                sb.AppendLine("alter table T020 add C30 nvarchar(255) Null")
                sb.AppendLine("alter table T020 add C31 nvarchar(255) Null")
                sb.AppendLine("Update T020 set C29='',C30='',C31=''")
            ' Same tables, columns and fill updates as the MSSQL branch, with varchar and double
            ' types.
            Case Else
                '銷輔料檔--用於紀錄每一筆的費用支出項目
                sb.Clear()
                sb.AppendLine("alter table TBB011L add C18 varchar(255) Null")
                sb.AppendLine("alter table TBB011L add C19 varchar(100) Null")
                sb.AppendLine("alter table TBB011L add C20 varchar(100) Null")
                sb.AppendLine("alter table TBB011L add C21 varchar(100) Null")
                sb.AppendLine("alter table TBB011L add C22 varchar(100) Null")
                sb.AppendLine("alter table TBB011L add C23 varchar(100) Null")
                sb.AppendLine("alter table TBB011L add C24 double Null")
                sb.AppendLine("alter table TBB011L add C25 double Null")
                sb.AppendLine("Update TBB011L set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                '銷輔料檔--用於紀錄每一筆的費用支出項目
                sb.AppendLine("alter table TBB011LGR add C18 varchar(255) Null")
                sb.AppendLine("alter table TBB011LGR add C19 varchar(100) Null")
                sb.AppendLine("alter table TBB011LGR add C20 varchar(100) Null")
                sb.AppendLine("alter table TBB011LGR add C21 varchar(100) Null")
                sb.AppendLine("alter table TBB011LGR add C22 varchar(100) Null")
                sb.AppendLine("alter table TBB011LGR add C23 varchar(100) Null")
                sb.AppendLine("alter table TBB011LGR add C24 double Null")
                sb.AppendLine("alter table TBB011LGR add C25 double Null")
                sb.AppendLine("Update TBB011LGR set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                '銷貨單主檔--用於紀錄費用支出項目
                sb.AppendLine("alter table TBB011 add C18 varchar(255) Null")
                sb.AppendLine("alter table TBB011 add C19 varchar(100) Null")
                sb.AppendLine("alter table TBB011 add C20 varchar(100) Null")
                sb.AppendLine("alter table TBB011 add C21 varchar(100) Null")
                sb.AppendLine("alter table TBB011 add C22 varchar(100) Null")
                sb.AppendLine("alter table TBB011 add C23 varchar(100) Null")
                sb.AppendLine("alter table TBB011 add C24 double Null")
                sb.AppendLine("alter table TBB011 add C25 double Null")
                sb.AppendLine("Update TBB011 set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")


                sb.AppendLine("alter table TBB011GR add C18 varchar(255) Null")
                sb.AppendLine("alter table TBB011GR add C19 varchar(100) Null")
                sb.AppendLine("alter table TBB011GR add C20 varchar(100) Null")
                sb.AppendLine("alter table TBB011GR add C21 varchar(100) Null")
                sb.AppendLine("alter table TBB011GR add C22 varchar(100) Null")
                sb.AppendLine("alter table TBB011GR add C23 varchar(100) Null")
                sb.AppendLine("alter table TBB011GR add C24 double Null")
                sb.AppendLine("alter table TBB011GR add C25 double Null")
                sb.AppendLine("Update TBB011GR set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                '進退貨單主檔--用於紀錄費用支出項目
                sb.AppendLine("alter table TBB011R add C18 varchar(255) Null")
                sb.AppendLine("alter table TBB011R add C19 varchar(100) Null")
                sb.AppendLine("alter table TBB011R add C20 varchar(100) Null")
                sb.AppendLine("alter table TBB011R add C21 varchar(100) Null")
                sb.AppendLine("alter table TBB011R add C22 varchar(100) Null")
                sb.AppendLine("alter table TBB011R add C23 varchar(100) Null")
                sb.AppendLine("alter table TBB011R add C24 double Null")
                sb.AppendLine("alter table TBB011R add C25 double Null")
                sb.AppendLine("Update TBB011R set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

                sb.AppendLine("alter table TBB011RGR add C18 varchar(255) Null")
                sb.AppendLine("alter table TBB011RGR add C19 varchar(100) Null")
                sb.AppendLine("alter table TBB011RGR add C20 varchar(100) Null")
                sb.AppendLine("alter table TBB011RGR add C21 varchar(100) Null")
                sb.AppendLine("alter table TBB011RGR add C22 varchar(100) Null")
                sb.AppendLine("alter table TBB011RGR add C23 varchar(100) Null")
                sb.AppendLine("alter table TBB011RGR add C24 double Null")
                sb.AppendLine("alter table TBB011RGR add C25 double Null")
                sb.AppendLine("Update TBB011RGR set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")


                '銷貨單主檔--用於紀錄費用支出項目
                sb.AppendLine("alter table TBB011D add C18 varchar(255) Null")
                sb.AppendLine("alter table TBB011D add C19 varchar(100) Null")
                sb.AppendLine("alter table TBB011D add C20 varchar(100) Null")
                sb.AppendLine("alter table TBB011D add C21 varchar(100) Null")
                sb.AppendLine("alter table TBB011D add C22 varchar(100) Null")
                sb.AppendLine("alter table TBB011D add C23 varchar(100) Null")
                sb.AppendLine("alter table TBB011D add C24 double Null")
                sb.AppendLine("alter table TBB011D add C25 double Null")
                sb.AppendLine("Update TBB011D set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")


                sb.AppendLine("alter table TBB011GRD add C18 varchar(255) Null")
                sb.AppendLine("alter table TBB011GRD add C19 varchar(100) Null")
                sb.AppendLine("alter table TBB011GRD add C20 varchar(100) Null")
                sb.AppendLine("alter table TBB011GRD add C21 varchar(100) Null")
                sb.AppendLine("alter table TBB011GRD add C22 varchar(100) Null")
                sb.AppendLine("alter table TBB011GRD add C23 varchar(100) Null")
                sb.AppendLine("alter table TBB011GRD add C24 double Null")
                sb.AppendLine("alter table TBB011GRD add C25 double Null")
                sb.AppendLine("Update TBB011GRD set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")


                '客戶關聯帳戶檔
                sb.AppendLine("alter table TBB009AC add C02 char(1) Null")
                sb.AppendLine("alter table TBB009AC add C03 char(1) Null")
                sb.AppendLine("alter table TBB009AC add C04 varchar(255) Null")
                sb.AppendLine("alter table TBB009AC add C05 varchar(255) Null")
                sb.AppendLine("Update TBB009AC set C02='',C03='',C04='',C05=''")

                '銀行帳戶基本檔
                sb.AppendLine("alter table T020 add C29 varchar(255) Null")
                sb.AppendLine("alter table T020 add C30 varchar(255) Null")
                sb.AppendLine("alter table T020 add C31 varchar(255) Null")
                sb.AppendLine("Update T020 set C29='',C30='',C31=''")
        End Select

        '处理文字
        ChkArray = sb.ToString.Split(vbCrLf)
        ' 81 statements give 82 elements after the split, so the loop runs indexes 0 to 80.
        For ii = 0 To UBound(ChkArray) - 1
            DB.objCmd.CommandText = ChkArray(ii)
            DB.objCmd.ExecuteNonQuery()
        Next

        '執行完刪除
        sb.Clear()
        ' Marks step bycNo as done in TBA021 only after all 81 statements have succeeded.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        '更新版控資料
        PcnMinDBNo = bycNo
    End Sub

    '依客戶需求不同加入更新程式
    Private Sub Update10240(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Adds columns C18–C25 to TBB011T and fills them on existing rows.
        Dim ChkArray() As String

        '設定目前工作
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        '處理文字
        Select Case PubDBType
            Case "MSSQL"
                '问题：调出配送单会发现之前新增的附卡資料都不見了，预防未来开发新增欄位调出资料来不来。
                sb.AppendLine("alter table TBB011T add C18 nvarchar(255) Null")
                sb.AppendLine("alter table TBB011T add C19 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011T add C20 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011T add C21 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011T add C22 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011T add C23 nvarchar(100) Null")
                sb.AppendLine("alter table TBB011T add C24 decimal(16,2) Null")
                sb.AppendLine("alter table TBB011T add C25 decimal(16,2) Null")
                sb.AppendLine("Update TBB011T set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")

            ' Unlike Update10239's non-MSSQL branch, C24 and C25 here are declared decimal(16,2),
            ' not double.
            Case Else
                sb.AppendLine("alter table TBB011T add C18 varchar(255) Null")
                sb.AppendLine("alter table TBB011T add C19 varchar(100) Null")
                sb.AppendLine("alter table TBB011T add C20 varchar(100) Null")
                sb.AppendLine("alter table TBB011T add C21 varchar(100) Null")
                sb.AppendLine("alter table TBB011T add C22 varchar(100) Null")
                sb.AppendLine("alter table TBB011T add C23 varchar(100) Null")
                sb.AppendLine("alter table TBB011T add C24 decimal(16,2) Null")
                sb.AppendLine("alter table TBB011T add C25 decimal(16,2) Null")
                sb.AppendLine("Update TBB011T set C18='',C19='',C20='',C21='',C22='',C23='',C24=0,C25=0")
        End Select

        '处理文字
        ChkArray = sb.ToString.Split(vbCrLf)
        ' Nine statements split into ten elements, so the loop runs indexes 0 to 8.
        For ii = 0 To UBound(ChkArray) - 1
            DB.objCmd.CommandText = ChkArray(ii)
            DB.objCmd.ExecuteNonQuery()
        Next

        '執行完刪除
        sb.Clear()
        ' Stamps bycNo into every TBA021 row, then clears sb for the next step.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        '更新版控資料
        PcnMinDBNo = bycNo
    End Sub

    '依客戶需求不同加入更新程式
    Private Sub Update10241(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Adds C02 and C03 to TBA013 and TBA014 and creates table TBA112. All of it runs through
        ' the split loop.
        Dim strSQLCmd As String
        Dim ChkArray() As String

        '設定目前工作
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        ' Clears sb before appending, so leftover text from an earlier step cannot run here.
        sb.Clear()

        '處理文字
        Select Case PubDBType
            Case "MSSQL"
                '記事資料檔(針對員工)
                sb.AppendLine("alter table TBA013 add C02 decimal(16,2) Null")
                sb.AppendLine("alter table TBA013 add C03 nvarchar(255) Null")
                sb.AppendLine("Update TBA013 set C02=0,C03=''")
                '記事資料檔(針對經銷商)
                sb.AppendLine("alter table TBA014 add C02 decimal(16,2) Null")
                sb.AppendLine("alter table TBA014 add C03 nvarchar(255) Null")
                sb.AppendLine("Update TBA014 set C02=0,C03=''")
                ' The CREATE TABLE is built in strSQLCmd and appended as a single line. None of
                ' its pieces may contain a line break, or the split would send fragments as
                ' separate commands.
                strSQLCmd = "Create Table TBA112"
                strSQLCmd &= " (A01 char(5),"                    ' 項次
                strSQLCmd &= " C01 nchar(30) Null,"              ' 名稱
                strSQLCmd &= " C02 decimal(16,2) Null,"           ' 排序
                strSQLCmd &= " C03 decimal(16,2) Null,"           ' 毛利比例
                strSQLCmd &= " C04 decimal(16,2) Null,"           ' 加成比例
                strSQLCmd &= " C05 decimal(16,2) Null,"           ' 力度比例
                ' A01 is the key, so inserting two TBA112 rows with the same A01 fails.
                strSQLCmd &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQLCmd)
            ' Same changes with double and varchar/char types. C01 uses char(30) here, not
            ' nchar(30).
            Case Else
                '記事資料檔(針對員工)
                sb.AppendLine("alter table TBA013 add C02 double Null")
                sb.AppendLine("alter table TBA013 add C03 varchar(255) Null")
                sb.AppendLine("Update TBA013 set C02=0,C03=''")
                '記事資料檔(針對經銷商)
                sb.AppendLine("alter table TBA014 add C02 double Null")
                sb.AppendLine("alter table TBA014 add C03 varchar(255) Null")
                sb.AppendLine("Update TBA014 set C02=0,C03=''")
                strSQLCmd = "Create Table TBA112"
                strSQLCmd &= " (A01 char(5),"                    ' 項次
                strSQLCmd &= " C01 char(30) Null,"              ' 名稱
                strSQLCmd &= " C02 double Null,"           ' 排序
                strSQLCmd &= " C03 double Null,"           ' 毛利比例
                strSQLCmd &= " C04 double Null,"           ' 加成比例
                strSQLCmd &= " C05 double Null,"           ' 力度比例
                strSQLCmd &= " PRIMARY KEY (A01))"
                sb.AppendLine(strSQLCmd)
        End Select
        '处理文字
        ChkArray = sb.ToString.Split(vbCrLf)
        ' Seven statements give eight elements, so the loop runs indexes 0 to 6.
        For ii = 0 To UBound(ChkArray) - 1
            DB.objCmd.CommandText = ChkArray(ii)
            DB.objCmd.ExecuteNonQuery()
        Next

        '執行完刪除
        sb.Clear()
        ' Records bycNo in TBA021 after the new table exists.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        '更新版控資料
        PcnMinDBNo = bycNo
    End Sub

    '依客戶需求不同加入更新程式
    Private Sub Update10242(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Runs its SQL directly, with no database-type branch and no split loop, then calls
        ' sub_FlagToCol for six tables in turn.
        Dim strSQLCmd As String

        '设定目前工作
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        '處理文字
        strSQLCmd = "UPDATE TBA011 set C28='Y' WHERE C28 <> 'N'"
        DB.objCmd.CommandText = strSQLCmd
        DB.objCmd.ExecuteNonQuery()

        ' Same rule applied to C29, as a separate command.
        strSQLCmd = "UPDATE TBA011 set C29='Y' WHERE C29 <> 'N'"
        DB.objCmd.CommandText = strSQLCmd
        DB.objCmd.ExecuteNonQuery()

        ' Called once per table in this order, after both TBA011 updates, sharing the same DB
        ' connection.
        sub_FlagToCol(DB, "TBB010L")
        sub_FlagToCol(DB, "TBB011L")
        sub_FlagToCol(DB, "TBB010")
        sub_FlagToCol(DB, "TBB011")
        sub_FlagToCol(DB, "TBB010D")
        sub_FlagToCol(DB, "TBB011D")

        '執行完刪除
        sb.Clear()
        ' sb is used here only for the version stamp, because this step never builds a statement
        ' list.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        '更新版控資料
        PcnMinDBNo = bycNo
    End Sub

    '依客戶需求不同加入更新程式
    Private Sub Update10243(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Sets TBB009AC.C02 for four fixed A01 values. It requires the C02 column that Update10239
        ' adds.
        Dim strSQLCmd As String

        '设定目前工作
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        '处理文字
        strSQLCmd = "update TBB009AC Set C02 ='Y' where A01='00001'"
        DB.objCmd.CommandText = strSQLCmd
        DB.objCmd.ExecuteNonQuery()

        ' Rows '00002' to '00004' get 'N'. Any other row keeps its earlier value, which
        ' Update10239 set to ''.
        strSQLCmd = "update TBB009AC Set C02 ='N' where A01 IN ('00002','00003','00004')"
        DB.objCmd.CommandText = strSQLCmd
        DB.objCmd.ExecuteNonQuery()

        '执行完删除
        sb.Clear()
        ' Records bycNo in TBA021 after both C02 updates succeed.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        '更新版控资料
        PcnMinDBNo = bycNo
    End Sub

    '依客戶需求不同加入更新程式
    Private Sub Update10244(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Creates table TBB011TGR and adds C06–C12 to TBA112, both through the split loop.
        Dim strSQLCmd As String
        Dim ChkArray() As String

        '设定目前工作
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()

        ' Clears sb before the statement list is built.
        sb.Clear()

        '处理文字
        Select Case PubDBType
            Case "MSSQL"
                ' The whole CREATE TABLE is assembled into one line so the split below keeps it as
                ' one command.
                strSQLCmd = " Create Table TBB011TGR"                   '銷貨單資本檔
                strSQLCmd &= " (A01 char (12),"                           ' 銷貨單別+單號
                strSQLCmd &= " A02 char (5),"                             ' 序號
                strSQLCmd &= " A03 int,"                             ' 序號
                strSQLCmd &= " C01 nchar (15) Null,"                      ' 品號
                strSQLCmd &= " C02 decimal (16,2) Null,"                    ' 銷貨數量
                strSQLCmd &= " C03 decimal (16,2) Null,"                    ' 單價
                strSQLCmd &= " C04 decimal (16,2) Null,"                    ' 銷貨金額
                strSQLCmd &= " C05 nchar (12) Null,"                      ' 單別+單號
                strSQLCmd &= " C06 decimal (16,2) Null,"                    ' 項次
                strSQLCmd &= " C07 nchar (20) Null,"                      ' 狀態碼
                strSQLCmd &= " C08 nchar (1) Null,"                       ' 不扣庫存
                strSQLCmd &= " C10 nchar (3) Null,"                       ' 付款方式
                strSQLCmd &= " C11 nvarchar (100) Null,"                   ' 顏色
                strSQLCmd &= " C12 nvarchar (100) Null,"                   ' 尺寸
                strSQLCmd &= " C13 nvarchar (100) Null,"                   ' 批號
                strSQLCmd &= " C14 decimal (16,2) Null,"                    ' 售價
                strSQLCmd &= " C15 decimal (16,2) Null," ' 成本
                strSQLCmd &= " C16 decimal (16,2) Null," ' 折數
                strSQLCmd &= " C17 nchar (12) Null," ' 備註(單別+單號)
                strSQLCmd &= " C18 nvarchar (255) Null,"   '費用2
                strSQLCmd &= " C19 nvarchar (100) Null,"
                strSQLCmd &= " C20 nvarchar (100) Null,"
                strSQLCmd &= " C21 nvarchar (100) Null,"
                strSQLCmd &= " C22 nvarchar (100) Null,"
                strSQLCmd &= " C23 nvarchar (100) Null,"
                strSQLCmd &= " C24 decimal (16,2) Null,"
                strSQLCmd &= " C25 decimal (16,2) Null,"
                ' The key spans A01, A02 and A03, so rows may repeat A01 and A02 as long as A03
                ' differs.
                strSQLCmd &= " PRIMARY KEY  (A01,A02,A03))"        ' 銷貨單別+單號, 序號
                sb.AppendLine(strSQLCmd)

                '配送備貨單增加欄位定義
                sb.AppendLine("alter table TBA112 add C06 char (1) Null")       '異動欄位
                sb.AppendLine("alter table TBA112 add C07 nvarchar(255) Null")       '備註
                sb.AppendLine("alter table TBA112 add C08 char (1) Null")       '轉入銷貨單註記(Y:已轉 N:未轉)
                sb.AppendLine("alter table TBA112 add C09 char(10) Null")     '異動人員代號
                sb.AppendLine("alter table TBA112 add C10 char(10) Null")     '異動日期
                sb.AppendLine("alter table TBA112 add C11 nvarchar(255) Null")     '顯示設定
                sb.AppendLine("alter table TBA112 add C12 nvarchar(255) Null")     '排序
                ' Fills every new TBA112 column with '' on existing rows instead of leaving NULL.
                sb.AppendLine("Update TBA112 set C06='',C07='',C08='',C09='',C10='',C11='',C12=''")
            Case Else
                ' Same table and columns with char/varchar and double types. C17 stays nchar(12)
                ' in this branch too.
                strSQLCmd = " Create Table TBB011TGR"                   '銷貨單資本檔
                strSQLCmd &= " (A01 char (12),"                           ' 銷貨單別+單號
                strSQLCmd &= " A02 char (5),"                             ' 序號
                strSQLCmd &= " A03 int,"                             ' 序號
                strSQLCmd &= " C01 char (15) Null,"                      ' 品號
                strSQLCmd &= " C02 double Null,"                    ' 銷貨數量
                strSQLCmd &= " C03 double Null,"                    ' 單價
                strSQLCmd &= " C04 double Null,"                    ' 銷貨金額
                strSQLCmd &= " C05 char (12) Null,"                      ' 單別+單號
                strSQLCmd &= " C06 double Null,"                    ' 項次
                strSQLCmd &= " C07 char (20) Null,"                      ' 狀態碼
                strSQLCmd &= " C08 char (1) Null,"                       ' 不扣庫存
                strSQLCmd &= " C10 char (3) Null,"                       ' 付款方式
                strSQLCmd &= " C11 varchar (100) Null,"                   ' 顏色
                strSQLCmd &= " C12 varchar (100) Null,"                   ' 尺寸
                strSQLCmd &= " C13 varchar (100) Null,"                   ' 批號
                strSQLCmd &= " C14 double Null," ' 售價
                strSQLCmd &= " C15 double Null," ' 成本
                strSQLCmd &= " C16 double Null," ' 折數
                strSQLCmd &= " C17 nchar (12) Null," ' 備註(單別+單號)
                strSQLCmd &= " C18 varchar (255) Null,"   '費用2
                strSQLCmd &= " C19 varchar (100) Null,"
                strSQLCmd &= " C20 varchar (100) Null,"
                strSQLCmd &= " C21 varchar (100) Null,"
                strSQLCmd &= " C22 varchar (100) Null,"
                strSQLCmd &= " C23 varchar (100) Null,"
                strSQLCmd &= " C24 double Null,"
                strSQLCmd &= " C25 double Null,"
                strSQLCmd &= " PRIMARY KEY  (A01,A02,A03))"        ' 銷貨單別+單號, 序號
                sb.AppendLine(strSQLCmd)

                '配送備貨單增加欄位定義
                sb.AppendLine("alter table TBA112 add C06 char (1) Null")       '異動欄位
                sb.AppendLine("alter table TBA112 add C07 varchar(255) Null")       '備註
                sb.AppendLine("alter table TBA112 add C08 char (1) Null")       '轉入銷貨單註記(Y:已轉 N:未轉)
                sb.AppendLine("alter table TBA112 add C09 char(10) Null")     '異動人員代號
                sb.AppendLine("alter table TBA112 add C10 char(10) Null")     '異動日期
                sb.AppendLine("alter table TBA112 add C11 varchar(255) Null")     '顯示設定
                sb.AppendLine("alter table TBA112 add C12 varchar(255) Null")     '排序
                sb.AppendLine("Update TBA112 set C06='',C07='',C08='',C09='',C10='',C11='',C12=''")

        End Select

        '处理文字
        ChkArray = sb.ToString.Split(vbCrLf)
        ' One CREATE, seven ALTERs and one UPDATE give nine statements and ten elements, so the
        ' loop runs indexes 0 to 8.
        For ii = 0 To UBound(ChkArray) - 1
            DB.objCmd.CommandText = ChkArray(ii)
            DB.objCmd.ExecuteNonQuery()
        Next

        '执行完删除
        sb.Clear()
        ' Records bycNo in TBA021 and, on the next line, empties sb for any step that follows.
        sb.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = sb.ToString()
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()

        '更新版控资料
        PcnMinDBNo = bycNo
    End Sub

End Module
