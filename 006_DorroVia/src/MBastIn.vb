Imports System.IO
Imports System.Drawing.Imaging
''' <summary>The program's icon, its screen texts by code, and item pictures kept on the server (ImageTable).</summary>
Module MBastIn
    Private _icon As Icon
    ''' <summary>The icon of the program's own file, for every form.</summary>
    Public Function AppFromIcon() As Icon
        If _icon Is Nothing Then
            Try
                _icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
            Catch ex As Exception
                _icon = SystemIcons.Application
            End Try
        End If
        Return _icon
    End Function

    ''' <summary>The text of code in the [LANGUAGE] section of the program's ini file, else def.</summary>
    Public Function LanguageText(ByVal code As String, Optional ByVal def As String = "") As String
        Dim s As Object = def
        ini_rw("LANGUAGE", code, s)
        Return s & ""
    End Function
    ''' <summary>The title of a screen by its code.</summary>
    Public Function LanguageTextX(ByVal formID As String) As String
        Return LanguageText(formID, formID)
    End Function
    ''' <summary>Column list of a table, comma-separated in the table's order.</summary>
    Public Function LangTBHand(ByVal tb As String) As String
        Dim dt As DataTable = Fun_Days.AdoConn1.GetDataTable("select * from " & tb & " where 1=0", "")
        Return String.Join(",", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
    End Function

    ''' <summary>Saves src as a JPEG no wider or higher than 800 pixels at dst; True when done.</summary>
    Public Function fun_ImageZip(ByVal src As String, ByVal dst As String, ByVal bolOver As Boolean) As Boolean
        Try
            If File.Exists(dst) AndAlso Not bolOver Then Return False
            Using img As Image = Image.FromFile(src)
                Dim k As Double = Math.Min(1, 800 / Math.Max(img.Width, img.Height))
                Using b As New Bitmap(img, Math.Max(1, CInt(img.Width * k)), Math.Max(1, CInt(img.Height * k)))
                    b.Save(dst, ImageFormat.Jpeg)
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>Stores file src as picture (type, name) in the server's ImageTable and copies it to dst.</summary>
    Public Function fun_fileUp(ByVal type As String, ByVal name As String, ByVal src As String, ByVal dst As String) As Boolean
        Try
            Dim DB As EZTSlogic.ClassDB = Fun_Days.AdoConn1
            DB.objCmd.Parameters.Clear()
            DB.objCmd.CommandText = "delete from ImageTable where A01=? and A02=?; insert into ImageTable(A01,A02,C01,C03,C04) values(?,?,getdate(),?,?)"
            For Each v As Object In {type, name, type, name, Fun_Days.PubMS_SysKEY, File.ReadAllBytes(src)}
                DB.objCmd.Parameters.AddWithValue("p", v)
            Next
            DB.objCmd.ExecuteNonQuery()
            DB.objCmd.Parameters.Clear()
            If Not String.Equals(src, dst, StringComparison.OrdinalIgnoreCase) Then File.Copy(src, dst, True)
            Return True
        Catch ex As Exception
            Fun_Days.AdoConn1.objCmd?.Parameters.Clear()
            Return False
        End Try
    End Function
End Module
