' Formats dates through a MaskedTextBox, fills year and month combo boxes from the shared date
' string Cdays, shifts the year prefix of a date string, and rounds or pattern-formats numbers.
' The two date methods choose a mask from the format string, assign the Format result to the
' control, and read the masked Text back. The number helpers take their decimal count either from
' the shared intRound or from an argument. FormatRound and FormatRound_9Q also branch on the
' shared PuC714. ComboYear and ComboMoth depend on Cdays being set before they are called.
Imports System.Globalization

Partial Module Fun_Days

#Region "程式內運用自訂格式定義日期 ※←"


    Public Sub FormatDay_TX(ByRef TX1 As MaskedTextBox, ByVal cBFormatstr As String)
        ' The control is never added to a form; it only reshapes a string through its mask.
        Dim ctl As New MaskedTextBox
        Dim provider As New CultureInfo("zh-HK")
        ctl.Culture = provider

        ' Any format string not listed sets no mask.
        Select Case cBFormatstr
            Case "mm", "dd"
                ctl.Mask = "00"
            Case "yyyy"
                ctl.Mask = "0000"
            ' The digits after the last colon are copied literally by Format, so for 13:05 the
            ' format "HH:mm:59" yields "13:05:59".
            Case "HH:mm:ss", "HH:mm:00", "HH:mm:59", "HH:mm:01"
                ctl.Mask = "00:00:00"
            Case "HH:mm", "mm:ss", "MM/dd"
                ' One case serves three formats, so the colon test separates the two time layouts
                ' from "MM/dd".
                If InStr_fw(cBFormatstr, ":") <> 0 Then
                    ctl.Mask = "00:00"
                Else
                    ctl.Mask = "00/00"
                End If
            Case "yyyy/MM"
                ctl.Mask = "0000/00"
            Case "yyyy/MM/dd"
                ctl.Mask = "0000/00/00"
            Case "yyyy/MM/dd HH:mm:ss"
                ctl.Mask = "0000/00/00 00:00:00"
            ' "24:00" and "00:00" are literal text, so the date is followed by that fixed time
            ' whatever the hour of the input.
            Case "yyyy/MM/dd HH:mm", "yyyy/MM/dd 24:00", "yyyy/MM/dd 00:00", "yyyy/MM/dd HH:00"
                ctl.Mask = "0000/00/00 00:00"
        End Select
        ' Without IncludePromptAndLiterals, the Text read back could lose the "/" and ":"
        ' separators that the mask inserts.
        ctl.TextMaskFormat = Windows.Forms.MaskFormat.IncludePromptAndLiterals
        ' CDate throws if TX1.Text is not a recognisable date, and TX1 is left unchanged.
        ctl.Text = Format(CDate(TX1.Text), cBFormatstr)
        TX1.Text = ctl.Text

    End Sub

    '用要求的自訂格式回應日期

    '年份(Year)
    ' y - 年份表示中，如果不足兩位數，前面會自動補0，如'2002年4月8日星期一'，將被表示成'02年4月8日星期一'。
    ' yy - 如同y。
    ' yyy - 與yyyy相同。
    ' yyyy - 用四位數來表示完整年份，如'2002年4月8日星期一'，將被表示成'2002年4月8日星期一'
    '月份(Month)
    ' M - 月份表示法。如'2002年4月8日星期一'，將被表示成'2出現5年4月8日星期一'
    ' MM - 如：'2002年04月08日星期一'。
    ' MMM - 使用英文的月份縮寫，如：Apr，2 002年4月8日星期一。
    ' MMMM - 使用英文的月份名稱，如：April，2 002年4月8日星期一。
    '日期(date)
    'd - d前面不加0，如'2002年4月8日星期一'，將被表示成'20 02年4月8日星期一'。
    'dd - d前面自動加0，如'2002年4月8日星期一'，將被表示成'200 2年04月08日星期一'。
    '星期(week)
    'aaa - 星期的中文簡稱，如'2002年4月8日星期一'，將被表示成'2002年4月8日星期一'。
    'aaaa - 星期的完整中文，如'2002年4月8日星期一'，將被表示成'2002年4月8日星期一'。
    'ddd - 星期的英文簡稱，如'2002年4月8日Mon'，將被表示成'2002年4月8日 星期一'。
    'dddd - 星期的英文全名，如'2002年4月8日dddd，將被表示成'2002年4月8日星期一'。
    '時間:
    'h - 12小時制的小時，如：'上午11點10分12秒'，將被表示成'上午1 1點10分12秒'。
    'hh - 同h，唯一不同的是，如果只有一位數，則前面補0，如：'上午11點10分12秒'，將被表示成'上午1 1點10分12秒'。
    'H - 24小時制的小時，如：'上午11點10分12秒'，將被表示成'1 1點10分12秒'。和上面的h差別在，如果時間是'上午1點'，則顯示1，而h則顯示01
    'HH - 同H，唯一不同的是，如果只有一位數，則前面補0，如：'上午1點10分12秒'，將被表示成'01點10分12秒'。
    'm - 不足兩位數不補零。
    'mm - 不足兩位數補零。
    's - 不足兩位數不補零。
    'ss - 不足兩位數補零。
    'zzzz - 輸出時區。

    Public Function FormatDay(ByVal dtBDay As Date, ByVal cBFormatstr As String) As String '控制項特定自訂格式
        Dim ctl As New MaskedTextBox
        Dim provider As New CultureInfo("zh-HK")
        ctl.Culture = provider

        Select Case cBFormatstr
            Case "mm", "dd"
                ctl.Mask = "00"
            Case "yyyy"
                ctl.Mask = "0000"
            Case "HH:mm:ss", "HH:mm:00", "HH:mm:59", "HH:mm:01" '00 秒 (有些秒是可以決定 "00" "59" "01")
                ctl.Mask = "00:00:00"
            Case "HH:mm", "mm:ss", "MM/dd"
                If InStr_fw(cBFormatstr, ":") <> 0 Then
                    ctl.Mask = "00:00"
                Else
                    ctl.Mask = "00/00"
                End If
            Case "yyyy/MM"
                ctl.Mask = "0000/00"
            ' A fixed day is copied literally, so 2024/02/10 formatted as "yyyy/MM/31" returns
            ' "2024/02/31", a text that is not a real date.
            Case "yyyy/MM/dd", "yyyy/MM/01", "yyyy/MM/30", "yyyy/MM/31" '撥款的月份為31
                ctl.Mask = "0000/00/00"
            Case "yyyy/MM/dd HH:mm:ss"
                ctl.Mask = "0000/00/00 00:00:00"
            Case "yyyy/MM/dd HH:mm", "yyyy/MM/dd 24:00", "yyyy/MM/dd 00:00", "yyyy/MM/dd HH:00"
                ctl.Mask = "0000/00/00 00:00"
        End Select
        ctl.TextMaskFormat = Windows.Forms.MaskFormat.IncludePromptAndLiterals
        ' Same mask-then-read-back path as FormatDay_TX, but it takes a Date value and returns the
        ' text instead of writing to a control.
        ctl.Text = Format(dtBDay, cBFormatstr)
        Return ctl.Text

    End Function

