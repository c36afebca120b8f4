' Database upgrade steps: each private sub takes the open DB object and an upgrade number, bycNo,
' and moves the database forward one level. Each step shows a wait message on frmLogImage and
' builds its SQL in a StringBuilder, one statement per line, using MSSQL syntax or a second
' dialect depending on PubDBType. It then splits that text on line breaks and runs the statements
' in order through DB.objCmd. Only after all of them have run does it write bycNo into C06 of
' TBA021 and into PcnMinDBNo. Some steps need earlier ones: Update10543 adds columns to TBA164,
' which Update10542 creates.
Imports System.Text
Partial Module fun_Update2

    ''' <summary>
    ''' Creates eight tables in one pass: TBB009LWeb, TBB011LWeb and TBA160 through TBA165. Each
    ''' statement is a plain Create Table with no existence check. If any of these tables already
    ''' exists, its statement reports an error, and the sub stops before TBA021 and PcnMinDBNo are
    ''' touched. So the upgrade number only advances when all eight Create statements have run.
    ''' </summary>
    Private Sub Update10542(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' The status text names the upgrade being applied: it reads "upgrading «bycNo», please
        ' wait patiently".
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the form at once, so the message is shown before the statements below
        ' start running.
        frmLogImage.Refresh()
        Dim SBsql As New StringBuilder  '語法
        Dim Mysql() As String           '處理多行SQL
        ' Each Create Table statement is built up in this string piece by piece and must stay on
        ' one line. The runner below splits on line breaks, so a break inside a statement would
        ' send each fragment to the database as a separate command.
        Dim pcnSQL As String = ""
        SBsql.Clear()

        ' The value "MSSQL" selects nchar/nvarchar text and decimal(16,4) numbers. Any other
        ' PubDBType falls to Case Else, which uses char/varchar, double and note. Both branches
        ' create the same tables with the same column names and primary keys, so code that reads
        ' these tables sees the same column layout either way.
        Select Case PubDBType
            Case "MSSQL"
                ' TBB009LWeb is keyed on A01 plus A02. Its data columns run C01–C05, C10–C15,
                ' C23–C27 and C30–C93, and the numbers in between are not defined.
                pcnSQL = "Create Table TBB009LWeb "
                pcnSQL = pcnSQL & "(A01 nchar (12) ,"
                pcnSQL = pcnSQL & "A02 nchar (5) ,"
                pcnSQL = pcnSQL & "C01 nchar (10) NULL,"
                pcnSQL = pcnSQL & "C02 nchar (5) NULL,"
                ' C03 is the widest text column of this table, at 3000 characters; the other
                ' branch declares it as note.
                pcnSQL = pcnSQL & "C03 nvarchar (3000) NULL,"
                pcnSQL = pcnSQL & "C04 nchar (13) NULL,"
                pcnSQL = pcnSQL & "C05 nchar (12) NULL,"
                pcnSQL = pcnSQL & "C10 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C11 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C12 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C13 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C14 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C15 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C23 nvarchar (32) NULL,"
                pcnSQL = pcnSQL & "C24 nchar (20) NULL,"
                pcnSQL = pcnSQL & "C25 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C26 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C27 nchar (12) NULL,"
                pcnSQL = pcnSQL & "C30 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C31 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C32 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C33 nchar (12) NULL,"
                pcnSQL = pcnSQL & "C34 nchar (12) NULL,"
                pcnSQL = pcnSQL & "C35 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C36 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C37 nvarchar (60) NULL,"
                pcnSQL = pcnSQL & "C38 nvarchar (10) NULL,"
                pcnSQL = pcnSQL & "C39 nvarchar (200) NULL,"
                pcnSQL = pcnSQL & "C40 nvarchar (20) NULL,"
                pcnSQL = pcnSQL & "C41 nvarchar (20) NULL,"
                pcnSQL = pcnSQL & "C42 nvarchar (100) NULL,"
                pcnSQL = pcnSQL & "C43 nchar (12) NULL,"
                pcnSQL = pcnSQL & "C44 int NULL,"
                pcnSQL = pcnSQL & "C45 nchar (1) NULL,"
                pcnSQL = pcnSQL & "C46 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C47 nchar (5) NULL,"
                pcnSQL = pcnSQL & "C48 nchar (1) NULL,"
                pcnSQL = pcnSQL & "C49 nvarchar (60) NULL,"
                pcnSQL = pcnSQL & "C50 nvarchar (20) NULL,"
                pcnSQL = pcnSQL & "C51 nvarchar (20) NULL,"
                pcnSQL = pcnSQL & "C52 nchar (1) NULL,"
                pcnSQL = pcnSQL & "C53 nchar (10) NULL,"
                pcnSQL = pcnSQL & "C54 nchar (5) NULL,"
                pcnSQL = pcnSQL & "C55 nvarchar (20) NULL,"
                pcnSQL = pcnSQL & "C56 nvarchar (100) NULL,"
                pcnSQL = pcnSQL & "C57 nvarchar (100) NULL,"
                pcnSQL = pcnSQL & "C58 int NULL,"
                pcnSQL = pcnSQL & "C59 nchar (6) NULL,"
                pcnSQL = pcnSQL & "C60 nvarchar (30) NULL,"
                pcnSQL = pcnSQL & "C61 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C62 nchar (15) NULL,"
                pcnSQL = pcnSQL & "C63 nchar (5) NULL,"
                pcnSQL = pcnSQL & "C64 char (10) NULL,"
                pcnSQL = pcnSQL & "C65 char (8) NULL,"
                pcnSQL = pcnSQL & "C66 nvarchar (255) NULL,"
                pcnSQL = pcnSQL & "C67 nvarchar (255) NULL,"
                pcnSQL = pcnSQL & "C68 varchar (10) NULL,"
                pcnSQL = pcnSQL & "C69 varchar (10) NULL,"
                pcnSQL = pcnSQL & "C70 char (10) NULL,"
                pcnSQL = pcnSQL & "C71 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C72 nvarchar (255) NULL,"
                pcnSQL = pcnSQL & "C73 nvarchar (255) NULL,"
                pcnSQL = pcnSQL & "C74 char (12) NULL,"
                pcnSQL = pcnSQL & "C75 nvarchar (255) NULL,"
                pcnSQL = pcnSQL & "C76 char (1) NULL,"
                pcnSQL = pcnSQL & "C77 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C78 nchar (10) NULL,"
                pcnSQL = pcnSQL & "C79 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C80 int NULL,"
                pcnSQL = pcnSQL & "C81 varchar (20) NULL,"
                pcnSQL = pcnSQL & "C82 varchar (20) NULL,"
                pcnSQL = pcnSQL & "C83 char (12) NULL,"
                pcnSQL = pcnSQL & "C84 char (12) NULL,"
                pcnSQL = pcnSQL & "C85 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C86 nvarchar (200) NULL,"
                pcnSQL = pcnSQL & "C87 nvarchar (200) NULL,"
                pcnSQL = pcnSQL & "C88 nvarchar (200) NULL,"
                pcnSQL = pcnSQL & "C89 nvarchar (100) NULL,"
                pcnSQL = pcnSQL & "C90 nvarchar (100) NULL,"
                pcnSQL = pcnSQL & "C91 char (1) NULL,"
                pcnSQL = pcnSQL & "C92 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & "C93 decimal (16,4) NULL,"
                pcnSQL = pcnSQL & " PRIMARY KEY (A01,A02))"
                ' AppendLine ends the statement with a line break, and that break is the boundary
                ' the split below uses to find the statement again.
                SBsql.AppendLine(pcnSQL)

                ' TBB011LWeb uses the same A01 and A02 types as TBB009LWeb and adds an int A03 to
                ' the key. This lets one A01/A02 pair hold many rows, told apart by A03. Column
                ' C09 is not defined.
                pcnSQL = "Create Table TBB011LWeb"
                pcnSQL = pcnSQL & "(A01 nchar (12) , "
                pcnSQL = pcnSQL & " A02 nchar (5) , "
                pcnSQL = pcnSQL & " A03 int , "
                pcnSQL = pcnSQL & " C01 nchar (26) NULL, "
                pcnSQL = pcnSQL & " C02 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C03 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C04 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C05 nchar (12) NULL, "
                pcnSQL = pcnSQL & " C06 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C07 nchar (20) NULL, "
                pcnSQL = pcnSQL & " C08 nchar (1) NULL, "
                pcnSQL = pcnSQL & " C10 nchar (3) NULL, "
                pcnSQL = pcnSQL & " C11 nvarchar (255) NULL, "
                pcnSQL = pcnSQL & " C12 nvarchar (100) NULL, "
                pcnSQL = pcnSQL & " C13 nvarchar (100) NULL, "
                pcnSQL = pcnSQL & " C14 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C15 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C16 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C17 nchar (26) NULL, "
                ' C18 allows up to 4000 characters here; the other branch declares it as note.
                pcnSQL = pcnSQL & " C18 nvarchar (4000) NULL, "
                pcnSQL = pcnSQL & " C19 nvarchar (100) NULL, "
                pcnSQL = pcnSQL & " C20 nvarchar (100) NULL, "
                pcnSQL = pcnSQL & " C21 nvarchar (100) NULL, "
                pcnSQL = pcnSQL & " C22 nvarchar (100) NULL, "
                pcnSQL = pcnSQL & " C23 nvarchar (100) NULL, "
                pcnSQL = pcnSQL & " C24 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C25 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C26 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C27 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C28 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " C29 decimal (16,4) NULL, "
                pcnSQL = pcnSQL & " PRIMARY KEY (A01,A02,A03))"
                SBsql.AppendLine(pcnSQL)

                ' TBA160 has a single-column key, A01. TBA161 to TBA165 below reuse the same
                ' char(12) A01 and add an int A02 to form their keys.
                pcnSQL = " Create Table TBA160"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " C01 nvarchar (255) Null,"
                pcnSQL = pcnSQL & " C02 char (10) Null,"
                pcnSQL = pcnSQL & " C03 char (10) Null,"
                pcnSQL = pcnSQL & " C04 char (1) Null,"
                pcnSQL = pcnSQL & " C05 char (1) Null,"
                pcnSQL = pcnSQL & " C06 char (1) Null,"
                pcnSQL = pcnSQL & " C07 char (1) Null,"
                pcnSQL = pcnSQL & " C08 char (1) Null,"
                pcnSQL = pcnSQL & " C09 char (1) Null,"
                pcnSQL = pcnSQL & " C10 char (1) Null,"
                pcnSQL = pcnSQL & " C11 char (1) Null,"
                pcnSQL = pcnSQL & " C12 decimal (16,4) Null,"
                pcnSQL = pcnSQL & " C13 char (1) Null,"
                pcnSQL = pcnSQL & " C14 char (1) Null,"
                pcnSQL = pcnSQL & " C15 nvarchar (255) Null"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01))"
                SBsql.AppendLine(pcnSQL)

                pcnSQL = " Create Table TBA161"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " A02 int,"
                pcnSQL = pcnSQL & " C01 char (10) Null"
                pcnSQL = pcnSQL & " PRIMARY KEY (A01,A02))"
                SBsql.AppendLine(pcnSQL)

                pcnSQL = " Create Table TBA162"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " A02 int,"
                pcnSQL = pcnSQL & " C01 char (5) Null"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01,A02))"
                SBsql.AppendLine(pcnSQL)

                pcnSQL = " Create Table TBA163"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " A02 int,"
                pcnSQL = pcnSQL & " C01 char (5) Null"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01,A02))"
                SBsql.AppendLine(pcnSQL)

                ' TBA164 starts with only C01 and C02. Update10543 adds C03 to C06 later, so that
                ' step fails unless this one has run first.
                pcnSQL = " Create Table TBA164"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " A02 int,"
                pcnSQL = pcnSQL & " C01 char (1) Null,"
                pcnSQL = pcnSQL & " C02 char (26) Null"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01,A02))"
                SBsql.AppendLine(pcnSQL)

                ' From C04 to C13, TBA165 alternates a decimal(16,4) column with a char(26) column
                ' in pairs (C04/C05, C06/C07 and so on), then ends with a decimal C14 and a
                ' 20-character C15.
                pcnSQL = " Create Table TBA165"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " A02 int,"
                pcnSQL = pcnSQL & " C01 decimal (16,4) Null,"
                pcnSQL = pcnSQL & " C02 char (1) Null,"
                pcnSQL = pcnSQL & " C03 char (1) Null,"
                pcnSQL = pcnSQL & " C04 decimal (16,4) Null,"
                pcnSQL = pcnSQL & " C05 char (26) Null,"
                pcnSQL = pcnSQL & " C06 decimal (16,4) Null,"
                pcnSQL = pcnSQL & " C07 char (26) Null,"
                pcnSQL = pcnSQL & " C08 decimal (16,4) Null,"
                pcnSQL = pcnSQL & " C09 char (26) Null,"
                pcnSQL = pcnSQL & " C10 decimal (16,4) Null,"
                pcnSQL = pcnSQL & " C11 char (26) Null,"
                pcnSQL = pcnSQL & " C12 decimal (16,4) Null,"
                pcnSQL = pcnSQL & " C13 char (26) Null,"
                pcnSQL = pcnSQL & " C14 decimal (16,4) Null,"
                pcnSQL = pcnSQL & " C15 nvarchar (20) Null"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01,A02))"
                SBsql.AppendLine(pcnSQL)

            ' Same tables, keys and column names as the MSSQL branch; only the types change.
            ' decimal(16,4) becomes double, nchar becomes char and nvarchar becomes varchar. The
            ' two long text columns, TBB009LWeb.C03 and TBB011LWeb.C18, become note.
            Case Else
                pcnSQL = "Create Table TBB009LWeb "
                pcnSQL = pcnSQL & "(A01 char (12) ,"
                pcnSQL = pcnSQL & "A02 char (5) ,"
                pcnSQL = pcnSQL & "C01 char (10) NULL,"
                pcnSQL = pcnSQL & "C02 char (5) NULL,"
                pcnSQL = pcnSQL & "C03 note NULL,"
                pcnSQL = pcnSQL & "C04 char (13) NULL,"
                pcnSQL = pcnSQL & "C05 char (12) NULL,"
                pcnSQL = pcnSQL & "C10 double NULL,"
                pcnSQL = pcnSQL & "C11 double NULL,"
                pcnSQL = pcnSQL & "C12 double NULL,"
                pcnSQL = pcnSQL & "C13 double NULL,"
                pcnSQL = pcnSQL & "C14 double NULL,"
                pcnSQL = pcnSQL & "C15 double NULL,"
                pcnSQL = pcnSQL & "C23 varchar (32) NULL,"
                pcnSQL = pcnSQL & "C24 char (20) NULL,"
                pcnSQL = pcnSQL & "C25 double NULL,"
                pcnSQL = pcnSQL & "C26 double NULL,"
                pcnSQL = pcnSQL & "C27 char (12) NULL,"
                pcnSQL = pcnSQL & "C30 double NULL,"
                pcnSQL = pcnSQL & "C31 double NULL,"
                pcnSQL = pcnSQL & "C32 double NULL,"
                pcnSQL = pcnSQL & "C33 char (12) NULL,"
                pcnSQL = pcnSQL & "C34 char (12) NULL,"
                pcnSQL = pcnSQL & "C35 double NULL,"
                pcnSQL = pcnSQL & "C36 double NULL,"
                pcnSQL = pcnSQL & "C37 varchar (60) NULL,"
                pcnSQL = pcnSQL & "C38 varchar (10) NULL,"
                pcnSQL = pcnSQL & "C39 varchar (200) NULL,"
                pcnSQL = pcnSQL & "C40 varchar (20) NULL,"
                pcnSQL = pcnSQL & "C41 varchar (20) NULL,"
                pcnSQL = pcnSQL & "C42 varchar (100) NULL,"
                pcnSQL = pcnSQL & "C43 char (12) NULL,"
                pcnSQL = pcnSQL & "C44 int NULL,"
                pcnSQL = pcnSQL & "C45 char (1) NULL,"
                pcnSQL = pcnSQL & "C46 double NULL,"
                pcnSQL = pcnSQL & "C47 char (5) NULL,"
                pcnSQL = pcnSQL & "C48 char (1) NULL,"
                pcnSQL = pcnSQL & "C49 varchar (60) NULL,"
                pcnSQL = pcnSQL & "C50 varchar (20) NULL,"
                pcnSQL = pcnSQL & "C51 varchar (20) NULL,"
                pcnSQL = pcnSQL & "C52 char (1) NULL,"
                pcnSQL = pcnSQL & "C53 char (10) NULL,"
                pcnSQL = pcnSQL & "C54 char (5) NULL,"
                pcnSQL = pcnSQL & "C55 varchar (20) NULL,"
                pcnSQL = pcnSQL & "C56 varchar (100) NULL,"
                pcnSQL = pcnSQL & "C57 varchar (100) NULL,"
                pcnSQL = pcnSQL & "C58 int NULL,"
                pcnSQL = pcnSQL & "C59 char (6) NULL,"
                pcnSQL = pcnSQL & "C60 varchar (30) NULL,"
                pcnSQL = pcnSQL & "C61 double NULL,"
                pcnSQL = pcnSQL & "C62 char (15) NULL,"
                pcnSQL = pcnSQL & "C63 char (5) NULL,"
                pcnSQL = pcnSQL & "C64 char (10) NULL,"
                pcnSQL = pcnSQL & "C65 char (8) NULL,"
                pcnSQL = pcnSQL & "C66 varchar (255) NULL,"
                pcnSQL = pcnSQL & "C67 varchar (255) NULL,"
                pcnSQL = pcnSQL & "C68 varchar (10) NULL,"
                pcnSQL = pcnSQL & "C69 varchar (10) NULL,"
                pcnSQL = pcnSQL & "C70 char (10) NULL,"
                pcnSQL = pcnSQL & "C71 double NULL,"
                pcnSQL = pcnSQL & "C72 varchar (255) NULL,"
                pcnSQL = pcnSQL & "C73 varchar (255) NULL,"
                pcnSQL = pcnSQL & "C74 char (12) NULL,"
                pcnSQL = pcnSQL & "C75 varchar (255) NULL,"
                pcnSQL = pcnSQL & "C76 char (1) NULL,"
                pcnSQL = pcnSQL & "C77 double NULL,"
                pcnSQL = pcnSQL & "C78 char (10) NULL,"
                pcnSQL = pcnSQL & "C79 double NULL,"
                pcnSQL = pcnSQL & "C80 int NULL,"
                pcnSQL = pcnSQL & "C81 varchar (20) NULL,"
                pcnSQL = pcnSQL & "C82 varchar (20) NULL,"
                pcnSQL = pcnSQL & "C83 char (12) NULL,"
                pcnSQL = pcnSQL & "C84 char (12) NULL,"
                pcnSQL = pcnSQL & "C85 double NULL,"
                pcnSQL = pcnSQL & "C86 varchar (200) NULL,"
                pcnSQL = pcnSQL & "C87 varchar (200) NULL,"
                pcnSQL = pcnSQL & "C88 varchar (200) NULL,"
                pcnSQL = pcnSQL & "C89 varchar (100) NULL,"
                pcnSQL = pcnSQL & "C90 varchar (100) NULL,"
                pcnSQL = pcnSQL & "C91 char (1) NULL,"
                pcnSQL = pcnSQL & "C92 double NULL,"
                pcnSQL = pcnSQL & "C93 double NULL,"
                pcnSQL = pcnSQL & " PRIMARY KEY (A01,A02))"
                SBsql.AppendLine(pcnSQL)


                pcnSQL = "Create Table TBB011LWeb"
                pcnSQL = pcnSQL & "(A01 char (12) , "
                pcnSQL = pcnSQL & " A02 char (5) , "
                pcnSQL = pcnSQL & " A03 int , "
                pcnSQL = pcnSQL & " C01 char (26) NULL, "
                pcnSQL = pcnSQL & " C02 double NULL, "
                pcnSQL = pcnSQL & " C03 double NULL, "
                pcnSQL = pcnSQL & " C04 double NULL, "
                pcnSQL = pcnSQL & " C05 char (12) NULL, "
                pcnSQL = pcnSQL & " C06 double NULL, "
                pcnSQL = pcnSQL & " C07 char (20) NULL, "
                pcnSQL = pcnSQL & " C08 char (1) NULL, "
                pcnSQL = pcnSQL & " C10 char (3) NULL, "
                pcnSQL = pcnSQL & " C11 varchar (255) NULL, "
                pcnSQL = pcnSQL & " C12 varchar (100) NULL, "
                pcnSQL = pcnSQL & " C13 varchar (100) NULL, "
                pcnSQL = pcnSQL & " C14 double NULL, "
                pcnSQL = pcnSQL & " C15 double NULL, "
                pcnSQL = pcnSQL & " C16 double NULL, "
                pcnSQL = pcnSQL & " C17 char (26) NULL, "
                pcnSQL = pcnSQL & " C18 note NULL, "
                pcnSQL = pcnSQL & " C19 varchar (100) NULL, "
                pcnSQL = pcnSQL & " C20 varchar (100) NULL, "
                pcnSQL = pcnSQL & " C21 varchar (100) NULL, "
                pcnSQL = pcnSQL & " C22 varchar (100) NULL, "
                pcnSQL = pcnSQL & " C23 varchar (100) NULL, "
                pcnSQL = pcnSQL & " C24 double NULL, "
                pcnSQL = pcnSQL & " C25 double NULL, "
                pcnSQL = pcnSQL & " C26 double NULL, "
                pcnSQL = pcnSQL & " C27 double NULL, "
                pcnSQL = pcnSQL & " C28 double NULL, "
                pcnSQL = pcnSQL & " C29 double NULL, "
                pcnSQL = pcnSQL & " PRIMARY KEY (A01,A02,A03))"
                SBsql.AppendLine(pcnSQL)

                pcnSQL = " Create Table TBA160"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " C01 varchar (255) Null,"
                pcnSQL = pcnSQL & " C02 char (10) Null,"
                pcnSQL = pcnSQL & " C03 char (10) Null,"
                pcnSQL = pcnSQL & " C04 char (1) Null,"
                pcnSQL = pcnSQL & " C05 char (1) Null,"
                pcnSQL = pcnSQL & " C06 char (1) Null,"
                pcnSQL = pcnSQL & " C07 char (1) Null,"
                pcnSQL = pcnSQL & " C08 char (1) Null,"
                pcnSQL = pcnSQL & " C09 char (1) Null,"
                pcnSQL = pcnSQL & " C10 char (1) Null,"
                pcnSQL = pcnSQL & " C11 char (1) Null,"
                pcnSQL = pcnSQL & " C12 double Null,"
                pcnSQL = pcnSQL & " C13 char (1) Null,"
                pcnSQL = pcnSQL & " C14 char (1) Null,"
                pcnSQL = pcnSQL & " C15 varchar (255) Null,"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01))"
                SBsql.AppendLine(pcnSQL)

                pcnSQL = " Create Table TBA161"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " A02 int,"
                pcnSQL = pcnSQL & " C01 char (10) Null,"
                pcnSQL = pcnSQL & " PRIMARY KEY (A01,A02))"
                SBsql.AppendLine(pcnSQL)

                pcnSQL = " Create Table TBA162"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " A02 int,"
                pcnSQL = pcnSQL & " C01 char (5) Null,"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01,A02))"
                SBsql.AppendLine(pcnSQL)

                pcnSQL = " Create Table TBA163"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " A02 int,"
                pcnSQL = pcnSQL & " C01 char (5) Null,"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01,A02))"
                SBsql.AppendLine(pcnSQL)

                pcnSQL = " Create Table TBA164"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " A02 int,"
                pcnSQL = pcnSQL & " C01 char (1) Null,"
                pcnSQL = pcnSQL & " C02 char (26) Null,"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01,A02))"
                SBsql.AppendLine(pcnSQL)

                pcnSQL = " Create Table TBA165"
                pcnSQL = pcnSQL & " (A01 char (12),"
                pcnSQL = pcnSQL & " A02 int,"
                pcnSQL = pcnSQL & " C01 double Null,"
                pcnSQL = pcnSQL & " C02 char (1) Null,"
                pcnSQL = pcnSQL & " C03 char (1) Null,"
                pcnSQL = pcnSQL & " C04 double Null,"
                pcnSQL = pcnSQL & " C05 char (26) Null,"
                pcnSQL = pcnSQL & " C06 double Null,"
                pcnSQL = pcnSQL & " C07 char (26) Null,"
                pcnSQL = pcnSQL & " C08 double Null,"
                pcnSQL = pcnSQL & " C09 char (26) Null,"
                pcnSQL = pcnSQL & " C10 double Null,"
                pcnSQL = pcnSQL & " C11 char (26) Null,"
                pcnSQL = pcnSQL & " C12 double Null,"
                pcnSQL = pcnSQL & " C13 char (26) Null,"
                pcnSQL = pcnSQL & " C14 double Null,"
                pcnSQL = pcnSQL & " C15 varchar (20) Null,"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01,A02))"
                SBsql.AppendLine(pcnSQL)

        End Select

        '----分拆   執行多行語法
        Mysql = SBsql.ToString.Split(vbCrLf)
        ' AppendLine also puts a line break after the last statement, so the split gives one
        ' element more than there are statements, and the last element holds no SQL. Stopping at
        ' UBound - 1 skips it. For the eight tables above, Mysql has nine elements (indexes 0 to
        ' 8), and the loop runs indexes 0 to 7.
        For MyI As Integer = 0 To UBound(Mysql) - 1
            ' The statements run one at a time on the shared command object, in the order they
            ' were appended. There is no Try block, so an error from any statement ends the sub
            ' here. The later statements, the TBA021 write and the PcnMinDBNo assignment are then
            ' skipped.
            DB.objCmd.CommandText = Mysql(MyI)
            DB.objCmd.ExecuteNonQuery()
        Next

        '--寫入TBA021
        SBsql.Clear()
        ' Records the applied upgrade number in C06 of TBA021. The Update has no Where clause, so
        ' every row of TBA021 gets the value, and bycNo is placed in the SQL text as a quoted
        ' literal.
        SBsql.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = SBsql.ToString
        DB.objCmd.ExecuteNonQuery()
        SBsql.Clear()

        ' PcnMinDBNo is set last and only after every statement above has completed, so the
        ' in-memory value matches the number just written to TBA021.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Widens TBINVO.C23 to 250 characters and adds four nullable columns, C03 to C06, to TBA164.
    ''' Update10542 creates TBA164 with only A01, A02, C01 and C02, so it must run first. Running
    ''' this step a second time makes the Add statements hit columns that already exist.
    ''' </summary>
    Private Sub Update10543(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SBsql As New StringBuilder  '語法
        Dim Mysql() As String           '處理多行SQL
        SBsql.Clear()
        ' MSSQL gets nvarchar and decimal(16,4); any other PubDBType gets varchar and double for
        ' the same columns.
        Select Case PubDBType
            Case "MSSQL"
                SBsql.AppendLine("ALTER TABLE TBINVO ALTER COLUMN C23 nvarchar(250) Null")
                ' The four Add statements each run as a separate command, in order C03 to C06. If
                ' one fails, the columns added before it stay in place, and the ones after it are
                ' not added.
                SBsql.AppendLine("ALTER TABLE  TBA164 add C03 decimal(16,4) null")
                SBsql.AppendLine("ALTER TABLE  TBA164 add C04 char(1) null")
                SBsql.AppendLine("ALTER TABLE  TBA164 add C05 char(1) null")
                SBsql.AppendLine("ALTER TABLE  TBA164 add C06 decimal(16,4) null")
            Case Else
                SBsql.AppendLine("ALTER TABLE TBINVO ALTER COLUMN C23 varchar(250) Null")
                SBsql.AppendLine("ALTER TABLE  TBA164 add C03 double null")
                SBsql.AppendLine("ALTER TABLE  TBA164 add C04 char(1) null")
                SBsql.AppendLine("ALTER TABLE  TBA164 add C05 char(1) null")
                SBsql.AppendLine("ALTER TABLE  TBA164 add C06 double null")
        End Select
        '----分拆   執行多行語法
        Mysql = SBsql.ToString.Split(vbCrLf)
        ' Five statements give six elements after the split. The loop runs indexes 0 to 4 and
        ' skips the empty remainder at index 5.
        For MyI As Integer = 0 To UBound(Mysql) - 1
            DB.objCmd.CommandText = Mysql(MyI)
            DB.objCmd.ExecuteNonQuery()
        Next
        '--寫入TBA021
        SBsql.Clear()
        ' The same version stamp as in Update10542, reached only after all five alterations have
        ' run.
        SBsql.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = SBsql.ToString
        DB.objCmd.ExecuteNonQuery()
        SBsql.Clear()
        ' Keeps PcnMinDBNo equal to the number now stored in TBA021.
        PcnMinDBNo = bycNo
    End Sub


    ''' <summary>
    ''' Changes TBB009.C44 to a nullable column of up to 255 characters (nvarchar under MSSQL,
    ''' varchar otherwise), then records bycNo.
    ''' </summary>
    Private Sub Update10546(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SBsql As New StringBuilder  '語法
        Dim Mysql() As String           '處理多行SQL
        SBsql.Clear()
        Select Case PubDBType
            Case "MSSQL"
                SBsql.AppendLine("ALTER TABLE TBB009 ALTER COLUMN C44 nvarchar(255) Null")
            Case Else
                SBsql.AppendLine("ALTER TABLE TBB009 ALTER COLUMN C44 varchar(255) Null")
        End Select
        '----分拆   執行多行語法
        Mysql = SBsql.ToString.Split(vbCrLf)
        ' One statement gives two elements after the split, so the loop runs index 0 only.
        For MyI As Integer = 0 To UBound(Mysql) - 1
            DB.objCmd.CommandText = Mysql(MyI)
            DB.objCmd.ExecuteNonQuery()
        Next
        '--寫入TBA021
        SBsql.Clear()
        ' Written only if the ALTER above did not stop the sub.
        SBsql.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = SBsql.ToString
        DB.objCmd.ExecuteNonQuery()
        SBsql.Clear()
        PcnMinDBNo = bycNo
    End Sub


    ''' <summary>
    ''' Gives TBB009R.C44 the same 255-character type that Update10546 gave TBB009.C44. It then sets
    ''' C167 of TBA001WH to 'A'. Both dialects use identical text for the second statement.
    ''' </summary>
    Private Sub Update10548(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SBsql As New StringBuilder  '語法
        Dim Mysql() As String           '處理多行SQL
        SBsql.Clear()
        Select Case PubDBType
            Case "MSSQL"
                SBsql.AppendLine("ALTER TABLE TBB009R ALTER COLUMN C44 nvarchar(255) Null")
                ' The filter C167<>'A' skips rows that already hold 'A'. It also skips rows where
                ' C167 is NULL, because a comparison with NULL is not true, so those rows stay
                ' NULL.
                SBsql.AppendLine("Update TBA001WH set C167='A' where C167<>'A'")
            Case Else
                SBsql.AppendLine("ALTER TABLE TBB009R ALTER COLUMN C44 varchar(255) Null")
                SBsql.AppendLine("Update TBA001WH set C167='A' where C167<>'A'")
        End Select
        '----分拆   執行多行語法
        Mysql = SBsql.ToString.Split(vbCrLf)
        ' Two statements give three elements after the split, so the loop runs indexes 0 and 1.
        ' The ALTER always runs before the Update.
        For MyI As Integer = 0 To UBound(Mysql) - 1
            DB.objCmd.CommandText = Mysql(MyI)
            DB.objCmd.ExecuteNonQuery()
        Next
        '--寫入TBA021
        SBsql.Clear()
        SBsql.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = SBsql.ToString
        DB.objCmd.ExecuteNonQuery()
        SBsql.Clear()
        PcnMinDBNo = bycNo
    End Sub


    ''' <summary>
    ''' Rebuilds TBA109 with an int A01, an eight-character A02 and a text C01 of up to 255
    ''' characters, keyed on A01 plus A02. The data is kept through a temporary copy. The order is
    ''' copy, drop, create, reinsert, drop the copy: the copy must exist before the original is
    ''' dropped, and it is dropped only after its rows are back in TBA109.
    ''' </summary>
    Private Sub Update10549(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SBsql As New StringBuilder  '語法
        Dim Mysql() As String           '處理多行SQL
        Dim pcnSQL As String = ""
        SBsql.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' SELECT INTO creates the table named by Ft_Tb("TBA109_200831") holding all rows
                ' and columns of the current TBA109. The Insert and Drop below use the same Ft_Tb
                ' call, so it has to return the same name each time.
                pcnSQL = " select * into " & Ft_Tb("TBA109_200831") & " from TBA109 "
                SBsql.AppendLine(pcnSQL)
                ' Dropping TBA109 frees its name so it can be created again with the new key and
                ' column types.
                pcnSQL = " Drop Table TBA109"
                SBsql.AppendLine(pcnSQL)
                ' The recreated table has a composite primary key, so the database rejects any
                ' second row with the same A01 and A02.
                pcnSQL = " Create Table TBA109"
                pcnSQL = pcnSQL & " (A01 int,"
                pcnSQL = pcnSQL & " A02 nchar (8),"
                pcnSQL = pcnSQL & " C01 nvarchar (255) Null,"
                pcnSQL = pcnSQL & " PRIMARY KEY (A01,A02))"
                SBsql.AppendLine(pcnSQL)
                ' Only A01, A02 and C01 come back from the copy, so any other column the old
                ' TBA109 had does not reach the new table. If two old rows share an A01/A02 pair,
                ' or a value does not fit the new types, this Insert fails and the sub stops. The
                ' copy with the old data then stays in the database, because the Drop after it
                ' never runs.
                pcnSQL = " Insert into TBA109(A01,A02,C01) "
                pcnSQL = pcnSQL & " select A01,A02,C01 from " & Ft_Tb("TBA109_200831")
                SBsql.AppendLine(pcnSQL)
                ' Removes the copy once its rows are back in TBA109. On the next run, the SELECT
                ' INTO can create it again under the same name.
                pcnSQL = " Drop Table " & Ft_Tb("TBA109_200831")
                SBsql.AppendLine(pcnSQL)

            ' Same five steps as the MSSQL branch; only A02 (char) and C01 (varchar) use the
            ' non-Unicode types.
            Case Else
                pcnSQL = " select * into " & Ft_Tb("TBA109_200831") & " from TBA109 "
                SBsql.AppendLine(pcnSQL)
                pcnSQL = " Drop Table TBA109"
                SBsql.AppendLine(pcnSQL)
                pcnSQL = " Create Table TBA109"
                pcnSQL = pcnSQL & " (A01 int,"
                pcnSQL = pcnSQL & " A02 char (8),"
                pcnSQL = pcnSQL & " C01 varchar (255) Null,"
                pcnSQL = pcnSQL & " PRIMARY KEY (A01,A02))"
                SBsql.AppendLine(pcnSQL)
                pcnSQL = " Insert into TBA109(A01,A02,C01) "
                pcnSQL = pcnSQL & " select A01,A02,C01 from " & Ft_Tb("TBA109_200831")
                SBsql.AppendLine(pcnSQL)
                pcnSQL = " Drop Table " & Ft_Tb("TBA109_200831")
                SBsql.AppendLine(pcnSQL)
        End Select
        '----分拆   執行多行語法
        Mysql = SBsql.ToString.Split(vbCrLf)
        ' Five statements give six elements, and the loop runs indexes 0 to 4 in the order copy,
        ' drop, create, insert, drop.
        For MyI As Integer = 0 To UBound(Mysql) - 1
            DB.objCmd.CommandText = Mysql(MyI)
            DB.objCmd.ExecuteNonQuery()
        Next
        '--寫入TBA021
        SBsql.Clear()
        ' Recorded only when the rebuild has finished, including the final drop of the copy.
        SBsql.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = SBsql.ToString
        DB.objCmd.ExecuteNonQuery()
        SBsql.Clear()
        PcnMinDBNo = bycNo
    End Sub


    ''' <summary>
    ''' Creates TBB158 with a primary key made of all five columns A01 to A05, so a row is unique
    ''' only on the whole combination. C01 to C08 are nullable data columns.
    ''' </summary>
    Private Sub Update10551(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SBsql As New StringBuilder  '語法
        Dim Mysql() As String           '處理多行SQL
        Dim pcnSQL As String = ""
        SBsql.Clear()

        Select Case PubDBType
            Case "MSSQL"
                pcnSQL = " Create Table TBB158"
                pcnSQL = pcnSQL & " (A01 char (7),"
                pcnSQL = pcnSQL & " A02 char (5),"
                pcnSQL = pcnSQL & " A03 char (5),"
                ' A04 is the only key column declared nchar under MSSQL. A01–A03 and A05 stay char
                ' in both branches, and C04 is varchar(30) in both.
                pcnSQL = pcnSQL & " A04 nchar (5),"
                pcnSQL = pcnSQL & " A05 char (20),"
                pcnSQL = pcnSQL & " C01 char (1) Null,"
                pcnSQL = pcnSQL & " C02 decimal (16,4) Null,"
                pcnSQL = pcnSQL & " C03 decimal (16,4) Null,"
                pcnSQL = pcnSQL & " C04 varchar (30) Null,"
                pcnSQL = pcnSQL & " C05 char (1) Null,"
                pcnSQL = pcnSQL & " C06 char (5) Null,"
                pcnSQL = pcnSQL & " C07 nvarchar (255) Null,"
                pcnSQL = pcnSQL & " C08 decimal (16,4) Null"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01,A02,A03,A04,A05))"
                SBsql.AppendLine(pcnSQL)
            ' Same layout for other database types: decimal(16,4) becomes double, and the two
            ' Unicode columns become char and varchar.
            Case Else
                pcnSQL = " Create Table TBB158"
                pcnSQL = pcnSQL & " (A01 char (7),"
                pcnSQL = pcnSQL & " A02 char (5),"
                pcnSQL = pcnSQL & " A03 char (5),"
                pcnSQL = pcnSQL & " A04 char (5),"
                pcnSQL = pcnSQL & " A05 char (20),"
                pcnSQL = pcnSQL & " C01 char (1) Null,"
                pcnSQL = pcnSQL & " C02 double Null,"
                pcnSQL = pcnSQL & " C03 double Null,"
                pcnSQL = pcnSQL & " C04 varchar (30) Null,"
                pcnSQL = pcnSQL & " C05 char (1) Null,"
                pcnSQL = pcnSQL & " C06 char (5) Null,"
                pcnSQL = pcnSQL & " C07 varchar (255) Null,"
                pcnSQL = pcnSQL & " C08 double Null,"
                pcnSQL = pcnSQL & " PRIMARY KEY  (A01,A02,A03,A04,A05))"
                SBsql.AppendLine(pcnSQL)
        End Select
        '----分拆   執行多行語法
        Mysql = SBsql.ToString.Split(vbCrLf)
        ' One Create statement gives two elements, so the loop runs index 0 only. If TBB158
        ' already exists, the error stops the sub before the version stamp.
        For MyI As Integer = 0 To UBound(Mysql) - 1
            DB.objCmd.CommandText = Mysql(MyI)
            DB.objCmd.ExecuteNonQuery()
        Next
        '--寫入TBA021
        SBsql.Clear()
        SBsql.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = SBsql.ToString
        DB.objCmd.ExecuteNonQuery()
        SBsql.Clear()
        PcnMinDBNo = bycNo
    End Sub


    ''' <summary>
    ''' Replaces any RMB or CNY entry in TBA116 with a single CNY entry. It then changes the code in
    ''' column C78 of TBB009L and TBB009Q from RMB to CNY and records bycNo.
    ''' </summary>
    Private Sub Update10552(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SBsql As New StringBuilder  '語法
        Dim Mysql() As String           '處理多行SQL
        SBsql.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' Both codes are deleted first, so the Insert below never meets an existing CNY
                ' row, even if an earlier run already inserted one. T-SQL accepts Delete without
                ' From; the other branch writes Delete From.
                SBsql.AppendLine("Delete TBA116 where A01 in('RMB','CNY')")
                ' The N prefix makes the Chinese name a Unicode literal under MSSQL. C02 and C03
                ' get empty strings, C04 gets 0 and C05 gets 4.156.
                SBsql.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('CNY',N'人民幣','','',0,4.156)")
                ' Rows in TBB009L and TBB009Q that still hold RMB are changed to CNY, matching the
                ' entry inserted just above. Rows with other codes, or NULL, in C78 are left
                ' unchanged.
                SBsql.AppendLine("Update TBB009L set C78='CNY' where C78='RMB'")
                SBsql.AppendLine("Update TBB009Q set C78='CNY' where C78='RMB'")
            Case Else
                SBsql.AppendLine("Delete From TBA116 where A01 in('RMB','CNY')")
                ' The same row for the other dialect, written without the N prefix.
                SBsql.AppendLine("Insert into TBA116 (A01,C01,C02,C03,C04,C05) Values('CNY','人民幣','','',0,4.156)")
                SBsql.AppendLine("Update TBB009L set C78='CNY' where C78='RMB'")
                SBsql.AppendLine("Update TBB009Q set C78='CNY' where C78='RMB'")
        End Select
        '----分拆   執行多行語法
        Mysql = SBsql.ToString.Split(vbCrLf)
        ' Four statements give five elements after the split. Indexes 0 to 3 run in the order
        ' delete, insert, update, update, so the CNY entry exists before any row is pointed at it.
        For MyI As Integer = 0 To UBound(Mysql) - 1
            DB.objCmd.CommandText = Mysql(MyI)
            DB.objCmd.ExecuteNonQuery()
        Next
        '--寫入TBA021
        SBsql.Clear()
        ' The version stamp is written only after the currency changes above have all run.
        SBsql.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = SBsql.ToString
        DB.objCmd.ExecuteNonQuery()
        SBsql.Clear()
        ' PcnMinDBNo now matches the number just written to TBA021.
        PcnMinDBNo = bycNo
    End Sub

End Module
