' Opens SQL Server connections through the EZTSlogic.ClassMSDB wrapper, using either server
' details passed in by the caller or the module's shared Pu*_SER settings. Failure is reported as
' a False return, with a message in a ByRef string. The module also passes each shared label
' string through fw, shuts the application down with layered exit fallbacks, maps Booleans to
' "1"/"0", and flags dates more than ten years from now. OpenDB can overwrite the shared user ID
' and password, so later callers see the fallback account.
Partial Module Fun_Days


   '20120807

   ''' <summary>
   ''' 另開資料庫連線
   ''' </summary>
   ''' <param name="DB"></param>
   ''' <param name="bySER"></param>
   ''' <param name="byDB"></param>
   ''' <param name="byUID"></param>
   ''' <param name="byPWS"></param>
   ''' <param name="referrmsg"></param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Function OpenDB_InSer(ByRef DB As EZTSlogic.ClassMSDB, ByVal bySER As String, ByVal byDB As String, ByVal byUID As String, ByVal byPWS As String, ByRef referrmsg As String) As Boolean
      Dim SourceX0 As String
      Dim sqlStr As String = ""
      Try
         referrmsg = ""
         ' The connection string is a series of key=value pairs joined by semicolons, with the
         ' timeout last and no trailing semicolon. For example, server S and database D give "Data
         ' Source=S;Initial Catalog=D;Persist Security Info=false;User ID=…;Password=…;Connection
         ' Timeout=15".
         SourceX0 = String.Format("Data Source={0};", bySER)
         SourceX0 += String.Format("Initial Catalog={0};", byDB)
         SourceX0 += String.Format("Persist Security Info=false;")
         SourceX0 += String.Format("User ID={0};", byUID)
         SourceX0 += String.Format("Password={0};", byPWS)
         SourceX0 += String.Format("Connection Timeout=15")
         DB = New EZTSlogic.ClassMSDB(SourceX0)
         ' A failed Open is raised as an error so that the single Catch sets the message and
         ' returns False. The message is whatever text Open left in sqlStr. DB stays assigned to
         ' the unopened object.
         If DB.Open(sqlStr) = False Then
            Err.Description = sqlStr
            Err.Raise(1)
         End If
      Catch ex As Exception
         referrmsg = Err.Description
         Return False
      End Try
      Return True
   End Function

   ''' <summary>
   ''' 開啟資料庫連線
   ''' </summary>
   ''' <param name="DB"></param>
   ''' <param name="referrMessage"></param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Function OpenDB(ByRef DB As EZTSlogic.ClassMSDB, ByRef referrMessage As String) As Boolean
      Dim SourceX0 As String
      Dim sqlStr As String = ""
      Try
         referrMessage = ""
         SourceX0 = String.Format("Data Source={0};", PuServer_SER)
         SourceX0 += String.Format("Initial Catalog={0};", PuDataBase_SER)
         SourceX0 += String.Format("Persist Security Info=false;")
         SourceX0 += String.Format("User ID={0};", PuUID_SER)
         SourceX0 += String.Format("Password={0};", PuPwss_SER)
         SourceX0 += String.Format("Connection Timeout=15")
         DB = New EZTSlogic.ClassMSDB(SourceX0)
         ' On the first failure the wrapper is closed and released. The shared credentials are
         ' then replaced with a fixed account and the same string is rebuilt. This change to
         ' PuUID_SER and PuPwss_SER persists for every later call of OpenDB.
         If DB.Open(sqlStr) = False Then
            DB.Close()
            DB = Nothing
            PuUID_SER = "ezdb"
            PuPwss_SER = "YOUR_DB_PASSWORD"
            SourceX0 = String.Format("Data Source={0};", PuServer_SER)
            SourceX0 += String.Format("Initial Catalog={0};", PuDataBase_SER)
            SourceX0 += String.Format("Persist Security Info=false;")
            SourceX0 += String.Format("User ID={0};", PuUID_SER)
            SourceX0 += String.Format("Password={0};", PuPwss_SER)
            SourceX0 += String.Format("Connection Timeout=15")
            DB = New EZTSlogic.ClassMSDB(SourceX0)
            ' Only a second failure reaches the Catch, so the returned message describes the
            ' fallback attempt, not the first one.
            If DB.Open(sqlStr) = False Then
               Err.Description = sqlStr
               Err.Raise(1)
            End If
         End If
      Catch ex As Exception
         referrMessage = Err.Description
         Return False
      End Try
      Return True
   End Function

   ''' <summary>
   ''' Each shared label is replaced by fw of its current value, so calling this twice applies fw
   ''' twice. It always returns True.
   ''' </summary>
   Function pub_ConvStr() As Boolean
      pub_點選用料 = fw(pub_點選用料)
      pub_全據點 = fw(pub_全據點)
      pub_缺 = fw(pub_缺)
      pub_報價轉訂單 = fw(pub_報價轉訂單)
      pub_銷售單折抵 = fw(pub_銷售單折抵)
      pub_抵扣 = fw(pub_抵扣)
      pub_清除 = fw(pub_清除)
      pub_不區分 = fw(pub_不區分)
      pub_折價券 = fw(pub_折價券)
      pub_報價單 = fw(pub_報價單)
      pub_訂單 = fw(pub_訂單)
      pub_持卡 = fw(pub_持卡)
      pub_價別 = fw(pub_價別)
      pub_手動折扣 = fw(pub_手動折扣)
      pub_配對折扣 = fw(pub_配對折扣)
      pub_贈品 = fw(pub_贈品)
      pub_加購品 = fw(pub_加購品)
      pub_使用更新查詢 = fw(pub_使用更新查詢)
      Pub_訂金 = fw(Pub_訂金)
      pub_國外報價轉訂單 = fw(pub_國外報價轉訂單)
      PuPOS差額項目名稱 = fw(PuPOS差額項目名稱)
      pub_服務用料 = fw(pub_服務用料)
      Return True
   End Function

   ''' <summary>
   ''' When PROCESS1 is set, a frmConver3 dialog showing text1 is shown modally first. The owner
   ''' chain of form1 is then checked up to two levels for a form named frmMain, which is closed
   ''' before End stops the program.
   ''' </summary>
   Sub END1(Optional ByVal PROCESS1 As Boolean = False, Optional ByVal text1 As String = "", Optional ByRef form1 As Form = Nothing)
      Try
         If PROCESS1 Then
            Dim ShowMy As New frmConver3
            ShowMy.MSG1 = text1
            ShowMy.ShowDialog()
         End If

         If Not form1 Is Nothing Then
            If Not form1.Owner Is Nothing Then
               If form1.Owner.Name = "frmMain" Then
                  form1.Owner.Close()
               Else
                  If Not form1.Owner.Owner Is Nothing Then
                     If form1.Owner.Owner.Name = "frmMain" Then
                        form1.Owner.Owner.Close()
                     End If
                  End If
               End If
            End If
         End If
         End
      Catch ex As Exception

         ' If the normal shutdown throws, Environment.Exit is tried next. If that also throws, the
         ' thread abort, process kill and Application exits run in one block. Only if that block
         ' throws does the last resort show a notice, when more than one form is open, before End.
         Try
            Environment.Exit(Environment.ExitCode)
         Catch ex2 As Exception
            Try
               Call System.Threading.Thread.CurrentThread.Abort()
               Process.GetCurrentProcess().Kill()
               Application.ExitThread()
               Application.Exit()

            Catch ex1 As Exception
               If Application.OpenForms.Count > 1 Then MsgBox_fw("即將關閉本系統。", vbOKOnly, "")
               End
            End Try
         End Try

      End Try
   End Sub

   Function fun_truefalse01(ByVal AA As Boolean) As String
      If AA Then
         Return "1"
      Else
         Return "0"
      End If
   End Function

   ''' <summary>
   ''' Returns a warning when strDate parses as a date more than ten years after or before now.
   ''' Otherwise it returns "", including for text that is not a date or fails conversion. For
   ''' example, a date eleven years ago is earlier than Now.AddYears(-10), so the warning is
   ''' returned.
   ''' </summary>
   Public Function fun_chack_10year(strDate As String) As String
      Try
         If IsDate(strDate) = True Then

            ' Both bounds use Now including the time of day, so a date exactly ten years away can
            ' fall on either side depending on the hour.
            If Now.AddYears(10) < Convert.ToDateTime(strDate) Or Now.AddYears(-10) > Convert.ToDateTime(strDate) Then
               fun_chack_10year = "訂單日期距今超過10年，請確認訂單日期後再匯入　"
               Exit Function
            End If
         End If

      Catch ex As Exception
         fun_chack_10year = ""
         Exit Function
      End Try
      fun_chack_10year = ""
   End Function
End Module
