' Builds fixed-width output rows from the DIV 23 records of JISY08F21F. One query selects every
' qualifying record in a year range for one prefecture code and, optionally, one insurer code. For
' each record a second query fetches the six companion records of the same NENDO, TCD and HCD,
' whose DIV values are 24 through 29. The companion values are gathered in the MOTO array and
' formatted, together with the record's own J columns, into a new row of the class-level JISYFDW
' array, whose row counter OUTCNT grows by one per record. The method returns True after all
' records are written, and wraps and rethrows any failure.
Partial Public Class FPDCLASSjH30

    '
    '　国保集約 国保包括　計画判定
    '　実施年度で、該当する保険者を対象

    ''' <summary>
    ''' 国保集約 国保包括　計画判定
    ''' 実施年度で、該当する保険者を対象
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"></param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ"></param>
    ''' <returns></returns>
    Public Function DJOY07021FZ05(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                   ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                   ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the qualifying DIV 23 records. It stays open for the whole loop
        ' because each of its rows supplies the NENDO, TCD and HCD used by the inner query and by
        ' the output row.
        Dim iRecs As Odbc.OdbcDataReader = Nothing
        ' Inner reader for the six-way join. It is replaced once per outer row, so the previous
        ' instance is disposed just before each reuse and once more in Finally.
        Dim iRecs2 As Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        ' Rebuilt for every outer row, because its WHERE clause embeds that row's year, TCD and
        ' HCD.
        Dim strSQL2 As String = ""

        '2005.05.31

        strSQL = "Select "

        ' The tb1_ aliases are the names the loop reads back through iRecs.Item, so renaming an
        ' alias here means renaming every matching Item call below.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        ' Only one alias of JISY08F21F is read here; the per-record companion rows come from the
        ' separate query built inside the loop.
        strSQL = strSQL & " from JISY08F21F As tb1 "

        ' An empty insurer code selects every insurer of the prefecture; any other value narrows
        ' the selection to that one HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' Single quotes in both year bounds are doubled before being placed inside the quoted
            ' literals. TCD goes through Val, so "13" and "013" both become 13 and a non-numeric
            ' code becomes 0. Rows must have DIV 23, a matching 保険者マスタ entry and a 報告マスタ J_FPD of
            ' 1, and the fourteen HCD values '901' to '914' are excluded. An insurer with no 報告マスタ
            ' row gives a NULL subquery result and is dropped.
            strSQL = strSQL & " where " &
                                 " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                                 "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                                 "  and   tb1.DIV=23" &
                                 " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                 " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                                 " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and" &
                                 " tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and" &
                                 " tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" &
                                 " tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter as the branch above plus an HCD condition written as a bare number from
            ' Val, so an insurer code of "007" appears in the SQL text as 7.
            strSQL = strSQL & " where " &
                                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                                "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                                "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                                "  and   tb1.DIV=23" &
                               " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                               " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                               " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and" &
                               " tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and" &
                               " tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" &
                               " tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The function name serves as the return value. It becomes True only after the Try block
        ' finishes, and the Catch always throws, so callers see either True or an exception.
        DJOY07021FZ05 = False

        Try

            ' dbj is a class-level object; its ExecuteSql2 returns the forward-only reader that
            ' the loop walks row by row.
            iRecs = dbj.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped and no JISYFDW rows are added, but the
            ' method still returns True.
            If iRecs.HasRows = True Then

                ' Each outer row produces exactly one new JISYFDW row, whether or not its six
                ' companion rows exist.
                While (iRecs.Read = True)

                    ' NENDO is cast to Date, so the column must hold a date value. It is formatted
                    ' below as yyyy/MM/dd for the inner query, where "/" is the current culture's
                    ' date separator.
                    Dim DATA_DIV_TEMP As Date = CType(iRecs.Item("tb1_NENDO"), Date)

                    ' Cleared on each pass so that no text from the previous row's query carries
                    ' over.
                    strSQL2 = ""

                    ' Sixty columns, ten per alias t1 to t6: J0001 first, then J0011 to J0019. The
                    ' reads further down depend on these alias names, not on the column order.
                    strSQL2 = strSQL2 & "SELECT " &
                        "t1.J0001 As t1_J0001," &
                        "t1.J0011 As t1_J0011," &
                        "t1.J0012 As t1_J0012," &
                        "t1.J0013 As t1_J0013," &
                        "t1.J0014 As t1_J0014," &
                        "t1.J0015 As t1_J0015," &
                        "t1.J0016 As t1_J0016," &
                        "t1.J0017 As t1_J0017," &
                        "t1.J0018 As t1_J0018," &
                        "t1.J0019 As t1_J0019," &
                        "t2.J0001 As t2_J0001," &
                        "t2.J0011 As t2_J0011," &
                        "t2.J0012 As t2_J0012," &
                        "t2.J0013 As t2_J0013," &
                        "t2.J0014 As t2_J0014," &
                        "t2.J0015 As t2_J0015," &
                        "t2.J0016 As t2_J0016," &
                        "t2.J0017 As t2_J0017," &
                        "t2.J0018 As t2_J0018," &
                        "t2.J0019 As t2_J0019," &
                        "t3.J0001 As t3_J0001," &
                        "t3.J0011 As t3_J0011," &
                        "t3.J0012 As t3_J0012," &
                        "t3.J0013 As t3_J0013," &
                        "t3.J0014 As t3_J0014," &
                        "t3.J0015 As t3_J0015," &
                        "t3.J0016 As t3_J0016," &
                        "t3.J0017 As t3_J0017," &
                        "t3.J0018 As t3_J0018," &
                        "t3.J0019 As t3_J0019," &
                        "t4.J0001 As t4_J0001," &
                        "t4.J0011 As t4_J0011," &
                        "t4.J0012 As t4_J0012," &
                        "t4.J0013 As t4_J0013," &
                        "t4.J0014 As t4_J0014," &
                        "t4.J0015 As t4_J0015," &
                        "t4.J0016 As t4_J0016," &
                        "t4.J0017 As t4_J0017," &
                        "t4.J0018 As t4_J0018," &
                        "t4.J0019 As t4_J0019," &
                        "t5.J0001 As t5_J0001," &
                        "t5.J0011 As t5_J0011," &
                        "t5.J0012 As t5_J0012," &
                        "t5.J0013 As t5_J0013," &
                        "t5.J0014 As t5_J0014," &
                        "t5.J0015 As t5_J0015," &
                        "t5.J0016 As t5_J0016," &
                        "t5.J0017 As t5_J0017," &
                        "t5.J0018 As t5_J0018," &
                        "t5.J0019 As t5_J0019," &
                        "t6.J0001 As t6_J0001," &
                        "t6.J0011 As t6_J0011," &
                        "t6.J0012 As t6_J0012," &
                        "t6.J0013 As t6_J0013," &
                        "t6.J0014 As t6_J0014," &
                        "t6.J0015 As t6_J0015," &
                        "t6.J0016 As t6_J0016," &
                        "t6.J0017 As t6_J0017," &
                        "t6.J0018 As t6_J0018," &
                        "t6.J0019 As t6_J0019"
                    ' Six aliases of the same table, joined only through the WHERE conditions. The
                    ' result therefore has a row only when all six companion records exist for the
                    ' year, TCD and HCD.
                    strSQL2 = strSQL2 & " FROM JISY08F21F As t1,JISY08F21F As t2,JISY08F21F As t3," &
                                        "JISY08F21F As t4,JISY08F21F As t5,JISY08F21F As t6"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' outer row's values. TCD and HCD are concatenated exactly as the reader
                    ' returns them, without quotes.
                    strSQL2 = strSQL2 & " WHERE " &
                        "t1.NENDO = t2.NENDO AND " &
                        "t1.TCD   = t2.TCD AND " &
                        "t1.HCD   = t2.HCD AND " &
                        "t1.NENDO = t3.NENDO AND " &
                        "t1.TCD   = t3.TCD AND " &
                        "t1.HCD   = t3.HCD AND " &
                        "t1.NENDO = t4.NENDO AND " &
                        "t1.TCD   = t4.TCD AND " &
                        "t1.HCD   = t4.HCD AND " &
                        "t1.NENDO = t5.NENDO AND " &
                        "t1.TCD   = t5.TCD AND " &
                        "t1.HCD   = t5.HCD AND " &
                        "t1.NENDO = t6.NENDO AND " &
                        "t1.TCD   = t6.TCD AND " &
                        "t1.HCD   = t6.HCD AND " &
                        " t1.NENDO='" & DATA_DIV_TEMP.ToString("yyyy/MM/dd") & "' AND " &
                        "t1.TCD=" & iRecs.Item("tb1_TCD") & " AND " &
                        "t1.HCD=" & iRecs.Item("tb1_HCD")
                    ' The database evaluates 01+23 as 24, so t1 through t6 require DIV 24 through
                    ' 29, stepping up by one from the outer query's DIV 23.
                    strSQL2 = strSQL2 & " AND t1.DIV=" & "01+23"
                    strSQL2 = strSQL2 & " AND t2.DIV=" & "02+23"
                    ' t3 takes DIV 26; its values end up in slots 20 to 29 of MOTO.
                    strSQL2 = strSQL2 & " AND t3.DIV=" & "03+23"
                    strSQL2 = strSQL2 & " AND t4.DIV=" & "04+23"
                    strSQL2 = strSQL2 & " AND t5.DIV=" & "05+23"
                    ' t6 is the block whose values land in the output fields commented as 計, field
                    ' 53 and fields 131 to 139.
                    strSQL2 = strSQL2 & " AND t6.DIV=" & "06+23"

                    ' Disposes the previous row's reader before the variable is overwritten;
                    ' otherwise that reader would never be disposed.
                    If iRecs2 IsNot Nothing Then iRecs2.Dispose()
                    ' A fresh inner query runs for every outer row, so N qualifying records mean N
                    ' extra round trips.
                    iRecs2 = dbj.ExecuteSql2(strSQL2)

                    ' MOTO(60) has indexes 0 to 60. Slots 0 to 59 map to t1 to t6 in blocks of
                    ' ten: index = (block-1)*10 + offset, where J0001 is offset 0 and J0011 to
                    ' J0019 are offsets 1 to 9. For example, t4 J0015 is 3*10+5 = 35. Slot 60 is
                    ' never filled.
                    Dim MOTO(60) As String
                    ' Presets "0" in every slot except offsets 0 and 7 of each block (0, 7, 10,
                    ' 17, up to 50, 57), which are the J0001 and J0017 slots. Those slots stay
                    ' Nothing unless the join row supplies a value.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        MOTO(k0) = "0"
                    Next

                    ' Only the first row of the join is read. If the join is empty, every slot
                    ' keeps its preset, so the preset fields format as 0000000000000.
                    If iRecs2.HasRows = True AndAlso iRecs2.Read() Then

                        ' A DBNull column leaves the slot at its preset instead of overwriting it,
                        ' so a null J0011 still outputs zeros while a null J0001 leaves Nothing.
                        If IsDBNull(iRecs2.Item("t1_J0001")) = False Then MOTO(0) = CType(iRecs2.Item("t1_J0001"), String)
                        If IsDBNull(iRecs2.Item("t1_J0011")) = False Then MOTO(1) = CType(iRecs2.Item("t1_J0011"), String)
                        If IsDBNull(iRecs2.Item("t1_J0012")) = False Then MOTO(2) = CType(iRecs2.Item("t1_J0012"), String)
                        If IsDBNull(iRecs2.Item("t1_J0013")) = False Then MOTO(3) = CType(iRecs2.Item("t1_J0013"), String)
                        If IsDBNull(iRecs2.Item("t1_J0014")) = False Then MOTO(4) = CType(iRecs2.Item("t1_J0014"), String)
                        If IsDBNull(iRecs2.Item("t1_J0015")) = False Then MOTO(5) = CType(iRecs2.Item("t1_J0015"), String)
                        If IsDBNull(iRecs2.Item("t1_J0016")) = False Then MOTO(6) = CType(iRecs2.Item("t1_J0016"), String)
                        If IsDBNull(iRecs2.Item("t1_J0017")) = False Then MOTO(7) = CType(iRecs2.Item("t1_J0017"), String)
                        If IsDBNull(iRecs2.Item("t1_J0018")) = False Then MOTO(8) = CType(iRecs2.Item("t1_J0018"), String)
                        If IsDBNull(iRecs2.Item("t1_J0019")) = False Then MOTO(9) = CType(iRecs2.Item("t1_J0019"), String)
                        ' The t2 block starts at slot 10; the same offset pattern repeats every
                        ' ten slots up to t6 at slot 50.
                        If IsDBNull(iRecs2.Item("t2_J0001")) = False Then MOTO(10) = CType(iRecs2.Item("t2_J0001"), String)
                        If IsDBNull(iRecs2.Item("t2_J0011")) = False Then MOTO(11) = CType(iRecs2.Item("t2_J0011"), String)
                        If IsDBNull(iRecs2.Item("t2_J0012")) = False Then MOTO(12) = CType(iRecs2.Item("t2_J0012"), String)
                        If IsDBNull(iRecs2.Item("t2_J0013")) = False Then MOTO(13) = CType(iRecs2.Item("t2_J0013"), String)
                        If IsDBNull(iRecs2.Item("t2_J0014")) = False Then MOTO(14) = CType(iRecs2.Item("t2_J0014"), String)
                        If IsDBNull(iRecs2.Item("t2_J0015")) = False Then MOTO(15) = CType(iRecs2.Item("t2_J0015"), String)
                        If IsDBNull(iRecs2.Item("t2_J0016")) = False Then MOTO(16) = CType(iRecs2.Item("t2_J0016"), String)
                        If IsDBNull(iRecs2.Item("t2_J0017")) = False Then MOTO(17) = CType(iRecs2.Item("t2_J0017"), String)
                        If IsDBNull(iRecs2.Item("t2_J0018")) = False Then MOTO(18) = CType(iRecs2.Item("t2_J0018"), String)
                        If IsDBNull(iRecs2.Item("t2_J0019")) = False Then MOTO(19) = CType(iRecs2.Item("t2_J0019"), String)
                        ' t3 fills slots 20 to 29.
                        If IsDBNull(iRecs2.Item("t3_J0001")) = False Then MOTO(20) = CType(iRecs2.Item("t3_J0001"), String)
                        If IsDBNull(iRecs2.Item("t3_J0011")) = False Then MOTO(21) = CType(iRecs2.Item("t3_J0011"), String)
                        If IsDBNull(iRecs2.Item("t3_J0012")) = False Then MOTO(22) = CType(iRecs2.Item("t3_J0012"), String)
                        If IsDBNull(iRecs2.Item("t3_J0013")) = False Then MOTO(23) = CType(iRecs2.Item("t3_J0013"), String)
                        If IsDBNull(iRecs2.Item("t3_J0014")) = False Then MOTO(24) = CType(iRecs2.Item("t3_J0014"), String)
                        If IsDBNull(iRecs2.Item("t3_J0015")) = False Then MOTO(25) = CType(iRecs2.Item("t3_J0015"), String)
                        If IsDBNull(iRecs2.Item("t3_J0016")) = False Then MOTO(26) = CType(iRecs2.Item("t3_J0016"), String)
                        If IsDBNull(iRecs2.Item("t3_J0017")) = False Then MOTO(27) = CType(iRecs2.Item("t3_J0017"), String)
                        If IsDBNull(iRecs2.Item("t3_J0018")) = False Then MOTO(28) = CType(iRecs2.Item("t3_J0018"), String)
                        If IsDBNull(iRecs2.Item("t3_J0019")) = False Then MOTO(29) = CType(iRecs2.Item("t3_J0019"), String)
                        ' t4 fills slots 30 to 39.
                        If IsDBNull(iRecs2.Item("t4_J0001")) = False Then MOTO(30) = CType(iRecs2.Item("t4_J0001"), String)
                        If IsDBNull(iRecs2.Item("t4_J0011")) = False Then MOTO(31) = CType(iRecs2.Item("t4_J0011"), String)
                        If IsDBNull(iRecs2.Item("t4_J0012")) = False Then MOTO(32) = CType(iRecs2.Item("t4_J0012"), String)
                        If IsDBNull(iRecs2.Item("t4_J0013")) = False Then MOTO(33) = CType(iRecs2.Item("t4_J0013"), String)
                        If IsDBNull(iRecs2.Item("t4_J0014")) = False Then MOTO(34) = CType(iRecs2.Item("t4_J0014"), String)
                        If IsDBNull(iRecs2.Item("t4_J0015")) = False Then MOTO(35) = CType(iRecs2.Item("t4_J0015"), String)
                        If IsDBNull(iRecs2.Item("t4_J0016")) = False Then MOTO(36) = CType(iRecs2.Item("t4_J0016"), String)
                        If IsDBNull(iRecs2.Item("t4_J0017")) = False Then MOTO(37) = CType(iRecs2.Item("t4_J0017"), String)
                        If IsDBNull(iRecs2.Item("t4_J0018")) = False Then MOTO(38) = CType(iRecs2.Item("t4_J0018"), String)
                        If IsDBNull(iRecs2.Item("t4_J0019")) = False Then MOTO(39) = CType(iRecs2.Item("t4_J0019"), String)
                        ' t5 fills slots 40 to 49.
                        If IsDBNull(iRecs2.Item("t5_J0001")) = False Then MOTO(40) = CType(iRecs2.Item("t5_J0001"), String)
                        If IsDBNull(iRecs2.Item("t5_J0011")) = False Then MOTO(41) = CType(iRecs2.Item("t5_J0011"), String)
                        If IsDBNull(iRecs2.Item("t5_J0012")) = False Then MOTO(42) = CType(iRecs2.Item("t5_J0012"), String)
                        If IsDBNull(iRecs2.Item("t5_J0013")) = False Then MOTO(43) = CType(iRecs2.Item("t5_J0013"), String)
                        If IsDBNull(iRecs2.Item("t5_J0014")) = False Then MOTO(44) = CType(iRecs2.Item("t5_J0014"), String)
                        If IsDBNull(iRecs2.Item("t5_J0015")) = False Then MOTO(45) = CType(iRecs2.Item("t5_J0015"), String)
                        If IsDBNull(iRecs2.Item("t5_J0016")) = False Then MOTO(46) = CType(iRecs2.Item("t5_J0016"), String)
                        If IsDBNull(iRecs2.Item("t5_J0017")) = False Then MOTO(47) = CType(iRecs2.Item("t5_J0017"), String)
                        If IsDBNull(iRecs2.Item("t5_J0018")) = False Then MOTO(48) = CType(iRecs2.Item("t5_J0018"), String)
                        If IsDBNull(iRecs2.Item("t5_J0019")) = False Then MOTO(49) = CType(iRecs2.Item("t5_J0019"), String)
                        ' t6 fills slots 50 to 59, the last used slots of MOTO.
                        If IsDBNull(iRecs2.Item("t6_J0001")) = False Then MOTO(50) = CType(iRecs2.Item("t6_J0001"), String)
                        If IsDBNull(iRecs2.Item("t6_J0011")) = False Then MOTO(51) = CType(iRecs2.Item("t6_J0011"), String)
                        If IsDBNull(iRecs2.Item("t6_J0012")) = False Then MOTO(52) = CType(iRecs2.Item("t6_J0012"), String)
                        If IsDBNull(iRecs2.Item("t6_J0013")) = False Then MOTO(53) = CType(iRecs2.Item("t6_J0013"), String)
                        If IsDBNull(iRecs2.Item("t6_J0014")) = False Then MOTO(54) = CType(iRecs2.Item("t6_J0014"), String)
                        If IsDBNull(iRecs2.Item("t6_J0015")) = False Then MOTO(55) = CType(iRecs2.Item("t6_J0015"), String)
                        If IsDBNull(iRecs2.Item("t6_J0016")) = False Then MOTO(56) = CType(iRecs2.Item("t6_J0016"), String)
                        If IsDBNull(iRecs2.Item("t6_J0017")) = False Then MOTO(57) = CType(iRecs2.Item("t6_J0017"), String)
                        If IsDBNull(iRecs2.Item("t6_J0018")) = False Then MOTO(58) = CType(iRecs2.Item("t6_J0018"), String)
                        If IsDBNull(iRecs2.Item("t6_J0019")) = False Then MOTO(59) = CType(iRecs2.Item("t6_J0019"), String)

                    End If

                    ' These locals only relabel MOTO slots. The two digits after MOTO are the
                    ' block (t1 to t6) and the suffix is the column, so MOTO04_J0015 is MOTO(35).
                    Dim MOTO01_J0001 As String = MOTO(0)
                    Dim MOTO02_J0001 As String = MOTO(10)
                    Dim MOTO03_J0001 As String = MOTO(20)
                    Dim MOTO04_J0001 As String = MOTO(30)
                    Dim MOTO05_J0001 As String = MOTO(40)
                    Dim MOTO06_J0001 As String = MOTO(50)
                    ' J0011 locals read the offset-1 slots: 1, 11, 21, 31, 41, 51.
                    Dim MOTO01_J0011 As String = MOTO(1)
                    Dim MOTO02_J0011 As String = MOTO(11)
                    Dim MOTO03_J0011 As String = MOTO(21)
                    Dim MOTO04_J0011 As String = MOTO(31)
                    Dim MOTO05_J0011 As String = MOTO(41)
                    Dim MOTO06_J0011 As String = MOTO(51)
                    ' J0012 locals read the offset-2 slots: 2, 12, 22, 32, 42, 52.
                    Dim MOTO01_J0012 As String = MOTO(2)
                    Dim MOTO02_J0012 As String = MOTO(12)
                    Dim MOTO03_J0012 As String = MOTO(22)
                    Dim MOTO04_J0012 As String = MOTO(32)
                    Dim MOTO05_J0012 As String = MOTO(42)
                    Dim MOTO06_J0012 As String = MOTO(52)
                    Dim MOTO01_J0013 As String = MOTO(3)
                    Dim MOTO02_J0013 As String = MOTO(13)
                    Dim MOTO03_J0013 As String = MOTO(23)
                    Dim MOTO04_J0013 As String = MOTO(33)
                    Dim MOTO05_J0013 As String = MOTO(43)
                    Dim MOTO06_J0013 As String = MOTO(53)
                    Dim MOTO01_J0014 As String = MOTO(4)
                    Dim MOTO02_J0014 As String = MOTO(14)
                    Dim MOTO03_J0014 As String = MOTO(24)
                    Dim MOTO04_J0014 As String = MOTO(34)
                    Dim MOTO05_J0014 As String = MOTO(44)
                    Dim MOTO06_J0014 As String = MOTO(54)
                    Dim MOTO01_J0015 As String = MOTO(5)
                    Dim MOTO02_J0015 As String = MOTO(15)
                    Dim MOTO03_J0015 As String = MOTO(25)
                    Dim MOTO04_J0015 As String = MOTO(35)
                    Dim MOTO05_J0015 As String = MOTO(45)
                    Dim MOTO06_J0015 As String = MOTO(55)
                    Dim MOTO01_J0016 As String = MOTO(6)
                    Dim MOTO02_J0016 As String = MOTO(16)
                    Dim MOTO03_J0016 As String = MOTO(26)
                    Dim MOTO04_J0016 As String = MOTO(36)
                    Dim MOTO05_J0016 As String = MOTO(46)
                    Dim MOTO06_J0016 As String = MOTO(56)
                    ' J0017 locals read the offset-7 slots, which have no preset, so they hold
                    ' Nothing when the join supplied no value.
                    Dim MOTO01_J0017 As String = MOTO(7)
                    Dim MOTO02_J0017 As String = MOTO(17)
                    Dim MOTO03_J0017 As String = MOTO(27)
                    Dim MOTO04_J0017 As String = MOTO(37)
                    Dim MOTO05_J0017 As String = MOTO(47)
                    Dim MOTO06_J0017 As String = MOTO(57)
                    ' J0018 locals read the offset-8 slots: 8, 18, 28, 38, 48, 58.
                    Dim MOTO01_J0018 As String = MOTO(8)
                    Dim MOTO02_J0018 As String = MOTO(18)
                    Dim MOTO03_J0018 As String = MOTO(28)
                    Dim MOTO04_J0018 As String = MOTO(38)
                    Dim MOTO05_J0018 As String = MOTO(48)
                    Dim MOTO06_J0018 As String = MOTO(58)
                    Dim MOTO01_J0019 As String = MOTO(9)
                    Dim MOTO02_J0019 As String = MOTO(19)
                    Dim MOTO03_J0019 As String = MOTO(29)
                    Dim MOTO04_J0019 As String = MOTO(39)
                    Dim MOTO05_J0019 As String = MOTO(49)
                    Dim MOTO06_J0019 As String = MOTO(59)

                    ' OUTCNT is a class-level counter and is incremented before the resize. The
                    ' new row lands at the new OUTCNT, and rows already in JISYFDW, including rows
                    ' from earlier calls, are kept.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may change only the last dimension, so any ReDim Preserve of
                    ' JISYFDW must keep the first bound at 200 (201 fields per row). The row bound
                    ' grows by one per record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Date.Parse receives the field value converted to text, and the yy format
                    ' keeps only the last two digits of the year.
                    JISYFDW(0, OUTCNT) = Date.Parse(iRecs.Item("tb1_NENDO")).ToString("yy") '年度
                    ' Val drops any leading zeros and the format restores a fixed width: TCD 1
                    ' becomes 01, and on the next line HCD 7 becomes 007.
                    JISYFDW(1, OUTCNT) = Val(iRecs.Item("tb1_TCD")).ToString("00")               '都道府県
                    JISYFDW(2, OUTCNT) = Val(iRecs.Item("tb1_HCD")).ToString("000")              '保険者
                    ' Field 3 is the same constant for every row this method writes.
                    JISYFDW(3, OUTCNT) = "05"                                            'データ区分
                    ' Uses the machine's current date at write time, as six digits, two each for
                    ' year, month and day, rather than a value from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                   'フロッピー作成日
                    ' Refer2 looks up the DIV column of 保険者マスタ for the row's HCD and TCD. Val
                    ' turns the result into a number and format 0 writes it without padding, so 12
                    ' stays 12 and a non-numeric result gives 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & iRecs.Item("tb1_HCD") & " and TCD=" & iRecs.Item("tb1_TCD"))).ToString("0") '計画判定

                    ' Field 6 is 84 spaces; fields 7 to 46 are not written by this method.
                    JISYFDW(6, OUTCNT) = Space(84)                                       'ブランク

                    ' J0001 is padded on the right with spaces until LenB reports 10; a value that
                    ' already measures 10 or more is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = CType(If(LenB(CType(iRecs.Item("tb1_J0001"), String)) < 10, iRecs.Item("tb1_J0001") & Space(10 - LenB(CType(iRecs.Item("tb1_J0001"), String))), iRecs.Item("tb1_J0001")), String)      '人数
                    ' Every numeric field follows one pattern: a sign character (0 for zero or
                    ' positive, - for negative) followed by the absolute value in 12 digits. For
                    ' example, 1234 becomes 0000000001234 and -56 becomes -000000000056, 13
                    ' characters in all.
                    JISYFDW(77, OUTCNT) = If(iRecs.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0011"))).ToString("000000000000")) '一般特定　費用額　円単位
                    JISYFDW(78, OUTCNT) = If(iRecs.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0012"))).ToString("000000000000")) '一般について　支給対象　人数
                    JISYFDW(79, OUTCNT) = If(iRecs.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0013"))).ToString("000000000000")) '一般について　支給対象　金額
                    JISYFDW(80, OUTCNT) = If(iRecs.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0014"))).ToString("000000000000")) '療養給付費　人数
                    JISYFDW(81, OUTCNT) = If(iRecs.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0015"))).ToString("000000000000")) '療養給付費　金額
                    JISYFDW(82, OUTCNT) = If(iRecs.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0016"))).ToString("000000000000")) '療養費　人数
                    ' J0017 is multiplied by 100000 before parsing, so 0.25 becomes 25000 and
                    ' writes 0000000025000. A J0017 of 10000000 or more yields more than 12
                    ' digits, and the field grows past 13 characters.
                    JISYFDW(83, OUTCNT) = If(iRecs.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0017") * 100000)).ToString("000000000000")) '療養費　金額
                    ' Fields 77 to 85 take the outer row's own J0011 to J0019 in order; fields 86
                    ' onward take the companion blocks.
                    JISYFDW(84, OUTCNT) = If(iRecs.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0018"))).ToString("000000000000"))    '一般・退職　高額療養費　人数
                    JISYFDW(85, OUTCNT) = If(iRecs.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iRecs.Item("tb1_J0019"))).ToString("000000000000"))    '一般・退職　高額療養費　金額

                    ''人数
                    JISYFDW(48, OUTCNT) = If(LenB(MOTO01_J0001) < 10, MOTO01_J0001 & Space(10 - LenB(MOTO01_J0001)), MOTO01_J0001)     '人数
                    ' Block t1 (DIV 24) fills field 48 for J0001 and fields 86 to 94 for J0011 to
                    ' J0019. Each later block shifts J0001 by one field and the rest by nine, so
                    ' block n uses field 47+n and fields 86+9*(n-1) to 94+9*(n-1).
                    JISYFDW(86, OUTCNT) = If(MOTO01_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO01_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO01_J0011)).ToString("000000000000"))     '退職者について　支給対象　人数
                    JISYFDW(87, OUTCNT) = If(MOTO01_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO01_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO01_J0012)).ToString("000000000000"))     '退職者について　支給対象　金額
                    JISYFDW(88, OUTCNT) = If(MOTO01_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO01_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO01_J0013)).ToString("000000000000"))     '療養給付　人数
                    JISYFDW(89, OUTCNT) = If(MOTO01_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO01_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO01_J0014)).ToString("000000000000"))     '療養給付　金額
                    JISYFDW(90, OUTCNT) = If(MOTO01_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO01_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO01_J0015)).ToString("000000000000"))     '療養費　人数
                    JISYFDW(91, OUTCNT) = If(MOTO01_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO01_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO01_J0016)).ToString("000000000000"))     '療養費　金額
                    ' Same 100000 scaling as field 83, applied here to block t1's J0017.
                    JISYFDW(92, OUTCNT) = If(MOTO01_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO01_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO01_J0017 * 100000)).ToString("000000000000"))     '退職・退職　高額療養費　人数
                    JISYFDW(93, OUTCNT) = If(MOTO01_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO01_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO01_J0018)).ToString("000000000000"))     '退職・退職　高額療養費　金額
                    ' Field 94 closes the t1 block; t2 starts at field 95, nine fields after 86.
                    JISYFDW(94, OUTCNT) = If(MOTO01_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO01_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO01_J0019)).ToString("000000000000"))     '退職・退職　高額療養費　金額

                    ''人数
                    JISYFDW(49, OUTCNT) = If(LenB(MOTO02_J0001) < 10, MOTO02_J0001 & Space(10 - LenB(MOTO02_J0001)), MOTO02_J0001)     '人数
                    ' Block t2 (DIV 25): J0001 went to field 49; J0011 to J0019 fill fields 95 to
                    ' 103.
                    JISYFDW(95, OUTCNT) = If(MOTO02_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO02_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO02_J0011)).ToString("000000000000"))     '療養給付　支給対象　人数
                    JISYFDW(96, OUTCNT) = If(MOTO02_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO02_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO02_J0012)).ToString("000000000000"))     '療養給付　支給対象　金額
                    JISYFDW(97, OUTCNT) = If(MOTO02_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO02_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO02_J0013)).ToString("000000000000"))     '療養給付　費用額　円単位
                    JISYFDW(98, OUTCNT) = If(MOTO02_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO02_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO02_J0014)).ToString("000000000000"))     '療養費　人数
                    JISYFDW(99, OUTCNT) = If(MOTO02_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO02_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO02_J0015)).ToString("000000000000"))     '療養費　金額
                    JISYFDW(100, OUTCNT) = If(MOTO02_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO02_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO02_J0016)).ToString("000000000000"))     '療養費　費用額　円単位
                    ' Field 101 is t2's J0017 scaled by 100000, at offset 6 from 95 as in every
                    ' block.
                    JISYFDW(101, OUTCNT) = If(MOTO02_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO02_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO02_J0017 * 100000)).ToString("000000000000"))     '退職・一般　高額療養費　人数
                    JISYFDW(102, OUTCNT) = If(MOTO02_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO02_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO02_J0018)).ToString("000000000000"))     '退職・一般　高額療養費　金額
                    JISYFDW(103, OUTCNT) = If(MOTO02_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO02_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO02_J0019)).ToString("000000000000"))     '退職・一般　高額療養費　金額

                    ''人数
                    JISYFDW(50, OUTCNT) = If(LenB(MOTO03_J0001) < 10, MOTO03_J0001 & Space(10 - LenB(MOTO03_J0001)), MOTO03_J0001)     '人数
                    ' Block t3 (DIV 26): J0001 went to field 50; J0011 to J0019 fill fields 104 to
                    ' 112.
                    JISYFDW(104, OUTCNT) = If(MOTO03_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO03_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO03_J0011)).ToString("000000000000"))     '退職者について　支給対象　人数
                    JISYFDW(105, OUTCNT) = If(MOTO03_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO03_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO03_J0012)).ToString("000000000000"))     '退職者について　支給対象　金額
                    JISYFDW(106, OUTCNT) = If(MOTO03_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO03_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO03_J0013)).ToString("000000000000"))     '療養給付　費用額　金額
                    JISYFDW(107, OUTCNT) = If(MOTO03_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO03_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO03_J0014)).ToString("000000000000"))     '療養出度　高額療養　人数

                    '2005.07.25 START -----------------------------------
                    JISYFDW(108, OUTCNT) = If(MOTO03_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO03_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO03_J0015)).ToString("000000000000"))
                    '2005.07.25 END -----------------------------------

                    JISYFDW(109, OUTCNT) = If(MOTO03_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO03_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO03_J0016)).ToString("000000000000"))     '療養外　費用額　金額
                    ' Field 110 is t3's J0017 scaled by 100000.
                    JISYFDW(110, OUTCNT) = If(MOTO03_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO03_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO03_J0017 * 100000)).ToString("000000000000"))     '退職・一般　高額療養費　人数
                    JISYFDW(111, OUTCNT) = If(MOTO03_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO03_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO03_J0018)).ToString("000000000000"))     '退職・一般　高額療養費　金額
                    JISYFDW(112, OUTCNT) = If(MOTO03_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO03_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO03_J0019)).ToString("000000000000"))     '退職・一般　高額療養費　金額

                    ''人数
                    JISYFDW(51, OUTCNT) = If(LenB(MOTO04_J0001) < 10, MOTO04_J0001 & Space(10 - LenB(MOTO04_J0001)), MOTO04_J0001)     '人数
                    ' Block t4 (DIV 27): J0001 went to field 51; J0011 to J0019 fill fields 113 to
                    ' 121.
                    JISYFDW(113, OUTCNT) = If(MOTO04_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO04_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO04_J0011)).ToString("000000000000"))     '療　支給対象　人数
                    JISYFDW(114, OUTCNT) = If(MOTO04_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO04_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO04_J0012)).ToString("000000000000"))     '療　支給対象　金額
                    JISYFDW(115, OUTCNT) = If(MOTO04_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO04_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO04_J0013)).ToString("000000000000"))     '療　費用額　円単位
                    JISYFDW(116, OUTCNT) = If(MOTO04_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO04_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO04_J0014)).ToString("000000000000"))     '療　人数
                    JISYFDW(117, OUTCNT) = If(MOTO04_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO04_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO04_J0015)).ToString("000000000000"))     '療　金額
                    JISYFDW(118, OUTCNT) = If(MOTO04_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO04_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO04_J0016)).ToString("000000000000"))     '療　費用額　円単位
                    ' Field 119 is t4's J0017 scaled by 100000.
                    JISYFDW(119, OUTCNT) = If(MOTO04_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO04_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO04_J0017 * 100000)).ToString("000000000000"))     '療　高額療養費　人数
                    JISYFDW(120, OUTCNT) = If(MOTO04_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO04_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO04_J0018)).ToString("000000000000"))     '療　高額療養費　金額
                    ' Field 121 closes the t4 block.
                    JISYFDW(121, OUTCNT) = If(MOTO04_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO04_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO04_J0019)).ToString("000000000000"))     '療　高額療養費　金額

                    ''人数
                    JISYFDW(52, OUTCNT) = If(LenB(MOTO05_J0001) < 10, MOTO05_J0001 & Space(10 - LenB(MOTO05_J0001)), MOTO05_J0001)     '人数
                    ' Block t5 (DIV 28): J0001 went to field 52; J0011 to J0019 fill fields 122 to
                    ' 130.
                    JISYFDW(122, OUTCNT) = If(MOTO05_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO05_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO05_J0011)).ToString("000000000000"))     '退職者について　支給対象　人数
                    JISYFDW(123, OUTCNT) = If(MOTO05_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO05_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO05_J0012)).ToString("000000000000"))     '退職者について　支給対象　金額
                    JISYFDW(124, OUTCNT) = If(MOTO05_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO05_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO05_J0013)).ToString("000000000000"))     '療養給付　費用額　金額
                    JISYFDW(125, OUTCNT) = If(MOTO05_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO05_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO05_J0014)).ToString("000000000000"))     '療養給付　人数
                    JISYFDW(126, OUTCNT) = If(MOTO05_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO05_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO05_J0015)).ToString("000000000000"))     '療養給付　金額
                    JISYFDW(127, OUTCNT) = If(MOTO05_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO05_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO05_J0016)).ToString("000000000000"))     '療養外　費用額　金額
                    ' Field 128 is t5's J0017 scaled by 100000.
                    JISYFDW(128, OUTCNT) = If(MOTO05_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO05_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO05_J0017 * 100000)).ToString("000000000000"))     '退職・退職　高額療養費　人数
                    JISYFDW(129, OUTCNT) = If(MOTO05_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO05_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO05_J0018)).ToString("000000000000"))     '退職・退職　高額療養費　金額
                    JISYFDW(130, OUTCNT) = If(MOTO05_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO05_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO05_J0019)).ToString("000000000000"))     '退職・退職　高額療養費　金額
                    '2005.07.01
                    '2つのデータだったら
                    '計の欄は足さない
                    JISYFDW(53, OUTCNT) = If(LenB(MOTO06_J0001) < 10, MOTO06_J0001 & Space(10 - LenB(MOTO06_J0001)), MOTO06_J0001)     '人数
                    ' Block t6 (DIV 29): J0001 went to field 53; J0011 to J0019 fill fields 131 to
                    ' 139. All are copied from the stored t6 record, not computed from the other
                    ' blocks.
                    JISYFDW(131, OUTCNT) = If(MOTO06_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO06_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO06_J0011)).ToString("000000000000"))     '計　支給対象　人数
                    JISYFDW(132, OUTCNT) = If(MOTO06_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO06_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO06_J0012)).ToString("000000000000"))     '計　支給対象　金額
                    JISYFDW(133, OUTCNT) = If(MOTO06_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO06_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO06_J0013)).ToString("000000000000"))     '計　費用額　円単位
                    JISYFDW(134, OUTCNT) = If(MOTO06_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO06_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO06_J0014)).ToString("000000000000"))     '計　人数
                    JISYFDW(135, OUTCNT) = If(MOTO06_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO06_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO06_J0015)).ToString("000000000000"))     '計　金額
                    JISYFDW(136, OUTCNT) = If(MOTO06_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO06_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO06_J0016)).ToString("000000000000"))     '計　金額
                    ' Field 137 is t6's J0017 scaled by 100000.
                    JISYFDW(137, OUTCNT) = If(MOTO06_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO06_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO06_J0017 * 100000)).ToString("000000000000"))     '計　高額療養費　人数
                    JISYFDW(138, OUTCNT) = If(MOTO06_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO06_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO06_J0018)).ToString("000000000000"))     '計　高額療養費　金額
                    ' Field 139 is the last field written here; fields 140 to 200 of the new row
                    ' are not set by this method.
                    JISYFDW(139, OUTCNT) = If(MOTO06_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(MOTO06_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MOTO06_J0019)).ToString("000000000000"))     '計　高額療養費　金額

                End While

            End If

        Catch ex As Exception

            ' Wraps any failure, such as a parse error on one field, with the method name placed
            ' before the original message, and keeps the original as InnerException. Rows added to
            ' JISYFDW before the failure remain, and OUTCNT is not rolled back.
            Throw New Exception("DJOY07021FZ05 " & ex.Message, ex)

        Finally
            ' Runs on both success and failure; the inner reader is still Nothing if the outer
            ' query returned no rows.
            If iRecs2 IsNot Nothing Then iRecs2.Dispose()

            ' The outer reader is disposed after the inner one.
            If Not iRecs Is Nothing Then
                iRecs.Dispose()
            End If

        End Try



        ' Reached only when the Try block completed, because the Catch always throws.
        DJOY07021FZ05 = True

    End Function

End Class
