' Stand-in for kernel32's GetPrivateProfileString, which Mono lacks: reads one key of an INI file.
' Linked into the tool programs in place of their Declare.
Module Kernel32Ini
    Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As UInteger, ByVal lpFileName As String) As UInteger
        Dim value As String = lpDefault, inSection As Boolean = False
        lpFileName = lpFileName.Replace("\", IO.Path.DirectorySeparatorChar)
        If IO.File.Exists(lpFileName) Then
            For Each line As String In IO.File.ReadAllLines(lpFileName, Text.Encoding.Default)
                line = line.Trim
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    inSection = String.Equals(line.Substring(1, line.Length - 2).Trim, lpApplicationName, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso line.Contains("=") AndAlso String.Equals(line.Substring(0, line.IndexOf("=")).Trim, lpKeyName, StringComparison.OrdinalIgnoreCase) Then
                    ' Quotes around a value are kept here, while Windows' GetPrivateProfileString
                    ' strips them.
                    value = line.Substring(line.IndexOf("=") + 1).Trim
                    Exit For
                End If
            Next
        End If
        If value.Length >= nSize Then value = value.Substring(0, nSize - 1)
        lpReturnedString = value
        Return value.Length
    End Function
End Module
