' Holds three module-level helpers: one refreshes exchange rates stored in TBA116 through the
' EZInvoice client, one builds lowercase sort keys for stock-report rows and re-sorts the table,
' and one creates an order's voucher after the payment-method account codes have been prepared.
Imports System.Text
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.Util
Imports NPOI.HSSF.Util

Imports System.Security.Cryptography

Imports System.Web

Imports Ionic.Zip


Partial Module Fun_Appdef

    ''' <summary>
    ''' 更新EZInvo 匯率
    ''' </summary>
    Public Function fun_ExchangeRateUp() As Boolean
        Dim oEzInvo As New EZInvoice.InvoiceClient
        Dim dt As New DataTable
        ' C02 starts as an empty string for every row, so a row is only written back if
        ' dtExchangeRate fills C02 in.
        Dim sS As String = "Select A01,'' as C02,C05 C05 from TBA116 "
        Dim errMessage As String = ""
        Dim sB As New StringBuilder
        Try
            sB.Clear()
            dt = AdoConn1.GetDataTable(AdoConn1, sS, errMessage)
            If dt.Rows.Count > 0 Then
                Dim r As Integer
                If oEzInvo.dtExchangeRate(dt) Then
                    For r = 0 To dt.Rows.Count - 1
                        ' Rows whose C02 is still blank are skipped.
                        If Trim(dt.Rows(r)("C02")) = "" Then Continue For
                        sS = " Update TBA116 set "
                        sS += String.Format(" C02={0}", SqlInsert(dt.Rows(r)("C02"), False))
                        sS += String.Format(",C05={0}", Sqlnume_9Q(dt.Rows(r)("C05"), 4))
                        sS += String.Format(" where A01={0}", SqlInsert(dt.Rows(r)("A01"), False))
                        ' Each UPDATE is appended as its own line, so every row is sent together
                        ' in the single Exec_SqlMSAC call below.
                        sB.AppendLine(sS)
                    Next
                End If
                Call Exec_SqlMSAC(AdoConn1, sB, False, Nothing, Nothing)
            End If
        Catch ex As Exception
            ' Any exception makes the result False.
            Return False
        End Try
        Return True
    End Function

    '庫存報表(QTY24)
    Public Sub pro_data_shot_庫存報表(ByRef tb1 As DataTable)
        Dim i As Integer = 0
        For i = 0 To tb1.Rows.Count - 1
            ' A blank s1 means the row has no suffix to replace, so the keys are just the
            ' lowercased code and name.
            If tb1.Rows(i)("s1").ToString.Trim = "" Then
                tb1.Rows(i)("o1") = tb1.Rows(i)("ItemCode").ToString.ToLower
                tb1.Rows(i)("o2") = tb1.Rows(i)("ItemName").ToString.ToLower
            Else
                If (InStr_fw(tb1.Rows(i)("ItemCode").ToString, "-") <> 0) Then
                    ' The text is lowercased before Replace, so s1 matches regardless of case. For
                    ' example, ItemCode "AB-Red" with s1 "RED" gives "ab" followed by AddZero(s2,
                    ' 10).
                    tb1.Rows(i)("o1") = tb1.Rows(i)("ItemCode").ToString.ToLower.Replace("-" & tb1.Rows(i)("s1").ToString.ToLower, AddZero(tb1.Rows(i)("s2").ToString, 10))
                End If
                If (InStr_fw(tb1.Rows(i)("ItemCode").ToString, "_") <> 0) Then
                    ' If a value contains both separators, this result overwrites the "-" result.
                    ' If it contains neither, o1 keeps its earlier value.
                    tb1.Rows(i)("o1") = tb1.Rows(i)("ItemCode").ToString.ToLower.Replace("_" & tb1.Rows(i)("s1").ToString.ToLower, AddZero(tb1.Rows(i)("s2").ToString, 10))
                End If
                If (InStr_fw(tb1.Rows(i)("ItemName").ToString, "-") <> 0) Then
                    tb1.Rows(i)("o2") = tb1.Rows(i)("ItemName").ToString.ToLower.Replace("-" & tb1.Rows(i)("s1").ToString.ToLower, AddZero(tb1.Rows(i)("s2").ToString, 10))
                End If
                If (InStr_fw(tb1.Rows(i)("ItemName").ToString, "_") <> 0) Then
                    tb1.Rows(i)("o2") = tb1.Rows(i)("ItemName").ToString.ToLower.Replace("_" & tb1.Rows(i)("s1").ToString.ToLower, AddZero(tb1.Rows(i)("s2").ToString, 10))
                End If
            End If
        Next
        If PuC137 = "B" Then
            tb1.DefaultView.Sort = "o1"
        Else
            tb1.DefaultView.Sort = "o2"
        End If
        ' tb1 is ByRef, so the caller receives this sorted copy.
        tb1 = tb1.DefaultView.ToTable.Copy
    End Sub

    ''' <summary>
    ''' 需收款方式的關系數據庫 是否已存在  及數據 自動建立 不指定方式的
    ''' </summary>
    Public Function fun_傳票_訂單_Add(ByRef DB As EZTSlogic.ClassDB, ByVal by訂單單號 As String, ByRef ref傳票編碼 As String, ByRef errMessage As String) As Boolean
        Try

            ' Payment-method account codes are prepared before the voucher is added.
            If Not fun_收款方式_ACCODE_自動處理(DB, errMessage) Then
                Err.Description = errMessage
                Err.Raise(1)
            End If
            Dim bacc As New EZTSlogic.BACC

            If Not bacc.fun_Order_Subpoena_Add(DB, by訂單單號, ref傳票編碼, PubLoginID, "", errMessage) Then
                Err.Description = errMessage
                Err.Raise(1)
            End If
            Return True
        Catch ex As Exception
            ' Err.Description carries the message raised above back to the caller through
            ' errMessage.
            errMessage = Err.Description
            Return False
        End Try
    End Function


End Module
