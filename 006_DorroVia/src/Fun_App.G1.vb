Imports System.IO
Partial Module Fun_App
    Public Pub_TestMode As Boolean = True            '試用模式: hisys.dll turns it off at the start
    Public Pub_Ver As String = "單機版"              'name of the Access edition in the messages about moving to the enterprise edition
    Public Pub_access_havedata As Boolean = False    'the Access database holds sales, customers or items (frmMain.access_havedata)
    Public Pub_use_barcode As Boolean = False        '使用條碼掃描輸入
    Public pub_size_color As Boolean = False         '使用尺寸色碼
    Public Pub_USE_XYZ012 As Boolean = False, Pub_USE_XYZ013 As Boolean = False     'paid modules XYZ012/XYZ013 in use
    Public XYZ012_SHOWMSG As Boolean = True, XYZ013_SHOWMSG As Boolean = True        'their messages shown
    Public Pub_PAY00002 As Boolean = False           'a card payment (00002) checks CheckBoxPAY1 (整批收款)
    Public pub_add1 As Boolean, pub_edit1 As Boolean, pub_del1 As Boolean, pub_qry1 As Boolean, pub_exe1 As Boolean   'rights EZ_POWER gives the open screen
    Public Ck_C22 As Boolean = False                 'TBB010_C22 has passed once

    '--- SQL with OLE DB ? parameters, taken in order ---
    Private Sub SqlP_Set(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal values() As Object)
        DB.objCmd.CommandText = sql
        DB.objCmd.Parameters.Clear()
        For i As Integer = 0 To values.Length - 1
            DB.objCmd.Parameters.AddWithValue("p" & i, If(values(i), ""))
        Next
    End Sub
    ''' <summary>The rows of sql.</summary>
    Public Function SqlP_Table(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Try
            SqlP_Set(DB, sql, values)
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dt)
        Finally
            DB.objCmd.Parameters.Clear()
        End Try
        Return dt
    End Function
    ''' <summary>First column of the first row of sql, "" for none.</summary>
    Public Function SqlP_Get(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal ParamArray values() As Object) As String
        Dim dt As DataTable = SqlP_Table(DB, sql, values)
        Return If(dt.Rows.Count = 0, "", (dt.Rows(0)(0) & "").Trim)
    End Function
    ''' <summary>Runs sql; the rows touched.</summary>
    Public Function SqlP_Exec(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Try
            SqlP_Set(DB, sql, values)
            Return DB.objCmd.ExecuteNonQuery()
        Finally
            DB.objCmd.Parameters.Clear()
        End Try
    End Function

    ''' <summary>A number as SQL text rounded to n decimals; not numeric gives 0.</summary>
    Public Function Sqlnume_9Q(ByVal value As Object, ByVal n As Integer) As String
        Return SqlInsert(FRd_9Q(value, n).ToString(Globalization.CultureInfo.InvariantCulture), True)
    End Function

    ''' <summary>A search keyword is either empty (all rows) or at least 2 characters.</summary>
    Public Function chk_PW_W(ByVal txt As Control) As Boolean
        Dim s As String = txt.Text.Trim
        Return s = "" OrElse s.Length >= 2
    End Function

    ''' <summary>Name (TBA007.C02) of employee id.</summary>
    Public Function GetEmpIDName(ByVal id As String) As String
        If id.Trim = "" Then Return ""
        Return SqlP_Get(Fun_Days.AdoConn1, "select C02 from TBA007 where A01=?", id.Trim)
    End Function
    ''' <summary>Name (TBA106.C01) of warehouse id.</summary>
    Public Function get_house_name(ByVal id As String) As String
        Return SqlP_Get(Fun_Days.AdoConn1, "select C01 from TBA106 where A01=?", id.Trim)
    End Function
    ''' <summary>Name (TBA140.C01) of account code.</summary>
    Public Function get_會計科目名稱(ByRef DB As EZTSlogic.ClassDB, ByVal code As String) As String
        Return SqlP_Get(DB, "select C01 from TBA140 where A01=?", code.Trim)
    End Function

    ''' <summary>True when picture dest already holds the same file as src, so nothing need be copied.</summary>
    Public Function fun_ImgCh(ByVal src As String, ByVal dest As String) As Boolean
        Try
            If src.Trim = "" OrElse Not File.Exists(src) OrElse Not File.Exists(dest) Then Return False
            If String.Equals(Path.GetFullPath(src), Path.GetFullPath(dest), StringComparison.OrdinalIgnoreCase) Then Return True
            Dim a As Byte() = File.ReadAllBytes(src), b As Byte() = File.ReadAllBytes(dest)
            Return a.Length = b.Length AndAlso a.SequenceEqual(b)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Service lines with no quantity (C22 0 or blank) count 1, in dt and in TBB010/TBB010L.
    ''' rResult is "OK" when done, else the error.
    ''' </summary>
    Public Function TBB010_C22(ByRef dt As DataTable, ByRef rResult As String, ByRef DB As EZTSlogic.ClassDB) As Boolean
        Try
            If dt IsNot Nothing AndAlso dt.Columns.Contains("C22") Then
                For Each r As DataRow In dt.Rows
                    If r.RowState <> DataRowState.Deleted AndAlso CDBL_X(r("C22")) = 0 Then r("C22") = 1
                Next
            End If
            For Each tb As String In {"TBB010", "TBB010L"}
                Exec_SqlMSAC(DB, "update " & tb & " set C22=1 where " & Ft_IIF_Isnull("C22", "0") & "=0")
            Next
            rResult = "OK"
            Return True
        Catch ex As Exception
            rResult = ex.Message
            Return False
        End Try
    End Function
End Module
