' Applies a series of numbered database upgrade steps, each a private Sub that shows a progress
' message, builds SQL for the current engine and runs it through the caller's command object. Each
' step picks column types by PubDBType: the "MSSQL" branch uses nchar, nvarchar and decimal, and
' any other value takes a branch using char, varchar and mostly double. Statements are collected
' one per line in the module-level StringBuilder sb, split apart again and executed in order.
' After that, the step writes its number into TBA021.C06 and PcnMinDBNo. Some later steps alter
' tables and columns that earlier steps create, so those steps depend on running in ascending
' order.
Imports System.Text
Imports System.Drawing.Graphics
Imports EZTDLL.FileFun
Imports System.ServiceProcess
Imports System.Security.Cryptography
Imports ns_Demo.BarcodePrinter


Partial Module fun_Update

    ''' <summary>
    ''' Creates four tables: TBA011PrAdd, TBA011PrTick, TBA011Re and TBA011ReA. TBA011PrAdd and
    ''' TBA011ReA share one layout keyed on A01, A02 and A03, while the other two are keyed on A01
    ''' alone; bycNo is the step number that ends up stored as the database version.
    ''' </summary>
    Private Sub Update10148(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

        ' Show which step is running; the text is the upgrade-in-progress message with bycNo
        ' between the corner quotes.
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        ' Refresh repaints the form at once, so the label shows the new text before the blocking
        ' statements below start.
        frmLogImage.Refresh()
        Dim aryString(), S As String

        ' Only the exact string "MSSQL" selects SQL Server types; every other value takes Case
        ' Else.
        Select Case PubDBType
            Case "MSSQL"
                ' sb is shared module state, so it is cleared first; anything left in it by an
                ' earlier caller would otherwise be executed as SQL below.
                sb.Clear()
                ' Each table definition is built as one string with no line breaks inside it,
                ' because the break added by AppendLine is what later marks where one statement
                ' ends.
                S = " Create Table TBA011PrAdd"
                S = S & " (A01 nchar (15 ),"
                S = S & " A02 nchar (1),"
                S = S & " A03 nchar (20),"
                S = S & " C01 decimal (16,2) Null,"
                S = S & " C02 nchar (10) Null,"
                S = S & " C03 nchar (10) Null,"
                S = S & " C04 nchar (1) Null,"
                S = S & " C05 nvarchar (50) Null,"
                S = S & " C06 nvarchar (255) Null,"
                S = S & " C07 nvarchar (255) Null,"
                ' The composite key allows several rows per A01, one for each distinct A02 and A03
                ' pair.
                S = S & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(S)

                S = " Create Table TBA011PrTick"
                S = S & " (A01 nchar (15 ),"
                S = S & " C01 nvarchar (100) Null,"
                S = S & " C02 nchar (10) Null,"
                S = S & " C03 nchar (10) Null,"
                S = S & " C04 decimal (16,2) Null,"
                S = S & " C05 decimal (16,2) Null,"
                S = S & " C06 nvarchar (100) Null,"
                S = S & " C07 nvarchar (50) Null,"
                S = S & " C08 nvarchar (255) Null,"
                S = S & " C09 nvarchar (255) Null,"
                S = S & " PRIMARY KEY  (A01))"
                sb.AppendLine(S)

                S = " Create Table TBA011Re"
                S = S & " (A01 char (15 ),"
                S = S & " C01 nvarchar (100) Null,"
                S = S & " C02 nchar (1) Null,"
                S = S & " C03 nchar (10) Null,"
                S = S & " C04 nchar (10) Null,"
                S = S & " C05 decimal (16,2) Null,"
                S = S & " C06 decimal (16,2) Null,"
                S = S & " C07 decimal (16,2) Null,"
                S = S & " C08 nchar (1) Null,"
                S = S & " C09 decimal (16,2) Null,"
                S = S & " C10 decimal (16,2) Null,"
                S = S & " C11 nvarchar (50) Null,"
                S = S & " C12 nvarchar (50) Null,"
                S = S & " C13 nvarchar (255) Null,"
                S = S & " C14 nvarchar (255) Null,"
                S = S & " C15 nchar (1) Null,"
                S = S & " C16 nchar (1) Null,"
                S = S & " PRIMARY KEY  (A01))"
                sb.AppendLine(S)

                S = " Create Table TBA011ReA"
                S = S & " (A01 nchar (15 ),"
                S = S & " A02 nchar (1),"
                S = S & " A03 nchar (20),"
                S = S & " C01 decimal (16,2) Null,"
                S = S & " C02 nchar (10) Null,"
                S = S & " C03 nchar (10) Null,"
                S = S & " C04 nchar (1) Null,"
                S = S & " C05 nvarchar (50) Null,"
                S = S & " C06 nvarchar (255) Null,"
                S = S & " C07 nvarchar (255) Null,"
                S = S & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(S)

            ' Same four tables with char/varchar text and double amounts in place of
            ' decimal(16,2), so amounts in this branch are floating point rather than fixed to two
            ' decimals.
            Case Else
                sb.Clear()
                S = " Create Table TBA011PrAdd"
                S = S & " (A01 char (15 ),"
                S = S & " A02 char (1),"
                S = S & " A03 char (20),"
                S = S & " C01 double Null,"
                S = S & " C02 char (10) Null,"
                S = S & " C03 char (10) Null,"
                S = S & " C04 char (1) Null,"
                S = S & " C05 varchar (50) Null,"
                S = S & " C06 varchar (255) Null,"
                S = S & " C07 varchar (255) Null,"
                S = S & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(S)

                S = " Create Table TBA011PrTick"
                S = S & " (A01 char (15 ),"
                S = S & " C01 varchar (100) Null,"
                S = S & " C02 char (10) Null,"
                S = S & " C03 char (10) Null,"
                S = S & " C04 double  Null,"
                S = S & " C05 double  Null,"
                S = S & " C06 varchar (100) Null,"
                S = S & " C07 varchar (50) Null,"
                S = S & " C08 varchar (255) Null,"
                S = S & " C09 varchar (255) Null,"
                S = S & " PRIMARY KEY  (A01))"
                sb.AppendLine(S)

                S = " Create Table TBA011Re"
                S = S & " (A01 char (15 ),"
                S = S & " C01 varchar (100) Null,"
                S = S & " C02 char (1) Null,"
                S = S & " C03 char (10) Null,"
                S = S & " C04 char (10) Null,"
                S = S & " C05 double  Null,"
                S = S & " C06 double  Null,"
                S = S & " C07 double  Null,"
                S = S & " C08 char (1) Null,"
                S = S & " C09 double  Null,"
                S = S & " C10 double  Null,"
                S = S & " C11 varchar (50) Null,"
                S = S & " C12 varchar (50) Null,"
                S = S & " C13 varchar (255) Null,"
                S = S & " C14 varchar (255) Null,"
                S = S & " C15 char (1) Null,"
                S = S & " C16 char (1) Null,"
                S = S & " PRIMARY KEY  (A01))"
                sb.AppendLine(S)

                S = " Create Table TBA011ReA"
                S = S & " (A01 char (15 ),"
                S = S & " A02 char (1),"
                S = S & " A03 char (20),"
                S = S & " C01 double  Null,"
                S = S & " C02 char (10) Null,"
                S = S & " C03 char (10) Null,"
                S = S & " C04 char (1) Null,"
                S = S & " C05 varchar (50) Null,"
                S = S & " C06 varchar (255) Null,"
                S = S & " C07 varchar (255) Null,"
                S = S & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(S)

        End Select

        ' AppendLine ends every statement with a line break, so the text after the last break
        ' holds no statement, and the loop bound of UBound - 1 skips that final piece. Example:
        ' four appended tables split into five pieces, indexes 0 to 4, and the loop runs 0 to 3.
        aryString = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(aryString) - 1
            ' Statements run one at a time on the caller's command in the order they were
            ' appended; an exception from any of them leaves this Sub before the version stamp
            ' below is written.
            DB.objCmd.CommandText = aryString(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' Record the step number in TBA021.C06. With no Where clause every row of TBA021 receives
        ' it; bycNo is concatenated into the SQL between single quotes.
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' Keep PcnMinDBNo equal to the value just written to TBA021.C06.
        PcnMinDBNo = bycNo

    End Sub

    ''' <summary>
    ''' Creates TBBRELOG keyed on A01, then adds columns to TBB009, TBA011, TBA015 and TBA037 and
    ''' fills them for existing rows. Both branches issue the same statements with different types.
    ''' </summary>
    Private Sub Update10149(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryString(), S As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                S = " Create Table TBBRELOG"
                S = S & " (A01 nvarchar (15 ),"
                S = S & " C01 nchar (10) Null,"
                S = S & " C02 nchar (1) Null,"
                S = S & " C03 nchar (1) Null,"
                S = S & " C04 nvarchar (20) Null,"
                S = S & " C05 decimal (16,2) Null,"
                S = S & " C06 nchar (12) Null,"
                S = S & " C07 nchar (15) Null,"
                S = S & " C08 decimal (16,2) Null,"
                S = S & " C09 nvarchar (50) Null,"
                S = S & " C10 nchar (1) Null,"
                S = S & " C11 nchar (8) Null,"
                S = S & " C12 nchar (10) Null,"
                S = S & " C13 nvarchar (50) Null,"
                S = S & " C14 nchar (1) Null,"
                S = S & " C15 nvarchar (255) Null,"
                S = S & " C16 nvarchar (255) Null"
                S = S & " PRIMARY KEY  (A01))"
                sb.AppendLine(S)

                ' Columns added with alter table are nullable, so existing rows get NULL in them.
                ' Each alter group is therefore followed by an Update that sets text to '' and
                ' amounts to 0. That Update has to come after its alters, or it names columns that
                ' do not exist yet.
                sb.AppendLine("alter table TBB009 add C44 nvarchar(20) Null")
                sb.AppendLine("alter table TBB009 add C45 nchar(20) Null")

                sb.AppendLine("Update TBB009 Set C44='',C45=''")

                sb.AppendLine("alter table TBA011 add C45 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011 add C46 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011 add C47 decimal(16,2) Null")

                ' Zero rather than NULL lets sums and other arithmetic over these amounts give
                ' numbers on rows that existed before the upgrade, since arithmetic with NULL
                ' yields NULL.
                sb.AppendLine("Update TBA011 Set C45=0,C46=0,C47=0")


                sb.AppendLine("alter table TBA015 add C36 decimal(16,2) Null")
                sb.AppendLine("alter table TBA015 add C37 decimal(16,2) Null")
                sb.AppendLine("alter table TBA015 add C38 decimal(16,2) Null")

                sb.AppendLine("Update TBA015 Set C36=0,C37=0,C38=0")


                sb.AppendLine("alter table TBA037 add C48 decimal(16,2) Null")
                sb.AppendLine("alter table TBA037 add C49 decimal(16,2) Null")
                sb.AppendLine("alter table TBA037 add C50 decimal(16,2) Null")
                sb.AppendLine("alter table TBA037 add C51 decimal(16,2) Null")

                sb.AppendLine("Update TBA037 Set C48=0,C49=0,C50=0,C51=0")

            ' Non-MSSQL branch: the same statements with varchar/char text and double amounts.
            Case Else
                sb.Clear()
                S = " Create Table TBBRELOG"
                S = S & " (A01 varchar (15 ),"
                S = S & " C01 char (10) Null,"
                S = S & " C02 char (1) Null,"
                S = S & " C03 char (1) Null,"
                S = S & " C04 varchar (20) Null,"
                S = S & " C05 double Null,"
                S = S & " C06 char (12) Null,"
                S = S & " C07 char (15) Null,"
                S = S & " C08 double Null,"
                S = S & " C09 varchar (50) Null,"
                S = S & " C10 char (1) Null,"
                S = S & " C11 char (8) Null,"
                S = S & " C12 char (10) Null,"
                S = S & " C13 varchar (50) Null,"
                S = S & " C14 char (1) Null,"
                S = S & " C15 varchar (255) Null,"
                S = S & " C16 varchar (255) Null,"
                S = S & " PRIMARY KEY  (A01))"
                sb.AppendLine(S)

                sb.AppendLine("alter table TBB009 add C44 varchar(20) Null")
                sb.AppendLine("alter table TBB009 add C45 char(20) Null")

                sb.AppendLine("Update TBB009 Set C44='',C45=''")

                sb.AppendLine("alter table TBA011 add C45 double Null")
                sb.AppendLine("alter table TBA011 add C46 double Null")
                sb.AppendLine("alter table TBA011 add C47 double Null")

                sb.AppendLine("Update TBA011 Set C45=0,C46=0,C47=0")

                sb.AppendLine("alter table TBA015 add C36 double Null")
                sb.AppendLine("alter table TBA015 add C37 double Null")
                sb.AppendLine("alter table TBA015 add C38 double Null")

                sb.AppendLine("Update TBA015 Set C36=0,C37=0,C38=0")

                sb.AppendLine("alter table TBA037 add C48 double Null")
                sb.AppendLine("alter table TBA037 add C49 double Null")
                sb.AppendLine("alter table TBA037 add C50 double Null")
                sb.AppendLine("alter table TBA037 add C51 double Null")

                sb.AppendLine("Update TBA037 Set C48=0,C49=0,C50=0,C51=0")


        End Select

        ' Split and run as in Update10148; the piece after the final line break is skipped by the
        ' loop bound.
        aryString = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(aryString) - 1
            DB.objCmd.CommandText = aryString(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        sb.Clear()
        ' Only reached when every statement above ran without throwing.
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub

    ''' <summary>
    ''' Adds C17 through C24 to TBA011Re, which Update10148 creates, so this step needs that one to
    ''' have run first. It adds five amount columns and three text columns, then runs one Update
    ''' that gives every existing row 0 or an empty string in them.
    ''' </summary>
    Private Sub Update10150(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryString() As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()

                sb.AppendLine("alter table TBA011Re add C17 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011Re add C18 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011Re add C19 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011Re add C20 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011Re add C21 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011Re add C22 nvarchar(255) Null")
                sb.AppendLine("alter table TBA011Re add C23 nvarchar(255) Null")
                sb.AppendLine("alter table TBA011Re add C24 nvarchar(255) Null")
                ' One Update covers all eight new columns. It must be appended after the eight
                ' alters, because each line runs as its own statement in the loop below.
                sb.AppendLine("Update TBA011Re Set C17=0,C18=0,C19=0,C20=0,C21=0,C22='',C23='',C24=''")

            Case Else
                sb.Clear()

                sb.AppendLine("alter table TBA011Re add C17 double Null")
                sb.AppendLine("alter table TBA011Re add C18 double Null")
                sb.AppendLine("alter table TBA011Re add C19 double Null")
                sb.AppendLine("alter table TBA011Re add C20 double Null")
                sb.AppendLine("alter table TBA011Re add C21 double Null")
                sb.AppendLine("alter table TBA011Re add C22 varchar(255) Null")
                sb.AppendLine("alter table TBA011Re add C23 varchar(255) Null")
                sb.AppendLine("alter table TBA011Re add C24 varchar(255) Null")
                sb.AppendLine("Update TBA011Re Set C17=0,C18=0,C19=0,C20=0,C21=0,C22='',C23='',C24=''")
        End Select

        ' Nine statements in either branch become ten pieces after the split, and the loop runs
        ' indexes 0 to 8.
        aryString = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(aryString) - 1
            DB.objCmd.CommandText = aryString(i)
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
    ''' Extends the tables from Update10148 further: C08 to C10 on TBA011PrAdd and TBA011ReA, and
    ''' C25 to C34 on TBA011Re, continuing after the C17 to C24 added by Update10150. Each group is
    ''' followed by an Update that fills the new columns, and the step ends by creating TBA011ReAX.
    ''' </summary>
    Private Sub Update10151(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryString(), S As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()

                sb.AppendLine("alter table TBA011PrAdd add C08 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011PrAdd add C09 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011PrAdd add C10 decimal(16,2) Null")

                sb.AppendLine("Update TBA011PrAdd Set C08=0,C09=0,C10=0")

                sb.AppendLine("alter table TBA011ReA add C08 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011ReA add C09 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011ReA add C10 decimal(16,2) Null")
                sb.AppendLine("Update TBA011ReA Set C08=0,C09=0,C10=0")

                ' C25 and C26 are one-character text columns, so the fill below gives them '' and
                ' uses 0 only for the amounts C27 to C30.
                sb.AppendLine("alter table TBA011Re add C25 nchar(1) Null")
                sb.AppendLine("alter table TBA011Re add C26 nchar(1) Null")

                sb.AppendLine("alter table TBA011Re add C27 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011Re add C28 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011Re add C29 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011Re add C30 decimal(16,2) Null")
                sb.AppendLine("alter table TBA011Re add C31 nvarchar(10) Null")
                sb.AppendLine("alter table TBA011Re add C32 nvarchar(10) Null")
                sb.AppendLine("alter table TBA011Re add C33 nvarchar(255) Null")
                sb.AppendLine("alter table TBA011Re add C34 nvarchar(255) Null")

                sb.AppendLine("Update TBA011Re Set C25='',C26='',C27=0,C28=0,C29=0,C30=0,C31='',C32='',C33='',C34=''")

                ' TBA011ReAX has the same column names and nearly the same types as TBBRELOG from
                ' Update10149; C07 and C13 differ, being nchar(10) here.
                S = " Create Table TBA011ReAX"
                S = S & " (A01 nvarchar (15 ),"
                S = S & " C01 nchar (10) Null,"
                S = S & " C02 nchar (1) Null,"
                S = S & " C03 nchar (1) Null,"
                S = S & " C04 nvarchar (20) Null,"
                S = S & " C05 decimal (16,2) Null,"
                S = S & " C06 nchar (12) Null,"
                S = S & " C07 nchar (10) Null,"
                S = S & " C08 decimal (16,2) Null,"
                S = S & " C09 nvarchar (50) Null,"
                S = S & " C10 nchar (1) Null,"
                S = S & " C11 nchar (8) Null,"
                S = S & " C12 nchar (10) Null,"
                S = S & " C13 nchar (10) Null,"
                S = S & " C14 nchar (1) Null,"
                S = S & " C15 nvarchar (255) Null,"
                S = S & " C16 nvarchar (255) Null,"
                S = S & " PRIMARY KEY  (A01))"
                sb.AppendLine(S)

            Case Else
                sb.Clear()
                sb.AppendLine("alter table TBA011PrAdd add C08 double Null")
                sb.AppendLine("alter table TBA011PrAdd add C09 double Null")
                sb.AppendLine("alter table TBA011PrAdd add C10 double Null")

                sb.AppendLine("Update TBA011PrAdd Set C08=0,C09=0,C10=0")

                sb.AppendLine("alter table TBA011ReA add C08 double Null")
                sb.AppendLine("alter table TBA011ReA add C09 double Null")
                sb.AppendLine("alter table TBA011ReA add C10 double Null")
                sb.AppendLine("Update TBA011ReA Set C08=0,C09=0,C10=0")

                sb.AppendLine("alter table TBA011Re add C25 char(1) Null")
                sb.AppendLine("alter table TBA011Re add C26 char(1) Null")
                sb.AppendLine("alter table TBA011Re add C27 double Null")

                sb.AppendLine("alter table TBA011Re add C28 double Null")
                sb.AppendLine("alter table TBA011Re add C29 double Null")
                sb.AppendLine("alter table TBA011Re add C30 double Null")
                sb.AppendLine("alter table TBA011Re add C31 varchar(10) Null")
                sb.AppendLine("alter table TBA011Re add C32 varchar(10) Null")
                sb.AppendLine("alter table TBA011Re add C33 varchar(255) Null")
                sb.AppendLine("alter table TBA011Re add C34 varchar(255) Null")

                sb.AppendLine("Update TBA011Re Set C25='',C26='',C27=0,C28=0,C29=0,C30=0,C31='',C32='',C33='',C34=''")

                ' In this branch TBA011ReAX keeps decimal(16,2) for C05 and C08, while the columns
                ' added above use double.
                S = " Create Table TBA011ReAX"
                S = S & " (A01 varchar (15 ),"
                S = S & " C01 char (10) Null,"
                S = S & " C02 char (1) Null,"
                S = S & " C03 char (1) Null,"
                S = S & " C04 varchar (20) Null,"
                S = S & " C05 decimal (16,2) Null,"
                S = S & " C06 char (12) Null,"
                S = S & " C07 char (10) Null,"
                S = S & " C08 decimal (16,2) Null,"
                S = S & " C09 varchar (50) Null,"
                S = S & " C10 char (1) Null,"
                S = S & " C11 char (8) Null,"
                S = S & " C12 char (10) Null,"
                S = S & " C13 char (10) Null,"
                S = S & " C14 char (1) Null,"
                S = S & " C15 varchar (255) Null,"
                S = S & " C16 varchar (255) Null,"
                S = S & " PRIMARY KEY  (A01))"
                sb.AppendLine(S)


        End Select

        ' Twenty statements in either branch split into twenty-one pieces, run at indexes 0 to 19.
        ' The create statement is last, after all the alters.
        aryString = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(aryString) - 1
            DB.objCmd.CommandText = aryString(i)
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
    ''' Puts the value SqlInsert returns for "10010" in several places. It re-creates that row in
    ''' TBA106 and writes the value into one column of each of several TBB tables. It also rebuilds
    ''' TBB005 with key A01, A02, A03, where A03 gets that value for every copied row instead of
    ''' being read from the old table.
    ''' </summary>
    Private Sub Update10155(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryString(), S As String

        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                ' Deleting before inserting means the step ends with exactly one TBA106 row with
                ' this A01, whether or not any were there before.
                sb.AppendLine(String.Format("Delete From TBA106 where A01={0}", SqlInsert("10010", False)))
                ' The insert lists no column names, so TBA106 must have exactly seven columns in
                ' this order. The second is set to the head-office name and the remaining five to
                ' empty strings.
                sb.AppendLine(String.Format("Insert into TBA106 values({0},'總公司','','','','','')", SqlInsert("10010", False)))
                ' None of these Updates has a Where clause, so every row of each table gets the
                ' value.
                sb.AppendLine(String.Format("Update TBB006  Set C13={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB009L Set C63={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB009  Set C43={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB009R Set C43={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB014 Set C18={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB016 Set C13={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB018 Set C11={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB020 Set C10={0}", SqlInsert("10010", False)))

                ' Rebuild of TBB005: copy all rows into a scratch table, drop TBB005, re-create it
                ' with the new layout, copy the rows back, then drop the scratch table. The copy
                ' must come before the drop, which discards the data; each reference to the
                ' scratch table uses the name Ft_TableTemp gives for "TBB005Temp".
                S = "select * into " + Ft_TableTemp("TBB005Temp") + " from TBB005"
                sb.AppendLine(S)

                S = "Drop Table TBB005"
                sb.AppendLine(S)

                ' With A03 set to one constant for every copied row, the old rows must be unique
                ' on A01 and A02. Two old rows sharing A01 and A02 would break the primary key and
                ' make the insert fail.
                S = " Create Table TBB005"
                S = S & " (A01 nchar (15),"
                S = S & " A02 nchar (5),"
                S = S & " A03 nchar (5),"
                S = S & " C01 decimal (16,2) Null,"
                S = S & " C02 nchar(1) Null,"
                S = S & " C03 decimal (16,2) Null,"
                S = S & " C04 decimal (16,2) Null,"
                S = S & " C05 decimal (16,2) Null,"
                S = S & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(S)

                ' String.Format replaces {0} in the select list with the SqlInsert literal, so A03
                ' is the same constant for every copied row rather than a column of the scratch
                ' table.
                S = " Insert into TBB005 (A01,A02,A03,C01,C02,C03,C04,C05)"
                S = S & " select A01,A02,{0},C01,C02,C03,C04,C05 from " + Ft_TableTemp("TBB005Temp")
                S = String.Format(S, SqlInsert("10010", False))
                sb.AppendLine(S)

                ' The scratch table is dropped last, so a failure in the insert leaves it in place
                ' holding the old rows.
                S = "Drop Table " + Ft_TableTemp("TBB005Temp")
                sb.AppendLine(S)

            ' Same statements with char key and text columns; amounts stay decimal(16,2) in this
            ' branch too.
            Case Else
                sb.Clear()
                sb.AppendLine(String.Format("Delete From TBA106 where A01={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Insert into TBA106 values({0},'總公司','','','','','')", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB006  Set C13={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB009L Set C63={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB009  Set C43={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB009R Set C43={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB014 Set C18={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB016 Set C13={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB018 Set C11={0}", SqlInsert("10010", False)))
                sb.AppendLine(String.Format("Update TBB020 Set C10={0}", SqlInsert("10010", False)))

                S = "select * into " + Ft_TableTemp("TBB005Temp") + " from TBB005"
                sb.AppendLine(S)

                S = "Drop Table TBB005"
                sb.AppendLine(S)

                S = " Create Table TBB005"
                S = S & " (A01 char (15),"
                S = S & " A02 char (5),"
                S = S & " A03 char (5),"
                S = S & " C01 decimal (16,2) Null,"
                S = S & " C02 char(1) Null,"
                S = S & " C03 decimal (16,2) Null,"
                S = S & " C04 decimal (16,2) Null,"
                S = S & " C05 decimal (16,2) Null,"
                S = S & " PRIMARY KEY  (A01,A02,A03))"
                sb.AppendLine(S)

                S = " Insert into TBB005 (A01,A02,A03,C01,C02,C03,C04,C05)"
                S = S & " select A01,A02,{0},C01,C02,C03,C04,C05 from " + Ft_TableTemp("TBB005Temp")
                S = String.Format(S, SqlInsert("10010", False))
                sb.AppendLine(S)

                S = "Drop Table " + Ft_TableTemp("TBB005Temp")
                sb.AppendLine(S)


        End Select

        ' Fifteen statements in either branch give sixteen pieces, and indexes 0 to 14 run.
        aryString = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(aryString) - 1
            DB.objCmd.CommandText = aryString(i)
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
    ''' Changes C10 from 'X' to 'W' on TBB012 rows whose C02 is '1', and leaves all other rows as
    ''' they were.
    ''' </summary>
    Private Sub Update10156(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim aryString() As String

        ' Both branches build the identical statement, since no column types are involved.
        Select Case PubDBType
            Case "MSSQL"
                sb.Clear()
                sb.AppendLine("Update TBB012 Set C10='W' where C02='1' and C10='X'")

            Case Else
                sb.Clear()
                sb.AppendLine("Update TBB012 Set C10='W' where C02='1' and C10='X'")

        End Select

        ' One statement splits into two pieces, so the loop runs only index 0.
        aryString = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(aryString) - 1
            DB.objCmd.CommandText = aryString(i)
            DB.objCmd.ExecuteNonQuery()
        Next


        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub

End Module
