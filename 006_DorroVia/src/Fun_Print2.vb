' Prints a PDF by one of several routes picked by the letter in PuC266: starting puCPDFexeName as
' a process (B), running an Adobe executable at a fixed install path through Shell (C), opening
' the file in Chrome (D), or handing it to Pub_call_process (Z). In the silent-print branches of B
' and C, fun_prnPDF polls srvPDF.CheckPrintQueue with the file name until a time limit, then calls
' Kill_process for the Adobe process names. Errors raised inside fun_prnPDF become a False result,
' with the message in errMessage. fun_EICPrnDta maps a type letter to a query-string fragment.
Imports System.IO


Module Fun_Print2

    ''' <summary>
    ''' Returns True when no exception reaches the outer Catch; errMessage is written only on
    ''' failure, so callers should test the return value before reading it.
    ''' </summary>
    Public Function fun_prnPDF(ByVal int張數 As Integer, strPDF檔案位置 As String, ByRef errMessage As String) As Boolean
        Dim srvPDF As New EZTSlogic.Bfun
        Try
            Dim strPrintname = PuC306
            Dim stroff檔案 = strPDF檔案位置
            ''''D 傳統列印-改用google chrome開啟(藉由上列模式改用 google chrome 開啟  需要確認有安裝google chrome,沒有則導向網站連結)


            Dim inSecond As Integer = 300  '檔案開啟的容許秒數(整個檔案被列印後被關閉的秒數) 預設300秒 = 5分鐘
            ' The wait limit is derived from the caller's count: up to 38 it stays at 300 seconds,
            ' 39 gives 312 and 100 gives 800.
            If int張數 > 38 Then inSecond = int張數 * 8
            ' From here on int張數 is 50 whatever the caller passed, so the later tests and Select
            ' Case branches compare 50, while inSecond keeps the value computed above.
            int張數 = 50  '最後最後合併列印一份檔案最大的張數
            Select Case PuC266
                Case "A"
                Case "B"
                    Dim fa As New Process
                    ' A missing file is raised as an error, so control jumps to the outer Catch,
                    ' which copies Err.Description into errMessage and returns False.
                    If My.Computer.FileSystem.FileExists(stroff檔案) = False Then
                        Err.Description = "檔案列印異常"
                        Err.Raise(1)
                    End If
                    If int張數 >= 30 Then
                        fa.StartInfo.FileName = puCPDFexeName
                        ' Arguments are the quoted file path followed by the quoted printer name
                        ' taken from PuC306.
                        fa.StartInfo.Arguments = " /p " & """" & stroff檔案 & """" & " " & String.Format("""{0}""", strPrintname)
                        fa.Start()
                    Else
                        fa.StartInfo.FileName = puCPDFexeName
                        fa.StartInfo.Arguments = " /h /t " & """" & stroff檔案 & """" & " " & String.Format("""{0}""", strPrintname)
                        fa.Start()
                        ' WaitForInputIdle blocks until the started program's message loop is
                        ' idle, so queue polling only begins once it is up.
                        fa.WaitForInputIdle()
                        Dim dtBegin = DateTime.Now
                        Dim dtEnd = dtBegin.AddSeconds(inSecond)
                        ' Phase one has 10 seconds to see the file in CheckPrintQueue; if it never
                        ' does, the loop ends early and the cleanup below still runs.
                        Dim dtExitDatetime = DateTime.Now.AddSeconds(10)


                        Dim isEndautoprint As Boolean = False
                        Dim fileName = Path.GetFileName(stroff檔案)
                        ' Polling has two phases. Until CheckPrintQueue first reports True the
                        ' loop only watches the 10 second limit. After that, each True answer
                        ' starts a confirmation of 1 second pauses with a recheck after each one,
                        ' and the loop ends only when every recheck is True. With int張數 at 50,
                        ' Case Else needs three more True answers about 3 seconds apart. A False
                        ' answer just continues polling until dtEnd.
                        While DateTime.Now < dtEnd
                            If isEndautoprint = False Then
                                If srvPDF.CheckPrintQueue(fileName) Then
                                    isEndautoprint = True
                                Else
                                    ''''檢查是否已超過10秒
                                    If DateTime.Now > dtExitDatetime Then
                                        Exit While
                                    End If
                                End If
                            Else
                                If srvPDF.CheckPrintQueue(fileName) Then
                                    Select Case int張數
                                        Case Is <= 5
                                            Exit While
                                        Case 6 To 20
                                            System.Threading.Thread.Sleep(1000)
                                            If srvPDF.CheckPrintQueue(fileName) Then Exit While
                                        Case 21 To 40
                                            System.Threading.Thread.Sleep(1000)
                                            If srvPDF.CheckPrintQueue(fileName) Then
                                                System.Threading.Thread.Sleep(1000)
                                                If srvPDF.CheckPrintQueue(fileName) Then Exit While
                                            End If
                                        Case Else
                                            System.Threading.Thread.Sleep(1000)
                                            If srvPDF.CheckPrintQueue(fileName) Then
                                                System.Threading.Thread.Sleep(1000)
                                                If srvPDF.CheckPrintQueue(fileName) Then
                                                    System.Threading.Thread.Sleep(1000)
                                                    If srvPDF.CheckPrintQueue(fileName) Then
                                                        Exit While
                                                    End If
                                                End If
                                            End If
                                    End Select
                                End If
                            End If
                            ' The 100 ms pause keeps the loop from calling CheckPrintQueue
                            ' continuously.
                            System.Threading.Thread.Sleep(100)
                        End While
                        ' After a 1 second pause the program's window is asked to close, and
                        ' Kill_process is called with both names. The empty Catch discards cleanup
                        ' errors so they cannot turn a finished print into a False result.
                        Try
                            System.Threading.Thread.Sleep(1000)
                            fa.CloseMainWindow()
                            Kill_process("AcroRd32")
                            Kill_process("Acrobat")
                        Catch ex As Exception
                        End Try
                    End If
                ' Same flow as B, but Shell is called with Wait set to False and returns no
                ' Process object, so there is no WaitForInputIdle or CloseMainWindow, only the
                ' polling and Kill_process calls.
                Case "C"
                    If int張數 >= 30 Then
                        Select Case puCPDF位元
                            Case "64"
                                ' puCPDF位元 equal to "64" selects the Acrobat path under Program
                                ' Files; any other value selects the Reader path under Program
                                ' Files (x86).
                                Shell("""C:\Program Files\Adobe\Acrobat DC\Acrobat\Acrobat.exe"" /p " & """" & stroff檔案 & """" & " " & String.Format("""{0}""", strPrintname), AppWinStyle.NormalNoFocus, False)
                            Case Else
                                Shell("""C:\Program Files (x86)\Adobe\Acrobat Reader DC\Reader\AcroRd32.exe"" /p " & """" & stroff檔案 & """" & " " & String.Format("""{0}""", strPrintname), AppWinStyle.NormalNoFocus, False)
                        End Select
                    Else
                        Select Case puCPDF位元
                            Case "64"
                                Shell("""C:\Program Files\Adobe\Acrobat DC\Acrobat\Acrobat.exe"" /h /t " & """" & stroff檔案 & """" & " " & String.Format("""{0}""", strPrintname), AppWinStyle.NormalNoFocus, False)
                            Case Else
                                Shell("""C:\Program Files (x86)\Adobe\Acrobat Reader DC\Reader\AcroRd32.exe"" /h /t " & """" & stroff檔案 & """" & " " & String.Format("""{0}""", strPrintname), AppWinStyle.NormalNoFocus, False)
                        End Select
                        Dim dtBegin = DateTime.Now
                        Dim dtEnd = dtBegin.AddSeconds(inSecond)
                        Dim dtExitDatetime = DateTime.Now.AddSeconds(10)


                        Dim isEndautoprint As Boolean = False
                        Dim fileName = Path.GetFileName(stroff檔案)
                        While DateTime.Now < dtEnd
                            If isEndautoprint = False Then
                                If srvPDF.CheckPrintQueue(fileName) Then
                                    isEndautoprint = True
                                Else
                                    ''''檢查是否已超過10秒
                                    If DateTime.Now > dtExitDatetime Then
                                        Exit While
                                    End If
                                End If
                            Else
                                If srvPDF.CheckPrintQueue(fileName) Then
                                    Select Case int張數
                                        Case Is <= 5
                                            Exit While
                                        Case 6 To 20
                                            System.Threading.Thread.Sleep(1000)
                                            If srvPDF.CheckPrintQueue(fileName) Then Exit While
                                        Case 21 To 40
                                            System.Threading.Thread.Sleep(1000)
                                            If srvPDF.CheckPrintQueue(fileName) Then
                                                System.Threading.Thread.Sleep(1000)
                                                If srvPDF.CheckPrintQueue(fileName) Then Exit While
                                            End If
                                        Case Else
                                            System.Threading.Thread.Sleep(1000)
                                            If srvPDF.CheckPrintQueue(fileName) Then
                                                System.Threading.Thread.Sleep(1000)
                                                If srvPDF.CheckPrintQueue(fileName) Then
                                                    System.Threading.Thread.Sleep(1000)
                                                    If srvPDF.CheckPrintQueue(fileName) Then
                                                        Exit While
                                                    End If
                                                End If
                                            End If
                                    End Select
                                End If
                            End If
                            System.Threading.Thread.Sleep(100)
                        End While
                        Try
                            System.Threading.Thread.Sleep(1000)
                            Kill_process("AcroRd32")
                            Kill_process("Acrobat")
                        Catch ex As Exception
                        End Try
                    End If
                Case "D"
                    ' The path is wrapped in quotes so that a path with spaces reaches chrome.exe
                    ' as one argument; a False result is raised and reported through errMessage.
                    Dim blnOkprint = Pub_webopenfile("""" & stroff檔案 & """")
                    If blnOkprint = False Then
                        Err.Description = "請安裝google chrome,瀏覽器檔案開啟失敗!!"
                        Err.Raise(1)
                    End If
                Case "Z"
                    Try
                        ' Errors here are shown in a message box and not rethrown, so this branch
                        ' still returns True.
                        Pub_call_process(stroff檔案, True, "", True)
                    Catch fx As Exception
                        Fun_Days.MsgBox_fw(Err.Description, MsgBoxStyle.OkOnly, "")
                    End Try
                ' "A" and any unlisted letter do nothing and fall through to return True.
                Case Else
            End Select

            Return True
        Catch osb As Exception
            ' The message comes from the VB Err object, which Err.Raise and the runtime set when
            ' the exception is thrown.
            errMessage = Err.Description
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True once Process.Start returns without throwing; any exception, such as chrome.exe
    ''' not being found, gives False. The value is not checked for being a URL, so fun_prnPDF passes
    ''' a quoted file path here.
    ''' </summary>
    Public Function Pub_webopenfile(url As String) As Boolean
        Dim retbool As Boolean = False
        Try
            System.Diagnostics.Process.Start("chrome.exe", url)

            retbool = True
            Return True
        Catch ioDb As Exception
            retbool = False
        End Try
        Return retbool
    End Function


    ''' <summary>
    ''' strType has no declared type; appending "" turns Nothing into an empty string so Trim and
    ''' ToUpper cannot fail on it.
    ''' </summary>
    Public Function fun_EICPrnDta(strType) As String
        strType = strType & ""
        ' The match ignores case and surrounding spaces: "a" and " A " both return
        ' "&company=true", and anything else, including an empty value, returns "".
        Select Case Trim(strType).ToUpper
            Case "A"
                Return "&company=true"
            Case Else
                Return ""
        End Select
    End Function
End Module
