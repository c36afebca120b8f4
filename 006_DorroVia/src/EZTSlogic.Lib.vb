Imports System.Text
Imports DorroVia
Namespace Global.EZTSlogic
    ''' <summary>Checks shared by the screens: codes, closed months, printing, line wrapping.</summary>
    Public Class Bfun
        ''' <summary>True once no job of document name is left in the print queue (no queue to ask: True).</summary>
        Public Function CheckPrintQueue(ByVal name As String) As Boolean
            Try
                Using q As New System.Management.ManagementObjectSearcher("SELECT Document FROM Win32_PrintJob")
                    For Each j As System.Management.ManagementObject In q.Get()
                        If (j("Document") & "").Contains(name) Then Return False
                    Next
                End Using
            Catch ex As Exception
            End Try
            Return True
        End Function
        ''' <summary>A code may hold no quote, space or wildcard; False with the reason in msg.</summary>
        Public Function ChackData_KeyID_IsItLegal(ByVal data As String, ByVal colName As String, ByVal C153 As String, ByRef msg As String) As Boolean
            If data.IndexOfAny("'"" %*?&".ToCharArray) < 0 Then Return True
            msg = Fun_frmAuto.fw("「" & colName & "」不可含有 ' "" 空白 % * ? &")
            Return False
        End Function
        ''' <summary>False when sDate falls in a month already posted (TBB158), with the reason in err.</summary>
        Public Function CheckCloseDate(ByRef DB As ClassDB, ByVal wh As String, ByVal sDate As String, ByVal C153 As String, ByRef err As String, Optional ByVal errHandFlag As String = "") As Boolean
            Dim closed As String = Fun_Days.Fun_GetData(DB, "select max(A01) from TBB158", False).Trim
            If closed = "" OrElse Left(sDate, 7) > closed Then Return True
            err = Fun_frmAuto.fw("已過帳年月:") & closed & errHandFlag
            Return False
        End Function
        ''' <summary>text cut into lines of colLen characters, each line after the first led by leftSpace spaces.</summary>
        Public Function fun_FlagNewline_V(ByVal text As String, ByVal colLen As Integer, ByVal leftSpace As Integer) As String
            If colLen <= 0 OrElse text.Length <= colLen Then Return text
            Dim sb As New StringBuilder(text.Substring(0, colLen))
            For i As Integer = colLen To text.Length - 1 Step colLen
                sb.Append(vbCrLf & Space(leftSpace) & text.Substring(i, Math.Min(colLen, text.Length - i)))
            Next
            Return sb.ToString
        End Function
    End Class

    ''' <summary>Text forms: simplified Chinese and half-width characters; stock at a day.</summary>
    Public Class Bislogic
        Public Function pu_twcn(ByVal text As String) As String
            Try
                Return StrConv(text, VbStrConv.SimplifiedChinese, 2052)
            Catch ex As Exception
                Return text
            End Try
        End Function
        ''' <summary>Full-width letters, digits and signs made half-width.</summary>
        Public Function pu_codingUnite(ByVal text As String) As String
            Return (text & "").Normalize(NormalizationForm.FormKC)
        End Function
        ''' <summary>
        ''' Work table tb: stock (C01) per item (A01) of warehouse wh at the end of day, being the
        ''' stock now less the movements (TBB005GS.C01 dated C02) after that day. Its name comes back in rTable.
        ''' </summary>
        Public Function fun_stockDayStop(ByRef DB As ClassDB, ByVal day As String, ByVal wh As String, ByVal tb As String, ByRef rTable As String) As Boolean
            Try
                rTable = MLogin.Ft_Tb(tb)
                Fun_Days.Exec_SqlMSAC(DB, String.Format("select a.A01,a.C01-" & MLogin.Ft_IIF_Isnull("b.C01", "0") & " as C01 into {0} from " &
                    MLogin.Ft_TBB5_A01C01(wh) & " a left join (select A01,sum(C01) as C01 from TBB005GS where C02>{1}{2} group by A01) b on a.A01=b.A01",
                    rTable, Fun_Days.SqlInsert(day), If(wh = "", "", " and A03=" & Fun_Days.SqlInsert(wh))))
                Return True
            Catch ex As Exception
                rTable = ex.Message
                Return False
            End Try
        End Function
    End Class

    ''' <summary>Item pictures kept on the server (ImageTable A01 type, A02 name, C04 bytes).</summary>
    Public Class BImages
        ''' <summary>Writes picture (A01, A02) to path\Image\A02; rFile gets the file, or the error.</summary>
        Public Function fun_fileDown(ByRef DB As ClassDB, ByVal path As String, ByVal A01 As Object, ByVal A02 As Object, ByRef rFile As String) As Boolean
            Try
                DB.objCmd.CommandText = String.Format("select C04 from ImageTable where A01={0} and A02={1}", Fun_Days.SqlInsert(A01), Fun_Days.SqlInsert(A02))
                Dim b As Object = DB.objCmd.ExecuteScalar()
                rFile = IO.Path.Combine(path, "Image", Trim(A02 & ""))
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(rFile))
                If TypeOf b Is Byte() Then IO.File.WriteAllBytes(rFile, CType(b, Byte()))
                Return True
            Catch ex As Exception
                rFile = ex.Message
                Return False
            End Try
        End Function
    End Class
End Namespace
