' The A4 receipt's line above the details and its page foot (helper G2b).
Partial Module Fun_Print
    ''' <summary>Above the first detail line: the buyer's invoice title and tax number, when the document has them (j, the detail lines, is not counted).</summary>
    Private Function PrnXA4Head2(ByRef formx As Form, ByRef tbx As DataTable, ByRef cnPrint As String, ByRef j As Integer) As Boolean
        Dim s As String = If(TbxText(tbx, "發票抬頭") = "", "", fw("抬頭：") & TbxText(tbx, "發票抬頭") & "  ") &
                          If(TbxText(tbx, "統一編號") = "", "", fw("統一編號：") & TbxText(tbx, "統一編號"))
        If s <> "" Then cnPrint &= PrnStr(107 + A4_font_tit, s) & LineS(1)
        Return True
    End Function
    ''' <summary>
    ''' A page's foot: the page's service and product subtotals and the quantity; on the last page (bolEnd) also the total
    ''' Tot2, the stored value strItemPRC and the amount paid; then the page number, and the next page (intPage + 1).
    ''' </summary>
    Private Function PrnXA4End(ByVal dbKey As Double, ByVal db小計 As Double, ByVal strItemPRC As String, ByVal Tot2 As Double, ByRef intPage As Integer,
                               ByVal db數量 As Double, ByRef formx As Form, ByRef tbx As DataTable, ByRef cnPrint As String, ByVal bolEnd As Boolean) As Boolean
        cnPrint &= PrnStr(51 + A431_font_ser + A431_font_num1 + A431_font_num2 + A431_font_all, fw("服務小計：") & FormatRound(dbKey, prn_hdot)) &
                   PrnStr(56 + A431_font_item + A431_font_num1 + A431_font_num2 + A431_font_all, fw("商品小計：") & FormatRound(db小計, prn_hdot) & "  " & fw("數量：") & FormatRound(db數量, prn_hdot)) & LineS(1)
        If bolEnd Then
            cnPrint &= PrnStr(107 + A4_font_tit, fw("總計：") & FormatRound(Tot2, prn_hdot) & "  " & strItemPRC &
                              If(TbxText(tbx, "實付") = "", "", "  " & fw("實付：") & TbxText(tbx, "實付"))) & LineS(1)
        End If
        cnPrint &= PrnStr(107 + A4_font_tit, fw("頁: ") & intPage, True) & LineS(1)
        intPage += 1
        Return True
    End Function
End Module
