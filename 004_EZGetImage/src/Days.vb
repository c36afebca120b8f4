' Holds process-wide connection settings and syncs a local Image folder with rows of ImageTable.
' Main calls fun_fileDown, which reads a key from the registry and finds the company account and
' last download time. It then lists the image rows changed since then, stamps a start time, and
' rewrites each local file whose size differs by reading the blob in chunks. Finally it copies the
' start time into the last download time. OpenDB sets the credential globals before building a
' ClassDB, whose constructor reads them, so that order must be kept.
Imports System.Math
Imports System.IO
Imports System.Data.SqlClient

Module Days

    ''' <summary>
    ''' Credential and server globals read by the ClassDB constructor; the _SER set serves type 1
    ''' connections and the plain set serves every other type.
    ''' </summary>
    Public PuUID As String, PuUID_SER As String
    Public PuPWD As String, PuPWD_SER As String
    Public PuDataBase As String, PuDataBase_SER As String
    Public PuServer As String, puPuServer_SER As String
    Public puMyINTName_MSSQL As String = "hiSys.dll"
    Public PuC153 As String = "B"
    Public PubSysTWCN As String = "TW"

    Public Const PubTW As String = "TW"
    Public Const PubCN As String = "CN"

    Public strNewLine As String = Chr(13) & Chr(10)
    Public PubMS_SysKEY As String = ""
    Public PubMS_SerNumber As String = ""
    Public PubMS_ProId As String = ""
    Public PubMSCompUser As String = ""

    ''' <summary>
    ''' ApppathImage ends with a backslash and Apppath does not; both are fixed when the module is
    ''' first used.
    ''' </summary>
    Public ApppathImage As String = Application.StartupPath & "\Image\"
    Public Apppath As String = Application.StartupPath

    ''' <summary>
    ''' fun_fileDown catches its own exceptions, so False comes only from an exception that escapes
    ''' that call.
    ''' </summary>
    Function Main(ByRef refAdoSer As ClassDB, ByRef refAodConn1 As ClassDB, ByVal byfileName As String, ByVal byUporDown As Boolean) As Boolean
        Dim ByTempS1 As String
        Dim BoolErrorL As Boolean = True
        Try
            Call fun_fileDown(refAdoSer, refAodConn1, "A", byfileName)
        Catch ex As Exception
            BoolErrorL = False
        End Try
        Return (BoolErrorL)
    End Function

    ''' <summary>
    ''' refAodConn1 is the local database holding TBA021 and ImageTable, and refAdoSer holds the
    ''' authorisation table. Both must already be open, because commands run on their objCmd without
    ''' opening it. The function returns True even when a step fails partway.
    ''' </summary>
    Private Function fun_fileDown(ByRef refAdoSer As ClassDB, ByRef refAodConn1 As ClassDB, ByVal byType As String, ByVal byfileName As String) As Boolean
        Dim i As Integer, ByTempS1 As String, ByTempSnameUp As String, ByTempSnameDown As String, ByFileEXT As String

        Dim dataTable As DataTable = New DataTable, StrImageField As String = "C04", StrSQLwhere As String
        Dim StrImage As String = "ImageTable", g_intPiece As Integer = 131072, _OrgDate As String = ""

        Dim EXStrSQLwhere As String
        Try
            '---
            PubMS_SysKEY = FunPOut(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Ralsalio\EZtool", "MSKey", Nothing))
            ' The key comes from a registry string that FunPOut turns from character codes into
            ' text. With no key set, nothing is downloaded.
            If CStr(PubMS_SysKEY).Trim = "" Then Return True

            '---
            ByTempS1 = " select * from TBA021 "
            ' Only the first row's C07 is taken as the company account; if TBA021 is empty,
            ' PubMSCompUser keeps its earlier value.
            refAodConn1.objCmd.CommandText = ByTempS1
            refAodConn1.objAdapt.SelectCommand = refAodConn1.objCmd
            refAodConn1.objAdapt.Fill(dataTable)
            If dataTable.Rows.Count > 0 Then
                PubMSCompUser = dataTable.Rows(0).Item("C07")
            End If
            ' Clear and Reset drop both the rows and the columns, so the same DataTable can be
            ' refilled with the ImageTable listing of a different shape.
            dataTable.Clear()
            dataTable.Reset()
            '---
            ByTempS1 = " select CONVERT(varchar(100), 最後下載日, 121)"
            ByTempS1 = ByTempS1 & " from cardhome.dbo.EZ授權電腦 where 最後下載日 <=getdate()"
            ByTempS1 = ByTempS1 & " and 企業帳號={0} and 系統ID={1} and 有效='Y'"
            ByTempS1 = String.Format(ByTempS1, SqlInsert(PubMSCompUser, False), SqlInsert(PubMS_SysKEY, False))
            refAdoSer.objCmd.CommandText = ByTempS1
            ' Style 121 formats the time as year-month-day hour:minute:second.millisecond, so the
            ' string sorts in date order against C01, which is converted the same way below.
            _OrgDate = refAdoSer.objCmd.ExecuteScalar

            ' Rows whose C03 equals this computer's key are excluded. size is the blob length in
            ' bytes, or 0 when C04 is null.
            ByTempS1 = "select A01,A02,C01,isnull(DATALENGTH(C04),0) as size from ImageTable where CONVERT(varchar(100), C01, 121)>={0} and C03<>{1}"
            ByTempS1 = String.Format(ByTempS1, SqlInsert(_OrgDate, False), SqlInsert(PubMS_SysKEY, False))
            refAodConn1.objCmd.CommandText = ByTempS1
            refAodConn1.objAdapt.SelectCommand = refAodConn1.objCmd
            refAodConn1.objAdapt.Fill(dataTable)

            '---
            ByTempS1 = " Update a Set a.開始下載日=getdate() From cardhome.dbo.EZ授權電腦 a"
            ByTempS1 = ByTempS1 & " where a.企業帳號={0} and a.系統ID={1} and a.有效='Y'"
            ByTempS1 = String.Format(ByTempS1, SqlInsert(PubMSCompUser, False), SqlInsert(PubMS_SysKEY, False))
            ' The start time is stamped before the loop and copied into 最後下載日 only after it. If
            ' anything throws midway, the last download time stays unchanged and the next run
            ' lists the same rows again.
            refAdoSer.objCmd.CommandText = ByTempS1
            refAdoSer.objCmd.ExecuteNonQuery()


            For i = 0 To dataTable.Rows.Count - 1
                Dim BY_byteArray As Byte()
                Dim reader As SqlDataReader
                Dim g_dblSize As Integer
                Dim g_dblSize1 As Integer
                Dim L_FileByte As Byte()
                Dim EXByte1 As Object

                Dim InsertInto As FileStream
                Dim BooIntOK As Boolean
                Dim MyI As Integer = -1

                BooIntOK = False
                ' CDBL_X gives 0 for non-numeric values, and the Double result is stored as an
                ' Integer.
                g_dblSize = CDBL_X(dataTable.Rows(i).Item("size"))

                ' A02 names the file. New content is written to a copy with Down appended and
                ' swapped in only after the whole blob has been read.
                ByTempSnameDown = Application.StartupPath & "\Image\" & Trim(dataTable.Rows(i).Item("A02")) & "Down"
                ByTempSnameUp = Application.StartupPath & "\Image\" & Trim(dataTable.Rows(i).Item("A02"))

                ' Rows whose name resolves outside the Image folder, such as an A02 of ..\x, are
                ' skipped.
                If Not IsInsideFolder(Application.StartupPath & "\Image\", ByTempSnameUp) OrElse Not IsInsideFolder(Application.StartupPath & "\Image\", ByTempSnameDown) Then
                    Continue For
                End If

                ' MyI stays -1 when the file is absent, so a missing file never matches any size,
                ' not even 0. Clearing IsReadOnly lets the file be replaced later.
                If My.Computer.FileSystem.FileExists(ByTempSnameUp) Then
                    Dim rsChunkClienSize = My.Computer.FileSystem.GetFileInfo(ByTempSnameUp) '判斷大小，用Length取得大小
                    MyI = rsChunkClienSize.Length
                    rsChunkClienSize.IsReadOnly = False
                End If

                ' Only sizes are compared, not content. A row of 300000 bytes against a local file
                ' of 300000 bytes is skipped; against 299999 bytes, or no file, it is downloaded
                ' again.
                If g_dblSize <> MyI Then
                    If My.Computer.FileSystem.FileExists(ByTempSnameDown) Then
                        Dim FileVar As New System.IO.FileInfo(ByTempSnameDown)
                        FileVar.Attributes = System.IO.FileAttributes.Normal
                        My.Computer.FileSystem.DeleteFile(ByTempSnameDown)
                    End If

                    EXStrSQLwhere = " A01={0} and A02={1}"
                    EXStrSQLwhere = String.Format(EXStrSQLwhere, SqlInsert(dataTable.Rows(i).Item("A01"), False), SqlInsert(dataTable.Rows(i).Item("A02"), False))
                    ' The blob length is read again for this A01 and A02, so the loop uses the
                    ' current size rather than the listed one.
                    ByTempS1 = "SELECT DATALENGTH(" & StrImageField & ") FROM " & StrImage & " WHERE " & EXStrSQLwhere
                    refAodConn1.objCmd.CommandText = ByTempS1
                    EXByte1 = refAodConn1.objCmd.ExecuteScalar()
                    If Not EXByte1 Is Nothing AndAlso Not (EXByte1 Is DBNull.Value) Then
                        g_dblSize1 = CType(EXByte1, Integer)

                        ' TEXTPTR and READTEXT read one slice of the image column. {0} and {1}
                        ' stay as placeholders for the offset and length, which are filled in on
                        ' each pass.
                        StrSQLwhere = "DECLARE @ptrval varbinary(16) SELECT @ptrval = TEXTPTR(" & StrImageField & ") FROM " & StrImage & " WHERE " & EXStrSQLwhere & " READTEXT " & StrImage & "." & StrImageField & " @ptrval {0} {1}"

                        Dim intOffset, intChunkSize As Integer
                        intOffset = 0

                        InsertInto = New FileStream(ByTempSnameDown, FileMode.Create)
                        ' Loop through the image reading pieces up to g_intPiece bytes at a time.
                        Do While intOffset < g_dblSize1
                            ' Every chunk is g_intPiece bytes except the last. A 300000-byte blob
                            ' is read as 131072 bytes at 0, 131072 at 131072, then 37856 at
                            ' 262144.
                            intChunkSize = CInt(IIf(g_dblSize1 - intOffset >= g_intPiece, g_intPiece, g_dblSize1 - intOffset))
                            refAodConn1.objCmd.CommandText = String.Format(StrSQLwhere, intOffset, intChunkSize)
                            ' Reading Text Or Image using READTEXT
                            L_FileByte = CType(refAodConn1.objCmd.ExecuteScalar, Byte())
                            ' Slices are appended in order, so the file reaches g_dblSize1 bytes
                            ' when each READTEXT returns the length it asked for.
                            InsertInto.Write(L_FileByte, 0, L_FileByte.Length)
                            intOffset = intOffset + intChunkSize
                        Loop
                        InsertInto.Close()
                    End If
                    ' The existing file's attributes are reset so CopyFile with overwrite can
                    ' replace it; the Down file is deleted afterwards.
                    If My.Computer.FileSystem.FileExists(ByTempSnameUp) Then
                        Dim FileVar As New System.IO.FileInfo(ByTempSnameUp)
                        FileVar.Attributes = System.IO.FileAttributes.Normal
                    End If
                    My.Computer.FileSystem.CopyFile(ByTempSnameDown, ByTempSnameUp, True)
                    My.Computer.FileSystem.DeleteFile(ByTempSnameDown)
                End If
            Next

            '---
            ByTempS1 = " Update a Set a.最後下載日=a.開始下載日 From cardhome.dbo.EZ授權電腦 a"
            ByTempS1 = ByTempS1 & " where a.企業帳號={0} and a.系統ID={1} and a.有效='Y'"
            ByTempS1 = String.Format(ByTempS1, SqlInsert(PubMSCompUser, False), SqlInsert(PubMS_SysKEY, False))
            refAdoSer.objCmd.CommandText = ByTempS1
            refAdoSer.objCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Return True
    End Function

    ''' <summary>
    ''' GetFullPath resolves .. segments in both paths. The base gets a trailing separator so that a
    ''' sibling folder such as Image2 does not match Image. Any path that GetFullPath rejects counts
    ''' as outside.
    ''' </summary>
    Private Function IsInsideFolder(ByVal rBase As String, ByVal rPath As String) As Boolean
        Try
            Dim fullBase As String = Path.GetFullPath(rBase)
            If Not fullBase.EndsWith(Path.DirectorySeparatorChar.ToString()) Then fullBase = fullBase & Path.DirectorySeparatorChar
            Return Path.GetFullPath(rPath).StartsWith(fullBase, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes 0x, then two lowercase hex digits for each of the first Length bytes; bytes 255 and 1
    ''' with Length 2 give 0xff01.
    ''' </summary>
    Public Function ByteArrayToHexString(ByVal bytearray() As Byte, ByVal Length As Integer) As String
        Dim result As New System.Text.StringBuilder("0x")

        For i As Integer = 0 To Length - 1
            result.Append(String.Format("{0:x2}", bytearray(i)))
        Next

        Return result.ToString
    End Function
    ''' <summary>
    ''' Text mode trims the value, turns each single quote into a space, and wraps it in quotes, so
    ''' O'Neil becomes 'O Neil'. Numeric mode returns the number unquoted, or 0 for non-numeric
    ''' input.
    ''' </summary>
    Function SqlInsert(ByVal cRValue As String, ByVal BooIsnumeric As Boolean) '傳出混後資料ChangeData與條件資料(Isnumeric=true條件數值,否則是文字)
        Dim retStr As String
        If BooIsnumeric = True Then
            If IsNumeric(Trim(cRValue)) = True Then
                retStr = CDbl(Trim(cRValue)) '本會小數問題
            Else
                retStr = 0
            End If
        Else
            cRValue = Replace(Trim(cRValue), "'", " ")
            retStr = "'" & Trim(cRValue) & "'"
        End If
        Return retStr
    End Function
    ''' <summary>
    ''' Reads the key through the Win32 GetPrivateProfileString into a 512-character buffer and
    ''' keeps only as many characters as it reports. A missing key gives an empty string.
    ''' </summary>
    Public Function Ini_Key_get(ByVal cFile As String, ByVal cSection As String, ByVal cKeyName As String) As String
        Dim tmpStr As String 'cSection = Section  filename='c:\win\win.ini'
        Dim lgth As UInteger
        Dim nSize As UInteger = Convert.ToUInt32(512)
        tmpStr = Space(512)

        lgth = GetPrivateProfileString(cSection, cKeyName, "", tmpStr, nSize, cFile) 'u可省略類別宣告
        If Int(lgth.ToString) > 0 Then
            Return Left(tmpStr, Int(lgth.ToString))
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Turns a comma-separated list of character codes into text one code at a time, so 72,105
    ''' gives Hi. The literal value space gives an empty string.
    ''' </summary>
    Function FunPOut(ByVal strTemp) As String
        Dim whereLoop As Object : FunPOut = "" : If strTemp = "space" Then Exit Function

        whereLoop = Split(strTemp, ",")
        For DO_X As Double = 0 To UBound(whereLoop)
            FunPOut = FunPOut & Chr(whereLoop(DO_X))
        Next

    End Function
    ''' <summary>
    ''' Returns the first column of the first row from rStr on DB's open command, or an empty string
    ''' when there is no row.
    ''' </summary>
    Public Function Fun_GetData(ByRef DB As ClassDB, ByVal rStr As String) As String
        Fun_GetData = ""
        DB.objCmd.CommandText = rStr
        Fun_GetData = DB.objCmd.ExecuteScalar
        If Fun_GetData Is Nothing Then Fun_GetData = ""
    End Function
    ''' <summary>
    ''' Builds a ClassDB of type 1 for S and type 9 otherwise, and replaces DB through ByRef. If
    ''' Open fails, it closes that instance, resets the credential globals, and tries once more. A
    ''' second failure raises with the Open message, which is caught below and returned in
    ''' referrMessage.
    ''' </summary>
    Public Function OpenDB(ByRef DB As ClassDB, ByVal strType As String, ByRef referrMessage As String) As Boolean  '開啟資料庫
        Try
            Dim ErrCN As String = "", strTemp As String

            referrMessage = ""
            If strType = "S" Then
                PuUID = "<db_user>" : PuPWD = "<db_password>" : PuUID_SER = "<db_user>" : PuPWD_SER = "<db_password>"

                DB = New ClassDB(1)


                If DB.Open(ErrCN) = False Then
                    DB.Close() : DB = Nothing
                    PuUID = "<db_user>" : PuPWD = "<db_password>" : PuUID_SER = "<db_user>" : PuPWD_SER = "<db_password>"
                    DB = New ClassDB(1)
                    If DB.Open(ErrCN) = False Then Err.Description = ErrCN : Err.Raise(1)
                End If
            Else
                PuUID = "<db_user>" : PuPWD = "<db_password>" : PuUID_SER = "<db_user>" : PuPWD_SER = "<db_password>"
                DB = New ClassDB(9)

                If DB.Open(ErrCN) = False Then
                    DB.Close() : DB = Nothing
                    PuUID = "<db_user>" : PuPWD = "<db_password>" : PuUID_SER = "<db_user>" : PuPWD_SER = "<db_password>"
                    DB = New ClassDB(9)
                    If DB.Open(ErrCN) = False Then Err.Description = ErrCN : Err.Raise(1)
                End If
            End If

        Catch ex As Exception
            referrMessage = Err.Description
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Appending an empty string makes the value text before the numeric check. Non-numeric text,
    ''' or any failed conversion, gives 0.
    ''' </summary>
    Public Function CDBL_X(ByVal INSER As Object) As Double
        Try
            INSER = INSER & ""
            If IsNumeric(INSER.Trim) = True Then
                Return (Convert.ToDouble(INSER.Trim))
            Else
                CDBL_X = 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Module
