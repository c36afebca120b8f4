' Holds program-wide constants and shared variables that other code compares against or reads and
' writes. Because this is a module, every public member is reachable from anywhere in the project
' without qualification. Most members are fixed string or Int16 codes grouped by prefix. The rest
' are mutable globals with no initializer, so each stays Nothing (or 0 for puEmpMax) until some
' other code assigns it.
Imports EzTooL.Fun
Imports EZTSlogic
Imports EZTSlogic.Cls
Imports System.Reflection
Imports System.Drawing.Drawing2D

Partial Module Fun_Days
    ''' <summary>
    ''' The byte array and the FontFamily are declared side by side but never linked here; both
    ''' remain Nothing until assigned elsewhere.
    ''' </summary>
    Public c字形檔陣列() As Byte
    Public c輸出字形 As System.Drawing.FontFamily

    ''' <summary>
    ''' Two fixed database labels, so code can compare against one spelling of each name.
    ''' </summary>
    Public Const PubDBMsSqlName As String = "MSSQL"
    Public Const PubDBAccessName As String = "ACCESS"
    '------------------------------------------------
    Public Const PubTW As String = "TW"
    Public Const PubCN As String = "CN"
    '------------------------------------------------
    Public Const frmOption_權限ID As String = "1000" '參數 
    ''' <summary>
    ''' The PubAR and PubPay groups share the values "00001" through "00004". A stored code cannot
    ''' tell which group it came from by its value alone.
    ''' </summary>
    Public Const PubAR多種支付 As String = "00000"
    Public Const PubAR現金 As String = "00001"
    Public Const PubAR信用卡 As String = "00002"
    Public Const PubAR應收帳款 As String = "00003"
    Public Const PubAR儲值抵扣 As String = "00004"
    Public Const PubPay現金 As String = "00001"
    Public Const PubPay刷卡 As String = "00002"
    Public Const PubPay應收應付帳款 As String = "00003"
    Public Const pubPay儲值 As String = "00004"
    ''' <summary>
    ''' "ZXY" is the first three characters of both PubPay多元支付 and PubPay沖預收款, so a starts-with test
    ''' against it matches either one.
    ''' </summary>
    Public Const PubPay_Sys_3 As String = "ZXY"
    Public Const PubPay多元支付 As String = "ZXY00"
    Public Const PubPay沖預收款 As String = "ZXY01"
    ''' <summary>
    ''' The AP codes are three characters long, unlike the five-character AR and Pay codes. A
    ''' three-character code will never equal a five-character one.
    ''' </summary>
    Public Const Pub_AP_現金 As String = "001"
    Public Const Pub_AP_匯款 As String = "002"
    Public Const Pub_AP_支票 As String = "003"
    Public Const Pub_AP_應付帳款 As String = "004"

    Public Const pub_平台帳單匯入 As String = "GA0001"
    Public Const pub_物流單號匯入 As String = "GB0002"

    ''' <summary>
    ''' Invoice types are single letters. G is skipped between F and H, so no constant here maps to
    ''' "G".
    ''' </summary>
    Public Const PuInvTyp_二聯發票 As String = "A"
    Public Const PuInvTyp_三聯發票 As String = "B"
    Public Const PuInvTyp_手開發票 As String = "C"
    Public Const PuInvTyp_大陸發票 As String = "D"
    Public Const PuInvTyp_電子發票TEST As String = "E"
    Public Const PuInvTyp_電子發票 As String = "F"
    Public Const PuInvTyp_光貿電子發票 As String = "H"
    Public Const PuInvEPrn_列印 As String = "1"
    Public Const PuInvEPrn_eMail As String = "2"
    Public Const PuInvEPrn_手機載具 As String = "3"
    Public Const PuInvEPrn_捐贈 As String = "4"
    Public Const PuInvEPrn_自然人憑證 As String = "5"
    Public Const PuInvEPrn_會員載具 As String = "6"

    ''' <summary>
    ''' These Int16 values (0, 2, 3, 5, 6) are a separate numeric encoding from the letter codes
    ''' above. Converting between them needs an explicit mapping, and 1 and 4 have no constant.
    ''' </summary>
    Public Const prInv_DBTyp_手開 As Int16 = 0
    Public Const prInv_DBTyp_二聯 As Int16 = 2
    Public Const prInv_DBTyp_三聯 As Int16 = 3
    Public Const prInv_DBTyp_EZ電子發票 As Int16 = 5
    Public Const prInv_DBTyp_光貿電子發票 As Int16 = 6

    Public Const puCarrierType_手機載具 As String = "3J0002"
    Public Const puCarrierType_捐贈 As String = ""
    Public Const puCarrierType_自然人憑證 As String = "CQ0001"
    Public Const puCarrierType_會員載具 As String = "EM0052"
    Public Const puCarrierType_光貿會員載具 As String = "amego"

    ''' <summary>
    ''' These are text codes, so "1.1" and "10.1" must be compared as strings. Under text ordering,
    ''' "10.1" sorts before "2".
    ''' </summary>
    Public Const PuSmailmsg_報價單 As String = "1"
    Public Const PuSmailmsg_報價單_國外 As String = "1.1"
    Public Const PuSmailmsg_採購單 As String = "2"
    Public Const PuSmailmsg_採購單_國外 As String = "2.1"
    Public Const PuSmailmsg_訂單出貨 As String = "3"
    Public Const PuSmailmsg_顧客 As String = "4"
    Public Const PuSmailmsg_廠商 As String = "5"
    Public Const PuSmailmsg_銷售發票 As String = "9"
    Public Const PuSmailmsg_追蹤商品 As String = "10.1"
    Public Const PuSmailmsg_追蹤服務 As String = "10.2"

    '------------------------------------------------
    Public Const PuTBB012訂單 As String = "Y"     '單頭
    Public Const PuTBB012銷單 As String = "S"     '單頭
    Public Const PuTBB012銷退 As String = "U"     '單頭
    Public Const PuTBB012發票 As String = "V"     '單頭
    Public Const PuTBB012領料 As String = "A"     '單頭
    Public Const PuTBB012進貨 As String = "I"     '單頭
    Public Const PuTBB012退貨 As String = "R"     '單頭
    Public Const PuTBB012整批收款 As String = "X" '單頭
    Public Const PuTBB012整批付款 As String = "W" '單頭
    '------------------------------------------------
    Public Const PuTopTBB009 As String = " Top 1000 "
    Public Const PuTopTBB009L As String = " Top 1000 "
    Public Const PufileIn_託運單 As String = "TBB009L_OUT"
    Public Const PufileIn_顧客 As String = "TBA037_OUT"
    Public Const PufileIn_商品訂購統計 As String = "prnItemOrderMoth"
    Public Const PufileIn_銷售單 As String = "TBB009_OUT"

    ''' <summary>
    ''' Cost methods are single letters A to D. Anything outside that range matches none of them.
    ''' </summary>
    Public Const puCost_最新進價為成本 As String = "A"
    Public Const puCost_加權平均法 As String = "B"
    Public Const puCost_移動加權平均法 As String = "C"
    Public Const puCost_最新進價成本_含分攤 As String = "D"

    Public Const PuTBB009L_C91_維修單 As String = "A"
    Public Const PuTBB009L_C91_出租單 As String = "B"
    '--------
    Public Const PuTBB009L_C45_報價 As String = "0"
    Public Const PuTBB009L_C45_訂單 As String = "1"
    Public Const PuTBB009L_C45_銷貨 As String = "3"
    Public Const PuTBB009L_C45_報價失效 As String = "5"
    Public Const PuTBB009L_C45_未完工維修單 As String = "A"
    '--------
    Public Const Pub_711_便利店 As String = "(7-11)"
    Public Const Pub_全家_便利店 As String = "(FamilyMart)"
    Public Const Pub_萊爾富_便利店 As String = "(Hi-Life)"
    Public Const Pub_OK_便利店 As String = "(OKmart)"
    Public Const Pub_蝦皮_便利店 As String = "(shopeeShopToShop)"
    Public Const Pub_蝦皮_宅配 As String = "(shopeehomeToShop)"
    Public Const Pub_蝦皮_黑貓 As String = "(shopeeTcat)"
    Public Const Pub_蝦皮_嘉里 As String = "(shopeeKerry)"
    Public Const Pub_蝦皮_店到家宅配 As String = "(shopeeShopToUser)"
    Public Const pub_蝦皮顧客_key As String = "【蝦皮帳號】"
    Public Const pub_露天顧客_key As String = "【露天帳號】"
    Public Const pub_NameEZEC_chack As String = "(EZEC)"
    '--------
    Public Const pub_ECPAY As String = "ECPAY_"
    Public Const pub_ECPAY_自訂物流 As String = "CUSTOM_"
    Public Const pub_ECPAY_全家取貨 As String = "FAMI_"
    Public Const pub_ECPAY_全家退貨 As String = "FAMIC2B_"
    Public Const pub_ECPAY_全家店到店 As String = "FAMIC2C_"
    Public Const pub_ECPAY_萊爾富取貨 As String = "HILIFE_"
    Public Const pub_ECPAY_萊爾富店到店 As String = "HILIFEC2C_"
    Public Const pub_ECPAY_OK店到店 As String = "OKMARTC2C_"
    Public Const pub_ECPAY_自行寄送 As String = "RETURN_"
    Public Const pub_ECPAY_黑貓宅急便 As String = "TCAT_"
    Public Const pub_ECPAY_711取貨 As String = "UNIMART_"
    Public Const pub_ECPAY_711退貨 As String = "UNIMARTC2B_"
    Public Const pub_ECPAY_711店到店 As String = "UNIMARTC2C_"
    '--------
    Public Const pub_Name大榮貨運API_chack As String = "KERRY_API"
    Public Const pub_Name蝦皮_chack As String = "(shopee_)"
    Public Const pub_Name蝦皮API_chack As String = "(shopee_API)"
    Public Const pub_Name蝦皮API_chack_貨運單 As String = "(shopee_API_Freight)"
    Public Const pub_Name露天_chack As String = "(ruten)"
    Public Const pub_Name雅虎拍賣_chack As String = "(bidyahoo)"
    ''' <summary>
    ''' This value is the concatenation of pub_Name蝦皮API_chack, pub_Name露天_chack and
    ''' pub_Name雅虎拍賣_chack. A containment test of any one of those three markers against it
    ''' succeeds.
    ''' </summary>
    Public Const pub_Name蝦皮露天雅虎_chack As String = "(shopee_API)(ruten)(bidyahoo)"
    ''' <summary>
    ''' "shopee" is contained in "shopee_" and "shopee_API". If these are matched by containment,
    ''' testing the shorter string first also matches the longer ones, so the order of checks
    ''' decides the result.
    ''' </summary>
    Public Const pub_E蝦皮 As String = "shopee"
    Public Const pub_E蝦皮New As String = "shopee_"
    Public Const pub_E蝦皮_API As String = "shopee_API"
    Public Const pub_E露天 As String = "ruten"
    Public Const pub_E雅虎拍賣 As String = "bidyahoo"
    Public Const pub_Name雅虎拍賣 As String = "【雅虎拍賣】"
    Public Const pub_Name露天 As String = "【露天】"
    Public Const pub_Name蝦皮API As String = "【蝦皮API】"
    Public Const pub_蝦皮_key As String = "shopee"
    Public Const pub_momo_key As String = "momoshop"
    Public Const pub_POS_建立 As String = "[_pos]"
    '--------
    Public Const pub_POS_TBB009_C52 As String = "1"
    Public Const pub_Excel_TBB009_C52 As String = "2"
    Public Const pub_Order_TBB009_C52 As String = "3"
    Public Const pub_WEBAPI_TBB009_C52 As String = "9"
    '--------
    Public Const pub_POS_TBB012_C18 As String = "1"
    '--------
    Public Const PuTBB107申請單 As String = "A"
    Public Const PuTBB107訂單 As String = "B"
    Public Const PuTBB107銷單 As String = "C"
    Public Const PuTBB107銷退 As String = "D"
    Public Const PuTBB107進貨 As String = "E"
    '--------
    Public Const PuTBB014_工單 As String = "TBB163"
    '--------
    Public Const PuTBB018_工單 As String = "TBB163"
    Public Const PuTBB018_維修領料 As String = "TBB179"
    Public Const PuTBB018_租借領料 As String = "TBB184"
    Public Const PuTBB018_C08_加工 As String = "A"
    Public Const PuTBB018_C08_維修 As String = "B"
    Public Const PuTBB018_C08_租借 As String = "C"
    '--------
    Public Const PuTBB020_租借歸還 As String = "TBB184"
    Public Const PuTBB020_C08_租借 As String = "C"
    Public Const PuTBB006_批號調撥單 As String = "A"
    Public Const PuTBB006_批號銷售單 As String = "B"
    '--------
    Public Const Puck維修拋訂單備註 As String = "【維修單】"
    Public Const Puck租借拋訂單備註 As String = "【租借單】"

    ''' <summary>
    ''' Both strings are identical, so a value check cannot distinguish these two uses.
    ''' </summary>
    Public Const Pb配組_ck_str As String = "1€@"
    Public Const Pb紅藍配_總額_ck_str As String = "1€@"
    ''' <summary>
    ''' These are mutable globals shared by all callers. Whatever code writes last is what every
    ''' reader sees.
    ''' </summary>
    Public puAutoAudio As String
    Public puAutoMsg As String
    Public Const PuC12 As String = "Y"
    Public Const PuC46 As String = "B"
    Public Const PuC60 As String = "B"
    Public puHttpHelpType As String

    Public Const PuSysWhID As String = "10010"
    Public Const PubstrSalon As String = "A"

    ''' <summary>
    ''' The A-group fields come in parallel sets of Name, Type and Help for the letters S, C, P, A
    ''' and B. Code that adds a letter needs all three fields.
    ''' </summary>
    Public puASName As String
    Public puACName As String
    Public puAPName As String
    Public puAAName As String
    Public puABName As String

    Public puASType As String
    Public puACType As String
    Public puAPType As String
    Public puAAType As String
    Public puABType As String

    Public puASHelp As String
    Public puACHelp As String
    Public puAPHelp As String
    Public puAAHelp As String
    Public puABHelp As String
    '-------------------------------------------------------------------------------

    Public puESName As String
    Public puEPName As String
    Public puETName As String
    Public puEDName As String
    Public puEEName As String

    Public puESType As String
    Public puEPType As String
    Public puETType As String
    Public puEDType As String
    Public puEEType As String

    Public puESHelp As String
    Public puEPHelp As String
    Public puETHelp As String
    Public puEDHelp As String
    Public puEEHelp As String

    Public puEmpMax As Integer
    '-------------------------------------------------------------------------------
    Public AdoConn1 As ClassDB
    Public AdoConn1SER As ClassDB
    Public PcnMinDBNo As String

    ''' <summary>
    ''' Fixed placeholder captions, so code can compare against one spelling of each.
    ''' </summary>
    Public Const pub_CobSpace_請選擇 As String = "請選擇"
    Public Const pub_CobSpace_所有分類 As String = "所有分類"

    Public PubNumericGrid As String
    Public PubMyID As String
End Module
