' Database upgrade steps that move a schema to a given version number. Each numbered step shows
' progress on the login image form, builds its statements in the shared builder sb to suit
' PubDBType, runs them one at a time through DB.objCmd, and then writes the version into
' TBA021.C06 and PcnMinDBNo. UpdateDBNo writes only that version stamp. UpdateTBA037Address reads
' addresses through AdoConn1 and writes the rewritten rows through DB. Every routine clears sb
' first because it is module-level state shared between them.
Imports EZTSlogic

Partial Module fun_Update
    ''' <summary>
    ''' Adds C04 and C05 to TBB108 and TBB110, creates TBB108GR and TBB110GR, then records bycNo as
    ''' the database version.
    ''' </summary>
    Private Sub Update10523(ByRef DB As ClassDB, ByVal bycNo As String) '加簡訊SQL
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the form at once, so the new text shows before the statements start
        ' running.
        frmLogImage.Refresh()
        ' sb may still hold text from an earlier step, and without this clear that text would run
        ' again.
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                sb.AppendLine("ALTER TABLE TBB108 add C04 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBB108 add C05 nchar(26) null")
                ' Existing rows get empty strings instead of NULL in the two new columns.
                sb.AppendLine("update TBB108 set C04='',C05=''")

                sb.AppendLine("ALTER TABLE TBB110 add C04 nvarchar(255) null")
                sb.AppendLine("ALTER TABLE TBB110 add C05 nchar(26) null")
                sb.AppendLine("update TBB110 set C04='',C05=''")

                ' Both new tables share the same C01 to C05 layout and a composite key on (A01,
                ' A02).
                Dim sSql As String = "Create Table TBB108GR"
                sSql += " (A01 nchar (12),"
                sSql += " A02 int,"
                sSql += " C01 nchar (26) Null,"
                sSql += " C02 decimal (16,2) Null,"
                sSql += " C03 nchar (15) Null,"
                sSql += " C04 nvarchar (255) Null,"
                sSql += " C05 nchar (26) Null,"
                sSql += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sSql)

                sSql = " Create Table TBB110GR"
                sSql += " (A01 nchar (12),"
                sSql += " A02 int,"
                sSql += " C01 nchar (26) Null,"
                sSql += " C02 decimal (16,2) Null,"
                sSql += " C03 nchar (15) Null,"
                sSql += " C04 nvarchar (255) Null,"
                sSql += " C05 nchar (26) Null,"
                sSql += " PRIMARY KEY (A01,A02))"
                sb.AppendLine(sSql)

            ' Any type other than "MSSQL" gets char/varchar and double in place of nchar/nvarchar
            ' and decimal(16,2).
            Case Else
                sb.AppendLine("ALTER TABLE TBB108 add C04 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBB108 add C05 char(26) null")
                sb.AppendLine("update TBB108 set C04='',C05=''")

                sb.AppendLine("ALTER TABLE TBB110 add C04 varchar(255) null")
                sb.AppendLine("ALTER TABLE TBB110 add C05 char(26) null")
                sb.AppendLine("update TBB110 set C04='',C05=''")

                Dim sSql As String = "Create Table TBB108GR"
                sSql += " (A01 char (12),"
                sSql += " A02 int,"
                sSql += " C01 char (26) Null,"
                sSql += " C02 double Null,"
                sSql += " C03 char (15) Null,"
                sSql += " C04 varchar (255) Null,"
                sSql += " C05 char (26) Null,"
                sSql += " PRIMARY KEY  (A01,A02))"
                sb.AppendLine(sSql)

                sSql = " Create Table TBB110GR"
                sSql += " (A01 char (12),"
                sSql += " A02 int,"
                sSql += " C01 char (26) Null,"
                sSql += " C02 double Null,"
                sSql += " C03 char (15) Null,"
                sSql += " C04 varchar (255) Null,"
                sSql += " C05 char (26) Null,"
                sSql += " PRIMARY KEY (A01,A02))"
                sb.AppendLine(sSql)

        End Select

        ' Each AppendLine ended its statement with a line break, so splitting yields one statement
        ' per piece plus a trailing piece after the last break.
        Dim Sq() As String = sb.ToString().Split(vbCrLf)
        ' The loop stops at UBound - 1 to skip that trailing piece, which holds no statement.
        For i As Integer = 0 To UBound(Sq) - 1
            DB.objCmd.CommandText = Sq(i)
            DB.objCmd.ExecuteNonQuery()
        Next

        ' Single quotes in bycNo are doubled, so a'b is stored as a''b. The statement has no WHERE
        ' clause, so every row of TBA021 is stamped.
        Dim ts1 As String = " Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'"

        sb.Clear() : sb.AppendLine(ts1)
        ' This runs only after all schema statements succeed. Nothing here catches an exception
        ' from any of them, so a failure leaves the stored version unchanged.
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' The in-memory version is kept in step with the value just written to TBA021.
        PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Creates TBA142 keyed on (A01, A02), then records bycNo as the database version, in the same
    ''' order as Update10523.
    ''' </summary>
    Private Sub Update10526(ByRef DB As ClassDB, ByVal bycNo As String) '加訂購客戶單據單號
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Select Case PubDBType
            Case "MSSQL"
                Dim sSql As String = " Create Table TBA142"
                sSql += " (A01 char (40),"        '客戶代號
                sSql += " A02 char (40) ,"         '單別+單號
                sSql += " C01 char (5) Null,"      '單別
                sSql += " C02 varchar (20) Null,"     '單號
                sSql += " C03 varchar (20) Null,"     '參考單號
                sSql += " C04 nvarchar (255) Null,"    '庫存單號
                sSql += " C05 nvarchar (255) Null,"    '庫存單別+庫存單號
                sSql += " C06 char (1) Null,"    '類別
                sSql += " C07 char (1) Null,"    '未入庫/未銷貨
                sSql += " C08 char (1) Null,"    '已出貨/銷貨
                sSql += " C09 int Null,"          '已開發票
                ' MSSQL stores C10 as decimal(16,4), and other types store it as double.
                sSql += " C10 decimal (16,4) Null,"
                sSql += " PRIMARY KEY (A01,A02))"     '與PK
                sb.AppendLine(sSql)

            Case Else
                Dim sSql As String = " Create Table TBA142"
                sSql += " (A01 char (40),"        '客戶代號
                sSql += " A02 char (40) ,"         '單別+單號
                sSql += " C01 char (5) Null,"      '單別
                sSql += " C02 varchar (20) Null,"     '單號
                sSql += " C03 varchar (20) Null,"     '參考單號
                sSql += " C04 varchar (255) Null,"    '庫存單號
                sSql += " C05 varchar (255) Null,"    '庫存單別+庫存單號
                sSql += " C06 char (1) Null,"    '類別
                sSql += " C07 char (1) Null,"    '未入庫/未銷貨
                sSql += " C08 char (1) Null,"    '已出貨/銷貨
                sSql += " C09 int Null,"          '已開發票
                sSql += " C10 double Null,"
                sSql += " PRIMARY KEY (A01,A02))"     '與PK
                sb.AppendLine(sSql)
        End Select
        ' Only one statement is built here, but it goes through the same split-and-run loop.
        Dim Sq() As String = sb.ToString().Split(vbCrLf)
        For i As Integer = 0 To UBound(Sq) - 1
            DB.objCmd.CommandText = Sq(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        Dim ts1 As String = " Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'"

        sb.Clear() : sb.AppendLine(ts1)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Stamps the version without any schema change, for upgrades that only move the number
    ''' forward.
    ''' </summary>
    Public Sub UpdateDBNo(ByRef DB As ClassDB, ByVal bycNo As String) 'DB編號單純改號
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Dim ts1 As String = " Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'"

        sb.Clear() : sb.AppendLine(ts1)
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Rewrites old Taoyuan county-level place names in TBA037 columns C15 and C47 into their
    ''' city-district forms.
    ''' </summary>
    Private Sub UpdateTBA037Address(ByRef DB As ClassDB)
        Dim ts As String = ""
        Dim sSql As String
        Dim dtA As New DataTable
        sb.Clear()

        ' Rows are read through AdoConn1 but written through DB, so the reads and the writes use
        ' different command objects.
        sSql = " select A01,C15 from TBA037 where " & MLogin.Ft_Like("", "C15", "桃園縣")
        AdoConn1.objCmd.CommandText = sSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dtA)

        For i As Integer = 0 To dtA.Rows.Count - 1
            ' The full UPDATE text is built first, and the renames below are applied to that whole
            ' statement string.
            ts = String.Format("Update TBA037 set C15={0} where A01={1}", SqlInsert(dtA.Rows(i)("C15"), False), SqlInsert(dtA.Rows(i)("A01"), False))
            ' For example, an address starting 桃園縣中壢市 becomes 桃園市中壢區. A matched row containing
            ' none of these thirteen names is written back unchanged.
            ts = ts.Replace("桃園縣中壢市", "桃園市中壢區")
            ts = ts.Replace("桃園縣八德市", "桃園市八德區")
            ts = ts.Replace("桃園縣大園鄉", "桃園市大園區")
            ts = ts.Replace("桃園縣大溪鎮", "桃園市大溪區")
            ts = ts.Replace("桃園縣平鎮市", "桃園市平鎮區")
            ts = ts.Replace("桃園縣復興鄉", "桃園市復興區")
            ts = ts.Replace("桃園縣新屋鄉", "桃園市新屋區")
            ts = ts.Replace("桃園縣桃園市", "桃園市桃園區")
            ts = ts.Replace("桃園縣楊梅鎮", "桃園市楊梅區")
            ts = ts.Replace("桃園縣蘆竹鄉", "桃園市蘆竹區")
            ts = ts.Replace("桃園縣觀音鄉", "桃園市觀音區")
            ts = ts.Replace("桃園縣龍潭鄉", "桃園市龍潭區")
            ts = ts.Replace("桃園縣龜山鄉", "桃園市龜山區")
            sb.AppendLine(ts)
        Next
        ' Reset also drops the column schema, so the next Fill into dtA builds columns for A01 and
        ' C47 instead of keeping C15.
        dtA.Clear() : dtA.Reset()

        sSql = " select A01,C47 from TBA037 where " & MLogin.Ft_Like("", "C47", "桃園縣")
        AdoConn1.objCmd.CommandText = sSql
        AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
        AdoConn1.objAdapt.Fill(dtA)

        For i As Integer = 0 To dtA.Rows.Count - 1
            ts = String.Format("Update TBA037 set C47={0} where A01={1}", SqlInsert(dtA.Rows(i)("C47"), False), SqlInsert(dtA.Rows(i)("A01"), False))
            ts = ts.Replace("桃園縣中壢市", "桃園市中壢區")
            ts = ts.Replace("桃園縣八德市", "桃園市八德區")
            ts = ts.Replace("桃園縣大園鄉", "桃園市大園區")
            ts = ts.Replace("桃園縣大溪鎮", "桃園市大溪區")
            ts = ts.Replace("桃園縣平鎮市", "桃園市平鎮區")
            ts = ts.Replace("桃園縣復興鄉", "桃園市復興區")
            ts = ts.Replace("桃園縣新屋鄉", "桃園市新屋區")
            ts = ts.Replace("桃園縣桃園市", "桃園市桃園區")
            ts = ts.Replace("桃園縣楊梅鎮", "桃園市楊梅區")
            ts = ts.Replace("桃園縣蘆竹鄉", "桃園市蘆竹區")
            ts = ts.Replace("桃園縣觀音鄉", "桃園市觀音區")
            ts = ts.Replace("桃園縣龍潭鄉", "桃園市龍潭區")
            ts = ts.Replace("桃園縣龜山鄉", "桃園市龜山區")
            sb.AppendLine(ts)
        Next
        dtA.Clear() : dtA.Reset()

        ' Updates run only after both reads finish, so no write is made while the selects are
        ' still filling dtA.
        Dim Sq() As String = sb.ToString().Split(vbCrLf)
        For i As Integer = 0 To UBound(Sq) - 1
            DB.objCmd.CommandText = Sq(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        ' Clearing sb here keeps these UPDATE statements out of the next routine that uses the
        ' builder.
        sb.Clear()
    End Sub
End Module
