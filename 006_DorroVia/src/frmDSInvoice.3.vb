' Saves one invoice as a header row in TBINVO and one detail row in TBINVOD for each row of mydt1,
' all inside a single transaction on AdoConn1. The header and its details share the key VA01, and
' the details are numbered from 1 in A02. Header values come from the form's text boxes and
' labels, the caller's page1, int2or3 and strWHID, and str銷售單號. Detail values come from mydt1
' columns 1 to 6. Any exception rolls back both the header and the detail inserts, reports through
' ShowMsg, and returns False.
Imports System.Net.Mail
Partial Public Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the commit succeeds, and False after a rollback, so callers can use
    ''' the result to tell whether the invoice was stored.
    ''' </summary>
    Private Function funInvoice(page1 As Integer, int2or3 As Integer, strWHID As String) As Boolean
        Try

            '------開始交易
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()
            Dim SQL As String = ""
            ' VA01 is fetched once and written as A01 of the header and of every detail row, which
            ' is what ties the detail rows to their header.
            Dim VA01 As String = Get_Number("TBINVO", "A01", 10, AdoConn1)
            '----insert Table Data:
            SQL = " insert into TBINVO ("
            SQL = SQL + "A01,"
            SQL = SQL + "C01,"
            SQL = SQL + "C02,"
            SQL = SQL + "C03,"
            SQL = SQL + "C04,"
            SQL = SQL + "C05,"
            SQL = SQL + "C06,"
            SQL = SQL + "C07,"
            SQL = SQL + "C08,"
            SQL = SQL + "C09,"
            SQL = SQL + "C10,"
            SQL = SQL + "C11,"
            SQL = SQL + "C12,"
            SQL = SQL + "C13,"
            SQL = SQL + "C14,"
            SQL = SQL + "C15,"
            SQL = SQL + "C16,"
            SQL = SQL + "C17,"
            SQL = SQL + "C18,"
            SQL = SQL + "C19"
            SQL = SQL + ") values ("
            SQL &= SqlInsert(VA01) & ","        'A01
            SQL = SQL & SqlInsert(txtC01.Text.Trim) & ","        'C01
            SQL = SQL & SqlInsert(Me.TxtC02.Text.Trim) & ","        'C02
            SQL = SQL & SqlInsert(Me.txtC03.Text.Trim) & ","        'C03
            ' C04, C08 and C11 are written as empty strings, while C05 is always "A" and C10 is
            ' always "Y" for invoices created here.
            SQL = SQL & SqlInsert("") & ","        'C04
            SQL = SQL & SqlInsert("A") & ","        'C05
            SQL = SQL & SqlInsert(FormatRound(Me.lblC06.Text.Trim, 0, 0), True) & ","        'C06
            SQL = SQL & SqlInsert(FormatRound(Me.lblC07.Text.Trim, 0, 0), True) & ","        'C07
            SQL = SQL & SqlInsert("") & ","        'C08
            SQL = SQL & SqlInsert(Me.txtC09.Text.Trim) & ","        'C09
            SQL = SQL & SqlInsert("Y") & ","        'C10
            SQL = SQL & SqlInsert("") & ","        'C11
            SQL = SQL & SqlInsert(txtC12.Text.Trim) & ","        'C12
            SQL = SQL & SqlInsert(Fun_Days.ctime7f()) & ","        'C13
            ' page1 and int2or3 come straight from the caller and land in C14 and C16, and C15
            ' always starts at "0".
            SQL = SQL & SqlInsert(page1.ToString, True) & ","        'C14
            SQL = SQL & SqlInsert("0", True) & ","        'C15
            SQL = SQL & SqlInsert(int2or3, True) & ","        'C16
            SQL = SQL & SqlInsert(str銷售單號) & ","        'C17
            SQL = SQL & SqlInsert(strWHID) & ","        'C18
            SQL = SQL & SqlInsert(TxtC19.Text.Trim) & ")"        'C19
            With AdoConn1
                .objCmd.CommandText = SQL
                .objCmd.ExecuteNonQuery()
            End With

            ' I1 is a 1-based line number kept apart from the 0-based row index I, so for mydt1
            ' rows 0, 1 and 2, A02 gets 1, 2 and 3.
            Dim I1 As Integer = 1
            ' If mydt1 has no rows, only the header is inserted, and it is still committed.
            For I As Integer = 0 To mydt1.Rows.Count - 1
                '----insert Table Data:
                SQL = " insert into TBINVOD ("
                SQL = SQL + "A01,"   '(AutoNumber)*
                SQL = SQL + "A02,"   '(Number)*
                SQL = SQL + "C01,"   '(String)
                SQL = SQL + "C02,"   '(String)
                SQL = SQL + "C03,"   '(String)
                SQL = SQL + "C04,"   '(Currency)
                SQL = SQL + "C05,"   '(Currency)
                SQL = SQL + "C06,"   '(String)
                SQL = SQL + "C07,"   '(String)
                SQL = SQL + "C08,"   '(String)
                SQL = SQL + "C09,"   '(String)
                SQL = SQL + "C10,"   '(String)
                SQL = SQL + "C11,"   '(Number)
                SQL = SQL + "C12"    '(Number)
                SQL = SQL + ") values ("
                SQL &= SqlInsert(VA01) & ","        'A01 (AutoNumber)
                SQL = SQL & SqlInsert(I1) & ","        'A02 (Number)
                SQL = SQL & SqlInsert(mydt1.Rows(I).Item(1)) & ","        'C01 (String)
                SQL = SQL & SqlInsert(mydt1.Rows(I).Item(2)) & ","        'C02 (String)
                SQL = SQL & SqlInsert(mydt1.Rows(I).Item(3)) & ","        'C03 (String)
                SQL = SQL & SqlInsert(FormatRound(mydt1.Rows(I).Item(4), 0, 0), True) & ","        'C04 (Currency)
                SQL = SQL & SqlInsert(FormatRound(mydt1.Rows(I).Item(5), 0, 0), True) & ","        'C05 (Currency)
                ' Every detail row repeats the header's txtC09 value in its own C06.
                SQL = SQL & SqlInsert(txtC09.Text.Trim) & ","        'C06 (String)
                ' Concatenating with an empty string hands SqlInsert a String instead of the raw
                ' cell object used for columns 1 to 3.
                SQL = SQL & SqlInsert(mydt1.Rows(I).Item(6) & "") & ","        'C07 (String)
                SQL = SQL & SqlInsert("") & ","        'C08 (String)
                SQL = SQL & SqlInsert("") & ","        'C09 (String)
                SQL = SQL & SqlInsert("0", True) & ","        'C10 (String)
                SQL = SQL & SqlInsert("0", True) & ","        'C11 (Number)
                SQL = SQL & SqlInsert("0", True) & ")"        'C12 (Number)

                With AdoConn1
                    .objCmd.CommandText = SQL
                    .objCmd.ExecuteNonQuery()
                End With
                I1 += 1
            Next
            ' The commit comes only after the header and all detail inserts, so a failure on any
            ' row leaves no partial invoice.
            AdoConn1.objCmd.Transaction.Commit()

            Return True
        Catch ex As Exception
            ' The rollback undoes the header insert as well as any detail rows already inserted in
            ' this call.
            AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            Call ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
    End Function
End Class
