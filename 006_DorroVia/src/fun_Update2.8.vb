' Upgrade steps that bring the database to version numbers 10582 through 10592. Each Private Sub
' shows a progress message, queues SQL text in a StringBuilder, runs the queued statements one by
' one on DB.objCmd, and then stamps bycNo into TBA021.C06 and copies it to PcnMinDBNo. Lookups and
' row lists are read through AdoConn1 while the batch is still being built, so they see the data
' as it stood before any queued statement runs. The stamp is written only after every queued
' statement has executed, so a statement that throws leaves the stored number at its previous
' value. Update10592 is the exception: it queues no batch, updates a table in another database
' through AdoSer, and writes an ini setting before the stamp.
Partial Module fun_Update2
    ''' <summary>
    ''' Adds TBA140 entries 1101, 1112 and 1123 if they are missing, fills blank TBB009AC.C06 values
    ''' with them, and gives qualifying TBA012 rows default C13/C14/C17/C18 codes. Each insert is
    ''' guarded by a lookup and each update writes only blank fields, so a second run queues no
    ''' inserts and changes no filled value.
    ''' </summary>
    Private Sub Update10582(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        ' Refresh forces the label to repaint now, because the work that follows keeps the UI
        ' thread busy until the step ends.
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SQL1() As String
        Dim Str1$ = "", Str2 = ""
        Dim Dt1 = New DataTable
        Dim xSQL1 As New System.Text.StringBuilder
        xSQL1.Clear()
        ' Both branches build exactly the same statements; PubDBType only picks which copy runs,
        ' so any edit must be made in both.
        Select Case PubDBType
            Case "MSSQL"
                '==照會計科目檔的10582分錄資料新增
                Str1 = " select A01 from TBA140"
                ' The lookup runs on AdoConn1 before any queued insert has executed; an empty
                ' trimmed result means the account row is missing, so an insert is queued.
                Str1 += String.Format(" where A01={0}", SqlInsert("1101"))
                If AdoConn1.GetData(AdoConn1, Str1).Trim = "" Then '取單頭資料
                    ' New TBA140 rows get the fw-wrapped label in C01, the code's first digit ("1"
                    ' here) in C02, and "B" in C03 to C05; every TBA140 insert in this module
                    ' follows this column pattern.
                    Str1 = " insert into TBA140(A01,C01,C02,C03,C04,C05) values("
                    Str1 += String.Format("{0},", SqlInsert("1101"))
                    Str1 += String.Format("{0},", SqlInsert(fw("現金")))
                    Str1 += String.Format("{0},", SqlInsert("1"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0})", SqlInsert("B"))
                    xSQL1.AppendLine(Str1)
                End If
                Str1 = " select A01 from TBA140"
                Str1 += String.Format(" where A01={0}", SqlInsert("1112"))
                If AdoConn1.GetData(AdoConn1, Str1).Trim = "" Then '取單頭資料
                    Str1 = " insert into TBA140(A01,C01,C02,C03,C04,C05) values("
                    Str1 += String.Format("{0},", SqlInsert("1112"))
                    Str1 += String.Format("{0},", SqlInsert(fw("銀行存款")))
                    Str1 += String.Format("{0},", SqlInsert("1"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0})", SqlInsert("B"))
                    xSQL1.AppendLine(Str1)
                End If
                Str1 = " select A01 from TBA140"
                Str1 += String.Format(" where A01={0}", SqlInsert("1123"))
                If AdoConn1.GetData(AdoConn1, Str1).Trim = "" Then '取單頭資料
                    Str1 = " insert into TBA140(A01,C01,C02,C03,C04,C05) values("
                    Str1 += String.Format("{0},", SqlInsert("1123"))
                    Str1 += String.Format("{0},", SqlInsert(fw("應收帳款")))
                    Str1 += String.Format("{0},", SqlInsert("1"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0})", SqlInsert("B"))
                    xSQL1.AppendLine(Str1)
                End If
                ' Blank C06 becomes 1123 on every TBB009AC row except 00000, 00001 and 00004;
                ' 00000 and 00004 stay blank, and 00001 is handled by the next statement.
                Str1 = "Update TBB009AC set C06='1123'"
                Str1 += String.Format(" where C06='' and A01 not in({0},{1},{2})", SqlInsert("00000"), SqlInsert("00001"), SqlInsert("00004"))
                xSQL1.AppendLine(Str1)
                ' The two updates touch disjoint rows, because 00001 is excluded above, so their
                ' order does not change the result. The C06='' guard keeps any value 00001 already
                ' has.
                Str1 = "Update TBB009AC set C06='1101'"
                Str1 += String.Format(" where A01 ={0}", SqlInsert("00001"))
                Str1 += " and C06=''"
                xSQL1.AppendLine(Str1)
                '==收款一般設定
                Str1 = "select * from TBA012 "
                Str1 += " where left(A01,1)='6' and C01<>''"
                Dt1 = AdoConn1.GetDataTable(AdoConn1, Str1, Str2)
                For I = 0 To Dt1.Rows.Count - 1
                    If Trim(Dt1.Rows(I).Item("C13")) = "" And Trim(Dt1.Rows(I).Item("C14")) = "" And
                        Trim(Dt1.Rows(I).Item("C17")) = "" And Trim(Dt1.Rows(I).Item("C18")) = "" Then
                        ' The trimmed code is used for the lookup, the insert and the WHERE
                        ' clause, so all three refer to the same key.
                        Dim xA01$ = Trim(Dt1.Rows(I).Item("A01"))
                        Str1 = " select A01 from TBA140"
                        Str1 += String.Format(" where A01={0}", SqlInsert(xA01))
                        If AdoConn1.GetData(AdoConn1, Str1).Trim = "" Then '取單頭資料
                            Str1 = " insert into TBA140(A01,C01,C02,C03,C04,C05) values("
                            Str1 += String.Format("{0},", SqlInsert(xA01))
                            Str1 += String.Format("{0},", SqlInsert(Dt1.Rows(I).Item("C01")))
                            ' C02 takes the first character of the code, which is always "6" here
                            ' because of the left(A01,1) filter.
                            Str1 += String.Format("{0},", SqlInsert(xA01.Substring(0, 1)))
                            Str1 += String.Format("{0},", SqlInsert("B"))
                            Str1 += String.Format("{0},", SqlInsert("B"))
                            Str1 += String.Format("{0})", SqlInsert("B"))
                            xSQL1.AppendLine(Str1)
                        End If
                        ' Example: a row with A01 "6101" gets C13 and C17 = 6101, C14 = 1101 and
                        ' C18 = 1112. It points at its own TBA140 entry plus the 1101 and 1112
                        ' entries checked above.
                        Str1 = " Update TBA012 set "
                        Str1 += String.Format("C13={0}", SqlInsert(xA01))
                        Str1 += String.Format(",C14={0}", SqlInsert("1101"))
                        Str1 += String.Format(",C17={0}", SqlInsert(xA01))
                        Str1 += String.Format(",C18={0}", SqlInsert("1112"))
                        Str1 += String.Format(" where A01={0}", SqlInsert(xA01))
                        xSQL1.AppendLine(Str1)
                    End If
                Next
                ' The queued statements already hold every value they need from Dt1, so its rows
                ' can be dropped here.
                Dt1.Clear()
            Case Else
                Str1 = " select A01 from TBA140"
                Str1 += String.Format(" where A01={0}", SqlInsert("1101"))
                If AdoConn1.GetData(AdoConn1, Str1).Trim = "" Then '取單頭資料
                    Str1 = " insert into TBA140(A01,C01,C02,C03,C04,C05) values("
                    Str1 += String.Format("{0},", SqlInsert("1101"))
                    Str1 += String.Format("{0},", SqlInsert(fw("現金")))
                    Str1 += String.Format("{0},", SqlInsert("1"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0})", SqlInsert("B"))
                    xSQL1.AppendLine(Str1)
                End If
                Str1 = " select A01 from TBA140"
                Str1 += String.Format(" where A01={0}", SqlInsert("1112"))
                If AdoConn1.GetData(AdoConn1, Str1).Trim = "" Then '取單頭資料
                    Str1 = " insert into TBA140(A01,C01,C02,C03,C04,C05) values("
                    Str1 += String.Format("{0},", SqlInsert("1112"))
                    Str1 += String.Format("{0},", SqlInsert(fw("銀行存款")))
                    Str1 += String.Format("{0},", SqlInsert("1"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0})", SqlInsert("B"))
                    xSQL1.AppendLine(Str1)
                End If
                Str1 = " select A01 from TBA140"
                Str1 += String.Format(" where A01={0}", SqlInsert("1123"))
                If AdoConn1.GetData(AdoConn1, Str1).Trim = "" Then '取單頭資料
                    Str1 = " insert into TBA140(A01,C01,C02,C03,C04,C05) values("
                    Str1 += String.Format("{0},", SqlInsert("1123"))
                    Str1 += String.Format("{0},", SqlInsert(fw("應收帳款")))
                    Str1 += String.Format("{0},", SqlInsert("1"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0})", SqlInsert("B"))
                    xSQL1.AppendLine(Str1)
                End If
                ' This branch is a copy of the MSSQL branch, statement for statement.
                Str1 = "Update TBB009AC set C06='1123'"
                Str1 += String.Format(" where C06='' and A01 not in({0},{1},{2})", SqlInsert("00000"), SqlInsert("00001"), SqlInsert("00004"))
                xSQL1.AppendLine(Str1)
                Str1 = "Update TBB009AC set C06='1101'"
                Str1 += String.Format(" where A01 ={0}", SqlInsert("00001"))
                Str1 += " and C06=''"
                xSQL1.AppendLine(Str1)
                '==收款一般設定
                Str1 = "select * from TBA012 "
                Str1 += " where left(A01,1)='6' and C01<>''"
                Dt1 = AdoConn1.GetDataTable(AdoConn1, Str1, Str2)
                For I = 0 To Dt1.Rows.Count - 1
                    If Trim(Dt1.Rows(I).Item("C13")) = "" And Trim(Dt1.Rows(I).Item("C14")) = "" And
                        Trim(Dt1.Rows(I).Item("C17")) = "" And Trim(Dt1.Rows(I).Item("C18")) = "" Then
                        Dim xA01$ = Trim(Dt1.Rows(I).Item("A01"))
                        Str1 = " select A01 from TBA140"
                        Str1 += String.Format(" where A01={0}", SqlInsert(xA01))
                        If AdoConn1.GetData(AdoConn1, Str1).Trim = "" Then '取單頭資料
                            Str1 = " insert into TBA140(A01,C01,C02,C03,C04,C05) values("
                            Str1 += String.Format("{0},", SqlInsert(xA01))
                            Str1 += String.Format("{0},", SqlInsert(Dt1.Rows(I).Item("C01")))
                            Str1 += String.Format("{0},", SqlInsert(xA01.Substring(0, 1)))
                            Str1 += String.Format("{0},", SqlInsert("B"))
                            Str1 += String.Format("{0},", SqlInsert("B"))
                            Str1 += String.Format("{0})", SqlInsert("B"))
                            xSQL1.AppendLine(Str1)
                        End If
                        Str1 = " Update TBA012 set "
                        Str1 += String.Format("C13={0}", SqlInsert(xA01))
                        Str1 += String.Format(",C14={0}", SqlInsert("1101"))
                        Str1 += String.Format(",C17={0}", SqlInsert(xA01))
                        Str1 += String.Format(",C18={0}", SqlInsert("1112"))
                        Str1 += String.Format(" where A01={0}", SqlInsert(xA01))
                        xSQL1.AppendLine(Str1)
                    End If
                Next
                Dt1.Clear()
        End Select

        '===========================================================================開始寫入程式
        SQL1 = xSQL1.ToString.Split(vbCrLf)
        For I = 0 To UBound(SQL1) - 1
            ' Statements run in the order they were queued, each as its own command; one that
            ' throws leaves this method before the version stamp below.
            DB.objCmd.CommandText = SQL1(I) : DB.objCmd.ExecuteNonQuery()
        Next
        xSQL1.Clear()
        ' Quotes in bycNo are doubled so the number stays inside the SQL literal. The update has
        ' no WHERE clause, so every TBA021 row receives the value.
        xSQL1.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = xSQL1.ToString : DB.objCmd.ExecuteNonQuery()
        xSQL1.Clear()
        ' Keeps in memory the number just stored in TBA021.C06.
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Adds TBA140 entry 5401 (C02 "5") if it is missing and points C855 of every TBA001M row at
    ''' it, then stamps bycNo.
    ''' </summary>
    Private Sub Update10586(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SQL1() As String
        Dim Str1$ = ""
        Dim Dt1 = New DataTable
        Dim Dr1 As DataRow
        Dim xSQL1 As New System.Text.StringBuilder
        xSQL1.Clear()
        Select Case PubDBType
            Case "MSSQL"
                Str1 = " select A01 from TBA140"
                Str1 += String.Format(" where A01={0}", SqlInsert("5401"))
                If AdoConn1.GetData(AdoConn1, Str1).Trim = "" Then '取單頭資料
                    Str1 = " insert into TBA140(A01,C01,C02,C03,C04,C05) values("
                    Str1 += String.Format("{0},", SqlInsert("5401"))
                    Str1 += String.Format("{0},", SqlInsert(fw("銷貨運費")))
                    Str1 += String.Format("{0},", SqlInsert("5"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0})", SqlInsert("B"))
                    xSQL1.AppendLine(Str1)
                End If
                ' There is no WHERE clause, so every TBA001M row gets 5401 whatever it held
                ' before. The statement is queued after the insert, so when the batch runs the
                ' entry exists before it is referenced.
                Str1 = "Update TBA001M set C855='5401'"
                xSQL1.AppendLine(Str1)
            Case Else
                Str1 = " select A01 from TBA140"
                Str1 += String.Format(" where A01={0}", SqlInsert("5401"))
                If AdoConn1.GetData(AdoConn1, Str1).Trim = "" Then '取單頭資料
                    Str1 = " insert into TBA140(A01,C01,C02,C03,C04,C05) values("
                    Str1 += String.Format("{0},", SqlInsert("5401"))
                    Str1 += String.Format("{0},", SqlInsert(fw("銷貨運費")))
                    Str1 += String.Format("{0},", SqlInsert("5"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0},", SqlInsert("B"))
                    Str1 += String.Format("{0})", SqlInsert("B"))
                    xSQL1.AppendLine(Str1)
                End If
                Str1 = "Update TBA001M set C855='5401'"
                xSQL1.AppendLine(Str1)
        End Select

        '===========================================================================開始寫入程式
        SQL1 = xSQL1.ToString.Split(vbCrLf)
        For I = 0 To UBound(SQL1) - 1
            DB.objCmd.CommandText = SQL1(I) : DB.objCmd.ExecuteNonQuery()
        Next
        xSQL1.Clear()
        xSQL1.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = xSQL1.ToString : DB.objCmd.ExecuteNonQuery()
        xSQL1.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Fills blank C90 values in TBB009L with 00001 and copies C46 into C92 where C45 is not '0',
    ''' then stamps bycNo.
    ''' </summary>
    Private Sub Update10587(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SQL1() As String
        Dim Str1$ = ""
        Dim Dt1 = New DataTable
        Dim Dr1 As DataRow
        Dim xSQL1 As New System.Text.StringBuilder
        xSQL1.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' The condition compares the expression Ft_IIF_Isnull builds from C90 and ''
                ' against an empty string; matching rows get 00001.
                Str1 = " update TBB009L set C90='00001' where " & Ft_IIF_Isnull("C90", "''") & "=''"
                xSQL1.AppendLine(Str1)
                ' Under SQL comparison rules, rows whose C45 is '0' or null keep their current
                ' C92. The two statements write different columns, so their order does not matter.
                Str1 = " update TBB009L set C92=C46 where C45<>'0'"
                xSQL1.AppendLine(Str1)
            Case Else
                Str1 = " update TBB009L set C90='00001' where " & Ft_IIF_Isnull("C90", "''") & "=''"
                xSQL1.AppendLine(Str1)
                Str1 = " update TBB009L set C92=C46 where C45<>'0'"
                xSQL1.AppendLine(Str1)
        End Select

        '===========================================================================開始寫入程式
        SQL1 = xSQL1.ToString.Split(vbCrLf)
        For I = 0 To UBound(SQL1) - 1
            DB.objCmd.CommandText = SQL1(I) : DB.objCmd.ExecuteNonQuery()
        Next
        xSQL1.Clear()
        xSQL1.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = xSQL1.ToString : DB.objCmd.ExecuteNonQuery()
        xSQL1.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Empties C01 of the TBA012 row whose A01 is 4153, then stamps bycNo.
    ''' </summary>
    Private Sub Update10588(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SQL1() As String
        Dim Str1$ = ""
        Dim Dt1 = New DataTable
        Dim Dr1 As DataRow
        Dim xSQL1 As New System.Text.StringBuilder
        xSQL1.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' If no row has A01 4153, the update affects zero rows and raises no error.
                Str1 = " update TBA012 set C01='' where A01='4153'"
                xSQL1.AppendLine(Str1)
            Case Else
                Str1 = " update TBA012 set C01='' where A01='4153'"
                xSQL1.AppendLine(Str1)
        End Select

        '===========================================================================開始寫入程式
        SQL1 = xSQL1.ToString.Split(vbCrLf)
        For I = 0 To UBound(SQL1) - 1
            DB.objCmd.CommandText = SQL1(I) : DB.objCmd.ExecuteNonQuery()
        Next
        xSQL1.Clear()
        xSQL1.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = xSQL1.ToString : DB.objCmd.ExecuteNonQuery()
        xSQL1.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Sets C838 to B on every TBA001M row, since there is no WHERE clause, then stamps bycNo.
    ''' </summary>
    Private Sub Update10589(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SQL1() As String
        Dim Str1$ = ""
        Dim Dt1 = New DataTable
        Dim Dr1 As DataRow
        Dim xSQL1 As New System.Text.StringBuilder
        xSQL1.Clear()
        Select Case PubDBType
            Case "MSSQL"
                Str1 = " update TBA001M set C838='B' "
                xSQL1.AppendLine(Str1)
            Case Else
                Str1 = " update TBA001M set C838='B' "
                xSQL1.AppendLine(Str1)
        End Select

        '===========================================================================開始寫入程式
        SQL1 = xSQL1.ToString.Split(vbCrLf)
        For I = 0 To UBound(SQL1) - 1
            DB.objCmd.CommandText = SQL1(I) : DB.objCmd.ExecuteNonQuery()
        Next
        xSQL1.Clear()
        xSQL1.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        DB.objCmd.CommandText = xSQL1.ToString : DB.objCmd.ExecuteNonQuery()
        xSQL1.Clear()
        PcnMinDBNo = bycNo

    End Sub
    ''' <summary>
    ''' Takes AdoSer as an extra connection for a write outside the upgraded database. Nothing is
    ''' queued in xSQL1 before the stamp, so SQL1 is a plain String that runs directly.
    ''' </summary>
    Private Sub Update10592(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String, ByRef AdoSer As ClassMSDB)
        frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
        frmLogImage.Refresh()
        Dim SQL1$ = ""
        Dim Str1$ = ""
        Dim Dt1 = New DataTable
        Dim Dr1 As DataRow
        Dim xSQL1 As New System.Text.StringBuilder
        xSQL1.Clear()
        Select Case PubDBType
            Case "MSSQL"
                ' Only the MSSQL branch does any work here, and only when the C767 value read from
                ' TBA001 equals "A"; other database types go straight to the ini write and the
                ' stamp.
                If AdoConn1.GetData(AdoConn1, "SELECT TOP 1 C767 FROM TBA001") = "A" Then
                    Dim xC07$ = AdoConn1.GetData(AdoConn1, "SELECT TOP 1 C07 FROM TBA021")
                    ' A blank C07 skips the remote update, so no row is matched on an empty
                    ' account value.
                    If xC07.Trim <> "" Then
                        ' Runs on AdoSer rather than DB, so it targets a different connection. It
                        ' sets 開通 to Y on rows whose 申裝帳號 equals the C07 value.
                        SQL1 = "UPDATE telbevia.dbo.EZ申裝資料 SET 開通='Y'"
                        SQL1 += String.Format(" where 申裝帳號={0}", SqlInsert(xC07))
                        AdoSer.objCmd.CommandText = SQL1
                        AdoSer.objCmd.ExecuteNonQuery()
                    End If
                End If
            Case Else
        End Select
        ' Runs for every database type, and always before the version stamp.
        ini_rw("DorroVia_BIG", "BIG", "B", True, True)
        xSQL1.Clear()
        xSQL1.AppendLine(" Update TBA021 set C06='" & Replace(bycNo, "'", "''") & "'")
        ' The stamp is written after the remote update, so a failure there leaves TBA021.C06
        ' unchanged.
        DB.objCmd.CommandText = xSQL1.ToString : DB.objCmd.ExecuteNonQuery()
        xSQL1.Clear()
        PcnMinDBNo = bycNo

    End Sub
End Module
