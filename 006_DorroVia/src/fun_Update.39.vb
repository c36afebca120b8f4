' Loads the settings of the current store, keyed by PuWarehouse, into module-level Pu globals, and
' creates the store's rows when they are missing. It reads one row from TBA001WH and then, inside
' the same Try, one row from TBA001WHM. Both reads go through the caller's shared DB.objCmd and
' DB.objAdapt and reuse one DataTable. After loading, it forces a few values, writes two TBA001
' columns that are still blank, and derives boolean flags. It then calls the e-invoice, ini and
' computer-option loaders, and those calls only run after every store value has been settled. Any
' failure either raises error 1 or is swallowed, depending on PubCodeFlag.
Imports DorroVia.Fun_Days
Imports DorroVia.Fun_App
Imports DorroVia.Fun_App1
Imports DorroVia.Fun_App2
Imports DorroVia.Fun_App3
Imports DorroVia.Fun_App4
Imports DorroVia.Fun_App5
Imports DorroVia.Fun_App6
Imports DorroVia.Fun_App7
Imports DorroVia.Fun_App8
Imports DorroVia.Fun_App9
Imports DorroVia.Fun_App10
Imports DorroVia.Fun_Depreciation
Imports DorroVia.Fun_Report
Imports DorroVia.fun_Update_Start
Imports System.Data.SqlClient

