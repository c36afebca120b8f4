' Rebuilds a set of copy tables whose names end in GS. Each one is emptied and then refilled with
' a single INSERT ... SELECT from its source table, one table after another, on the shared
' AdoConn1.objCmd command. Most sources are detail rows joined to a header table on A01, and one
' header column is carried into each copy as C02. Columns that the sources do not supply are
' filled with empty strings or 0. The statements run in a fixed order, and the first one that
' throws stops the rest and becomes a False return with the message in referrmsg.
Partial Module fun_Update2
    ''' <summary>
    ''' Returns True only when every delete and insert below has completed. referrmsg is cleared on
    ''' entry, so callers see an empty string on success and the exception text on failure.
    ''' </summary>
    Public Function fun_TBB005GS_up(ByRef referrmsg As String) As Boolean
        Dim SQL As String = ""
        referrmsg = ""
        Try
            ' Each block deletes before it inserts, so the copy holds only the current source
            ' rows. Without the delete, repeated runs would append the same rows again.
            SQL = " delete from TBB005GS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            ' The insert names no target columns, so the select list must match TBB005GS in column
            ' count and order. The aliases only aid reading and do not map values to columns by
            ' name.
            SQL = " insert into TBB005GS "
            ' TBB005 is copied without a join. A04–A07 and C06–C08 are written as empty strings,
            ' and C03–C05 as 0.
            SQL &= " select A01,A02,A03,'' as A04,'' as A05,'' as A06,'' as A07"
            SQL &= " ,C01,C02,0 as C03,0 as C04,0 as C05,'' as C06,'' as C07"
            SQL &= " ,'' as C08 from TBB005"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

            SQL = " delete from TBB015GS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " insert into TBB015GS"
            SQL &= " select a.A01,a.A02,a.A03,a.C01"
            SQL &= ",b.C18 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C04 as C07"
            SQL &= " ,0 as C08,'' as C09,'' as C10,'' as C11"
            ' Because this is an inner join, a TBB015 row whose A01 has no TBB014 row is left out
            ' of the copy. If two TBB014 rows shared one A01, each matching TBB015 row would be
            ' copied twice.
            SQL &= "  from TBB015 a inner join TBB014 b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

            SQL = " delete from TBB017GS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " insert into TBB017GS"
            SQL &= " select a.A01,a.A02,a.A03,a.C01"
            SQL &= ",b.C13 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C03 as C07"
            SQL &= " ,0 as C08,'' as C09,'' as C10,'' as C11"
            SQL &= "  from TBB017 a inner join TBB016 b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

            SQL = " delete from TBB108GS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " insert into TBB108GS"
            ' Unlike the other copies, this select has no A03 and takes a second header column,
            ' b.C03, into C09. The positional insert therefore depends on TBB108GS having this
            ' shorter column layout.
            SQL &= " select a.A01,a.A02,a.C01"
            SQL &= " ,b.C02 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C02 as C07"
            SQL &= " ,0 as C08"
            SQL &= ",b.C03 as C09"
            SQL &= ",'' as C10,'' as C11"
            SQL &= "  from TBB108 a inner join TBB107 b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

            SQL = " delete from TBB019GS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " insert into TBB019GS"
            ' In this block and in the TBB021 block, the copy's C01 comes from the source's C02
            ' rather than from its C01.
            SQL &= " select a.A01,a.A02,a.A03,a.C02 as C01"
            SQL &= ",b.C11 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C04 as C07"
            SQL &= " ,0 as C08,'' as C09,'' as C10,'' as C11"
            SQL &= "  from TBB019 a inner join TBB018 b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

            SQL = " delete from TBB021GS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " insert into TBB021GS"
            SQL &= " select a.A01,a.A02,a.A03,a.C02 as C01"
            SQL &= ",b.C10 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C04 as C07"
            SQL &= " ,0 as C08,'' as C09,'' as C10,'' as C11"
            SQL &= "  from TBB021 a inner join TBB020 b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

            SQL = " delete from TBB007GS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " insert into TBB007GS"
            SQL &= " select a.A01,a.A02,a.A03,a.C01 as C01"
            SQL &= ",b.C13 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C02 as C07"
            ' Only this copy gets a twelfth trailing column, C12, taken from a.C06.
            SQL &= ",0 as C08,'' as C09,'' as C10,'' as C11,a.C06 as C12"
            SQL &= "  from TBB007 a inner join TBB006 b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

            SQL = " delete from TBB011GS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " insert into TBB011GS"
            SQL &= " select a.A01,a.A02,a.A03,a.C01 as C01"
            SQL &= ",b.C43 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C02 as C07"
            SQL &= " ,0 as C08,'' as C09,'' as C10,'' as C11"
            SQL &= "  from TBB011 a inner join TBB009 b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

            SQL = " delete from TBB011RGS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            ' The R and D blocks repeat the TBB011 copy against TBB011R/TBB009R and
            ' TBB011D/TBB009D, taking the same header column, C43.
            SQL = " insert into TBB011RGS"
            SQL &= " select a.A01,a.A02,a.A03,a.C01 as C01"
            SQL &= ",b.C43 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C02 as C07"
            SQL &= " ,0 as C08,'' as C09,'' as C10,'' as C11"
            SQL &= "  from TBB011R a inner join TBB009R b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

            SQL = " delete from TBB011DGS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " insert into TBB011DGS"
            SQL &= " select a.A01,a.A02,a.A03,a.C01 as C01"
            SQL &= ",b.C43 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C02 as C07"
            SQL &= " ,0 as C08,'' as C09,'' as C10,'' as C11"
            SQL &= "  from TBB011D a inner join TBB009D b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = "	delete from TBB164GS"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            ' This insert lists its target columns, so values are matched to that list by
            ' position. For example, b.C32 goes to C02, the four empty strings go to C03–C06,
            ' a.C03 goes to C07, and the 0 goes to C08.
            SQL = "	insert into TBB164GS (A01,A02,A03,C01,C02,C03,C04,C05,C06,C07,C08,C09,C10,C11) select a.A01,a.A02,a.A03,a.C01,b.C32"
            SQL &= "	,'','','','',a.C03,0,'','','' from TBB164 a inner join TBB163 b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " delete from TBB181GS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " insert into TBB181GS"
            SQL &= " select a.A01,a.A02,a.A03,a.C01 as C01"
            SQL &= ",b.C63 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C02 as C07"
            SQL &= " ,0 as C08,'' as C09,'' as C10,'' as C11"
            SQL &= "  from TBB181 a inner join TBB179 b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

            SQL = " delete from TBB186GS "
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()
            SQL = " insert into TBB186GS"
            SQL &= " select a.A01,a.A02,a.A03,a.C01 as C01"
            SQL &= ",b.C63 as C02"
            SQL &= ",'' as C03,'' as C04,'' as C05,'' as C06"
            SQL &= ",a.C02 as C07"
            SQL &= " ,0 as C08,'' as C09,'' as C10,'' as C11"
            SQL &= "  from TBB186 a inner join TBB184 b on a.A01=b.A01"
            AdoConn1.objCmd.CommandText = SQL
            AdoConn1.objCmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Err.Description holds the caught exception's message. Nothing in this function rolls
            ' back statements that already ran, so a failure partway through can leave earlier GS
            ' tables refreshed and later ones unchanged.
            referrmsg = Err.Description
            Return False
        End Try
        ' Reached only after every block above has executed without an exception.
        Return True
    End Function
End Module
