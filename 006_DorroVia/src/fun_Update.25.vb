' Applies a series of numbered schema and data upgrades to the application database, with one
' private Sub per upgrade number. Each Sub shows its number on the progress form and fills the
' shared module-level StringBuilder sb with SQL statements chosen by PubDBType. The "MSSQL" branch
' mostly uses nvarchar, nchar and decimal types, and the other branch uses varchar, char and
' double. The Sub then splits the text on carriage returns and runs each statement through
' DB.objCmd. Only after every statement has run does it write bycNo into TBA021.C06 and copy it to
' PcnMinDBNo, so a statement that throws leaves the stored number at the previous upgrade. Several
' upgrades build on earlier ones: Update10315 extends the table Update10312 creates, Update10316
' fills it, and Update10318 fills the column Update10314 adds.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Imports Ionic.Zip


Imports System.Math
Imports System.Security.Cryptography
Imports MessagingToolkit.QRCode.Codec

Partial Module fun_Update

    ''' <summary>
    ''' Sums TBB101.C03 per A01 into a temporary table and copies those sums onto TBB100 through
    ''' Ft_Update_Join. It then drops the temporary table, adds fifteen one-character columns C756
    ''' to C770 to TBA001 and sets them to 'B' on every existing row.
    ''' </summary>
    Private Sub Update10310(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Puts the upgrade number into the progress text, and Refresh repaints the form so the
        ' text is visible before the statements below start running.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Dim mySql As String = ""
        ' Both branches build the same statement text in this upgrade.
        Select Case PubDBType
            Case "MSSQL"
                ' sb is shared by every upgrade in the module, so it is cleared first; text left
                ' from an earlier call would otherwise be split and executed again.
                sb.Clear()
                ' Keeps only TBB101 rows with C04='A' whose A01 matches the LIKE prefix, and
                ' stores one summed C02 per A01. SELECT ... INTO creates the table named by
                ' Ft_TableTemp, so that table must not already exist.
                mySql = String.Format("Select A01,sum(C03) as C02 into {0} from TBB101 ", Ft_TableTemp("TBB101_20170120"))
                mySql &= " where C04='A' and A01 like '2017%'"
                mySql &= " Group by A01"
                sb.AppendLine(mySql)
                ' The same Ft_TableTemp argument is used for the create, this join update and the
                ' drop, so all three refer to one table. The clause strings refer to the two
                ' tables as a and b, and the last one restricts the update to rows with C10 and
                ' C12 both zero.
                mySql = Ft_Update_Join("TBB100", Ft_TableTemp("TBB101_20170120"), "a.C02=b.C02", "a.A01=b.A01", "a.C10=0 and a.C12=0")
                sb.AppendLine(mySql)
                mySql = String.Format(" Drop Table {0}", Ft_TableTemp("TBB101_20170120"))
                sb.AppendLine(mySql)
                ' The columns are added as nullable so the ALTER works on a table that already
                ' holds rows; the Update further down then gives those rows a value.
                sb.AppendLine("alter table TBA001 add C756 char(1) Null")
                sb.AppendLine("alter table TBA001 add C757 char(1) Null")
                sb.AppendLine("alter table TBA001 add C758 char(1) Null")
                sb.AppendLine("alter table TBA001 add C759 char(1) Null")
                sb.AppendLine("alter table TBA001 add C760 char(1) Null")
                sb.AppendLine("alter table TBA001 add C761 char(1) Null")
                sb.AppendLine("alter table TBA001 add C762 char(1) Null")
                sb.AppendLine("alter table TBA001 add C763 char(1) Null")
                sb.AppendLine("alter table TBA001 add C764 char(1) Null")
                sb.AppendLine("alter table TBA001 add C765 char(1) Null")
                sb.AppendLine("alter table TBA001 add C766 char(1) Null")
                sb.AppendLine("alter table TBA001 add C767 char(1) Null")
                sb.AppendLine("alter table TBA001 add C768 char(1) Null")
                sb.AppendLine("alter table TBA001 add C769 char(1) Null")
                sb.AppendLine("alter table TBA001 add C770 char(1) Null")

                ' Runs as its own command after the fifteen ALTER statements, so the new columns
                ' exist when it is parsed. Every existing row ends with 'B' in all fifteen
                ' columns.
                sb.AppendLine("Update TBA001 Set C756='B',C757='B',C758='B',C759='B',C760='B',C761='B',C762='B',C763='B',C764='B',C765='B',C766='B',C767='B',C768='B',C769='B',C770='B'")
            Case Else
                sb.Clear()
                mySql = String.Format("Select A01,sum(C03) as C02 into {0} from TBB101 ", Ft_TableTemp("TBB101_20170120"))
                mySql &= " where C04='A' and A01 like '2017%'"
                mySql &= " Group by A01"
                sb.AppendLine(mySql)
                mySql = Ft_Update_Join("TBB100", Ft_TableTemp("TBB101_20170120"), "a.C02=b.C02", "a.A01=b.A01", "a.C10=0 and a.C12=0")
                sb.AppendLine(mySql)
                mySql = String.Format(" Drop Table {0}", Ft_TableTemp("TBB101_20170120"))
                sb.AppendLine(mySql)
                sb.AppendLine("alter table TBA001 add C756 char(1) Null")
                sb.AppendLine("alter table TBA001 add C757 char(1) Null")
                sb.AppendLine("alter table TBA001 add C758 char(1) Null")
                sb.AppendLine("alter table TBA001 add C759 char(1) Null")
                sb.AppendLine("alter table TBA001 add C760 char(1) Null")
                sb.AppendLine("alter table TBA001 add C761 char(1) Null")
                sb.AppendLine("alter table TBA001 add C762 char(1) Null")
                sb.AppendLine("alter table TBA001 add C763 char(1) Null")
                sb.AppendLine("alter table TBA001 add C764 char(1) Null")
                sb.AppendLine("alter table TBA001 add C765 char(1) Null")
                sb.AppendLine("alter table TBA001 add C766 char(1) Null")
                sb.AppendLine("alter table TBA001 add C767 char(1) Null")
                sb.AppendLine("alter table TBA001 add C768 char(1) Null")
                sb.AppendLine("alter table TBA001 add C769 char(1) Null")
                sb.AppendLine("alter table TBA001 add C770 char(1) Null")

                sb.AppendLine("Update TBA001 Set C756='B',C757='B',C758='B',C759='B',C760='B',C761='B',C762='B',C763='B',C764='B',C765='B',C766='B',C767='B',C768='B',C769='B',C770='B'")
        End Select

        ' AppendLine ends each statement with a carriage return and line feed, so splitting on
        ' vbCr yields one element per statement plus a final element holding only the last line
        ' feed. For statements A, B and C the array is A, LF+B, LF+C, LF with UBound 3, and the
        ' loop runs 0 to 2, skipping the trailing fragment. The leading line feeds are plain
        ' whitespace to SQL. Here the loop runs 19 statements, and no statement may contain a
        ' carriage return of its own, or it would be cut into two commands.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            ' Each statement is sent as a separate command. No exception is caught here, so a
            ' failing statement ends the Sub and no later statement or version stamp runs.
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' The version stamp is written only after the loop has finished. bycNo is concatenated
        ' into the literal, so it must not contain a single quote.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Set last, after the database write has succeeded, so the variable never gets ahead of
        ' TBA021.C06.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBB009AR, keyed by A01, A02 and A03, with two numeric columns: decimal(16,2) on SQL
    ''' Server and double elsewhere. Create Table throws if the table already exists, which skips
    ''' the version stamp.
    ''' </summary>
    Private Sub Update10312(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Dim mySql As String = ""
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                mySql = "  Create Table TBB009AR"
                mySql &= " (A01 char (12),"
                mySql &= " A02 char (5) ,"
                mySql &= " A03 char (5) ,"
                mySql &= " C01 decimal (16,2) Null,"
                mySql &= " C02 decimal (16,2) Null,"
                ' The three key columns have no Null clause and form the primary key, so each
                ' (A01, A02, A03) triple can appear only once. Update10315 appends C03 to C05
                ' after these five columns.
                mySql &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(mySql)

            Case Else
                sb.Clear()
                mySql = "  Create Table TBB009AR"
                mySql &= " (A01 char (12),"
                mySql &= " A02 char (5) ,"
                mySql &= " A03 char (5) ,"
                mySql &= " C01 double Null,"
                mySql &= " C02 double Null,"
                mySql &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(mySql)
        End Select

        ' A single CREATE statement splits into two elements, the statement and the trailing line
        ' feed, so the loop runs once.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBBEMAILX with a twelve-character key A01 and thirteen nullable columns. Text
    ''' columns are nvarchar or nchar on SQL Server and varchar or char elsewhere, with the same
    ''' lengths in both branches.
    ''' </summary>
    Private Sub Update10313(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Dim mySql As String = ""
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                mySql = "  Create Table TBBEMAILX"
                mySql &= " (A01 char (12),"
                mySql &= " C01 char (1) Null,"
                mySql &= " C02 nvarchar (255) Null,"
                mySql &= " C03 nvarchar (255) Null,"
                mySql &= " C04 nvarchar (255) Null,"
                mySql &= " C05 nvarchar (255) Null,"
                mySql &= " C06 nchar (12) Null,"
                mySql &= " C07 nchar (12) Null,"
                mySql &= " C08 nvarchar (255) Null,"
                mySql &= " C09 nvarchar (255) Null,"
                mySql &= " C10 nvarchar (255) Null,"
                mySql &= " C11 nvarchar (255) Null,"
                mySql &= " C12 nchar (1) Null,"
                mySql &= " C13 nchar (1) Null,"
                mySql &= " PRIMARY KEY (A01))"
                sb.AppendLine(mySql)

            Case Else
                sb.Clear()
                mySql = "  Create Table TBBEMAILX"
                mySql &= " (A01 char (12),"
                mySql &= " C01 char (1) Null,"
                mySql &= " C02 varchar (255) Null,"
                mySql &= " C03 varchar (255) Null,"
                mySql &= " C04 varchar (255) Null,"
                mySql &= " C05 varchar (255) Null,"
                mySql &= " C06 char (12) Null,"
                mySql &= " C07 char (12) Null,"
                mySql &= " C08 varchar (255) Null,"
                mySql &= " C09 varchar (255) Null,"
                mySql &= " C10 varchar (255) Null,"
                mySql &= " C11 varchar (255) Null,"
                mySql &= " C12 char (1) Null,"
                mySql &= " C13 char (1) Null,"
                mySql &= " PRIMARY KEY (A01))"
                sb.AppendLine(mySql)
        End Select

        ' One statement plus the trailing fragment, so one command runs before the stamp.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds TBB101.C06 as a five-character nullable column and sets it to an empty string on every
    ''' existing row. Update10318 later selects rows whose C06 is still empty.
    ''' </summary>
    Private Sub Update10314(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBB101 add C06 char(5) Null")
                ' The empty string matters because the a.C06='' filter in Update10318 does not
                ' match Null, so rows left Null would never be filled there.
                sb.AppendLine("Update TBB101 Set C06=''")

            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB101 add C06 char(5) Null")
                sb.AppendLine("Update TBB101 Set C06=''")
        End Select

        ' Two statements here in either branch, the ALTER first so the Update can see the new
        ' column.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds two one-character columns and a 255-character text column to TBB009AR from Update10312,
    ''' then blanks them on existing rows. After this the table's columns run A01, A02, A03, C01,
    ''' C02, C03, C04, C05, which the column-less INSERT in the SQL Server branch of Update10316
    ''' depends on.
    ''' </summary>
    Private Sub Update10315(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("alter table TBB009AR add C03 char(1) Null")
                sb.AppendLine("alter table TBB009AR add C04 char(1) Null")
                sb.AppendLine("alter table TBB009AR add C05 nvarchar(255) Null")
                sb.AppendLine("Update TBB009AR Set C03='',C04='',C05=''")

            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBB009AR add C03 char(1) Null")
                sb.AppendLine("alter table TBB009AR add C04 char(1) Null")
                sb.AppendLine("alter table TBB009AR add C05 varchar(255) Null")
                sb.AppendLine("Update TBB009AR Set C03='',C04='',C05=''")
        End Select

        ' Four statements run in order, three ALTERs and then the Update.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBB009TAR with eight columns and fills TBB009AR from TBB009. It then replaces the
    ''' contents of TBA115 with a single row.
    ''' </summary>
    Private Sub Update10316(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Dim mySql As String = ""
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' Here C03 to C05 are declared without a Null clause, unlike the matching columns
                ' that Update10315 added to TBB009AR.
                mySql = "  Create Table TBB009TAR"
                mySql &= " (A01 char (12),"
                mySql &= " A02 char (5) ,"
                mySql &= " A03 char (5) ,"
                mySql &= " C01 decimal (16,2) Null,"
                mySql &= " C02 decimal (16,2) Null,"
                mySql &= " C03 char (1) ,"
                mySql &= " C04 char (1) ,"
                mySql &= " C05 nvarchar (255) ,"
                mySql &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(mySql)


                ' TBB009 rows whose C46 is '00001' or '00004' are stored under A03 '00003' with
                ' C03 'Y', and rows with C37 equal to zero are skipped. Without a column list, the
                ' eight selected values must match TBB009AR's column order. For example, a row
                ' with C46 '00004', C37 5 becomes (A01, A02, '00003', 5, C38, 'Y', '', '').
                mySql = "Insert into TBB009AR "
                mySql &= " Select A01,A02,'00003',C37 as C01,C38 as C02,'Y','','' from TBB009 where C46 in('00001','00004') and C37<>0"
                sb.AppendLine(mySql)


                ' All other C46 values are kept as A03 with C03 'N', so the two inserts take
                ' disjoint rows. A Null C46 matches neither IN nor NOT IN, so such rows are copied
                ' by neither insert. Example: C46 '00002' with C37 3 gives A03 '00002', C01 3, C03
                ' 'N'.
                mySql = " Insert into TBB009AR"
                mySql &= " Select A01,A02,C46 as A03,C37 as C01,C38 as C02,'N','','' from TBB009 where C46 not in('00001','00004') and C37<>0"
                sb.AppendLine(mySql)


                ' Deleting first means TBA115 holds exactly the one row inserted next, whatever it
                ' contained before.
                mySql = " Delete from TBA115"
                sb.AppendLine(mySql)

                mySql = " Insert into TBA115 (A01,C01,C02,C03,C04,C05,C06,C07)"
                ' The value 10 goes into C04, the column that Update10317 changes to a two-decimal
                ' type.
                mySql &= " Values ('001','箱','','',10,0,'N','N')"
                sb.AppendLine(mySql)

            Case Else
                sb.Clear()
                mySql = "  Create Table TBB009TAR"
                mySql &= " (A01 char (12),"
                mySql &= " A02 char (5) ,"
                mySql &= " A03 char (5) ,"
                mySql &= " C01 decimal (16,2) Null,"
                mySql &= " C02 decimal (16,2) Null,"
                mySql &= " C03 char (1) ,"
                mySql &= " C04 char (1) ,"
                mySql &= " C05 varchar (255) ,"
                mySql &= " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(mySql)


                ' This branch names the eight target columns, so it does not depend on column
                ' order; the SELECT lists match the SQL Server branch.
                mySql = "Insert into TBB009AR(A01,A02,A03,C01,C02,C03,C04,C05) "
                mySql &= " Select A01,A02,'00003',C37 as C01,C38 as C02,'Y','','' from TBB009 where C46 in('00001','00004') and C37<>0"
                sb.AppendLine(mySql)

                mySql = " Insert into TBB009AR(A01,A02,A03,C01,C02,C03,C04,C05) "
                mySql &= " Select A01,A02,C46 as A03,C37 as C01,C38 as C02,'N','','' from TBB009 where C46 not in('00001','00004') and C37<>0"
                sb.AppendLine(mySql)

                mySql = " Delete from TBA115"
                sb.AppendLine(mySql)

                mySql = " Insert into TBA115 (A01,C01,C02,C03,C04,C05,C06,C07)"
                mySql &= " Values ('001','箱','','',10,0,'N','N')"
                sb.AppendLine(mySql)
        End Select

        ' Five statements run in order: create, two inserts, delete, insert.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Changes TBA115.C04 to decimal(10,2) on SQL Server and double elsewhere, then adds a TBB204
    ''' row with A01 '36' and zero values.
    ''' </summary>
    Private Sub Update10317(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Dim mySql As String = ""
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The 10 inserted by Update10316 fits the new type, as 10.00 under decimal(10,2).
                mySql = " ALTER TABLE TBA115 ALTER COLUMN C04 decimal(10,2) Null"
                sb.AppendLine(mySql)

                mySql = "insert into TBB204 (A01,C01,C02,C03) values('36',0,0,'') "
                sb.AppendLine(mySql)

            Case Else
                sb.Clear()
                mySql = " ALTER TABLE TBA115 ALTER COLUMN C04 double Null"
                sb.AppendLine(mySql)

                mySql = "insert into TBB204 (A01,C01,C02,C03) values('36',0,0,'') "
                sb.AppendLine(mySql)
        End Select

        ' Two commands run, the column change before the insert.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Fills TBB101.C06 from TBB009.C46 for rows with C04='A' that are still blank. It uses the
    ''' same mapping as Update10316: '00001' and '00004' become '00003', and other codes are copied
    ''' unchanged.
    ''' </summary>
    Private Sub Update10318(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Dim mySql As String = ""
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' The first pass copies C46 unchanged for codes other than '00001' and '00004';
                ' the clause strings pair a.C01 with b.A01. Example: a matching TBB009 row with
                ' C46 '00002' gives C06 '00002'.
                mySql = Ft_Update_Join("TBB101", "TBB009", "a.C06=b.C46", "a.C01=b.A01", "b.C46 not in('00001','00004') and a.C04='A' and a.C06=''")
                sb.AppendLine(mySql)
                ' The second pass writes the fixed '00003' for codes '00001' and '00004'. Both
                ' passes require a.C06='', and their C46 conditions do not overlap. So a TBB101
                ' row matched by one TBB009 row ends with the same value whichever pass runs
                ' first.
                mySql = Ft_Update_Join("TBB101", "TBB009", "a.C06='00003'", "a.C01=b.A01", "b.C46 in('00001','00004') and a.C04='A' and a.C06=''")
                sb.AppendLine(mySql)

            Case Else
                sb.Clear()
                mySql = Ft_Update_Join("TBB101", "TBB009", "a.C06=b.C46", "a.C01=b.A01", "b.C46 not in('00001','00004') and a.C04='A' and a.C06=''")
                sb.AppendLine(mySql)
                mySql = Ft_Update_Join("TBB101", "TBB009", "a.C06='00003'", "a.C01=b.A01", "b.C46 in('00001','00004') and a.C04='A' and a.C06=''")
                sb.AppendLine(mySql)
        End Select

        ' Two update commands run, in the order appended above.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBBEMAILIN with key A01 and four nullable text columns: two of 255 characters and
    ''' two of one character. sb is cleared once before the Select because both branches only append
    ''' to it.
    ''' </summary>
    Private Sub Update10319(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Dim mySql As String = ""
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                mySql = " Create Table TBBEMAILIN"
                mySql &= " (A01 char (12),"
                mySql &= " C01 nvarchar (255) Null,"
                mySql &= " C02 nvarchar(255) Null,"
                mySql &= " C03 nvarchar(1) Null,"
                mySql &= " C04 nvarchar(1) Null,"
                mySql &= " PRIMARY KEY (A01))"
                sb.AppendLine(mySql)
            Case Else
                mySql = " Create Table TBBEMAILIN"
                mySql &= " (A01 char (12),"
                mySql &= " C01 varchar (255) Null,"
                mySql &= " C02 varchar(255) Null,"
                mySql &= " C03 varchar(1) Null,"
                mySql &= " C04 varchar(1) Null,"
                mySql &= " PRIMARY KEY (A01))"
                sb.AppendLine(mySql)
        End Select
        ' One CREATE statement, so the loop runs once.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Resets the TBB009AC row with A01 '00000' to fixed values with C02 'N', then changes every
    ''' empty C02 in the table to 'N'.
    ''' </summary>
    Private Sub Update10320(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Dim mySql As String = ""
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' Deleting before inserting makes exactly one '00000' row remain, whatever that
                ' key held before.
                mySql = " Delete from TBB009AC where A01='00000'"
                sb.AppendLine(mySql)
                ' The VALUES list has no column names, so TBB009AC must have six columns in the
                ' order these values are given.
                mySql = " Insert into TBB009AC Values('00000','多種支付','N','','','')"
                sb.AppendLine(mySql)
                ' Runs after the insert; the new row already has C02 'N', so only rows with an
                ' empty C02 change. Null C02 values do not equal '' and stay Null.
                mySql = " Update TBB009AC Set C02='N' where C02=''"
                sb.AppendLine(mySql)
            Case Else
                mySql = " Delete from TBB009AC where A01='00000'"
                sb.AppendLine(mySql)
                mySql = " Insert into TBB009AC Values('00000','多種支付','N','','','')"
                sb.AppendLine(mySql)
                mySql = " Update TBB009AC Set C02='N' where C02=''"
                sb.AppendLine(mySql)
        End Select
        ' Three commands run: delete, insert, update.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds three 255-character columns C32 to C34 to TBA007 and sets them to empty strings on
    ''' existing rows. Both branches use varchar here.
    ''' </summary>
    Private Sub Update10321(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Dim mySql As String = ""
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                mySql = " alter table TBA007 add C32 varchar(255) Null"
                sb.AppendLine(mySql)
                mySql = " alter table TBA007 add C33 varchar(255) Null"
                sb.AppendLine(mySql)
                mySql = " alter table TBA007 add C34 varchar(255) Null"
                sb.AppendLine(mySql)
                mySql = " Update TBA007 Set C32='',C33='',C34=''"
                sb.AppendLine(mySql)
            Case Else
                mySql = " alter table TBA007 add C32 varchar(255) Null"
                sb.AppendLine(mySql)
                mySql = " alter table TBA007 add C33 varchar(255) Null"
                sb.AppendLine(mySql)
                mySql = " alter table TBA007 add C34 varchar(255) Null"
                sb.AppendLine(mySql)
                mySql = " Update TBA007 Set C32='',C33='',C34=''"
                sb.AppendLine(mySql)
        End Select
        ' Four commands run, the three ALTERs first so the Update can see the new columns.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds twenty columns to TBA001WH: fourteen one-character flags C231 to C244 set to 'B', and
    ''' six 255-character texts C245 to C250 set to empty. It then changes the types of text
    ''' columns, and that step differs by branch.
    ''' </summary>
    Private Sub Update10326(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryActSql() As String
        Dim mySql As String = ""
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("alter table TBA001WH add C231 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C232 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C233 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C234 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C235 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C236 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C237 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C238 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C239 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C240 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C241 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C242 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C243 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C244 nchar(1) Null")
                sb.AppendLine("alter table TBA001WH add C245 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C246 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C247 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C248 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C249 nvarchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C250 nvarchar(255) Null")

                ' Runs after all twenty ALTER statements, so every new column exists.
                mySql = " Update TBA001WH Set C231='B',C232='B',C233='B',C234='B',C235='B',C236='B',C237='B',C238='B',C239='B',C240='B',C241='B',C242='B',C243='B',C244='B',C245='',C246='',C247='',C248='',C249='',C250=''"
                sb.AppendLine(mySql)

                ' On SQL Server, seven columns become nvarchar(3000): C03 of TBB009L, TBB009T,
                ' TBB009, TBB009R and TBB009D, plus TBB022.C05 and TBB014.C09.
                mySql = " ALTER TABLE TBB009L ALTER COLUMN C03 nvarchar(3000) Null"
                sb.AppendLine(mySql)
                mySql = " ALTER TABLE TBB009T ALTER COLUMN C03 nvarchar(3000) Null"
                sb.AppendLine(mySql)
                mySql = " ALTER TABLE TBB009 ALTER COLUMN C03 nvarchar(3000) Null"
                sb.AppendLine(mySql)
                mySql = " ALTER TABLE TBB009R ALTER COLUMN C03 nvarchar(3000) Null"
                sb.AppendLine(mySql)
                mySql = " ALTER TABLE TBB009D ALTER COLUMN C03 nvarchar(3000) Null"
                sb.AppendLine(mySql)
                mySql = " ALTER TABLE TBB022 ALTER COLUMN C05 nvarchar(3000) Null"
                sb.AppendLine(mySql)
                mySql = " ALTER TABLE TBB014 ALTER COLUMN C09 nvarchar(3000) Null"
                sb.AppendLine(mySql)
            Case Else

                ' The other branch adds the same twenty columns with char and varchar in place of
                ' nchar and nvarchar.
                sb.AppendLine("alter table TBA001WH add C231 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C232 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C233 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C234 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C235 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C236 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C237 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C238 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C239 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C240 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C241 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C242 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C243 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C244 char(1) Null")
                sb.AppendLine("alter table TBA001WH add C245 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C246 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C247 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C248 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C249 varchar(255) Null")
                sb.AppendLine("alter table TBA001WH add C250 varchar(255) Null")

                mySql = " Update TBA001WH Set C231='B',C232='B',C233='B',C234='B',C235='B',C236='B',C237='B',C238='B',C239='B',C240='B',C241='B',C242='B',C243='B',C244='B',C245='',C246='',C247='',C248='',C249='',C250=''"
                sb.AppendLine(mySql)

                ' The other branch changes only TBB022.C05, to the type named note; the other six
                ' columns widened on SQL Server keep their types here.
                mySql = " ALTER TABLE TBB022 ALTER COLUMN C05 note Null"
                sb.AppendLine(mySql)
        End Select
        ' On SQL Server this splits into 28 statements plus the trailing fragment (20 ALTER, 1
        ' Update, 7 ALTER COLUMN); on the other branch it splits into 22.
        aryActSql = sb.ToString.Split(vbCr)
        For intFor = 0 To UBound(aryActSql) - 1
            DB.objCmd.CommandText = aryActSql(intFor)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

End Module
