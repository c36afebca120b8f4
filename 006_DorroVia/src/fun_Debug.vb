''' <summary>
''' Looks for the first TBB014 or TBB016 row whose values disagree with C04 of its linked TBB012
''' row. The table is chosen by the calling form's name, and the query runs through
''' Fun_Days.Fun_GetData on AdoConn1.
''' </summary>
Module fun_Debug

    Public Inck As Boolean = False
    Public Reck As Boolean = False

    Function iteminckX(ByVal byformName As String, ByVal byA01 As String, ByRef msgx As String, ByVal val1 As String) As Boolean
        If byA01.Trim = "" Then Return True
        Try

            Dim str別 = ""
            ' The two frmItemReceived forms compare a.C04+a.C12+a.C13 against TBB012 rows with C10
            ' 'I'. Every other form compares TBB016.C03 against rows with C10 'R'. Both checks are
            ' limited to a fixed A01 range.
            If byformName = "frmItemReceived" Or byformName = "frmItemReceived2" Then
                str別 = " select TOP 1 a.A01 From TBB014 a inner join TBB012 b on a.A01 =b.C11 where b.C10='I' "
                str別 = str別 + " and a.A01 between '201407000001' and '201408999999' and (a.C04+a.C12+a.C13) <> b.C04"
            Else
                str別 = " select TOP 1 a.A01 From TBB016 a inner join TBB012 b on a.A01 =b.C11 where b.C10='R' "
                str別 = str別 + " and a.A01 between '201407000001' and '201408999999' and a.C03 <> b.C04"
            End If

            Dim str99 = ""
            str99 = Fun_Days.Fun_GetData(AdoConn1, str別, False)
            ' A matching A01 is passed back in msgx, but the result is True whether or not a row
            ' is found. False comes only from an exception, with its description in msgx.
            If str99.Trim <> "" Then
                msgx = str99
                Return True
            End If

        Catch ex As Exception
            msgx = Err.Description
            Return False
        End Try
        Return True
    End Function

End Module
