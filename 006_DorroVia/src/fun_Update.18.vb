' Upgrades an existing database one version step at a time; each Update step takes the version
' string bycNo it brings the database to. A step shows a progress message on frmLogImage and calls
' Refresh so the message is painted before the SQL runs. Most steps then build statements in the
' shared StringBuilder sb, choosing column types by PubDBType: "MSSQL" gets nchar, nvarchar and
' decimal, and any other value gets char, varchar and double. The buffer is split on carriage
' returns and each piece runs through DB.objCmd. Only after that does the step write bycNo to
' TBA021.C06 and PcnMinDBNo, then clear sb for the next step.
Imports EZTSlogic.ClassDB
Partial Module fun_Update
    ''' <summary>
    ''' Creates six detail tables, TBB009D, TBB010D, TBB010FD, TBB011D, TBB011FD and TBB011GRD. It
    ''' then adds C14 and C15 to TBB016 and sets both to 0 on every existing row. Each CREATE is
    ''' concatenated into Sql and appended as one line, so one table is one command in the loop. The
    ''' step expects none of the tables to exist and TBB016 to lack C14 and C15. A statement that
    ''' fails throws out of the sub before the TBA021 stamp, so C06 and PcnMinDBNo keep the previous
    ''' version.
    ''' </summary>
    Private Sub Update10209(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

100:    frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
101:    frmLogImage.Refresh()

        ' S receives the buffer split on CR. On Windows, AppendLine ends each statement with CR
        ' LF, so two statements A and B give the buffer A CR LF B CR LF. Splitting it yields A, LF
        ' B and a lone LF. UBound(S) is 2, so the loop runs i = 0 and 1 and skips the empty last
        ' piece. The LF left in front of B is only leading whitespace in the command text.
        Dim Sql, S() As String

200:    Select Case PubDBType
            ' Keys widen from table to table. TBB009D is keyed on A01 and A02. TBB010D, TBB011D
            ' and TBB011GRD add the integer A03, and TBB010FD and TBB011FD add A04 as well.
            ' Neither branch clears sb before appending, so this step depends on sb being empty on
            ' entry, which the Clear at the end of the previous step provides. The TBB016 columns
            ' are decimal(16,2) in both branches, while the new tables use double outside MSSQL.
            Case "MSSQL"

210:            Sql = " Create Table TBB009D"
220:            Sql = Sql & " (A01 nchar (12 ),"
230:            Sql = Sql & " A02 nchar (5),"
240:            Sql = Sql & " C01 nchar (10) Null,"
250:            Sql = Sql & " C02 nchar (5) Null,"
260:            Sql = Sql & " C03 nvarchar (1000) Null,"
270:            Sql = Sql & " C04 nchar (12) Null,"
280:            Sql = Sql & " C05 nchar (12) Null,"
290:            Sql = Sql & " C10 decimal (16,2) Null,"
291:            Sql = Sql & " C11 decimal (16,2) Null,"
292:            Sql = Sql & " C12 decimal (16,2) Null,"
293:            Sql = Sql & " C13 decimal (16,2) Null,"
294:            Sql = Sql & " C14 decimal (16,2) Null,"
295:            Sql = Sql & " C15 decimal (16,2) Null,"
300:            Sql = Sql & " C23 nvarchar (32) Null,"
310:            Sql = Sql & " C24 nchar (20) Null,"
320:            Sql = Sql & " C25 decimal (16,2) Null,"
321:            Sql = Sql & " C26 decimal (16,2) Null,"
322:            Sql = Sql & " C27 nchar (12) Null,"
330:            Sql = Sql & " C30 decimal (16,2) Null,"
331:            Sql = Sql & " C31 decimal (16,2) Null,"
332:            Sql = Sql & " C32 decimal (16,2) Null,"
333:            Sql = Sql & " C33 nchar (12) Null,"
334:            Sql = Sql & " C34 nchar (12) Null,"
335:            Sql = Sql & " C35 decimal (16,2) Null,"
336:            Sql = Sql & " C36 decimal (16,2) Null,"
337:            Sql = Sql & " C37 decimal (16,2) Null,"
338:            Sql = Sql & " C38 decimal (16,2) Null,"
339:            Sql = Sql & " C39 nchar (6) Null,"
340:            Sql = Sql & " C40 nvarchar (30) Null,"
341:            Sql = Sql & " C41 decimal (16,2) Null,"
342:            Sql = Sql & " C42 nchar (15) Null,"
343:            Sql = Sql & " C43 nchar (5) Null,"
344:            Sql = Sql & " C44 nvarchar (20) Null,"
345:            Sql = Sql & " C45 nchar (20) Null,"
346:            Sql = Sql & " C46 char (5) Null,"
350:            Sql = Sql & " PRIMARY KEY  (A01,A02))"
370:            sb.AppendLine(Sql)

400:            Sql = "  Create Table TBB010D"
410:            Sql = Sql & " (A01 nchar (12),"
420:            Sql = Sql & " A02 nchar (5),"
430:            Sql = Sql & " A03 int,"
440:            Sql = Sql & " C01 nchar (3) Null,"
450:            Sql = Sql & " C02 decimal (16,2) Null,"
460:            Sql = Sql & " C03 decimal (16,2) Null,"
500:            Sql = Sql & " C04 nchar (12) Null,"
501:            Sql = Sql & " C05 nchar (1) Null,"
502:            Sql = Sql & " C07 decimal (16,2) Null,"
503:            Sql = Sql & " C09 nchar (20) Null,"
504:            Sql = Sql & " C10 nchar (1) Null,"
505:            Sql = Sql & " C11 nvarchar (255) Null,"
506:            Sql = Sql & " C12 nvarchar (255) Null,"
507:            Sql = Sql & " C13 nvarchar (255) Null,"
508:            Sql = Sql & " C14 nvarchar (255) Null,"
509:            Sql = Sql & " C15 nchar (3) Null,"
510:            Sql = Sql & " C17 nchar (3) Null,"
515:            Sql = Sql & " C18 nvarchar (100) Null,"
520:            Sql = Sql & " C19 nvarchar (100) Null,"
525:            Sql = Sql & " C20 nvarchar (100) Null,"
530:            Sql = Sql & " C21 decimal (16,2) Null,"
540:            Sql = Sql & " C22 decimal (16,2) Null,"
541:            Sql = Sql & " C23 decimal (16,2) Null,"
543:            Sql = Sql & " C24 nchar (12) Null,"
570:            Sql = Sql & " PRIMARY KEY  (A01,A02,A03))"
590:            sb.AppendLine(Sql)

600:            Sql = "  Create Table TBB010FD"
610:            Sql = Sql & " (A01 nchar (12 ),"
620:            Sql = Sql & " A02 nchar (5),"
630:            Sql = Sql & " A03 int,"
640:            Sql = Sql & " A04 int,"
650:            Sql = Sql & " C01 nchar (3) Null,"
660:            Sql = Sql & " C02 nvarchar (50) Null,"
670:            Sql = Sql & " PRIMARY KEY  (A01,A02,A03,A04))"
700:            sb.AppendLine(Sql)

710:            Sql = "  Create Table TBB011D"
720:            Sql = Sql & " (A01 nchar (12 ),"
730:            Sql = Sql & " A02 nchar (5),"
740:            Sql = Sql & " A03 int,"
750:            Sql = Sql & " C01 nchar (15) Null,"
760:            Sql = Sql & " C02 decimal (16,2) Null,"
770:            Sql = Sql & " C03 decimal (16,2) Null,"
777:            Sql = Sql & " C04 decimal (16,2) Null,"
778:            Sql = Sql & " C05 nchar (12) Null,"
779:            Sql = Sql & " C06 decimal (16,2) Null,"
780:            Sql = Sql & " C07 nchar (20) Null,"
781:            Sql = Sql & " C08 nchar (1) Null,"
785:            Sql = Sql & " C10 nchar (3) Null,"
790:            Sql = Sql & " C11 nvarchar (100) Null,"
800:            Sql = Sql & " C12 nvarchar (100) Null,"
810:            Sql = Sql & " C13 nvarchar (100) Null,"
820:            Sql = Sql & " C14 decimal (16,2) Null,"
825:            Sql = Sql & " C15 decimal (16,2) Null,"
826:            Sql = Sql & " C16 decimal (16,2) Null,"
827:            Sql = Sql & " C17 nchar (12) Null,"
830:            Sql = Sql & " PRIMARY KEY  (A01,A02,A03))"
840:            sb.AppendLine(Sql)

850:            Sql = "  Create Table TBB011FD"
860:            Sql = Sql & " (A01 nchar (12 ),"
870:            Sql = Sql & " A02 nchar (5),"
880:            Sql = Sql & " A03 int,"
890:            Sql = Sql & " A04 int,"
900:            Sql = Sql & " C01 nchar (15) Null,"
910:            Sql = Sql & " C02 nvarchar (50) Null,"
920:            Sql = Sql & " PRIMARY KEY  (A01,A02,A03,A04))"
940:            sb.AppendLine(Sql)

950:            Sql = " Create Table TBB011GRD"
960:            Sql = Sql & " (A01 nchar (12 ),"
970:            Sql = Sql & " A02 nchar (5),"
980:            Sql = Sql & " A03 int,"
990:            Sql = Sql & " C01 nchar (15) Null,"
1000:           Sql = Sql & " C02 decimal (16,2) Null,"
1001:           Sql = Sql & " C03 decimal (16,2) Null,"
1002:           Sql = Sql & " C04 decimal (16,2) Null,"
1003:           Sql = Sql & " C05 nchar (12) Null,"
1004:           Sql = Sql & " C06 decimal (16,2) Null,"
1005:           Sql = Sql & " C07 nchar (20) Null,"
1006:           Sql = Sql & " C08 nchar (1) Null,"
1007:           Sql = Sql & " C10 nchar (3) Null,"
1008:           Sql = Sql & " C11 nvarchar (100) Null,"
1009:           Sql = Sql & " C12 nvarchar (100) Null,"
1010:           Sql = Sql & " C13 nvarchar (100) Null,"
1011:           Sql = Sql & " C14 decimal (16,2) Null,"
1012:           Sql = Sql & " C15 decimal (16,2) Null,"
1013:           Sql = Sql & " C16 decimal (16,2) Null,"
1014:           Sql = Sql & " C17 nchar (12) Null,"
1020:           Sql = Sql & " PRIMARY KEY(A01,A02,A03))"
1030:           sb.AppendLine(Sql)
                '計算金額方式 (C14=1,則以四捨五入,2為捨去小數,3為無條件進入)
                '收款捨入方式 (C15=1,則以四捨五入,2為無條件捨去)
1031:           sb.AppendLine("alter table TBB016 add C14 decimal(16,2) Null")
1032:           sb.AppendLine("alter table TBB016 add C15 decimal(16,2) Null")
1033:           sb.AppendLine("Update TBB016 Set C14=0,C15=0")

1040:       Case Else

1042:           Sql = " Create Table TBB009D"
1043:           Sql = Sql & " (A01 char (12 ),"
1044:           Sql = Sql & " A02 char (5),"
1045:           Sql = Sql & " C01 char (10) Null,"
1046:           Sql = Sql & " C02 char (5) Null,"
1047:           Sql = Sql & " C03 note Null,"
1048:           Sql = Sql & " C04 char (12) Null,"
1049:           Sql = Sql & " C05 char (12) Null,"
1050:           Sql = Sql & " C10 double Null,"
1051:           Sql = Sql & " C11 double Null,"
1052:           Sql = Sql & " C12 double Null,"
1053:           Sql = Sql & " C13 double Null,"
1054:           Sql = Sql & " C14 double Null,"
1055:           Sql = Sql & " C15 double Null,"
1056:           Sql = Sql & " C23 varchar (32) Null,"
1057:           Sql = Sql & " C24 char (20) Null,"
1058:           Sql = Sql & " C25 double Null,"
1059:           Sql = Sql & " C26 double Null,"
1060:           Sql = Sql & " C27 char (12) Null,"
1061:           Sql = Sql & " C30 double Null,"
1062:           Sql = Sql & " C31 double Null,"
1063:           Sql = Sql & " C32 double Null,"
1064:           Sql = Sql & " C33 char (12) Null,"
1065:           Sql = Sql & " C34 char (12) Null,"
1066:           Sql = Sql & " C35 double Null,"
1067:           Sql = Sql & " C36 double Null,"
1068:           Sql = Sql & " C37 double Null,"
1069:           Sql = Sql & " C38 double Null,"
1070:           Sql = Sql & " C39 char (6) Null,"
1071:           Sql = Sql & " C40 varchar (30) Null,"
1072:           Sql = Sql & " C41 double Null,"
1073:           Sql = Sql & " C42 char (15) Null,"
1074:           Sql = Sql & " C43 char (5) Null,"
1075:           Sql = Sql & " C44 varchar (20) Null,"
1076:           Sql = Sql & " C45 char (20) Null,"
1077:           Sql = Sql & " C46 char (5) Null,"
1078:           Sql = Sql & " PRIMARY KEY  (A01,A02))"
1079:           sb.AppendLine(Sql)

1080:           Sql = "  Create Table TBB010D"
1081:           Sql = Sql & " (A01 char (12),"
1082:           Sql = Sql & " A02 char (5),"
1083:           Sql = Sql & " A03 int,"
1084:           Sql = Sql & " C01 char (3) Null,"
1085:           Sql = Sql & " C02 double Null,"
1086:           Sql = Sql & " C03 double Null,"
1087:           Sql = Sql & " C04 char (12) Null,"
1088:           Sql = Sql & " C05 char (1) Null,"
1089:           Sql = Sql & " C07 double Null,"
1090:           Sql = Sql & " C09 char (20) Null,"
1091:           Sql = Sql & " C10 char (1) Null,"
1092:           Sql = Sql & " C11 varchar (255) Null,"
1093:           Sql = Sql & " C12 varchar (255) Null,"
1094:           Sql = Sql & " C13 varchar (255) Null,"
1095:           Sql = Sql & " C14 varchar (255) Null,"
1096:           Sql = Sql & " C15 char (3) Null,"
1097:           Sql = Sql & " C17 char (3) Null,"
1098:           Sql = Sql & " C18 varchar (100) Null,"
1099:           Sql = Sql & " C19 varchar (100) Null,"
1100:           Sql = Sql & " C20 varchar (100) Null,"
1101:           Sql = Sql & " C21 double Null,"
1102:           Sql = Sql & " C22 double Null,"
1103:           Sql = Sql & " C23 double Null,"
1104:           Sql = Sql & " C24 char (12) Null,"
1105:           Sql = Sql & " PRIMARY KEY  (A01,A02,A03))"
1106:           sb.AppendLine(Sql)

1107:           Sql = "  Create Table TBB010FD"
1108:           Sql = Sql & " (A01 char (12 ),"
1109:           Sql = Sql & " A02 char (5),"
1110:           Sql = Sql & " A03 int,"
1111:           Sql = Sql & " A04 int,"
1112:           Sql = Sql & " C01 char (3) Null,"
1113:           Sql = Sql & " C02 varchar (50) Null,"
1114:           Sql = Sql & " PRIMARY KEY  (A01,A02,A03,A04))"
1115:           sb.AppendLine(Sql)

1116:           Sql = "  Create Table TBB011D"
1117:           Sql = Sql & " (A01 char (12 ),"
1118:           Sql = Sql & " A02 char (5),"
1119:           Sql = Sql & " A03 int,"
1120:           Sql = Sql & " C01 char (15) Null,"
1121:           Sql = Sql & " C02 double Null,"
1122:           Sql = Sql & " C03 double Null,"
1123:           Sql = Sql & " C04 double Null,"
1124:           Sql = Sql & " C05 char (12) Null,"
1125:           Sql = Sql & " C06 double Null,"
1126:           Sql = Sql & " C07 char (20) Null,"
1127:           Sql = Sql & " C08 char (1) Null,"
1128:           Sql = Sql & " C10 char (3) Null,"
1129:           Sql = Sql & " C11 varchar (100) Null,"
1130:           Sql = Sql & " C12 varchar (100) Null,"
1131:           Sql = Sql & " C13 varchar (100) Null,"
1132:           Sql = Sql & " C14 double Null,"
1133:           Sql = Sql & " C15 double Null,"
1134:           Sql = Sql & " C16 double Null,"
1135:           Sql = Sql & " C17 char (12) Null,"
1136:           Sql = Sql & " PRIMARY KEY  (A01,A02,A03))"
1137:           sb.AppendLine(Sql)

1138:           Sql = "  Create Table TBB011FD"
1139:           Sql = Sql & " (A01 char (12 ),"
1140:           Sql = Sql & " A02 char (5),"
1141:           Sql = Sql & " A03 int,"
1142:           Sql = Sql & " A04 int,"
1143:           Sql = Sql & " C01 char (15) Null,"
1144:           Sql = Sql & " C02 varchar (50) Null,"
1145:           Sql = Sql & " PRIMARY KEY  (A01,A02,A03,A04))"
1146:           sb.AppendLine(Sql)

1147:           Sql = " Create Table TBB011GRD"
1148:           Sql = Sql & " (A01 char (12 ),"
1149:           Sql = Sql & " A02 char (5),"
1150:           Sql = Sql & " A03 int,"
1151:           Sql = Sql & " C01 char (15) Null,"
1152:           Sql = Sql & " C02 double Null,"
1153:           Sql = Sql & " C03 double Null,"
1154:           Sql = Sql & " C04 double Null,"
1155:           Sql = Sql & " C05 char (12) Null,"
1156:           Sql = Sql & " C06 double Null,"
1157:           Sql = Sql & " C07 char (20) Null,"
1158:           Sql = Sql & " C08 char (1) Null,"
1159:           Sql = Sql & " C10 char (3) Null,"
1160:           Sql = Sql & " C11 varchar (100) Null,"
1161:           Sql = Sql & " C12 varchar (100) Null,"
1162:           Sql = Sql & " C13 varchar (100) Null,"
1163:           Sql = Sql & " C14 double Null,"
1164:           Sql = Sql & " C15 double Null,"
1165:           Sql = Sql & " C16 double Null,"
1166:           Sql = Sql & " C17 char (12) Null,"
1167:           Sql = Sql & " PRIMARY KEY(A01,A02,A03))"
1168:           sb.AppendLine(Sql)
1169:           sb.AppendLine("alter table TBB016 add C14 decimal(16,2) Null")
1170:           sb.AppendLine("alter table TBB016 add C15 decimal(16,2) Null")
1171:           sb.AppendLine("Update TBB016 Set C14=0,C15=0")

1180:   End Select

1500:    S = sb.ToString.Split(ControlChars.Cr)
1510:    For i = 0 To UBound(S) - 1
1600:        DB.objCmd.CommandText = S(i)
1610:        DB.objCmd.ExecuteNonQuery()
1700:    Next i

4201:    sb.Clear()
4210:    sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
4250:    DB.objCmd.CommandText = sb.ToString
4260:    DB.objCmd.ExecuteNonQuery()

5010:    sb.Clear()
5020:    PcnMinDBNo = bycNo

    End Sub

    ''' <summary>
    ''' Replaces NULL with an empty string in TBB010L.C24 and TBB011L.C17, then calls SubAddTBA003
    ''' with "1067" before stamping the version. Once this has run, those rows match a test such as
    ''' C24='', which a NULL never satisfies in SQL. SubAddTBA003 runs after the UPDATE loop and
    ''' before the stamp. If it throws, TBA021.C06 is not advanced, even though both UPDATEs have
    ''' already executed.
    ''' </summary>
    Private Sub Update10210(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

        ' Only S is declared because every statement here is a literal. The text is still split
        ' and looped the same way as in the steps that build table definitions.
        Dim S() As String

100:    frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
101:    frmLogImage.Refresh()

200:    Select Case PubDBType
            ' Unlike Update10209, this branch clears sb before appending, so leftover text in the
            ' buffer cannot be sent as a statement. Both branches emit identical SQL, since no
            ' type names appear in these updates.
            Case "MSSQL"
210:            sb.Clear()
220:            sb.AppendLine("Update TBB010L set C24='' where C24 is null")
221:            sb.AppendLine("Update TBB011L set C17='' where C17 is null")
240:        Case Else

250:            sb.Clear()
260:            sb.AppendLine("Update TBB010L set C24='' where C24 is null")
261:            sb.AppendLine("Update TBB011L set C17='' where C17 is null")
280:    End Select
291:    S = sb.ToString.Split(ControlChars.Cr)
300:    For i = 0 To UBound(S) - 1
310:        DB.objCmd.CommandText = S(i)
320:        DB.objCmd.ExecuteNonQuery()
321:    Next
700:    SubAddTBA003(DB, "1067")

2000:   sb.Clear()
2010:   sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
2200:   DB.objCmd.CommandText = sb.ToString
2210:   DB.objCmd.ExecuteNonQuery()
2300:   sb.Clear()
2400:    PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds columns to five existing tables and creates TBA111. TBA037 gains C52 to C55 as
    ''' 20-character text set to empty strings. TBB009T, TBB009 and TBB009R each gain C47 to C49 set
    ''' to 0. TBA001WH gains nine one-character columns, C164 to C172, set to 'B', and eight
    ''' amounts, C173 to C180, set to 0. Every ALTER is followed by an UPDATE, so existing rows hold
    ''' a value rather than NULL in the new columns. TBA111 is keyed on a five-character A01.
    ''' </summary>
    Private Sub Update10211(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

        ' Sql is used only to assemble the TBA111 definition; the ALTER and UPDATE lines go
        ' straight into sb.
        Dim Sql, S() As String

100:    frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
101:    frmLogImage.Refresh()

200:    Select Case PubDBType
            ' Each line runs as its own command in the loop, so an UPDATE executes only after the
            ' ALTER statements that add its columns have completed. Moving an UPDATE above its
            ' ALTER would make it reference a column that does not exist yet. The TBA001WH amounts
            ' are decimal(16,2) in both branches, whereas the TBB009 family uses double outside
            ' MSSQL.
            Case "MSSQL"

210:            sb.Clear()
211:            sb.AppendLine("alter table TBA037 add C52 nvarchar(20) Null")
212:            sb.AppendLine("alter table TBA037 add C53 nvarchar(20) Null")
213:            sb.AppendLine("alter table TBA037 add C54 nvarchar(20) Null")
214:            sb.AppendLine("alter table TBA037 add C55 nvarchar(20) Null")
215:            sb.AppendLine("Update TBA037 set C52='',C53='',C54='',C55=''")
                '補貨單三個稅額改買邊
216:            sb.AppendLine("alter table TBB009T add C47 decimal(16,2) Null")
217:            sb.AppendLine("alter table TBB009T add C48 decimal(16,2) Null")
218:            sb.AppendLine("alter table TBB009T add C49 decimal(16,2) Null")
219:            sb.AppendLine("Update TBB009T set C47=0,C48=0,C49=0 ")

220:            sb.AppendLine("alter table TBB009 add C47 decimal(16,2) Null")
221:            sb.AppendLine("alter table TBB009 add C48 decimal(16,2) Null")
222:            sb.AppendLine("alter table TBB009 add C49 decimal(16,2) Null")
223:            sb.AppendLine("Update TBB009 set C47=0,C48=0,C49=0 ")

224:            sb.AppendLine("alter table TBB009R add C47 decimal(16,2) Null")
225:            sb.AppendLine("alter table TBB009R add C48 decimal(16,2) Null")
226:            sb.AppendLine("alter table TBB009R add C49 decimal(16,2) Null")
227:            sb.AppendLine("Update TBB009R set C47=0,C48=0,C49=0 ")

228:            sb.AppendLine("alter table TBA001WH add C164 char (1) Null")
229:            sb.AppendLine("alter table TBA001WH add C165 char (1) Null")
230:            sb.AppendLine("alter table TBA001WH add C166 char (1) Null")
231:            sb.AppendLine("alter table TBA001WH add C167 char (1) Null")
232:            sb.AppendLine("alter table TBA001WH add C168 char (1) Null")
233:            sb.AppendLine("alter table TBA001WH add C169 char (1) Null")
234:            sb.AppendLine("alter table TBA001WH add C170 char (1) Null")
235:            sb.AppendLine("alter table TBA001WH add C171 char (1) Null")
236:            sb.AppendLine("alter table TBA001WH add C172 char (1) Null")
237:            sb.AppendLine("alter table TBA001WH add C173 decimal (16,2) Null")
238:            sb.AppendLine("alter table TBA001WH add C174 decimal (16,2) Null")
239:            sb.AppendLine("alter table TBA001WH add C175 decimal (16,2) Null")
240:            sb.AppendLine("alter table TBA001WH add C176 decimal (16,2) Null")
241:            sb.AppendLine("alter table TBA001WH add C177 decimal (16,2) Null")
242:            sb.AppendLine("alter table TBA001WH add C178 decimal (16,2) Null")
243:            sb.AppendLine("alter table TBA001WH add C179 decimal (16,2) Null")
244:            sb.AppendLine("alter table TBA001WH add C180 decimal (16,2) Null")

245:            sb.AppendLine("Update TBA001WH set C164='B',C165='B',C166='B',C167='B',C168='B',C169='B',C170='B',C171='B',C172='B',C173=0,C174=0,C175=0,C176=0,C177=0,C178=0,C179=0,C180=0")
246:            Sql = "  Create Table TBA111"
247:            Sql = Sql & " (A01 char (5),"
248:            Sql = Sql & " C01 nvarchar (30) Null,"
249:            Sql = Sql & " C02 decimal(16,2) Null,"
250:            Sql = Sql & " C03 decimal(16,2) Null,"
251:            Sql = Sql & " C04 decimal(16,2) Null,"
252:            Sql = Sql & " C05 decimal(16,2) Null,"
253:            Sql = Sql & " PRIMARY KEY  (A01))"
254:            sb.AppendLine(Sql)


255:        Case Else
260:            sb.Clear()
261:            sb.AppendLine("alter table TBA037 add C52 varchar(20) Null")
262:            sb.AppendLine("alter table TBA037 add C53 varchar(20) Null")
263:            sb.AppendLine("alter table TBA037 add C54 varchar(20) Null")
264:            sb.AppendLine("alter table TBA037 add C55 varchar(20) Null")
265:            sb.AppendLine("Update TBA037 set C52='',C53='',C54='',C55=''")
                '補貨單三個稅額改買邊
266:            sb.AppendLine("alter table TBB009T add C47 double Null")
267:            sb.AppendLine("alter table TBB009T add C48 double Null")
268:            sb.AppendLine("alter table TBB009T add C49 double Null")
269:            sb.AppendLine("Update TBB009T set C47=0,C48=0,C49=0 ")

270:            sb.AppendLine("alter table TBB009 add C47 double Null")
271:            sb.AppendLine("alter table TBB009 add C48 double Null")
272:            sb.AppendLine("alter table TBB009 add C49 double Null")
273:            sb.AppendLine("Update TBB009 set C47=0,C48=0,C49=0 ")

274:            sb.AppendLine("alter table TBB009R add C47 double Null")
275:            sb.AppendLine("alter table TBB009R add C48 double Null")
276:            sb.AppendLine("alter table TBB009R add C49 double Null")
277:            sb.AppendLine("Update TBB009R set C47=0,C48=0,C49=0 ")

278:            sb.AppendLine("alter table TBA001WH add C164 char (1) Null")
279:            sb.AppendLine("alter table TBA001WH add C165 char (1) Null")
280:            sb.AppendLine("alter table TBA001WH add C166 char (1) Null")
281:            sb.AppendLine("alter table TBA001WH add C167 char (1) Null")
282:            sb.AppendLine("alter table TBA001WH add C168 char (1) Null")
283:            sb.AppendLine("alter table TBA001WH add C169 char (1) Null")
284:            sb.AppendLine("alter table TBA001WH add C170 char (1) Null")
285:            sb.AppendLine("alter table TBA001WH add C171 char (1) Null")
286:            sb.AppendLine("alter table TBA001WH add C172 char (1) Null")
287:            sb.AppendLine("alter table TBA001WH add C173 decimal (16,2) Null")
288:            sb.AppendLine("alter table TBA001WH add C174 decimal (16,2) Null")
289:            sb.AppendLine("alter table TBA001WH add C175 decimal (16,2) Null")
290:            sb.AppendLine("alter table TBA001WH add C176 decimal (16,2) Null")
291:            sb.AppendLine("alter table TBA001WH add C177 decimal (16,2) Null")
292:            sb.AppendLine("alter table TBA001WH add C178 decimal (16,2) Null")
293:            sb.AppendLine("alter table TBA001WH add C179 decimal (16,2) Null")
294:            sb.AppendLine("alter table TBA001WH add C180 decimal (16,2) Null")

295:            sb.AppendLine("Update TBA001WH set C164='B',C165='B',C166='B',C167='B',C168='B',C169='B',C170='B',C171='B',C172='B',C173=0,C174=0,C175=0,C176=0,C177=0,C178=0,C179=0,C180=0")
296:            Sql = "  Create Table TBA111"
297:            Sql = Sql & " (A01 char (5),"
298:            Sql = Sql & " C01 varchar (30) Null,"
299:            Sql = Sql & " C02 double Null,"
300:            Sql = Sql & " C03 double Null,"
301:            Sql = Sql & " C04 double Null,"
302:            Sql = Sql & " C05 double Null,"
303:            Sql = Sql & " PRIMARY KEY  (A01))"
304:            sb.AppendLine(Sql)

380:    End Select

1500:    S = sb.ToString.Split(ControlChars.Cr)
1510:    For i = 0 To UBound(S) - 1
1600:        DB.objCmd.CommandText = S(i)
1610:        DB.objCmd.ExecuteNonQuery()
1700:    Next i

4201:    sb.Clear()
4210:    sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
4250:    DB.objCmd.CommandText = sb.ToString
4260:    DB.objCmd.ExecuteNonQuery()

5010:    sb.Clear()
5020:    PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Inserts one row into TBA012 with A01 '7415', a fixed text name in C01 and 0 in C02. The
    ''' result of Cdays() is placed inside quotes as C07. The statement is identical in both
    ''' branches. After the split, the buffer yields the statement and a trailing LF, so the loop
    ''' runs exactly one command.
    ''' </summary>
    Private Sub Update10212(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

        ' The stamp after the loop has no WHERE clause, so it sets C06 on every row of TBA021,
        ' with bycNo placed between quotes exactly as passed in.
        Dim S() As String

100:    frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
101:    frmLogImage.Refresh()

200:    Select Case PubDBType
            ' Both branches clear sb and append the same INSERT, so PubDBType does not change what
            ' this step runs.
            Case "MSSQL"

210:            sb.Clear()
211:            sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7415','儲值回饋支出',0,'B','B','Y','C','" & Cdays() & "','B')")
240:        Case Else

260:            sb.Clear()
261:            sb.AppendLine(" insert into TBA012(A01,C01,C02,C03,C04,C05,C06,C07,C08) values ('7415','儲值回饋支出',0,'B','B','Y','C','" & Cdays() & "','B')")
380:    End Select

1500:    S = sb.ToString.Split(ControlChars.Cr)
1510:    For i = 0 To UBound(S) - 1
1600:        DB.objCmd.CommandText = S(i)
1610:        DB.objCmd.ExecuteNonQuery()
1700:    Next i

4201:    sb.Clear()
4210:    sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
4250:    DB.objCmd.CommandText = sb.ToString
4260:    DB.objCmd.ExecuteNonQuery()

5010:    sb.Clear()
5020:    PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Adds the one-character C19 to TBA006 and sets it to 'A' on every row. It also adds the
    ''' one-character C26, C27 and C28 to T020 and sets them to empty strings. The SQL is identical
    ''' in both branches. The new columns must not already exist; otherwise the first ALTER throws
    ''' and the stamp is skipped.
    ''' </summary>
    Private Sub Update10213(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

        Dim S() As String

100:    frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
101:    frmLogImage.Refresh()

200:    Select Case PubDBType
            ' Each ALTER precedes the UPDATE that fills its column, and this relies on the two
            ' running as separate commands.
            Case "MSSQL"

210:            sb.Clear()
211:            sb.AppendLine("alter table TBA006 add C19 char(1) Null")
212:            sb.AppendLine("Update TBA006 set C19='A'")
213:            sb.AppendLine("alter table T020 add C26 char(1) Null")
214:            sb.AppendLine("alter table T020 add C27 char(1) Null")
215:            sb.AppendLine("alter table T020 add C28 char(1) Null")
216:            sb.AppendLine("Update T020 set C26='',C27='',C28=''")
240:        Case Else
250:            sb.Clear()
251:            sb.AppendLine("alter table TBA006 add C19 char(1) Null")
252:            sb.AppendLine("Update TBA006 set C19='A'")
253:            sb.AppendLine("alter table T020 add C26 char(1) Null")
254:            sb.AppendLine("alter table T020 add C27 char(1) Null")
255:            sb.AppendLine("alter table T020 add C28 char(1) Null")
256:            sb.AppendLine("Update T020 set C26='',C27='',C28=''")
380:    End Select

1500:    S = sb.ToString.Split(ControlChars.Cr)
1510:    For i = 0 To UBound(S) - 1
1600:        DB.objCmd.CommandText = S(i)
1610:        DB.objCmd.ExecuteNonQuery()
1700:    Next i

4201:    sb.Clear()
4210:    sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
4250:    DB.objCmd.CommandText = sb.ToString
4260:    DB.objCmd.ExecuteNonQuery()

5010:    sb.Clear()
5020:    PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Adds C47, C48 and C49 to TBB009D and sets them to 0. TBB009D is the table created in
    ''' Update10209 with columns up to C46, so that step must have run first. The three new columns
    ''' match the C47 to C49 that Update10211 added to TBB009, TBB009T and TBB009R, with the same
    ''' types per branch: decimal(16,2) on MSSQL and double elsewhere.
    ''' </summary>
    Private Sub Update10214(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

        Dim S() As String

100:    frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
101:    frmLogImage.Refresh()

200:    Select Case PubDBType
            Case "MSSQL"

210:            sb.Clear()
211:            sb.AppendLine("alter table TBB009D add C47 decimal(16,2) Null")
212:            sb.AppendLine("alter table TBB009D add C48 decimal(16,2) Null")
213:            sb.AppendLine("alter table TBB009D add C49 decimal(16,2) Null")
214:            sb.AppendLine("Update TBB009D set C47=0,C48=0,C49=0 ")

240:        Case Else
250:            sb.Clear()
251:            sb.AppendLine("alter table TBB009D add C47 double Null")
252:            sb.AppendLine("alter table TBB009D add C48 double Null")
253:            sb.AppendLine("alter table TBB009D add C49 double Null")
254:            sb.AppendLine("Update TBB009D set C47=0,C48=0,C49=0 ")
380:    End Select

1500:    S = sb.ToString.Split(ControlChars.Cr)
1510:    For i = 0 To UBound(S) - 1
1600:        DB.objCmd.CommandText = S(i)
1610:        DB.objCmd.ExecuteNonQuery()
1700:    Next i

4201:    sb.Clear()
4210:    sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
4250:    DB.objCmd.CommandText = sb.ToString
4260:    DB.objCmd.ExecuteNonQuery()

5010:    sb.Clear()
5020:    PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Runs no SQL of its own apart from the version stamp; it calls SubAddTBA003 with "1069", as
    ''' Update10210 does with "1067". There is no Select on PubDBType and sb is not filled, and the
    ''' Clear before the stamp leaves the TBA021 UPDATE as the only text sent in that command. If
    ''' SubAddTBA003 throws, the version is not advanced.
    ''' </summary>
    Private Sub Update10215(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

100:    frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
101:    frmLogImage.Refresh()

1500:   SubAddTBA003(DB, "1069")

4201:    sb.Clear()
4210:    sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
4250:    DB.objCmd.CommandText = sb.ToString
4260:    DB.objCmd.ExecuteNonQuery()

5010:    sb.Clear()
5020:    PcnMinDBNo = bycNo
    End Sub

    ''' <summary>
    ''' Creates TBA011SIZE, keyed on a 15-character A01, with a numeric C01 that is decimal(9,0) on
    ''' MSSQL and double elsewhere. This single CREATE is the only statement run. Update10220 later
    ''' drops and recreates this table, so the definition made here lasts only until that step runs.
    ''' </summary>
    Private Sub Update10216(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

        ' Sql builds the one CREATE statement, and S takes the split buffer as in the other steps.
        Dim S() As String, Sql As String

100:    frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
101:    frmLogImage.Refresh()
200:    Select Case PubDBType
            ' The line labels in this Select are not in ascending order; for example, 254 comes
            ' before 240 and 255 before 251. Labels are only jump targets, so statements run in
            ' the order they appear in the text, and a label only has to stay unique within the
            ' sub.
            Case "MSSQL"
210:            sb.Clear()
211:            Sql = "  Create Table TBA011SIZE"
212:            Sql = Sql & " (A01 nvarchar (15),"
245:            Sql = Sql & " C01 decimal (9,0) Null,"
250:            Sql = Sql & " PRIMARY KEY  (A01))"
254:            sb.AppendLine(Sql)
240:        Case Else

255:            sb.Clear()
251:            Sql = "  Create Table TBA011SIZE"
252:            Sql = Sql & " (A01 varchar (15),"
260:            Sql = Sql & " C01 double Null,"
265:            Sql = Sql & " PRIMARY KEY  (A01))"
268:            sb.AppendLine(Sql)
380:    End Select

1500:    S = sb.ToString.Split(ControlChars.Cr)
1510:    For i = 0 To UBound(S) - 1
1600:        DB.objCmd.CommandText = S(i)
1610:        DB.objCmd.ExecuteNonQuery()
1700:    Next i

4201:    sb.Clear()
4210:    sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
4250:    DB.objCmd.CommandText = sb.ToString
4260:    DB.objCmd.ExecuteNonQuery()

5010:    sb.Clear()
5020:    PcnMinDBNo = bycNo
    End Sub
    ''' <summary>
    ''' Sets C07 to 'Y' and C08 and C09 to 'N' on every row of TBA106, since the UPDATE has no WHERE
    ''' clause; any values already stored there are overwritten. The statement is the same for both
    ''' database types. The trailing label 6000 marks an empty line and has no effect.
    ''' </summary>
    Private Sub Update10219(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

        Dim S() As String, Sql As String

100:    frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
101:    frmLogImage.Refresh()
200:    Select Case PubDBType
            Case "MSSQL"
210:            sb.Clear()
211:            Sql = " Update TBA106 set C07='Y',C08='N',C09='N'"
254:            sb.AppendLine(Sql)
240:        Case Else
250:            sb.Clear()
251:            Sql = " Update TBA106 set C07='Y',C08='N',C09='N'"
268:            sb.AppendLine(Sql)
380:    End Select

1500:    S = sb.ToString.Split(ControlChars.Cr)
1510:    For i = 0 To UBound(S) - 1
1600:        DB.objCmd.CommandText = S(i)
1610:        DB.objCmd.ExecuteNonQuery()
1700:    Next i

4201:    sb.Clear()
4210:    sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
4250:    DB.objCmd.CommandText = sb.ToString
4260:    DB.objCmd.ExecuteNonQuery()

5010:    sb.Clear()
5020:    PcnMinDBNo = bycNo
6000:

    End Sub
    ''' <summary>
    ''' Replaces TBA011SIZE with a new definition that adds A00 in front of A01, decimal(16,0) on
    ''' MSSQL and double elsewhere; A01 stays the primary key. The DROP is appended before the
    ''' CREATE so the old table is gone before the new one with the same name is created, and
    ''' swapping them would make the CREATE fail. Dropping discards every row the table held. The
    ''' DROP throws if the table is absent, so Update10216 must have run before this step.
    ''' </summary>
    Private Sub Update10220(ByRef DB As EZTSlogic.ClassDB, ByVal bycNo As String)

        Dim S() As String, Sql As String

100:    frmLogImage.TL.Text = "升級中「" & bycNo & "」，請耐心等待。 "
101:    frmLogImage.Refresh()
200:    Select Case PubDBType
            ' Both branches emit the DROP first. In the non-MSSQL branch, A00 is declared without
            ' the Null keyword that the MSSQL branch writes.
            Case "MSSQL"
210:            sb.Clear()
211:            sb.AppendLine("Drop Table TBA011SIZE")
212:            Sql = "  Create Table TBA011SIZE"
213:            Sql = Sql & " (A00 decimal (16,0) Null,"
214:            Sql = Sql & " A01 nvarchar (15),"
217:            Sql = Sql & " C01 decimal (9,0) Null,"
220:            Sql = Sql & " PRIMARY KEY  (A01))"
224:            sb.AppendLine(Sql)
240:        Case Else
250:            sb.Clear()
251:            sb.AppendLine("Drop Table TBA011SIZE")
252:            Sql = "  Create Table TBA011SIZE"
253:            Sql = Sql & " (A00 double,"
254:            Sql = Sql & " A01 varchar (15),"
256:            Sql = Sql & " C01 double Null,"
257:            Sql = Sql & " PRIMARY KEY  (A01))"
258:            sb.AppendLine(Sql)
380:    End Select

1500:    S = sb.ToString.Split(ControlChars.Cr)
1510:    For i = 0 To UBound(S) - 1
1600:        DB.objCmd.CommandText = S(i)
1610:        DB.objCmd.ExecuteNonQuery()
1700:    Next i

4201:    sb.Clear()
4210:    sb.AppendLine(" Update TBA021 set C06='" & bycNo & "'")
4250:    DB.objCmd.CommandText = sb.ToString
4260:    DB.objCmd.ExecuteNonQuery()

5010:    sb.Clear()
5020:    PcnMinDBNo = bycNo
6000:

    End Sub
End Module
