''' <summary>
''' Rescales a form's controls when the form is resized, resizes fonts under a form-wide scheme, and
''' rewrites visible captions through a Traditional-to-Simplified text path. The resize entry points
''' keep the last form size in a caller-owned ByRef variable. Their first call only records that
''' size, and later calls scale each control's position and size by new/old and recurse into child
''' controls. SetFontSize is the per-form entry point: it applies the font scheme chosen by
''' pubfontSizeflag, sets background and colours, converts captions through fw, then nudges the
''' form's Top on short screens. Text conversion runs only when PuC153 is "A": T_C applies ordered
''' substring replacements before EZTSlogic.Bislogic.pu_twcn handles the result.
''' </summary>
Module Fun_frmAuto
    Public Pudpi As Integer
    ''' <summary>
    ''' Selects the scheme pri_fontsize uses. The Select Case there has branches only for "A", "C",
    ''' "D" and "E", so the default "B", or any other value, leaves every font unchanged.
    ''' </summary>
    Public pubfontSizeflag As String = "B"
    ''' <summary>
    ''' Width-only resize. The caller keeps PrevResizeX between calls and starts it at 0. The first
    ''' call just stores the current width, which also keeps the divisor from being zero. Each later
    ''' call scales every control's Left and Width by current width / stored width, then stores the
    ''' new width. With On Error Resume Next, a control that rejects an assignment is skipped and
    ''' the loop goes on.
    ''' </summary>
    Public Sub SubAutoFromX(ByRef tmpForm As Form, ByRef PrevResizeX As Long)
        On Error Resume Next
        If PrevResizeX = 0 Then
            PrevResizeX = tmpForm.Size.Width
        Else
            Dim tmpControlItem As Control
            ' Menu, tool and status strips are skipped, so they keep their docked layout instead
            ' of being stretched.
            For Each tmpControlItem In tmpForm.Controls
                If TypeOf tmpControlItem Is MenuStrip Then Continue For
                If TypeOf tmpControlItem Is ToolStrip Then Continue For
                If TypeOf tmpControlItem Is StatusStrip Then Continue For
                If TypeOf tmpControlItem Is PowerPacks.DataRepeater Then Continue For 'PowerPacks.DataRepeater 는 알아서 처리하기로하고 제외.. 뭐 굳이 이런거까지 들어가나싶기도하지만..

                ' Example: Left 100 with the form going from 800 to 1000 wide gives 100/800*1000 =
                ' 125. Convert.ToInt32 rounds halves to even, so 62.5 becomes 62 and small drift
                ' can build up over many resizes.
                tmpControlItem.Left = Convert.ToInt32(tmpControlItem.Left / PrevResizeX * tmpForm.Width)
                tmpControlItem.Width = Convert.ToInt32(tmpControlItem.Width / PrevResizeX * tmpForm.Width)
                If tmpControlItem.HasChildren Then
                    ' Children are scaled by the same ratio because their coordinates are relative
                    ' to their own parent, which is itself being scaled by that ratio.
                    SubAutoControls(tmpControlItem, PrevResizeX, tmpForm.Width)
                End If
            Next
            ' Storing the new width makes the next call scale relative to this size rather than
            ' the original one.
            PrevResizeX = tmpForm.Size.Width
        End If
    End Sub

    ''' <summary>
    ''' Recursive width-only scaling for nested controls. It receives the old and new form widths as
    ''' Doubles, so every nesting level uses the same ratio. It skips MenuStrip and ToolStrip but,
    ''' unlike the form-level loop, not StatusStrip or DataRepeater.
    ''' </summary>
    Private Sub SubAutoControls(ByRef container As Control, ByVal PrevResizeX As Double, ByVal leWith As Double)

        On Error Resume Next
        Dim tmpControlItem As Control = Nothing
        For Each tmpControlItem In container.Controls
            If TypeOf tmpControlItem Is MenuStrip Then Continue For
            If TypeOf tmpControlItem Is ToolStrip Then Continue For
            ' Same formula as the form level: 40 wide at a ratio of 1000/800 becomes 50.
            tmpControlItem.Left = Convert.ToInt32(tmpControlItem.Left / PrevResizeX * leWith)
            tmpControlItem.Width = Convert.ToInt32(tmpControlItem.Width / PrevResizeX * leWith)
            If tmpControlItem.HasChildren Then
                SubAutoControls(tmpControlItem, PrevResizeX, leWith)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Width-and-height overload. It follows the same record-then-scale protocol, storing both
    ''' dimensions on the first call, when PrevResizeX is 0. Later calls scale Left/Width by the
    ''' width ratio and Top/Height by the height ratio. Only PrevResizeX is tested, so the caller
    ''' must set both stored values together.
    ''' </summary>
    Public Sub SubAutoFromX(ByRef tmpForm As Form, ByRef PrevResizeX As Long, ByRef PrevResizeY As Long)
        On Error Resume Next
        If PrevResizeX = 0 Then
            PrevResizeX = tmpForm.Size.Width
            PrevResizeY = tmpForm.Size.Height
        Else
            Dim tmpControlItem As Control
            For Each tmpControlItem In tmpForm.Controls
                If TypeOf tmpControlItem Is MenuStrip Then Continue For
                If TypeOf tmpControlItem Is ToolStrip Then Continue For
                If TypeOf tmpControlItem Is StatusStrip Then Continue For

                tmpControlItem.Left = Convert.ToInt32(tmpControlItem.Left / PrevResizeX * tmpForm.Width)
                tmpControlItem.Width = Convert.ToInt32(tmpControlItem.Width / PrevResizeX * tmpForm.Width)
                ' Example: Top 60 with the form going from 600 to 450 high becomes 60/600*450 =
                ' 45.
                tmpControlItem.Top = Convert.ToInt32(tmpControlItem.Top / PrevResizeY * tmpForm.Height)
                tmpControlItem.Height = Convert.ToInt32(tmpControlItem.Height / PrevResizeY * tmpForm.Height)
                If tmpControlItem.HasChildren Then
                    ' Passes both old sizes and both current sizes down so nested controls use the
                    ' form's ratios, not their parents' sizes.
                    SubAutoControls(tmpControlItem, PrevResizeX, tmpForm.Width, PrevResizeY, tmpForm.Height)
                End If
            Next
            PrevResizeX = tmpForm.Size.Width
            ' Both stored sizes are updated together so the next call's ratios stay consistent.
            PrevResizeY = tmpForm.Size.Height
        End If
    End Sub

    ''' <summary>
    ''' Recursive two-axis scaling for nested controls. It skips all three strip types at every
    ''' depth and descends into any control that has children.
    ''' </summary>
    Private Sub SubAutoControls(ByRef container As Control, ByVal PrevResizeX As Double, ByVal leWith As Double, ByVal PrevResizeY As Double, ByVal leHeight As Double)
        On Error Resume Next
        Dim tmpControlItem As Control = Nothing
        For Each tmpControlItem In container.Controls
            If TypeOf tmpControlItem Is MenuStrip Then Continue For
            If TypeOf tmpControlItem Is ToolStrip Then Continue For
            If TypeOf tmpControlItem Is StatusStrip Then Continue For

            tmpControlItem.Left = Convert.ToInt32(tmpControlItem.Left / PrevResizeX * leWith)
            tmpControlItem.Width = Convert.ToInt32(tmpControlItem.Width / PrevResizeX * leWith)
            tmpControlItem.Top = Convert.ToInt32(tmpControlItem.Top / PrevResizeY * leHeight)
            tmpControlItem.Height = Convert.ToInt32(tmpControlItem.Height / PrevResizeY * leHeight)

            If tmpControlItem.HasChildren Then
                SubAutoControls(tmpControlItem, PrevResizeX, leWith, PrevResizeY, leHeight)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Per-form styling entry point. The order matters. Fonts are resized first, because the later
    ''' font-family swap in Sub_fromTwtoCn_new only touches fonts of 12pt or more after resizing.
    ''' Then come the title, background and control conversion, and last the Top adjustment based on
    ''' the screen size. Errors are ignored line by line.
    ''' </summary>
    Public Sub SetFontSize(ByVal form1 As Form)
        On Error Resume Next
        Dim tmpControlItem As Control
        ' The form is passed through a Control variable because pri_fontsize and
        ' Sub_fromTwtoCn_new take a ByRef Control, which a Form argument cannot bind to directly.
        tmpControlItem = form1
        pri_fontsize(tmpControlItem)
        form1 = DirectCast(tmpControlItem, Form)
        form1.Text = fw(form1.Text)
        form1.BackColor = bgColor
        ' Only forms narrower than 800 pixels get the stretched bg1 resource as background; wider
        ' forms keep whatever image they already had.
        If form1.Size.Width < 800 Then
            form1.BackgroundImageLayout = ImageLayout.Stretch
            form1.BackgroundImage = My.Resources.bg1
        End If

        ' When any background image is present, the solid bgColor just set is replaced with the
        ' empty colour, so the image is not combined with that fill.
        If form1.BackgroundImage Is Nothing Then
        Else
            form1.BackColor = Nothing
        End If
        tmpControlItem = form1
        Sub_fromTwtoCn_new(tmpControlItem, "微軟正黑體")
        form1 = DirectCast(tmpControlItem, Form)

        Dim DesktopWidth, DesktopHeight As Integer
        DesktopWidth = 0
        DesktopHeight = 0
        ' The branches below use the two values as they stand after get_WH, which starts them at
        ' 0.
        Call get_WH(DesktopWidth, DesktopHeight)
        ' Short, wide screens (at most 720 high, at least 1020 wide) with a form taller than 720
        ' are shifted up. Example: screen height 680 and Top 10 on a form other than frmMain gives
        ' Top = 10 - (40 + 40) = -70; frmMain uses 55 instead of 40.
        If DesktopHeight <= 720 And DesktopWidth >= 1020 Then
            If form1.Top >= 0 And form1.Height > 720 Then
                If form1.Name = "frmMain" Then
                    form1.Top -= (720 - DesktopHeight) + 55
                Else
                    form1.Top -= (720 - DesktopHeight) + 40
                End If
            End If
        ElseIf DesktopHeight <= 768 Then
            If form1.WindowState <> FormWindowState.Maximized Then
                ' frmBarcode2 is lifted from exactly 0 to -30. Any other form already above -30 is
                ' moved down by 10, so -50 becomes -40.
                If form1.Name = "frmBarcode2" Then
                    If form1.Top = 0 Then
                        form1.Top = -30
                    End If
                Else
                    If form1.Top < -30 Then
                        form1.Top += 10
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recursive font resizer for one container's children, with rules chosen by pubfontSizeflag.
    ''' The no_size test reads the parent container's Tag, so a tagged container leaves all its
    ''' direct children as they are. Picture boxes are always skipped. Descent into children happens
    ''' only in the branches that call pri_fontsize again.
    ''' </summary>
    Private Function pri_fontsize(ByRef c As Control)
        On Error Resume Next
        Select Case pubfontSizeflag
            Case "A"
                Dim tmpControlItem As Control
                ' Scheme "A" enlarges. Tool strip buttons go to 14pt, and text boxes and labels
                ' are set only inside containers named GroupBoxPOS2 to 4. Every other control
                ' moves one step up the size table and is then searched recursively.
                For Each tmpControlItem In c.Controls
                    If c.Tag = "no_size" Then Continue For
                    If TypeOf tmpControlItem Is PictureBox Then Continue For
                    If TypeOf tmpControlItem Is Panel Then
                        pri_fontsize(tmpControlItem)
                    ElseIf TypeOf tmpControlItem Is GroupBox Then
                        pri_fontsize(tmpControlItem)
                    ElseIf TypeOf tmpControlItem Is ToolStrip Then
                        With CType(tmpControlItem, ToolStrip)
                            For Each tsbt In .Items
                                If TypeOf tsbt Is ToolStripButton Then
                                    CType(tsbt, ToolStripButton).Font = New Font(tmpControlItem.Font.FontFamily, 14, tmpControlItem.Font.Style)
                                End If
                            Next
                        End With
                    ElseIf TypeOf tmpControlItem Is TextBox Then
                        If c.Name = "GroupBoxPOS2" Or c.Name = "GroupBoxPOS3" Or c.Name = "GroupBoxPOS4" Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 12, tmpControlItem.Font.Style)
                        End If
                    ElseIf TypeOf tmpControlItem Is Label Then
                        If c.Name = "GroupBoxPOS2" Or c.Name = "GroupBoxPOS3" Or c.Name = "GroupBoxPOS4" Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 14, tmpControlItem.Font.Style)
                        End If
                    Else
                        ' The size table covers only standard designer sizes. Example: a 9pt font
                        ' maps to 1, becomes 2 after the step, and 2 maps back to 9.75pt. A size
                        ' missing from the table, such as 10pt, returns -1 and is left unchanged.
                        Dim nWid As Integer = pri_szieNumeric(tmpControlItem.Font.Size)
                        If nWid > 0 Then
                            ' Tab controls keep their index, so only their pages' contents change
                            ' size, through the recursion below.
                            If TypeOf tmpControlItem Is TabControl Then
                            Else
                                nWid += 1
                            End If
                            Dim leWith As Single = pri_sziefont(nWid)
                            ' A step past either end of the table (above 15) gives -1 from
                            ' pri_sziefont, and the font is kept.
                            If leWith > 0 Then tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, leWith, tmpControlItem.Font.Style)
                        End If
                        pri_fontsize(tmpControlItem)
                    End If
                Next

            Case "C"
                Dim tmpControlItem As Control
                ' Scheme "C" uses fixed thresholds instead of the table. Panels recurse, and a
                ' control named TxtIn (compared case-insensitively) is left as is.
                For Each tmpControlItem In c.Controls
                    If c.Tag = "no_size" Then Continue For
                    If TypeOf tmpControlItem Is PictureBox Then Continue For
                    If TypeOf tmpControlItem Is Panel Then
                        pri_fontsize(tmpControlItem)
                    Else
                        If tmpControlItem.Name.ToLower = "TxtIn".ToLower Then Continue For

                        If TypeOf tmpControlItem Is Button Then
                            ' Only buttons at exactly 12pt change, to 12.75. Buttons are not
                            ' searched recursively.
                            If tmpControlItem.Font.Size = 12 Then tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 12.75, tmpControlItem.Font.Style)
                        Else

                            ' Ranges: above 11 is kept, 10 up to 11 becomes 11, 9 up to 10 becomes
                            ' 9.75, and below 9 is unchanged. For example, 10.5 becomes 11.
                            If tmpControlItem.Font.Size > 11 Then
                                '保留原有大小
                            ElseIf tmpControlItem.Font.Size >= 10 Then
                                tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 11, tmpControlItem.Font.Style)
                            ElseIf tmpControlItem.Font.Size >= 9 Then
                                tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9.75, tmpControlItem.Font.Style)

                            End If

                            pri_fontsize(tmpControlItem)
                        End If
                    End If
                Next

            ' Scheme "D" shrinks. Panels and group boxes recurse without their own font changing.
            ' TxtIn goes to 14pt except directly on frmDailySalePOSEZ.
            Case "D"
                Dim tmpControlItem As Control
                For Each tmpControlItem In c.Controls
                    If c.Tag = "no_size" Then Continue For
                    If TypeOf tmpControlItem Is PictureBox Then Continue For
                    If TypeOf tmpControlItem Is Panel Then
                        pri_fontsize(tmpControlItem)
                    ElseIf TypeOf tmpControlItem Is GroupBox Then
                        pri_fontsize(tmpControlItem)
                    ElseIf tmpControlItem.Name.ToLower = "TxtIn".ToLower Then
                        If c.Name = "frmDailySalePOSEZ" Then Continue For
                        tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 14, tmpControlItem.Font.Style)
                    ElseIf TypeOf tmpControlItem Is Button Then
                        ' Button ranges: above 12 becomes 12, above 10 up to 12 becomes 10, and 10
                        ' or less is unchanged. So 14pt becomes 12 and 11pt becomes 10.
                        If tmpControlItem.Font.Size > 12 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 12, tmpControlItem.Font.Style)
                        ElseIf tmpControlItem.Font.Size > 10 And tmpControlItem.Font.Size <= 12 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 10, tmpControlItem.Font.Style)
                        End If
                    ElseIf TypeOf tmpControlItem Is ToolStrip Then
                        With CType(tmpControlItem, ToolStrip)
                            For Each tsbt In .Items
                                If TypeOf tsbt Is ToolStripButton Then
                                    CType(tsbt, ToolStripButton).Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                                End If
                            Next
                        End With
                    ElseIf TypeOf tmpControlItem Is TextBox Then
                        ' Text boxes inside the GroupBoxPOS containers get 10.75pt. Other text
                        ' boxes of 9pt or more drop to 9.
                        If c.Name = "GroupBoxPOS2" Or c.Name = "GroupBoxPOS3" Or c.Name = "GroupBoxPOS4" Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 10.75, tmpControlItem.Font.Style)
                        ElseIf tmpControlItem.Font.Size >= 9 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                        End If
                    ElseIf TypeOf tmpControlItem Is Label Then
                        ' Labels inside the GroupBoxPOS containers are left alone. Elsewhere, 12pt
                        ' or more becomes 10, and 9 up to 12 becomes 9.
                        If c.Name = "GroupBoxPOS2" Or c.Name = "GroupBoxPOS3" Or c.Name = "GroupBoxPOS4" Then
                            Continue For
                        ElseIf tmpControlItem.Font.Size >= 12 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 10, tmpControlItem.Font.Style)
                        ElseIf tmpControlItem.Font.Size >= 9 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                        End If
                    ElseIf TypeOf tmpControlItem Is LinkLabel Or TypeOf tmpControlItem Is CheckBox Then
                        If tmpControlItem.Font.Size >= 12 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 10, tmpControlItem.Font.Style)
                        ElseIf tmpControlItem.Font.Size >= 9 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                        End If
                    ElseIf TypeOf tmpControlItem Is CheckBox Then
                        If tmpControlItem.Font.Size > 10 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 10, tmpControlItem.Font.Style)
                        Else
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                        End If
                    Else
                        ' Table step down by one. Example: 12pt maps to 4, then 3, giving 11.25pt.
                        ' 8.25pt maps to 0, then -1, and stays unchanged.
                        Dim nWid As Integer = pri_szieNumeric(tmpControlItem.Font.Size)
                        If nWid > 0 Then
                            If TypeOf tmpControlItem Is TabControl Then
                            Else
                                nWid += -1
                            End If
                            Dim leWith As Single = pri_sziefont(nWid)
                            If leWith > 0 Then tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, leWith, tmpControlItem.Font.Style)
                        End If
                        pri_fontsize(tmpControlItem)
                    End If
                Next
            ' Scheme "E" shrinks further. Group boxes are set to 8pt, unless their parent is
            ' frmDailySalePOSEZ, before recursing. TxtIn goes to 12pt under the same
            ' frmDailySalePOSEZ exception.
            Case "E"
                Dim tmpControlItem As Control
                For Each tmpControlItem In c.Controls
                    If c.Tag = "no_size" Then Continue For
                    If TypeOf tmpControlItem Is PictureBox Then Continue For
                    If TypeOf tmpControlItem Is Panel Then
                        pri_fontsize(tmpControlItem)
                    ElseIf TypeOf tmpControlItem Is GroupBox Then
                        If c.Name <> "frmDailySalePOSEZ" Then tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 8, tmpControlItem.Font.Style)
                        pri_fontsize(tmpControlItem)
                    ElseIf tmpControlItem.Name.ToLower = "TxtIn".ToLower Then
                        If c.Name = "frmDailySalePOSEZ" Then Continue For
                        tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 12, tmpControlItem.Font.Style)
                    ElseIf TypeOf tmpControlItem Is Button Then
                        ' Button ranges: above 12 becomes 11, above 9 up to 12 becomes 9, above 8
                        ' up to 9 also becomes 9, and 8 or less is unchanged.
                        If tmpControlItem.Font.Size > 12 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 11, tmpControlItem.Font.Style)
                        ElseIf tmpControlItem.Font.Size > 9 And tmpControlItem.Font.Size <= 12 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                        ElseIf tmpControlItem.Font.Size > 8 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                        End If
                    ElseIf TypeOf tmpControlItem Is ToolStrip Then
                        With CType(tmpControlItem, ToolStrip)
                            For Each tsbt In .Items
                                If TypeOf tsbt Is ToolStripButton Then
                                    CType(tsbt, ToolStripButton).Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                                End If
                            Next
                        End With
                    ElseIf TypeOf tmpControlItem Is TextBox Then
                        ' Text boxes in the GroupBoxPOS containers get 8pt. Others of 8pt or more
                        ' drop to 7.75.
                        If c.Name = "GroupBoxPOS2" Or c.Name = "GroupBoxPOS3" Or c.Name = "GroupBoxPOS4" Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 8, tmpControlItem.Font.Style)
                        ElseIf tmpControlItem.Font.Size >= 8 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 7.75, tmpControlItem.Font.Style)
                        End If
                    ElseIf TypeOf tmpControlItem Is Label Then
                        ' Labels: 9pt in the GroupBoxPOS containers, 12pt or more becomes 9, and 8
                        ' up to 12 becomes 8.
                        If c.Name = "GroupBoxPOS2" Or c.Name = "GroupBoxPOS3" Or c.Name = "GroupBoxPOS4" Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                        ElseIf tmpControlItem.Font.Size >= 12 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                        ElseIf tmpControlItem.Font.Size >= 8 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 8, tmpControlItem.Font.Style)
                        End If
                    ElseIf TypeOf tmpControlItem Is LinkLabel Or TypeOf tmpControlItem Is CheckBox Then
                        If tmpControlItem.Font.Size >= 12 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                        ElseIf tmpControlItem.Font.Size >= 8 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 8, tmpControlItem.Font.Style)
                        End If
                    ElseIf TypeOf tmpControlItem Is CheckBox Then
                        If tmpControlItem.Font.Size > 9 Then
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 9, tmpControlItem.Font.Style)
                        Else
                            tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, 8, tmpControlItem.Font.Style)
                        End If
                    Else
                        ' Table step down by two. Example: 12pt maps to 4, then 2, giving 9.75pt.
                        ' 9pt maps to 1, then -1, and stays unchanged.
                        Dim nWid As Integer = pri_szieNumeric(tmpControlItem.Font.Size)
                        If nWid > 0 Then
                            If TypeOf tmpControlItem Is TabControl Then
                            Else
                                nWid += -2
                            End If
                            Dim leWith As Single = pri_sziefont(nWid)
                            If leWith > 0 Then tmpControlItem.Font = New Font(tmpControlItem.Font.FontFamily, leWith, tmpControlItem.Font.Style)
                        End If
                        pri_fontsize(tmpControlItem)
                    End If
                Next
        End Select
    End Function
    ''' <summary>
    ''' Maps a designer font size to its index in a 16-entry ladder, from 8.25 (index 0) to 72
    ''' (index 15). Matching is exact, so any size not on the ladder returns -1, and callers treat
    ''' -1 as "leave the font alone".
    ''' </summary>
    Private Function pri_szieNumeric(ByVal bydecA As Single) As Integer
        Dim nRet As Integer = 0
        Try
            Select Case bydecA
                Case 72
                    nRet = 15
                Case 48
                    nRet = 14
                Case 36
                    nRet = 13
                Case 27.75
                    nRet = 12
                Case 26.25
                    nRet = 11
                Case 24
                    nRet = 10
                Case 21.75
                    nRet = 9
                Case 20.25
                    nRet = 8
                Case 18
                    nRet = 7
                Case 15.75
                    nRet = 6
                Case 14.25
                    nRet = 5
                Case 12
                    nRet = 4
                Case 11.25
                    nRet = 3
                Case 9.75
                    nRet = 2
                Case 9
                    nRet = 1
                Case 8.25
                    nRet = 0
                Case Else
                    nRet = -1
            End Select
            Return nRet
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Inverse of pri_szieNumeric: index 0 to 15 back to a point size, and -1 for anything else. A
    ''' round trip is exact, so 4 gives 12 and 12 gives 4.
    ''' </summary>
    Private Function pri_sziefont(ByVal bydecA As Double) As Single
        Dim nRet As Single = 0
        Try
            Select Case bydecA
                Case 15
                    nRet = 72
                Case 14
                    nRet = 48
                Case 13
                    nRet = 36
                Case 12
                    nRet = 27.75
                Case 11
                    nRet = 26.25
                Case 10
                    nRet = 24
                Case 9
                    nRet = 21.75
                Case 8
                    nRet = 20.25
                Case 7
                    nRet = 18
                Case 6
                    nRet = 15.75
                Case 5
                    nRet = 14.25
                Case 4
                    nRet = 12
                Case 3
                    nRet = 11.25
                Case 2
                    nRet = 9.75
                Case 1
                    nRet = 9
                Case 0
                    nRet = 8.25
                Case Else
                    nRet = -1
            End Select
            Return nRet
        Catch ex As Exception
            Return -1
        End Try
    End Function
    Private Sub pub_Control_ttf(ByVal Ctl As Control, ByVal fontname As String)
    End Sub
    ''' <summary>
    ''' Applies a fixed list of substring replacements before the character-level conversion in
    ''' pu_twcn. Order matters because later rules see the output of earlier ones. For example, 連線
    ''' becomes 連接 only after the 連接 to 通路 rule has already run, so it is not changed a second time.
    ''' </summary>
    Public Function T_C(ByVal cTextTW As String) As String
        cTextTW = cTextTW.Replace("網路", "網絡")
        cTextTW = cTextTW.Replace("電腦", "計算機")
        cTextTW = cTextTW.Replace("程式", "程序")
        cTextTW = cTextTW.Replace("資料庫", "數據庫")
        cTextTW = cTextTW.Replace("軟體", "軟件")
        cTextTW = cTextTW.Replace("硬體", "硬件")
        cTextTW = cTextTW.Replace("防毒", "殺毒")
        cTextTW = cTextTW.Replace("登入", "登錄")
        cTextTW = cTextTW.Replace("螢幕", "螢屏")
        cTextTW = cTextTW.Replace("當機", "死機")
        cTextTW = cTextTW.Replace("列印", "打印")
        cTextTW = cTextTW.Replace("登出", "註銷")

        cTextTW = cTextTW.Replace("記憶體", "內存")
        cTextTW = cTextTW.Replace("預設", "默認")
        cTextTW = cTextTW.Replace("桌面", "壁紙")
        cTextTW = cTextTW.Replace("伺服器", "服務器")
        cTextTW = cTextTW.Replace("視窗", "窗口")
        cTextTW = cTextTW.Replace("連接", "通路")
        cTextTW = cTextTW.Replace("磁碟機", "磁盤")
        cTextTW = cTextTW.Replace("檔案", "文件")

        cTextTW = cTextTW.Replace("硬碟", "硬盤")
        cTextTW = cTextTW.Replace("圖示", "圖標")
        cTextTW = cTextTW.Replace("進階", "高級")
        cTextTW = cTextTW.Replace("互動", "交互")
        cTextTW = cTextTW.Replace("稽核", "審核")
        cTextTW = cTextTW.Replace("重新開機", "重新啟動")
        cTextTW = cTextTW.Replace("反應", "反饋")
        cTextTW = cTextTW.Replace("線上", "在線")

        cTextTW = cTextTW.Replace("連結", "鍵結")
        cTextTW = cTextTW.Replace("主機", "服務器")
        cTextTW = cTextTW.Replace("設定", "設置")
        cTextTW = cTextTW.Replace("元件", "組件")
        cTextTW = cTextTW.Replace("作業系統", "操作系統")
        cTextTW = cTextTW.Replace("晶片", "芯片")
        cTextTW = cTextTW.Replace("連線", "連接")
        cTextTW = cTextTW.Replace("合約", "合同")

        ' The longer phrase containing 滑鼠 is replaced before the bare 滑鼠 rule, so it gets its own
        ' target instead of a partial one.
        cTextTW = cTextTW.Replace("點擊二下", "雙擊")
        cTextTW = cTextTW.Replace("點擊滑鼠2下", "鼠標雙擊")
        cTextTW = cTextTW.Replace("滑鼠", "鼠標")
        cTextTW = cTextTW.Replace("工作列", "任務欄")
        cTextTW = cTextTW.Replace("用戶端", "客戶端")
        cTextTW = cTextTW.Replace("展示", "演示")
        cTextTW = cTextTW.Replace("字型", "字體")

        cTextTW = cTextTW.Replace("送出", "提交")
        cTextTW = cTextTW.Replace("支援", "支持")
        cTextTW = cTextTW.Replace("關聯", "聯動")
        ' The two-character 傳票 rule must run before the single-character 傳 rule, or it would never
        ' match.
        cTextTW = cTextTW.Replace("傳票", "憑證")
        cTextTW = cTextTW.Replace("傳", "憑")
        cTextTW = cTextTW.Replace("檢視", "查看")
        cTextTW = cTextTW.Replace("資訊", "信息")
        cTextTW = cTextTW.Replace("行動電話", "移動電話")

        cTextTW = cTextTW.Replace("匯入", "導入")
        cTextTW = cTextTW.Replace("匯出", "導出")
        cTextTW = cTextTW.Replace("西元", "公元")
        cTextTW = cTextTW.Replace("行銷", "營銷")
        cTextTW = cTextTW.Replace("需求", "訴求")
        cTextTW = cTextTW.Replace("營業稅", "增值稅")

        cTextTW = cTextTW.Replace("信箱", "郵箱")
        cTextTW = cTextTW.Replace("封鎖", "阻止")
        cTextTW = cTextTW.Replace("促銷", "擴銷")
        cTextTW = cTextTW.Replace("後", "后")
        cTextTW = cTextTW.Replace("諮", "咨")

        Return cTextTW
    End Function
    ''' <summary>
    ''' Converts text only when PuC153 is "A": the replacements in T_C run first, then the result
    ''' goes to pu_twcn. Any other setting, or any exception, returns the input unchanged. Its body
    ''' is the same as fw.
    ''' </summary>
    Public Function fun_TWtoCN(ByVal cTextTW As String) As String
        Dim objBislogic As New EZTSlogic.Bislogic
        Try
            Dim tc_select As String = PuC153
            Select Case tc_select
                Case "A"
                    cTextTW = T_C(cTextTW)
                    Return objBislogic.pu_twcn(cTextTW)
                Case Else
                    Return cTextTW
            End Select
        Catch ex As Exception
            Return cTextTW
        End Try
    End Function
    ''' <summary>
    ''' Short-name converter used throughout this module. It behaves like fun_TWtoCN, so callers can
    ''' pass every caption through it, and the text stays as it is unless PuC153 is "A".
    ''' </summary>
    Public Function fw(ByVal cTextTW As String) As String
        Dim objBislogic As New EZTSlogic.Bislogic
        Try
            Dim tc_select As String = PuC153
            Select Case tc_select
                Case "A"
                    cTextTW = T_C(cTextTW)
                    Return objBislogic.pu_twcn(cTextTW)
                Case Else
                    Return cTextTW
            End Select
        Catch ex As Exception
            Return cTextTW
        End Try
    End Function
    ''' <summary>
    ''' Walks a form and converts the captions of labels, link labels, radio buttons, check boxes,
    ''' buttons, tool strip buttons (text and tooltip), top-level menu items and group boxes,
    ''' recursing into other containers. It returns False without touching anything when conversion
    ''' is off, and False if any step throws.
    ''' </summary>
    Public Function fun_FromTWtoCN(ByRef tmpForm As Form) As Boolean
        If PuC153 <> "A" Then Return False
        Try
            tmpForm.Text = fw(tmpForm.Text)
            Dim tmpControlItem As Control
            For Each tmpControlItem In tmpForm.Controls
                If TypeOf tmpControlItem Is Label Then
                    tmpControlItem.Text = fw(tmpControlItem.Text)
                ElseIf TypeOf tmpControlItem Is LinkLabel Then
                    tmpControlItem.Text = fw(tmpControlItem.Text)
                ElseIf TypeOf tmpControlItem Is RadioButton Then
                    tmpControlItem.Text = fw(tmpControlItem.Text)
                ElseIf TypeOf tmpControlItem Is CheckBox Then
                    tmpControlItem.Text = fw(tmpControlItem.Text)
                ElseIf TypeOf tmpControlItem Is Button Then
                    tmpControlItem.Text = fw(tmpControlItem.Text)
                ElseIf TypeOf tmpControlItem Is ToolStrip Then
                    With CType(tmpControlItem, ToolStrip)
                        For Each tsbt As ToolStripItem In .Items
                            If TypeOf tsbt Is ToolStripButton Then
                                CType(tsbt, ToolStripButton).Text = fw(CType(tsbt, ToolStripButton).Text)
                                CType(tsbt, ToolStripButton).ToolTipText = fw(CType(tsbt, ToolStripButton).ToolTipText)
                            End If
                        Next
                    End With
                ElseIf TypeOf tmpControlItem Is MenuStrip Then
                    With CType(tmpControlItem, MenuStrip)
                        ' Only top-level menu items are converted; their drop-down entries are not
                        ' visited.
                        For Each tsbt As ToolStripMenuItem In .Items
                            If TypeOf tsbt Is ToolStripMenuItem Then
                                CType(tsbt, ToolStripMenuItem).Text = fw(CType(tsbt, ToolStripMenuItem).Text)
                                CType(tsbt, ToolStripMenuItem).ToolTipText = fw(CType(tsbt, ToolStripMenuItem).ToolTipText)
                            End If
                        Next
                    End With
                ElseIf tmpControlItem.HasChildren Then
                    If TypeOf tmpControlItem Is GroupBox Then
                        tmpControlItem.Text = fw(tmpControlItem.Text)
                    End If
                    ' Recursion uses the same routine; its Boolean result is not checked here.
                    fun_FromTWtoCN(tmpControlItem)
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Combined styling and text pass used by SetFontSize. It swaps the font family for large
    ''' fonts, converts captions through fw, normalises several colours and recurses into
    ''' containers. The outer Try means an exception on any child ends the walk of this container
    ''' without a report.
    ''' </summary>
    Private Sub Sub_fromTwtoCn_new(ByRef container As Control, ByVal fontname As String)
        Try
            Dim tmpControlItem As Control = Nothing
            For Each tmpControlItem In container.Controls
                '字体 20180720 
                If tmpControlItem.Font.Size >= 12 Then
                    Try
                        If tmpControlItem.Tag = "no_size" Then
                        Else
                            tmpControlItem.Font = New Font(fontname, tmpControlItem.Font.Size, tmpControlItem.Font.Style)
                        End If
                    Catch ex As Exception

                    End Try
                End If

                If TypeOf tmpControlItem Is Label Then
                    tmpControlItem.Text = fw(tmpControlItem.Text)
                    ' Borderless labels with the default dark text colour become transparent so
                    ' the form background shows through. Labels on a LightGoldenrodYellow
                    ' background keep it.
                    If CType(tmpControlItem, Label).BorderStyle = BorderStyle.None And CType(tmpControlItem, Label).ForeColor = Color.FromArgb(30, 30, 30) And CType(tmpControlItem, Label).BackColor <> Color.LightGoldenrodYellow Then
                        CType(tmpControlItem, Label).BackColor = Color.Transparent
                    End If
                ElseIf TypeOf tmpControlItem Is LinkLabel Then
                    tmpControlItem.Text = fw(tmpControlItem.Text)
                ElseIf TypeOf tmpControlItem Is RadioButton Then
                    tmpControlItem.Text = fw(tmpControlItem.Text)
                ElseIf TypeOf tmpControlItem Is CheckBox Then
                    tmpControlItem.Text = fw(tmpControlItem.Text)
                    ' Black or white check box text is replaced by the same dark grey that buttons
                    ' always get below.
                    If CType(tmpControlItem, CheckBox).ForeColor = Color.Black Or CType(tmpControlItem, CheckBox).ForeColor = Color.White Then CType(tmpControlItem, CheckBox).ForeColor = Color.FromArgb(30, 30, 30)
                ElseIf TypeOf tmpControlItem Is Button Then
                    tmpControlItem.Text = fw(tmpControlItem.Text)
                    CType(tmpControlItem, Button).ForeColor = Color.FromArgb(30, 30, 30)
                ElseIf TypeOf tmpControlItem Is TextBox Then
                    ' The ARGB components are compared one by one because Color equality also
                    ' compares names, so Color.White would not equal an unnamed opaque white.
                    ' Either kind of white back colour is replaced with UnLockColor.
                    If CType(tmpControlItem, TextBox).BackColor.A = 255 And CType(tmpControlItem, TextBox).BackColor.R = 255 And CType(tmpControlItem, TextBox).BackColor.G = 255 And CType(tmpControlItem, TextBox).BackColor.B = 255 Then
                        CType(tmpControlItem, TextBox).BackColor = UnLockColor
                    End If
                ElseIf TypeOf tmpControlItem Is ComboBox Then
                    If CType(tmpControlItem, ComboBox).BackColor.A = 255 And CType(tmpControlItem, ComboBox).BackColor.R = 255 And CType(tmpControlItem, ComboBox).BackColor.G = 255 And CType(tmpControlItem, ComboBox).BackColor.B = 255 Then
                        CType(tmpControlItem, ComboBox).BackColor = UnLockColor
                    End If
                ElseIf TypeOf tmpControlItem Is ToolStrip Then
                    With CType(tmpControlItem, ToolStrip)
                        For Each tsbt As ToolStripItem In .Items
                            If TypeOf tsbt Is ToolStripButton Then
                                CType(tsbt, ToolStripButton).Text = fw(CType(tsbt, ToolStripButton).Text)
                                CType(tsbt, ToolStripButton).ToolTipText = fw(CType(tsbt, ToolStripButton).ToolTipText)
                                '字体颜色 20180705

                                If CType(tsbt, ToolStripButton).Text.Trim.ToUpper() <> "EZTOOL" Then CType(tsbt, ToolStripButton).ForeColor = Color.FromArgb(210, 210, 210)
                                ' The style is chosen by the strip's first item. When that item is
                                ' EZTOOL, all buttons on the strip get 10pt bold and a 5-pixel
                                ' bottom margin; otherwise they get 12pt bold.
                                If CType(tmpControlItem, ToolStrip).Items(0).Text.Trim.ToUpper() = "EZTOOL" Then
                                    CType(tsbt, ToolStripButton).Font = New Font(fontname, 10, FontStyle.Bold)
                                    CType(tsbt, ToolStripButton).Margin = New Padding(0, 0, 0, 5)
                                Else
                                    CType(tsbt, ToolStripButton).Font = New Font(fontname, 12, FontStyle.Bold)
                                End If
                            End If
                        Next
                    End With
                ElseIf TypeOf tmpControlItem Is MenuStrip Then
                    With CType(tmpControlItem, MenuStrip)
                        For Each tsbt As ToolStripMenuItem In .Items
                            If TypeOf tsbt Is ToolStripMenuItem Then
                                CType(tsbt, ToolStripMenuItem).Text = fw(CType(tsbt, ToolStripMenuItem).Text)
                                CType(tsbt, ToolStripMenuItem).ToolTipText = fw(CType(tsbt, ToolStripMenuItem).ToolTipText)
                            End If
                        Next
                    End With
                ElseIf TypeOf tmpControlItem Is TabControl Then
                    ' Tab page titles are converted first, then the pages' contents through
                    ' recursion.
                    fw_TabControl(tmpControlItem)
                    Sub_fromTwtoCn_new(tmpControlItem, fontname)
                ElseIf TypeOf tmpControlItem Is DataGridView Then
                ElseIf tmpControlItem.HasChildren Then
                    If TypeOf tmpControlItem Is GroupBox Then
                        tmpControlItem.Text = fw(tmpControlItem.Text)
                    ElseIf TypeOf tmpControlItem Is DataGridView Then
                        CType(tmpControlItem, DataGridView).SelectionMode = DataGridViewSelectionMode.CellSelect
                    End If
                    Sub_fromTwtoCn_new(tmpControlItem, fontname)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Converts a grid's column headers once. The Tag is set to "1" after the pass, so later calls
    ''' on the same grid skip it instead of converting already converted text. It returns False if
    ''' anything throws.
    ''' </summary>
    Public Function fw_gridhand(ByRef objdgv As DataGridView) As Boolean
        Try
            If objdgv.Tag = "" Then
                For i = 0 To objdgv.ColumnCount - 1
                    objdgv.Columns(i).HeaderText = fw(objdgv.Columns(i).HeaderText)
                Next
                objdgv.Tag = "1"
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Converts each tab page title through fw. It returns False if any page assignment throws,
    ''' leaving the earlier pages already converted.
    ''' </summary>
    Public Function fw_TabControl(ByRef objtabc As TabControl) As Boolean
        Try
            For i = 0 To objtabc.TabPages.Count - 1
                objtabc.TabPages(i).Text = fw(objtabc.TabPages(i).Text)
            Next
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
End Module