#End Region

#Region "處理年月的自訂 ※←"

    ''' <summary>
    ''' Builds 14 entries, from ten years before to three years after the year in Cdays. With Cdays
    ''' starting "2024", the list runs 2014 to 2027 and 2024 is selected.
    ''' </summary>
    Public Sub ComboYear(ByRef xCombox As ComboBox)
        Dim x1(13) As String
        Dim x2(13) As String
        Dim Xi As Int16
        Dim Xi2 As Int16 = 10
        Xi = 0

        ' Val reads only the first four characters, so Cdays must begin with a four-digit year.
        Dim cYYYY As Int16 = Val(Left(Cdays, 4))

        ' Xi2 counts down from 10 to 1, filling indices 0 to 9 with the earlier years in ascending
        ' order.
        Do While Xi2 >= 1
            x1(Xi) = cYYYY - Xi2
            x2(Xi) = cYYYY - Xi2
            Xi = Xi + 1 : Xi2 = Xi2 - 1
        Loop
        ' Index 10 holds the current year itself, which the two loops skip.
        x1(Xi) = cYYYY
        x2(Xi) = cYYYY
        Xi = Xi + 1 : Xi2 = 1

        ' Indices 11 to 13 take year+1 to year+3, which fills the 14-slot arrays exactly.
        Do While Xi2 <= 3
            x1(Xi) = cYYYY + Xi2
            x2(Xi) = cYYYY + Xi2
            Xi = Xi + 1 : Xi2 = Xi2 + 1
        Loop
        ComboListsNotDB(xCombox, x1, x2)
        ' The selected value is a four-digit year string that matches the loaded entries, and
        ' CDate throws if Cdays is not a parseable date.
        xCombox.SelectedValue = Format(CDate(Cdays), "yyyy")
    End Sub

    Public Sub ComboMoth(ByRef xCombox As ComboBox)
        Dim x1(11) As String
        Dim x2(11) As String
        ' Two-digit zero-padded text is used so that entries can equal the two characters taken
        ' from Cdays below.
        x1(0) = "01" : x2(0) = "01"
        x1(1) = "02" : x2(1) = "02"
        x1(2) = "03" : x2(2) = "03"
        x1(3) = "04" : x2(3) = "04"
        x1(4) = "05" : x2(4) = "05"
        x1(5) = "06" : x2(5) = "06"
        x1(6) = "07" : x2(6) = "07"
        x1(7) = "08" : x2(7) = "08"
        x1(8) = "09" : x2(8) = "09"
        x1(9) = "10" : x2(9) = "10"
        x1(10) = "11" : x2(10) = "11"
        x1(11) = "12" : x2(11) = "12"

        ComboListsNotDB(xCombox, x1, x2)
        ' Characters 6 and 7 of Cdays are taken as the month, which holds only for a "yyyy?MM..."
        ' layout.
        xCombox.SelectedValue = Mid(Cdays, 6, 2)
    End Sub

    ''' <summary>
    ''' Keeps characters 4 to 9 unchanged. For example, "2024/03/15" gives 2024-1911 = 113 plus
    ''' "/03/15", which is "113/03/15". Input shorter than 10 characters throws from Substring.
    ''' </summary>
    Public Function yyyytoyy(ByVal yyyy As String) As String
        Dim yyy As Integer = Integer.Parse(yyyy.Substring(0, 4))
        yyy -= 1911
        Dim yy As String = ""
        yy = yyy.ToString.Trim() + yyyy.Substring(4, 6)

        Return yy
    End Function

