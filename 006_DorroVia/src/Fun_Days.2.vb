' Holds the program's shared state: database and web endpoints, marker texts for line items,
' feature and module flags, hundreds of option codes in the PuC and puC series, local database
' file names with the Jet connection strings built from them, and the colors used by forms.
' Because this is a module, every field is shared, and the initializers run once, in declaration
' order, the first time any member is used. Derived fields are computed at that moment and do not
' follow later changes to their sources. These include the help address, the connection strings,
' the results of fw and get_dayHms, and the 24-hour deadline. Every PuC and puC option is declared
' as String, so callers compare text and convert numbers themselves.
Partial Module Fun_Days

    Public PubImageH As Integer = 27
    Public PubCodeFlag As Boolean = False
    ''' <summary>
    ''' PubDataMaxCount is an Integer, while PuC33 and PuC730 hold "15" as text. The three fields
    ''' are independent, and mixing them needs a conversion.
    ''' </summary>
    Public PubDataMaxCount As Integer = 15
    ''' <summary>
    ''' Each of the two groups that start here holds a database name, a server host, a user and a
    ''' password. PuDataBase_SER starts with a name but PuSQL_DBSER starts empty, so PuSQL_DBSER
    ''' must be filled before a connection built from the PuSQL set can name a database.
    ''' </summary>
    Public PuDataBase_SER As String = "ralsalioTooL"     '資料庫
    Public PuServer_SER As String = "www.db-host.example"
    Public PuUID_SER As String = "YOUR_DB_USER"
    Public PuPwss_SER As String = "YOUR_DB_PASSWORD"
    Public PuSQL_DBSER As String = ""
    Public PuSQL_SER As String = "www.db-host.example"      '資料庫
    Public PuSQL_UID As String = "YOUR_DB_USER"
    Public PuSQL_PWS As String = "YOUR_DB_PASSWORD"

    ''' <summary>
    ''' Each site address comes in two forms: one with scheme and trailing slash, and a bare host
    ''' name. Paths are appended to the first form without a leading slash, as cHttpHelp does. The
    ''' host form suits places that need no scheme.
    ''' </summary>
    Public pubPosition_TW_Http As String = "https://www.product-site.example/"
    Public pubPosition_TW As String = "www.product-site.example"
    Public pubhttpMain As String = "https://www.product-site.example/"
    Public pubMain As String = "www.product-site.example"
    ''' <summary>
    ''' Evaluated once at module initialization from the value pubhttpMain has then. Assigning
    ''' pubhttpMain later leaves this help address unchanged, so both must be set together.
    ''' </summary>
    Public cHttpHelp As String = pubhttpMain & "teach/"
    ''' <summary>
    ''' A text header in full-width brackets, kept in one field so every message built with it
    ''' carries the same prefix.
    ''' </summary>
    Public PuMsgHand As String = "【DorroVia】"
    Public pubhttpRpMain As String = "https://rp.product-site.example/"

    ''' <summary>
    ''' The key and IV are text. AES accepts only 128-, 192- or 256-bit keys and a 128-bit IV, so
    ''' any byte conversion callers apply must yield 16, 24 or 32 bytes for the key and exactly 16
    ''' for the IV, or cipher setup fails.
    ''' </summary>
    Public pustrAES_Key As String = "YOUR_AES_KEY"
    Public pustrAES_IV As String = "YOUR_AES_IV"

    ''' <summary>
    ''' Error identifiers are kept as four-character strings. A numeric code from elsewhere must be
    ''' converted to the same text form before comparison, since 9100 as a number does not equal
    ''' "9100" under strict typing.
    ''' </summary>
    Public puErExId As String = "9999"
    Public puEr0001 As String = "9100"

    ''' <summary>
    ''' The current invoice address and database name start out equal to the production pair below
    ''' them. Switching to the test service means assigning both test values. Changing only one
    ''' leaves the address of one environment paired with the database name of the other.
    ''' </summary>
    Public pub電子發票_Url As String = "https://einv.product-site.example"
    Public pub電子發票_測試 As String = "https://einvtest.product-site.example"
    Public pub電子發票_正式 As String = "https://einv.product-site.example"
    Public pub電子發票DB As String = "EINV"
    Public pub電子發票DBName_測試 As String = "EINVTEST"
    Public pub電子發票DBName_正式 As String = "EINV"

    ''' <summary>
    ''' A separate invoice address with no test or production counterpart, so the switch described
    ''' above does not touch it.
    ''' </summary>
    Public pub電子發票_Url_光貿 As String = "https://invoice-api.amego.tw"

    Public PubSysTWCN As String = "TW"
    Public PcnMinNo As String = "10794"
    ''' <summary>
    ''' PubDBType starts as "ACCESS", which matches the Jet provider named in every connection
    ''' string built at the end of this module.
    ''' </summary>
    Public PubDBType As String = "ACCESS"
    Public PubACCESS_BUG As Boolean = False
    Public Pub_GetOUT As Boolean = False
    Public pub採購訂金 As Boolean = True
    ''' <summary>
    ''' Each of these tables is created empty during module initialization and shared by all forms.
    ''' Rows added or cleared in one place are seen everywhere, and filling a table that already has
    ''' rows adds to them unless a primary key lets them merge.
    ''' </summary>
    Public pub_dt_TBA004 As New DataTable
    Public publeB5GS As Boolean = False
    Public pubDtchackMail As New DataTable
    Public pubDt_shopeeck_shipping_carrier As New DataTable
    Public titletype As Boolean = False

    Public pubTBA115Test As Boolean = False
    ''' <summary>
    ''' Debug switches start off and the debug message starts empty. pubbug蝦皮取得貨運 is the exception
    ''' and starts True.
    ''' </summary>
    Public pubdebug As Boolean = False
    Public pubbug蝦皮取得貨運 As Boolean = True
    Public pubdebugMsg As String = ""


    Public pub_empid_clear As String = "_clear"
    ''' <summary>
    ''' Marker and label texts follow. Several have a companion ending in def that starts with
    ''' identical text, so if the plain field is changed at runtime, the def field still holds the
    ''' default to compare against or restore from.
    ''' </summary>
    Public pub_點選用料 As String = "點選用料"
    Public pub_全據點 As String = "全據點"
    Public pub_全據點def As String = "全據點"
    Public pub_全據點不區分 As String = "不區分"
    ''' <summary>
    ''' pub_報價轉訂單 and pub_國外報價轉訂單 differ only by the leading 國外, so a substring search for the
    ''' shorter text also finds the longer one. Test for the longer text first when the two must be
    ''' told apart.
    ''' </summary>
    Public pub_報價轉訂單 As String = "報價轉訂單"
    Public pub_報價轉訂單def As String = "報價轉訂單"
    Public pub_國外報價轉訂單 As String = "國外報價轉訂單"
    Public pub_國外報價轉訂單def As String = "國外報價轉訂單"
    ''' <summary>
    ''' pub_缺 and pub_折價券 open a bracket they never close, so they can only match the start of a
    ''' longer text. An equality test against a whole name that continues after the marker will not
    ''' match.
    ''' </summary>
    Public pub_缺 As String = "{缺"
    Public pub_缺def As String = "{缺"
    Public pub_折價券 As String = "【折價券"
    Public pub_折價券def As String = "【折價券"
    Public pub_銷售單折抵 As String = "銷售單折抵"
    Public pub_抵扣 As String = "抵扣-"
    Public pub_抵扣def As String = "抵扣-"
    Public pub_清除 As String = "清除"
    ''' <summary>
    ''' Same text as pub_全據點不區分. Likewise pub_報價單 and pub_訂單 repeat pub_報價單Type and pub_訂單Type, so
    ''' comparisons give the same result with either field of a pair unless one is reassigned alone.
    ''' </summary>
    Public pub_不區分 As String = "不區分"
    Public pub_服務折扣 As String = "服務折扣"
    Public pub_商品折扣 As String = "商品折扣"
    Public pub_價格設定 As String = "價格設定"
    Public pub_報價單Type As String = "報價單"
    Public pub_訂單Type As String = "訂單"
    Public pub_維修單Type As String = "維修單"
    Public pub_報價單 As String = "報價單"
    Public pub_訂單 As String = "訂單"
    ''' <summary>
    ''' Both labels end with an ASCII colon, so a value can be appended directly. For example,
    ''' pub_價別 followed by "A" gives the label with A right after the colon.
    ''' </summary>
    Public pub_持卡 As String = "持卡:"
    Public pub_價別 As String = "價別:"
    Public pub_配對折扣 As String = "配對折扣"
    Public pub_手動折扣 As String = "手動折扣"
    Public pub_贈品 As String = "贈品"
    Public pub_加購品 As String = "加購品"
    Public pub_使用更新查詢 As String = "使用更新查詢"
    Public Pub_訂金 As String = "訂金"
    ''' <summary>
    ''' pub_服務用料 ends with a full-width colon and pub_服務用料X stops before it. A search with the X
    ''' form matches text written with or without the colon, while the longer form matches only text
    ''' that includes it.
    ''' </summary>
    Public pub_服務用料 As String = "【用料："
    Public pub_服務用料X As String = "【用料"
    Public pub_按鈕 As String = "選擇"
    Public pub_有效日 As String = "有效期限"
    ''' <summary>
    ''' Both tags carry their opening and closing parentheses, so they match only as complete tags,
    ''' not as parts of other parenthesized text.
    ''' </summary>
    Public pub_代入上次單價 As String = "(代入上次單價)"
    Public pub_顧客歷史單價 As String = "(顧客歷史單價)"

    ''' <summary>
    ''' One-letter action codes for add, update, edit and delete. Under binary comparison a
    ''' lower-case letter does not match them.
    ''' </summary>
    Public pub_Add As String = "A"
    Public pub_Update As String = "U"
    Public pub_Edit As String = "E"
    Public pub_Del As String = "D"
    Public PubPay沖預收款_name As String = "沖預收款"
    ''' <summary>
    ''' Source codes A, B and C for sale, sales return and adjustment entries.
    ''' </summary>
    Public pub_TBB152_來源_銷售 As String = "A"
    Public pub_TBB152_來源_銷退 As String = "B"
    Public pub_TBB152_來源_調整 As String = "C"

    ''' <summary>
    ''' Pub商品名稱 and Pub服務名稱 hold the same text, so a value equal to one of them cannot tell a
    ''' product from a service. Only the two code fields differ.
    ''' </summary>
    Public Pub商品代號 As String = "商品"
    Public Pub商品名稱 As String = "名稱"
    Public Pub服務代號 As String = "服務"
    Public Pub服務名稱 As String = "名稱"
    Public pub到期 As Boolean = False
    ''' <summary>
    ''' Fifteen numbered flag pairs follow, each a plain flag and a _BOL flag, all False until set.
    ''' The AA series adds eight more _BOL flags with no plain partner.
    ''' </summary>
    Public PubMod001 As Boolean = False
    Public PubMod001_BOL As Boolean = False
    Public PubMod002 As Boolean = False
    Public PubMod002_BOL As Boolean = False
    Public PubMod003 As Boolean = False
    Public PubMod003_BOL As Boolean = False
    Public PubMod004 As Boolean = False
    Public PubMod004_BOL As Boolean = False
    Public PubMod005 As Boolean = False
    Public PubMod005_BOL As Boolean = False
    Public PubMod006 As Boolean = False
    Public PubMod006_BOL As Boolean = False
    Public PubMod007 As Boolean = False
    Public PubMod007_BOL As Boolean = False
    Public PubMod008 As Boolean = False
    Public PubMod008_BOL As Boolean = False
    Public PubMod009 As Boolean = False
    Public PubMod009_BOL As Boolean = False
    Public PubMod010 As Boolean = False
    Public PubMod010_BOL As Boolean = False
    Public PubMod011 As Boolean = False
    Public PubMod011_BOL As Boolean = False
    Public PubMod012 As Boolean = False
    Public PubMod012_BOL As Boolean = False
    Public PubMod013 As Boolean = False
    Public PubMod013_BOL As Boolean = False
    Public PubMod014 As Boolean = False
    Public PubMod014_BOL As Boolean = False
    Public PubMod015 As Boolean = False
    Public PubMod015_BOL As Boolean = False

    Public PubModAA001_BOL As Boolean = False
    Public PubModAA002_BOL As Boolean = False
    Public PubModAA003_BOL As Boolean = False
    Public PubModAA004_BOL As Boolean = False
    Public PubModAA005_BOL As Boolean = False
    Public PubModAA006_BOL As Boolean = False
    Public PubModAA007_BOL As Boolean = False
    Public PubModAA008_BOL As Boolean = False

    ''' <summary>
    ''' Starts True, unlike the module flags above.
    ''' </summary>
    Public pub_shopee_API_OK As Boolean = True

    ''' <summary>
    ''' Both lists are already quoted and comma-separated, the shape an SQL IN ( ... ) list takes,
    ''' so they fit between the parentheses as they stand. Adding a code means adding it with its
    ''' own quotes and comma, e.g. "'0','5','A','B'".
    ''' </summary>
    Public PuTBB9L_C45 As String = "'0','1','2','3','5'"
    Public PuTBB9L_C45UN As String = "'0','5','A'"

    Public EZ簡訊購買 As String = "dorroviaM"       '購買簡訊代號
    Public EZ匯款 As String = "EZ匯款_"
    Public EZPalPal As String = "EZPalPay_"
    Public PuEZAllPay As String = "EZALLPAY"
    ''' <summary>
    ''' POS special item codes are zero-padded three-digit strings, each with a display name beside
    ''' it. They must be compared as text, since "008" and "8" are different strings although both
    ''' convert to 8.
    ''' </summary>
    Public PuPOS服務費項目 As String = "000"
    Public PuPOS差額項目 As String = "001"
    Public PuPOS差額項目名稱 As String = "銷售總額小數點調整"
    Public PuPOS計時收費 As String = "002"
    Public PuPOS計時收費名稱 As String = "計時收費"
    Public PuPOS提貨券 As String = "003"
    Public PuPOS提貨券名稱 As String = "提貨券"

    Public PuPOS維修品 As String = "004"
    Public PuPOS維修品名稱 As String = "維修品"
    Public PuPOS維修用料 As String = "005"
    Public PuPOS維修用料名稱 As String = "維修用料"

    Public PuPOS配組折扣 As String = "008"
    Public PuPOS配組折扣名稱 As String = "配組折扣"
    Public PuPOS紅藍配 As String = "009"
    Public PuPOS紅藍配名稱 As String = "紅藍配折扣"

    Public PuPOS租借品 As String = "010"
    Public PuPOS租借品名稱 As String = "租借品項"

    ''' <summary>
    ''' Contains "@", so this code can only be held and compared as a string.
    ''' </summary>
    Public PuPOS計時收費服務類別 As String = "Z@1"
    '計價模式
    Public PuCodeAc1101 As String = "1101"    '員工轉現
    Public PuCodeAc1102 As String = "1102"    '員工付款
    Public PuCodeAc2001 As String = "2001"    '隨機碼
    Public PuCodeAc2005 As String = "2005"    '資訊碼
    Public PuCodeAc5101 As String = "5101"    '收水電
    Public PuCodeAc5202 As String = "5202"    '辦公用品
    Public PuCodeAc5301 As String = "5301"    '食材
    Public PuCodeAc5402 As String = "5402"    '勞信
    Public PuCodeAc7400 As String = "7400"
    Public PuCodeAc7401 As String = "7401"
    Public PuCodeAc7402 As String = "7402"
    Public PuCodeAc7403 As String = "7403"
    Public PuCodeAc7410 As String = "7410"
    Public PuCodeAc7411 As String = "7411"
    Public PuCodeAc7412 As String = "7412"
    Public PuCodeAc7413 As String = "7413"
    Public PuCodeAc7415 As String = "7415"
    Public PuCodeAc7416 As String = "7416"
    Public PuCodeAc7417 As String = "7417"
    Public PuCodeAc7418 As String = "7418"

    Public PuCodeAc4A91 As String = "4A91"    '專櫃設標
    Public PuCodeAc5A91 As String = "5A91"    '專櫃服務費

    Public PuEzBarCode As String = "DORROVIA"
    Public PuEzBarCodeB As String = "$$"

    Public puEzFreeTime As Integer = -1
    Public CKFLG As Boolean = False
    ''自訂儲存設定檔
    Public PuStoreName As String = ""           '商店名稱
    Public PuStoreZip As String = ""           '商店郵遞號
    Public PuStoreAddess As String = ""           '商店地址
    Public PuStorePhone As String = ""           '商店電話
    Public PuStoreMail As String = ""           '商店Mail
    Public PuStoreUser As String = ""           '商店負責人
    Public puStorePrSaDef As String = ""           '販賣機預設
    ''' <summary>
    ''' puStoreSaleType starts at "A", while the other store fields start empty.
    ''' </summary>
    Public puStoreSaleType As String = "A"           '會計公司行號
    '商品報表共用設定檔
    Public PubItemImageShow As Boolean = False

    ''' <summary>
    ''' From here the PuC options hold single letters, digit strings or empty text. With binary
    ''' comparison "A" and "a" differ, and numeric ones such as "60" or "15" need CInt or Val before
    ''' arithmetic.
    ''' </summary>
    Public PuC10 As String = "A"          '現購
    ''' <summary>
    ''' PuC11 and PuC173 are rounding codes kept as strings. intRound and intRound_金額 below are
    ''' separate Integer fields starting at 0, and setting one kind does not change the other.
    ''' </summary>
    Public PuC11 As String = "0"          '進位
    Public intRound As Integer = 0
    Public intRound_金額 As Integer = 0

    Public PuC13 As String = "D"          '點數顯示
    Public PuC14 As String = ""           '儲存字軌

    Public PuC15 As String = "A"          '銷售價
    Public PuC16 As String = "A"          '銷退價
    Public PuC17 As String = "A"          '銷售價
    Public PuC18 As String = "A"          '進貨價
    Public PuC19 As String = "B"          '標準售價
    ''' <summary>
    ''' Stored as text. Val("0.05") gives 0.05 under any culture, whereas CDbl and Double.Parse
    ''' follow the current culture and can misread the dot where the decimal separator is a comma.
    ''' </summary>
    Public PuC20 As String = "0.05"

    ''' <summary>
    ''' PuC21 to PuC25 are password switches coded A or B. PuC23, the value they refer to, starts
    ''' empty.
    ''' </summary>
    Public PuC21 As String = "A"          '密碼開啟
    Public PuC22 As String = "A"          '密碼
    Public PuC23 As String = ""           '密碼設定值
    Public PuC24 As String = "B"          '刷卡密碼
    Public PuC25 As String = "B"          '刷卡密碼修改開放
    Public PuC26 As String = "A"          'excel
    Public PuC27 As String = ""           'excel參數
    Public PuC28 As String = ""           'excel參數2
    ''' <summary>
    ''' These POS automation switches use "N" or "Y" rather than A or B. PuC32 holds a count of
    ''' seconds as text, "60".
    ''' </summary>
    Public PuC29 As String = "N"          'pos_自動選擇會員開單
    Public PuC30 As String = "N"          'pos_自動結帳
    Public PuC31 As String = "N"          'pos_自動關上視窗
    Public PuC32 As String = "60"          'pos_自動上架時間秒數

    ''' <summary>
    ''' Convert before use, e.g. CInt(PuC33) gives 15.
    ''' </summary>
    Public PuC33 As String = "15"          '查詢筆數 15
    ''' <summary>
    ''' Start and end of a time window as zero-padded 24-hour text. In that form string order equals
    ''' time order, e.g. "09:30" falls between "00:00" and "23:59", so plain string comparison tests
    ''' the window.
    ''' </summary>
    Public PuC34 As String = "00:00"      '時間起
    Public PuC35 As String = "23:59"      '時間迄

    '20110201--更新
    Public PuC36 As String = "B"          '售價檢查
    Public PuC37 As String = ""           '銷售成本
    Public PuC38 As String = "B"          '批價檢查
    Public PuC39 As String = "B"          '銷售多點限制-相同不顯示
    ''' <summary>
    ''' PuC40 to PuC45 mix Y and N codes with the digit strings "0" and "19".
    ''' </summary>
    Public PuC40 As String = "N"          '上班管制工號顯示選擇
    Public PuC41 As String = "Y"
    Public PuC42 As String = "0"
    Public PuC43 As String = "N"
    Public PuC44 As String = "19"
    Public PuC45 As String = "N"

    '20110321--更新
    Public PuC47 As String = "A"         '會員卡號密碼
    Public PuC48 As String = "A"         '購買積點
    Public PuC49 As String = "A"         '銷售積點
    Public PuC50 As String = "A"         '退貨積點

    '20110728
    Public PuC51 As String = "A"         '會員密碼
    ''' <summary>
    ''' PuC52 starts at "Z", outside the A/B pair used by its neighbours.
    ''' </summary>
    Public PuC52 As String = "Z"         '到期未兌
    Public PuC53 As String = "A"         '結帳內定貨幣名稱
    Public PuC54 As String = ""          '輸入密碼設定

    '20110815
    Public PuC55 As String = "A"          '開票_機台對應
    Public PuC56 As String = "A"          '開票_編號1
    Public PuC57 As String = "A"          '開票_編號2
    Public PuC58 As String = "A"          '開票_客戶客製統一編號
    Public PuC59 As String = "A"          '開票_客戶客製手機條碼
    Public PuC61 As String = ""          '交班次數記錄
    Public PuC62 As String = ""          '報表標題顯示
    Public PuC63 As String = ""          '銷售上限小於查詢
    Public PuC64 As String = ""          '最後交班時間
    Public PuC65 As String = ""          '是否為新增一筆上班時間
    Public PuC66 As String = ""          '結帳貨幣兌換率
    Public PuC67 As String = ""          '是否已保養完成
    Public PuC68 As String = ""          '最後一次批價經手人ID
    Public PuC69 As String = ""          '最後一次批價經手人姓名
    Public PuC70 As String = ""          '使用系統日期
    Public PuC71 As String = ""          '最後一次完稅日期
    Public PuC72 As String = ""          '自動密碼
    Public PuC73 As String = ""          '銷售儲存自動之關單號碼
    Public PuC74 As String = ""          '要關專櫃的主檔(專櫃結帳時給他值，離開就清空)
    Public PuC75 As String = ""          '要關帳的銷售單號(要給他值，因為storesale.remark1會不停變動)
    Public PuC76 As String = ""          '要關帳銷售單數
    Public PuC77 As String = ""          '換日是否開關帳
    Public PuC78 As String = ""          '顧客姓名+ID+現金卡名稱
    Public PuC79 As String = ""          '報價追售項目
    Public PuC80 As String = ""          '報價追售交易內容
    Public PuC81 As String = ""          '員工現場卡(查詢)OrCheck
    ''' <summary>
    ''' Labeled as stored forms of the values behind PuC21, PuC22 and PuC24. They start empty, so
    ''' nothing can be compared against them until they are filled.
    ''' </summary>
    Public PuC82 As String = ""          '加密存1密碼值C21
    Public PuC83 As String = ""          '加密存2密碼值C22
    Public PuC84 As String = ""          '加密存3密碼值C24
    Public PuC85 As String = ""          '固定啟動值 0=空白;N=標準;Y=主機
    Public PuC86 As String = ""          '其他系統設定1
    Public PuC87 As String = ""          '主機連線碼

    '00118
    Public PuC88 As String = ""          'TBC005.數量儲存
    Public PuC89 As String = ""          '查詢內的日期
    ''' <summary>
    ''' Row counts held as text. A caller must convert before comparing, because in string order
    ''' "100" comes before "60".
    ''' </summary>
    Public PuC90 As String = "60"          '查詢報價轉訂單資料筆數  20110301
    Public PuC91 As String = "60"          '查詢銷售單資料筆數     20110301
    ''' <summary>
    ''' PuC92 to PuC99 are digit strings starting at "0". Read with Val, they give 0 until set.
    ''' </summary>
    Public PuC92 As String = "0"          '銷突統計數量變色
    Public PuC93 As String = "0"          '服務比數
    Public PuC94 As String = "0"          '服務支數
    Public PuC95 As String = "0"          '商品數量
    Public PuC96 As String = "0"          '無資料
    Public PuC97 As String = "0"          '平均
    Public PuC98 As String = "0"          '客數
    Public PuC99 As String = "0"          '客單價
    Public PuC100 As String = "B"          '"{缺不顯示:
    Public PuC101 As String = "A"            'pos列印收據--帳號關閉
    ''' <summary>
    ''' The inventory options come in blocks of five per document type. Each block labeled this way
    ''' keeps the order: cost required, price check, batch price check, transaction serial,
    ''' automatic cost. The field for a check is the block start plus its offset; e.g. the
    ''' purchase-receipt block starts at PuC102, so its automatic cost is PuC102 + 4 = PuC106.
    ''' </summary>
    Public PuC102 As String = "B"          '庫管_進貨顯示_成本必填
    Public PuC103 As String = "B"          '庫管_進貨顯示_售價檢查
    Public PuC104 As String = "B"          '庫管_進貨顯示_批價檢查
    Public PuC105 As String = "B"          '庫管_進貨顯示_交易序號
    Public PuC106 As String = "B"          '庫管_進貨顯示_自動計算成本
    Public PuC107 As String = "B"          '庫管_移庫顯示_成本必填
    Public PuC108 As String = "B"          '庫管_移庫顯示_售價檢查
    Public PuC109 As String = "B"          '庫管_移庫顯示_批價檢查
    Public PuC110 As String = "B"          '庫管_移庫顯示_交易序號
    Public PuC111 As String = "B"          '庫管_移庫顯示_自動計算成本
    Public PuC112 As String = "B"          '庫管_庫存檢查_成本必填
    Public PuC113 As String = "B"          '庫管_庫存檢查_售價檢查
    Public PuC114 As String = "B"          '庫管_庫存檢查_批價檢查
    Public PuC115 As String = "B"          '庫管_庫存檢查_交易序號
    Public PuC116 As String = "B"          '庫管_庫存檢查_自動計算成本
    Public PuC117 As String = "B"          '庫管_調整帳面數_成本必填
    Public PuC118 As String = "B"          '庫管_調整帳面數_售價檢查
    Public PuC119 As String = "B"          '庫管_調整帳面數_批價檢查
    Public PuC120 As String = "B"          '庫管_調整帳面數_交易序號
    Public PuC121 As String = "B"          '庫管_調整帳面數_自動計算成本
    Public PuC122 As String = "B"          '庫管_問題件_成本必填
    Public PuC123 As String = "B"          '庫管_問題件_售價檢查
    Public PuC124 As String = "B"          '庫管_問題件_批價檢查
    Public PuC125 As String = "B"          '庫管_問題件_交易序號
    Public PuC126 As String = "B"          '庫管_問題件_自動計算成本
    Public PuC127 As String = "B"          '庫管_盤點_成本必填
    Public PuC128 As String = "B"          '庫管_盤點_售價檢查
    Public PuC129 As String = "B"          '庫管_盤點_批價檢查
    Public PuC130 As String = "B"          '庫管_盤點_交易序號
    Public PuC131 As String = "B"          '庫管_盤點_自動計算成本
    Public PuC132 As String = "B"          '庫管_轉撥_成本必填
    Public PuC133 As String = "B"          '庫管_轉撥_售價檢查
    Public PuC134 As String = "B"          '庫管_轉撥_批價檢查
    Public PuC135 As String = "B"          '庫管_轉撥_交易序號
    Public PuC136 As String = "B"          '庫管_轉撥_自動計算成本
    Public PuC137 As String = "B"          '庫管_銷售_成本必填
    Public PuC138 As String = "B"          '庫管_銷售_售價檢查
    Public PuC139 As String = "B"          '庫管_銷售_批價檢查
    Public PuC140 As String = "B"          '庫管_銷售_交易序號
    Public PuC141 As String = "B"          '庫管_銷售_自動計算成本
    Public PuC140_BOOL As String = True      '庫管_銷售_交易序號
    Public PuC141_BOOL As String = True          '庫管_銷售_自動計算成本

    Public PuC142 As String = "B"          '庫管_銷退_成本必填
    Public PuC143 As String = "B"          '庫管_銷退_售價檢查
    Public PuC144 As String = "B"          '庫管_銷退_批價檢查
    Public PuC145 As String = "B"          '庫管_銷退_交易序號
    ''' <summary>
    ''' The automatic-cost options for sales returns (PuC146) and purchase adjustments (PuC161)
    ''' start at "A". The rest of those blocks start at "B".
    ''' </summary>
    Public PuC146 As String = "A"          '庫管_銷退_自動計算成本

    '---------------------------------------------
    Public PuC147 As String = "B"          '庫管_採購計價_成本必填
    Public PuC148 As String = "B"          '庫管_採購計價_售價檢查
    Public PuC149 As String = "B"          '庫管_採購計價_批價檢查
    Public PuC150 As String = "B"          '庫管_採購計價_交易序號
    Public PuC151 As String = "B"          '庫管_採購計價_自動計算成本

    Public PuC152 As String = "B"          '庫管_進貨計價_成本必填
    Public PuC153 As String = "B"          '庫管_進貨計價_售價檢查
    Public PuC154 As String = "B"          '庫管_進貨計價_批價檢查
    Public PuC155 As String = "B"          '庫管_進貨計價_交易序號
    Public PuC156 As String = "B"          '庫管_進貨計價_自動計算成本

    Public PuC157 As String = "B"          '庫管_採購調整_成本必填
    Public PuC158 As String = "B"          '庫管_採購調整_售價檢查
    Public PuC159 As String = "B"          '庫管_採購調整_批價檢查
    Public PuC160 As String = "B"          '庫管_採購調整_交易序號
    Public PuC161 As String = "A"          '庫管_採購調整_自動計算成本

    Public PuC162 As String = "B"          '庫管_採購驗收_成本必填
    Public PuC163 As String = "B"          '庫管_採購驗收_售價檢查
    Public PuC164 As String = "B"          '庫管_採購驗收_批價檢查
    Public PuC165 As String = "B"          '庫管_採購驗收_交易序號
    Public PuC166 As String = "B"          '庫管_採購驗收_自動計算成本

    Public PuC167 As String = "B"          '庫管_進貨驗收_成本必填
    Public PuC168 As String = "B"          '庫管_進貨驗收_售價檢查
    Public PuC169 As String = "B"          '庫管_進貨驗收_批價檢查
    Public PuC170 As String = "B"          '庫管_進貨驗收_交易序號
    Public PuC171 As String = "B"          '庫管_進貨驗收_自動計算成本

    Public PuC172 As String = "B"          '計時用列印單

    '*交易視窗內的設定*
    Public PuC173 As String = "0"          '進位--20110508
    ''' <summary>
    ''' Row counts of "60" like PuC90 and PuC91, each read separately.
    ''' </summary>
    Public PuC174 As String = "60"          '查詢採購單筆數     20110508
    Public PuC175 As String = "60"          '查詢進貨單筆數     20110508
    Public PuC176 As String = "0"          '採購單數量變色     20110508
    Public PuC177 As String = "0"          '進貨單單數量變色廠商折扣率     20110815
    Public PuC178 As String = "0"          '商品類別是否查詢連公式
    Public PuC179 As String = "0"          ''Z服務類別是否查詢連公式
    Public PuC180 As String = "0"          '是否為新採購單號

    ''' <summary>
    ''' Two sets carry the same labels in different orders: PuC182 to PuC185 and PuC192 to PuC195
    ''' (available version, usable days, usage mode, start date). Both start empty, and nothing here
    ''' keeps the sets equal.
    ''' </summary>
    Public PuC181 As String = ""          '使用日期
    Public PuC182 As String = ""          '可用版本
    Public PuC183 As String = ""          '可用日數
    Public PuC184 As String = ""          '使用方式(啟動設定=1;起用日期=2)
    Public PuC185 As String = ""          '起用日期
    Public PuC186 As String = ""          'Null
    Public PuC187 As String = ""          '使用限制版號
    Public PuC188 As String = ""
    Public PuC189 As String = ""          '是否作機台操作=1
    Public PuC190 As String = ""          '取得機台設定=1
    Public PuC191 As String = ""          '已使用天數
    Public PuC192 As String = ""          '起用日期
    Public PuC193 As String = ""          '可用版本
    Public PuC194 As String = ""          '可用日數
    Public PuC195 As String = ""          '使用方式(啟動設定=1;起用日期=2)

    '**5.5.0.6
    Public PuC196 As String = "B"          '庫管_採購退貨_成本必填          '後e化
    Public PuC197 As String = "B"          '庫管_採購退貨_售價檢查
    Public PuC198 As String = "B"          '庫管_採購退貨_批價檢查
    Public PuC199 As String = "B"          '庫管_採購退貨_交易序號
    Public PuC200 As String = "B"          '庫管_採購退貨_自動計算成本

    Public PuC201 As String = "B"          '庫管_採購調高調低_成本必填          '後e化
    Public PuC202 As String = "B"          '庫管_採購調高調低_售價檢查
    Public PuC203 As String = "B"          '庫管_採購調高調低_批價檢查
    Public PuC204 As String = "B"          '庫管_採購調高調低_交易序號
    Public PuC205 As String = "B"          '庫管_採購調高調低_自動計算成本

    Public PuC206 As String = "B"          '庫管_採購折讓_成本必填             '後E化
    Public PuC207 As String = "B"          '庫管_採購折讓_售價檢查
    Public PuC208 As String = "B"          '庫管_採購折讓_批價檢查
    Public PuC209 As String = "B"          '庫管_採購折讓_交易序號
    Public PuC210 As String = "B"          '庫管_採購折讓_自動計算成本

    ''' <summary>
    ''' The cash-card setting blocks here and in the later groups of five or ten all start empty
    ''' except PuC216. PuC216 holds "00001" and, as a string, keeps its leading zeros, which
    ''' converting to Integer would drop, giving 1.
    ''' </summary>
    Public PuC211 As String = ""          '現金卡設定值
    Public PuC212 As String = ""          '現金卡設定值
    Public PuC213 As String = ""          '現金卡設定值
    Public PuC214 As String = ""          '現金卡設定值
    Public PuC215 As String = ""          '現金卡設定值
    Public PuC216 As String = "00001"          '現金卡設定值
    Public PuC217 As String = ""          '現金卡設定值
    Public PuC218 As String = ""          '現金卡設定值
    Public PuC219 As String = ""          '現金卡設定值
    Public PuC220 As String = ""          '現金卡設定值
    Public PuC221 As String = ""          '現金卡設定值
    Public PuC222 As String = ""          '現金卡設定值
    Public PuC223 As String = ""          '現金卡設定值
    Public PuC224 As String = ""          '現金卡設定值
    Public PuC225 As String = ""          '現金卡設定值
    Public PuC226 As String = ""          '現金卡設定值
    Public PuC227 As String = ""          '現金卡設定值
    Public PuC228 As String = ""          '現金卡設定值
    Public PuC229 As String = ""          '現金卡設定值
    Public PuC230 As String = ""          '現金卡設定值

    Public PuC231 As String = "B"          '庫管_銷退服務_成本必填          '後e化
    Public PuC232 As String = "B"          '庫管_銷退服務_售價檢查
    Public PuC233 As String = "B"          '庫管_銷退服務_批價檢查
    Public PuC234 As String = "B"          '庫管_銷退服務_交易序號
    Public PuC235 As String = "B"          '庫管_銷退服務_自動計算成本

    Public PuC236 As String = "B"          '庫管_銷售調高調低_成本必填          '後e化
    Public PuC237 As String = "B"          '庫管_銷售調高調低_售價檢查
    Public PuC238 As String = "B"          '庫管_銷售調高調低_批價檢查
    Public PuC239 As String = "B"          '庫管_銷售調高調低_交易序號
    Public PuC240 As String = "B"          '庫管_銷售調高調低_自動計算成本

    Public PuC241 As String = "B"          '庫管_銷售折讓_成本必填             '後E化
    Public PuC242 As String = "B"          '庫管_銷售折讓_售價檢查
    Public PuC243 As String = "B"          '庫管_銷售折讓_批價檢查
    Public PuC244 As String = "B"          '庫管_銷售折讓_交易序號
    Public PuC245 As String = ""          '庫管_銷售折讓_自動計算成本

    Public PuC246 As String = ""          '現金卡設定值
    Public PuC247 As String = ""          '現金卡設定值
    Public PuC248 As String = ""          '現金卡設定值
    Public PuC249 As String = ""          '現金卡設定值
    Public PuC250 As String = ""          '現金卡設定值

    '---20121106---
    Public PuC251 As String = "B"          '庫管_採購進貨_自動切帳號
    Public PuC252 As String = "B"          '庫管_採購退貨_自動切帳號
    Public PuC253 As String = "B"          '庫管_採購調高調低_自動切帳號
    Public PuC254 As String = "B"          '庫管_採購折讓_自動切帳號
    Public PuC255 As String = "B"          '庫管_銷退服務_自動切帳號
    Public PuC256 As String = "B"          '庫管_銷售進貨_自動切帳號
    Public PuC257 As String = "B"          '庫管_銷售退貨_自動切帳號
    Public PuC258 As String = "B"          '庫管_銷售調高調低_自動切帳號
    Public PuC259 As String = "B"          '庫管_銷售折讓_自動切帳號
    Public PuC260 As String = "B"          '庫管_採購_自動切帳號
    Public PuC261 As String = "B"          '庫管_採購驗收_自動切帳號
    Public PuC262 As String = "B"          '庫管_進貨_自動切帳號
    Public PuC263 As String = "B"          '庫管_進貨驗收_自動切帳號
    Public PuC264 As String = "B"          '庫管_銷售_自動切帳號
    Public PuC265 As String = "B"          '庫管_銷退_自動切帳號
    Public PuC266 As String = "D"          '庫管_訂金單號_手動輸入
    Public PuC267 As String = "B"          '庫管_銷售單折抵_手動輸入
    Public PuC268 As String = "B"          '庫管_'請購比數
    Public PuC269 As String = "B"          '庫管_採購比數
    Public PuC270 As String = "B"          '庫管_進貨比數
    Public PuC271 As String = "B"          '庫管_銷售比數
    Public PuC272 As String = "B"          '庫管_銷退比數
    Public PuC273 As String = "B"          '庫管_訂金結轉比數
    Public PuC274 As String = "B"
    Public PuC275 As String = "B"
    Public PuC276 As String = "B"
    Public PuC277 As String = "B"
    Public PuC278 As String = "B"
    Public PuC279 As String = "B"
    Public PuC280 As String = "B"

    Public PuC281 As String = ""          '現金卡設定值
    Public PuC282 As String = ""          '現金卡設定值
    Public PuC283 As String = ""          '現金卡設定值
    Public PuC284 As String = ""          '現金卡設定值
    Public PuC285 As String = ""          '現金卡設定值
    Public PuC286 As String = ""          '現金卡設定值
    Public PuC287 As String = ""          '現金卡設定值
    Public PuC288 As String = ""          '現金卡設定值
    Public PuC289 As String = ""          '現金卡設定值
    Public PuC290 As String = ""          '現金卡設定值

    '****庫存數_請購比例*****--20130404
    Public PuC291 As String = "0"
    Public PuC292 As String = "0"
    Public PuC293 As String = "0"
    Public PuC294 As String = "0"
    Public PuC295 As String = "0"
    Public PuC296 As String = "0"
    Public PuC297 As String = "0"
    Public PuC298 As String = "0"
    Public PuC299 As String = "0"
    Public PuC300 As String = "0"

    Public PuC301 As String = ""          '現金卡設定值
    Public PuC302 As String = ""          '現金卡設定值
    Public PuC303 As String = ""          '現金卡設定值
    Public PuC304 As String = ""          '現金卡設定值
    Public PuC305 As String = ""          '現金卡設定值
    Public PuC306 As String = ""          '現金卡設定值
    Public PuC307 As String = ""          '現金卡設定值
    Public PuC308 As String = ""          '現金卡設定值
    Public PuC309 As String = ""          '現金卡設定值
    Public PuC310 As String = ""          '現金卡設定值

    '1.靜態
    Public PuC311 As String = "B"          '庫管_贈品单_成本必填
    Public PuC312 As String = "B"          '庫管_贈品单_售價檢查
    Public PuC313 As String = "B"          '庫管_贈品单_批價檢查
    Public PuC314 As String = "B"          '庫管_贈品单_交易序號
    Public PuC315 As String = "B"          '庫管_贈品单_自動計算成本

    Public PuC316 As String = "B"          '庫管_領用單_成本必填
    Public PuC317 As String = "B"          '庫管_領用單_售價檢查
    Public PuC318 As String = "B"          '庫管_領用單_批價檢查
    Public PuC319 As String = "B"          '庫管_領用單_交易序號
    Public PuC320 As String = "B"          '庫管_領用單_自動計算成本

    Public PuC321 As String = "B"          '庫管_耗用單_成本必填
    Public PuC322 As String = "B"          '庫管_耗用單_售價檢查
    Public PuC323 As String = "B"          '庫管_耗用單_批價檢查
    Public PuC324 As String = "B"          '庫管_耗用單_交易序號
    Public PuC325 As String = "B"          '庫管_耗用單_自動計算成本

    Public PuC326 As String = "B"          '庫管_廣告樣品單_成本必填
    Public PuC327 As String = "B"          '庫管_廣告樣品單_售價檢查
    Public PuC328 As String = "B"          '庫管_廣告樣品單_批價檢查
    Public PuC329 As String = "B"          '庫管_廣告樣品單_交易序號
    Public PuC330 As String = "B"          '庫管_廣告樣品單_自動計算成本

    Public PuC331 As String = "0"
    Public PuC332 As String = "0"
    Public PuC333 As String = "0"
    Public PuC334 As String = "0"
    Public PuC335 As String = "0"
    Public PuC336 As String = "0"
    Public PuC337 As String = "0"
    Public PuC338 As String = "0"
    Public PuC339 As String = "0"
    Public PuC340 As String = "0"

    Public PuC341 As String = ""          '現金卡設定值
    Public PuC342 As String = ""          '現金卡設定值
    Public PuC343 As String = ""          '現金卡設定值
    Public PuC344 As String = ""          '現金卡設定值
    Public PuC345 As String = ""          '現金卡設定值
    Public PuC346 As String = ""          '現金卡設定值
    Public PuC347 As String = ""          '現金卡設定值
    Public PuC348 As String = ""          '現金卡設定值
    Public PuC349 As String = ""          '現金卡設定值
    Public PuC350 As String = ""          '現金卡設定值

    Public PuC351 As String = "B"          '庫管_贈品单_自動切帳號
    Public PuC352 As String = "B"          '庫管_領用比數
    Public PuC353 As String = "B"          '庫管_耗用比數
    Public PuC354 As String = "B"          '庫管_廣告樣品比數
    Public PuC355 As String = "B"
    Public PuC356 As String = "B"
    Public PuC357 As String = "B"
    Public PuC358 As String = "B"
    Public PuC359 As String = "B"
    Public PuC360 As String = "B"
    Public PuC361 As String = "B"
    Public PuC362 As String = "B"
    Public PuC363 As String = "B"
    Public PuC364 As String = "B"
    Public PuC365 As String = "B"

    Public PuC366 As String = ""
    Public PuC367 As String = ""
    Public PuC368 As String = ""
    Public PuC369 As String = ""
    Public PuC370 As String = ""


    ''' <summary>
    ''' PuC371 to PuC374 are labeled options for handler, department, project and a printer. The
    ''' rest of this run carries no label and starts at "B".
    ''' </summary>
    Public PuC371 As String = "B"          '庫管_經手人選項
    Public PuC372 As String = "B"          '庫管_部門選項
    Public PuC373 As String = "B"          '庫管_專案選項
    Public PuC374 As String = "B"          '庫管_進貨發票印表機
    Public PuC375 As String = "B"
    Public PuC376 As String = "B"
    Public PuC377 As String = "B"
    Public PuC378 As String = "B"
    Public PuC379 As String = "B"
    Public PuC380 As String = "B"
    Public PuC381 As String = "B"
    Public PuC382 As String = "B"
    Public PuC383 As String = "B"
    Public PuC384 As String = "B"

    Public PuC385 As String = "B"


    Public PuC386 As String = ""
    Public PuC387 As String = ""
    Public PuC388 As String = ""
    Public PuC389 As String = ""
    Public PuC390 As String = ""

    Public PuC391 As String = ""
    Public PuC392 As String = ""
    Public PuC393 As String = ""
    Public PuC394 As String = ""

    Public PuC395 As String = ""
    Public PuC396 As String = "B"
    Public PuC397 As String = "B"
    Public PuC398 As String = "B"
    Public PuC399 As String = "B"
    Public PuC400 As String = "B"
    Public PuC401 As String = "B"
    Public PuC402 As String = "B"
    Public PuC403 As String = "B"
    Public PuC404 As String = "B"
    Public PuC405 As String = "B"
    Public PuC406 As String = ""
    Public PuC407 As String = ""
    Public PuC408 As String = ""
    Public PuC409 As String = ""
    Public PuC410 As String = ""
    Public PuC411 As String = ""
    Public PuC412 As String = ""
    Public PuC413 As String = ""
    Public PuC414 As String = ""
    Public PuC415 As String = ""
    Public PuC416 As String = "B"

    Public PuC417 As String = "B"
    Public PuC418 As String = "B"
    Public PuC419 As String = "B"
    Public PuC420 As String = "B"
    Public PuC421 As String = "B"
    Public PuC422 As String = "B"
    Public PuC423 As String = "B"
    Public PuC424 As String = "B"
    Public PuC425 As String = "B"
    Public PuC426 As String = "B"

    Public PuC427 As String = "B"
    Public PuC428 As String = "B"
    Public PuC429 As String = "B"
    Public PuC430 As String = "B"
    Public PuC431 As String = "B"
    Public PuC432 As String = "B"
    Public PuC433 As String = "B"
    Public PuC434 As String = "B"
    Public PuC435 As String = "B"


    ''' <summary>
    ''' Invoice and barcode options, mostly "B". PuC701 starts at "A", and the two barcode types
    ''' have opposite defaults: PuC713 is "B" and PuC714 is "A".
    ''' </summary>
    Public PuC700 As String = "B"        '庫管_條碼序列選項
    Public PuC701 As String = "A"       '庫管_進貨發票印表機
    Public PuC702 As String = "B"        '庫管_發票選項
    Public PuC703 As String = "B"        '庫管_發票_進貨
    Public PuC704 As String = "B"        '庫管_發票_進貨驗收
    Public PuC705 As String = "B"        '庫管_發票_採購折讓
    Public PuC706 As String = "B"        '庫管_發票_銷貨
    Public PuC707 As String = "B"        '庫管_發票_銷貨退回
    Public PuC708 As String = "B"        '庫管_發票_銷售折讓
    Public PuC709 As String = "B"        '庫管_發票開立選項
    Public PuC710 As String = "B"        '庫管_發票_退稅
    Public PuC711 As String = "B"        '庫管_發票_捐贈
    Public PuC712 As String = "B"        '庫管_發票_銷貨模擬
    Public PuC713 As String = "B"        '庫管_條碼類型B
    Public PuC714 As String = "A"        '庫管_條碼類型A
    Public PuC715 As String = "B"        '庫管_部門針對報表之選項
    Public PuC716 As String = ""        '庫管_
    Public PuC717 As String = ""        '庫管_
    Public PuC718 As String = ""        '庫管_
    Public PuC719 As String = ""        '庫管_
    Public PuC720 As String = ""        '庫管_
    Public PuC721 As String = ""        '庫管_
    Public PuC722 As String = ""        '庫管_
    Public PuC723 As String = ""        '庫管_
    Public PuC724 As String = ""        '庫管_
    ''' <summary>
    ''' Same "0.05" text as PuC20 but a separate field, so changing one leaves the other as it was.
    ''' </summary>
    Public PuC725 As String = "0.05"
    Public PuC726 As String = "0" '庫管_部門針對報表之選項
    Public PuC727 As String = "0" '庫管_部門針對報表之選項
    Public PuC728 As String = "0" '庫管_部門針對報表之選項
    Public PuC729 As String = "0" '庫管_部門針對報表之選項
    Public PuC730 As String = "15" '查詢筆數 15
    Public PuC731 As String = "" '庫管_
    Public PuC732 As String = "" '庫管_
    Public PuC733 As String = "" '庫管_
    Public PuC734 As String = "" '庫管_
    Public PuC735 As String = "" '庫管_
    Public PuC736 As String = "" '庫管_
    Public PuC737 As String = "" '庫管_
    Public PuC738 As String = "" '庫管_
    Public PuC739 As String = "" '庫管_
    Public PuC740 As String = "" '庫管_
    Public PuC741 As String = "" '庫管_
    Public PuC742 As String = "" '庫管_
    Public PuC743 As String = "" '庫管_
    Public PuC744 As String = "" '庫管_

    ''' <summary>
    ''' PuC746 and PuC747 both start at "30". By their labels, one is an initial request-query row
    ''' count and the other is the number of rows added per further fetch.
    ''' </summary>
    Public PuC745 As String = "0"         '庫管_請購數量變色
    Public PuC746 As String = "30"          '查詢請購單筆數
    Public PuC747 As String = "30"         '請購查詢增加資料筆數
    Public PuC748 As String = "0"
    Public PuC749 As String = "0"
    Public PuC750 As String = "0"

    Public PuC751 As String = "B"       '庫管_後e化
    Public PuC752 As String = "B"       '庫管_後e化
    Public PuC753 As String = "B"       '庫管_後e化
    Public PuC754 As String = "B"       '庫管_後e化
    Public PuC755 As String = "B"       '庫管_後e化
    Public PuC756 As String = "B"       '庫管_後e化
    Public PuC757 As String = "B"       '庫管_後e化
    Public PuC758 As String = "B"       '庫管_後e化
    Public PuC759 As String = "B"       '庫管_後e化
    Public PuC760 As String = "B"       '庫管_後e化

    Public PuC761 As String = "B"       '庫管_後e化
    Public PuC762 As String = "B"       '庫管_後e化
    Public PuC763 As String = "B"       '庫管_後e化
    Public PuC764 As String = "B"       '庫管_後e化
    Public PuC765 As String = "B"       '庫管_後e化
    Public PuC766 As String = "B"       '庫管_後e化
    Public PuC767 As String = "B"       '庫管_後e化
    Public PuC768 As String = "B"       '庫管_後e化
    Public PuC769 As String = "B"       '庫管_後e化
    Public PuC770 As String = "B"       '庫管_後e化

    Public PuC771 As String = "B"       '庫管_EDI
    Public PuC772 As String = "B"       '庫管_中飯店顯示點某利潤率

    ''' <summary>
    ''' PuC773 to PuC776 are default price-class options, all starting at "A".
    ''' </summary>
    Public PuC773 As String = "A"       '庫管_報表快速服務品預設價別
    Public PuC774 As String = "A"       '庫管_報表快速商品品預設價別
    Public PuC775 As String = "A"       '庫管_報表快速會員卡預設價別
    '**20230822--增加
    Public PuC776 As String = "A"       '庫管_報表快速會員卡預設價別
    Public PuC777 As String = "B"        'POS是否顯示價別
    Public PuC778 As String = "B"        'POS是否顯示價別
    ''' <summary>
    ''' Five show-or-hide switches for customer name, address, phone, email and mobile, all starting
    ''' at "A".
    ''' </summary>
    Public PuC779 As String = "A"        '訂單 報價單 售價統編 CustID 是否顯示姓名
    Public PuC780 As String = "A"        '訂單 報價單 售價統編 CustID 是否顯示地址
    Public PuC781 As String = "A"        '訂單 報價單 售價統編 CustID 是否顯示電話
    Public PuC782 As String = "A"        '訂單 報價單 售價統編 CustID 是否顯示EMAIL
    Public PuC783 As String = "A"        '訂單 報價單 售價統編 CustID 是否顯示手機

    ''' <summary>
    ''' PuC784 to PuC800 are seventeen print defaults, all starting at "B".
    ''' </summary>
    Public PuC784 As String = "B"        '庫管_印表預設(後e化)
    Public PuC785 As String = "B"        '庫管_印表預設(後e化)
    Public PuC786 As String = "B"        '庫管_印表預設(後e化)
    Public PuC787 As String = "B"        '庫管_印表預設(後e化)
    Public PuC788 As String = "B"        '庫管_印表預設(後e化)
    Public PuC789 As String = "B"        '庫管_印表預設(後e化)
    Public PuC790 As String = "B"        '庫管_印表預設(後e化)
    Public PuC791 As String = "B"        '庫管_印表預設(後e化)
    Public PuC792 As String = "B"        '庫管_印表預設(後e化)
    Public PuC793 As String = "B"        '庫管_印表預設(後e化)

    Public PuC794 As String = "B"        '庫管_印表預設(後e化)
    Public PuC795 As String = "B"        '庫管_印表預設(後e化)
    Public PuC796 As String = "B"        '庫管_印表預設(後e化)
    Public PuC797 As String = "B"        '庫管_印表預設(後e化)
    Public PuC798 As String = "B"        '庫管_印表預設(後e化)
    Public PuC799 As String = "B"        '庫管_印表預設(後e化)
    Public PuC800 As String = "B"        '庫管_印表預設(後e化)

    ''' <summary>
    ''' PuC801 to PuC810 are quantity-highlight thresholds, each "0" until set.
    ''' </summary>
    Public PuC801 As String = "0"        '庫管_銷售數量變色(後e化)
    Public PuC802 As String = "0"        '庫管_銷售數量變色(後e化)
    Public PuC803 As String = "0"        '庫管_銷售數量變色(後e化)
    Public PuC804 As String = "0"        '庫管_銷售數量變色(後e化)
    Public PuC805 As String = "0"        '庫管_銷售數量變色(後e化)
    Public PuC806 As String = "0"        '庫管_銷售數量變色(後e化)
    '-----****20160907-增加庫存變色設定_銷售來源別---------
    Public PuC807 As String = "0"        '庫管_銷售數量變色_來源POS
    Public PuC808 As String = "0"        '庫管_銷售數量變色_來源B2B
    Public PuC809 As String = "0"        '庫管_銷售數量變色_來源銷售
    Public PuC810 As String = "0"        '庫管_銷售數量變色_來源POSNONext
    Public PuC811 As String = "" '預留
    Public PuC812 As String = "" '預留
    Public PuC813 As String = "" '預留
    Public PuC814 As String = "" '預留
    Public PuC815 As String = "" '預留
    Public PuC816 As String = "" '預留
    Public PuC817 As String = "" '預留
    Public PuC818 As String = "" '預留
    Public PuC819 As String = "" '預留
    Public PuC820 As String = "" '預留
    Public PuC821 As String = "" '預留
    Public PuC822 As String = "" '預留
    Public PuC823 As String = "" '預留
    Public PuC824 As String = "" '預留
    Public PuC825 As String = "" '預留
    Public PuC826 As String = "" '預留
    Public PuC827 As String = "" '預留
    Public PuC828 As String = "" '預留
    Public PuC829 As String = "" '預留
    Public PuC830 As String = "" '預留
    Public PuC831 As String = "" '預留
    Public PuC832 As String = "" '預留
    Public PuC833 As String = "" '預留
    Public PuC834 As String = "" '預留
    Public PuC835 As String = "" '預留
    Public PuC836 As String = "B"  '後e化_新增屬性
    Public PuC837 As String = "B"  '後e化_新增分類
    Public PuC838 As String = "B"  '後e化_新增品牌
    ''' <summary>
    ''' PuCBIG sits among the numbered options but has no number. VB names ignore case, so the
    ''' puC9001 series below cannot clash with PuC names while the numbers differ.
    ''' </summary>
    Public PuCBIG As String = "B"  'BIG5
    Public PuC839 As String = "B"  '後e化_庫存不足自動記錄缺貨紀錄
    Public PuC840 As String = "B"
    Public PuC841 As String = "B"
    Public PuC842 As String = "B"
    Public PuC843 As String = "B"
    Public PuC844 As String = "B"
    Public PuC845 As String = "B"
    Public PuC846 As String = ""
    Public PuC847 As String = ""
    ''' <summary>
    ''' PuC871 to PuC890 carry longer labels describing each option. All start at "B" except PuC876
    ''' to PuC878, which start at "A".
    ''' </summary>
    Public PuC848 As String = ""
    Public PuC849 As String = ""
    Public PuC850 As String = ""
    Public PuC851 As String = ""
    Public PuC852 As String = ""
    Public PuC853 As String = ""
    Public PuC854 As String = ""
    Public PuC855 As String = ""
    Public PuC856 As String = ""
    Public PuC857 As String = ""
    Public PuC858 As String = ""
    Public PuC859 As String = ""
    Public PuC860 As String = ""
    Public PuC861 As String = ""
    Public PuC862 As String = ""
    Public PuC863 As String = ""
    Public PuC864 As String = ""
    Public PuC865 As String = ""
    Public PuC866 As String = ""  '銷售密碼
    Public PuC867 As String = ""
    ''' <summary>
    ''' Seventeen exchange rates, PuC891 to PuC907, all "0" until loaded. Dividing by one converted
    ''' to Double gives Infinity rather than an error, while as Decimal it throws
    ''' DivideByZeroException, so a zero rate must be caught before division.
    ''' </summary>
    Public PuC868 As String = ""
    Public PuC869 As String = ""
    Public PuC870 As String = ""  '金額格式

    Public PuC871 As String = "B"  '直接算成本-不詢問
    Public PuC872 As String = "B"  '查詢時，查詢檔採用關鍵字查詢(應用於指定關鍵字開頭查詢)
    Public PuC873 As String = "B"  '強制輸入採購調整單結餘原因
    Public PuC874 As String = "B"  '庫管_折讓OR調故顯示單別
    Public PuC875 As String = "B"  '庫管_折讓OR調故顯示單別
    Public PuC876 As String = "A"  '報價或訂單轉銷售單時警告視窗
    Public PuC877 As String = "A"  '報價或訂單轉銷售單時警告視窗
    Public PuC878 As String = "A"  '報價或訂單轉銷售單時警告視窗
    Public PuC879 As String = "B"  '服務項(Service):=標準預設為“用料”
    Public PuC880 As String = "B"  '商品項(Redeem Item):=預設給“零售”，若是 oracle 系統預設給“固定姓名+代號X”
    Public PuC881 As String = "B"  '依來源別匯總
    Public PuC882 As String = "B"  '期末結存=各品項至查詢結束日的庫存量總和值
    Public PuC883 As String = "B"  '詢價金額=各品項至查詢結束日積壓未出庫的商品量
    Public PuC884 As String = "B"  '先進銷售檔 TBB015 以 heasyR 關聯(來源站編號、來源作業單號、來源作業項次)，合計數改TBB016、採購數 TBB025、採購成本 TBB033 (有考慮未稅、含稅)，最後QTY OUT
    Public PuC885 As String = "B"  '現金折扣超過7折高於4折
    Public PuC886 As String = "B"  ':可執行員工卡切換部門碼,員工姓名比對改員工編號,利用員工檔 tbz016 若 tbz017='Y' 時，tbz022 部門碼欄位=空白可編輯
    Public PuC887 As String = "B"  ';銷售檔 TBB039(標準單價)+TBB159(標準單價含稅)
    Public PuC888 As String = "B"  '列印報價單以匯整到第4層
    Public PuC889 As String = "B"  '交易序號必填，目前只有在當下有出現按F10才要檢查
    Public PuC890 As String = "B"  '送貨地
    Public PuC891 As String = "0"  '匯率
    Public PuC892 As String = "0"  '匯率
    Public PuC893 As String = "0"  '匯率
    Public PuC894 As String = "0"  '匯率
    Public PuC895 As String = "0"  '匯率
    Public PuC896 As String = "0"  '匯率
    Public PuC897 As String = "0"  '匯率
    Public PuC898 As String = "0"  '匯率
    Public PuC899 As String = "0"  '匯率
    Public PuC900 As String = "0"  '匯率
    Public PuC901 As String = "0"  '匯率
    Public PuC902 As String = "0"  '匯率
    Public PuC903 As String = "0"  '匯率
    Public PuC904 As String = "0"  '匯率
    Public PuC905 As String = "0"  '匯率
    Public PuC906 As String = "0"  '匯率
    Public PuC907 As String = "0"  '匯率
    Public PuC908 As String = "0"
    ''' <summary>
    ''' PuC909 and PuC910 start at "1" rather than "0".
    ''' </summary>
    Public PuC909 As String = "1"
    Public PuC910 As String = "1"
    Public PuC911 As String = "B"  '調整服務扣料
    Public PuC912 As String = "B"
    Public PuC913 As String = "B"
    Public PuC914 As String = "B"
    Public PuC915 As String = "B"
    Public PuC916 As String = "B"
    Public PuC917 As String = "B"
    Public PuC918 As String = "B"
    Public PuC919 As String = "B"
    Public PuC920 As String = "B"
    Public PuC921 As String = "B"
    Public PuC922 As String = "B"
    Public PuC923 As String = "B"
    Public PuC924 As String = "B"
    Public PuC925 As String = "B"
    Public PuC926 As String = "B"
    Public PuC927 As String = "B"
    Public PuC928 As String = "B"
    Public PuC929 As String = "B"
    Public PuC930 As String = "B"
    Public PuC931 As String = ""
    Public PuC932 As String = ""
    Public PuC933 As String = ""
    Public PuC934 As String = ""
    Public PuC935 As String = ""
    Public PuC936 As String = ""
    Public PuC937 As String = ""
    Public PuC938 As String = ""
    Public PuC939 As String = ""
    Public PuC940 As String = ""
    Public PuC941 As String = "B"
    Public PuC942 As String = "B"
    Public PuC943 As String = "B"
    Public PuC944 As String = "B"
    Public PuC945 As String = "B"
    Public PuC946 As String = "B"
    Public PuC947 As String = "B"
    Public PuC948 As String = "B"
    Public PuC949 As String = "B"
    Public PuC950 As String = "B"
    Public PuC951 As String = "B"
    Public PuC952 As String = "B"
    Public PuC953 As String = "B"
    ''' <summary>
    ''' PuC954 and PuC955 start at "Y" and "N" instead of the "B" used by their neighbours.
    ''' </summary>
    Public PuC954 As String = "Y"
    Public PuC955 As String = "N"
    Public PuC956 As String = "B"
    Public PuC957 As String = "B"
    Public PuC958 As String = "B"
    Public PuC959 As String = "B"
    Public PuC960 As String = "B"
    Public PuC961 As String = "B"
    Public PuC962 As String = "B"
    Public PuC963 As String = "B"
    Public PuC964 As String = "B"
    Public PuC965 As String = "B"
    Public PuC966 As String = "B"
    Public PuC967 As String = "B"
    Public PuC968 As String = "B"
    Public PuC969 As String = "B"
    Public PuC970 As String = "B"
    Public puC9001 As String = "B"  '直接列印E車
    Public puC9002 As String = "B"
    Public puC9003 As String = "B"
    Public puC9004 As String = "B"
    Public puC9005 As String = "B"
    Public puC9006 As String = "B"
    Public puC9007 As String = "B"
    Public puC9008 As String = "B"
    Public puC9009 As String = "B"
    Public puC9010 As String = "B"

    Public puC9011 As String = "0"
    Public puC9012 As String = "0"
    Public puC9013 As String = "0"
    Public puC9014 As String = "0"
    Public puC9015 As String = "0"
    Public puC9016 As String = "0"
    Public puC9017 As String = "0"
    Public puC9018 As String = "0"
    Public puC9019 As String = "0"
    Public puC9020 As String = "0"

    ''' <summary>
    ''' puC9021 to puC9040 start empty.
    ''' </summary>
    Public puC9021 As String = ""
    Public puC9022 As String = ""
    Public puC9023 As String = ""
    Public puC9024 As String = ""
    Public puC9025 As String = ""
    Public puC9026 As String = ""
    Public puC9027 As String = ""
    Public puC9028 As String = ""
    Public puC9029 As String = ""
    Public puC9030 As String = ""
    Public puC9031 As String = ""
    Public puC9032 As String = ""
    Public puC9033 As String = ""
    Public puC9034 As String = ""
    Public puC9035 As String = ""
    Public puC9036 As String = ""
    Public puC9037 As String = ""
    Public puC9038 As String = ""
    Public puC9039 As String = ""
    Public puC9040 As String = ""

    ''' <summary>
    ''' Reader settings: a bitness text, an executable name, the full executable path, and the
    ''' install folder with a trailing backslash. The full path equals the folder followed by
    ''' "Reader\" and the executable name, so moving the install means updating both paths together.
    ''' </summary>
    Public puCPDF位元 As String = "32"
    Public puCPDFexeName As String = "AcroRd32.exe"
    Public puCPDFfine As String = "C:\Program Files (x86)\Adobe\Acrobat Reader DC\Reader\AcroRd32.exe"
    Public pucFDFfineNot As String = "C:\Program Files (x86)\Adobe\Acrobat Reader DC\"

    '-----------------------
    Public PuIMGLOGO3 As String = "EZ_IMGLOGO3.png"
    Public PuIMGLOGO As String = "EZ_IMGLOGO.png"
    Public PuIMGLOGO2 As String = "EZ_IMGLOGO2.jpg"
    Public PuIMGLOG_001 As String = "EZ_IMG001"
    Public PuIMGLOG_002 As String = "EZ_IMG002"
    Public PuIMGLOG_003 As String = "EZ_IMG003"
    Public PuIMGLOG_004 As String = "EZ_IMG004"
    Public PuIMGLOG_005 As String = "EZ_IMG005"
    Public PuIMGLOG_006 As String = "EZ_IMG006"
    Public PubLogin As Boolean = False
    Public PubNet4 As Boolean = False
    Public PubImageSize As Integer = 100000
    Public Pub_itemcount As Integer = 0
    Public Pub_servicecount As Integer = 0
    Public pubPreEmp As String = ""

    '指定員工鎖定使用
    Public Pub鎖定員工碼 As String = ""
    Public Pub鎖定員工姓名 As String = ""
    Public Pub不鎖定員工 As Boolean = True
    Public Pub指定據點 As Boolean = True
    Public Pub鎖定限定費用單據 As Boolean = False

    ''' <summary>
    ''' PubLoginID starts empty, with PuUC06 at "Y" and Pu_main_acc True.
    ''' </summary>
    Public PubLoginID As String = ""
    Public PuUC06 As String = "Y"
    Public Pu_main_acc As Boolean = True
    ''' <summary>
    ''' PuWarehouse, PuWarehouse_old and the quoted list PuWarehouseInValue all start with the same
    ''' warehouse code. PuWarehouse_old holds a copy so the current warehouse can be restored after
    ''' a temporary switch. The list form keeps the code in single quotes for an IN list.
    ''' </summary>
    Public PuWarehouse As String = "10010"  '倉庫編號
    Public PuWarehouse_Name As String = "總公司"  '倉庫編號
    Public PuWarehouse_old As String = "10010" '暫存PuWarehouse
    Public strUserName As String = "SysTem"
    Public PuWarehouseNoLock As Boolean = True
    Public PuWarehouseInLock As Boolean = False
    Public PuWarehouse_InWhId_sql As String = ""
    ''多據點請購-ValueSql
    Public PuWarehouseInValue As String = "'10010'"
    Public PuWarehouseInValue_失效 As String = ""
    Public Pu_OutIP As String = ""
    Public PuEZMS主費碼 As String = "XYZXYZ"
    Public PuEZMS補費碼 As String = "XYZYYY"
    ''' <summary>
    ''' Local database and backup file names, each a bare name. The connection strings below join a
    ''' name to Application.StartupPath with a backslash.
    ''' </summary>
    Public PuMyDBZip As String = "ralsalioDsp.mdf"

    Public PuMyDBZipUn As String = "ralsalioDspBackUp.mdf"
    ''' <summary>
    ''' puMyDBName_A and puMyDBName_B name the files opened by AdoConnA_ConnStr and
    ''' AdoConnB_ConnStr.
    ''' </summary>
    Public puMyDBName_A As String = "ralsalioA.mdf"            'MYDB
    Public puMyDBName_B As String = "ralsalioB.mdf"            'MYDB
    Public puMyDBName As String = "ralsalio.mdf"            'MYDB
    ''' <summary>
    ''' The suffixes in the field names do not match the file names: puMyDBNameUn holds
    ''' "ralsalioBackUp.mdf" and PuMyDBBackUp holds "ralsalioUn.mdf". Go by the value.
    ''' </summary>
    Public puMyDBNameUn As String = "ralsalioBackUp.mdf"
    Public PuMyDBBackUp As String = "ralsalioUn.mdf"            'MYDB
    ''' <summary>
    ''' PuMyDBBackUpZip ends in .mdf while PuMyDBBackZipName ends in .zip, so the two name different
    ''' files.
    ''' </summary>
    Public PuMyDBBackUpZip As String = "ralsalioBackUpZip.mdf"
    Public PuMyDBBackZipName As String = "ralsalioBackUpZip.zip"
    Public puMyININame As String = "hiSys.ini"
    Public puMyINTName_MSSQL As String = "hiSys.dll"
    Public puMyINTName_MSSQL_Code As String = "hiSysCode.ini"

    ''' <summary>
    ''' Licence and account details start empty and are strings even where their labels describe
    ''' dates or counts (expiry, record limit, machine count). Comparisons need a conversion first.
    ''' </summary>
    Public PubAcc模組日期 As String = ""    '系統模組日期
    Public PubMSComp_PHONE As String = ""
    Public PubMSComp_EMAIL As String = ""
    Public PubMSComp_PHONE1 As String = ""
    Public PubMSComp_MAN As String = ""
    Public PuB_must_Pw As Integer = 0
    Public PubMSComp_OPENGOV As Integer = 0
    Public PubMSComp_CFREE As String = ""

    Public PubMSComp_DBGET As String = "N"
    Public PubMSComp_DBTIME As String = "" '取得時間
    Public PubMSComp_OPENPIN As String = ""
    Public PubMSComp_DBNAME As String = ""    'db庫名
    Public PubMSCompName As String = ""     '公司名稱
    Public PubMSCompUser As String = ""     '授權姓名
    Public PubMSNumeric As String = ""
    Public PubMSCompday As String = ""     '過期日
    Public PubMSCompQty As String = ""      '限定筆數
    Public PubMSCompDayFirst As String = ""     '起始日
    Public PubMSserDAY As String = ""     '上次連線時間(用最後一筆更新)
    Public PubMSCompLoginQty As String = ""      '可登入機台數
    Public PubMSCusPro As String = ""      '所屬客戶
    ''' <summary>
    ''' Y/N text flags that start at "N".
    ''' </summary>
    Public PubMS_ctrl As String = "N" '小秘書控制
    Public Pub_comp_small As String = "N" '微型企業
    Public Pub_month_pay As Double = 2000 '月繳金額
    Public Pub_convert_single As String = "N" '可轉單機版
    Public Pub_OPEN_ALL_DATE As String = ""
    Public Pub_PUC743_END As String = ""
    Public Pub_le額外紀錄_雲市集 As Boolean = False

    ''' <summary>
    ''' System key, serial number and product id start empty.
    ''' </summary>
    Public PubMS_SysKEY As String = ""
    Public PubMS_SerNumber As String = ""
    Public PubMS_ProId As String = ""

    ''' <summary>
    ''' Pub可上網 starts True and the connection counter starts at 0.
    ''' </summary>
    Public Pub可上網 As Boolean = True
    Public Pub連線次數 As Integer = 0
    Public PubUserSysDay As String = ""
    Public Pub_單機版單價 As Double = 0
    ''' <summary>
    ''' Both values come from fw, called during module initialization. They are fixed from first use
    ''' of the module and change only if reassigned.
    ''' </summary>
    Public pub_單N As String = fw("標準")
    Public pub_單Name As String = fw("標準版")
    Public pub_聯絡手機 As String = ""
    Public pub_單機版名稱 As String = ""

    ''' <summary>
    ''' The open-rating, lock and paid markers are Doubles starting at 0, while the rating counts
    ''' below are Integers.
    ''' </summary>
    Public pub_開放評價 As Double = 0
    Public pub_鎖定 As Double = 0
    Public pub_已付費註記 As Double = 0

    Public pub_已評價筆數 As Integer = 0
    Public pub_總評價筆數 As Integer = 0
    Public pub_群組 As String = "Y"
    Public pub_經濟部 As Integer = 0
    Public pub_主機註冊ID As String = ""
    ''' <summary>
    ''' A date held as zero-padded year/month/day text. Text in the same form compares in date
    ''' order, but a date formatted with another pattern must be parsed first.
    ''' </summary>
    Public Pub_ck_newuser_date As String = "2017/07/05"
    Public Pub_open10_25 As String = "N"
    '---- 20181030 增加雲上作業檔案憑證
    Public Pub_ckeyIDF As String = ""
    ''0817
    Public Pub_雲贈品 As String = ""
    Public Pub_雲上傳 As String = ""

    Public Pub_C742_SER As String = ""
    Public Pub_C743_SER As String = ""

    ''' <summary>
    ''' The Jet 4.0 OLE DB provider, available only to 32-bit processes, opens each file at
    ''' Application.StartupPath, then a backslash, then the file name. The backslash is added
    ''' because StartupPath ends without one. Each string is built once, so renaming puMyDBName or
    ''' its siblings later leaves these strings unchanged.
    ''' </summary>
    Public AdoConn1_ConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "data Source=" & Application.StartupPath & "\" & puMyDBName & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"  '設定連線字串
    Public AdoConnA_ConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "data Source=" & Application.StartupPath & "\" & puMyDBName_A & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"  '設定連線字串
    Public AdoConnB_ConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "data Source=" & Application.StartupPath & "\" & puMyDBName_B & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"  '設定連線字串
    ''' <summary>
    ''' Bound to puMyDBNameUn, whose file is "ralsalioBackUp.mdf". It is not bound to PuMyDBBackUp.
    ''' </summary>
    Public AdoConn1Un_ConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "data Source=" & Application.StartupPath & "\" & puMyDBNameUn & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"  '設定連線字串
    ''' <summary>
    ''' The strings for PuMyDBZip and PuMyDBZipUn set an empty database password, unlike the others.
    ''' </summary>
    Public AdoConnMyDB_ConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "data Source=" & Application.StartupPath & "\" & PuMyDBZip & ";" & "Jet OLEDB:Database Password=;"  '設定連線字串
    Public AdoConnMyDBUn_ConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "data Source=" & Application.StartupPath & "\" & PuMyDBZipUn & ";" & "Jet OLEDB:Database Password=;"  '設定連線字串
    ''' <summary>
    ''' Same text as AdoConn1_ConnStr and built from the same file name, so both open the same
    ''' database.
    ''' </summary>
    Public AdoAccess_ConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "data Source=" & Application.StartupPath & "\" & puMyDBName & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"  '設定連線字串
    ''' <summary>
    ''' Yellow and red mark an open state and light gray a closed one. styleY and styleN give
    ''' Standard and Flat button styles to go with them.
    ''' </summary>
    Public OpenColorY As Color = Color.FromArgb(238, 247, 156) '開啟顏色(財務系統)
    Public OpenColorV As Color = Color.FromArgb(255, 128, 128) '開啟顏色(財務系統)
    Public closecolor As Color = Color.FromArgb(224, 224, 224) '未開啟顏色(財務系統) 浅灰
    Public styleY As FlatStyle = FlatStyle.Standard
    Public styleN As FlatStyle = FlatStyle.Flat

    ''' <summary>
    ''' Service class names A to H: six single characters, then two longer labels for G and H.
    ''' </summary>
    Public PuAName As String = "洗"
    Public PuBName As String = "剪"
    Public PuCName As String = "燙"
    Public PuDName As String = "染"
    Public PuEName As String = "護"
    Public PuFName As String = "養"
    Public PuGName As String = "其他一"
    Public PuHName As String = "其他二"
    '*************通用變數設定******************
    Public Apppath As String = Application.StartupPath
    ''' <summary>
    ''' Counters for email and phone messages start at 0.
    ''' </summary>
    Public Emailcount As Integer = 0
    Public PhoneMsgCount As Integer = 0
    ''' <summary>
    ''' A font name as text. Creating a Font with a family that is not installed gives a substitute
    ''' family rather than an error.
    ''' </summary>
    Public PrintFont As String = "細明體"
    Public CostYear As Integer = 1     '成本計算要算到年
    ''' <summary>
    ''' PuImageHight (30) and PuBigImageHight (120) are separate from PubImageH (27) at the top, and
    ''' setting one does not change the others.
    ''' </summary>
    Public PuImageHight As Integer = 30  '圖片預設長度
    Public PuBigImageHight As Integer = 120
    '*********************************

    '-------------------------------------------
    Public CDays_sys As String = ""     '系統日期
    Public Ctimes_sys As String = ""     '系統日期
    Public bgColor As Color = Color.FromArgb(195, 203, 200)     ' 背景顏色

    '-----------顏色---------------------------
    Public LockColor As Color = Color.FromArgb(188, 220, 237)   'TextBox顏色(有鎖定)灰藍
    Public UnLockColor As Color = Color.FromArgb(255, 255, 216) 'TextBox顏色(未鎖定)淡黃色
    Public SelectColor As Color = Color.FromArgb(172, 238, 205) 'ComboBox顏色-淡綠

    Public Alertcolor As Color = Color.FromArgb(238, 232, 170) '灰黃
    Public GridSelectColor As Color = Color.MidnightBlue
    Public GridUnSelectColor As Color = SystemColors.WindowText
    '-------------47色控制---------------------
    Public GColor As Color = Color.FromArgb(230, 230, 230) '灰
    Public OColor As Color = Color.FromArgb(102, 102, 102) '淡灰

    ''' <summary>
    ''' Eighteen palette colors, indexes 0 to 17. A number that can exceed 17 needs wrapping, e.g.
    ''' 20 Mod 18 gives index 2, or the lookup throws IndexOutOfRangeException.
    ''' </summary>
    Public color_ary() As Color = {Color.FromArgb(237, 237, 237), Color.FromArgb(255, 201, 201), _
                               Color.FromArgb(255, 225, 171), Color.FromArgb(255, 255, 59), _
                                 Color.FromArgb(171, 255, 171), Color.FromArgb(171, 255, 255), _
                                 Color.FromArgb(173, 173, 255), Color.FromArgb(215, 161, 255), _
                                 Color.FromArgb(255, 48, 255), Color.FromArgb(207, 207, 207), _
                                 Color.FromArgb(255, 166, 0), Color.FromArgb(189, 189, 0), _
                                 Color.FromArgb(0, 194, 0), Color.FromArgb(0, 224, 224), _
                                 Color.FromArgb(153, 153, 255), Color.FromArgb(168, 48, 255), _
                                 Color.FromArgb(230, 0, 229), Color.FromArgb(125, 125, 125)}

    '------------------------------------------
    Public strNewLine As String = vbNewLine
    Public strNewLine2 As String = vbNewLine & vbNewLine
    Public vbCrLf2 As String = vbNewLine & vbNewLine

    Public PubleTest As Boolean = False
    ''' <summary>
    ''' A quoted list of three codes, ready to place between the parentheses of an IN list like the
    ''' lists near the top.
    ''' </summary>
    Public PubNotCode As String = "'X','Y','Z'"
    ''' <summary>
    ''' The private font collection starts empty and keeps the fonts added from files or memory
    ''' while it lives. c暫存資料夾 is typed Object though it holds the temp folder path text, so using
    ''' it as a string relies on CStr or late binding.
    ''' </summary>
    Public c自訂字形集合 As New System.Drawing.Text.PrivateFontCollection
    Public c系統字形集合 As New System.Drawing.Text.InstalledFontCollection
    Public c暫存資料夾 As Object = My.Computer.FileSystem.SpecialDirectories.Temp

    '--自動備存-設定-
    Public Pu_BK_C01 As Integer = 10
    Public Pu_BK_C02 As String = ""
    Public Pu_BK_C03 As String = ""
    Public Pu_BK_C04 As String = ""
    Public Pu_BK_C05 As Integer = 3
    Public Pu_BK_C06 As String = "N"
    Public Pu_BK_C07 As String = "N"
    Public Pu_BK_C11 As String = "N"
    Public Pu_BK_C12 As String = ""
    Public Pu_BK_CK As Boolean = False
    '第一次註冊啟動
    Public Pu_Su_First As Boolean = False

    '資料庫模式-設定-2013-09-23
    Public Pub_TBA110C01 As String = "B"
    Public Pub_TBA110C02 As String = "3"
    Public Pub_TBA110C03 As String = "B"
    Public Pub_TBA110C04 As String = "2"
    Public Pub_TBA110C05 As String = "0"
    Public Pub_TBA110C06 As String = "0"
    Public Pub_TBA110C07 As String = "6"
    Public Pub_TBA110C08 As String = get_dayHms() '啟動日
    Public Pub_TBA110C09 As String = "0"
    Public Pub_TBA110C10 As String = "1"
    Public Pub_TBA110C11 As String = "0"
    Public Pub_TBA110C12 As String = ""
    Public Pub_TBA110C13 As String = ""
    '自動刷卡-設定-2015-4-15
    Public Pub_le_MSSER_shopee_Auto As Boolean = False
    ''' <summary>
    ''' Computed once at module initialization as the current time plus 24 hours. If the module is
    ''' first used at 09:00, it holds 09:00 the next day and stays there until reassigned.
    ''' </summary>
    Public pub_AutoCardExcelEND As DateTime = System.DateTime.Now.AddHours(24)
    ''' <summary>
    ''' A definition name and form class names held as text. A form looked up by name must match
    ''' this text exactly.
    ''' </summary>
    Public pub_刷卡轉出定義 As String = "DorroVia_OpenFile"
    Public pub_刷卡轉出_目錄 As String = "frmMainInWorkAuto"
    Public pub_刷卡轉出_時間 As String = "frmMainInWorkAutoTime"
    Public pub_訂單_frmName As String = "frmCustOrder"
End Module
