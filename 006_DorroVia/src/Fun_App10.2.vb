' Supplies the printed labels for a quotation sheet in the language picked by a currency code,
' starting from a Traditional Chinese label. Callers pass the currency code and one label per
' call, and get back a single string. Japanese, Korean and English come from fixed lookup tables
' in this function. RMB routes the label through two external conversion calls. NTD and HKD return
' the label unchanged.
Imports System.Net.Mail
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.Drawing
Imports System.Drawing.Printing
Imports EPayEDC
Imports AlvoRa
Imports EZTSlogic
Imports EZRpWork
Imports System.Security.Cryptography
Imports EINV.SDK
Imports System.Drawing.Imaging
Imports EZInvoice
Imports System.Web 'Web加密
Imports System.Web.HttpUtility
Imports EZTdwAES
Imports System.Reflection
Imports Ionic.Zip
Imports NPOI.HSSF.UserModel
Imports PrintTools
Imports JalroTor

Partial Module Fun_App10

#Region "外文轉換"
    ''' <summary>
    ''' Returns the label for the language tied to MoneyType. Only the currency code is normalised:
    ''' " jpy " selects the Japanese table. The label must match a Case string character for
    ''' character, with no trimming. A label missing from the chosen table returns an empty string.
    ''' Any other currency code, including an empty one, falls to the English table, so "USD" and
    ''' "EUR" both give English.
    ''' </summary>
    Public Function fwlan(ByVal MoneyType As String, ByVal cTextTw As String) As String
        ' The empty starting value is what the function returns when no Case in the selected table
        ' matches the label.
        Dim cText As String = ""
        ' A new Bislogic instance is built on every call and is only used on the RMB path. It is
        ' created before the Try, so an exception from its constructor reaches the caller instead
        ' of being caught below.
        Dim OBJpOS_twcn As New EZTSlogic.Bislogic
        Try
            ' If MoneyType is Nothing, Trim throws here and the Catch returns the label unchanged.
            Select Case MoneyType.Trim.ToUpper
                Case "RMB"
                    ' cTextTw is overwritten with the result of T_C before pu_twcn runs. If
                    ' pu_twcn then throws, the Catch returns this intermediate value rather than
                    ' the caller's original label.
                    cTextTw = Fun_frmAuto.T_C(cTextTw)
                    cText = OBJpOS_twcn.pu_twcn(cTextTw)
                ' These currencies keep the source label exactly as passed, untranslated.
                Case "NTD", "HKD"
                    cText = cTextTw
                Case "JPY" '日幣 日语
                    ' Every Case must be matched exactly. For example, "報價單 " with a trailing
                    ' space, or a half-width comma in place of the full-width one in "最後頁，共",
                    ' returns an empty string.
                    Select Case cTextTw
                        Case "報價單"
                            cText = "オファー・シート.見積書."
                        Case "傳真"
                            cText = "ファックス"
                        Case "電話"
                            cText = "電話"
                        Case "單號"
                            cText = "シングルナンバー"
                        Case "地址"
                            cText = "アドレス"
                        Case "報價日期"
                            cText = "引用日"
                        Case "報價人"
                            cText = "プロセッサ"
                        Case "顧客名稱"
                            cText = "お客様の名前"
                        Case "顧客通訊"
                            cText = "顧客とのコミュニケーション"
                        Case "收件人"
                            cText = "受取人"
                        Case "收件人通訊"
                            cText = "受信者のコミュニケーション"
                        Case "統編"
                            cText = "企業番号"
                        Case "抬頭"
                            cText = "タイトル"
                        Case "聯絡地"
                            cText = "問い合わせ"
                        Case "客註"
                            cText = "顧客のコメント"
                        Case "天"
                            cText = "日"
                        Case "本報價有效期限"
                            cText = "このオファーの有効期限"
                        Case "商品總數"
                            cText = "商品の合計数"
                        Case "小計"
                            cText = "小計"
                        Case "同意採購上述商品，此報價單經簽字傳回後，視同正式合約"
                            cText = "上記の商品を購入することに合意し、リターン・ポストが署名したこの引用は、正式契約とみなさ"
                        Case "運費"
                            cText = "配達料"
                        Case "未稅"
                            cText = "非課税"
                        Case "報價用印"
                            cText = "インドで引用"
                        Case "客戶簽章"
                            cText = "お客様署名"
                        Case "總額折扣"
                            cText = "ボリュームディスカウント"
                        Case "稅額"
                            cText = "税金"
                        Case "總計"
                            cText = "トータル"
                        Case "含稅"
                            cText = "税込み"
                        Case "備註"
                            cText = "備考"
                        ' The caller appends its own page count after this text. Nothing in this
                        ' function formats the number.
                        Case "最後頁，共"
                            cText = "最後のページ、合計"
                        Case "頁"
                            cText = "ページ"
                        ' "頁" and "頁次" both produce the same Japanese word, so the two labels
                        ' print identically on a Japanese sheet.
                        Case "頁次"
                            cText = "ページ"
                        Case "項次"
                            cText = "ライン"
                        Case "服務項目名稱"
                            cText = "サービスアイテム名"
                        Case "商品名稱"
                            cText = "商品名"
                        Case "數量"
                            cText = "量"
                        Case "售價"
                            cText = "価格"
                        Case "金額"
                            cText = "金額"
                    End Select
                ' The Korean table has the same set of keys as the Japanese and English tables. A
                ' label added to one table has to be added to the others, or it will print blank
                ' for those currencies.
                Case "KRW" '韓幣  韩语
                    Select Case cTextTw
                        Case "報價單"
                            cText = "인용문"
                        Case "傳真"
                            cText = "팩스"
                        Case "電話"
                            ' For KRW this entry returns the English word "Phone", the same value
                            ' the English table gives.
                            cText = "Phone"
                        Case "單號"
                            cText = "단일 번호"
                        Case "地址"
                            cText = "주소"
                        Case "報價日期"
                            cText = "견적 날짜"
                        Case "報價人"
                            ' "報價人" returns the same Korean text as "報價單" above, so both labels
                            ' print alike for KRW.
                            cText = "인용문"
                        Case "顧客名稱"
                            cText = "고객 이름"
                        Case "顧客通訊"
                            cText = "고객 커뮤니케이션"
                        Case "收件人"
                            cText = "받는 사람"
                        Case "收件人通訊"
                            cText = "수신자 커뮤니케이션"
                        Case "統編"
                            cText = "사설"
                        Case "抬頭"
                            cText = "표제"
                        Case "聯絡地"
                            cText = "접촉 장소"
                        Case "客註"
                            cText = "참석자 노트"
                        Case "天"
                            cText = "일"
                        Case "本報價有效期限"
                            cText = "이 제안은 유효합니다"
                        Case "商品總數"
                            cText = "총 상품 수"
                        Case "小計"
                            cText = "소계"
                        Case "同意採購上述商品，此報價單經簽字傳回後，視同正式合約"
                            cText = "위의 물품을 구입하기로 합의한이 견적은 정식 계약으로 반환 후 서명됩니다"
                        Case "運費"
                            cText = "화물"
                        Case "未稅"
                            cText = "과세되지 않았다"
                        Case "報價用印"
                            cText = "인용 부호"
                        Case "客戶簽章"
                            cText = "고객 서명"
                        Case "總額折扣"
                            cText = "총 할인"
                        Case "稅額"
                            cText = "세"
                        Case "總計"
                            cText = "합계"
                        Case "含稅"
                            cText = "세금 포함"
                        Case "備註"
                            cText = "비고"
                        Case "最後頁，共"
                            cText = "마지막 페이지, 총"
                        Case "頁"
                            cText = "페이지"
                        Case "頁次"
                            ' As in the Japanese table, "頁" and "頁次" map to one shared Korean
                            ' word.
                            cText = "페이지"
                        Case "項次"
                            cText = "선"
                        Case "服務項目名稱"
                            cText = "서비스 항목 이름"
                        Case "商品名稱"
                            cText = "상품명"
                        Case "數量"
                            cText = "수량"
                        Case "售價"
                            cText = "가격"
                        Case "金額"
                            cText = "금액"
                    End Select
                ' This Case Else takes every code not matched above. For example, MoneyType "usd"
                ' becomes "USD", matches nothing earlier and lands here, so "金額" yields "Amount of
                ' money".
                Case Else '英文 English US en-US
                    Select Case cTextTw
                        Case "報價單"
                            cText = "Quotes"
                        Case "傳真"
                            cText = "Fax"
                        Case "電話"
                            cText = "Phone"
                        Case "單號"
                            cText = "Single number"
                        Case "地址"
                            cText = "Address"
                        Case "報價日期"
                            cText = "Quotation date"
                        Case "報價人"
                            cText = "Quotes people"
                        Case "顧客名稱"
                            cText = "Customer name"
                        Case "顧客通訊"
                            cText = "Customer communication"
                        Case "收件人"
                            cText = "The recipient"
                        Case "收件人通訊"
                            cText = "Recipient communication"
                        Case "統編"
                            cText = "Editorial"
                        Case "抬頭"
                            cText = "Title"
                        Case "聯絡地"
                            cText = "Contact place"
                        Case "客註"
                            cText = "Guest note"
                        Case "天"
                            cText = "Days"
                        Case "本報價有效期限"
                            cText = "This offer is valid"
                        Case "商品總數"
                            cText = "Total number of goods"
                        Case "小計"
                            cText = "Subtotal"
                        Case "同意採購上述商品，此報價單經簽字傳回後，視同正式合約"
                            cText = "Agreed to purchase the above goods, this quotation is signed after the return, as a formal contract"
                        Case "運費"
                            cText = "Freight"
                        Case "未稅"
                            cText = "Not taxed"
                        ' "報價用印" returns "Quotes", the same output as "報價單", so the two English
                        ' labels cannot be told apart on the printout.
                        Case "報價用印"
                            cText = "Quotes"
                        Case "客戶簽章"
                            cText = "Customer signature"
                        Case "總額折扣"
                            cText = "Total discount"
                        Case "稅額"
                            cText = "tax"
                        Case "總計"
                            cText = "total"
                        Case "含稅"
                            cText = "Tax included"
                        Case "備註"
                            cText = "Remarks"
                        Case "最後頁，共"
                            cText = "Last page, total"
                        Case "頁"
                            cText = "page"
                        Case "頁次"
                            cText = "Page"
                        Case "項次"
                            cText = "Line"
                        Case "服務項目名稱"
                            cText = "Service item name"
                        Case "商品名稱"
                            cText = "product name"
                        Case "數量"
                            cText = "Quantity"
                        Case "售價"
                            cText = "Price"
                        Case "金額"
                            cText = "Amount of money"
                    End Select
            End Select
        Catch ex As Exception
            ' On any exception inside the Try, the function returns the current value of cTextTw.
            ' For a Nothing currency code, that is the untouched label. On the RMB path, once T_C
            ' has run, it is T_C's output.
            cText = cTextTw
        End Try
        ' The result is never Nothing from the lookup tables. It is a table entry, the passed-in
        ' label, or the empty starting value. On the RMB path it is whatever pu_twcn returned.
        Return cText
    End Function

#End Region

End Module
