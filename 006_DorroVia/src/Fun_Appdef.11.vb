' Prints shipping labels for convenience-store pickup orders listed in a DataTable, merges them
' into one PDF and sends it to the printer. Each row whose C86 marks a ruten order for a store
' chain gets a label PDF from prigetPDF_露天貨運. When PuC267 is "B", an order slip is generated ahead
' of it. Every file path goes into listF, and ii counts the queued files. After the loop,
' PrintTools.Core.組合PDF merges the files with a paper mode chosen by PuC265, the result is written
' to a timestamped file under TEMP, and fun_prnPDF prints it. A StringBuilder collects a per-order
' report that fun_sbTxtopen displays.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading
Imports System.Web
Imports System.Windows.Forms.ListView
Imports NPOI.HSSF.UserModel

Imports HWND = System.IntPtr

Partial Module Fun_Appdef
    ''' <summary>
    ''' Returns True only when at least one file was queued and merging and printing succeeded. A
    ''' failure on a single row is logged in SB and the loop moves on to the next row.
    ''' </summary>
    Public Function fun_prn_露天_貨運單(ByVal dt1 As DataTable) As Boolean


        Dim listF As New List(Of String)
        Dim p1 As String = "" '超取能作業的廠商代號1=7-11;2=全家
        Dim p2 As String = "" '超取能作業的庫存代號4=三重2庫;3=新莊1庫
        Dim p3 As String = "" '超取客代
        Dim p4 As String = "" '訂單單號
        Dim ii As Integer = 0
        Dim execP As Boolean = False
        Dim irowCNT As Integer
        Dim i As Integer
        Dim SB As New System.Text.StringBuilder
        Dim 商品資料 As String = ""
        Dim int_i = 0
        Dim int_ii = 0

        Try

            For Each row As DataRow In dt1.Rows
                int_i = int_i + 1
                p1 = "" '超取能作業的廠商代號1=7-11;2=全家
                p2 = "" '超取能作業的庫存代號4=三重2庫;3=新莊1庫
                p3 = "" '超取客代
                p4 = "" '訂單單號
                i = 0 '超取家數
                '===========================================================================================

                If row("C86").ToString.Trim.IndexOf("(ruten)") > -1 And row("C86").ToString.Trim.IndexOf("(7-11)") > -1 Then
                    '小7
                    i = CINT_X(row("C86").ToString.Trim.Split("€")(3))
                    ' C86 is split on "€". Field 3 becomes the count i passed to the label
                    ' generator, and for FamilyMart field 0 becomes p2. The four chain checks are
                    ' not exclusive, so if C86 names more than one chain, the last matching block
                    ' wins.
                    p1 = row("SNO").ToString.Trim
                    p2 = ""
                    p3 = "(7-11)"
                    p4 = row("A01").ToString.Trim()
                End If
                '===========================================================================================

                If row("C86").ToString.Trim.IndexOf("(ruten)") > -1 And row("C86").ToString.Trim.IndexOf("(FamilyMart)") > -1 Then
                    '全家
                    i = CINT_X(row("C86").ToString.Trim.Split("€")(3))
                    p1 = row("SNO").ToString.Trim
                    p2 = row("C86").ToString.Trim.Split("€")(0)
                    p3 = "(FamilyMart)"
                    p4 = row("A01").ToString.Trim()
                End If
                '===========================================================================================

                If row("C86").ToString.Trim.IndexOf("(ruten)") > -1 And row("C86").ToString.Trim.IndexOf("(Hi-Life)") > -1 Then
                    '萊爾富
                    i = CINT_X(row("C86").ToString.Trim.Split("€")(3))
                    p1 = row("SNO").ToString.Trim
                    p2 = ""
                    p3 = "(Hi-Life)"
                    p4 = row("A01").ToString.Trim()
                End If
                '===========================================================================================

                If row("C86").ToString.Trim.IndexOf("(ruten)") > -1 And row("C86").ToString.Trim.IndexOf("(OKmart)") > -1 Then
                    ''OK便利商店
                    i = CINT_X(row("C86").ToString.Trim.Split("€")(3))
                    p1 = row("SNO").ToString.Trim
                    p2 = ""
                    p3 = "(OKmart)"
                    p4 = row("A01").ToString.Trim()
                End If
                '===========================================================================================


                If p1.Trim <> "" Then
                    ' p1 holds SNO, so rows with no matched chain or an empty SNO are skipped.
                    ' Each remaining row has its own Try, so one failure does not stop the batch.
                    Try
                        ''出貨倉庫資料
                        Call out_WHM_house_load(row("訂單倉庫").ToString, False)

                        ' The row's warehouse data is loaded before the label is built.
                        Dim strPATH As String = ""
                        ' On failure 商品資料 holds the message. Err.Raise then sends it to the row's
                        ' Catch, which writes it into SB.
                        If prigetPDF_露天貨運(p3, p1, p2, i, strPATH, 商品資料) = False Then
                            Err.Description = 商品資料
                            Err.Raise(1)
                        Else
                            ' The order is marked as printed and its ID added to pub_dt_PDF_印出貨單成功
                            ' only after its label was created.
                            Call sub_Update_prn_物流單(p4)
                            ''將傳回成功的單號
                            Dim drT As DataRow = pub_dt_PDF_印出貨單成功.NewRow()
                            drT("OrderID") = p4.ToString
                            pub_dt_PDF_印出貨單成功.Rows.Add(drT)
                        End If


                        ' The order slip gets a second attempt before raising. Its path is added
                        ' to listF before the label's path, so the slip comes first in the merged
                        ' PDF.
                        If PuC267 = "B" Then
                            Dim strPATH2 As String = ""
                            If prigetPDF_訂單出貨單(pub_訂單_frmName, p4, strPATH2, 商品資料, False, False, False, "") = False Then
                                If prigetPDF_訂單出貨單(pub_訂單_frmName, p4, strPATH2, 商品資料, False, False, False, "") = False Then
                                    Err.Description = 商品資料
                                    Err.Raise(1)
                                End If
                            End If
                            ii = ii + 1
                            listF.Add(strPATH2)
                        End If
                        ''增加檔案
                        ii = ii + 1
                        listF.Add(strPATH)

                        ' In mode "B" four files share a page, so ii = 5 gives Ceiling(5 / 4) = 2.
                        ' In other modes each file is one page, so the page number equals ii.
                        If PuC265.Trim = "B" Then
                            irowCNT = Math.Ceiling(ii / 4)
                        Else
                            irowCNT = ii
                        End If

                        SB.AppendLine("訂單單號:" & p4 & " 印出於第" & irowCNT & "頁")

                    Catch ex As Exception
                        ' Err.Description carries the message raised inside the row's Try.
                        SB.AppendLine("訂單單號:" & p4 & " 印出失敗")
                        SB.AppendLine(Err.Description)
                    End Try

                End If

                If int_i Mod 2 <> 0 Then
                    int_ii = int_ii + 1
                    If int_ii >= 10 Then int_ii = 0
                    Dim strBug As String = ""
                    For ix As Integer = 0 To int_ii
                        strBug = strBug & "."
                    Next
                    Application.DoEvents()
                End If

                ' Yielding to the message loop on each row keeps the form responsive during long
                ' batches.
                Application.DoEvents()
            Next

            System.Threading.Thread.Sleep(500)
            ' The millisecond timestamp gives each run its own output file under Apppath\TEMP.
            Dim strFileNAME As String = getDayyyyyMMddHHmmssfff() & ".pdf"
            Dim strPathALL As String = Apppath & "\TEMP\" & strFileNAME

            execP = False

            If ii >= 1 Then
                Try
                    Dim resultStream1 As MemoryStream = Nothing

                    ' "A" requests small-to-A5 sizing, and every other value, including "B",
                    ' forces A4.
                    Select Case PuC265
                        Case "A"
                            resultStream1 = New MemoryStream(PrintTools.Core.組合PDF(listF, PrintTools.Core.紙張尺寸.由小到大A5))
                        Case "C"
                            resultStream1 = New MemoryStream(PrintTools.Core.組合PDF(listF, PrintTools.Core.紙張尺寸.強制A4))
                        Case "D"
                            resultStream1 = New MemoryStream(PrintTools.Core.組合PDF(listF, PrintTools.Core.紙張尺寸.強制A4))
                        Case Else
                            resultStream1 = New MemoryStream(PrintTools.Core.組合PDF(listF, PrintTools.Core.紙張尺寸.強制A4))
                    End Select

                    Dim d = resultStream1.Length
                    Dim originalStream As Stream = resultStream1
                    ' The merged bytes are copied in 1024-byte chunks into the new file, and both
                    ' streams are closed afterwards.
                    Dim resultStream As Stream = New FileStream(strPathALL, FileMode.Create)
                    Dim total As Long = 0
                    Dim buffer As Byte() = New Byte(1023) {}
                    Dim strOUT1 As Integer = originalStream.Read(buffer, 0, buffer.Length)
                    While strOUT1 > 0
                        total = strOUT1 + total : Application.DoEvents()
                        resultStream.Write(buffer, 0, strOUT1)
                        strOUT1 = originalStream.Read(buffer, 0, buffer.Length)
                        Application.DoEvents()
                    End While
                    resultStream.Close()
                    originalStream.Close()
                    resultStream1.Close()
                    ' execP becomes True only after the whole file has been written, and it gates
                    ' printing.
                    execP = True

                Catch ex As Exception
                    Err.Description = Err.Description
                    Err.Raise(1)
                End Try
            End If
            If execP Then

                If PuC265.Trim = "B" Then
                    irowCNT = Math.Ceiling(ii / 4)
                Else
                    irowCNT = ii
                End If

                ' fun_prnPDF receives the file count and the merged path, and any message it
                ' returns comes back through 商品資料.
                If fun_prnPDF(ii, strPathALL, 商品資料) = False Then
                    Err.Description = 商品資料
                    Err.Raise(1)
                End If

            End If

            Try
                ' The report is shown only when something was queued, and an error while showing
                ' it is ignored.
                If SB.Length > 0 AndAlso ii > 0 Then
                    Call fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), SB)
                End If
            Catch ex As Exception

            End Try
            ' When nothing was queued, raising sends the row log and this message to the outer
            ' Catch, which returns False.
            If ii <= 0 Then
                Err.Description = "無任何可印出貨運單"
                Err.Raise(1)
            End If
        Catch ex As Exception
            ' The outer Catch shows the accumulated report even after a merge or print failure, so
            ' the row results are not lost.
            SB.AppendLine(Err.Description)
            Call fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), SB)
            Return False
        End Try
        Return True
    End Function

End Module
