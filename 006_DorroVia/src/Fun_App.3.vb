' Summarises and reshapes DataGridView rows for item lists, and works out spend-based rewards for
' a sale amount. getGVHeadSum walks a grid down to its first blank key cell and writes the row
' count and a summed quantity into a column header. The GV_bt and GV_tx overloads turn single
' cells into button or text cells. reGVitem and reGVHight size a grid and its picture rows while
' PubItemImageShow is on; reGVHight only re-heights rows while the grid still sits at the Y
' position reGVitem gave it. sale_vip_add, sale_消費回饋 and sale_消費送點數 read reward rules from TBA112
' or TBA135, ordered by descending spend threshold C02, and return the reward of the rule whose
' weekday, date-range and channel tests let it through.
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Management
Imports System.Data
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.ComponentModel
Partial Module Fun_App

#Region "清單"

    ''' <summary>
    ''' Writes a summary into the header of column intC01Name: row count k plus either a total (z)
    ''' or, in inventory mode, separate gain (z) and loss (p) totals taken from column intNumindex.
    ''' The dt argument is not read.
    ''' </summary>
    Public Sub getGVHeadSum(ByRef gv As DataGridView, ByRef dt As DataTable, ByVal bolItem As Boolean, ByVal intC01 As Integer, ByVal intC01Name As Integer, ByVal intNumindex As Integer, Optional ByVal boolg As Boolean = False, Optional ByRef formx As Form = Nothing, Optional ByVal bolInvtryChange As Boolean = False)

        Dim k As Integer, z As Double, p As Double, i As Integer

        Dim numValue As String = "0"
        Dim intk As Integer = 0
        ' With no form passed and boolg set, a counter kept under USERTIP/500 replaces the summary
        ' with a hint text. Each call adds one and exits before summing, so the summary only
        ' appears once the counter reaches 100.
        If formx Is Nothing = True Then

            If boolg = True Then
                ' The new count is written back before the early exit, so the hint stops showing
                ' after 100 such calls.
                If ini_rw("USERTIP", "500", numValue) Then
                    intk = CDBL_X(numValue)
                    If intk < 100 Then
                        intk = intk + 1
                        ini_rw("USERTIP", "500", intk.ToString, True)
                        gv.Columns.Item(intC01Name).HeaderText = fw("※※任意列點2下新增")
                        Exit Sub
                    End If
                End If

            End If
        Else
            If formx.Name = "frmDailySalePOSEZ" Then
            End If
        End If

        ' Totals start from zero on every call, so the header always reflects the grid's current
        ' contents.
        k = 0
        z = 0
        p = 0
        For i = 0 To gv.RowCount - 1
            If bolInvtryChange = True Then
                ' The first row whose key cell intC01 is blank ends the scan, so rows below an
                ' empty row are neither counted nor summed.
                If Trim(gv.Rows(i).Cells(intC01).Value & "") = "" Then Exit For

                k = k + 1

                ' Quantities above zero count as gain and the rest, zero included, as loss.
                ' Example: rows 3, -2, 0, 5 give k=4, z=8, p=-2.
                If CDBL_X(gv.Rows(i).Cells(intNumindex).Value & "") > 0 Then
                    z = z + CDBL_X(gv.Rows(i).Cells(intNumindex).Value & "")
                Else
                    p = p + CDBL_X(gv.Rows(i).Cells(intNumindex).Value & "")
                End If

                ' Both running totals are rounded with RoundS to intRound after every row, not
                ' only at the end.
                z = RoundS(z, intRound)
                p = RoundS(p, intRound)

            Else
                If Trim(gv.Rows(i).Cells(intC01).Value & "") = "" Then Exit For

                k = k + 1
                z = z + CDBL_X(gv.Rows(i).Cells(intNumindex).Value & "")
                ' Only item lists round the running total; for other lists z stays unrounded.
                If bolItem Then
                    z = RoundS(z, intRound)
                End If
            End If

        Next

        ' In inventory mode the header is only changed when bolItem is set; otherwise it keeps
        ' whatever text it had.
        If bolInvtryChange Then
            If bolItem Then
                gv.Columns.Item(intC01Name).HeaderText = fw("名稱（筆數：" & k & "  盤盈：" & z & "  盤損：" & p & "）")
            End If
        Else
            If bolItem Then
                gv.Columns.Item(intC01Name).HeaderText = fw("名稱（筆數：" & k & " 數量：" & z & "）")
                ' AllCells sizing widens the column to fit the longer summary text.
                gv.Columns.Item(intC01Name).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Else
                gv.Columns.Item(intC01Name).HeaderText = fw("名稱（筆數：" & k & " 次數：" & z & "）")
            End If
        End If
        ' Wrapping is turned off so a long summary stays on one header line.
        gv.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
    End Sub

    ''' <summary>
    ''' Makes cell (index1, row1) a button cell when its column's default cell type is not already a
    ''' button cell. Any exception, such as an index out of range, is swallowed and the grid is left
    ''' as it was.
    ''' </summary>
    Public Sub GV_bt(ByRef gv As DataGridView, ByVal index1 As Integer, ByVal row1 As Integer)
        Try

            ' The test reads the column's CellType, not the current cell, so a cell already
            ' swapped in a text column gets a fresh button cell on each call.
            If gv.Columns(index1).CellType.Name <> "DataGridViewButtonCell" Then
                gv(index1, row1) = New DataGridViewButtonCell()
            End If
            ' In this overload ReadOnly is cleared whether or not the cell was replaced.
            gv(index1, row1).ReadOnly = False
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same as the integer overload but looks the column up by name, and clears ReadOnly only when
    ''' it actually replaces the cell.
    ''' </summary>
    Public Sub GV_bt(ByRef gv As DataGridView, ByVal index1 As String, ByVal row1 As Integer)
        Try

            If gv.Columns(index1).CellType.Name <> "DataGridViewButtonCell" Then
                gv(index1, row1) = New DataGridViewButtonCell()
                gv(index1, row1).ReadOnly = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Makes cell (index1, row1) a text cell when its column's cell type is something else, setting
    ''' ReadOnly to readonly1. A cell in a column that is already a text column keeps its ReadOnly
    ''' state. Exceptions are swallowed.
    ''' </summary>
    Public Sub GV_tx(ByRef gv As DataGridView, ByVal index1 As Integer, ByVal row1 As Integer, ByVal readonly1 As Boolean)
        Try

            If gv.Columns(index1).CellType.Name <> "DataGridViewTextBoxCell" Then
                gv(index1, row1) = New DataGridViewTextBoxCell()
                gv(index1, row1).ReadOnly = readonly1
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Name-keyed version of GV_tx with the same replace-then-set behaviour and swallowed
    ''' exceptions.
    ''' </summary>
    Public Sub GV_tx(ByRef gv As DataGridView, ByVal index1 As String, ByVal row1 As Integer, ByVal readonly1 As Boolean)
        Try
            If gv.Columns(index1).CellType.Name <> "DataGridViewTextBoxCell" Then
                gv(index1, row1) = New DataGridViewTextBoxCell()
                gv(index1, row1).ReadOnly = readonly1
            End If
        Catch ex As Exception

        End Try

    End Sub


#End Region
    ''' <summary>
    ''' Places the grid at the left edge at intY and sets its size. When item images are shown, it
    ''' sizes the picture column and gives every current row the picture height.
    ''' </summary>
    Public Sub reGVitem(ByRef gv As DataGridView, ByVal intY As Integer, ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal intPicHight As Integer, ByVal intPicIndex As Integer, ByVal bolbig As Boolean)

        gv.Location = New Point(0, intY)
        gv.Width = intWidth
        gv.Height = intHeight

        If PubItemImageShow Then
            ' The large layout makes the picture column as wide as a row is tall (square cells);
            ' the small layout fixes it at 60 pixels.
            If bolbig Then
                gv.Columns(intPicIndex).Width = intPicHight
            Else
                gv.Columns(intPicIndex).Width = 60
            End If
            ' Only rows already in the grid are resized, so rows added later need reGVHight.
            For q = 0 To gv.Rows.Count - 1

                gv.Rows(q).Height = intPicHight
            Next
        End If

    End Sub

    ''' <summary>
    ''' Re-applies the picture row height after rows change, and lets the item name column
    ''' (intItemName) fit its contents whenever images are shown.
    ''' </summary>
    Public Sub reGVHight(ByRef gv As DataGridView, ByVal intPicHight As Integer, ByVal intY As Integer, ByVal intItemName As Integer)

        If PubItemImageShow Then


            If gv.Rows.Count > 0 Then
                ' Rows are resized only while the grid is still at the Y set by reGVItem's intY,
                ' so a grid that has been moved keeps its row heights.
                If gv.Location.Y = intY Then
                    For q = 0 To gv.Rows.Count - 1

                        gv.Rows(q).Height = intPicHight
                    Next
                End If

            End If
            ' This runs even when the grid has no rows.
            gv.Columns(intItemName).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        End If
    End Sub

    ''' <summary>
    ''' Returns in re1 the reward for spending money1 and in re_nanme the rule code C01, both from
    ''' TBA112, or 0 and an empty name when no rule applies or the query fails.
    ''' </summary>
    Public Sub sale_vip_add(ByVal money1 As Double, ByRef re1 As Double, ByRef re_nanme As String)

        Dim st As String = ""
        Dim dt As New DataTable

        Dim blochk As Boolean

        Dim money2 As String = "0"

        ' Rules are limited to those with empty C16, C15 not 'Y', and a threshold C02 no greater
        ' than money1. Ordering by C02 descending makes the highest reachable threshold be tried
        ' first.
        st = "select * from TBA112 "
        st = st & " where C16='' "
        st = st & " and C15 <> 'Y' " '是否過期
        st = st & " and C02 <= " & money1.ToString & " order by C02 desc"      'C02 要買多少   ,C03 送多少后續送資料

        If Fun_GetData(AdoConn1, st, dt) Then
            If dt.Rows.Count <> 0 Then


                For i As Integer = 0 To dt.Rows.Count - 1
                    ' The reward repeats once per full threshold: money1 1250, C02 500, C03 50
                    ' gives 1250 \ 500 = 2, times 50 = 100. The \ operator divides as whole
                    ' numbers, and a C02 of zero throws, which this sub does not catch.
                    money2 = ((money1 \ dt.Rows(i).Item("C02")) * dt.Rows(i).Item("C03"))

                    ' Day number counted from Sunday = 1, compared as text with the entries of the
                    ' comma-separated list in C07.
                    Dim today As Integer = Weekday(CDate(Cdays()), FirstDayOfWeek.Sunday)


                    Dim Cour() As String = Split(dt.Rows(i).Item("C07").ToString.Trim, ",")

                    '指定星期幾限定
                    If dt.Rows(i).Item("C06") = "Y" And dt.Rows(i).Item("C08") = "Y" Then

                        ' When both the weekday flag C06 and the date-range flag C08 are 'Y',
                        ' today must fall between C09 and C10 (inclusive), parsed as dates, and
                        ' then pass the weekday list.
                        If Convert.ToDateTime(dt.Rows(i).Item("C09").ToString.Trim) <= CDate(Cdays()) And CDate(Cdays()) <= Convert.ToDateTime(dt.Rows(i).Item("C10").ToString.Trim) Then

                            If UBound(Cour) <> 0 Then

                                For m As Integer = 0 To UBound(Cour)
                                    If Cour(m) = today.ToString Then
                                        blochk = True
                                        Exit For
                                    Else
                                        blochk = False
                                    End If
                                Next

                                ' A rule that passes stops the loop, so lower-threshold rules are
                                ' not looked at.
                                If blochk Then
                                    re1 = CDbl(money2)
                                    re_nanme = dt.Rows(i).Item("C01").ToString.Trim
                                    Exit For

                                Else
                                    ' A rule that fails clears the outputs and the loop moves on
                                    ' to the next lower threshold.
                                    re1 = 0
                                    re_nanme = ""

                                End If
                            Else
                                re1 = CDbl(money2)
                                re_nanme = dt.Rows(i).Item("C01").ToString.Trim
                                Exit For
                            End If
                        Else
                            re1 = 0
                            re_nanme = ""
                        End If

                    ElseIf dt.Rows(i).Item("C06") = "Y" Then

                        If UBound(Cour) <> 0 Then

                            For m As Integer = 0 To UBound(Cour)
                                If Cour(m) = today.ToString Then
                                    blochk = True
                                    Exit For
                                Else
                                    blochk = False
                                End If
                            Next

                            If blochk Then
                                re1 = CDbl(money2)
                                re_nanme = dt.Rows(i).Item("C01").ToString.Trim
                                Exit For

                            Else
                                re1 = 0
                                re_nanme = ""

                            End If
                        Else
                            re1 = 0
                            re_nanme = ""
                        End If

                    ElseIf dt.Rows(i).Item("C08") = "Y" Then

                        If Convert.ToDateTime(dt.Rows(i).Item("C09").ToString.Trim) <= CDate(Cdays()) And CDate(Cdays()) <= Convert.ToDateTime(dt.Rows(i).Item("C10").ToString.Trim) Then

                            re1 = CDbl(money2)
                            re_nanme = dt.Rows(i).Item("C01").ToString.Trim

                            Exit For

                        Else
                            re1 = 0
                            re_nanme = ""

                        End If

                    Else
                        re1 = CDbl(money2)
                        re_nanme = dt.Rows(i).Item("C01").ToString.Trim

                    End If
                Next


            Else
                ' No qualifying rule, or a failed query below, leaves a zero reward and an empty
                ' name.
                re1 = 0
                re_nanme = ""
            End If

        Else
            re1 = 0
            re_nanme = ""
        End If
    End Sub

    ''' <summary>
    ''' Looks up the TBA112 feedback reward for customer by顧客代號 spending money1. It returns True
    ''' with the amount and rule code (C01) in the ByRef outputs, or False with errMessage set and
    ''' the outputs cleared.
    ''' </summary>
    Public Function sale_消費回饋(ByVal by顧客代號 As String, ByVal money1 As Double, ByRef by回饋金額 As Double, ByRef by回饋活動名稱 As String, ByRef errMessage As String) As Boolean

        Dim st As String = ""
        Dim dt As New DataTable

        Dim money2 As String = "0"

        Dim by回饋活動代號 As String = ""
        Dim by該顧客註冊的通路 As String = ""
        Dim by所有符合的代號 As String = ""
        Dim dt3 As New DataTable
        Dim bln適用全部通路 As Boolean
        Dim bln通過 As Boolean
        Try


            ' Outputs are cleared first so a True result with no matching rule reads as a zero
            ' reward.
            by回饋金額 = 0
            by回饋活動名稱 = ""

            st = "select * from TBA112 "
            st = st & " where C16='' "
            st = st & " and C15 <> 'Y' " '是否過期
            st = st & " and C02 <= " & money1.ToString & " order by C02 desc"      'C02 要買多少   ,C03 送多少後續送資料


            ' GetDataTable reports failure through errMessage. Raising an error sends control to
            ' the Catch block, which returns False.
            dt = AdoConn1.GetDataTable(AdoConn1, st, errMessage)
            If errMessage.Trim <> "" Then
                Err.Description = errMessage
                Err.Raise(1)
            End If
            ' Rules with C13 not 'Y' are limited to listed channels. Their A01 keys are gathered
            ' as a quoted, comma-separated list for a single TBA112CUS query.
            For j = 0 To dt.Rows.Count - 1
                If Fun_App10.Trim(dt.Rows(j).Item("C13")) <> "Y" Then
                    by所有符合的代號 = by所有符合的代號 & String.Format("{0},", SqlInsert(Fun_App10.Trim(dt.Rows(j).Item("A01"))))
                End If
            Next
            ' The trailing comma is cut off. With no channel-limited rules, the always-false query
            ' still returns an empty table with the right columns, so the RowFilter below can be
            ' applied.
            If by所有符合的代號.Trim <> "" Then
                by所有符合的代號 = Left(by所有符合的代號, by所有符合的代號.Length - 1)
                st = " select * from TBA112CUS where A01 in(" & by所有符合的代號 & ")"
            Else
                st = " select * from TBA112CUS where 1=0"
            End If
            dt3 = AdoConn1.GetDataTable(AdoConn1, st, errMessage)
            If errMessage.Trim <> "" Then
                Err.Description = errMessage
                Err.Raise(1)
            End If

            '該顧客註冊的通路
            If by顧客代號.Trim <> "" Then


                ' The customer's registered channel comes from TBA037.C42. With no customer code
                ' it stays empty, so a channel-limited rule only matches a TBA112CUS row whose A02
                ' is empty.
                st = " select C42 from TBA037 "
                st = st & String.Format(" where A01={0}", SqlInsert(by顧客代號))

                by該顧客註冊的通路 = Fun_App10.Trim(AdoConn1.GetData(AdoConn1, st))

            End If
            If dt.Rows.Count = 0 = False Then
                For i As Integer = 0 To dt.Rows.Count - 1


                    ' Same per-threshold reward as sale_vip_add: money1 900, C02 300, C03 20 gives
                    ' 3 times 20 = 60.
                    money2 = Math.Floor(money1 \ dt.Rows(i).Item("C02")) * dt.Rows(i).Item("C03")


                    by回饋活動代號 = Fun_App10.Trim(dt.Rows(i).Item("C01"))


                    Dim today As Integer = Weekday(CDate(Cdays()), FirstDayOfWeek.Sunday)

                    '指定星期幾限定
                    Dim Cour() As String = Split(dt.Rows(i).Item("C07").ToString.Trim, ",")
                    ' Marks rules that carry at least one condition: a weekday flag, a date-range
                    ' flag, or a channel limit (C13 not 'Y').
                    bln通過 = False
                    If dt.Rows(i).Item("C06") = "Y" Or dt.Rows(i).Item("C08") = "Y" Or dt.Rows(i).Item("C13") <> "Y" Then
                        bln通過 = True
                    Else
                        bln通過 = False

                    End If

                    ' A rule with none of those conditions keeps this True and is accepted as is.
                    bln適用全部通路 = True

                    If bln通過 = True Then

                        ' Weekday condition: the flag becomes True only if today's number appears
                        ' among the C07 entries.
                        If Fun_App10.Trim(dt.Rows(i).Item("C06")) = "Y" Then
                            bln適用全部通路 = False
                            If UBound(Cour) <> 0 Then

                                For m As Integer = 0 To UBound(Cour)
                                    If Cour(m) = today.ToString Then
                                        bln適用全部通路 = True
                                    End If
                                Next

                            End If
                        End If

                        If Fun_App10.Trim(dt.Rows(i).Item("C08")) = "Y" Then
                            bln適用全部通路 = False
                            ' Date range compared as text against Cdays(), so C09, C10 and Cdays()
                            ' must use the same format that sorts in date order.
                            If dt.Rows(i).Item("C09").ToString.Trim <= Cdays() And Cdays() <= dt.Rows(i).Item("C10").ToString.Trim Then


                                bln適用全部通路 = True


                            End If


                        End If

                        If Fun_App10.Trim(dt.Rows(i).Item("C13")) <> "Y" Then
                            bln適用全部通路 = False
                            ' Channel condition: the rule passes only if TBA112CUS has a row for
                            ' this rule's A01 with A02 equal to the customer's channel.
                            dt3.DefaultView.RowFilter = "A01='" & Fun_App10.Trim(dt.Rows(i).Item("A01")) & "' AND A02='" & by該顧客註冊的通路 & "'"
                            If dt3.DefaultView.Count > 0 Then
                                bln適用全部通路 = True
                            End If
                            ' Clearing the filter leaves dt3's default view whole for the next
                            ' rule.
                            dt3.DefaultView.RowFilter = ""
                        End If


                    End If


                    ' The first rule left True wins and ends the loop. Because rules run from the
                    ' highest C02 down, this is the largest threshold the customer reaches.
                    If bln適用全部通路 = True Then

                        by回饋金額 = CDbl(money2)
                        by回饋活動名稱 = by回饋活動代號
                        Exit For

                    Else
                        by回饋金額 = 0
                        by回饋活動名稱 = ""
                    End If


                Next


            End If
            ' True means the lookup ran, not that a reward was found; check by回饋金額 for that.
            Return True
        Catch ex As Exception
            ' Any exception, including the raised query errors, clears the outputs and hands
            ' Err.Description back through errMessage.
            by回饋金額 = 0
            by回饋活動名稱 = ""
            errMessage = Err.Description
            Return False

        End Try
    End Function


    ''' <summary>
    ''' Same rule evaluation as sale_消費回饋, run against TBA135 and TBA135CUS to give points instead
    ''' of a feedback amount. The points come back in by回饋金額 and the rule code in by回饋活動名稱.
    ''' </summary>
    Public Function sale_消費送點數(ByVal by顧客代號 As String, ByVal money1 As Double, ByRef by回饋金額 As Double, ByRef by回饋活動名稱 As String, ByRef errMessage As String) As Boolean

        Dim st As String = ""
        Dim dt As New DataTable

        Dim money2 As String = "0"

        Dim by回饋活動代號 As String = ""
        Dim by該顧客註冊的通路 As String = ""
        Dim by所有符合的代號 As String = ""
        Dim dt3 As New DataTable
        Dim bln適用全部通路 As Boolean
        Dim bln通過 As Boolean
        Try


            by回饋金額 = 0
            by回饋活動名稱 = ""

            ' Same expiry, C16 and threshold filters as the feedback lookup, with C02 descending
            ' so the highest reachable threshold is tried first.
            st = "select * from TBA135 "
            st = st & " where C16='' "
            st = st & " and C15 <> 'Y' " '是否過期
            st = st & " and C02 <= " & money1.ToString & " order by C02 desc"      'C02 要買多少   ,C03 送多少後續送資料


            dt = AdoConn1.GetDataTable(AdoConn1, st, errMessage)
            If errMessage.Trim <> "" Then
                Err.Description = errMessage
                Err.Raise(1)
            End If
            For j = 0 To dt.Rows.Count - 1
                If Fun_App10.Trim(dt.Rows(j).Item("C13")) <> "Y" Then
                    by所有符合的代號 = by所有符合的代號 & String.Format("{0},", SqlInsert(Fun_App10.Trim(dt.Rows(j).Item("A01"))))
                End If
            Next
            If by所有符合的代號.Trim <> "" Then
                by所有符合的代號 = Left(by所有符合的代號, by所有符合的代號.Length - 1)
                ' Channel-limited point rules have their channel lists in TBA135CUS; the
                ' always-false query keeps an empty but well-formed table for the filter.
                st = " select * from TBA135CUS where A01 in(" & by所有符合的代號 & ")"
            Else
                st = " select * from TBA135CUS where 1=0"
            End If
            dt3 = AdoConn1.GetDataTable(AdoConn1, st, errMessage)
            If errMessage.Trim <> "" Then
                Err.Description = errMessage
                Err.Raise(1)
            End If

            '該顧客註冊的通路
            If by顧客代號.Trim <> "" Then


                st = " select C42 from TBA037 "
                st = st & String.Format(" where A01={0}", SqlInsert(by顧客代號))

                by該顧客註冊的通路 = Fun_App10.Trim(AdoConn1.GetData(AdoConn1, st))

            End If
            If dt.Rows.Count = 0 = False Then
                For i As Integer = 0 To dt.Rows.Count - 1


                    ' Points per full threshold: money1 1000, C02 400, C03 5 gives 2 times 5 = 10
                    ' points.
                    money2 = Math.Floor(money1 \ dt.Rows(i).Item("C02")) * dt.Rows(i).Item("C03")


                    by回饋活動代號 = Fun_App10.Trim(dt.Rows(i).Item("C01"))


                    Dim today As Integer = Weekday(CDate(Cdays()), FirstDayOfWeek.Sunday)

                    '指定星期幾限定
                    Dim Cour() As String = Split(dt.Rows(i).Item("C07").ToString.Trim, ",")
                    bln通過 = False
                    If dt.Rows(i).Item("C06") = "Y" Or dt.Rows(i).Item("C08") = "Y" Or dt.Rows(i).Item("C13") <> "Y" Then
                        bln通過 = True
                    Else
                        bln通過 = False

                    End If

                    bln適用全部通路 = True

                    If bln通過 = True Then

                        If Fun_App10.Trim(dt.Rows(i).Item("C06")) = "Y" Then
                            bln適用全部通路 = False
                            If UBound(Cour) <> 0 Then

                                For m As Integer = 0 To UBound(Cour)
                                    If Cour(m) = today.ToString Then
                                        bln適用全部通路 = True
                                    End If
                                Next

                            End If
                        End If

                        If Fun_App10.Trim(dt.Rows(i).Item("C08")) = "Y" Then
                            bln適用全部通路 = False
                            If dt.Rows(i).Item("C09").ToString.Trim <= Cdays() And Cdays() <= dt.Rows(i).Item("C10").ToString.Trim Then


                                bln適用全部通路 = True


                            End If


                        End If

                        If Fun_App10.Trim(dt.Rows(i).Item("C13")) <> "Y" Then
                            bln適用全部通路 = False
                            ' The rule passes the channel test only if TBA135CUS links its A01 to
                            ' the customer's channel from TBA037.C42.
                            dt3.DefaultView.RowFilter = "A01='" & Fun_App10.Trim(dt.Rows(i).Item("A01")) & "' AND A02='" & by該顧客註冊的通路 & "'"
                            If dt3.DefaultView.Count > 0 Then
                                bln適用全部通路 = True
                            End If
                            dt3.DefaultView.RowFilter = ""
                        End If


                    End If


                    ' The first rule still True fixes the points and the rule code and stops the
                    ' scan.
                    If bln適用全部通路 = True Then

                        by回饋金額 = CDbl(money2)
                        by回饋活動名稱 = by回饋活動代號
                        Exit For

                    Else
                        by回饋金額 = 0
                        by回饋活動名稱 = ""
                    End If


                Next


            End If
            Return True
        Catch ex As Exception
            ' On failure no points are returned, and errMessage carries the error text.
            by回饋金額 = 0
            by回饋活動名稱 = ""
            errMessage = Err.Description
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Cuts each row's C01Name at the marker pub_缺, or at pub_缺def when the first is not found,
    ''' keeping only the text before it. Names with neither marker are left unchanged.
    ''' </summary>
    Private Sub cls_c01name(ByRef mydt3 As DataTable)
        Dim xx2 As Integer

        For xx As Integer = 0 To mydt3.Rows.Count - 1
            ' InStr_fw gives the marker position; zero means not found, which leads to the
            ' fallback marker.
            xx2 = InStr_fw(mydt3.Rows(xx).Item("C01Name"), pub_缺)
            If xx2 = 0 Then
                xx2 = InStr_fw(mydt3.Rows(xx).Item("C01Name"), pub_缺def)
            End If
            ' Left with position minus one drops the marker and everything after it. A marker at
            ' the very start leaves an empty name.
            If xx2 <> 0 Then
                mydt3.Rows(xx).Item("C01Name") = Left(mydt3.Rows(xx).Item("C01Name"), xx2 - 1)
            End If
        Next
    End Sub

End Module