Partial Module fun_Update
    ''' <summary>
    ''' Reads the store settings for PuWarehouse into globals and returns nothing, so callers see
    ''' the result only through the Pu variables. DB must already have objCmd and objAdapt ready.
    ''' objCmd is reused for every query and update here, so its CommandText is overwritten each
    ''' time and must not be in use by anything else during the call.
    ''' </summary>
    Sub fun_LoadStoreOption(ByRef DB As EZTSlogic.ClassDB)
        Dim xSQLCmd$
        ' One DataTable is reused for both reads. Clear removes its rows and Reset also drops its
        ' columns, so each Fill rebuilds the schema from the table it queries.
        Dim TmpDT1 As New DataTable
        TmpDT1.Clear()
        TmpDT1.Reset()
        ' Selects every column of the store's row in TBA001WH. Single quotes in PuWarehouse are
        ' doubled so a quote in the warehouse code stays inside the SQL literal, and appending ""
        ' turns a Nothing warehouse into an empty key.
        xSQLCmd = "select a.* " & _
                  "from TBA001WH a " & _
                  "where a.A01='" & (PuWarehouse & "").Replace("'", "''") & "'"
        DB.objCmd.CommandText = xSQLCmd
        DB.objAdapt.SelectCommand = DB.objCmd
        ' Fill adds whatever rows match. Only row 0 is read below, so if several rows share A01,
        ' the first one returned wins.
        DB.objAdapt.Fill(TmpDT1)
        ' With no matching row, the globals are not reloaded and keep their earlier values; the
        ' Else branch only creates the rows.
        If TmpDT1.Rows.Count > 0 Then
            ' Any missing column makes Item throw. Globals assigned before the failing column
            ' already hold new values, while those after it keep old ones, because no rollback
            ' happens in the Catch.
            Try
                ' Appending "" converts a DBNull column into an empty string, so a NULL in the
                ' database becomes "" in the global rather than raising an error on assignment.
                PuStoreName = TmpDT1.Rows(0).Item("C01") & ""
                PuStorePhone = TmpDT1.Rows(0).Item("C02") & ""
                PuStoreMail = TmpDT1.Rows(0).Item("C03") & ""
                PuStoreZip = TmpDT1.Rows(0).Item("C04") & ""
                PuStoreAddess = TmpDT1.Rows(0).Item("C05") & ""
                PuStoreUser = TmpDT1.Rows(0).Item("C06") & ""
                puStorePrSaDef = TmpDT1.Rows(0).Item("C07") & ""

                PuC13 = TmpDT1.Rows(0).Item("C13") & ""
                ' Only the listed single-letter codes are accepted for PuC13; any other value,
                ' including "" from a NULL, falls back to "D". For example, "B" stays "B", while
                ' "Y" or "" becomes "D".
                Select Case PuC13
                    Case "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "X", "Z"
                    Case Else
                        PuC13 = "D"
                End Select

                PuC14 = TmpDT1.Rows(0).Item("C14") & ""
                PuC23 = TmpDT1.Rows(0).Item("C23") & ""

                PuC25 = TmpDT1.Rows(0).Item("C25") & ""
                PuC27 = TmpDT1.Rows(0).Item("C27") & ""
                PuC28 = TmpDT1.Rows(0).Item("C28") & ""
                PuC30 = TmpDT1.Rows(0).Item("C30") & ""
                PuC31 = TmpDT1.Rows(0).Item("C31") & ""
                ' Keeps the text when it is numeric and otherwise stores 0. For example, "12.5"
                ' stays "12.5", while "" or "abc" gives 0. IIf evaluates both arms, which is
                ' harmless here because both are plain reads.
                PuC32 = IIf(IsNumeric(TmpDT1.Rows(0).Item("C32") & "") = True, TmpDT1.Rows(0).Item("C32") & "", 0)
                ' Same rule as PuC32: a non-numeric or NULL C33 becomes 0.
                PuC33 = IIf(IsNumeric(TmpDT1.Rows(0).Item("C33") & "") = True, TmpDT1.Rows(0).Item("C33") & "", 0)
                PuC34 = TmpDT1.Rows(0).Item("C34") & ""
                PuC35 = TmpDT1.Rows(0).Item("C35") & ""
                PuC37 = TmpDT1.Rows(0).Item("C37") & ""
                PuC38 = TmpDT1.Rows(0).Item("C38") & ""
                PuC39 = TmpDT1.Rows(0).Item("C39") & ""
                PuC40 = TmpDT1.Rows(0).Item("C40") & ""
                PuC43 = TmpDT1.Rows(0).Item("C43") & ""

                PuC44 = TmpDT1.Rows(0).Item("C44") & ""
                PuC47 = TmpDT1.Rows(0).Item("C47") & ""
                PuC48 = TmpDT1.Rows(0).Item("C48") & ""
                PuC53 = TmpDT1.Rows(0).Item("C53") & ""
                PuC54 = TmpDT1.Rows(0).Item("C54") & ""
                PuC55 = TmpDT1.Rows(0).Item("C55") & ""

                PuC58 = TmpDT1.Rows(0).Item("C58") & ""
                PuC59 = TmpDT1.Rows(0).Item("C59") & ""
                PuC67 = TmpDT1.Rows(0).Item("C67") & ""
                PuC68 = TmpDT1.Rows(0).Item("C68") & ""
                PuC69 = TmpDT1.Rows(0).Item("C69") & ""

                PuC70 = TmpDT1.Rows(0).Item("C70") & ""
                PuC71 = TmpDT1.Rows(0).Item("C71") & ""
                PuC72 = TmpDT1.Rows(0).Item("C72") & ""
                PuC73 = TmpDT1.Rows(0).Item("C73") & ""

                PuC74 = TmpDT1.Rows(0).Item("C74") & ""
                PuC75 = TmpDT1.Rows(0).Item("C75") & ""
                PuC76 = TmpDT1.Rows(0).Item("C76") & ""
                PuC77 = TmpDT1.Rows(0).Item("C77") & ""
                PuC78 = TmpDT1.Rows(0).Item("C78") & ""
                PuC79 = TmpDT1.Rows(0).Item("C79") & ""

                PuC80 = TmpDT1.Rows(0).Item("C80") & ""
                PuC81 = TmpDT1.Rows(0).Item("C81") & ""
                PuC82 = TmpDT1.Rows(0).Item("C82") & ""
                PuC83 = TmpDT1.Rows(0).Item("C83") & ""

                PuC84 = TmpDT1.Rows(0).Item("C84") & ""
                PuC85 = TmpDT1.Rows(0).Item("C85") & ""
                PuC86 = TmpDT1.Rows(0).Item("C86") & ""
                PuC87 = TmpDT1.Rows(0).Item("C87") & ""
                PuC88 = TmpDT1.Rows(0).Item("C88") & ""
                PuC89 = TmpDT1.Rows(0).Item("C89") & ""
                PuC90 = TmpDT1.Rows(0).Item("C90") & ""
                PuC91 = TmpDT1.Rows(0).Item("C91") & ""
                PuC92 = TmpDT1.Rows(0).Item("C92") & ""
                PuC93 = TmpDT1.Rows(0).Item("C93") & ""
                PuC94 = TmpDT1.Rows(0).Item("C94") & ""
                PuC95 = TmpDT1.Rows(0).Item("C95") & ""
                PuC96 = TmpDT1.Rows(0).Item("C96") & ""
                PuC97 = TmpDT1.Rows(0).Item("C97") & ""
                PuC98 = TmpDT1.Rows(0).Item("C98") & ""
                PuC99 = TmpDT1.Rows(0).Item("C99") & ""
                PuC100 = TmpDT1.Rows(0).Item("C100") & ""
                PuC102 = TmpDT1.Rows(0).Item("C102") & ""
                PuC103 = TmpDT1.Rows(0).Item("C103") & ""
                PuC104 = TmpDT1.Rows(0).Item("C104") & ""
                PuC105 = TmpDT1.Rows(0).Item("C105") & ""

                PuC110 = TmpDT1.Rows(0).Item("C110") & ""
                PuC111 = TmpDT1.Rows(0).Item("C111") & ""
                PuC112 = TmpDT1.Rows(0).Item("C112") & ""
                PuC114 = TmpDT1.Rows(0).Item("C114") & ""
                PuC115 = TmpDT1.Rows(0).Item("C115") & ""
                PuC117 = TmpDT1.Rows(0).Item("C117") & ""
                PuC118 = TmpDT1.Rows(0).Item("C118") & ""
                PuC119 = TmpDT1.Rows(0).Item("C119") & ""

                PuC120 = TmpDT1.Rows(0).Item("C120") & ""
                PuC121 = TmpDT1.Rows(0).Item("C121") & ""
                PuC122 = TmpDT1.Rows(0).Item("C122") & ""
                PuC123 = TmpDT1.Rows(0).Item("C123") & ""
                PuC124 = TmpDT1.Rows(0).Item("C124") & ""
                PuC125 = TmpDT1.Rows(0).Item("C125") & ""

                PuC126 = TmpDT1.Rows(0).Item("C126") & ""
                PuC127 = TmpDT1.Rows(0).Item("C127") & ""
                PuC128 = TmpDT1.Rows(0).Item("C128") & ""
                PuC129 = TmpDT1.Rows(0).Item("C129") & ""
                PuC130 = TmpDT1.Rows(0).Item("C130") & ""
                PuC131 = TmpDT1.Rows(0).Item("C131") & ""
                PuC132 = TmpDT1.Rows(0).Item("C132") & ""
                PuC133 = TmpDT1.Rows(0).Item("C133") & ""
                PuC134 = TmpDT1.Rows(0).Item("C134") & ""
                PuC135 = TmpDT1.Rows(0).Item("C135") & ""
                PuC136 = TmpDT1.Rows(0).Item("C136") & ""
                PuC137 = TmpDT1.Rows(0).Item("C137") & ""

                PuC139 = TmpDT1.Rows(0).Item("C139") & ""
                PuC140 = TmpDT1.Rows(0).Item("C140") & ""
                PuC141 = TmpDT1.Rows(0).Item("C141") & ""
                PuC142 = TmpDT1.Rows(0).Item("C142") & ""
                PuC143 = TmpDT1.Rows(0).Item("C143") & ""
                PuC144 = TmpDT1.Rows(0).Item("C144") & ""
                PuC145 = TmpDT1.Rows(0).Item("C145") & ""
                PuC146 = TmpDT1.Rows(0).Item("C146") & ""
                PuC147 = TmpDT1.Rows(0).Item("C147") & ""
                PuC148 = TmpDT1.Rows(0).Item("C148") & ""
                PuC149 = TmpDT1.Rows(0).Item("C149") & ""
                PuC150 = TmpDT1.Rows(0).Item("C150") & ""
                PuC151 = TmpDT1.Rows(0).Item("C151") & ""
                PuC152 = TmpDT1.Rows(0).Item("C152") & ""
                ' PuC153 is loaded here but may be replaced after the reads, when PubSysTWCN is
                ' not "TW".
                PuC153 = TmpDT1.Rows(0).Item("C153") & ""
                PuC154 = TmpDT1.Rows(0).Item("C154") & ""
                PuC155 = TmpDT1.Rows(0).Item("C155") & ""
                PuC156 = TmpDT1.Rows(0).Item("C156") & ""
                PuC157 = TmpDT1.Rows(0).Item("C157") & ""
                PuC158 = TmpDT1.Rows(0).Item("C158") & ""
                PuC159 = TmpDT1.Rows(0).Item("C159") & ""
                PuC160 = TmpDT1.Rows(0).Item("C160") & ""
                PuC161 = TmpDT1.Rows(0).Item("C161") & ""
                PuC162 = TmpDT1.Rows(0).Item("C162") & ""
                PuC163 = TmpDT1.Rows(0).Item("C163") & ""
                PuC164 = TmpDT1.Rows(0).Item("C164") & ""
                PuC165 = TmpDT1.Rows(0).Item("C165") & ""
                PuC166 = TmpDT1.Rows(0).Item("C166") & ""
                PuC167 = TmpDT1.Rows(0).Item("C167") & ""
                PuC168 = TmpDT1.Rows(0).Item("C168") & ""
                PuC169 = TmpDT1.Rows(0).Item("C169") & ""
                PuC170 = TmpDT1.Rows(0).Item("C170") & ""
                PuC171 = TmpDT1.Rows(0).Item("C171") & ""
                PuC172 = TmpDT1.Rows(0).Item("C172") & ""
                PuC173 = TmpDT1.Rows(0).Item("C173") & ""
                PuC174 = TmpDT1.Rows(0).Item("C174") & ""
                PuC175 = TmpDT1.Rows(0).Item("C175") & ""
                PuC176 = TmpDT1.Rows(0).Item("C176") & ""
                PuC177 = TmpDT1.Rows(0).Item("C177") & ""
                PuC178 = TmpDT1.Rows(0).Item("C178") & ""
                PuC179 = TmpDT1.Rows(0).Item("C179") & ""
                PuC180 = TmpDT1.Rows(0).Item("C180") & ""
                PuC181 = TmpDT1.Rows(0).Item("C181") & ""
                PuC182 = TmpDT1.Rows(0).Item("C182") & ""
                PuC183 = TmpDT1.Rows(0).Item("C183") & ""
                PuC184 = TmpDT1.Rows(0).Item("C184") & ""
                PuC185 = TmpDT1.Rows(0).Item("C185") & ""

                PuC186 = TmpDT1.Rows(0).Item("C186") & ""
                PuC187 = TmpDT1.Rows(0).Item("C187") & ""
                PuC188 = TmpDT1.Rows(0).Item("C188") & ""
                PuC189 = TmpDT1.Rows(0).Item("C189") & ""
                PuC190 = TmpDT1.Rows(0).Item("C190") & ""
                PuC191 = TmpDT1.Rows(0).Item("C191") & ""
                PuC192 = TmpDT1.Rows(0).Item("C192") & ""
                PuC193 = TmpDT1.Rows(0).Item("C193") & ""
                PuC194 = TmpDT1.Rows(0).Item("C194") & ""
                PuC195 = TmpDT1.Rows(0).Item("C195") & ""

                PuC196 = TmpDT1.Rows(0).Item("C196") & ""
                PuC197 = TmpDT1.Rows(0).Item("C197") & ""
                PuC198 = TmpDT1.Rows(0).Item("C198") & ""
                PuC199 = TmpDT1.Rows(0).Item("C199") & ""
                PuC200 = TmpDT1.Rows(0).Item("C200") & ""
                PuC201 = TmpDT1.Rows(0).Item("C201") & ""
                PuC202 = TmpDT1.Rows(0).Item("C202") & ""
                PuC203 = TmpDT1.Rows(0).Item("C203") & ""
                PuC204 = TmpDT1.Rows(0).Item("C204") & ""
                PuC205 = TmpDT1.Rows(0).Item("C205") & ""
                PuC206 = TmpDT1.Rows(0).Item("C206") & ""
                PuC207 = TmpDT1.Rows(0).Item("C207") & ""
                PuC208 = TmpDT1.Rows(0).Item("C208") & ""
                PuC209 = TmpDT1.Rows(0).Item("C209") & ""
                PuC210 = TmpDT1.Rows(0).Item("C210") & ""
                PuC211 = TmpDT1.Rows(0).Item("C211") & ""
                PuC212 = TmpDT1.Rows(0).Item("C212") & ""
                PuC213 = TmpDT1.Rows(0).Item("C213") & ""
                PuC214 = TmpDT1.Rows(0).Item("C214") & ""
                PuC215 = TmpDT1.Rows(0).Item("C215") & ""
                PuC216 = TmpDT1.Rows(0).Item("C216") & ""
                PuC217 = TmpDT1.Rows(0).Item("C217") & ""
                PuC218 = TmpDT1.Rows(0).Item("C218") & ""
                PuC219 = TmpDT1.Rows(0).Item("C219") & ""
                PuC220 = TmpDT1.Rows(0).Item("C220") & ""
                PuC221 = TmpDT1.Rows(0).Item("C221") & ""
                PuC222 = TmpDT1.Rows(0).Item("C222") & ""
                PuC223 = TmpDT1.Rows(0).Item("C223") & ""

                PuC227 = TmpDT1.Rows(0).Item("C227") & ""
                PuC228 = TmpDT1.Rows(0).Item("C228") & ""
                PuC229 = TmpDT1.Rows(0).Item("C229") & ""
                PuC230 = TmpDT1.Rows(0).Item("C230") & ""
                PuC231 = TmpDT1.Rows(0).Item("C231") & ""
                PuC232 = TmpDT1.Rows(0).Item("C232") & ""
                PuC233 = TmpDT1.Rows(0).Item("C233") & ""
                PuC234 = TmpDT1.Rows(0).Item("C234") & ""
                PuC235 = TmpDT1.Rows(0).Item("C235") & ""
                PuC236 = TmpDT1.Rows(0).Item("C236") & ""
                PuC237 = TmpDT1.Rows(0).Item("C237") & ""
                PuC238 = TmpDT1.Rows(0).Item("C238") & ""
                PuC239 = TmpDT1.Rows(0).Item("C239") & ""
                PuC240 = TmpDT1.Rows(0).Item("C240") & ""
                PuC241 = TmpDT1.Rows(0).Item("C241") & ""
                PuC242 = TmpDT1.Rows(0).Item("C242") & ""
                PuC243 = TmpDT1.Rows(0).Item("C243") & ""
                PuC244 = TmpDT1.Rows(0).Item("C244") & ""
                PuC245 = TmpDT1.Rows(0).Item("C245") & ""
                PuC246 = TmpDT1.Rows(0).Item("C246") & ""
                PuC247 = TmpDT1.Rows(0).Item("C247") & ""
                PuC248 = TmpDT1.Rows(0).Item("C248") & ""
                PuC249 = TmpDT1.Rows(0).Item("C249") & ""
                ' PuC250 is the last value taken from TBA001WH; the values from PuC251 onward live
                ' in the companion table TBA001WHM.
                PuC250 = TmpDT1.Rows(0).Item("C250") & ""

                ' Resetting before the second Fill matters. Without it, the columns from TBA001WH
                ' would stay in the table and Fill would merge TBA001WHM's columns into that old
                ' schema.
                TmpDT1.Clear()
                TmpDT1.Reset()
                ' Same key and the same quote doubling as the first query, now against TBA001WHM.
                ' This read is still inside the outer Try, so a failure here is handled like a
                ' failure in the first block.
                xSQLCmd = "select a.* from TBA001WHM a where a.A01='" & (PuWarehouse & "").Replace("'", "''") & "'"
                DB.objCmd.CommandText = xSQLCmd
                DB.objAdapt.SelectCommand = DB.objCmd
                DB.objAdapt.Fill(TmpDT1)
                ' When the store exists in TBA001WH but has no TBA001WHM row, the companion row is
                ' created instead, and PuC251 through PuC435 keep whatever values they held before
                ' this call.
                If TmpDT1.Rows.Count > 0 Then
                    ' PuC251 may still be overwritten below with "B" when both PuC291 and PuC293
                    ' come out as zero.
                    PuC251 = TmpDT1.Rows(0).Item("C251") & ""
                    PuC252 = TmpDT1.Rows(0).Item("C252") & ""
                    PuC253 = TmpDT1.Rows(0).Item("C253") & ""
                    PuC254 = TmpDT1.Rows(0).Item("C254") & ""
                    PuC255 = TmpDT1.Rows(0).Item("C255") & ""
                    PuC256 = TmpDT1.Rows(0).Item("C256") & ""

                    PuC257 = TmpDT1.Rows(0).Item("C257") & ""
                    PuC258 = TmpDT1.Rows(0).Item("C258") & ""
                    PuC259 = TmpDT1.Rows(0).Item("C259") & ""
                    PuC260 = TmpDT1.Rows(0).Item("C260") & ""
                    PuC261 = TmpDT1.Rows(0).Item("C261") & ""
                    PuC262 = TmpDT1.Rows(0).Item("C262") & ""

                    PuC263 = TmpDT1.Rows(0).Item("C263") & ""
                    PuC264 = TmpDT1.Rows(0).Item("C264") & ""
                    PuC265 = TmpDT1.Rows(0).Item("C265") & ""
                    PuC266 = TmpDT1.Rows(0).Item("C266") & ""
                    PuC267 = TmpDT1.Rows(0).Item("C267") & ""
                    PuC268 = TmpDT1.Rows(0).Item("C268") & ""
                    PuC269 = TmpDT1.Rows(0).Item("C269") & ""
                    PuC270 = TmpDT1.Rows(0).Item("C270") & ""
                    PuC271 = TmpDT1.Rows(0).Item("C271") & ""
                    PuC272 = TmpDT1.Rows(0).Item("C272") & ""
                    PuC273 = TmpDT1.Rows(0).Item("C273") & ""
                    PuC274 = TmpDT1.Rows(0).Item("C274") & ""
                    PuC275 = TmpDT1.Rows(0).Item("C275") & ""
                    PuC276 = TmpDT1.Rows(0).Item("C276") & ""
                    PuC277 = TmpDT1.Rows(0).Item("C277") & ""
                    PuC278 = TmpDT1.Rows(0).Item("C278") & ""
                    PuC279 = TmpDT1.Rows(0).Item("C279") & ""
                    PuC280 = TmpDT1.Rows(0).Item("C280") & ""
                    PuC281 = TmpDT1.Rows(0).Item("C281") & ""
                    PuC282 = TmpDT1.Rows(0).Item("C282") & ""
                    PuC283 = TmpDT1.Rows(0).Item("C283") & ""
                    PuC284 = TmpDT1.Rows(0).Item("C284") & ""
                    PuC285 = TmpDT1.Rows(0).Item("C285") & ""

                    PuC286 = TmpDT1.Rows(0).Item("C286") & ""
                    PuC287 = TmpDT1.Rows(0).Item("C287") & ""
                    PuC288 = TmpDT1.Rows(0).Item("C288") & ""
                    PuC289 = TmpDT1.Rows(0).Item("C289") & ""
                    PuC290 = TmpDT1.Rows(0).Item("C290") & ""

                    ' C291 goes through CINT_X instead of being kept as a string. The check after
                    ' the reads passes this result through CDBL_X and compares it with zero.
                    PuC291 = CINT_X(TmpDT1.Rows(0).Item("C291") & "")
                    PuC292 = TmpDT1.Rows(0).Item("C292") & ""
                    ' C293 is converted the same way as C291, and the two are tested together
                    ' after the reads.
                    PuC293 = CINT_X(TmpDT1.Rows(0).Item("C293") & "")
                    PuC294 = TmpDT1.Rows(0).Item("C294") & ""
                    PuC295 = TmpDT1.Rows(0).Item("C295") & ""
                    PuC296 = TmpDT1.Rows(0).Item("C296") & ""

                    ' C297, C298 and C299 are also passed through CINT_X rather than stored as raw
                    ' text.
                    PuC297 = CINT_X(TmpDT1.Rows(0).Item("C297") & "")
                    PuC298 = CINT_X(TmpDT1.Rows(0).Item("C298") & "")
                    PuC299 = CINT_X(TmpDT1.Rows(0).Item("C299") & "")
                    PuC300 = TmpDT1.Rows(0).Item("C300") & ""

                    PuC301 = TmpDT1.Rows(0).Item("C301") & ""
                    PuC302 = TmpDT1.Rows(0).Item("C302") & ""
                    PuC303 = TmpDT1.Rows(0).Item("C303") & ""
                    PuC304 = TmpDT1.Rows(0).Item("C304") & ""
                    PuC305 = TmpDT1.Rows(0).Item("C305") & ""
                    PuC306 = TmpDT1.Rows(0).Item("C306") & ""

                    PuC307 = TmpDT1.Rows(0).Item("C307") & ""
                    ' PuC331 is only a default here; after the reads, any value that CDBL_X turns
                    ' into zero or less is replaced.
                    PuC308 = TmpDT1.Rows(0).Item("C308") & ""
                    PuC309 = TmpDT1.Rows(0).Item("C309") & ""
                    PuC310 = TmpDT1.Rows(0).Item("C310") & ""
                    PuC311 = TmpDT1.Rows(0).Item("C311") & ""
                    PuC312 = TmpDT1.Rows(0).Item("C312") & ""
                    PuC313 = TmpDT1.Rows(0).Item("C313") & ""
                    PuC314 = TmpDT1.Rows(0).Item("C314") & ""
                    PuC315 = TmpDT1.Rows(0).Item("C315") & ""
                    PuC316 = TmpDT1.Rows(0).Item("C316") & ""
                    PuC317 = TmpDT1.Rows(0).Item("C317") & ""
                    PuC318 = TmpDT1.Rows(0).Item("C318") & ""
                    PuC319 = TmpDT1.Rows(0).Item("C319") & ""

                    PuC320 = TmpDT1.Rows(0).Item("C320") & ""
                    PuC321 = TmpDT1.Rows(0).Item("C321") & ""
                    PuC322 = TmpDT1.Rows(0).Item("C322") & ""
                    PuC323 = TmpDT1.Rows(0).Item("C323") & ""
                    PuC324 = TmpDT1.Rows(0).Item("C324") & ""
                    PuC325 = TmpDT1.Rows(0).Item("C325") & ""
                    PuC326 = TmpDT1.Rows(0).Item("C326") & ""
                    PuC327 = TmpDT1.Rows(0).Item("C327") & ""
                    PuC328 = TmpDT1.Rows(0).Item("C328") & ""
                    PuC329 = TmpDT1.Rows(0).Item("C329") & ""
                    PuC330 = TmpDT1.Rows(0).Item("C330") & ""
                    PuC331 = TmpDT1.Rows(0).Item("C331") & ""
                    PuC332 = TmpDT1.Rows(0).Item("C332") & ""
                    PuC333 = TmpDT1.Rows(0).Item("C333") & ""
                    PuC334 = TmpDT1.Rows(0).Item("C334") & ""
                    PuC335 = TmpDT1.Rows(0).Item("C335") & ""

                    PuC336 = TmpDT1.Rows(0).Item("C336") & ""
                    PuC337 = TmpDT1.Rows(0).Item("C337") & ""
                    PuC338 = TmpDT1.Rows(0).Item("C338") & ""
                    PuC339 = TmpDT1.Rows(0).Item("C339") & ""
                    PuC340 = TmpDT1.Rows(0).Item("C340") & ""
                    PuC341 = TmpDT1.Rows(0).Item("C341") & ""
                    PuC342 = TmpDT1.Rows(0).Item("C342") & ""
                    PuC343 = TmpDT1.Rows(0).Item("C343") & ""
                    PuC344 = TmpDT1.Rows(0).Item("C344") & ""
                    PuC345 = TmpDT1.Rows(0).Item("C345") & ""
                    PuC346 = TmpDT1.Rows(0).Item("C346") & ""
                    PuC347 = TmpDT1.Rows(0).Item("C347") & ""
                    PuC348 = TmpDT1.Rows(0).Item("C348") & ""
                    PuC349 = TmpDT1.Rows(0).Item("C349") & ""
                    PuC350 = TmpDT1.Rows(0).Item("C350") & ""
                    PuC351 = TmpDT1.Rows(0).Item("C351") & ""
                    PuC352 = TmpDT1.Rows(0).Item("C352") & ""
                    PuC353 = TmpDT1.Rows(0).Item("C353") & ""
                    PuC354 = TmpDT1.Rows(0).Item("C354") & ""
                    PuC355 = TmpDT1.Rows(0).Item("C355") & ""
                    PuC356 = TmpDT1.Rows(0).Item("C356") & ""
                    PuC357 = TmpDT1.Rows(0).Item("C357") & ""
                    PuC358 = TmpDT1.Rows(0).Item("C358") & ""
                    PuC359 = TmpDT1.Rows(0).Item("C359") & ""
                    PuC360 = TmpDT1.Rows(0).Item("C360") & ""
                    PuC361 = TmpDT1.Rows(0).Item("C361") & ""

                    PuC362 = TmpDT1.Rows(0).Item("C362") & ""
                    PuC363 = TmpDT1.Rows(0).Item("C363") & ""
                    PuC364 = TmpDT1.Rows(0).Item("C364") & ""
                    PuC365 = TmpDT1.Rows(0).Item("C365") & ""
                    PuC366 = TmpDT1.Rows(0).Item("C366") & ""
                    PuC367 = TmpDT1.Rows(0).Item("C367") & ""
                    PuC368 = TmpDT1.Rows(0).Item("C368") & ""
                    PuC369 = TmpDT1.Rows(0).Item("C369") & ""
                    PuC370 = TmpDT1.Rows(0).Item("C370") & ""
                    PuC371 = TmpDT1.Rows(0).Item("C371") & ""
                    PuC372 = TmpDT1.Rows(0).Item("C372") & ""
                    PuC373 = TmpDT1.Rows(0).Item("C373") & ""
                    PuC374 = TmpDT1.Rows(0).Item("C374") & ""
                    PuC375 = TmpDT1.Rows(0).Item("C375") & ""
                    PuC376 = TmpDT1.Rows(0).Item("C376") & ""
                    PuC377 = TmpDT1.Rows(0).Item("C377") & ""
                    PuC378 = TmpDT1.Rows(0).Item("C378") & ""
                    PuC379 = TmpDT1.Rows(0).Item("C379") & ""
                    PuC380 = TmpDT1.Rows(0).Item("C380") & ""
                    PuC381 = TmpDT1.Rows(0).Item("C381") & ""
                    PuC382 = TmpDT1.Rows(0).Item("C382") & ""
                    PuC383 = TmpDT1.Rows(0).Item("C383") & ""
                    PuC384 = TmpDT1.Rows(0).Item("C384") & ""
                    PuC385 = TmpDT1.Rows(0).Item("C385") & ""

                    PuC386 = TmpDT1.Rows(0).Item("C386") & ""
                    PuC387 = TmpDT1.Rows(0).Item("C387") & ""
                    PuC388 = TmpDT1.Rows(0).Item("C388") & ""
                    PuC389 = TmpDT1.Rows(0).Item("C389") & ""
                    PuC390 = TmpDT1.Rows(0).Item("C390") & ""
                    PuC391 = TmpDT1.Rows(0).Item("C391") & ""
                    PuC392 = TmpDT1.Rows(0).Item("C392") & ""
                    PuC393 = TmpDT1.Rows(0).Item("C393") & ""
                    PuC394 = TmpDT1.Rows(0).Item("C394") & ""
                    PuC395 = TmpDT1.Rows(0).Item("C395") & ""
                    PuC396 = TmpDT1.Rows(0).Item("C396") & ""
                    PuC397 = TmpDT1.Rows(0).Item("C397") & ""
                    PuC398 = TmpDT1.Rows(0).Item("C398") & ""
                    PuC399 = TmpDT1.Rows(0).Item("C399") & ""
                    PuC400 = TmpDT1.Rows(0).Item("C400") & ""

                    PuC401 = TmpDT1.Rows(0).Item("C401") & ""
                    PuC402 = TmpDT1.Rows(0).Item("C402") & ""
                    PuC403 = TmpDT1.Rows(0).Item("C403") & ""
                    PuC404 = TmpDT1.Rows(0).Item("C404") & ""
                    PuC405 = TmpDT1.Rows(0).Item("C405") & ""
                    PuC406 = TmpDT1.Rows(0).Item("C406") & ""
                    PuC407 = TmpDT1.Rows(0).Item("C407") & ""
                    PuC408 = TmpDT1.Rows(0).Item("C408") & ""
                    PuC409 = TmpDT1.Rows(0).Item("C409") & ""
                    PuC410 = TmpDT1.Rows(0).Item("C410") & ""
                    PuC411 = TmpDT1.Rows(0).Item("C411") & ""
                    PuC412 = TmpDT1.Rows(0).Item("C412") & ""
                    PuC413 = TmpDT1.Rows(0).Item("C413") & ""
                    PuC414 = TmpDT1.Rows(0).Item("C414") & ""
                    PuC415 = TmpDT1.Rows(0).Item("C415") & ""
                    ' C416 is the only column trimmed while loading, so leading or trailing spaces
                    ' stored in it do not reach PuC416.
                    PuC416 = Trim(TmpDT1.Rows(0).Item("C416") & "")
                    PuC417 = TmpDT1.Rows(0).Item("C417") & ""
                    PuC418 = TmpDT1.Rows(0).Item("C418") & ""
                    PuC419 = TmpDT1.Rows(0).Item("C419") & ""
                    PuC420 = TmpDT1.Rows(0).Item("C420") & ""
                    PuC421 = TmpDT1.Rows(0).Item("C421") & ""
                    PuC422 = TmpDT1.Rows(0).Item("C422") & ""
                    PuC423 = TmpDT1.Rows(0).Item("C423") & ""
                    PuC424 = TmpDT1.Rows(0).Item("C424") & ""
                    PuC425 = TmpDT1.Rows(0).Item("C425") & ""
                    PuC426 = TmpDT1.Rows(0).Item("C426") & ""
                    PuC427 = TmpDT1.Rows(0).Item("C427") & ""
                    PuC428 = TmpDT1.Rows(0).Item("C428") & ""
                    PuC429 = TmpDT1.Rows(0).Item("C429") & ""
                    PuC430 = TmpDT1.Rows(0).Item("C430") & ""
                    PuC431 = TmpDT1.Rows(0).Item("C431") & ""
                    PuC432 = TmpDT1.Rows(0).Item("C432") & ""
                    PuC433 = TmpDT1.Rows(0).Item("C433") & ""
                    PuC434 = TmpDT1.Rows(0).Item("C434") & ""
                    PuC435 = TmpDT1.Rows(0).Item("C435") & ""
                Else
                    ' This insert is inside the outer Try, so if it fails, control goes to the
                    ' same Catch as a missing column and follows the PubCodeFlag rule there.
                    funInsert_TBA001WHM(DB, PuWarehouse)
                End If
            Catch ex As Exception
                ' When PubCodeFlag is False, the failure is raised again as error 1 through the
                ' Err object and this routine stops. None of the later steps, including the TBA001
                ' updates, then run.
                If PubCodeFlag = False Then
                    Err.Description = Err.Description
                    Err.Raise(1)
                Else
                    ' When PubCodeFlag is True, the error only produces a message box about
                    ' missing setting columns, and the routine carries on with whatever globals
                    ' were filled before the failure.
                    MsgBox_fw("注意!!因版本差異，系統設定有缺欄位，公司測試版訊息。", MsgBoxStyle.OkOnly, "")
                End If
            End Try
        Else
            ' This branch runs when the store has no TBA001WH row: it creates rows in both tables
            ' for PuWarehouse. Both inserts share one Try, so if the first throws, the second is
            ' skipped.
            Try
                funInsert_TBA001WH(DB, PuWarehouse)
                funInsert_TBA001WHM(DB, PuWarehouse)
            Catch ex As Exception
                ' Unlike the load Catch above, a failure here is silently ignored when PubCodeFlag
                ' is True; no message is shown.
                If PubCodeFlag = False Then
                    Err.Description = Err.Description
                    Err.Raise(1)
                End If
            End Try
        End If
        ' Clears and resets the shared table so it does not keep the last row and schema after
        ' this point.
        TmpDT1.Clear()
        TmpDT1.Reset()

        ' This runs whether or not a row was found, so for any system other than "TW", PuC153 ends
        ' as "A" regardless of what was read from C153.
        If PubSysTWCN <> "TW" Then PuC153 = "A" '匯率固定參數是ＴＷ-NTD   ---->CN--由起值

        ' A PuC331 that CDBL_X turns into 0 or less, for example "0", becomes "300". This covers a
        ' NULL column as well as a store whose second row was never loaded.
        If CDBL_X(PuC331) <= 0# Then PuC331 = "300"

        ' PuC925 and PuC26 are not read in this routine and come from elsewhere. When PuC925 is
        ' "A", these four assignments override what was just loaded, so they must stay after the
        ' reads.
        If PuC925 = "A" Then
            PuC26 = "A"
            PuC156 = "A"
            PuC110 = "B"
            PuC129 = "A"
        End If

        ' Called only after both reads and all the forced values above have been applied.
        Call fun_多方折扣_loadData()

        ' Only "A" gives False. Any other value, including "" from a NULL column or a row that was
        ' never loaded, gives True.
        If PuC140 = "A" Then PuC140_BOOL = False Else PuC140_BOOL = True 'True自動算入價 /false 不要自動算入價
        ' The same mapping applies to PuC141: "A" maps to False, and anything else maps to True.
        If PuC141 = "A" Then PuC141_BOOL = False Else PuC141_BOOL = True '允許手動修改金額
        ' prn_hdot uses the opposite sense from the two flags above: "A" gives True and any other
        ' value gives False.
        If PuC144 = "A" Then prn_hdot = True Else prn_hdot = False

        ' PuC718 is not loaded in this routine. When it is empty, PubMyID is written to C718, and
        ' the global is set so later code sees the same value without reading the table again. The
        ' UPDATE has no WHERE clause, so it sets C718 on every TBA001 row.
        If PuC718 = "" Then
            ' PubMyID has its single quotes doubled so the value stays inside the SQL literal.
            xSQLCmd = " Update TBA001 Set C718='" & (PubMyID & "").Replace("'", "''") & "'"
            DB.objCmd.CommandText = xSQLCmd
            DB.objCmd.ExecuteNonQuery()
            PuC718 = PubMyID
        End If

        ' C744 is filled only once: the UPDATE runs only when PuC744 is still empty and
        ' PubUserSysDay parses as a date. A non-date value such as "" leaves both the column and
        ' the global untouched.
        If IsDate(PubUserSysDay) = True AndAlso PuC744 = "" Then
            ' Like the C718 update, this has no WHERE clause and writes C744 on every TBA001 row,
            ' with quotes doubled as above.
            xSQLCmd = " Update TBA001 Set C744='" & (PubUserSysDay & "").Replace("'", "''") & "'"
            DB.objCmd.CommandText = xSQLCmd
            DB.objCmd.ExecuteNonQuery()
            PuC744 = PubUserSysDay
        End If

        ' When both PuC291 and PuC293 evaluate to 0 through CDBL_X, PuC251 is forced to "B". For
        ' example, if C291 is 0 and C293 is 0, PuC251 becomes "B" whatever C251 held. If the
        ' TBA001WHM row was missing, the test uses the values these globals had before the call.
        If CDBL_X(PuC291) = 0# And CDBL_X(PuC293) = 0# Then
            PuC251 = "B"
        End If

        ' These three loaders run after every database-derived value above has been set. Any value
        ' they assign in turn replaces what this routine left.
        Call sub_電子發票參數設定()
        Call load_ini_pu()
        Call pub_ini_read_ALL()

        ' Loading the computer options has its own Try. A failure there follows the PubCodeFlag
        ' rule again: it is raised as error 1 when the flag is False and ignored when it is True,
        ' leaving the store settings above in place.
        Try
            Call fun_LoadComputerOption(DB)
        Catch ex As Exception
            If PubCodeFlag = False Then
                Err.Description = Err.Description
                Err.Raise(1)
            End If
        End Try

    End Sub

End Module
