' Database upgrade steps, each bringing the data store up to the step number passed in as bycNo.
' Every step shows a progress message on frmLogImage and builds its SQL one statement per line in
' a StringBuilder. It picks the SQL text by PubDBType, either "MSSQL" or any other value, and runs
' the lines one at a time through DB.objCmd. After the body finishes, it writes bycNo into
' TBA021.C06 and copies it to PcnMinDBNo, so the stored number moves forward only once that step's
' statements have run. Steps build on each other: Update10534 repoints the TBA015 row that
' Update10531 creates.
Imports EZTSlogic.ClassDB
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.OleDb
Imports System.Net.Mail
Imports EZInvoice.ClassEInv
Imports System.Web

Partial Module fun_Update2

    ''' <summary>
    ''' Recreates the TBA015 row keyed by PuPOS提貨券 and fills blank TBA151.C09 values with 'W'. Both
    ''' database branches issue the same text.
    ''' </summary>
    Private Sub Update10531(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        ' Refresh repaints the form at once, so the message is visible before the statements below
        ' start running.
        frmLogImage.Refresh()

        Dim objSb As New System.Text.StringBuilder
        Dim mysql(), SqlCmd, xColumn As String

        Select Case PubDBType
            Case "MSSQL"
                objSb.Clear()
                ' Deleting first means that running the step again replaces the row instead of
                ' adding a second one with the same A01.
                SqlCmd = " Delete From TBA015 where A01='" + PuPOS提貨券 + "'"
                objSb.AppendLine(SqlCmd)
                ' There are 29 columns in total. The values below are matched purely by position,
                ' so a column added here needs its value added at the same place in the list.
                xColumn = "A01,C01,C02,C03,C04,C11"
                xColumn += ",C21,C22,C23,C24"
                xColumn += ",C31"
                xColumn += ",C32,C33"
                xColumn += ",C34,C35,C36,C37,C38,C39,C40,C41,C42,C43,C44,C45,C46,C47,C48,C49"
                SqlCmd = " insert into TBA015 (" + xColumn + ") values ("
                ' Values map in order: A01 gets the voucher code, C01 and C03 its name, C02 zero,
                ' C04 'G', C11 empty, and C21 to C24 zero.
                SqlCmd &= SqlInsert(PuPOS提貨券, False) & ","
                SqlCmd &= SqlInsert(PuPOS提貨券名稱, False) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(PuPOS提貨券名稱, False) & ","
                SqlCmd &= SqlInsert("G", False) & ","
                SqlCmd &= SqlInsert("", False) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                ' C31 and C32 both get Cdays, C33 the current user name, C34 empty, C35 'Y', and
                ' C36 to C38 zero.
                SqlCmd &= SqlInsert(Cdays, False) & ","
                SqlCmd &= SqlInsert(Cdays, False) & ","
                SqlCmd &= SqlInsert(strUserName, False) & ","
                SqlCmd &= SqlInsert("", False) & ","
                SqlCmd &= SqlInsert("Y", False) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                ' C39 to C41 get 'N', C42 to C45 get the string "0" passed with the True flag like
                ' the numeric zeros above, and C46 to C49 are empty. The last value closes the
                ' parenthesis instead of adding a comma.
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("N", False))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("N", False))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("N", False))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("0", True))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("0", True))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("0", True))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("0", True))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("", False))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("", False))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("", False))
                SqlCmd = SqlCmd + String.Format("{0})", SqlInsert("", False))
                objSb.AppendLine(SqlCmd)
                ' Only rows whose C09 is an empty string change; NULL values are not matched by an
                ' equality comparison.
                objSb.AppendLine("update TBA151 set C09='W' where C09=''")
            ' Any PubDBType other than "MSSQL" lands here; the statements are the same as in the
            ' MSSQL branch.
            Case Else
                objSb.Clear()
                SqlCmd = " Delete From TBA015 where A01='" + PuPOS提貨券 + "'"
                objSb.AppendLine(SqlCmd)
                xColumn = "A01,C01,C02,C03,C04,C11"
                xColumn += ",C21,C22,C23,C24"
                xColumn += ",C31"
                xColumn += ",C32,C33"
                xColumn += ",C34,C35,C36,C37,C38,C39,C40,C41,C42,C43,C44,C45,C46,C47,C48,C49"
                SqlCmd = " insert into TBA015 (" + xColumn + ") values ("
                SqlCmd &= SqlInsert(PuPOS提貨券, False) & ","
                SqlCmd &= SqlInsert(PuPOS提貨券名稱, False) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(PuPOS提貨券名稱, False) & ","
                SqlCmd &= SqlInsert("G", False) & ","
                SqlCmd &= SqlInsert("", False) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(Cdays, False) & ","
                SqlCmd &= SqlInsert(Cdays, False) & ","
                SqlCmd &= SqlInsert(strUserName, False) & ","
                SqlCmd &= SqlInsert("", False) & ","
                SqlCmd &= SqlInsert("Y", False) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd &= SqlInsert(0, True) & ","
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("N", False))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("N", False))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("N", False))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("0", True))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("0", True))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("0", True))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("0", True))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("", False))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("", False))
                SqlCmd = SqlCmd + String.Format("{0},", SqlInsert("", False))
                SqlCmd = SqlCmd + String.Format("{0})", SqlInsert("", False))
                objSb.AppendLine(SqlCmd)
                objSb.AppendLine("update TBA151 set C09='W' where C09=''")
        End Select

        ' Splitting on Cr leaves a lone trailing Lf after the last AppendLine, so the loop stops
        ' one short of UBound. For statements A and B, the text "A\r\nB\r\n" splits into "A",
        ' "\nB" and "\n". Only indexes 0 and 1 run, and the leading Lf on the second is treated by
        ' SQL as whitespace.
        mysql = objSb.ToString().Split(ControlChars.Cr)
        For i As Integer = 0 To UBound(mysql) - 1
            ' Each statement runs on its own through the shared command. An exception leaves the
            ' method before the step number below is written.
            DB.objCmd.CommandText = mysql(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        objSb.Clear()
        ' Records the step as applied. With no WHERE clause, every TBA021 row gets the new number.
        objSb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = objSb.ToString
        DB.objCmd.ExecuteNonQuery()
        objSb.Clear()
        ' Keeps the in-memory step number in line with the value just stored.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Drops TBB006RP and creates it again with a four-part primary key (A01, A02, A03, A04), so
    ''' any rows it held are discarded.
    ''' </summary>
    Private Sub Update10532(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim objSb As New System.Text.StringBuilder
        Dim mysql(), SqlCmd As String
        SqlCmd = ""

        objSb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' The drop comes before the create, so the new column layout replaces the existing
                ' table instead of clashing with it.
                objSb.AppendLine("Drop Table TBB006RP")
                SqlCmd = "  Create Table TBB006RP"
                SqlCmd = SqlCmd + " (A01 char (5),"
                ' MSSQL uses nchar/nvarchar for A02, C06 and C07 so they hold Unicode text, and
                ' decimal(16,4) for C02 to C04. The other branch uses char/varchar and double for
                ' the same columns.
                SqlCmd = SqlCmd + " A02 nchar (26),"
                SqlCmd = SqlCmd + " A03 int,"
                SqlCmd = SqlCmd + " A04 char (19) ,"
                SqlCmd = SqlCmd + " C01 char (10) Null,"
                SqlCmd = SqlCmd + " C02 decimal (16,4) Null,"
                SqlCmd = SqlCmd + " C03 decimal (16,4) Null,"
                SqlCmd = SqlCmd + " C04 decimal (16,4) Null,"
                SqlCmd = SqlCmd + " C05 varchar (30) Null,"
                SqlCmd = SqlCmd + " C06 nvarchar (255) Null,"
                SqlCmd = SqlCmd + " C07 nvarchar (255) Null,"
                SqlCmd = SqlCmd + " C08 varchar (20) Null,"
                SqlCmd = SqlCmd + " C09 varchar (20) Null,"
                SqlCmd = SqlCmd + " C10 char (19) Null,"
                SqlCmd = SqlCmd + " C11 char (19) Null,"
                SqlCmd = SqlCmd + " PRIMARY KEY  (A01,A02,A03,A04))"
                objSb.AppendLine(SqlCmd)
            Case Else
                objSb.AppendLine("Drop Table TBB006RP")
                SqlCmd = "  Create Table TBB006RP"
                SqlCmd = SqlCmd + " (A01 char (5),"
                SqlCmd = SqlCmd + " A02 char (26),"
                SqlCmd = SqlCmd + " A03 int,"
                SqlCmd = SqlCmd + " A04 char (19),"
                SqlCmd = SqlCmd + " C01 char (10) Null,"
                SqlCmd = SqlCmd + " C02 double Null,"
                SqlCmd = SqlCmd + " C03 double Null,"
                SqlCmd = SqlCmd + " C04 double Null,"
                SqlCmd = SqlCmd + " C05 varchar (30) Null,"
                SqlCmd = SqlCmd + " C06 varchar (255) Null,"
                SqlCmd = SqlCmd + " C07 varchar (255) Null,"
                SqlCmd = SqlCmd + " C08 varchar (20) Null,"
                SqlCmd = SqlCmd + " C09 varchar (20) Null,"
                SqlCmd = SqlCmd + " C10 char (19) Null,"
                SqlCmd = SqlCmd + " C11 char (19) Null,"
                SqlCmd = SqlCmd + " PRIMARY KEY  (A01,A02,A03,A04))"
                objSb.AppendLine(SqlCmd)
        End Select

        ' This is the same Cr split as in Update10531, skipping the trailing Lf fragment.
        mysql = objSb.ToString().Split(ControlChars.Cr)
        For i As Integer = 0 To UBound(mysql) - 1
            DB.objCmd.CommandText = mysql(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        objSb.Clear()
        objSb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = objSb.ToString
        DB.objCmd.ExecuteNonQuery()
        objSb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBA023 and adds a TBA014 category row for PuPOS計時收費服務類別 named 提貨券. It then links the
    ''' PuPOS提貨券 row in TBA015 to that category and blanks NULL TBB009AC.C03 values.
    ''' </summary>
    Private Sub Update10534(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim objSb As New System.Text.StringBuilder
        Dim mysql(), SqlCmd As String
        SqlCmd = ""

        objSb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' Unlike TBB006RP in Update10532, TBA023 is created without a drop beforehand.
                SqlCmd = "  Create Table TBA023"
                SqlCmd = SqlCmd + " (A01 char (50),"
                SqlCmd = SqlCmd + " C01 varchar (30) Null,"
                SqlCmd = SqlCmd + " C02 varchar (30) Null,"
                SqlCmd = SqlCmd + " C03 varchar (30) Null,"
                SqlCmd = SqlCmd + " C04 varchar (30) Null,"
                SqlCmd = SqlCmd + " C05 varchar (30) Null,"
                SqlCmd = SqlCmd + " PRIMARY KEY (A01))"
                objSb.AppendLine(SqlCmd)
                ' The category row is deleted and reinserted, so it exists with these values (C02
                ' = 99999, C03 empty) before TBA015 is pointed at it.
                objSb.AppendLine("delete from TBA014 where A01='" + PuPOS計時收費服務類別 + "'")
                ' The N prefix makes the name a Unicode literal for SQL Server, so the Chinese
                ' text reaches nvarchar columns intact. The other branch passes a plain literal.
                objSb.AppendLine("Insert into TBA014 (A01,C01,C02,C03) values('" + PuPOS計時收費服務類別 + "',N'提貨券',99999,'')")
                ' Replaces the 'G' that Update10531 wrote into C04 with the new category code. It
                ' changes a row only if one with A01 = PuPOS提貨券 exists, such as the one
                ' Update10531 inserts.
                SqlCmd = " Update TBA015 set C04='" + PuPOS計時收費服務類別 + "' "
                SqlCmd += String.Format(" where A01={0}", SqlInsert(PuPOS提貨券, False))
                objSb.AppendLine(SqlCmd)
                ' Turns NULL C03 values into empty strings so that later comparisons against ''
                ' also match those rows.
                objSb.AppendLine("Update TBB009AC set C03='' where C03 is null")
            Case Else
                SqlCmd = "  Create Table TBA023"
                SqlCmd = SqlCmd + " (A01 char (50),"
                SqlCmd = SqlCmd + " C01 varchar (30) Null,"
                SqlCmd = SqlCmd + " C02 varchar (30) Null,"
                SqlCmd = SqlCmd + " C03 varchar (30) Null,"
                SqlCmd = SqlCmd + " C04 varchar (30) Null,"
                SqlCmd = SqlCmd + " C05 varchar (30) Null,"
                SqlCmd = SqlCmd + " PRIMARY KEY (A01))"
                objSb.AppendLine(SqlCmd)
                objSb.AppendLine("delete from TBA014 where A01='" + PuPOS計時收費服務類別 + "'")
                objSb.AppendLine("Insert into TBA014 (A01,C01,C02,C03) values('" + PuPOS計時收費服務類別 + "','提貨券',99999,'')")
                SqlCmd = " Update TBA015 set C04='" + PuPOS計時收費服務類別 + "' "
                SqlCmd += String.Format(" where A01={0}", SqlInsert(PuPOS提貨券, False))
                objSb.AppendLine(SqlCmd)
                objSb.AppendLine("Update TBB009AC set C03='' where C03 is null")
        End Select

        mysql = objSb.ToString().Split(ControlChars.Cr)
        For i As Integer = 0 To UBound(mysql) - 1
            DB.objCmd.CommandText = mysql(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        objSb.Clear()
        objSb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = objSb.ToString
        DB.objCmd.ExecuteNonQuery()
        objSb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Replaces NULL with an empty string in TBA013.C03 and TBB009AC.C03 to C05, with no schema
    ''' change. Running it again changes nothing, because only NULL rows match.
    ''' </summary>
    Private Sub Update10535(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" + bycNo + "」，請耐心等待。 "
        frmLogImage.Refresh()

        Dim objSb As New System.Text.StringBuilder
        Dim mysql() As String

        objSb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                objSb.AppendLine("Update TBA013 set C03='' where C03 is null")
                ' Update10534 already cleared this column. Repeating it touches only rows that are
                ' still NULL at this point.
                objSb.AppendLine("Update TBB009AC set C03='' where C03 is null")
                objSb.AppendLine("Update TBB009AC set C04='' where C04 is null")
                objSb.AppendLine("Update TBB009AC set C05='' where C05 is null")
            Case Else
                objSb.AppendLine("Update TBA013 set C03='' where C03 is null")
                objSb.AppendLine("Update TBB009AC set C03='' where C03 is null")
                objSb.AppendLine("Update TBB009AC set C04='' where C04 is null")
                objSb.AppendLine("Update TBB009AC set C05='' where C05 is null")
        End Select

        ' This is the same Cr split as in the other steps: four statements give five pieces, and
        ' indexes 0 to 3 run.
        mysql = objSb.ToString().Split(ControlChars.Cr)
        For i As Integer = 0 To UBound(mysql) - 1
            DB.objCmd.CommandText = mysql(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        objSb.Clear()
        ' The step is stamped only after all four NULL clean-ups have run without an exception.
        objSb.AppendLine(" Update TBA021 set C06='" + bycNo + "'")
        DB.objCmd.CommandText = objSb.ToString
        DB.objCmd.ExecuteNonQuery()
        objSb.Clear()
        PcnMinDBNo = bycNo
    End Sub

End Module
