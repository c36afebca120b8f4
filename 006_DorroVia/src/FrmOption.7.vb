' Schema-upgrade steps on the options form that widen key columns of a fixed set of tables to a
' width of 26 characters, each run against the connection held by the ClassDB passed in. Each step
' collects its SQL in a StringBuilder, one statement per line, then splits that text on line
' breaks and executes the pieces one by one through the same command object. The path depends on
' Fun_Days.PubDBType: for "MSSQL" each table's column definitions, primary key and column order go
' to Fun_Days.Fun_SQL_add_col_primarykey, while any other value gets plain ALTER TABLE ... ALTER
' COLUMN statements. The _New variants first call pri_get_uptbcol for each affected table and
' raise an error on failure, which stops the step before any of its collected SQL has run. The
' step for 10274 also writes 26 into TBA001.C730 before touching the tables.
Imports EZTDLL.Fun_DLL
Imports EZTDLL.Fun_FileDll
Imports EZTSlogic.ClassDB
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Text
Imports PrintTools
Imports EZTdwAES.Fun_AES
Imports EZTSlogic.CLS_BaseData
Imports System.Media
Imports System.ComponentModel

Partial Public Class FrmOption

    ''' <summary>
    ''' Widens the 26-character columns of TBA006Item, TBA011 and its dt, dtCu, GRIT and GRSA
    ''' tables. For MSSQL every table is checked with pri_get_uptbcol while its SQL is built, so a
    ''' failing table raises before any schema statement of this method executes; the TBA001 update
    ''' at the top has already run by then. Other database types skip the checks and only receive
    ''' ALTER COLUMN statements.
    ''' </summary>
    Private Sub Update10274_X_New(ByRef DB As EZTSlogic.ClassDB)
        Dim pubSQL As New StringBuilder
        Dim strSqlAry() As String
        Dim strSql As String = ""
        Dim strTbName As String = ""
        Dim strCol As String = ""
        Dim strPrimary As String = ""
        Dim strSel As String = ""
        Dim strErr As String = ""
        ' No WHERE clause, so C730 is set to 26 on every row of TBA001; this statement is executed
        ' at once rather than queued in pubSQL, so it runs ahead of all checks and schema changes
        ' below.
        strSql = "Update TBA001 set C730=26"
        DB.objCmd.CommandText = strSql
        DB.objCmd.ExecuteNonQuery()
        pubSQL.Clear()
        ' Only the exact value "MSSQL" takes the rebuild path; any other PubDBType value,
        ' including an empty one, falls to Case Else.
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                pubSQL.Clear()

                ' Each table block follows the same order: column definitions, primary key, column
                ' list, check, then build and queue the SQL. The column named in the check is the
                ' one declared nchar(26) here, matching the "26" passed to it.
                strTbName = "TBA006Item"
                ' Every definition, the last one included, ends with a comma; the string goes
                ' unchanged to pri_get_uptbcol and Fun_SQL_add_col_primarykey.
                strCol = "[A01] [nchar](12) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](10, 2) NULL,"
                ' Primary key columns as a comma-separated list; both are declared NOT NULL above,
                ' as primary key columns must be.
                strPrimary = "A01,A02"
                ' Same names in the same order as the definitions in strCol;
                ' Fun_SQL_add_col_primarykey receives both lists together.
                strSel = "A01,A02,C01"
                ' Passes the table, the target width "26" and the column to widen three times,
                ' plus the column list, the definitions and strErr to receive a message. A False
                ' result stops the method here.
                If pri_get_uptbcol(strTbName, "26", "A02", "A02", "A02", strSel, strCol, strErr) = False Then
                    ' Err.Description is set before Err.Raise so the raised error carries the text
                    ' returned in strErr; nothing queued in pubSQL has run at this point, since
                    ' execution only starts after the Select.
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                ' The returned SQL is appended with AppendLine, so it ends in a line break, which
                ' the split after the Select needs to separate it from the next table's SQL.
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' TBA011 is the widest table in this step: 56 columns, with A01 as the
                ' 26-character key.
                strTbName = "TBA011"
                strCol = "[A01] [nchar](26) NOT NULL," _
                    & "[C01] [nvarchar](200) NULL," _
                    & "[C03] [nvarchar](30) NULL," _
                    & "[C04] [char](9) NULL," _
                    & "[C05] [decimal](10, 2) NULL," _
                    & "[C06] [decimal](10, 2) NULL," _
                    & "[C07] [nchar](2) NULL," _
                    & "[C09] [decimal](10, 2) NULL," _
                    & "[C10] [decimal](10, 2) NULL," _
                    & "[C17] [nchar](20) NULL," _
                    & "[C22] [nchar](10) NULL," _
                    & "[C23] [nchar](10) NULL," _
                    & "[C24] [nvarchar](32) NULL," _
                    & "[C25] [nvarchar](32) NULL," _
                    & "[C27] [nchar](1) NULL," _
                    & "[C28] [nchar](1) NULL," _
                    & "[C29] [nchar](1) NULL," _
                    & "[C30] [nvarchar](50) NULL," _
                    & "[C31] [nvarchar](50) NULL," _
                    & "[C32] [decimal](10, 2) NULL," _
                    & "[C33] [decimal](10, 2) NULL," _
                    & "[C34] [decimal](10, 2) NULL," _
                    & "[C35] [nchar](10) NULL," _
                    & "[C36] [decimal](16, 2) NULL," _
                    & "[C37] [decimal](16, 2) NULL," _
                    & "[C38] [nvarchar](2000) NULL," _
                    & "[C39] [nvarchar](2000) NULL," _
                    & "[C40] [nvarchar](2000) NULL," _
                    & "[C41] [nchar](8) NULL," _
                    & "[C42] [nvarchar](255) NULL," _
                    & "[C43] [nvarchar](255) NULL," _
                    & "[C44] [nvarchar](255) NULL," _
                    & "[C45] [decimal](16, 2) NULL," _
                    & "[C46] [decimal](16, 2) NULL," _
                    & "[C47] [decimal](16, 2) NULL," _
                    & "[C48] [nchar](1) NULL," _
                    & "[C49] [decimal](16, 2) NULL," _
                    & "[C50] [decimal](16, 2) NULL," _
                    & "[C51] [char](1) NULL," _
                    & "[C52] [char](10) NULL," _
                    & "[C53] [char](10) NULL," _
                    & "[C54] [char](1) NULL," _
                    & "[C55] [char](1) NULL," _
                    & "[C56] [char](1) NULL," _
                    & "[C57] [char](1) NULL,"
                ' The list continues with &= appends to the same string; the order of these
                ' definitions must stay in step with strSel below.
                strCol &= "[C58] [char](3) NULL,"
                strCol &= "[C59] [char](1) NULL,"
                strCol &= "[C60] [char](1) NULL,"
                strCol &= "[C61] [varchar](20) NULL,"
                strCol &= "[C62] [varchar](20) NULL,"
                strCol &= "[C63] [char](19) NULL,"
                strCol &= "[C64] [char](19) NULL,"
                strCol &= "[C65] [nvarchar](255) NULL,"
                strCol &= "[C66] [nvarchar](255) NULL,"
                strCol &= "[C67] [nvarchar](255) NULL,"
                strCol &= "[C68] [varchar](20) NULL,"
                strPrimary = "A01"
                ' Each piece but the last ends with a comma so the joined list has no empty entry;
                ' together they name the same 56 columns as strCol, in the same order, A01 first.
                strSel = "A01,C01,C03,C04,C05,C06,C07,C09,C10,C17,C22,C23,C24,C25,C27,C28,C29,C30,"
                strSel &= "C31,C32,C33,C34,C35,C36,C37,C38,C39,C40,C41,C42,C43,C44,C45,C46,C47,C48,C49,C50,"
                strSel &= "C51,C52,C53,C54,C55,C56,C57,C58,C59,C60,"
                strSel &= "C61,C62,C63,C64,C65,C66,C67,C68"
                If pri_get_uptbcol(strTbName, "26", "A01", "A01", "A01", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' TBA011dt and TBA011dtCu share a two-part key with A02 as the 26-character
                ' column; they differ in the width of A01 and the type of C02.
                strTbName = "TBA011dt"
                strCol = "[A01] [nchar](5) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [char](1) NULL,"
                strPrimary = "A01,A02"
                strSel = "A01,A02,C01,C02"
                If pri_get_uptbcol(strTbName, "26", "A02", "A02", "A02", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBA011dtCu"
                strCol = "[A01] [nchar](12) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nvarchar](500) NULL,"
                strPrimary = "A01,A02"
                strSel = "A01,A02,C01,C02"
                If pri_get_uptbcol(strTbName, "26", "A02", "A02", "A02", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' TBA011GRIT holds two 26-character columns, A01 in the key and C01 outside it.
                strTbName = "TBA011GRIT"
                strCol = "[A01] [nchar](26) NOT NULL," _
                    & "[A02] [int] NOT NULL," _
                    & "[C01] [nchar](26) NULL," _
                    & "[C02] [decimal](16, 2) NULL," _
                    & "[C03] [decimal](16, 2) NULL," _
                    & "[C04] [decimal](16, 2) NULL,"
                strPrimary = "A01,A02"
                strSel = "A01,A02,C01,C02,C03,C04"
                ' Unlike the other checks, the column arguments differ: A01 first, then C01 twice,
                ' matching the two GRIT columns that the Case Else branch alters.
                If pri_get_uptbcol(strTbName, "26", "A01", "C01", "C01", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' TBA011GRSA has the same key shape as GRIT, but its C01 is char(3), so only A01
                ' is named in its check.
                strTbName = "TBA011GRSA"
                strCol = "[A01] [nchar](26) NOT NULL," _
                    & "[A02] [int] NOT NULL," _
                    & "[C01] [char](3) NULL," _
                    & "[C02] [decimal](16, 2) NULL," _
                    & "[C03] [decimal](16, 2) NULL," _
                    & "[C04] [decimal](16, 2) NULL,"
                strPrimary = "A01,A02"
                strSel = "A01,A02,C01,C02,C03,C04"
                If pri_get_uptbcol(strTbName, "26", "A01", "A01", "A01", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)


            ' Non-MSSQL databases keep their existing tables and only have each 26-character
            ' column altered in place; no checks run on this path.
            Case Else
                pubSQL.Clear()
                pubSQL.AppendLine("ALTER TABLE TBA006Item ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011 ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011dt ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011dtCu ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011GRIT ALTER COLUMN A01 char(26)")
                ' GRIT needs two statements because both A01 and C01 are widened, the same pair
                ' named in the MSSQL check above.
                pubSQL.AppendLine("ALTER TABLE TBA011GRIT ALTER COLUMN C01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011GRSA ALTER COLUMN A01 char(26)")

        End Select
        ' AppendLine ends every statement with a line break, so the text splits into one piece per
        ' statement plus a trailing piece after the final break.
        strSqlAry = pubSQL.ToString.Split(vbCrLf)
        ' Stopping at UBound - 1 leaves out that trailing piece. Example: the Case Else branch
        ' queues 7 statements, the split yields 8 pieces with UBound 7, and the loop runs indices
        ' 0 to 6.
        For i As Integer = 0 To UBound(strSqlAry) - 1
            ' The same command object is reused; each statement replaces the previous CommandText
            ' and runs in queue order, so an exception from one statement ends the loop with the
            ' earlier ones already executed.
            DB.objCmd.CommandText = strSqlAry(i)
            DB.objCmd.ExecuteNonQuery()
        Next i
        pubSQL.Clear()
    End Sub

    ''' <summary>
    ''' Queues the widening of the 26-character columns for TBA011Pr and its Add, Cu, TickX, TyX and
    ''' X tables, TBA011ReA, TBA112ITEM, TBB005 and TBB008, then executes them in order. Unlike
    ''' Update10275_X_New it runs no pri_get_uptbcol checks, and it does not touch TBA001.
    ''' </summary>
    Private Sub Update10275_X(ByRef DB As EZTSlogic.ClassDB)
        Dim pubSQL As New StringBuilder
        Dim strSqlAry() As String
        Dim strSql As String = ""
        Dim strTbName As String = ""
        Dim strCol As String = ""
        Dim strPrimary As String = ""
        Dim strSel As String = ""
        pubSQL.Clear()
        ' Same branch rule as the other steps: "MSSQL" rebuilds each table through
        ' Fun_SQL_add_col_primarykey, anything else alters columns in place.
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                pubSQL.Clear()

                ' With no check before it, each table's SQL is built straight from these
                ' definitions, primary key and column list.
                strTbName = "TBA011Pr"
                strCol = "[A01] [nchar](5) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[A03] [nchar](1) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nchar](1) NULL," _
                    & "[C03] [nchar](1) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03"
                ' Queued only; nothing in this branch executes until the loop after End Select.
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' TBA011PrAdd and TBA011ReA have identical definitions: a three-part key with A03
                ' as the 26-character column.
                strTbName = "TBA011PrAdd"
                strCol = "[A01] [nchar](15) NOT NULL," _
                    & "[A02] [nchar](1) NOT NULL," _
                    & "[A03] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nchar](10) NULL," _
                    & "[C03] [nchar](10) NULL," _
                    & "[C04] [nchar](1) NULL," _
                    & "[C05] [nvarchar](50) NULL," _
                    & "[C06] [nvarchar](255) NULL," _
                    & "[C07] [nvarchar](255) NULL," _
                    & "[C08] [decimal](16, 2) NULL," _
                    & "[C09] [decimal](16, 2) NULL," _
                    & "[C10] [decimal](16, 2) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBA011PrCu"
                strCol = "[A01] [nchar](12) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nvarchar](500) NULL,"
                strPrimary = "A01,A02"
                strSel = "A01,A02,C01,C02"
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' TBA011PrTickX uses char for A03, C02 and C03 and decimal(11, 2) amounts, where
                ' TBA011PrX uses nchar and decimal(16, 2).
                strTbName = "TBA011PrTickX"
                strCol = "[A01] [nchar](15) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[A03] [char](1) NOT NULL," _
                    & "[C01] [decimal](11, 2) NULL," _
                    & "[C02] [char](1) NULL," _
                    & "[C03] [char](1) NULL," _
                    & "[C04] [decimal](11, 2) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04"
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' TBA011PrTyX is the one table in this step with no 26-character column in its
                ' definitions; its key A01 is nchar(15).
                strTbName = "TBA011PrTyX"
                strCol = "[A01] [nchar](15) NOT NULL," _
                    & "[C01] [nvarchar](100) NULL," _
                    & "[C02] [decimal](16, 2) NULL," _
                    & "[C03] [decimal](16, 2) NULL," _
                    & "[C04] [decimal](16, 2) NULL," _
                    & "[C05] [nvarchar](50) NULL," _
                    & "[C06] [nvarchar](50) NULL," _
                    & "[C07] [nvarchar](150) NULL," _
                    & "[C08] [nvarchar](255) NULL,"
                strPrimary = "A01"
                strSel = "A01,C01,C02,C03,C04,C05,C06,C07,C08"
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBA011PrX"
                strCol = "[A01] [nchar](15) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[A03] [nchar](1) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nchar](1) NULL," _
                    & "[C03] [nchar](1) NULL," _
                    & "[C04] [decimal](16, 2) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04"
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBA011ReA"
                strCol = "[A01] [nchar](15) NOT NULL," _
                    & "[A02] [nchar](1) NOT NULL," _
                    & "[A03] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nchar](10) NULL," _
                    & "[C03] [nchar](10) NULL," _
                    & "[C04] [nchar](1) NULL," _
                    & "[C05] [nvarchar](50) NULL," _
                    & "[C06] [nvarchar](255) NULL," _
                    & "[C07] [nvarchar](255) NULL," _
                    & "[C08] [decimal](16, 2) NULL," _
                    & "[C09] [decimal](16, 2) NULL," _
                    & "[C10] [decimal](16, 2) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' TBA112ITEM consists only of its three key columns, so strCol, strPrimary and
                ' strSel all name A01, A02 and A03.
                strTbName = "TBA112ITEM"
                strCol = "[A01] [char](5) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[A03] [char](1) NOT NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03"
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBB005"
                strCol = "[A01] [nchar](26) NOT NULL," _
                    & "[A02] [nchar](5) NOT NULL," _
                    & "[A03] [nchar](5) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nchar](1) NULL," _
                    & "[C03] [decimal](16, 2) NULL," _
                    & "[C04] [decimal](16, 2) NULL," _
                    & "[C05] [decimal](16, 2) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04,C05"
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' In TBB008 the 26-character column is the last key part, A03, after a 7- and a
                ' 5-character part.
                strTbName = "TBB008"
                strCol = "[A01] [nchar](7) NOT NULL," _
                    & "[A02] [nchar](5) NOT NULL," _
                    & "[A03] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [decimal](16, 2) NULL," _
                    & "[C03] [decimal](16, 2) NULL," _
                    & "[C04] [decimal](16, 2) NULL," _
                    & "[C05] [decimal](16, 2) NULL," _
                    & "[C06] [decimal](16, 2) NULL," _
                    & "[C07] [nchar](1) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07"
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

            ' Thirteen ALTER COLUMN statements; some tables need two because both listed columns
            ' are set to char(26).
            Case Else
                pubSQL.Clear()
                pubSQL.AppendLine("ALTER TABLE TBA011Pr ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrAdd ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrAdd ALTER COLUMN A03 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrCu ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrTickX ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrTyX ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrX ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrX ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011ReA ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011ReA ALTER COLUMN A03 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA112ITEM ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBB005 ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBB008 ALTER COLUMN A03 char(26)")

        End Select
        ' Each appended statement ends in a line break, leaving a trailing piece after the last
        ' one.
        strSqlAry = pubSQL.ToString.Split(vbCrLf)
        ' Example: the Case Else branch queues 13 statements, giving 14 pieces with UBound 13, so
        ' the loop runs indices 0 to 12 and skips the trailing piece.
        For i As Integer = 0 To UBound(strSqlAry) - 1
            DB.objCmd.CommandText = strSqlAry(i)
            DB.objCmd.ExecuteNonQuery()
        Next i
        pubSQL.Clear()
    End Sub
    ''' <summary>
    ''' Same tables and definitions as Update10275_X, but each table with a 26-character column is
    ''' first passed to pri_get_uptbcol, and a failure raises an error before any queued SQL
    ''' executes. TBA011PrTyX has no such column and is queued without a check.
    ''' </summary>
    Private Sub Update10275_X_New(ByRef DB As EZTSlogic.ClassDB)
        Dim pubSQL As New StringBuilder
        Dim strSqlAry() As String
        Dim strSql As String = ""
        Dim strTbName As String = ""
        Dim strCol As String = ""
        Dim strPrimary As String = ""
        Dim strSel As String = ""
        Dim strErr As String = ""

        pubSQL.Clear()
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                pubSQL.Clear()

                strTbName = "TBA011Pr"
                strCol = "[A01] [nchar](5) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[A03] [nchar](1) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nchar](1) NULL," _
                    & "[C03] [nchar](1) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03"
                ' The column named is the one declared nchar(26) above, here A02; for PrAdd, ReA
                ' and TBB008 it is A03, for TBB005 it is A01.
                If pri_get_uptbcol(strTbName, "26", "A02", "A02", "A02", strSel, strCol, strErr) = False Then
                    ' The message from pri_get_uptbcol becomes the raised error's description, and
                    ' the tables after this one are neither checked nor queued.
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBA011PrAdd"
                strCol = "[A01] [nchar](15) NOT NULL," _
                    & "[A02] [nchar](1) NOT NULL," _
                    & "[A03] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nchar](10) NULL," _
                    & "[C03] [nchar](10) NULL," _
                    & "[C04] [nchar](1) NULL," _
                    & "[C05] [nvarchar](50) NULL," _
                    & "[C06] [nvarchar](255) NULL," _
                    & "[C07] [nvarchar](255) NULL," _
                    & "[C08] [decimal](16, 2) NULL," _
                    & "[C09] [decimal](16, 2) NULL," _
                    & "[C10] [decimal](16, 2) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                ' A03 is the 26-character key part of TBA011PrAdd, so it is the column passed to
                ' the check.
                If pri_get_uptbcol(strTbName, "26", "A03", "A03", "A03", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBA011PrCu"
                strCol = "[A01] [nchar](12) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nvarchar](500) NULL,"
                strPrimary = "A01,A02"
                strSel = "A01,A02,C01,C02"
                If pri_get_uptbcol(strTbName, "26", "A02", "A02", "A02", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBA011PrTickX"
                strCol = "[A01] [nchar](15) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[A03] [char](1) NOT NULL," _
                    & "[C01] [decimal](11, 2) NULL," _
                    & "[C02] [char](1) NULL," _
                    & "[C03] [char](1) NULL," _
                    & "[C04] [decimal](11, 2) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04"
                If pri_get_uptbcol(strTbName, "26", "A02", "A02", "A02", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' No pri_get_uptbcol call precedes this table's SQL; none of its columns is
                ' declared 26 characters wide.
                strTbName = "TBA011PrTyX"
                strCol = "[A01] [nchar](15) NOT NULL," _
                    & "[C01] [nvarchar](100) NULL," _
                    & "[C02] [decimal](16, 2) NULL," _
                    & "[C03] [decimal](16, 2) NULL," _
                    & "[C04] [decimal](16, 2) NULL," _
                    & "[C05] [nvarchar](50) NULL," _
                    & "[C06] [nvarchar](50) NULL," _
                    & "[C07] [nvarchar](150) NULL," _
                    & "[C08] [nvarchar](255) NULL,"
                strPrimary = "A01"
                strSel = "A01,C01,C02,C03,C04,C05,C06,C07,C08"
                ' Queued straight away; a failure in a later check still leaves this SQL
                ' unexecuted, because execution only begins after End Select.
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBA011PrX"
                strCol = "[A01] [nchar](15) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[A03] [nchar](1) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nchar](1) NULL," _
                    & "[C03] [nchar](1) NULL," _
                    & "[C04] [decimal](16, 2) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04"
                If pri_get_uptbcol(strTbName, "26", "A02", "A02", "A02", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBA011ReA"
                strCol = "[A01] [nchar](15) NOT NULL," _
                    & "[A02] [nchar](1) NOT NULL," _
                    & "[A03] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nchar](10) NULL," _
                    & "[C03] [nchar](10) NULL," _
                    & "[C04] [nchar](1) NULL," _
                    & "[C05] [nvarchar](50) NULL," _
                    & "[C06] [nvarchar](255) NULL," _
                    & "[C07] [nvarchar](255) NULL," _
                    & "[C08] [decimal](16, 2) NULL," _
                    & "[C09] [decimal](16, 2) NULL," _
                    & "[C10] [decimal](16, 2) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                If pri_get_uptbcol(strTbName, "26", "A03", "A03", "A03", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                ' TBA112ITEM's check names A02, the middle key part and its only 26-character
                ' column.
                strTbName = "TBA112ITEM"
                strCol = "[A01] [char](5) NOT NULL," _
                    & "[A02] [nchar](26) NOT NULL," _
                    & "[A03] [char](1) NOT NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03"
                If pri_get_uptbcol(strTbName, "26", "A02", "A02", "A02", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBB005"
                strCol = "[A01] [nchar](26) NOT NULL," _
                    & "[A02] [nchar](5) NOT NULL," _
                    & "[A03] [nchar](5) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [nchar](1) NULL," _
                    & "[C03] [decimal](16, 2) NULL," _
                    & "[C04] [decimal](16, 2) NULL," _
                    & "[C05] [decimal](16, 2) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04,C05"
                ' TBB005 keeps its 26-character column first in the key, so A01 is the column
                ' checked.
                If pri_get_uptbcol(strTbName, "26", "A01", "A01", "A01", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

                strTbName = "TBB008"
                strCol = "[A01] [nchar](7) NOT NULL," _
                    & "[A02] [nchar](5) NOT NULL," _
                    & "[A03] [nchar](26) NOT NULL," _
                    & "[C01] [decimal](16, 2) NULL," _
                    & "[C02] [decimal](16, 2) NULL," _
                    & "[C03] [decimal](16, 2) NULL," _
                    & "[C04] [decimal](16, 2) NULL," _
                    & "[C05] [decimal](16, 2) NULL," _
                    & "[C06] [decimal](16, 2) NULL," _
                    & "[C07] [nchar](1) NULL,"
                strPrimary = "A01,A02,A03"
                strSel = "A01,A02,A03,C01,C02,C03,C04,C05,C06,C07"
                ' A03 is TBB008's 26-character column; this is the last table checked before the
                ' queued SQL runs.
                If pri_get_uptbcol(strTbName, "26", "A03", "A03", "A03", strSel, strCol, strErr) = False Then
                    Err.Description = strErr
                    Err.Raise(1)
                End If
                strSql = Fun_Days.Fun_SQL_add_col_primarykey(strTbName, strCol, strPrimary, strSel)
                pubSQL.AppendLine(strSql)

            ' The non-MSSQL path is the same list of ALTER COLUMN statements as in Update10275_X
            ' and performs no checks.
            Case Else
                pubSQL.Clear()
                pubSQL.AppendLine("ALTER TABLE TBA011Pr ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrAdd ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrAdd ALTER COLUMN A03 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrCu ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrTickX ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrTyX ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrX ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011PrX ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011ReA ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA011ReA ALTER COLUMN A03 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBA112ITEM ALTER COLUMN A02 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBB005 ALTER COLUMN A01 char(26)")
                pubSQL.AppendLine("ALTER TABLE TBB008 ALTER COLUMN A03 char(26)")

        End Select
        ' Splitting on line breaks turns the queued text back into separate statements, plus one
        ' trailing piece after the final break.
        strSqlAry = pubSQL.ToString.Split(vbCrLf)
        ' The loop ends at UBound - 1 to skip that trailing piece; each statement reuses DB.objCmd
        ' and runs in the order it was queued.
        For i As Integer = 0 To UBound(strSqlAry) - 1
            DB.objCmd.CommandText = strSqlAry(i)
            DB.objCmd.ExecuteNonQuery()
        Next i
        pubSQL.Clear()
    End Sub

End Class
