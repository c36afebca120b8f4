' Prints an invoice either through a Windows print document or over a serial port, and saves a
' sales invoice header with its detail rows in one database transaction. Both print routines first
' copy the rows of the shared table mydt1 whose item category code is 'C' into tbz and fill tbx
' through subGetTbx. They then build the print text and send it to the printer. Afterwards they
' drop a temporary table and clear tbx, tby and tbz, so each print starts from empty tables.
' funInvoice reads the form's text boxes and labels for the header, and it writes one detail row
' for every row of mydt1.
Imports System
Imports System.Data.OleDb
Imports NPOI.SS.Formula.Functions

Imports MySharpZip.Zip


Imports System.Drawing.Printing
Imports EZTdwAES

Partial Public Class frmDSInvoiceSaveM
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns the flag from PrnInvoice_New, or 0 when any step throws, so a return of 0 alone does
    ''' not show whether printing succeeded.
    ''' </summary>
    Private Function fun_PrnInvoice(ByVal strA01 As String, Optional bolPos As Boolean = False) As Integer
        Dim cancel_flag As Integer = 0 ' 初期化（0:正常、1:異常）
        Dim prStr As String = ""
        Dim q As System.Drawing.Printing.PaperSize


        Try

            ' The filter is cleared and then set, so the view applies only the 'C' condition and
            ' no filter left from earlier.
            mydt1.DefaultView.RowFilter = ""
            mydt1.DefaultView.RowFilter = " 項目類別代碼='C'"
            ' ToTable copies only the rows that pass the filter into tbz. The filter is cleared
            ' right after, so later reads of mydt1.DefaultView see every row again.
            tbz = mydt1.DefaultView.ToTable

            mydt1.DefaultView.RowFilter = ""

            ' 發票一聯 y1,y2
            Call subGetTbx(Me, tbx, strA01, bolPos)
            cancel_flag = PrnInvoice_New(Me, tbx, tby, tbz, prStr, prPrintStr, bolPos, True)

            ' The built text is kept in the form-level prPrintStr and the local buffer is emptied
            ' for the next use.
            prPrintStr = prStr
            prStr = ""   '收集字串


            PrintDocument1.PrinterSettings.PrinterName = PuC73 '這個是預設印表機
            ' When INV3_paper is empty, the printer's own paper size stays in place. Otherwise
            ' each listed size whose PaperName matches exactly is applied, so if two sizes share a
            ' name the last one wins.
            If INV3_paper <> "" Then
                For Each q In PrintDocument1.PrinterSettings.PaperSizes

                    If q.PaperName = INV3_paper Then
                        PrintDocument1.PrinterSettings.DefaultPageSettings.PaperSize = q
                        PrintDocument1.DefaultPageSettings.PaperSize = q

                    End If
                Next
            End If

            ' Print raises the page events before it returns, so the page output runs while tbx,
            ' tby and tbz still hold their data.
            PrintDocument1.Print() ' 文件列印

            AdoConn1.Exec_Sql("Drop table " & Ft_TableTemp("PrintDitll") & "", 0, False, "")
            tbx.Rows.Clear()
            tby.Rows.Clear()
            tbz.Rows.Clear()
        Catch ex As Exception
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
            Return 0
        End Try


        Return cancel_flag
    End Function


    ''' <summary>
    ''' Serial variant of fun_PrnInvoice: the data is prepared the same way, but Prn2Invoice builds
    ''' the text on a port object created for this call only. On an exception it returns 0, like
    ''' fun_PrnInvoice.
    ''' </summary>
    Private Function fun_PrnInvoice2(ByVal strA01 As String, Optional bolPos As Boolean = False) As Integer
        Dim cancel_flag As Integer = 0 ' 初期化（0:正常、1:異常）
        Dim prStr As String = ""

        Dim PrnSerial As New IO.Ports.SerialPort

        Dim rtn As String = ""

        Try

            mydt1.DefaultView.RowFilter = ""

            mydt1.DefaultView.RowFilter = " 項目類別代碼='C'"
            tbz = mydt1.DefaultView.ToTable

            mydt1.DefaultView.RowFilter = ""

            ' 發票一聯 y1,y2
            Call subGetTbx(Me, tbx, strA01, bolPos)

            ' rtn is filled by Iv2_ready but is not checked afterwards, so printing goes on
            ' whatever it holds.
            Call Iv2_ready(PrnSerial, PuC74, rtn)


            cancel_flag = Prn2Invoice(PrnSerial, Me, tbx, tby, tbz, prStr, prPrintStr, bolPos)

            ' The whole string is sent in one call, only after Prn2Invoice has finished building
            ' it.
            Iv2_sendall(PrnSerial, prStr)
            prStr = ""

            AdoConn1.Exec_Sql("Drop table " & Ft_TableTemp("PrintDitll") & "", 0, False, "")

            tbx.Rows.Clear()
            tby.Rows.Clear()
            tbz.Rows.Clear()
        Catch ex As Exception
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
            Return 0
        End Try


        Return cancel_flag
    End Function

    '新增一筆銷售單
    Private Function funInvoice(ByVal page1 As Integer, ByVal int2or3 As Integer, ByRef strINo As String, ByVal Whid As String) As Boolean
        ' Every insert below runs in one transaction. A failure at any row rolls back the header
        ' and all detail rows and returns False. strINo is ByRef and is set before the inserts, so
        ' the caller still sees the drawn number after a failure.
        Try
            AdoConn1.objCmd.Transaction = AdoConn1.Cn.BeginTransaction()

            Dim sql21 As String = ""

            ' The number is taken from TBINVO column A01 inside the open transaction, before
            ' anything is inserted.
            strINo = Get_Number("TBINVO", "A01", 10, AdoConn1)
            sql21 = " insert into TBINVO ("
            sql21 &= "A01,"
            sql21 &= "C01,"
            sql21 &= "C02,"
            sql21 &= "C03,"
            sql21 &= "C04,"
            sql21 &= "C05,"
            sql21 &= "C06,"
            sql21 &= "C07,"    '各計稅額數值
            sql21 &= "C08,"
            sql21 &= "C09,"
            sql21 &= "C10,"
            sql21 &= "C11,"    '銷售人員
            sql21 &= "C12,"
            sql21 &= "C13,"
            sql21 &= "C14,"
            sql21 &= "C15,"
            sql21 &= "C16,"
            sql21 &= "C17,"
            sql21 &= "C18,"
            sql21 &= "C19"
            sql21 &= ") values ("
            sql21 &= SqlInsert(strINo, False) & ","
            sql21 &= SqlInsert(txtC01.Text.Trim, False) & ","
            sql21 &= SqlInsert(TxtC02.Text.Trim, False) & ","
            sql21 &= SqlInsert(txtC03.Text.Trim, False) & ","
            sql21 &= SqlInsert("", False) & ","
            ' C05 is always 'A', C10 is always 'Y', and C15 is always numeric 0; C14 and C16 take
            ' page1 and int2or3 as numbers.
            sql21 &= SqlInsert("A", False) & ","
            sql21 &= SqlInsert(FormatRound(lblC06.Text.Trim, False, False), True) & ","
            sql21 &= SqlInsert(FormatRound(lblC07.Text.Trim, False, False), True) & ","
            sql21 &= SqlInsert("", False) & ","
            sql21 &= SqlInsert(txtC09.Text.Trim, False) & ","
            sql21 &= SqlInsert("Y", False) & ","
            sql21 &= SqlInsert("", False) & ","  '未出貨區
            sql21 &= SqlInsert(txtC12.Text.Trim, False) & ","
            sql21 &= SqlInsert(ctime7f(), False) & ","
            sql21 &= SqlInsert(page1.ToString, True) & ","
            sql21 &= SqlInsert("0", True) & ","
            sql21 &= SqlInsert(int2or3, True) & ","
            sql21 &= SqlInsert(str銷售單號, False) & ","
            sql21 &= SqlInsert(Whid, False) & ","
            sql21 &= SqlInsert(TxtC19.Text, False) & ")"
            AdoConn1.objCmd.CommandText = sql21
            AdoConn1.objCmd.ExecuteNonQuery()

            ' Detail line numbers start at 1 and follow the row order of mydt1 itself, not the
            ' filtered view. For example, three rows get A02 values 1, 2 and 3.
            Dim int1 As Integer = 1

            For ii As Integer = 0 To mydt1.Rows.Count - 1
                sql21 = " insert into TBINVOD ("
                sql21 &= "A01,"
                sql21 &= "A02,"
                sql21 &= "C01,"
                sql21 &= "C02,"
                sql21 &= "C03,"
                sql21 &= "C04,"
                sql21 &= "C05,"
                sql21 &= "C06,"
                sql21 &= "C07,"
                sql21 &= "C08,"
                sql21 &= "C09,"
                sql21 &= "C10,"
                sql21 &= "C11,"
                sql21 &= "C12"
                sql21 &= ") values ("
                sql21 &= SqlInsert(strINo, False) & ","
                sql21 &= SqlInsert(int1, False) & ","
                ' Items 1 to 5 of each row are read by position, so mydt1's column order must
                ' match this mapping, and item 0 is not stored. Items 4 and 5 are passed through
                ' FormatRound and written as numbers.
                sql21 &= SqlInsert(mydt1.Rows(ii).Item(1), False) & ","
                sql21 &= SqlInsert(mydt1.Rows(ii).Item(2), False) & ","
                sql21 &= SqlInsert(mydt1.Rows(ii).Item(3), False) & ","
                sql21 &= SqlInsert(FormatRound((mydt1.Rows(ii).Item(4)), False, False), True) & ","
                sql21 &= SqlInsert(FormatRound((mydt1.Rows(ii).Item(5)), False, False), True) & ","
                sql21 &= SqlInsert(txtC09.Text.Trim, False) & ","
                sql21 &= SqlInsert("N", False) & ","
                sql21 &= SqlInsert("", False) & ","
                sql21 &= SqlInsert("", False) & ","
                sql21 &= SqlInsert("0", True) & ","
                sql21 &= SqlInsert("0", True) & ","
                sql21 &= SqlInsert("0", True) & ")"
                AdoConn1.objCmd.CommandText = sql21
                AdoConn1.objCmd.ExecuteNonQuery()
                int1 = int1 + 1
            Next

            AdoConn1.objCmd.Transaction.Commit()
            Return True

        Catch ex As Exception
            Call AdoConn1.objCmd.Transaction.Rollback()
            Err.Description = Err.Description
            ShowMsg(Me, ex, Err, "", False)
            Return False
        End Try
    End Function

End Class
