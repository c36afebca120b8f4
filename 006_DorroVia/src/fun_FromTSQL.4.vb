' Two private functions turn a one-letter code read from Fun_Days into a symmetric day window,
' writing the negative lower offset and the positive upper offset into ByRef integers. Each one
' first sets ±30 and then overrides it in a Select Case on the code. Both return True once the
' Select completes, and return False only if reading the code throws.
Partial Module fun_FromTSQL
    Private Function fun_庫存預設_PuC888(ByVal by_設定 As String, ByRef intLday As Integer, ByRef intRday As Integer) As Boolean
        ' These defaults are set before the Try, so the caller still gets -30/30 when False is
        ' returned.
        intLday = -30
        intRday = 30
        Try
            Select Case Fun_Days.PuC888
                ' Codes C and J both give ±90.
                Case "C"
                    intLday = -90
                    intRday = 90
                Case "D"
                    intLday = -1
                    intRday = 1
                Case "E"
                    intLday = -2
                    intRday = 2
                Case "F"
                    intLday = -3
                    intRday = 3
                Case "B"
                    intLday = -5
                    intRday = 5
                Case "G"
                    intLday = -10
                    intRday = 10
                Case "H"
                    intLday = -30
                    intRday = 30
                Case "I"
                    intLday = -60
                    intRday = 60
                Case "J"
                    intLday = -90
                    intRday = 90
                ' Any letter not listed falls back to ±30, the same as H.
                Case Else
                    intLday = -30
                    intRday = 30
            End Select

        Catch ex As Exception
            Return False
        End Try
        Return True


    End Function

    Private Function fun_銷售預設_PuC839(ByVal by_設定 As String, ByRef intLday As Integer, ByRef intRday As Integer) As Boolean
        intLday = -30
        intRday = 30
        Try
            Select Case Fun_Days.PuC839
                Case "C"
                    intLday = -90
                    intRday = 90
                Case "D"
                    intLday = -1
                    intRday = 1
                Case "E"
                    intLday = -2
                    intRday = 2
                Case "F"
                    intLday = -3
                    intRday = 3
                Case "B"
                    intLday = -5
                    intRday = 5
                Case "G"
                    intLday = -10
                    intRday = 10
                Case "H"
                    intLday = -30
                    intRday = 30
                Case Else
                    intLday = -30
                    intRday = 30
            End Select

        Catch ex As Exception
            Return False
        End Try
        Return True


    End Function
End Module
