' Partial form code that does two jobs: it toggles DataGridView3 between a normal layout below
' Label26 and a full-form layout, and it splits selected order lines. Each row of mydt2 that has
' an A01, an SValue of "V" and a positive NewQty is handled in turn. The row's stored TBB011L
' line, joined with TBB011LGS, is read back and validated. Copies carrying the split quantity go
' into the temp tables. The original line's quantity and amount are then reduced, and the line is
' deleted once its quantity reaches zero. Every statement runs through the shared AdoConn1.objCmd,
' so each one replaces the previous CommandText.
Partial Public Class frmCustOrderOpen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A double-click on a column header switches the grid between its two layouts and brings it in
    ''' front of the other controls.
    ''' </summary>
    Private Sub DataGridView3_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView3.ColumnHeaderMouseDoubleClick
        DataGridView3.BringToFront()
        ' A top of 0 means the grid is currently enlarged, so it goes back under Label26 with the
        ' normal image height and the last argument False.
        If DataGridView3.Location.Y = 0 Then
            reGVitem(DataGridView3, Label26.Location.Y + 50, Me.Size.Width - 10, Me.Size.Height - (Label26.Location.Y + 50 + 35), PuImageHight, 0, False)
        Else
            ' Enlarges the grid to fill the form from the top, using the big image height and
            ' passing True.
            reGVitem(DataGridView3, 0, Me.Size.Width - 10, Me.Size.Height - 35, PuBigImageHight, 0, True)
        End If
    End Sub


    Private Sub DataGridView3_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView3.DataBindingComplete


    End Sub


    ''' <summary>
    ''' Each raised error stops the loop. Rows already processed before the error keep their
    ''' database changes, since nothing here reverses them.
    ''' </summary>
    Private Sub InData_mydt2Exe(ByVal by_s_訂單WHID As String)
        Dim mys As String
        Dim myGS As New DataTable
        Dim v3, v4, vQ As String
        With Me.mydt2
            For i = 0 To .Rows.Count - 1
                If Trim(.Rows(i)("A01") & "") = "" Then Continue For
                If Trim(.Rows(i)("SValue") & "") <> "V" Then Continue For
                ' Rows with a zero or negative NewQty fall through to the table reset at the
                ' bottom and change nothing.
                If .Rows(i)("NewQty") > 0 Then
                    mys = " select a.*,"
                    mys &= "rtrim(" & Ft_IIF_Isnull("a2.C03", "''") & ") as GS1,"
                    mys &= "rtrim(" & Ft_IIF_Isnull("a2.C04", "''") & ") as GS2"
                    mys &= " from (TBB011L a "
                    mys &= " left join TBB011LGS a2 on a.A01=a2.A01 and a.A03=a2.A03)"
                    mys &= " where a.A01={0} and a.A02={1} and a.A03={2}"
                    mys = String.Format(mys, SqlInsert(.Rows(i)("A01")), SqlInsert(.Rows(i)("A02")), SqlInsert(.Rows(i)("A03"), True))
                    AdoConn1.objCmd.CommandText = mys
                    AdoConn1.objAdapt.SelectCommand = AdoConn1.objCmd
                    ' Fill appends to myGS, so Rows(0) only belongs to the current line because
                    ' the table is cleared at the end of each pass.
                    AdoConn1.objAdapt.Fill(myGS)
                    If myGS.Rows.Count > 0 Then
                        ' A non-blank C12 on the stored line blocks the split for this order.
                        If Trim(myGS.Rows(0)("C12") & "") <> "" Then
                            Err.Description = pub_配對折扣 & fw("，無法拆單。")
                            Err.Raise(Number:=1)
                        End If

                        ' The check uses the quantity held in the grid row, not the freshly read
                        ' one. For example, C02 = 5 with NewQty = 6 raises an error.
                        If .Rows(i)("C02") < .Rows(i)("NewQty") Then
                            Err.Description = fw("錯誤[") & .Rows(i)("C01Name") & fw("]!!拆單數量不可超過訂單量。")
                            Err.Raise(Number:=1)
                        End If

                        ' The values are positional, so they must follow the column order of the
                        ' list LangTBHand returns for TBB011L.
                        mys = " insert into " & Ft_TableTemp("TBB011LTemp") & " (" & LangTBHand("TBB011L") & ") values ("
                        mys &= SqlInsert(myGS.Rows(0)("A01")) & ","
                        mys &= SqlInsert(myGS.Rows(0)("A02")) & ","
                        mys &= SqlInsert(myGS.Rows(0)("A03"), True) & ","
                        mys &= SqlInsert(myGS.Rows(0)("C01") & "") & ","
                        mys &= SqlInsert(.Rows(i)("NewQty"), True) & ","
                        mys &= SqlInsert(myGS.Rows(0)("C03"), True) & ","

                        ' The amount of the split line is NewQty × unit price C03 × C06 percent,
                        ' rounded to intRound places. For example, 2 × 150 × 90/100 = 270.
                        v4 = RoundS(.Rows(i)("NewQty") * myGS.Rows(0)("C03") * (CDbl(myGS.Rows(0)("C06")) / 100), intRound)
                        '拆單明細
                        mys &= SqlInsert(v4, True) & ","
                        mys &= SqlInsert(myGS.Rows(0)("C05")) & ","
                        mys &= SqlInsert(myGS.Rows(0)("C06"), True) & ","

                        mys &= SqlInsert(myGS.Rows(0)("C07") & "") & ","
                        mys &= SqlInsert(myGS.Rows(0)("C08")) & ","
                        mys &= SqlInsert(myGS.Rows(0)("C10") & "") & ","
                        mys &= SqlInsert(myGS.Rows(0)("C11") & "") & ","
                        mys &= SqlInsert(myGS.Rows(0)("C12") & "") & ","
                        mys &= SqlInsert(myGS.Rows(0)("C13") & "") & ","
                        mys &= SqlInsert(myGS.Rows(0)("C14") & "", True) & ","
                        mys &= SqlInsert(myGS.Rows(0)("C15") & "", True) & ","
                        mys &= SqlInsert(myGS.Rows(0)("C16") & "", True) & ","

                        mys &= String.Format("{0},", SqlInsert(myGS.Rows(0)("C17") & ""))
                        mys &= String.Format("{0},", SqlInsert(myGS.Rows(0)("C18") & ""))
                        mys &= String.Format("{0},", SqlInsert(myGS.Rows(0)("C19") & ""))
                        mys &= String.Format("{0},", SqlInsert(myGS.Rows(0)("C20") & ""))
                        mys &= String.Format("{0},", SqlInsert(myGS.Rows(0)("C21") & ""))
                        mys &= String.Format("{0},", SqlInsert(myGS.Rows(0)("C22") & ""))
                        mys &= String.Format("{0},", SqlInsert(myGS.Rows(0)("C23") & ""))
                        mys &= String.Format("{0},", SqlInsert(myGS.Rows(0)("C24") & "", True))
                        mys &= String.Format("{0},", SqlInsert(myGS.Rows(0)("C25") & "", True))

                        ' The last four columns of the temp line start at 0.
                        mys &= String.Format("{0},", SqlInsert("0", True))
                        mys &= String.Format("{0},", SqlInsert("0", True))
                        mys &= String.Format("{0},", SqlInsert("0", True))
                        mys &= String.Format("{0})", SqlInsert("0", True))
                        AdoConn1.objCmd.CommandText = mys
                        AdoConn1.objCmd.ExecuteNonQuery()

                        '**************************
                        'Insert TBB011LGS
                        v3 = " A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11"
                        ' Fourteen values are supplied in the same order as v3. C02 takes the
                        ' passed-in warehouse/order id, and C07 takes the split quantity.
                        mys = " insert into  " & Ft_Tb("TBB011LGSTemp") & " (" & v3 & ") values ("
                        mys &= SqlInsert(myGS.Rows(0)("A01")) & ","
                        mys &= SqlInsert(myGS.Rows(0)("A02")) & ","
                        mys &= SqlInsert(myGS.Rows(0)("A03"), True) & ","
                        mys &= SqlInsert(myGS.Rows(0)("C01") & "") & ","
                        mys &= SqlInsert(by_s_訂單WHID) & ","
                        ' GS1 is trimmed and upper-cased before it is stored.
                        mys &= SqlInsert(Trim(myGS.Rows(0)("GS1") & "").ToString().ToUpper()) & ","
                        mys &= SqlInsert(myGS.Rows(0)("GS2") & "") & ","

                        mys = mys & String.Format("{0},", SqlInsert(""))
                        mys = mys & String.Format("{0},", SqlInsert(""))
                        mys = mys & String.Format("{0},", SqlInsert(.Rows(i)("NewQty"), True))
                        mys = mys & String.Format("{0},", SqlInsert("0", True))
                        mys = mys & String.Format("{0},", SqlInsert(""))
                        mys = mys & String.Format("{0},", SqlInsert(""))
                        mys = mys & String.Format("{0})", SqlInsert(""))
                        AdoConn1.objCmd.CommandText = mys
                        AdoConn1.objCmd.ExecuteNonQuery()

                        '訂單減量
                        vQ = CDbl(myGS.Rows(0)("C02")) - CDbl(.Rows(i)("NewQty"))
                        ' The remaining amount is the stored C04 minus the split amount. For
                        ' example, 450 − 270 = 180, and the remaining quantity is 5 − 2 = 3.
                        v4 = RoundS(CDbl(myGS.Rows(0)("C04")) - CDbl(v4), intRound)
                        ' vQ and v4 are placed into the SQL as plain text, without SqlInsert.
                        mys = String.Format(" Update TBB011L set C02={0},C04={1}", vQ, v4)
                        mys &= String.Format(" where A01={0} and A02={1} and A03={2}", SqlInsert(.Rows(i)("A01")), SqlInsert(.Rows(i)("A02")), SqlInsert(.Rows(i)("A03"), True))
                        AdoConn1.objCmd.CommandText = mys
                        AdoConn1.objCmd.ExecuteNonQuery()

                        ' TBB011LGS is matched on A01 and A03 only, so every row with that pair
                        ' gets the new remaining quantity.
                        mys = String.Format(" Update TBB011LGS set C07={0}", vQ)
                        mys &= String.Format(" where A01={0} and A03={1}", SqlInsert(.Rows(i)("A01")), SqlInsert(.Rows(i)("A03"), True))
                        AdoConn1.objCmd.CommandText = mys
                        AdoConn1.objCmd.ExecuteNonQuery()

                        '訂單數量為0將其刪除
                        mys = " Delete From TBB011L where A01={0} and A02={1} and A03={2} and C02=0"
                        ' This delete only removes the line when the whole quantity was split off,
                        ' that is, when NewQty equalled C02.
                        mys = String.Format(mys, SqlInsert(.Rows(i)("A01")), SqlInsert(.Rows(i)("A02")), SqlInsert(.Rows(i)("A03"), True))
                        AdoConn1.objCmd.CommandText = mys
                        AdoConn1.objCmd.ExecuteNonQuery()

                        ' This removes the matching TBB011LGS rows once their quantity C07 has
                        ' dropped to zero.
                        mys = " Delete From TBB011LGS where A01={0} and A03={1} and C07=0"
                        mys = String.Format(mys, SqlInsert(.Rows(i)("A01")), SqlInsert(.Rows(i)("A03"), True))
                        AdoConn1.objCmd.CommandText = mys
                        AdoConn1.objCmd.ExecuteNonQuery()
                        '**************************
                    Else
                        ' When no stored line matches the keys, the order changed after it was
                        ' queried, and the user is told to query again.
                        Err.Description = "訂單:" & .Rows(i)("A01") & ",已被改變,請重新查詢."
                        Err.Raise(Number:=1)
                    End If
                End If

                ' Reset also drops the columns, so the next Fill rebuilds the schema from its own
                ' query.
                myGS.Clear()
                myGS.Reset()
            Next
        End With
    End Sub
End Class
