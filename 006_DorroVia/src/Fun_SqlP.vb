''' <summary>Statements with their values handed over as OLE DB parameters (?), for the SQL the added pieces write.</summary>
Module Fun_SqlP
    Private Sub SetP(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal v() As Object)
        DB.objCmd.Parameters.Clear()
        DB.objCmd.CommandText = sql
        For Each x As Object In v
            DB.objCmd.Parameters.AddWithValue("?", If(x, DBNull.Value))
        Next
    End Sub
    ''' <summary>Runs sql inside whatever transaction DB holds; returns the rows touched.</summary>
    Public Function SqlExecP(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal ParamArray v() As Object) As Integer
        Try
            SetP(DB, sql, v)
            Return DB.objCmd.ExecuteNonQuery()
        Finally
            DB.objCmd.Parameters.Clear()
        End Try
    End Function
    Public Function SqlTableP(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal ParamArray v() As Object) As DataTable
        Dim dt As New DataTable
        Try
            SetP(DB, sql, v)
            DB.objAdapt.SelectCommand = DB.objCmd
            DB.objAdapt.Fill(dt)
        Finally
            DB.objCmd.Parameters.Clear()
        End Try
        Return dt
    End Function
    Public Function SqlValueP(ByRef DB As EZTSlogic.ClassDB, ByVal sql As String, ByVal ParamArray v() As Object) As String
        Dim dt As DataTable = SqlTableP(DB, sql, v)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0) & "")
    End Function
End Module
