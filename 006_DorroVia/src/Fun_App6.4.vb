' Prints product labels for a sales order. It first checks that the label printer named in PuC345
' is set and installed. It then sums quantities per product code for the order and sends each
' product to a label template picked by PuC321. Any failure is raised and caught, so the caller
' gets False with the message.
Imports System.Drawing.Printing
Imports System.Reflection
Imports EzTooL.Fun_App10
Imports EzTooL.Fun_App
Imports EzTooL.Fun_Days
Imports EzTooL.Fun_Days1
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Module Fun_App6

    ''' <summary>
    ''' Returns True only if every qualifying product printed; the first failure stops the loop and
    ''' sets referrmsg.
    ''' </summary>
    Public Function fun_銷售商品印標籤(by_s銷售單號 As String, by架位倉庫 As String, ByRef le顯示設定 As Boolean, ByRef referrmsg As String) As Boolean
        Dim dt主 As New DataTable, LS_sql1, s1 As String, s2 As String, s3 As String
        LS_sql1 = "" : s1 = "" : s2 = "" : s3 = "" : referrmsg = ""
        Try
            Dim blCanPrinter As Boolean = False

            If PuC345.Trim = "" Then
                Err.Description = fw("商品標籤銷售單列印!!") & vbCrLf2 & fw("請先至【設定】【列印、硬體設備】輸入《標籤印表機》")
                Err.Raise(1)
            End If
            blCanPrinter = False
            ' The match ignores case and surrounding spaces, so " lbl " still matches an installed
            ' "LBL".
            For Each strPrinter As String In PrinterSettings.InstalledPrinters '應該就是取出印表機的字串了
                If Trim(PuC345).ToUpper = Trim(strPrinter).ToUpper Then
                    blCanPrinter = True : Exit For
                End If
            Next
            If blCanPrinter = False Then
                Err.Description = fw("商品標籤銷售單列印!!") & vbCrLf2 & fw("請先至【設定】【列印、硬體設備】輸入《標籤印表機》")
                Err.Raise(1)
            End If
            ' Grouping merges repeated lines of one product, so rows of 2 and 3 give a single call
            ' with quantity 5.
            LS_sql1 = " select C01,sum(C02) as C02 from TBB011 " '固定欄

            LS_sql1 = LS_sql1 & String.Format(" where A01={0}", SqlInsert(by_s銷售單號, False)) '單固.
            LS_sql1 = LS_sql1 & " group by C01" '單固.


            dt主 = AdoConn1.GetDataTable(AdoConn1, LS_sql1, s1)
            With dt主
                For i = 0 To dt主.Rows.Count - 1
                    ' Skips blank codes and totals below 1; a fractional total passes and goes
                    ' through CINT_X.
                    If Trim(dt主.Rows(i).Item("C01")) <> "" And CDBL_X(dt主.Rows(i).Item("C02")) >= 1 Then
                        Dim s品號 As String = Trim(dt主.Rows(i).Item("C01"))
                        Dim i數量 As Integer = CINT_X(dt主.Rows(i).Item("C02"))
                        ' Only "A" and "C" print; any other value prints nothing yet still returns
                        ' True.
                        Select Case PuC321
                            Case "A"
                                If Not fun_Exceldefprn_Item("TBA011_01", s品號, by架位倉庫, False, i數量, PuC345, s2, s3, le顯示設定, s1) Then
                                    Err.Description = s1 : Err.Raise(1)
                                End If
                            Case "C"
                                If Not fun_Exceldefprn_Item("TBA011_02", s品號, by架位倉庫, False, i數量, PuC345, s2, s3, le顯示設定, s1) Then
                                    Err.Description = s1 : Err.Raise(1)
                                End If
                        End Select
                    End If
                Next
            End With
        Catch ex As Exception
            referrmsg = Err.Description
            fun_銷售商品印標籤 = False : Exit Function
        End Try
        fun_銷售商品印標籤 = True
    End Function

End Module
