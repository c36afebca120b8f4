' Prints carrier waybills for a batch of order rows, with one routine for Kerry (rows whose
' A180_C01 is "KERRY_API") and one for 7-11 (rows whose C86 contains "(7-11)"). Each routine walks
' the DataTable and fetches a waybill PDF for each qualifying row. It logs each success in
' pub_dt_PDF_印出貨單成功 and collects the PDF paths, taking the order slip first when PuC267 is "B".
' After the loop it merges the paths with Core.組合PDF into one timestamped file under Apppath\TEMP
' and passes it to fun_prnPDF. Errors carry their text in Err.Description through Err.Raise to an
' outer Catch, which shows the text log built in sbtxt and returns False.
Imports System.IO
Imports System.Windows.Forms
Imports System.Text
Imports PrintTools
Imports System.Management
Imports System.Drawing.Printing
Imports zxing
Imports PrintTools.Core
Imports System.Web

Partial Module Fun_Appdef
    ''' <summary>
    ''' Module-level table that both routines append to and never clear, so it holds the successful
    ''' orders across calls. It must already have an "OrderID" column, or setting dr_add("OrderID")
    ''' throws.
    ''' </summary>
    Public pub_dt_PDF_印出貨單成功 As New DataTable

    ''' <summary>
    ''' Returns True when at least one file reached the merge step and printing did not fail. Rows
    ''' that fail on their own are logged in sbtxt and skipped, while merge or print failures end
    ''' the run with False.
    ''' </summary>
    Public Function fun_prn_大榮_貨運單(dt1 As DataTable) As Boolean
        Dim msFiles As New List(Of String)
        Dim SNO As String = ""
        Dim A01 As String = ""
        Dim li_page As Integer = 0
        Dim bol_待印 As Boolean = False
        Dim li_page印出數 As Integer
        Dim sbtxt As New StringBuilder
        Dim ls_msg As String = ""

        Dim li_run1 As Integer = 0
        Dim int_run2 As Integer = 0

        Application.DoEvents()
        Try
            For Each dr_i As DataRow In dt1.Rows
                li_run1 += 1
                SNO = ""
                A01 = ""

                ' SNO stays empty for non-Kerry rows, and the test below uses that to skip them.
                If Trim((dr_i("A180_C01") & "")) = "KERRY_API" Then
                    SNO = dr_i("SNO").ToString.Trim
                    A01 = dr_i("A01").ToString.Trim
                End If

                If SNO.Trim <> "" Then
                    If Trim((dr_i("A180_C01") & "")) = "KERRY_API" Then
                        ' This inner Try keeps one bad row from stopping the batch: its error is
                        ' written to sbtxt and the loop moves on.
                        Try
                            out_WHM_house_load(dr_i("訂單倉庫").ToString, False)
                            Dim temp_path As String = ""
                            If prigetPDF_大榮貨運(A01, SNO, temp_path, ls_msg) = False Then
                                ' Err.Raise(1) with no description argument keeps the
                                ' Err.Description set just before it, which is how ls_msg reaches
                                ' the Catch.
                                Err.Description = ls_msg : Err.Raise(1)
                            End If
                            ' The success row is added before the optional order slip is fetched.
                            ' If the slip then fails, the order stays in pub_dt_PDF_印出貨單成功, but
                            ' neither of its paths is added to msFiles.
                            sub_Update_prn_物流單(A01)
                            Dim dr_add As DataRow
                            dr_add = pub_dt_PDF_印出貨單成功.NewRow
                            dr_add("OrderID") = A01
                            pub_dt_PDF_印出貨單成功.Rows.Add(dr_add)
                            If PuC267 = "B" Then
                                Dim temp_path267 As String = ""
                                ' The order slip is tried twice and raises only if both attempts
                                ' return False.
                                If prigetPDF_訂單出貨單(pub_訂單_frmName, A01, temp_path267, ls_msg, False, False, False, "") = False Then
                                    If prigetPDF_訂單出貨單(pub_訂單_frmName, A01, temp_path267, ls_msg, False, False, False, "") = False Then
                                        Err.Description = ls_msg : Err.Raise(1)
                                    End If
                                End If
                                ' li_page counts files, not printed sheets. With PuC267 = "B",
                                ' each order adds two: the slip first, then the waybill.
                                li_page += 1
                                msFiles.Add(temp_path267)
                            End If
                            li_page += 1
                            msFiles.Add(temp_path)
                            If PuC265.Trim = "B" Then
                                ' "/" is floating division here, so with PuC265 "B" the sheet
                                ' number groups four files per sheet. For example, li_page = 5
                                ' gives Ceiling(1.25) = 2, so the log says sheet 2.
                                li_page印出數 = Math.Ceiling(li_page / 4)
                            Else
                                li_page印出數 = li_page
                            End If
                            sbtxt.AppendLine("貨運單號:" & SNO & " 印出於第" & li_page印出數 & "頁")
                        Catch ex As Exception
                            sbtxt.AppendLine("貨運單號:" & SNO & " 印出失敗")
                            sbtxt.AppendLine(Err.Description)
                        End Try

                    End If
                End If
                ' Application.DoEvents runs here and after every row so the window keeps handling
                ' messages during a long batch.
                If li_run1 Mod 2 <> 0 Then
                    int_run2 += 1
                    If int_run2 >= 10 Then int_run2 = 0
                    Dim str_run As String = ""
                    For i As Integer = 0 To int_run2
                        str_run += "."
                    Next
                    Application.DoEvents()
                End If
                Application.DoEvents()
            Next
            ' A millisecond timestamp names the merged file, so runs in separate milliseconds do
            ' not overwrite each other; FileMode.Create would replace an existing file of the same
            ' name.
            Dim ls_filename As String = getDayyyyyMMddHHmmssfff() & ".pdf"
            Dim filePath As String = Apppath & "\TEMP\" & ls_filename
            bol_待印 = False
            ' No merge is attempted when every row was skipped or failed, so li_page = 0 falls
            ' through to the raise further down.
            If li_page >= 1 Then
                Try
                    Dim fileStream As MemoryStream = Nothing
                    ' Only PuC265 "A" uses the A4A5 size; "C", "D" and every other value merge at
                    ' A4.
                    Select Case PuC265
                        Case "A"
                            fileStream = New MemoryStream(Core.組合PDF(msFiles, Core.紙張尺寸.A4A5))
                        Case "C"
                            fileStream = New MemoryStream(Core.組合PDF(msFiles, Core.紙張尺寸.A4))
                        Case "D"
                            fileStream = New MemoryStream(Core.組合PDF(msFiles, Core.紙張尺寸.A4))
                        Case Else
                            fileStream = New MemoryStream(Core.組合PDF(msFiles, Core.紙張尺寸.A4))
                    End Select
                    Dim fileLength As Int64 = fileStream.Length
                    Dim inputStream As Stream = fileStream
                    Dim StreamData As Stream
                    StreamData = New FileStream(filePath, FileMode.Create)
                    Dim bufferSize As Integer
                    Dim buffer As [Byte]()
                    bufferSize = 1024
                    buffer = New [Byte](bufferSize - 1) {}
                    Dim NBytes As Int64 = 0
                    ' Copies the merged bytes to disk in 1024-byte chunks, calling DoEvents
                    ' between chunks. The loop stops when Read returns 0.
                    Dim length As Integer = inputStream.Read(buffer, 0, buffer.Length)
                    Do While length > 0
                        NBytes = (length + NBytes)
                        Application.DoEvents()

                        StreamData.Write(buffer, 0, length)
                        length = inputStream.Read(buffer, 0, buffer.Length)

                        Application.DoEvents()
                    Loop
                    StreamData.Close()
                    inputStream.Close()
                    fileStream.Close()
                    bol_待印 = True
                Catch ex As Exception
                    ' On entering this Catch, Err takes the exception's message, so re-raising
                    ' passes that text to the outer Catch.
                    Err.Description = Err.Description : Err.Raise(1)
                End Try
            End If
            If bol_待印 = True Then
                If PuC265.Trim = "B" Then
                    li_page印出數 = Math.Ceiling(li_page / 4)
                Else
                    li_page印出數 = li_page
                End If
                ' fun_prnPDF receives li_page, the file count, not the sheet number li_page印出數.
                If fun_prnPDF(li_page, filePath, ls_msg) = False Then
                    Err.Description = ls_msg : Err.Raise(1)
                End If
            End If
            Try
                ' The empty Catch keeps a failure in showing the log from turning a printed run
                ' into False.
                If sbtxt.Length > 0 AndAlso li_page > 0 Then
                    Call fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), sbtxt)
                End If
            Catch ex As Exception
            End Try

            ' If nothing was collected, this raise sends control to the outer Catch. That Catch
            ' appends the message and still shows any per-row failure lines in sbtxt.
            If li_page <= 0 Then
                Err.Description = "無任何可印出貨運單" : Err.Raise(1)
            End If
        Catch ex As Exception
            sbtxt.AppendLine(Err.Description)
            Call fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), sbtxt)
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Same flow as the Kerry routine. It selects rows by C86 and sends the fixed OrderID "(7-11)"
    ''' with SNO to prigetPDF_711貨運 instead of A01.
    ''' </summary>
    Public Function fun_prn_711_貨運單(dt1 As DataTable) As Boolean
        Dim msFiles As New List(Of String)
        Dim SNO As String = ""
        Dim A01 As String = ""
        Dim OrderID As String = ""
        Dim li_page As Integer = 0
        Dim bol_待印 As Boolean = False
        Dim li_page印出數 As Integer
        Dim sbtxt As New StringBuilder
        Dim ls_msg As String = ""

        Dim li_run1 As Integer = 0
        Dim int_run2 As Integer = 0

        Application.DoEvents()
        Try
            For Each dr_i As DataRow In dt1.Rows

                li_run1 += 1
                SNO = ""
                A01 = ""
                OrderID = ""

                If dr_i("C86").ToString.Trim.IndexOf("(7-11)") > -1 Then
                    ' This call sits outside the per-row Try. A C86 value with fewer than four
                    ' "€"-separated parts throws IndexOutOfRangeException, which stops the whole
                    ' batch and returns False.
                    CINT_X(dr_i("C86").ToString.Trim.Split("€")(3))
                    SNO = dr_i("SNO").ToString.Trim
                    OrderID = "(7-11)"
                    A01 = dr_i("A01").ToString.Trim
                End If

                If SNO.Trim <> "" Then
                    Try
                        out_WHM_house_load(dr_i("訂單倉庫").ToString, False)
                        Dim temp_path As String = ""
                        If prigetPDF_711貨運(OrderID, SNO, temp_path, ls_msg) = False Then
                            Err.Description = ls_msg : Err.Raise(1)
                        End If
                        sub_Update_prn_物流單(A01)
                        Dim dr_add As DataRow
                        dr_add = pub_dt_PDF_印出貨單成功.NewRow
                        dr_add("OrderID") = A01
                        pub_dt_PDF_印出貨單成功.Rows.Add(dr_add)
                        ' With PuC267 = "B", the order slip is fetched with one retry and placed
                        ' before the waybill, as in the Kerry routine.
                        If PuC267 = "B" Then
                            Dim temp_path267 As String = ""
                            If prigetPDF_訂單出貨單(pub_訂單_frmName, A01, temp_path267, ls_msg, False, False, False, "") = False Then
                                If prigetPDF_訂單出貨單(pub_訂單_frmName, A01, temp_path267, ls_msg, False, False, False, "") = False Then
                                    Err.Description = ls_msg : Err.Raise(1)
                                End If
                            End If
                            li_page += 1
                            msFiles.Add(temp_path267)
                        End If
                        li_page += 1
                        msFiles.Add(temp_path)
                        If PuC265.Trim = "B" Then
                            li_page印出數 = Math.Ceiling(li_page / 4)
                        Else
                            li_page印出數 = li_page
                        End If
                        sbtxt.AppendLine("貨運單號:" & SNO & " 印出於第" & li_page印出數 & "頁")
                    Catch ex As Exception
                        sbtxt.AppendLine("貨運單號:" & SNO & " 印出失敗")
                        sbtxt.AppendLine(Err.Description)
                    End Try
                End If
                If li_run1 Mod 2 <> 0 Then
                    int_run2 += 1
                    If int_run2 >= 10 Then int_run2 = 0
                    Dim str_run As String = ""
                    For i As Integer = 0 To int_run2
                        str_run += "."
                    Next
                    Application.DoEvents()
                End If
                Application.DoEvents()
            Next
            Dim ls_filename As String = getDayyyyyMMddHHmmssfff() & ".pdf"
            Dim filePath As String = Apppath & "\TEMP\" & ls_filename
            bol_待印 = False
            ' Merge, write and print follow the same steps and PuC265 choices as the Kerry routine
            ' above.
            If li_page >= 1 Then
                Try
                    Dim fileStream As MemoryStream = Nothing
                    Select Case PuC265
                        Case "A"
                            fileStream = New MemoryStream(Core.組合PDF(msFiles, Core.紙張尺寸.A4A5))
                        Case "C"
                            fileStream = New MemoryStream(Core.組合PDF(msFiles, Core.紙張尺寸.A4))
                        Case "D"
                            fileStream = New MemoryStream(Core.組合PDF(msFiles, Core.紙張尺寸.A4))
                        Case Else
                            fileStream = New MemoryStream(Core.組合PDF(msFiles, Core.紙張尺寸.A4))
                    End Select
                    Dim fileLength As Int64 = fileStream.Length
                    Dim inputStream As Stream = fileStream
                    Dim StreamData As Stream
                    StreamData = New FileStream(filePath, FileMode.Create)
                    Dim bufferSize As Integer
                    Dim buffer As [Byte]()
                    bufferSize = 1024
                    buffer = New [Byte](bufferSize - 1) {}
                    Dim NBytes As Int64 = 0
                    Dim length As Integer = inputStream.Read(buffer, 0, buffer.Length)
                    Do While length > 0
                        NBytes = (length + NBytes)
                        Application.DoEvents()

                        StreamData.Write(buffer, 0, length)
                        length = inputStream.Read(buffer, 0, buffer.Length)

                        Application.DoEvents()
                    Loop
                    StreamData.Close()
                    inputStream.Close()
                    fileStream.Close()
                    bol_待印 = True
                Catch ex As Exception
                    Err.Description = Err.Description : Err.Raise(1)
                End Try
            End If
            If bol_待印 = True Then
                If PuC265.Trim = "B" Then
                    li_page印出數 = Math.Ceiling(li_page / 4)
                Else
                    li_page印出數 = li_page
                End If
                If fun_prnPDF(li_page, filePath, ls_msg) = False Then
                    Err.Description = ls_msg : Err.Raise(1)
                End If
            End If
            Try
                If sbtxt.Length > 0 AndAlso li_page > 0 Then
                    Call fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), sbtxt)
                End If
            Catch ex As Exception
            End Try

            ' Reached with li_page = 0 when no row produced a file; the outer Catch then shows the
            ' log, including any per-row failures.
            If li_page <= 0 Then
                Err.Description = "無任何可印出貨運單" : Err.Raise(1)
            End If
        Catch ex As Exception
            sbtxt.AppendLine(Err.Description)
            Call fun_sbTxtopen(fw("以下資料列印貨運單資訊!!"), sbtxt)
            Return False
        End Try

        Return True
    End Function

End Module
