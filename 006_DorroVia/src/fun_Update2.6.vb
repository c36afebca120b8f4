' Schema upgrade steps, one per revision number, each bringing the database to the revision passed
' in bycNo. Each step posts a progress message on frmLogImage and collects SQL statements one per
' line in a StringBuilder. It runs them one at a time through DB.objCmd, then writes bycNo into
' TBA021.C06 and into the shared PcnMinDBNo. PubDBType selects between an "MSSQL" branch and a
' branch taken for every other value; where the two differ, it is mostly in column types
' (nchar/nvarchar/decimal versus char/varchar/double). Update10564 alters TBB163, which
' Update10562 creates, so the steps have to be applied in ascending order. The version marker is
' written last, so a statement that throws leaves TBA021 and PcnMinDBNo at the previous revision.
Partial Module fun_Update2
    '10560'
    Private Sub Update10560(ByRef DB As EZTSlogic.ClassDB, bycNo As String)

        ' The label reads "upgrading «bycNo», please wait patiently". Refresh repaints the form
        ' immediately, so the message appears before the synchronous SQL work below begins.
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()

        ' Statements are appended one per line. The split further down relies on the line breaks
        ' that AppendLine adds to separate them, so no single statement may itself contain a line
        ' break.
        Dim cmdText As New System.Text.StringBuilder
        Dim sqls As String()
        Dim sql As String = ""

        cmdText.Clear()

        ' "MSSQL" takes the first branch and any other PubDBType falls to Case Else. In this
        ' revision the two branches build the same statements except for the name given to account
        ' 9999.
        Select Case PubDBType
            Case "MSSQL"
                ' Fills C08 with what SqlInsert returns for "10010", on each TBB100 row whose C08
                ' (passed through Ft_IIF_Isnull with '' as the second argument) compares equal to
                ' ''. Rows whose C08 already holds another value are not touched.
                sql = "Update TBB100 set"
                sql += String.Format(" C08={0}", SqlInsert("10010", False))
                sql += " where " + Ft_IIF_Isnull("C08", "''") + " =''"
                cmdText.AppendLine(sql)

                ' Same back-fill of C08, applied to TBB100AP.
                sql = "Update TBB100AP set"
                sql += String.Format(" C08={0}", SqlInsert("10010", False))
                sql += " where " + Ft_IIF_Isnull("C08", "''") + " =''"
                cmdText.AppendLine(sql)

                ' TBA139 is emptied and reloaded, so running this again leaves exactly the nine
                ' rows below and discards any rows added or edited since. The inserts give no
                ' column list, so they depend on TBA139 having two columns in this order.
                cmdText.AppendLine(" Delete from TBA139")
                ' Codes '1' to '9' are named: assets, liabilities, owner's equity, operating
                ' revenue, operating cost, operating expenses, non-operating income and expense,
                ' income tax, extraordinary gains and losses.
                cmdText.AppendLine("	Insert into TBA139 values('1','資產')")
                cmdText.AppendLine("	Insert into TBA139 values('2','負債')")
                cmdText.AppendLine("	Insert into TBA139 values('3','業主權益')")
                cmdText.AppendLine("	Insert into TBA139 values('4','營業收入')")
                cmdText.AppendLine("	Insert into TBA139 values('5','營業成本')")
                cmdText.AppendLine("	Insert into TBA139 values('6','營業費用')")
                cmdText.AppendLine("	Insert into TBA139 values('7','營業外收支')")
                cmdText.AppendLine("	Insert into TBA139 values('8','所得稅')	")
                cmdText.AppendLine("	Insert into TBA139 values('9','非常損益')")

                ' TBA140 is replaced wholesale with 43 rows. The first value is a four-digit code
                ' whose leading digit equals the third value, a TBA139 code. For example, '2194'
                ' is filed under '2' and '9999' under '9'.
                cmdText.AppendLine(" Delete from TBA140")
                cmdText.AppendLine(" Insert into TBA140 values('1101','現金','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('1102','零用金','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('1112','銀行存款','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('1121','應收票據','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('1123','應收帳款','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('1194','進項稅額','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2001','預收儲值','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2101','回數券','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2121','應付票據','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2122','應付帳款','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2194','銷項稅額','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2251','預收訂金','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('3100','資本','3','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('3102','累積盈虧','3','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('3353','本期損益','3','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('4101','銷貨收入','4','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('4102','服務收入','4','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('4120','銷貨退回','4','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('4121','運費收入','4','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('4122','營業折扣','4','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('5101','進貨費用','5','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('5102','其他費用','5','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('5121','進貨退回','5','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('5122','進貨折讓','5','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('5400','進貨折扣','5','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6111','其他費用','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6201','薪資費用','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6204','獎金費用','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6206','租金費用','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6216','郵電費','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6222','資訊設備','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6223','稅捐','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6232','雜項支出','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6262','水電費','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6269','媒體廣告','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6606','手續費','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7110','其他收入','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7201','利息收入','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7401','其他損失','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7402','其他支出','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7415','儲值回饋','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7416','消費回饋','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('9999','暫時科目','9','B','B','B')")

                ' Assigns TBA140 codes to the TBA001M columns C821–C835 and C851–C860: C821 gets
                ' '4101' and C832 gets '1123', while C855 and C860 become ''. With no WHERE
                ' clause, every TBA001M row receives the same values. Every code written here is
                ' one of the rows loaded into TBA140 just above.
                cmdText.AppendLine(" Update TBA001M Set C821='4101',C822='2194',C823='2001',C824='2101',C825='7415'")
                cmdText.AppendLine(" Update TBA001M Set C826='7416',C827='2251',C828='4120',C829='4102',C830='4121'")
                cmdText.AppendLine(" Update TBA001M Set C831='4122',C832='1123',C833='2122',C834='5101',C835='5102'")
                cmdText.AppendLine(" Update TBA001M Set C851='1194',C852='5400',C853='5121',C854='5122',C855=''")
                cmdText.AppendLine(" Update TBA001M Set C856='6111',C857='7110',C858='1121',C859='2121',C860=''")

            ' Same statements as the "MSSQL" branch; only the name stored for account 9999
            ' differs.
            Case Else
                sql = "Update TBB100 set"
                sql += String.Format(" C08={0}", SqlInsert("10010", False))
                sql += " where " + Ft_IIF_Isnull("C08", "''") + " =''"
                cmdText.AppendLine(sql)

                sql = "Update TBB100AP set"
                sql += String.Format(" C08={0}", SqlInsert("10010", False))
                sql += " where " + Ft_IIF_Isnull("C08", "''") + " =''"
                cmdText.AppendLine(sql)

                cmdText.AppendLine(" Delete from TBA139")
                cmdText.AppendLine("	Insert into TBA139 values('1','資產')")
                cmdText.AppendLine("	Insert into TBA139 values('2','負債')")
                cmdText.AppendLine("	Insert into TBA139 values('3','業主權益')")
                cmdText.AppendLine("	Insert into TBA139 values('4','營業收入')")
                cmdText.AppendLine("	Insert into TBA139 values('5','營業成本')")
                cmdText.AppendLine("	Insert into TBA139 values('6','營業費用')")
                cmdText.AppendLine("	Insert into TBA139 values('7','營業外收支')")
                cmdText.AppendLine("	Insert into TBA139 values('8','所得稅')	")
                cmdText.AppendLine("	Insert into TBA139 values('9','非常損益')")

                cmdText.AppendLine(" Delete from TBA140")
                cmdText.AppendLine(" Insert into TBA140 values('1101','現金','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('1102','零用金','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('1112','銀行存款','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('1121','應收票據','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('1123','應收帳款','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('1194','進項稅額','1','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2001','預收儲值','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2101','回數券','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2121','應付票據','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2122','應付帳款','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2194','銷項稅額','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('2251','預收訂金','2','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('3100','資本','3','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('3102','累積盈虧','3','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('3353','本期損益','3','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('4101','銷貨收入','4','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('4102','服務收入','4','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('4120','銷貨退回','4','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('4121','運費收入','4','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('4122','營業折扣','4','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('5101','進貨費用','5','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('5102','其他費用','5','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('5121','進貨退回','5','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('5122','進貨折讓','5','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('5400','進貨折扣','5','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6111','其他費用','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6201','薪資費用','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6204','獎金費用','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6206','租金費用','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6216','郵電費','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6222','資訊設備','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6223','稅捐','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6232','雜項支出','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6262','水電費','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6269','媒體廣告','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('6606','手續費','6','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7110','其他收入','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7201','利息收入','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7401','其他損失','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7402','其他支出','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7415','儲值回饋','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('7416','消費回饋','7','B','B','B')")
                cmdText.AppendLine(" Insert into TBA140 values('9999','暫時項目','9','B','B','B')")

                cmdText.AppendLine(" Update TBA001M Set C821='4101',C822='2194',C823='2001',C824='2101',C825='7415'")
                cmdText.AppendLine(" Update TBA001M Set C826='7416',C827='2251',C828='4120',C829='4102',C830='4121'")
                cmdText.AppendLine(" Update TBA001M Set C831='4122',C832='1123',C833='2122',C834='5101',C835='5102'")
                cmdText.AppendLine(" Update TBA001M Set C851='1194',C852='5400',C853='5121',C854='5122',C855=''")
                cmdText.AppendLine(" Update TBA001M Set C856='6111',C857='7110',C858='1121',C859='2121',C860=''")

        End Select

        ' Splitting at the line breaks yields one statement per element. AppendLine also ends the
        ' last statement with a line break, so the final element holds no statement, which is why
        ' the loop stops at UBound(sqls) - 1. Each statement runs as its own command, so one that
        ' throws ends the sub after the earlier ones have already been sent.
        sqls = cmdText.ToString.Split(vbCrLf)
        For i = 0 To UBound(sqls) - 1
            DB.objCmd.CommandText = sqls(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        'TBA021 Old SoftVersion
        cmdText.Clear()
        ' Writes bycNo into C06 of every TBA021 row. Doubling any single quote keeps the value
        ' inside the literal, so O'K is written as 'O''K'. This is reached only after every
        ' statement above has run without an exception.
        cmdText.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = cmdText.ToString
        DB.objCmd.ExecuteNonQuery()

        cmdText.Clear()
        ' PcnMinDBNo, shared at module level, now holds the same revision just stored in TBA021.
        PcnMinDBNo = bycNo

    End Sub

    '10561'
    Private Sub Update10561(ByRef DB As EZTSlogic.ClassDB, bycNo As String)

        ' Same progress message as the other steps, shown before the table is created.
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim cmdText As New System.Text.StringBuilder
        Dim sqls As String()
        Dim sql As String = ""

        cmdText.Clear()

        ' Both branches build an identical CREATE TABLE for TBA167.
        Select Case PubDBType
            Case "MSSQL"
                ' TBA167 is keyed on the pair (A01, A02), both 26-character fixed-width text. The
                ' whole statement is one line, so the split below produces a single command. If
                ' TBA167 already exists the database rejects the CREATE, the exception leaves this
                ' sub, and TBA021.C06 keeps the previous revision.
                sql = " Create Table TBA167"
                sql += " (A01 char (26 ),"
                sql += " A02 char (26),"
                sql += " C01 decimal (16,4) Null,"
                sql += " C02 decimal (16,4) Null,"
                sql += " C03 nvarchar (250) Null,"
                sql += " C04 varchar (20) Null,"
                sql += " C05 varchar (20) Null,"
                sql += " C06 char (19) Null,"
                sql += " C07 char (19) Null,"
                sql += " C08 nvarchar (250) Null,"
                sql += " C09 decimal (16,4) Null,"
                sql += " C10 int Null,"
                sql += " PRIMARY KEY  (A01,A02))"
                cmdText.AppendLine(sql)

            Case Else
                sql = " Create Table TBA167"
                sql += " (A01 char (26 ),"
                sql += " A02 char (26),"
                sql += " C01 decimal (16,4) Null,"
                sql += " C02 decimal (16,4) Null,"
                sql += " C03 nvarchar (250) Null,"
                sql += " C04 varchar (20) Null,"
                sql += " C05 varchar (20) Null,"
                sql += " C06 char (19) Null,"
                sql += " C07 char (19) Null,"
                sql += " C08 nvarchar (250) Null,"
                sql += " C09 decimal (16,4) Null,"
                sql += " C10 int Null,"
                sql += " PRIMARY KEY  (A01,A02))"
                cmdText.AppendLine(sql)

        End Select


        ' As in Update10560, the last element after the split is the text following the final line
        ' break and is skipped.
        sqls = cmdText.ToString.Split(vbCrLf)
        For i = 0 To UBound(sqls) - 1
            DB.objCmd.CommandText = sqls(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        'TBA021 Old SoftVersion
        cmdText.Clear()
        ' Records revision bycNo once TBA167 has been created.
        cmdText.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = cmdText.ToString
        DB.objCmd.ExecuteNonQuery()

        cmdText.Clear()
        PcnMinDBNo = bycNo

    End Sub

    '10562'
    Private Sub Update10562(ByRef DB As EZTSlogic.ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim cmdText As New System.Text.StringBuilder
        Dim sqls As String()
        Dim sql As String = ""

        cmdText.Clear()

        ' The "MSSQL" branch uses Unicode nchar/nvarchar and decimal(16,4). The other branch
        ' declares the same columns as char/varchar and double, so numeric values there are
        ' floating-point rather than fixed at four decimals.
        Select Case PubDBType
            Case "MSSQL"
                ' TBB163 is keyed on (A01, A02), a 12-character and a 5-character code.
                ' Update10564 later adds C33 and C34 to this table.
                sql = " Create Table TBB163 "
                sql += " (A01 nchar (12), "
                sql += " A02 nchar (5), "
                sql += " C01 nchar (10) Null, "
                sql += " C02 nchar (14) Null, "
                sql += " C05 nvarchar (255) Null, "
                sql += " C06 nchar (1) Null, "
                sql += " C07 decimal (16,4) Null, "
                sql += " C08 nchar (21) Null, "
                sql += " C09 nchar (5) Null, "
                sql += " C10 int Null, "
                sql += " C11 varchar (255) Null, "
                sql += " C12 char (1) Null, "
                sql += " C13 varchar (255) Null, "
                sql += " C14 decimal (16,4) Null, "
                sql += " C15 decimal (16,4) Null, "
                sql += " C16 varchar (20) Null, "
                sql += " C17 varchar (20) Null, "
                sql += " C18 char (19) Null, "
                sql += " C19 char (19) Null, "
                sql += " C20 char (12) Null, "
                sql += " C21 char (12) Null, "
                sql += " C22 char (3) Null, "
                sql += " C23 nvarchar (255) Null, "
                sql += " C24 int Null, "
                sql += " C25 decimal (16,4) Null, "
                sql += " C26 nchar (10) Null, "
                sql += " C27 decimal (16,4) Null, "
                sql += " C28 int Null, "
                sql += " C29 decimal (16,4) Null, "
                sql += " C30 nvarchar (255) Null, "
                sql += " C31 nvarchar (255) Null, "
                sql += " C32 char (5) Null,"
                sql += " PRIMARY KEY  (A01,A02)) "
                cmdText.AppendLine(sql)

                ' TBB164 puts an integer A03 after the same two leading key columns as TBB163, so
                ' several TBB164 rows can share one (A01, A02) pair and differ only by A03.
                sql = "  Create Table TBB164 "
                sql += " (A01 nchar (12), "
                sql += " A02 nchar (5), "
                sql += " A03 int, "
                sql += " C01 nchar (26) Null, "
                sql += " C02 nchar (2) Null, "
                sql += " C03 decimal (16,4) Null, "
                sql += " C04 decimal (16,4) Null, "
                sql += " C05 decimal (16,4) Null, "
                sql += " C06 decimal (16,4) Null, "
                sql += " C07 nvarchar (255) Null, "
                sql += " C08 nvarchar (255) Null, "
                sql += " C09 decimal (16,4) Null, "
                sql += " PRIMARY KEY  (A01,A02,A03)) "
                cmdText.AppendLine(sql)

            Case Else
                sql = " Create Table TBB163 "
                sql += " (A01 char (12), "
                sql += " A02 char (5), "
                sql += " C01 char (10) Null, "
                sql += " C02 char (14) Null, "
                sql += " C05 varchar (255) Null, "
                sql += " C06 char (1) Null, "
                sql += " C07 double Null, "
                sql += " C08 char (21) Null, "
                sql += " C09 char (5) Null, "
                sql += " C10 int Null, "
                sql += " C11 varchar (255) Null, "
                sql += " C12 char (1) Null, "
                sql += " C13 varchar (255) Null, "
                sql += " C14 double Null, "
                sql += " C15 double Null, "
                sql += " C16 varchar (20) Null, "
                sql += " C17 varchar (20) Null, "
                sql += " C18 char (19) Null, "
                sql += " C19 char (19) Null, "
                sql += " C20 char (12) Null, "
                sql += " C21 char (12) Null, "
                sql += " C22 char (3) Null, "
                sql += " C23 varchar (255) Null, "
                sql += " C24 int Null, "
                sql += " C25 double Null, "
                sql += " C26 char (10) Null, "
                sql += " C27 double Null, "
                sql += " C28 int Null, "
                sql += " C29 double Null, "
                sql += " C30 varchar (255) Null, "
                sql += " C31 varchar (255) Null, "
                sql += " C32 char (5) Null,"
                sql += " PRIMARY KEY  (A01,A02)) "
                cmdText.AppendLine(sql)

                sql = "  Create Table TBB164 "
                sql += " (A01 char (12), "
                sql += " A02 char (5), "
                sql += " A03 int, "
                sql += " C01 char (26) Null, "
                sql += " C02 char (2) Null, "
                sql += " C03 double Null, "
                sql += " C04 double Null, "
                sql += " C05 double Null, "
                sql += " C06 double Null, "
                sql += " C07 varchar (255) Null, "
                sql += " C08 varchar (255) Null, "
                sql += " C09 double Null, "
                sql += " PRIMARY KEY  (A01,A02,A03)) "
                cmdText.AppendLine(sql)
        End Select

        ' The two CREATE statements run as separate commands, TBB163 first. If TBB164's CREATE
        ' throws, TBB163 remains and the revision is not recorded.
        sqls = cmdText.ToString.Split(vbCrLf)
        For i = 0 To UBound(sqls) - 1
            DB.objCmd.CommandText = sqls(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        'TBA021 Old SoftVersion
        cmdText.Clear()
        ' Records revision bycNo after both tables exist.
        cmdText.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = cmdText.ToString
        DB.objCmd.ExecuteNonQuery()

        cmdText.Clear()
        PcnMinDBNo = bycNo

    End Sub

    '10563'
    Private Sub Update10563(ByRef DB As EZTSlogic.ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim cmdText As New System.Text.StringBuilder
        Dim sqls As String()
        Dim sql As String = ""

        cmdText.Clear()

        Select Case PubDBType
            Case "MSSQL"
                ' TBINVO1D consists only of its two 12-character key columns, so each row is just
                ' a distinct (A01, A02) pair. The other branch declares them as char instead of
                ' nchar.
                sql = " Create Table TBINVO1D "
                sql += " (A01 nchar (12), "
                sql += " A02 nchar (12),"
                sql += " PRIMARY KEY  (A01,A02)) "
                cmdText.AppendLine(sql)

            Case Else
                sql = " Create Table TBINVO1D "
                sql += " (A01 char (12), "
                sql += " A02 char (12),"
                sql += " PRIMARY KEY  (A01,A02)) "
                cmdText.AppendLine(sql)

        End Select


        ' One CREATE, one command.
        sqls = cmdText.ToString.Split(vbCrLf)
        For i = 0 To UBound(sqls) - 1
            DB.objCmd.CommandText = sqls(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        'TBA021 Old SoftVersion
        cmdText.Clear()
        ' Records revision bycNo once TBINVO1D exists.
        cmdText.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = cmdText.ToString
        DB.objCmd.ExecuteNonQuery()

        cmdText.Clear()
        PcnMinDBNo = bycNo

    End Sub

    '10564'
    Private Sub Update10564(ByRef DB As EZTSlogic.ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim cmdText As New System.Text.StringBuilder
        Dim sqls As String()
        Dim sql As String = ""

        cmdText.Clear()

        ' Both branches issue the same twelve statements.
        Select Case PubDBType
            Case "MSSQL"
                ' Adds five columns to TBB014. The ALTERs must run before the Update two lines
                ' down, which names the new columns. Rows that already exist get NULL in an added
                ' column that has no default, and the Update replaces that with '' for the text
                ' columns and 0 for the two decimal columns.
                cmdText.AppendLine("ALTER TABLE TBB014 add C31 char(10) ")
                cmdText.AppendLine("ALTER TABLE TBB014 add C32 char(20) ")
                cmdText.AppendLine("ALTER TABLE TBB014 add C33 varchar(20) ")
                cmdText.AppendLine("ALTER TABLE TBB014 add C34 decimal(16,4) ")
                cmdText.AppendLine("ALTER TABLE TBB014 add C35 decimal(16,4) ")
                sql = "Update TBB014 set C31='',C32='',C33='',C34=0,C35=0"
                cmdText.AppendLine(sql)

                ' TBB018 gets C21 and C22 the same way: add first, then set every row to ''.
                cmdText.AppendLine("ALTER TABLE TBB018 add C21 char(10) ")
                cmdText.AppendLine("ALTER TABLE TBB018 add C22 char(20) ")
                sql = "Update TBB018 set C21='',C22=''"
                cmdText.AppendLine(sql)

                ' These ALTERs target TBB163, which Update10562 creates. On a database where that
                ' step has not run, they throw and the sub stops before the version is recorded,
                ' with the TBB014 and TBB018 changes already sent.
                cmdText.AppendLine("ALTER TABLE TBB163 add C33 char(12) ")
                cmdText.AppendLine("ALTER TABLE TBB163 add C34 char(12) ")
                sql = "Update TBB163 set C33='',C34=''"
                cmdText.AppendLine(sql)

            Case Else
                cmdText.AppendLine("ALTER TABLE TBB014 add C31 char(10) ")
                cmdText.AppendLine("ALTER TABLE TBB014 add C32 char(20) ")
                cmdText.AppendLine("ALTER TABLE TBB014 add C33 varchar(20) ")
                cmdText.AppendLine("ALTER TABLE TBB014 add C34 decimal(16,4) ")
                cmdText.AppendLine("ALTER TABLE TBB014 add C35 decimal(16,4) ")
                sql = "Update TBB014 set C31='',C32='',C33='',C34=0,C35=0"
                cmdText.AppendLine(sql)

                cmdText.AppendLine("ALTER TABLE TBB018 add C21 char(10) ")
                cmdText.AppendLine("ALTER TABLE TBB018 add C22 char(20) ")
                sql = "Update TBB018 set C21='',C22=''"
                cmdText.AppendLine(sql)

                cmdText.AppendLine("ALTER TABLE TBB163 add C33 char(12) ")
                cmdText.AppendLine("ALTER TABLE TBB163 add C34 char(12) ")
                sql = "Update TBB163 set C33='',C34=''"
                cmdText.AppendLine(sql)

        End Select

        ' Five, three and three ALTER-or-UPDATE lines plus the TBB163 update give twelve commands,
        ' run in the order appended.
        sqls = cmdText.ToString.Split(vbCrLf)
        For i = 0 To UBound(sqls) - 1
            DB.objCmd.CommandText = sqls(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        'TBA021 Old SoftVersion
        cmdText.Clear()
        ' Records revision bycNo after all columns are added and filled.
        cmdText.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = cmdText.ToString
        DB.objCmd.ExecuteNonQuery()

        cmdText.Clear()
        PcnMinDBNo = bycNo

    End Sub

    '10565'
    Private Sub Update10565(ByRef DB As EZTSlogic.ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim cmdText As New System.Text.StringBuilder
        Dim sqls As String()
        Dim sql As String = ""
        ' iNo increases in step with i, so iNo * -1 produces the keys -1 through -10, one per
        ' pass.
        Dim iNo As Int32 = 0

        cmdText.Clear()

        Select Case PubDBType
            Case "MSSQL"

                ' Inserts ten placeholder rows into t020. The insert has no column list, so its 31
                ' values must match t020's columns in number and order.
                For i = 1 To 10
                    iNo += 1
                    sql = " insert into t020 Values("
                    ' The first value is the negated counter, e.g. -3 on the third pass. In this
                    ' code SqlInsert gets True with numeric arguments and False with text ones.
                    sql += SqlInsert(iNo * -1, True) & ","
                    ' The second value is fw's result for 保留, followed by a space and the pass
                    ' number, so the ten rows end in " 1" through " 10".
                    sql += SqlInsert(fw("保留") + " " + i.ToString & "", False) & ","
                    sql += "'',0,0,'',0,'','','','',"
                    ' The twelfth value is -1. The remaining values are empty strings and zeros,
                    ' plus a single 'A'.
                    sql += SqlInsert(-1, True) & ","
                    sql += "0,'','','','','A','','','',0,0,0,0,'','','','','','')"
                    cmdText.AppendLine(sql)
                Next


            ' Same ten inserts as the "MSSQL" branch. This branch also carries the TBA001 update
            ' below.
            Case Else
                For i = 1 To 10
                    iNo += 1
                    sql = " insert into t020 Values("
                    sql += SqlInsert(iNo * -1, True) & ","
                    sql += SqlInsert(fw("保留") + " " + i.ToString & "", False) & ","
                    sql += "'',0,0,'',0,'','','','',"
                    sql += SqlInsert(-1, True) & ","
                    sql += "0,'','','','','A','','','',0,0,0,0,'','','','','','')"
                    cmdText.AppendLine(sql)
                Next

                ' Only here, outside "MSSQL", C743 is cleared on every TBA001 row. On MSSQL that
                ' column is left as it was.
                sql = " Update TBA001 Set C743=''"
                cmdText.AppendLine(sql)

        End Select

        ' Ten commands run on MSSQL and eleven elsewhere, each separately, in the order appended.
        sqls = cmdText.ToString.Split(vbCrLf)
        For i = 0 To UBound(sqls) - 1
            DB.objCmd.CommandText = sqls(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        'TBA021 Old SoftVersion
        cmdText.Clear()
        ' Records revision bycNo after the placeholder rows are in place.
        cmdText.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = cmdText.ToString
        DB.objCmd.ExecuteNonQuery()

        cmdText.Clear()
        PcnMinDBNo = bycNo

    End Sub

    '10569'
    Private Sub Update10569(ByRef DB As EZTSlogic.ClassDB, bycNo As String)

        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim cmdText As New System.Text.StringBuilder
        Dim sqls As String()
        Dim sql As String = ""

        cmdText.Clear()

        ' The branches differ only in text type: nvarchar for "MSSQL", varchar otherwise.
        Select Case PubDBType
            Case "MSSQL"
                ' TBA168 is keyed on a single 5-character A01 and has three optional 20-character
                ' text columns.
                sql = " Create Table TBA168"
                sql += " (A01 char (5 ),"
                sql += " C01 nvarchar (20) Null,"
                sql += " C02 nvarchar (20) Null,"
                sql += " C03 nvarchar (20) Null,"
                sql += " PRIMARY KEY  (A01))"
                cmdText.AppendLine(sql)

            Case Else
                sql = " Create Table TBA168"
                sql += " (A01 char (5 ),"
                sql += " C01 varchar (20) Null,"
                sql += " C02 varchar (20) Null,"
                sql += " C03 varchar (20) Null,"
                sql += " PRIMARY KEY  (A01))"
                cmdText.AppendLine(sql)

        End Select


        ' Single CREATE, so the loop runs once.
        sqls = cmdText.ToString.Split(vbCrLf)
        For i = 0 To UBound(sqls) - 1
            DB.objCmd.CommandText = sqls(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        'TBA021 Old SoftVersion
        cmdText.Clear()
        ' Records revision bycNo once TBA168 exists.
        cmdText.AppendLine(" Update TBA021 set C06='" + Replace(bycNo, "'", "''") + "'")
        DB.objCmd.CommandText = cmdText.ToString
        DB.objCmd.ExecuteNonQuery()

        cmdText.Clear()
        ' Leaves PcnMinDBNo at the revision this step just wrote into TBA021.
        PcnMinDBNo = bycNo

    End Sub
End Module
