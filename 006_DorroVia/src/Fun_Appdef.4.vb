' Two private routines of the Fun_Appdef module write records into table TBB162 by building INSERT
' statements from SqlInsert-quoted values and running them through DB.objCmd. fun_付款_應付票據_SysTem
' reads every TBB103AP row whose A01 equals a payment number and writes one TBB162 row for each
' source row, copying its date, number, amount and category fields. fun_應付票據_SysTem writes a
' single TBB162 row from its parameters and hands the new number back by reference. Both draw each
' new A01 from NumberMY, stamp the current time and PubLoginID into the audit columns, and report
' failure by returning False with errMessage filled.
Imports System.Globalization
Imports EZTSlogic
Partial Module Fun_Appdef

    ''' <summary>
    ''' Returns True after inserting one row for each matched source row; when no TBB103AP row
    ''' matches, nothing is inserted and the result is still True.
    ''' </summary>
    Private Function fun_付款_應付票據_SysTem(ByRef DB As ClassDB, ByVal str付款單號 As String, ByVal str日期 As String, ByVal str據點代號 As String, ByVal str開票銀行 As String, stradd備註 As String, ByRef errMessage As String) As Boolean
        Dim da票據 As New DataTable, SQL As String, str應付票據單號 As String, Item As String
        ' Appending "" turns a Nothing remark into an empty string before trimming, so the remark
        ' built for C26 never concatenates Nothing.
        stradd備註 = Trim(stradd備註 & "")
        str應付票據單號 = ""


        Try
            SQL = String.Format(" select * from TBB103AP where A01={0}", SqlInsert(str付款單號))
            da票據 = DB.GetDataTable(DB, SQL, errMessage)
            ' A non-empty message from GetDataTable is turned into a raised error so control jumps
            ' to the Catch, which returns False with that text.
            If errMessage.Trim() <> "" Then
                Err.Description = errMessage : Err.Raise(1)
            End If
            For i = 0 To da票據.Rows.Count - 1
                ' A fresh number is requested inside the loop, so each inserted row gets its own
                ' A01 instead of sharing one.
                str應付票據單號 = NumberMY(AdoConn1, "TBB162", "A01", Cdays, False)
                ' The column list is joined from three strings; the value list built below is
                ' matched to it by position, so both must keep the same order.
                Item = "A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
                Item &= "  ,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20"
                Item &= "  ,C21,C22,C23,C24,C25,C26,C27,C28,C29,C30"
                SQL = " insert into TBB162 (" & Item & ") values ("
                SQL = SQL & SqlInsert(str應付票據單號) & ","             'A01,    sd,'單號',char,20
                SQL = SQL & SqlInsert(str日期) & ","                     'C01,    sd,'開票日期',char,10
                ' Columns C03, C04, C08, A02 and C09 of the current TBB103AP row are copied into
                ' the new row; every other value is fixed or comes from the parameters.
                SQL = SQL & SqlInsert(da票據.Rows(i)("C03")) & ","       'C02,    sd,'兌現日期(到期日)',char,10
                SQL = SQL & SqlInsert(da票據.Rows(i)("C04")) & ","       'C03,    sd,'支票號碼',char,20
                SQL = SQL & SqlInsert("") & ","                          'C04,    sd,'領取單號',char,20
                SQL = SQL & SqlInsert("") & ","                          'C05,    sd,'領取日期',char,10
                SQL = SQL & SqlInsert("") & ","                          'C06,    sd,'質押日期',char,10
                SQL = SQL & SqlInsert("") & ","                          'C07,    sd,'付款單號',char,20
                ' The True flag is passed for the numeric values here: the amount, the C10 flag
                ' and the final field.
                SQL = SQL & SqlInsert(da票據.Rows(i)("C08"), True) & "," 'C08,    sd,'付款金額',float,0
                SQL = SQL & SqlInsert("") & ","                          'C09,    sd,'兌領單號',char,20
                SQL = SQL & SqlInsert("0", True) & ","                   'C10,    sd,'是否到期',char,1 1:是 0:否
                SQL = SQL & SqlInsert("E") & ","                         'C11,    sd,'付款方式',char,1
                SQL = SQL & SqlInsert(str開票銀行) & ","                    'C12,    sd,'開票銀行',char,10
                SQL = SQL & SqlInsert("") & ","                          'C13, 104sd,'出票人!!        ,char,50
                SQL = SQL & SqlInsert("") & ","                          'C14, 104sd,'發票人帳號!!    ,char,20
                SQL = SQL & SqlInsert(da票據.Rows(i)("A02")) & ","       'C16,100DAsd,'請款/來源單別,char,20
                SQL = SQL & SqlInsert("") & ","                          'C17,100DAsd,'請款/來源單號',char,20
                SQL = SQL & SqlInsert("") & ","                          'C18,100DAsd,'銀行代號',char,20
                ' Stores the batch-payment code from DB together with the payment number, so each
                ' row points back to the payment it came from.
                SQL = SQL & SqlInsert(DB.puACC_InCode_整批付款) & ","    'C19,100DAsd,'交易單號(整批=6090)',char,10
                SQL = SQL & SqlInsert(str付款單號) & ","                    'C20,100DAsd,'交易單號',char,20
                SQL = SQL & SqlInsert("S") & ","                         'C21,    sd,'狀況(空白:建檔中 A:開票中 S:正常  C:失效  D:作廢)',char,1
                ' Invariant culture keeps the "/" and ":" separators literal whatever the machine
                ' locale, giving a 19-character text.
                SQL = SQL & SqlInsert(Date.Now.ToString("yyyy/MM/dd hh:mm:ss", CultureInfo.InvariantCulture)) & ","                    'C22,    sd,'航覺資料_新增日期',char,19
                SQL = SQL & SqlInsert(Date.Now.ToString("yyyy/MM/dd hh:mm:ss", CultureInfo.InvariantCulture)) & ","                    'C23,    sd,'航覺資料_異動日期',char,19
                SQL = SQL & SqlInsert(PubLoginID) & ","                  'C24,    sd,'航覺資料_新增工號',char,20
                SQL = SQL & SqlInsert(PubLoginID) & ","                  'C25,    sd,'航覺資料_異動工號',char,20
                ' Example: payment "P001" with remark "note" gives "整批付款單號:P001 note"; an empty
                ' remark leaves a trailing space, and Strings.Left cuts the whole text at 250
                ' characters.
                Item = Strings.Left("整批付款單號:" + str付款單號 + Space(1) + stradd備註, 250)
                SQL = SQL & SqlInsert(Item) & ","                        'C26,    sd,'備註',char,250
                SQL = SQL & SqlInsert(da票據.Rows(i)("C09")) & ","                        'C27,    sd,'是否為特別名單"A”:不設限'
                SQL = SQL & SqlInsert(str據點代號) & ","                   'C28,  5sd,'據點代號',char,10
                SQL = SQL & SqlInsert("") & ","                          'C29,  5sd,'部門代號',char,10
                SQL = SQL & SqlInsert("") & ","                          'C30,    sd,'擴充欄位',char,10
                SQL = SQL & SqlInsert("0", True) & ")"                   'C31,    sd,'是否刪除',float,0
                ' Each row is executed as soon as it is built; rows already inserted before a
                ' later failure are not removed by this routine.
                DB.objCmd.CommandText = SQL
                DB.objCmd.ExecuteNonQuery()
            Next
            Return True
        Catch ex As Exception
            ' errMessage receives Err.Description, which holds the GetDataTable message when the
            ' error was raised above.
            errMessage = Err.Description
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Single-record variant: one row is built from the arguments alone, with no source table read,
    ''' and the new number is returned through ref應付票據單號.
    ''' </summary>
    Private Function fun_應付票據_SysTem(ByRef DB As ClassDB _
                                        , ByVal str來源單別 As String _
                                        , ByVal str來源單號 As String _
                                        , ByVal str開票日期 As String _
                                        , ByVal str支票兌現日 As String _
                                        , ByVal str據點代號 As String _
                                        , ByVal str開票銀行 As String _
                                        , ByVal str支票號碼 As String _
                                        , ByVal dec票據金額 As Double _
                                        , ByVal str備註 As String _
                                        , ByRef ref應付票據單號 As String _
                                        , ByRef errMessage As String _
                                        ) As Boolean
        ' Cleared first, so a caller sees an empty number whenever the function returns False.
        ref應付票據單號 = ""
        Dim SQL As String, str應付票據單號 As String, Item As String
        str應付票據單號 = ""
        Try
            ' Same numbering call as the batch routine, made once because only one row is written.
            str應付票據單號 = NumberMY(AdoConn1, "TBB162", "A01", Cdays, False)
            Item = "A01,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10"
            Item &= "  ,C11,C12,C13,C14,C15,C16,C17,C18,C19,C20"
            Item &= "  ,C21,C22,C23,C24,C25,C26,C27,C28,C29,C30"
            SQL = " insert into TBB162 (" & Item & ") values ("
            SQL = SQL & SqlInsert(str應付票據單號) & ","                        'A01,    sd,'單號',char,20
            SQL = SQL & SqlInsert(str開票日期) & ","                            'C01,    sd,'開票日期',char,10
            SQL = SQL & SqlInsert(str支票兌現日) & ","                          'C02,    sd,'兌現日期(到期日)',char,10
            SQL = SQL & SqlInsert(str支票兌現日) & ","                          'C03,    sd,'支票號碼',char,20
            SQL = SQL & SqlInsert("") & ","                                   'C04,    sd,'領取單號',char,20
            SQL = SQL & SqlInsert("") & ","                                   'C05,    sd,'領取日期',char,10
            SQL = SQL & SqlInsert("") & ","                                   'C06,    sd,'質押日期',char,10
            SQL = SQL & SqlInsert("") & ","                                   'C07,    sd,'付款單號',char,20
            ' The amount arrives as a Double and is converted to text before SqlInsert quotes it
            ' as a numeric value.
            SQL = SQL & SqlInsert(dec票據金額.ToString(), True) & ","         'C08,    sd,'付款金額',float,0
            SQL = SQL & SqlInsert("") & ","                                   'C09,    sd,'兌領單號',char,20
            SQL = SQL & SqlInsert("0", True) & ","                            'C10,    sd,'是否到期',char,1 1:是 0:否
            SQL = SQL & SqlInsert("E") & ","                                  'C11,    sd,'付款方式',char,1
            SQL = SQL & SqlInsert(str開票銀行) & ","                             'C12,    sd,'開票銀行',char,10
            SQL = SQL & SqlInsert("") & ","                                   'C13, 104sd,'出票人!!        ,char,50
            SQL = SQL & SqlInsert("") & ","                                   'C14, 104sd,'發票人帳號!!    ,char,20
            SQL = SQL & SqlInsert(str支票號碼) & ","                             'C15,    sd,'領取人',char,20
            SQL = SQL & SqlInsert("") & ","                                   'C16,100DAsd,'請款/來源單別,char,20
            SQL = SQL & SqlInsert("") & ","                                   'C17,100DAsd,'請款/來源單號',char,20
            SQL = SQL & SqlInsert(str來源單別) & ","                             'C18,100DAsd,'銀行代號',char,20
            SQL = SQL & SqlInsert(str來源單號) & ","                             'C19,100DAsd,'交易單號(整批=6090)',char,10
            SQL = SQL & SqlInsert("S") & ","                                  'C21,    sd,'狀況(空白:建檔中 A:開票中 S:正常  C:失效  D:作廢)',char,1
            SQL = SQL & SqlInsert(Date.Now.ToString("yyyy/MM/dd hh:mm:ss", CultureInfo.InvariantCulture)) & "," 'C22,sd,'航覺資料_新增日期',char,19
            SQL = SQL & SqlInsert(Date.Now.ToString("yyyy/MM/dd hh:mm:ss", CultureInfo.InvariantCulture)) & "," 'C23,sd,'航覺資料_異動日期',char,19
            SQL = SQL & SqlInsert(PubLoginID) & ","                           'C24,    sd,'航覺資料_新增工號',char,20
            SQL = SQL & SqlInsert(PubLoginID) & ","                           'C25,    sd,'航覺資料_異動工號',char,20
            SQL = SQL & SqlInsert(str備註) & ","                              'C26,    sd,'備註',char,250
            ' C27 is fixed at "A" here, whereas the batch routine copies that value from its
            ' source row.
            SQL = SQL & SqlInsert("A") & ","                                  'C27,    sd,'是否為特別名單"A”:不設限'
            SQL = SQL & SqlInsert(str據點代號) & ","                            'C28,  5sd,'據點代號',char,10
            SQL = SQL & SqlInsert("") & ","                                   'C29,  5sd,'部門代號',char,10
            SQL = SQL & SqlInsert("") & ","                                   'C30,    sd,'擴充欄位',char,10
            SQL = SQL & SqlInsert("0", True) & ")"                            'C31,    sd,'是否刪除',float,0
            DB.objCmd.CommandText = SQL
            DB.objCmd.ExecuteNonQuery()
            ' Assigned only after ExecuteNonQuery returns, so the number is handed back only for a
            ' row that was actually written.
            ref應付票據單號 = str應付票據單號
            Return True
        Catch ex As Exception
            ' Any exception, whether from NumberMY or from the insert, ends here and the function
            ' returns False.
            errMessage = Err.Description
            Return False
        End Try
    End Function

End Module
