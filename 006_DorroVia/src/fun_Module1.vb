Imports System.IO
Imports System.Text
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("DorroVia.Tests")>
''' <summary>The program's ini file, the coded settings it holds, and outside processes.</summary>
Module fun_Module1
    ''' <summary>Value of cKeyName in [cSection] of the ini file cFile, or "" when it is missing.</summary>
    Public Function Ini_Key_get(ByVal cFile As String, ByVal cSection As String, ByVal cKeyName As String) As String
        If Not File.Exists(cFile) Then Return ""
        Dim inSec As Boolean = False
        For Each l As String In File.ReadAllLines(cFile, Encoding.Default)
            Dim t As String = l.Trim
            If t.StartsWith("[") Then
                inSec = String.Equals(t.Trim("["c, "]"c), cSection, StringComparison.OrdinalIgnoreCase)
            ElseIf inSec AndAlso t.Contains("=") AndAlso String.Equals(t.Split("="c)(0).Trim, cKeyName, StringComparison.OrdinalIgnoreCase) Then
                Return t.Substring(t.IndexOf("="c) + 1).Trim
            End If
        Next
        Return ""
    End Function

    ''' <summary>Sets cKeyName in [cSection] of cFile to cData, adding the section or key as needed.</summary>
    Public Function Ini_Key_Put(ByVal cFile As String, ByVal cSection As String, ByVal cKeyName As String, ByVal cData As String) As Boolean
        Try
            Dim L As New List(Of String)(If(File.Exists(cFile), File.ReadAllLines(cFile, Encoding.Default), New String() {}))
            Dim sec As Integer = L.FindIndex(Function(x) String.Equals(x.Trim, "[" & cSection & "]", StringComparison.OrdinalIgnoreCase))
            If sec < 0 Then L.Add("[" & cSection & "]") : sec = L.Count - 1
            Dim i As Integer = sec + 1
            Do While i < L.Count AndAlso Not L(i).Trim.StartsWith("[")
                If L(i).Contains("=") AndAlso String.Equals(L(i).Split("="c)(0).Trim, cKeyName, StringComparison.OrdinalIgnoreCase) Then Exit Do
                i += 1
            Loop
            Dim kv As String = cKeyName & "=" & cData
            If i < L.Count AndAlso Not L(i).Trim.StartsWith("[") Then L(i) = kv Else L.Insert(i, kv)
            File.WriteAllLines(cFile, L, Encoding.Default)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Reverses FunPIn: "65,66" gives "AB", and the marker "space" gives "".</summary>
    Public Function FunPOut(ByVal strTemp As Object) As String
        FunPOut = ""
        If strTemp & "" = "space" OrElse strTemp & "" = "" Then Exit Function
        For Each c As String In Split(strTemp, ",")
            FunPOut &= Chr(CInt(c))
        Next
    End Function
    ''' <summary>Each character's code, joined by commas: "AB" gives "65,66"; "" gives "space".</summary>
    Public Function FunPIn(ByVal strTemp As String) As String
        If strTemp = "" Then Return "space"
        Return String.Join(",", strTemp.Select(Function(c) Asc(c).ToString))
    End Function

    ''' <summary>[OPTION] key of the program's ini file, read into rValue.</summary>
    Public Function ini_read(ByVal cKey As String, ByRef rValue As Object) As Boolean
        Return ini_rw("OPTION", cKey, rValue)
    End Function
    Public Function ini_write(ByVal cKey As String, ByVal cValue As Object) As Boolean
        Return ini_rw("OPTION", cKey, cValue, True)
    End Function

    ''' <summary>Gives Everyone full control of the folder itself.</summary>
    Public Sub set_everyone(ByVal path1 As String)
        Try
            Dim d As New DirectoryInfo(path1)
            Dim sec As System.Security.AccessControl.DirectorySecurity = d.GetAccessControl
            sec.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule("Everyone", System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.AccessControlType.Allow))
            d.SetAccessControl(sec)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Starts a program, shown or hidden, with arguments; bolWait waits until it ends.</summary>
    Public Sub Pub_call_process(ByVal path1 As String, ByVal byleHidden As Boolean, Optional ByVal by參數 As String = "", Optional ByVal bolWait As Boolean = False)
        Using p As New Process
            p.StartInfo.FileName = path1
            p.StartInfo.Arguments = by參數
            p.StartInfo.WindowStyle = If(byleHidden, ProcessWindowStyle.Normal, ProcessWindowStyle.Hidden)
            p.Start()
            If bolWait Then p.WaitForExit()
        End Using
    End Sub
End Module
