' Stand-in for the Windows Declares that Mono lacks (gdi32 AddFontResource, kernel32 WriteProfileString):
' each does its work on the font file or the win.ini file it names.
Imports System.Drawing.Text
Imports System.IO

Public Module Win32Api
    Private ReadOnly sessionFonts As New PrivateFontCollection

    ''' <summary>Loads the font file for this session; returns the number of fonts added (0 when the file is missing).</summary>
    Public Function AddFontResource(ByVal lpFileName As String) As Integer
        lpFileName = lpFileName.Replace("\", Path.DirectorySeparatorChar)
        If Not File.Exists(lpFileName) Then Return 0
        sessionFonts.AddFontFile(lpFileName)
        Return 1
    End Function

    ''' <summary>Sets lpKeyName in [lpAppName] of win.ini (in %WINDIR%), adding the section or key as needed.</summary>
    Public Function WriteProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String) As Boolean
        Dim iniFile As String = Path.Combine(If(Environment.GetEnvironmentVariable("WINDIR"), ""), "win.ini")
        Dim lines As New List(Of String)(If(File.Exists(iniFile), File.ReadAllLines(iniFile), New String() {}))
        Dim section As Integer = lines.FindIndex(Function(x) String.Equals(x.Trim, "[" & lpAppName & "]", StringComparison.OrdinalIgnoreCase))
        If section < 0 Then lines.Add("[" & lpAppName & "]") : section = lines.Count - 1
        Dim i As Integer = section + 1
        Do While i < lines.Count AndAlso Not lines(i).Trim.StartsWith("[")
            If lines(i).Contains("=") AndAlso String.Equals(lines(i).Split("="c)(0).Trim, lpKeyName, StringComparison.OrdinalIgnoreCase) Then Exit Do
            i += 1
        Loop
        If i < lines.Count AndAlso Not lines(i).Trim.StartsWith("[") Then lines(i) = lpKeyName & "=" & lpString Else lines.Insert(i, lpKeyName & "=" & lpString)
        File.WriteAllLines(iniFile, lines)
        Return True
    End Function
End Module
