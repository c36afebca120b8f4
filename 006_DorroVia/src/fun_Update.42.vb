' Replaces the TBA001WHM row for one warehouse code. It first deletes any row whose A01 matches
' the code, then inserts a new row built from the shared Fun_Days.PuC251 through puC435 fields.
' Both statements run in turn on the one command object Fun_Days.AdoConn1.objCmd, whose
' CommandText is overwritten for each. The insert has no column list, so its 186 values (the code
' followed by 185 fields) are matched to the table's columns by position alone. Every value passes
' through Fun_Days.SqlInsert, and the text it returns is spliced into the SQL unchanged; callers
' must fill the Fun_Days fields before calling, because they are read at that moment.
Imports EZTSlogic.ClassDB
Partial Module fun_Update

    ''' <summary>
    ''' The delete and the insert run one after the other with no check between them. If either
    ''' ExecuteNonQuery throws, the exception leaves this sub, and nothing here puts back a row the
    ''' delete already removed.
    ''' </summary>
    Public Sub funInsert_TBA001WHM(ByVal DB As EZTSlogic.ClassDB, ByVal By倉庫代號 As String)
        Dim strSql As String

        ' Deleting first makes the insert act as an overwrite. When no row matches, the delete
        ' changes nothing; when one does, it is removed so the new row cannot collide with it. The
        ' code is passed as is here, without the & "" applied to the insert's first value.
        strSql = String.Format(" delete from TBA001WHM where A01={0}", Fun_Days.SqlInsert(By倉庫代號, False))
        ' The shared command is reused for both statements, so its CommandText must be set right
        ' before each ExecuteNonQuery; the affected-row count that ExecuteNonQuery returns is
        ' discarded.
        Fun_Days.AdoConn1.objCmd.CommandText = strSql
        Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()

        ' No column list follows TBA001WHM, so the order of the appends below is the column order.
        ' Reordering, adding or removing a single value shifts every later value into a different
        ' column without any error until the types clash.
        strSql = " insert into TBA001WHM values("
        ' Concatenating with "" turns a Nothing code into an empty String before SqlInsert sees
        ' it. This first value fills the column the delete matched as A01 only if A01 is the
        ' table's first column.
        strSql += String.Format("{0},", Fun_Days.SqlInsert(By倉庫代號 & "", False))
        ' Fields 251 to 290 are passed with False as SqlInsert's second argument. The flag changes
        ' in two later blocks, so keep each field's own flag when moving or adding lines.
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC251, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC252, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC253, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC254, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC255, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC256, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC257, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC258, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC259, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC260, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC261, False))
        ' VB names are not case-sensitive, so puC262 and the PuC spellings around it bind to the
        ' same Fun_Days members whatever their case.
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC262, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC263, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC264, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC265, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC266, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC267, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC268, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC269, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC270, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC271, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC272, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC273, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC274, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC275, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC276, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC277, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC278, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC279, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC280, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC281, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC282, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC283, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC284, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC285, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC286, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC287, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC288, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC289, False))
        ' puC290 closes the first False run of forty fields; from here on the blank lines group
        ' fields by ten, which has no effect on the SQL text.
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC290, False))

        ' Fields 291 to 300 are the first of two ten-field runs passed with True as SqlInsert's
        ' second argument; the other run is 331 to 340.
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC291, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC292, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC293, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC294, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC295, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC296, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC297, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC298, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC299, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC300, True))

        ' From 301 the flag goes back to False, and it stays False for every field after 340 up to
        ' 435.
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC301, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC302, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC303, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC304, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC305, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC306, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC307, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC308, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC309, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC310, False))

        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC311, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC312, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC313, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC314, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC315, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC316, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC317, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC318, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC319, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC320, False))

        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC321, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC322, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC323, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC324, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC325, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC326, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC327, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC328, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC329, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC330, False))

        ' Second True run, fields 331 to 340; every other field in the statement uses False.
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.PuC331, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC332, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC333, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC334, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC335, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC336, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC337, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC338, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC339, True))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC340, True))

        ' Fields 341 to 350 end the part of the statement where each append carries its own
        ' trailing comma.
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC341, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC342, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC343, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC344, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC345, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC346, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC347, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC348, False))
        strSql += String.Format("{0},", Fun_Days.SqlInsert(Fun_Days.puC349, False))
        ' The comma style switches here. Every append above ends with a comma, this one has none,
        ' and every append below starts with one. Example: after this line the text ends
        ' "...,v349,v350", and the next append makes it "...,v350,v351", so each value gets
        ' exactly one separator. A field added after this point must use the leading-comma form,
        ' or the statement gets a doubled or missing comma.
        strSql += String.Format("{0}", Fun_Days.SqlInsert(Fun_Days.puC350, False))

        ' Fields 351 to 435, 85 values in all, are each passed with False and prefixed by their
        ' separator.
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC351, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC352, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC353, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC354, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC355, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC356, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC357, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC358, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC359, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC360, False))

        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC361, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC362, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC363, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC364, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC365, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC366, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC367, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC368, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC369, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC370, False))

        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC371, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC372, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC373, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC374, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC375, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC376, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC377, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC378, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC379, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC380, False))

        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC381, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC382, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC383, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC384, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC385, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC386, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC387, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC388, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC389, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC390, False))

        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC391, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC392, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC393, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC394, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC395, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC396, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC397, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC398, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC399, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC400, False))

        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC401, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC402, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC403, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC404, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC405, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC406, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC407, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC408, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC409, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC410, False))

        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC411, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC412, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC413, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC414, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC415, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC416, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC417, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC418, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC419, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC420, False))

        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC421, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC422, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC423, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC424, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC425, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC426, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC427, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC428, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC429, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC430, False))

        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC431, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC432, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC433, False))
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC434, False))
        ' puC435 is the last value. Counting the code, the row has 186 values: 1 + 40 (251 to 290)
        ' + 6 × 10 (291 to 350) + 85 (351 to 435).
        strSql += String.Format(",{0}", Fun_Days.SqlInsert(Fun_Days.puC435, False))
        ' The parenthesis closes right after the last value, because the leading-comma form puts
        ' separators only between values and never leaves one trailing.
        strSql += ")"
        ' Runs the insert on the same command. If the value count or order no longer matches the
        ' table's columns, the database rejects it here, after the delete has already run.
        Fun_Days.AdoConn1.objCmd.CommandText = strSql
        Fun_Days.AdoConn1.objCmd.ExecuteNonQuery()

    End Sub


End Module
