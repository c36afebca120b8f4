''' <summary>
''' Builds a transfer account number for a remittance amount by taking the next value from a counter
''' table, appending a check digit, and retrying while the candidate already appears in any of four
''' existing tables. fun_匯款帳號產生 drives the loop, fun取得虛擬帳號 forms each candidate, and fun取得檢核碼
''' computes the weighted check values it combines. The counter table name is prefixed with the
''' database name passed in, kept in pDB.
''' </summary>
Public Class ClasspayAccount
    Dim pDB As String
    ''' <summary>
    ''' Four prefix digits plus the nine-digit counter give 13 characters, one for each weight in
    ''' introad1.
    ''' </summary>
    Dim p國泰前置帳號 As String = "6034"

    ''' <summary>
    ''' 回傳轉入帳號 
    ''' </summary>
    Public Function fun_匯款帳號產生(ByRef DB As ClassMSDB, ByVal by匯款金額 As String, ByVal by資料庫名稱 As String) As String
        Dim xSql As String
        Dim xTmp11 As String
        Dim xn國泰匯款帳號 As String
        Dim xL匯款帳號 As String
        Dim i As Integer

        xn國泰匯款帳號 = ""
        pDB = by資料庫名稱
        i = 0
        Do
            xSql = String.Format(" select 目前號碼 from {0}EZ匯款編碼檔", pDB)
            xTmp11 = Fun_Days.Fun_GetData(DB, xSql, False)
            xTmp11 = Fun_Days.AddZero(xTmp11 + 1, 9)
            xSql = String.Format(" Update {0}EZ匯款編碼檔 Set 目前號碼={1}", pDB, Fun_Days.SqlInsert(xTmp11, False))
            DB.objCmd.CommandText = xSql
            ' The counter is advanced before the candidate is checked, so every attempt uses up a
            ' number even when that candidate is rejected.
            DB.objCmd.ExecuteNonQuery()

            ' The candidate is the prefix and counter, followed by one check digit.
            xn國泰匯款帳號 = fun取得虛擬帳號(p國泰前置帳號.Trim + xTmp11.Trim, by匯款金額) '匯款帳號
            xSql = "Select top 1 c06 from Valrenix.dbo.匯款檔 where c06='" + xn國泰匯款帳號 + "'"
            xL匯款帳號 = Fun_Days.Fun_GetData(DB, xSql, False)
            If xL匯款帳號.Trim = "" Then '檢查新卡是否存在
                xSql = "select c22 from ralsalioTool.dbo.TP003 where C22='" + xn國泰匯款帳號 + "'"
                xL匯款帳號 = Fun_Days.Fun_GetData(DB, xSql, False)
                If xL匯款帳號.Trim = "" Then '檢查舊卡是否存在
                    xSql = "select c22 from CHAIR.dbo.TP003 where C22='" + xn國泰匯款帳號 + "'"
                    xL匯款帳號 = Fun_Days.Fun_GetData(DB, xSql, False)
                    If xL匯款帳號.Trim = "" Then '檢查其他是否存在
                        xSql = "select c22 from Meldador.dbo.TP003 where C22='" + xn國泰匯款帳號 + "'"
                        xL匯款帳號 = Fun_Days.Fun_GetData(DB, xSql, False)
                        If xL匯款帳號.Trim = "" Then '於TP003檔都no found ->成功
                            Exit Do
                        End If
                    End If
                End If
            End If
            ' The loop runs at most 101 times (i from 0 to 100); if every candidate is found, the
            ' last one is still returned.
            i = i + 1
        Loop While i <= 100

        Return xn國泰匯款帳號
    End Function

    ''' <summary>
    ''' 依權數分別計算編號與金額之檢核碼, 將兩者相加後取個位數接於編號之後
    ''' </summary>
    ''' <param name="strNO">編號</param>
    ''' <param name="strMoney">金額</param>
    Private Function fun取得虛擬帳號(ByVal strNO As String, ByVal strMoney As String) As String
        Dim chrNO() As Char '編號
        Dim introad1() As Integer '第一組權數
        Dim chrMoney() As Char '金額
        Dim introad2() As Integer '第二組權數
        Dim strvalue As String

        chrNO = strNO.ToArray
        chrMoney = strMoney.ToArray '字串轉成char
        introad1 = New Integer() {4, 5, 6, 7, 8, 9, 1, 2, 3, 4, 5, 6, 7}
        introad2 = New Integer() {}

        ' The amount's weights count down to 1 at its last digit; only lengths 1 to 8 are given
        ' weights.
        Select Case chrMoney.Length
            Case 1
                introad2 = New Integer() {1}
            Case 2
                introad2 = New Integer() {2, 1}
            Case 3
                introad2 = New Integer() {3, 2, 1}
            Case 4
                introad2 = New Integer() {4, 3, 2, 1}
            Case 5
                introad2 = New Integer() {5, 4, 3, 2, 1}
            Case 6
                introad2 = New Integer() {6, 5, 4, 3, 2, 1}
            Case 7
                introad2 = New Integer() {7, 6, 5, 4, 3, 2, 1}
            Case 8
                introad2 = New Integer() {8, 7, 6, 5, 4, 3, 2, 1}
        End Select

        ' Every character of both strings must be a digit, since fun取得檢核碼 converts each one with
        ' Convert.ToInt32.
        Dim sum1 As Integer = fun取得檢核碼(chrNO, introad1, chrNO.Length)
        Dim sum2 As Integer = fun取得檢核碼(chrMoney, introad2, chrMoney.Length)


        strvalue = Convert.ToString(sum1 + sum2)

        ' Only the last digit of the sum is kept; for example, sum1 7 and sum2 5 give "12", so "2"
        ' is appended.
        Dim retstr As String = strvalue.Substring(strvalue.Length - 1, 1)
        Return strNO + retstr
    End Function

    ''' <summary>
    ''' 取得檢核碼
    ''' </summary>
    ''' <param name="arr字串"></param>
    ''' <param name="arr權數"></param>
    ''' <param name="int陣列大小"></param>
    Private Function fun取得檢核碼(ByVal arr字串() As Char, ByVal arr權數() As Integer, ByVal int陣列大小 As Integer) As Integer

        '將每一碼乘以權數, 
        '再將每一個乘積的個位數相加
        Dim xInecheck As Integer '用來紀錄加總後的數

        Dim aryele As String
        Dim 乘積 As Integer
        Dim 總和 As Integer
        Dim 檢核結果 As Integer


        For i As Integer = 0 To int陣列大小 - 1

            ' Each digit is multiplied by its weight and only the last digit of the product is
            ' added; for example, 7 × 8 = 56 adds 6.
            aryele = Convert.ToString(Convert.ToInt32(arr字串(i).ToString) * arr權數(i))
            乘積 = Convert.ToInt32(aryele.Substring(aryele.Length - 1, 1))
            xInecheck = xInecheck + 乘積

        Next


        Dim didsum As String = Convert.ToString(xInecheck)
        '檢核碼
        總和 = Convert.ToInt32(didsum.Substring(didsum.Length - 1, 1))

        檢核結果 = 10 - 總和
        ' The result is 10 minus the last digit of the total, so a total of 43 gives 7, and a
        ' total of 40 gives 10, which becomes 0.
        If 檢核結果 = 10 Then
            檢核結果 = 0
        End If

        Return 檢核結果
    End Function

End Class
