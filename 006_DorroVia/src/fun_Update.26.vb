' Runs a sequence of database upgrade steps, one method per target version bycNo. Each step shows
' its version in frmLogImage, fills the shared builder sb with one SQL statement per line, and
' runs those lines one at a time through DB.objCmd. It then writes bycNo into TBA021.C06 and
' copies it into PcnMinDBNo. The stamp comes after the step's statements, so a statement that
' throws leaves C06 and PcnMinDBNo at their previous values. sb is module-level state shared by
' every step, so each step clears it before building and after stamping.
Imports System.Text

Partial Module fun_Update

    ''' <summary>
    ''' Upgrade step that widens the stored value '1' to '00001' in TBA009AR.A03 and TBB101.C06.
    ''' Rows that hold any other value, including ones already at '00001', are left alone, so
    ''' running it a second time changes nothing.
    ''' </summary>
    Private Sub Update10327(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '更新C06欄到"10327"
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        ' Refresh repaints the form at once, so the new status text shows before the statements
        ' below keep the UI thread busy.
        frmLogImage.Refresh()
        Dim sCmd As String = ""
        ' sb is shared with the other steps, so it is emptied first to keep earlier text out of
        ' this step's statements.
        sb.Clear()
        ' Both branches append the same statements, so the result does not depend on PubDBType.
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                sCmd = " Update TBB009AR set A03='00001' where A03='1'"
                sb.AppendLine(sCmd)
                sCmd = " Update TBB101 set C06='00001' where C06='1'"
                sb.AppendLine(sCmd)
            Case Else
                sCmd = " Update TBB009AR set A03='00001' where A03='1'"
                sb.AppendLine(sCmd)
                sCmd = " Update TBB101 set C06='00001' where C06='1'"
                sb.AppendLine(sCmd)
        End Select
        ' AppendLine ends every statement with a line break, so the split leaves one extra piece
        ' after the last break. For example, two statements give three pieces, and UBound is 2.
        Dim sAry() As String = sb.ToString.Split(vbCrLf)
        ' Stopping one short of UBound skips that trailing piece. With UBound 2 the loop runs i =
        ' 0 and 1, once per statement.
        For i As Integer = 0 To UBound(sAry) - 1
            DB.objCmd.CommandText = sAry(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' bycNo is placed inside the SQL text. With no WHERE clause, the update sets C06 on every
        ' TBA021 row.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        ' This line is reached only if every ExecuteNonQuery above returned without throwing.
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Upgrade step that sets TBA001.C758 to 'A', but only when TBA001WH has a row whose C118 is
    ''' 'A'. Otherwise it only stamps the version.
    ''' </summary>
    Private Sub Update10328(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '更新C06欄到"10328"
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sCmd As String = ""
        Dim sSQL As String = ""
        sSQL = "select top 1 C118 from TBA001WH Where C118='A'"  '新增功能選項教育訓練
        Dim AA As String = ""
        ' AA holds whatever Fun_GetData returns for the lookup. In VB string comparison Nothing
        ' equals "", so a Nothing result is treated the same as no match below.
        AA = Fun_GetData(DB, sSQL, False)
        sb.Clear()
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' The update has no WHERE clause, so when the lookup matched it sets C758 on every
                ' TBA001 row.
                If AA <> "" Then
                    '新增功能選項教育訓練
                    sCmd = " Update TBA001 set C758='A'"
                    sb.AppendLine(sCmd)
                End If
            Case Else
                If AA <> "" Then
                    '新增功能選項教育訓練
                    sCmd = " Update TBA001 set C758='A'"
                    sb.AppendLine(sCmd)
                End If
        End Select
        ' When AA is empty, sb stays empty and nothing runs. The version below is still stamped,
        ' so the step counts as done either way.
        If AA <> "" Then '倉庫啟用的時候才要執行
            ' Same split as the other steps. One appended statement gives two pieces, and the loop
            ' runs only i = 0.
            Dim sAry() As String = sb.ToString.Split(vbCrLf)
            For i As Integer = 0 To UBound(sAry) - 1
                DB.objCmd.CommandText = sAry(i)
                DB.objCmd.ExecuteNonQuery()
            Next

        End If
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Upgrade step that changes TBB009L.C70 to a nullable char(10) column.
    ''' </summary>
    Private Sub Update10329(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '更新C06欄到"10329"
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sCmd As String = ""
        sb.Clear()
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' ALTER COLUMN fails if existing C70 data cannot be converted to char(10). The
                ' stamp below is then never written.
                sCmd = " ALTER TABLE TBB009L ALTER COLUMN C70 char(10) Null"
                sb.AppendLine(sCmd)
            Case Else
                sCmd = " ALTER TABLE TBB009L ALTER COLUMN C70 char(10) Null"
                sb.AppendLine(sCmd)
        End Select
        ' A schema change also goes through the same one-statement-per-command loop. Here that is
        ' one statement, so the loop runs once.
        Dim sAry() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(sAry) - 1
            DB.objCmd.CommandText = sAry(i)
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
    ''' Upgrade step that seeds TBB204 with 50 rows keyed F01 to F50. Each row gets C01 and C02 set
    ''' to 0 and C03 set to an empty string.
    ''' </summary>
    Private Sub Update10330(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '更新C06欄到"10330"
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        sb.Clear()
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' The inserts run with no existence check. Whether a second run adds copies or
                ' fails depends on constraints on TBB204.
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F01',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F02',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F03',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F04',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F05',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F06',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F07',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F08',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F09',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F10',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F11',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F12',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F13',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F14',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F15',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F16',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F17',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F18',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F19',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F20',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F21',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F22',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F23',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F24',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F25',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F26',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F27',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F28',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F29',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F30',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F31',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F32',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F33',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F34',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F35',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F36',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F37',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F38',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F39',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F40',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F41',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F42',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F43',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F44',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F45',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F46',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F47',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F48',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F49',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F50',0,0,'') ")
            Case Else
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F01',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F02',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F03',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F04',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F05',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F06',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F07',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F08',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F09',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F10',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F11',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F12',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F13',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F14',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F15',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F16',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F17',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F18',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F19',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F20',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F21',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F22',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F23',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F24',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F25',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F26',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F27',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F28',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F29',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F30',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F31',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F32',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F33',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F34',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F35',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F36',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F37',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F38',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F39',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F40',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F41',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F42',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F43',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F44',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F45',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F46',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F47',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F48',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F49',0,0,'') ")
                sb.AppendLine("insert into TBB204 (A01,C01,C02,C03) values('F50',0,0,'') ")
        End Select
        ' Fifty appended lines split into 51 pieces. The loop then runs i = 0 to 49, sending one
        ' insert per command.
        Dim sAry() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(sAry) - 1
            DB.objCmd.CommandText = sAry(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        sb.Clear()
        ' This stamp is written only after all 50 inserts succeed. If an insert throws partway,
        ' the rows already inserted stay and the version stays unchanged.
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Upgrade step that sets TBA001WH.C161 to 'A'.
    ''' </summary>
    Private Sub Update10331(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '更新C06欄到"10331"
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sCmd As String = ""
        sb.Clear()
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' The condition 1=1 is true for every row, so every row of TBA001WH gets C161 =
                ' 'A'.
                sCmd = " update TBA001WH set C161='A' Where 1=1"
                sb.AppendLine(sCmd)
            Case Else
                sCmd = " update TBA001WH set C161='A' Where 1=1"
                sb.AppendLine(sCmd)
        End Select
        Dim sAry() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(sAry) - 1
            DB.objCmd.CommandText = sAry(i)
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
    ''' Upgrade step that replaces the C02 text of four TBA003 rows, keyed by A03 codes 1006, 1007,
    ''' 1008 and 1070, with new promotion labels.
    ''' </summary>
    Private Sub Update10332(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '更新C06欄到"10332"
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sCmd As String = ""
        sb.Clear()
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' Each update touches only rows with that exact A03 code. A code with no row
                ' affects zero rows and raises no error, so the step still stamps its version.
                sCmd = " Update TBA003 set C02='促銷-活動折扣' where A03='1006'"
                sb.AppendLine(sCmd)
                sCmd = " Update TBA003 set C02='促銷-舊顧客再行銷' where A03='1007'"
                sb.AppendLine(sCmd)
                sCmd = " Update TBA003 set C02='促銷-顧客好感度維持' where A03='1008'"
                sb.AppendLine(sCmd)
                sCmd = " Update TBA003 set C02='促銷-顧客預收款' where A03='1070'"
                sb.AppendLine(sCmd)
            Case Else
                sCmd = " Update TBA003 set C02='促銷-活動折扣' where A03='1006'"
                sb.AppendLine(sCmd)
                sCmd = " Update TBA003 set C02='促銷-舊顧客再行銷' where A03='1007'"
                sb.AppendLine(sCmd)
                sCmd = " Update TBA003 set C02='促銷-顧客好感度維持' where A03='1008'"
                sb.AppendLine(sCmd)
                sCmd = " Update TBA003 set C02='促銷-顧客預收款' where A03='1070'"
                sb.AppendLine(sCmd)
        End Select
        ' Four statements give five pieces, so the loop runs i = 0 to 3.
        Dim sAry() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(sAry) - 1
            DB.objCmd.CommandText = sAry(i)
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
    ''' Upgrade step that adds two nullable char(1) columns, C61 and C62, to TBA037 and fills both
    ''' with 'B' on every row.
    ''' </summary>
    Private Sub Update10337(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        '更新C06欄到"10337"
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim sCmd As String = ""
        sb.Clear()
        Select Case Fun_Days.PubDBType
            Case "MSSQL"
                ' The two ALTER statements must come before the update, because the update names
                ' the columns they create.
                sCmd = " alter table TBA037 add C61 char(1) Null" '卡費
                sb.AppendLine(sCmd)
                sCmd = " alter table TBA037 add C62 char(1) Null" '舉卡人數
                sb.AppendLine(sCmd)
                sCmd = " Update TBA037 Set C61='B',C62='B'"
                sb.AppendLine(sCmd)
            Case Else
                sCmd = " alter table TBA037 add C61 char(1) Null" '卡費
                sb.AppendLine(sCmd)
                sCmd = " alter table TBA037 add C62 char(1) Null" '舉卡人數
                sb.AppendLine(sCmd)
                ' Without a WHERE clause, every existing TBA037 row gets 'B' in both new columns.
                ' Rows added later start as NULL unless other code sets them.
                sCmd = " Update TBA037 Set C61='B',C62='B'"
                sb.AppendLine(sCmd)
        End Select
        ' Each statement goes to the server as its own command, so the UPDATE is compiled after
        ' the ALTERs have run. In a single SQL Server batch, the new columns would not be known
        ' when the batch is compiled.
        Dim sAry() As String = sb.ToString.Split(vbCrLf)
        For i As Integer = 0 To UBound(sAry) - 1
            DB.objCmd.CommandText = sAry(i)
            DB.objCmd.ExecuteNonQuery()
        Next
        ' An ALTER throws if its column already exists, for example on a second run. Control then
        ' never reaches this stamp or PcnMinDBNo.
        sb.Clear()
        sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
        DB.objCmd.CommandText = sb.ToString
        DB.objCmd.ExecuteNonQuery()
        sb.Clear()
        PcnMinDBNo = bycNo
    End Sub

End Module