#End Region

#Region "數字四捨五入 ※←"

    ''' <summary>
    ''' Non-numeric input, including Nothing (which becomes "" when concatenated), is treated as 0.
    ''' The rounded text from Format is converted back to Double on return, so 3.14159 with
    ''' precision 2 gives "3.14" and then 3.14.
    ''' </summary>
    Public Function RoundS(ByVal DouValue As Object, Optional ByVal DouPrecise As Double = 0) As Double
        '四捨五入 直接使用
        If Not (IsNumeric(DouValue & "")) Then DouValue = 0
        Select Case DouPrecise
            Case 0
                RoundS = Format(CDbl(DouValue), "#0")
            Case 1
                RoundS = Format(CDbl(DouValue), "#0.0")
            Case 2
                RoundS = Format(CDbl(DouValue), "#0.00")
            Case 3
                RoundS = Format(CDbl(DouValue), "#0.000")
            Case 4
                RoundS = Format(CDbl(DouValue), "#0.0000")
            ' Any precision other than 0 to 4, including a fractional value such as 1.5, falls
            ' back to two decimals.
            Case Else
                RoundS = Format(CDbl(DouValue), "#0.00")
        End Select
    End Function

    ''' <summary>
    ''' Returns a pattern rather than a formatted value. The decimal count follows the shared
    ''' intRound from 0 to 5, and any other value gives 2.
    ''' </summary>
    Public Function FormatData() As String
        Select Case intRound
            Case 0
                FormatData = "#,###0"
            Case 1
                FormatData = "#,###0.0"
            Case 2
                FormatData = "#,###0.00"
            Case 3
                FormatData = "#,###0.000"
            Case 4
                FormatData = "#,###0.0000"
            Case 5
                FormatData = "#,###0.00000"
            Case Else
                FormatData = "#,###0.00"
        End Select
    End Function
    ''' <summary>
    ''' 依照輸入的小數點顯示  第九代適用
    ''' </summary>
    ''' <param name="int小數位"></param>
    ''' <returns></returns>
    Public Function FormatData_9Q(ByVal int小數位 As Integer) As String
        ' Same patterns as FormatData, but the decimal count comes from the argument instead of
        ' intRound.
        Select Case int小數位
            Case 0
                FormatData_9Q = "#,###0"
            Case 1
                FormatData_9Q = "#,###0.0"
            Case 2
                FormatData_9Q = "#,###0.00"
            Case 3
                FormatData_9Q = "#,###0.000"
            Case 4
                FormatData_9Q = "#,###0.0000"
            Case 5
                FormatData_9Q = "#,###0.00000"
            Case Else
                FormatData_9Q = "#,###0.00"
        End Select
    End Function


    Public Function pub_gridShowNumeric_9Q(ByVal int小數位 As Integer) As String
        ' This set stops at four decimals, so an argument of 5 falls into Case Else and gets two
        ' decimals.
        Select Case int小數位
            Case 0
                pub_gridShowNumeric_9Q = "##,##0"
            Case 1
                pub_gridShowNumeric_9Q = "##,##0.0"
            Case 2
                pub_gridShowNumeric_9Q = "##,##0.00"
            Case 3
                pub_gridShowNumeric_9Q = "##,##0.000"
            Case 4
                pub_gridShowNumeric_9Q = "##,##0.0000"
            Case Else
                pub_gridShowNumeric_9Q = "##,##0.00"
        End Select
    End Function


    'B為表格 不顯示千分符號
    Public Function FormatRound(ByVal rData As Object, Optional ByVal BoolIntRound As Boolean = False, _
                                Optional ByVal zero_empty As Boolean = False) As String

        ' Non-numeric input becomes 0, so the result is never empty unless zero_empty applies.
        rData = IIf(IsNumeric(rData & ""), rData, 0)
        FormatRound = ""
        ' PuC714 "B" uses "0" placeholders, which keep trailing zeros. Other values use "#", which
        ' drop them. For 1234.5 with intRound 2: "B" gives "1234.50" or "1,234.50", and other
        ' values give "1234.5" or "1,234.5".
        If PuC714 = "B" Then
            ' When BoolIntRound is True, the pattern has no grouping separator; when it is False,
            ' the "##,##0" patterns add one.
            If BoolIntRound Then   'INT 四捨五入設定
                Select Case intRound
                    Case 0
                        FormatRound = Format(CDbl(rData), "#0")
                    Case 1
                        FormatRound = Format(CDbl(rData), "#0.0")
                    Case 2
                        FormatRound = Format(CDbl(rData), "#0.00")
                    Case 3
                        FormatRound = Format(CDbl(rData), "#0.000")
                    Case 4
                        FormatRound = Format(CDbl(rData), "#0.0000")
                    Case 5
                        FormatRound = Format(CDbl(rData), "#0.00000")
                    Case Else
                        FormatRound = Format(CDbl(rData), "#0.00")
                End Select
            Else
                Select Case intRound
                    Case 0
                        FormatRound = Format(CDbl(rData), "##,##0")
                    Case 1
                        FormatRound = Format(CDbl(rData), "##,##0.0")
                    Case 2
                        FormatRound = Format(CDbl(rData), "##,##0.00")
                    Case 3
                        FormatRound = Format(CDbl(rData), "##,##0.000")
                    Case 4
                        FormatRound = Format(CDbl(rData), "##,##0.0000")
                    Case 5
                        FormatRound = Format(CDbl(rData), "##,##0.00000")
                    Case Else
                        FormatRound = Format(CDbl(rData), "##,##0.00")
                End Select
            End If
        Else
            If BoolIntRound Then   'INT 四捨五入設定
                Select Case intRound
                    Case 0
                        FormatRound = Format(CDbl(rData), "#0")
                    Case 1
                        FormatRound = Format(CDbl(rData), "#0.#")
                    Case 2
                        FormatRound = Format(CDbl(rData), "#0.##")
                    Case 3
                        FormatRound = Format(CDbl(rData), "#0.###")
                    Case 4
                        FormatRound = Format(CDbl(rData), "#0.####")
                    Case 5
                        FormatRound = Format(CDbl(rData), "#0.#####")
                    Case Else
                        FormatRound = Format(CDbl(rData), "#0.##")
                End Select
            Else
                Select Case intRound
                    Case 0
                        FormatRound = Format(CDbl(rData), "##,##0")
                    Case 1
                        FormatRound = Format(CDbl(rData), "##,##0.#")
                    Case 2
                        FormatRound = Format(CDbl(rData), "##,##0.##")
                    Case 3
                        FormatRound = Format(CDbl(rData), "##,##0.###")
                    Case 4
                        FormatRound = Format(CDbl(rData), "##,##0.####")
                    Case 5
                        FormatRound = Format(CDbl(rData), "##,##0.#####")
                    Case Else
                        FormatRound = Format(CDbl(rData), "##,##0.##")
                End Select
            End If
        End If
        ' The formatted text, not rData, is tested, so a value that rounds to zero (0.004 with two
        ' decimals) also becomes "". Because And does not short-circuit, CDBL_X runs even when
        ' zero_empty is False.
        If zero_empty = True And CDBL_X(FormatRound) = 0 Then FormatRound = ""

    End Function

    ' fn_小數點位差
    'B為表格 不顯示千分符號
    Public Function FormatRound_9Q(ByVal rData As Object, ByVal int小數位 As Integer, Optional ByVal BoolIntRound As Boolean = False) As String
        ' Same four-way branching as FormatRound, with the decimal count passed in instead of read
        ' from intRound and no zero-to-empty option.
        rData = IIf(IsNumeric(rData & ""), rData, 0)
        FormatRound_9Q = ""
        ' As in FormatRound, PuC714 "B" keeps trailing zeros, while BoolIntRound decides whether
        ' thousands separators appear.
        If PuC714 = "B" Then
            If BoolIntRound Then   'INT 四捨五入設定
                Select Case int小數位
                    Case 0
                        FormatRound_9Q = Format(CDbl(rData), "#0")
                    Case 1
                        FormatRound_9Q = Format(CDbl(rData), "#0.0")
                    Case 2
                        FormatRound_9Q = Format(CDbl(rData), "#0.00")
                    Case 3
                        FormatRound_9Q = Format(CDbl(rData), "#0.000")
                    Case 4
                        FormatRound_9Q = Format(CDbl(rData), "#0.0000")
                    Case 5
                        FormatRound_9Q = Format(CDbl(rData), "#0.00000")
                    Case Else
                        FormatRound_9Q = Format(CDbl(rData), "#0.00")
                End Select
            Else
                Select Case int小數位
                    Case 0
                        FormatRound_9Q = Format(CDbl(rData), "##,##0")
                    Case 1
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.0")
                    Case 2
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.00")
                    Case 3
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.000")
                    Case 4
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.0000")
                    Case 5
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.00000")
                    Case Else
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.00")
                End Select
            End If
        Else
            If BoolIntRound Then   'INT 四捨五入設定
                Select Case int小數位
                    Case 0
                        FormatRound_9Q = Format(CDbl(rData), "#0")
                    Case 1
                        FormatRound_9Q = Format(CDbl(rData), "#0.#")
                    Case 2
                        FormatRound_9Q = Format(CDbl(rData), "#0.##")
                    Case 3
                        FormatRound_9Q = Format(CDbl(rData), "#0.###")
                    Case 4
                        FormatRound_9Q = Format(CDbl(rData), "#0.####")
                    Case 5
                        FormatRound_9Q = Format(CDbl(rData), "#0.#####")
                    Case Else
                        FormatRound_9Q = Format(CDbl(rData), "#0.##")
                End Select
            Else
                Select Case int小數位
                    Case 0
                        FormatRound_9Q = Format(CDbl(rData), "##,##0")
                    Case 1
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.#")
                    Case 2
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.##")
                    Case 3
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.###")
                    Case 4
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.####")
                    Case 5
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.#####")
                    Case Else
                        FormatRound_9Q = Format(CDbl(rData), "##,##0.##")
                End Select
            End If
        End If
    End Function

#End Region

End Module
