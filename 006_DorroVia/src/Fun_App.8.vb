' Translates stored code values into display names for card brands, card issuers or payment
' methods, card transaction types, and two product-setting columns. The three card routines write
' their result into the caller's ByRef cardname rather than returning it. The first two choose
' between two separate tables depending on whether the module-level PuC315 equals "A", which is
' read on each call. None of the card Select blocks has a Case Else, so an unlisted id leaves
' cardname as the caller passed it in. pub_getTBA011_Name instead returns a string and falls back
' to "參數錯誤". The routines share no state besides reading PuC315, so they can be called in any
' order.
Imports Ionic.Zip
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Reflection

Imports System.Management

Imports Aspose

Imports EZInvoice
Imports EZTSlogic.DBSource
Partial Module Fun_App

    ''' <summary>
    ''' Under the "A" table each brand sits one id later than in the other table: id "1" gives
    ''' "Visa" with "A" but "MASTERCARD" otherwise, and "5" gives "Diners" versus "AMEX". Ids "0",
    ''' "7" and "8" yield an empty string under "A", which still overwrites cardname. Any id outside
    ''' "0" to "8" leaves cardname untouched.
    ''' </summary>
    Public Sub EZ_CCARD_TYPE(ByVal cardid As String, ByRef cardname As String)
        Dim bl_ptype2 As Boolean
        ' Evaluated once per call before the Select, so every branch below sees the same mode; any
        ' PuC315 value other than "A" selects the second table.
        If PuC315 = "A" Then
            bl_ptype2 = True
        Else
            bl_ptype2 = False
        End If

        Select Case cardid
            Case "0"
                If bl_ptype2 = True Then
                    cardname = ""
                Else
                    cardname = "VISA"
                End If
            Case "1"
                If bl_ptype2 = True Then
                    cardname = "Visa"
                Else
                    cardname = "MASTERCARD"
                End If
            Case "2"
                If bl_ptype2 = True Then
                    cardname = "MASTERCARD"
                Else
                    cardname = "JCB"
                End If
            Case "3"
                If bl_ptype2 = True Then
                    cardname = "JCB"
                Else
                    cardname = "U CARD"
                End If
            Case "4"
                If bl_ptype2 = True Then
                    cardname = "U Card"
                Else
                    cardname = "DINERS"
                End If
            Case "5"
                If bl_ptype2 = True Then
                    cardname = "Diners"
                Else
                    cardname = "AMEX"
                End If
            Case "6"
                If bl_ptype2 = True Then
                    cardname = "AE"
                Else
                    cardname = "CUP"
                End If
            Case "7"
                If bl_ptype2 = True Then
                    cardname = ""
                Else
                    cardname = "Smart Pay 晶片金融卡"
                End If
            Case "8"
                If bl_ptype2 = True Then
                    cardname = ""
                Else
                    cardname = "CUP 銀聯卡"
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Every assignment, including the empty ones, passes through fw, so cardname holds whatever fw
    ''' returns for that text. Ids "9", "10" and "14" have no Case and leave cardname unchanged. Ids
    ''' "11" to "13" and "15" give text only under "A", while "7" and "8" give text only without it.
    ''' </summary>
    Public Sub EZ_CCARD_BANKTYPE(ByVal cardid As String, ByRef cardname As String)
        Dim bl_ptype2 As Boolean
        If PuC315 = "A" Then
            bl_ptype2 = True
        Else
            bl_ptype2 = False
        End If

        Select Case cardid
            Case "0"
                If bl_ptype2 = True Then
                    cardname = fw("")
                Else
                    cardname = fw("DINE(大來)")
                End If
            Case "1"
                If bl_ptype2 = True Then
                    cardname = fw("美國運通")
                Else
                    cardname = fw("")
                End If
            Case "2"
                If bl_ptype2 = True Then
                    cardname = fw("信用卡")
                Else
                    cardname = fw("AE(美國運通)")
                End If

            Case "3"
                If bl_ptype2 = True Then
                    cardname = fw("財金 Smart Pay")
                Else
                    cardname = fw("一般信用卡")
                End If
            Case "4"
                If bl_ptype2 = True Then
                    cardname = fw("分期付款")
                Else
                    cardname = fw("紅利")
                End If
            Case "5"
                If bl_ptype2 = True Then
                    cardname = fw("紅利扣抵")
                Else
                    cardname = fw("分期")
                End If

            Case "6"
                If bl_ptype2 = True Then
                    cardname = fw("銀聯卡")
                Else
                    cardname = fw("悠遊卡")
                End If
            Case "7"
                If bl_ptype2 = True Then
                    cardname = fw("")
                Else
                    cardname = fw("一卡通")
                End If

            Case "8"
                If bl_ptype2 = True Then
                    cardname = fw("")
                Else
                    cardname = fw("愛金卡")
                End If
            Case "11"
                If bl_ptype2 = True Then
                    cardname = fw("EasyCard")
                Else
                    cardname = fw("")
                End If

            Case "12"
                If bl_ptype2 = True Then
                    cardname = fw("iPass")
                Else
                    cardname = fw("")
                End If
            Case "13"
                If bl_ptype2 = True Then
                    cardname = fw("iCash")
                Else
                    cardname = fw("")
                End If

            Case "15"
                If bl_ptype2 = True Then
                    cardname = fw("掃碼支付")
                Else
                    cardname = fw("")
                End If
        End Select

    End Sub

    ''' <summary>
    ''' doorbool picks between two tables whose shared ids mean different things: "3" is InstSale分期
    ''' (installment sale) when doorbool is True but 紅利銷售 (bonus-points sale) when False. The flag
    ''' defaults to False, so callers that omit it get the six-entry short table.
    ''' </summary>
    Public Sub EZ_CCARD_TANTYPE(ByVal cardid As String, ByRef cardname As String, Optional ByVal doorbool As Boolean = False)
        ' Doorbool是開關 判斷用 true啟用

        If doorbool = True Then
            Select Case cardid
                ' The extended table accepts both one- and two-digit forms for ids 1 to 6, so "01"
                ' and "1" give the same name. The short table below accepts only "1" to "6", so
                ' "01" there leaves cardname unchanged.
                Case "1", "01"
                    cardname = fw("Sale信用卡銷售")
                Case "2", "02"
                    cardname = fw("Refund信用卡退貨")
                Case "3", "03"
                    cardname = fw("InstSale分期")
                Case "4", "04"
                    cardname = fw("InstRefund分期退貨")
                Case "5", "05"
                    cardname = fw("Redeem紅利")
                Case "6", "06"
                    cardname = fw("RedeemRefund紅利退貨")
                Case "21"
                    cardname = fw("Sale自助機的信用卡銷售")
                Case "22"
                    cardname = fw("BarCode Sale掃碼銷售")
                Case "23"
                    cardname = fw("BarCode Refund掃碼退貨")
                Case "18"
                    cardname = fw("Offline")
                Case "19"
                    cardname = fw("PreAuth")
                Case "20"
                    cardname = fw("PreAuth Comlete (UP)")

                Case "30"
                    cardname = fw("Void取消")
                Case "50"
                    cardname = fw("Settle結帳")
                Case "60"
                    cardname = fw("Get PAN從刷卡機取得金融卡或信用卡")
                Case "62"
                    cardname = fw("Sale銷售，必須接在60 之後(兩段式交易)")
                Case "63"
                    cardname = fw("Get PAN自助機從刷卡機取得金融卡或信用卡")
                Case "64"
                    cardname = fw("Sale自助機的信用卡銷售，必須接在63之後")
                Case "70"
                    cardname = fw("終止交易")
                Case "80"
                    cardname = fw("Echo Test")
                Case "81"
                    cardname = fw("Reboot")
                Case "82"
                    cardname = fw("Terminate")
                Case "83"
                    cardname = fw("Get Last Success Trans Da")
                Case "31"
                    cardname = fw("EasyCard銷售")
                Case "32"
                    cardname = fw("EasyCard退貨")
                Case "33"
                    cardname = fw("EasyCard查詢")
                Case "34"
                    cardname = fw("EasyCard現金加值")
                Case "41"
                    cardname = fw("iPass銷售")
                Case "42"
                    cardname = fw("iPass退貨")
                Case "43"
                    cardname = fw("iPass查詢")
                Case "44"
                    cardname = fw("iPass現金加值")

                Case "51"
                    cardname = fw("iCash銷售")
                Case "52"
                    cardname = fw("iCash退貨")
                Case "53"
                    cardname = fw("iCash查詢")
                Case "54"
                    cardname = fw("iCash現金加值")

            End Select
        Else
            ' Only these six single-digit ids are recognised when doorbool is False; ids such as
            ' "30" or "50" that the extended table names fall through and keep the caller's
            ' cardname.
            Select Case cardid
                Case "1"
                    cardname = fw("銷售")
                Case "2"
                    cardname = fw("退貨")
                Case "3"
                    cardname = fw("紅利銷售")
                Case "4"
                    cardname = fw("紅利退貨")
                Case "5"
                    cardname = fw("分期銷售")
                Case "6"
                    cardname = fw("分期退貨")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The column name picks the inner table, then the value picks the text. Any unknown column or
    ''' unknown value returns "參數錯誤", so the function always assigns a result.
    ''' </summary>
    Public Function pub_getTBA011_Name(ByVal s_ColName As String, ByVal s_valueID As String) As String
        ' 找到相關的"數字沒法直接翻譯意思"放這邊

        Select Case s_ColName
            ' ToUpper on this literal yields the same "C48", so the label is compared against
            ' "C48" as written.
            Case "C48".ToUpper
                Select Case s_valueID
                    Case "Y"
                        pub_getTBA011_Name = "採購建議、提醒缺貨"   '自動警示
                    Case "N"
                        pub_getTBA011_Name = "不建議、不提醒"
                    Case "E"
                        pub_getTBA011_Name = "不建議、提醒缺貨"
                    Case "D"
                        pub_getTBA011_Name = "售完失效停售"
                    Case Else
                        pub_getTBA011_Name = "參數錯誤"
                End Select
            ' The Y/N sense here is separate from C48: "N" means automatic calculation and "Y"
            ' manual, whereas in C48 "Y" turns on purchase suggestions and out-of-stock warnings.
            Case "C56".ToUpper
                Select Case s_valueID
                    Case "N"
                        pub_getTBA011_Name = "自動計算"
                    Case "Y"
                        pub_getTBA011_Name = "手動計算"
                    Case Else
                        pub_getTBA011_Name = "參數錯誤"
                End Select

            Case Else
                pub_getTBA011_Name = "參數錯誤"
        End Select

    End Function


End Module
