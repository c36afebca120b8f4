Partial Module Fun_Days
    '報價單預設幾日後到期 (ini fang/TBB009Q_day, fang/TBB009QN_day for the foreign quotation)
    Public Pub_TBB009Q_day As String = ""
    Public Pub_TBB009QN_day As String = ""
End Module
