' Builds, without running it, the SQL text that fills a warehouse drop-down with code (cNo) and
' display text (cText) pairs from TBA106. The category argument picks a row filter. The global
' PuWarehouseInLock decides whether the list is narrowed to the warehouses tied to the current
' login, which come from that user's TBA002WH rows plus the C17 column of the user's TBA002 row.
' Every branch orders by C12 then A01, and the string is returned as Object for callers to
' execute.
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Data.SqlClient
Module fun_ComboTSQL
    '建立Combo選單 SQL WareHouse
    Function fun_ComboWarehouseTSQL(Optional ByVal str倉庫分類 As String = "") As Object
        Dim strSQLw As String
        ' The default empty argument falls to Case Else, the plain list without a C13 filter.
        Select Case str倉庫分類
            Case "A"    '程式有用到的程式要加don_t change
                'DON'T CHANGE
                If PuWarehouseInLock = False Then
                    strSQLw = "Select A01 as cNo,C01 as cText from TBA106 "
                    strSQLw = strSQLw & " where C08<>'Y' "
                    ' Category A hides rows whose C13 is B or E; in the locked branch below only
                    ' C08 is checked.
                    strSQLw = strSQLw & " and C13 not in('B','E')"
                    strSQLw = strSQLw & " order by C12,A01"
                Else
                    strSQLw = " Select a.A01 as cNo,a.C01 as cText from TBA106 a"
                    strSQLw = strSQLw & " inner join "
                    ' UNION drops duplicates, so a warehouse found both in TBA002WH and as the
                    ' user's C17 joins once; the inner join keeps only TBA106 rows in that set.
                    strSQLw = strSQLw & " (Select A02 as A01 from TBA002WH where A01={0}"
                    strSQLw = strSQLw & " union "
                    strSQLw = strSQLw & " Select C17 as A01 from TBA002 where A01={0}) b on a.A01=b.A01"
                    strSQLw = strSQLw & " where a.C08<>'Y' "
                    strSQLw = strSQLw & " order by a.C12,a.A01"
                    ' Both {0} placeholders receive the same value, the login ID after passing
                    ' through SqlInsert.
                    strSQLw = String.Format(strSQLw, SqlInsert(PubLoginID, False))
                End If
            Case "B"    '程式有用到的程式要加don_t change
                'DON'T CHANGE
                If PuWarehouseInLock = False Then
                    strSQLw = "Select A01 as cNo,C01 as cText from TBA106 "
                    strSQLw = strSQLw & " where C08<>'Y' "
                    strSQLw = strSQLw & " and C13 not in('G') "
                    strSQLw = strSQLw & " order by C12,A01"
                Else
                    strSQLw = " Select a.A01 as cNo,a.C01 as cText from TBA106 a"
                    strSQLw = strSQLw & " inner join "
                    strSQLw = strSQLw & " (Select A02 as A01 from TBA002WH where A01={0}"
                    strSQLw = strSQLw & " union "
                    strSQLw = strSQLw & " Select C17 as A01 from TBA002 where A01={0}) b on a.A01=b.A01"
                    strSQLw = strSQLw & " where a.C08<>'Y' "
                    strSQLw = strSQLw & " order by a.C12,a.A01"
                    strSQLw = String.Format(strSQLw, SqlInsert(PubLoginID, False))
                End If
            ' Category Z ignores both the lock and the C08 flag, listing every TBA106 row.
            Case "Z"
                strSQLw = "Select A01 as cNo,C01 as cText from TBA106 "
                strSQLw = strSQLw & " order by C12,A01"
            Case Else
                If PuWarehouseInLock = False Then
                    strSQLw = "Select A01 as cNo,C01 as cText from TBA106 "
                    strSQLw = strSQLw & " where C08<>'Y' order by C12,A01"
                Else
                    strSQLw = " Select a.A01 as cNo,a.C01 as cText from TBA106 a"
                    strSQLw = strSQLw & " inner join "
                    strSQLw = strSQLw & " (Select A02 as A01 from TBA002WH where A01={0}"
                    strSQLw = strSQLw & " union "
                    strSQLw = strSQLw & " Select C17 as A01 from TBA002 where A01={0}) b on a.A01=b.A01"
                    strSQLw = strSQLw & " where a.C08<>'Y' "
                    strSQLw = strSQLw & " order by a.C12,a.A01"
                    strSQLw = String.Format(strSQLw, SqlInsert(PubLoginID, False))
                End If
        End Select
        Return strSQLw
    End Function
End Module
