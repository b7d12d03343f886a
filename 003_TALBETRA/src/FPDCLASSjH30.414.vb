' Builds one fixed-layout output record for each matching summary row of JISY08KF711 and stores
' the records as columns of the shared array JISYFDW, with OUTCNT holding the index of the last
' record written. DJOY070112F01 first selects the DIV 1 rows for a year range, a prefecture
' number, a KBN and optionally one insurer number. For each row it runs a six-way self-join to
' fetch the DIV 2 to DIV 7 rows of the same key, then a second query for J0151 in JISY08KF712.
' Those values become space-padded text fields and signed 13-character numeric fields. Every call
' resets JISYFDW and OUTCNT, so callers must read them before calling again; QuoteSqlLiteral
' doubles single quotes for the text values placed inside quoted SQL literals.
Option Explicit On
Imports System.Web
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Imports System.Drawing


Partial Public Class FPDCLASSjH30

#Region "限度額適用認定証 (status1)"
    'DJOY070112F01 : 限度額適用認定証Ver.2(status1)
    '   2015.08.06 v1.0
#End Region
    ''' <summary>
    ''' Fills JISYFDW for every summary row whose NENDO lies between the two year arguments (BETWEEN
    ''' includes both ends), whose TCD equals the prefecture number and whose KBN equals gKBN. An
    ''' empty insurer number selects every insurer of that prefecture that passes the filters, and
    ''' any other value restricts the rows to that single HCD. Returns True once every row has been
    ''' formatted; a failure reaches the caller as an exception rather than as a False result.
    ''' </summary>
    Public Function DJOY070112F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' dtrRec walks the summary rows, while dtrTBL is reused for each inner query of the
        ' current row; it is disposed before each reuse, so at most one of each is open at a time.
        Dim dtrRec As OdbcDataReader = Nothing
        Dim dtrTBL As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQLX As String = ""

        ' The start year, end year and KBN are spliced between single quotes, so any quote inside
        ' them is doubled first; for example a value O'X becomes O''X. A Nothing argument becomes
        ' an empty string rather than raising an error.
        Dim s開始年度 As String = QuoteSqlLiteral(g開始年度)
        Dim s終了年度 As String = QuoteSqlLiteral(g終了年度)
        Dim sKBN As String = QuoteSqlLiteral(gKBN)
        ' The prefecture number goes into the TCD comparison without quotes after passing through
        ' ToSqlInteger, unlike the quoted values above; the insurer number is handled the same way
        ' in the second branch.
        Dim sﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String = ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        ' OUTCNT starts one below the first index, so the first OUTCNT += 1 in the loop yields
        ' record 0, and a run that finds no rows leaves it at -1.
        OUTCNT = -1
        ' The array is recreated with 201 field slots (0 to 200) and a single record column,
        ' dropping anything left from an earlier call. Records sit in the last dimension because
        ' ReDim Preserve can only resize the last dimension of an array.
        ReDim JISYFDW(200, 0)
        '================================================================================

        strSQL = "Select "
        ' Columns are aliased with a tb1_ prefix, and the loop reads them back by those alias
        ' names, so renaming an alias here needs the matching change in the dtrRec.Item calls.
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        strSQL &= ", tb1.KBN As tb1_KBN"

        ' J0001 is used as text (padded into field 47), while J0011 to J0019 are written as signed
        ' numbers into fields 77 to 85.
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0016 As tb1_J0016"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        strSQL &= ", tb1.KBN  As tb1_KBN "
        ' Only rows with DIV 1 are taken here; the other DIV values of the same key are read later
        ' with one query per row.
        strSQL &= " from JISY08KF711 As tb1 "

        ' Both WHERE clauses carry the same filters; the branch for a non-empty insurer number
        ' adds only the equality on HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Besides the year range, prefecture, DIV and KBN, a row is kept only if the insurer
            ' exists in 保険者マスタ for the same TCD, if the J_FPD value that 報告マスタ holds for the same
            ' TCD and HCD equals 1, and if HCD is none of the fourteen codes 901 to 914. When
            ' 報告マスタ has no row for the pair, the subquery yields NULL, the comparison with 1 is
            ' not true and the row is dropped.
            strSQL &= " where " _
                    & " tb1.NENDO between '" & s開始年度 & "' and " _
                    & "'" & s終了年度 & "' " & _
                        "  and  " & _
                        " tb1.TCD=" & sﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                        "  and  " & _
                        " tb1.DIV=1" _
                    & " and  " _
                    & " EXISTS" _
                    & "(SELECT" _
                    & " HCD" _
                    & " FROM" _
                    & " 保険者マスタ WHERE HCD = " _
                    & " tb1.HCD" _
                    & " and TCD=tb1.TCD" _
                    & ") " _
                    & " and   (select J_FPD from 報告マスタ" _
                    & " where TCD=tb1.TCD  " _
                    & " and   HCD=tb1.HCD)=1" _
                    & " and " & _
                        " (tb1.HCD<>'901'" & _
                        " and tb1.HCD<>'902'" & _
                        " and tb1.HCD<>'903'" & _
                        " and tb1.HCD<>'904'" & _
                        " and tb1.HCD<>'905'" & _
                        " and tb1.HCD<>'906'" & _
                        " and tb1.HCD<>'907'" & _
                        " and tb1.HCD<>'908'" & _
                        " and tb1.HCD<>'909'" & _
                        " and tb1.HCD<>'910'" & _
                        " and tb1.HCD<>'911'" & _
                        " and tb1.HCD<>'912'" & _
                        " and tb1.HCD<>'913'" & _
                        " and tb1.HCD<>'914')" _
                    & "   and  " _
                    & " tb1.KBN='" & sKBN & "'"
        Else
            ' Same filters as the branch above plus tb1.HCD equal to the given insurer number, so
            ' only rows of that one insurer across the year range are returned.
            strSQL &= " where " _
                    & " tb1.NENDO between '" & s開始年度 & "' and " _
                    & "'" & s終了年度 & "' " & _
                        "  and  " & _
                        " tb1.TCD=" & sﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & _
                        "   and  " & _
                        " tb1.HCD=" & ToSqlInteger(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & _
                        "   and  " & _
                        " tb1.DIV=1" _
                    & " and  " _
                    & " EXISTS" _
                    & "(SELECT" _
                    & " HCD" _
                    & " FROM" _
                    & " 保険者マスタ WHERE HCD = " _
                    & " tb1.HCD" _
                    & " and TCD=tb1.TCD" _
                    & ") " _
                    & " and   (select J_FPD from 報告マスタ" _
                    & " where TCD=tb1.TCD  " _
                    & " and   HCD=tb1.HCD)=1" _
                    & " and " & _
                        " (tb1.HCD<>'901'" & _
                        " and tb1.HCD<>'902'" & _
                        " and tb1.HCD<>'903'" & _
                        " and tb1.HCD<>'904'" & _
                        " and tb1.HCD<>'905'" & _
                        " and tb1.HCD<>'906'" & _
                        " and tb1.HCD<>'907'" & _
                        " and tb1.HCD<>'908'" & _
                        " and tb1.HCD<>'909'" & _
                        " and tb1.HCD<>'910'" & _
                        " and tb1.HCD<>'911'" & _
                        " and tb1.HCD<>'912'" & _
                        " and tb1.HCD<>'913'" & _
                        " and tb1.HCD<>'914')" _
                    & "   and  " _
                    & " tb1.KBN='" & sKBN & "'"
        End If

        DJOY070112F01 = False

        ' Every database step runs inside Try so that the Finally block can dispose both readers
        ' whatever happens.
        Try
            '================================================================================
            dtrRec = dbj.ExecuteSql2(strSQL)
            ' With no matching summary rows the loop is skipped, OUTCNT stays -1 and JISYFDW keeps
            ' its single empty column.
            If dtrRec.HasRows Then
                ' Each pass of this loop writes exactly one record column, in the order the
                ' database returns the summary rows.
                Do While dtrRec.Read()

                    ' NENDO is converted to a Date so it can be written back as yyyy/MM/dd in both
                    ' inner queries; a value CDate cannot read ends the whole run through the
                    ' Catch block.
                    Dim dtNENDO As Date = CDate(dtrRec.Item("tb1_NENDO"))
                    ' strSQLX is cleared for each row because the inner query text is built by
                    ' appending.
                    strSQLX = ""
                    strSQLX &= "SELECT" _
                            & " t1.J0001 As t1_J0001," _
                            & "t1.J0011 As t1_J0011," _
                            & "t1.J0012 As t1_J0012," _
                            & "t1.J0013 As t1_J0013," _
                            & "t1.J0014 As t1_J0014," _
                            & "t1.J0015 As t1_J0015," _
                            & "t1.J0016 As t1_J0016," _
                            & "t1.J0017 As t1_J0017," _
                            & "t1.J0018 As t1_J0018," _
                            & "t1.J0019 As t1_J0019," _
                            & "t2.J0001 As t2_J0001," _
                            & "t2.J0011 As t2_J0011," _
                            & "t2.J0012 As t2_J0012," _
                            & "t2.J0013 As t2_J0013," _
                            & "t2.J0014 As t2_J0014," _
                            & "t2.J0015 As t2_J0015," _
                            & "t2.J0016 As t2_J0016," _
                            & "t2.J0017 As t2_J0017," _
                            & "t2.J0018 As t2_J0018," _
                            & "t2.J0019 As t2_J0019," _
                            & "t3.J0001 As t3_J0001," _
                            & "t3.J0011 As t3_J0011," _
                            & "t3.J0012 As t3_J0012," _
                            & "t3.J0013 As t3_J0013," _
                            & "t3.J0014 As t3_J0014," _
                            & "t3.J0015 As t3_J0015," _
                            & "t3.J0016 As t3_J0016," _
                            & "t3.J0017 As t3_J0017," _
                            & "t3.J0018 As t3_J0018," _
                            & "t3.J0019 As t3_J0019," _
                            & "t4.J0001 As t4_J0001," _
                            & "t4.J0011 As t4_J0011," _
                            & "t4.J0012 As t4_J0012," _
                            & "t4.J0013 As t4_J0013," _
                            & "t4.J0014 As t4_J0014," _
                            & "t4.J0015 As t4_J0015," _
                            & "t4.J0016 As t4_J0016," _
                            & "t4.J0017 As t4_J0017," _
                            & "t4.J0018 As t4_J0018," _
                            & "t4.J0019 As t4_J0019," _
                            & "t5.J0001 As t5_J0001," _
                            & "t5.J0011 As t5_J0011," _
                            & "t5.J0012 As t5_J0012," _
                            & "t5.J0013 As t5_J0013," _
                            & "t5.J0014 As t5_J0014," _
                            & "t5.J0015 As t5_J0015," _
                            & "t5.J0016 As t5_J0016," _
                            & "t5.J0017 As t5_J0017," _
                            & "t5.J0018 As t5_J0018," _
                            & "t5.J0019 As t5_J0019," _
                            & "t6.J0001 As t6_J0001," _
                            & "t6.J0011 As t6_J0011," _
                            & "t6.J0012 As t6_J0012," _
                            & "t6.J0013 As t6_J0013," _
                            & "t6.J0014 As t6_J0014," _
                            & "t6.J0015 As t6_J0015," _
                            & "t6.J0016 As t6_J0016," _
                            & "t6.J0017 As t6_J0017," _
                            & "t6.J0018 As t6_J0018," _
                            & "t6.J0019 As t6_J0019"

                    ' The same table appears six times under t1 to t6, one alias per detail DIV
                    ' value, so a single result row carries all sixty detail columns side by side.
                    strSQLX &= " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"

                    ' Every alias is tied to t1 on NENDO, TCD, HCD and KBN, and t1 is tied to the
                    ' key of the current summary row, so all six aliases describe the same key.
                    ' TCD and HCD are inserted unquoted, as read from dtrRec, while KBN is quoted
                    ' again through QuoteSqlLiteral.
                    strSQLX &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN " _
                           & "AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN " _
                           & "AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN " _
                           & "AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN " _
                           & "AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN" _
                       & " AND " _
                           & " t1.NENDO='" & dtNENDO.ToString("yyyy/MM/dd") & "'" _
                           & " AND " _
                           & "t1.TCD=" & dtrRec.Item("tb1_TCD") _
                           & " AND " _
                           & "t1.HCD=" & dtrRec.Item("tb1_HCD") _
                           & " AND " _
                           & "t1.KBN   = '" & QuoteSqlLiteral(Convert.ToString(dtrRec.Item("tb1_KBN"))) & "'"

                    ' The database evaluates the additions, so t1 through t6 pick the rows with
                    ' DIV 2 through 7. DIV 1 is the summary row already read by the outer query.
                    ' All six aliases are inner-joined, so if any one DIV row is missing for this
                    ' key, the query returns no row and all 60 slots keep their start values.
                    strSQLX &= " AND t1.DIV=01+1" _
                           & " AND " _
                           & "t2.DIV=02+1" _
                           & " AND " _
                           & "t3.DIV=03+1" _
                           & " AND " _
                           & "t4.DIV=04+1" _
                           & " AND " _
                           & "t5.DIV=05+1" _
                           & " AND " _
                           & "t6.DIV=06+1"


                    ' The reader left from the previous row's J0151 query is disposed before the
                    ' variable is overwritten.
                    If dtrTBL IsNot Nothing Then dtrTBL.Dispose()
                    ' ExecuteSql2 serves the outer query and both inner queries alike, and its
                    ' result is read as an OdbcDataReader.
                    dtrTBL = dbj.ExecuteSql2(strSQLX)

                    ' The slot index is (alias number − 1) × 10 + column offset. J0001 has offset
                    ' 0 and J0011–J0019 have offsets 1–9, so t4_J0015 lands in slot 35. ReDim (60)
                    ' creates 61 slots, 0–60, and slot 60 is never filled. A NULL column leaves
                    ' its slot at its start value ("0" for the amounts).
                    Dim int金額() As String
                    ' A fresh array is made for each summary row, so values from one row cannot
                    ' carry over to the next.
                    ReDim int金額(60)
                    ' The list skips every index ending in 0 or 7, and 60, so the J0001 slots (0,
                    ' 10, … 50) and the J0017 slots (7, 17, … 57) start as Nothing instead of "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        int金額(k) = "0"
                    Next

                    ' Slots are assigned only when the query returned rows; otherwise every slot
                    ' keeps its start value.
                    If dtrTBL.HasRows AndAlso dtrTBL.Read() Then
                        ' Only the first returned row is read and any further rows are ignored;
                        ' t1, the DIV 2 row, fills slots 0 to 9.
                        If Not IsDBNull(dtrTBL("t1_J0001")) Then int金額(00) = dtrTBL.Item("t1_J0001")
                        If Not IsDBNull(dtrTBL("t1_J0011")) Then int金額(01) = dtrTBL.Item("t1_J0011")
                        If Not IsDBNull(dtrTBL("t1_J0012")) Then int金額(02) = dtrTBL.Item("t1_J0012")
                        If Not IsDBNull(dtrTBL("t1_J0013")) Then int金額(03) = dtrTBL.Item("t1_J0013")
                        If Not IsDBNull(dtrTBL("t1_J0014")) Then int金額(04) = dtrTBL.Item("t1_J0014")
                        If Not IsDBNull(dtrTBL("t1_J0015")) Then int金額(05) = dtrTBL.Item("t1_J0015")
                        If Not IsDBNull(dtrTBL("t1_J0016")) Then int金額(06) = dtrTBL.Item("t1_J0016")
                        If Not IsDBNull(dtrTBL("t1_J0017")) Then int金額(07) = dtrTBL.Item("t1_J0017")
                        If Not IsDBNull(dtrTBL("t1_J0018")) Then int金額(08) = dtrTBL.Item("t1_J0018")
                        If Not IsDBNull(dtrTBL("t1_J0019")) Then int金額(09) = dtrTBL.Item("t1_J0019")

                        ' t2, the DIV 3 row, fills slots 10 to 19 in the same column order as t1.
                        If Not IsDBNull(dtrTBL("t2_J0001")) Then int金額(10) = dtrTBL.Item("t2_J0001")
                        If Not IsDBNull(dtrTBL("t2_J0011")) Then int金額(11) = dtrTBL.Item("t2_J0011")
                        If Not IsDBNull(dtrTBL("t2_J0012")) Then int金額(12) = dtrTBL.Item("t2_J0012")
                        If Not IsDBNull(dtrTBL("t2_J0013")) Then int金額(13) = dtrTBL.Item("t2_J0013")
                        If Not IsDBNull(dtrTBL("t2_J0014")) Then int金額(14) = dtrTBL.Item("t2_J0014")
                        If Not IsDBNull(dtrTBL("t2_J0015")) Then int金額(15) = dtrTBL.Item("t2_J0015")
                        If Not IsDBNull(dtrTBL("t2_J0016")) Then int金額(16) = dtrTBL.Item("t2_J0016")
                        If Not IsDBNull(dtrTBL("t2_J0017")) Then int金額(17) = dtrTBL.Item("t2_J0017")
                        If Not IsDBNull(dtrTBL("t2_J0018")) Then int金額(18) = dtrTBL.Item("t2_J0018")
                        If Not IsDBNull(dtrTBL("t2_J0019")) Then int金額(19) = dtrTBL.Item("t2_J0019")

                        ' t3, the DIV 4 row, fills slots 20 to 29.
                        If Not IsDBNull(dtrTBL("t3_J0001")) Then int金額(20) = dtrTBL.Item("t3_J0001")
                        If Not IsDBNull(dtrTBL("t3_J0011")) Then int金額(21) = dtrTBL.Item("t3_J0011")
                        If Not IsDBNull(dtrTBL("t3_J0012")) Then int金額(22) = dtrTBL.Item("t3_J0012")
                        If Not IsDBNull(dtrTBL("t3_J0013")) Then int金額(23) = dtrTBL.Item("t3_J0013")
                        If Not IsDBNull(dtrTBL("t3_J0014")) Then int金額(24) = dtrTBL.Item("t3_J0014")
                        If Not IsDBNull(dtrTBL("t3_J0015")) Then int金額(25) = dtrTBL.Item("t3_J0015")
                        If Not IsDBNull(dtrTBL("t3_J0016")) Then int金額(26) = dtrTBL.Item("t3_J0016")
                        If Not IsDBNull(dtrTBL("t3_J0017")) Then int金額(27) = dtrTBL.Item("t3_J0017")
                        If Not IsDBNull(dtrTBL("t3_J0018")) Then int金額(28) = dtrTBL.Item("t3_J0018")
                        If Not IsDBNull(dtrTBL("t3_J0019")) Then int金額(29) = dtrTBL.Item("t3_J0019")

                        ' t4, the DIV 5 row, fills slots 30 to 39.
                        If Not IsDBNull(dtrTBL("t4_J0001")) Then int金額(30) = dtrTBL.Item("t4_J0001")
                        If Not IsDBNull(dtrTBL("t4_J0011")) Then int金額(31) = dtrTBL.Item("t4_J0011")
                        If Not IsDBNull(dtrTBL("t4_J0012")) Then int金額(32) = dtrTBL.Item("t4_J0012")
                        If Not IsDBNull(dtrTBL("t4_J0013")) Then int金額(33) = dtrTBL.Item("t4_J0013")
                        If Not IsDBNull(dtrTBL("t4_J0014")) Then int金額(34) = dtrTBL.Item("t4_J0014")
                        If Not IsDBNull(dtrTBL("t4_J0015")) Then int金額(35) = dtrTBL.Item("t4_J0015")
                        If Not IsDBNull(dtrTBL("t4_J0016")) Then int金額(36) = dtrTBL.Item("t4_J0016")
                        If Not IsDBNull(dtrTBL("t4_J0017")) Then int金額(37) = dtrTBL.Item("t4_J0017")
                        If Not IsDBNull(dtrTBL("t4_J0018")) Then int金額(38) = dtrTBL.Item("t4_J0018")
                        If Not IsDBNull(dtrTBL("t4_J0019")) Then int金額(39) = dtrTBL.Item("t4_J0019")

                        ' t5, the DIV 6 row, fills slots 40 to 49.
                        If Not IsDBNull(dtrTBL("t5_J0001")) Then int金額(40) = dtrTBL.Item("t5_J0001")
                        If Not IsDBNull(dtrTBL("t5_J0011")) Then int金額(41) = dtrTBL.Item("t5_J0011")
                        If Not IsDBNull(dtrTBL("t5_J0012")) Then int金額(42) = dtrTBL.Item("t5_J0012")
                        If Not IsDBNull(dtrTBL("t5_J0013")) Then int金額(43) = dtrTBL.Item("t5_J0013")
                        If Not IsDBNull(dtrTBL("t5_J0014")) Then int金額(44) = dtrTBL.Item("t5_J0014")
                        If Not IsDBNull(dtrTBL("t5_J0015")) Then int金額(45) = dtrTBL.Item("t5_J0015")
                        If Not IsDBNull(dtrTBL("t5_J0016")) Then int金額(46) = dtrTBL.Item("t5_J0016")
                        If Not IsDBNull(dtrTBL("t5_J0017")) Then int金額(47) = dtrTBL.Item("t5_J0017")
                        If Not IsDBNull(dtrTBL("t5_J0018")) Then int金額(48) = dtrTBL.Item("t5_J0018")
                        If Not IsDBNull(dtrTBL("t5_J0019")) Then int金額(49) = dtrTBL.Item("t5_J0019")

                        ' t6, the DIV 7 row, fills slots 50 to 59, the last slots that are ever
                        ' assigned.
                        If Not IsDBNull(dtrTBL("t6_J0001")) Then int金額(50) = dtrTBL.Item("t6_J0001")
                        If Not IsDBNull(dtrTBL("t6_J0011")) Then int金額(51) = dtrTBL.Item("t6_J0011")
                        If Not IsDBNull(dtrTBL("t6_J0012")) Then int金額(52) = dtrTBL.Item("t6_J0012")
                        If Not IsDBNull(dtrTBL("t6_J0013")) Then int金額(53) = dtrTBL.Item("t6_J0013")
                        If Not IsDBNull(dtrTBL("t6_J0014")) Then int金額(54) = dtrTBL.Item("t6_J0014")
                        If Not IsDBNull(dtrTBL("t6_J0015")) Then int金額(55) = dtrTBL.Item("t6_J0015")
                        If Not IsDBNull(dtrTBL("t6_J0016")) Then int金額(56) = dtrTBL.Item("t6_J0016")
                        If Not IsDBNull(dtrTBL("t6_J0017")) Then int金額(57) = dtrTBL.Item("t6_J0017")
                        If Not IsDBNull(dtrTBL("t6_J0018")) Then int金額(58) = dtrTBL.Item("t6_J0018")
                        If Not IsDBNull(dtrTBL("t6_J0019")) Then int金額(59) = dtrTBL.Item("t6_J0019")
                    End If

                    ' The second inner query reuses strSQLX and dtrTBL to read the J0151 column of
                    ' JISY08KF712 under the same four-part key as the summary row, with no DIV
                    ' condition.
                    strSQLX = ""
                    strSQLX &= "SELECT" _
                            & " t1.J0151 As t1_J0151"

                    strSQLX &= " FROM JISY08KF712 As t1"

                    ' The key values come from the current summary row and are formatted exactly
                    ' as in the self-join above, so both inner queries address the same NENDO,
                    ' TCD, HCD and KBN.
                    strSQLX &= " WHERE " _
                           & " t1.NENDO='" & dtNENDO.ToString("yyyy/MM/dd") & "'" _
                           & " AND " _
                           & "t1.TCD=" & dtrRec.Item("tb1_TCD") _
                           & " AND " _
                           & "t1.HCD=" & dtrRec.Item("tb1_HCD") _
                           & " AND " _
                           & "t1.KBN   = '" & QuoteSqlLiteral(Convert.ToString(dtrRec.Item("tb1_KBN"))) & "'"


                    ' The self-join reader is no longer needed once all sixty slots have been
                    ' copied, so it is disposed before the second query replaces it.
                    If dtrTBL IsNot Nothing Then dtrTBL.Dispose()
                    dtrTBL = dbj.ExecuteSql2(strSQLX)

                    ' ReDim (1) gives slots 0 and 1, and only slot 0 is filled and read. It has no
                    ' start value, so with no row or a NULL J0151 it stays Nothing.
                    Dim int次回記録0() As String
                    ReDim int次回記録0(1)

                    ' As with the detail query, only the first returned row is used.
                    If dtrTBL.HasRows AndAlso dtrTBL.Read() Then
                        If Not IsDBNull(dtrTBL("t1_J0151")) Then int次回記録0(00) = dtrTBL.Item("t1_J0151")
                    End If

                    ' Each local is named _CCAA, where CC is the column code (01 for J0001, 11 to
                    ' 19 for J0011 to J0019) and AA is the alias number. So _1306 reads slot (6 −
                    ' 1) × 10 + 3 = 53, the J0013 value of t6, which is the DIV 7 row.
                    Dim _次回記録0 As String = int次回記録0(0)
                    ' The _01AA values are the J0001 text of each detail row. They go to fields 48
                    ' to 53, padded on the right with spaces until LenB reports 10; a value whose
                    ' LenB is 10 or more is copied unchanged. If LenB gives 3 for a value, seven
                    ' spaces are added.
                    Dim _0101 As String = int金額(00)
                    Dim _0102 As String = int金額(10)
                    Dim _0103 As String = int金額(20)
                    Dim _0104 As String = int金額(30)
                    Dim _0105 As String = int金額(40)
                    Dim _0106 As String = int金額(50)
                    ' The _11AA to _19AA values become the numeric fields of alias AA: field 86 +
                    ' 9 × (AA − 1) holds J0011 and the next eight fields hold J0012 to J0019. So
                    ' alias 3 uses fields 104 to 112, and alias 6 ends at field 139.
                    Dim _1101 As String = int金額(01)
                    Dim _1102 As String = int金額(11)
                    Dim _1103 As String = int金額(21)
                    Dim _1104 As String = int金額(31)
                    Dim _1105 As String = int金額(41)
                    Dim _1106 As String = int金額(51)
                    Dim _1201 As String = int金額(02)
                    Dim _1202 As String = int金額(12)
                    Dim _1203 As String = int金額(22)
                    Dim _1204 As String = int金額(32)
                    Dim _1205 As String = int金額(42)
                    Dim _1206 As String = int金額(52)
                    Dim _1301 As String = int金額(03)
                    Dim _1302 As String = int金額(13)
                    Dim _1303 As String = int金額(23)
                    Dim _1304 As String = int金額(33)
                    Dim _1305 As String = int金額(43)
                    Dim _1306 As String = int金額(53)
                    Dim _1401 As String = int金額(04)
                    Dim _1402 As String = int金額(14)
                    Dim _1403 As String = int金額(24)
                    Dim _1404 As String = int金額(34)
                    Dim _1405 As String = int金額(44)
                    Dim _1406 As String = int金額(54)
                    Dim _1501 As String = int金額(05)
                    Dim _1502 As String = int金額(15)
                    Dim _1503 As String = int金額(25)
                    Dim _1504 As String = int金額(35)
                    Dim _1505 As String = int金額(45)
                    Dim _1506 As String = int金額(55)
                    Dim _1601 As String = int金額(06)
                    Dim _1602 As String = int金額(16)
                    Dim _1603 As String = int金額(26)
                    Dim _1604 As String = int金額(36)
                    Dim _1605 As String = int金額(46)
                    Dim _1606 As String = int金額(56)
                    Dim _1701 As String = int金額(07)
                    Dim _1702 As String = int金額(17)
                    Dim _1703 As String = int金額(27)
                    Dim _1704 As String = int金額(37)
                    Dim _1705 As String = int金額(47)
                    Dim _1706 As String = int金額(57)
                    Dim _1801 As String = int金額(08)
                    Dim _1802 As String = int金額(18)
                    Dim _1803 As String = int金額(28)
                    Dim _1804 As String = int金額(38)
                    Dim _1805 As String = int金額(48)
                    Dim _1806 As String = int金額(58)
                    Dim _1901 As String = int金額(09)
                    Dim _1902 As String = int金額(19)
                    Dim _1903 As String = int金額(29)
                    Dim _1904 As String = int金額(39)
                    Dim _1905 As String = int金額(49)
                    Dim _1906 As String = int金額(59)

                    '保険者番号
                    OUTCNT += 1
                    ' ReDim Preserve grows the record dimension by one column and keeps the
                    ' earlier records, so after this line the array has OUTCNT + 1 columns. Fields
                    ' 0 to 6 form the header, 47 holds the summary row's J0001, 48 to 53 the
                    ' detail rows' J0001, 77 to 85 the summary row's J0011 to J0019, 86 to 139 the
                    ' detail numbers, and 140 the JISY08KF712 value. The remaining field slots are
                    ' left unset by this method.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '処理年度
                    JISYFDW(00, OUTCNT) = DateTime.Parse(dtrRec.Item("tb1_NENDO")).ToString("yy")

                    '都道府県番号2桁
                    JISYFDW(01, OUTCNT) = Val(dtrRec.Item("tb1_TCD")).ToString("00")

                    '保険者番号3桁
                    JISYFDW(02, OUTCNT) = Val(dtrRec.Item("tb1_HCD")).ToString("000")

                    ' Field 3 is always "01". Field 0 is the two-digit year of NENDO. Fields 1 and
                    ' 2 are formatted to at least 2 and 3 digits. Val returns 0 for text with no
                    ' leading number, and a wider number is not cut. Field 4 is the run date, so
                    ' the same data produces different records on different days. Field 5 is
                    ' looked up by HCD and TCD. Field 6 is 84
                    ' spaces.
                    JISYFDW(03, OUTCNT) = "01"
                    '計算日
                    JISYFDW(04, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '保険者区分
                    JISYFDW(05, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dtrRec.Item("tb1_HCD") & " and TCD=" & dtrRec.Item("tb1_TCD"))).ToString("0")

                    'フィラーエリア
                    JISYFDW(06, OUTCNT) = New String(" ", 84)

                    ' Every numeric field uses this form: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value as 12 digits, 13
                    ' characters in all. J0151 is first multiplied by 100,000,000, so 0.25 becomes
                    ' 25000000 and is written as 0000025000000. The J0017 fields (83, 92, 101,
                    ' 110, 119, 128, 137) are scaled by 100,000 instead, so 1.5 becomes
                    ' 0000000150000, while the other J001x fields are written unscaled, so -2
                    ' becomes -000000000002. A value with more than 12 digits is not cut and
                    ' widens the field.
                    JISYFDW(140, OUTCNT) = If(_次回記録0 >= 0, "0" & Abs(Decimal.Parse(_次回記録0 * 100000000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_次回記録0 * 100000000)).ToString("000000000000"))


                    '被保険者資格者証等回収の件数
                    JISYFDW(47, OUTCNT) = If(LenB(dtrRec.Item("tb1_J0001")) < 10, _
                                    dtrRec.Item("tb1_J0001") & New String(" ", 10 - LenB(dtrRec.Item("tb1_J0001"))), dtrRec.Item("tb1_J0001"))


                    '被保険者資格者証等回収の件数
                    JISYFDW(77, OUTCNT) = If(dtrRec.Item("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0011"))).ToString("000000000000"))
                    '保険証等の提出勧奨（督促）件数
                    JISYFDW(78, OUTCNT) = If(dtrRec.Item("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0012"))).ToString("000000000000"))
                    '短期被保険者証（短期高齢受給者証、限度額適用・減額認定証等を含む）回収の件数
                    JISYFDW(79, OUTCNT) = If(dtrRec.Item("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0013"))).ToString("000000000000"))
                    '資格証明書の件数
                    JISYFDW(80, OUTCNT) = If(dtrRec.Item("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0014"))).ToString("000000000000"))
                    '被保険者資格証明書交付のうち、 １年以上受診がない（60 歳以上の被保険者については２年以上）者への交付の件数
                    JISYFDW(81, OUTCNT) = If(dtrRec.Item("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0015"))).ToString("000000000000"))
                    '督促状の送付件数
                    JISYFDW(82, OUTCNT) = If(dtrRec.Item("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0016"))).ToString("000000000000"))
                    '督促のための電話をかけた件数
                    JISYFDW(83, OUTCNT) = If(dtrRec.Item("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    '督促のための訪問を行った件数
                    JISYFDW(84, OUTCNT) = If(dtrRec.Item("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0018"))).ToString("000000000000"))
                    '督促した件数のうち、資格証明書の交付を決定した件数
                    JISYFDW(85, OUTCNT) = If(dtrRec.Item("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dtrRec.Item("tb1_J0019"))).ToString("000000000000"))

                    '---------------------------------------------------------------------------------------------------------
                    '被保険者資格者証等回収の件数
                    JISYFDW(48, OUTCNT) = If(LenB(_0101) < 10, _
                                    _0101 & New String(" ", 10 - LenB(_0101)), _0101)
                    '被保険者資格者証等回収の件数
                    JISYFDW(86, OUTCNT) = If(_1101 >= 0, "0" & Abs(Decimal.Parse(_1101)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1101)).ToString("000000000000"))
                    '保険証等の提出勧奨（督促）件数
                    JISYFDW(87, OUTCNT) = If(_1201 >= 0, "0" & Abs(Decimal.Parse(_1201)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1201)).ToString("000000000000"))
                    '短期被保険者証（短期高齢受給者証、限度額適用・減額認定証等を含む）回収の件数
                    JISYFDW(88, OUTCNT) = If(_1301 >= 0, "0" & Abs(Decimal.Parse(_1301)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1301)).ToString("000000000000"))
                    '資格証明書の件数
                    JISYFDW(89, OUTCNT) = If(_1401 >= 0, "0" & Abs(Decimal.Parse(_1401)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1401)).ToString("000000000000"))
                    '被保険者資格証明書交付のうち、 １年以上受診がない（60 歳以上の被保険者については２年以上）者への交付の件数
                    JISYFDW(90, OUTCNT) = If(_1501 >= 0, "0" & Abs(Decimal.Parse(_1501)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1501)).ToString("000000000000"))
                    '督促状の送付件数
                    JISYFDW(91, OUTCNT) = If(_1601 >= 0, "0" & Abs(Decimal.Parse(_1601)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1601)).ToString("000000000000"))
                    '督促のための電話をかけた件数
                    JISYFDW(92, OUTCNT) = If(_1701 >= 0, "0" & Abs(Decimal.Parse(_1701 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1701 * 100000)).ToString("000000000000"))
                    '督促のための訪問を行った件数
                    JISYFDW(93, OUTCNT) = If(_1801 >= 0, "0" & Abs(Decimal.Parse(_1801)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1801)).ToString("000000000000"))
                    '督促した件数のうち、資格証明書の交付を決定した件数
                    JISYFDW(94, OUTCNT) = If(_1901 >= 0, "0" & Abs(Decimal.Parse(_1901)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1901)).ToString("000000000000"))

                    '---------------------------------------------------------------------------------------------------------
                    '被保険者資格者証等回収の件数
                    JISYFDW(49, OUTCNT) = If(LenB(_0102) < 10, _
                                    _0102 & New String(" ", 10 - LenB(_0102)), _0102)
                    '被保険者資格者証等回収の件数
                    JISYFDW(95, OUTCNT) = If(_1102 >= 0, "0" & Abs(Decimal.Parse(_1102)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1102)).ToString("000000000000"))
                    '保険証等の提出勧奨（督促）件数
                    JISYFDW(96, OUTCNT) = If(_1202 >= 0, "0" & Abs(Decimal.Parse(_1202)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1202)).ToString("000000000000"))
                    '短期被保険者証（短期高齢受給者証、限度額適用・減額認定証等を含む）回収の件数
                    JISYFDW(97, OUTCNT) = If(_1302 >= 0, "0" & Abs(Decimal.Parse(_1302)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1302)).ToString("000000000000"))
                    '資格証明書の件数
                    JISYFDW(98, OUTCNT) = If(_1402 >= 0, "0" & Abs(Decimal.Parse(_1402)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1402)).ToString("000000000000"))
                    '被保険者資格証明書交付のうち、 １年以上受診がない（60 歳以上の被保険者については２年以上）者への交付の件数
                    JISYFDW(99, OUTCNT) = If(_1502 >= 0, "0" & Abs(Decimal.Parse(_1502)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1502)).ToString("000000000000"))
                    '督促状の送付件数
                    JISYFDW(100, OUTCNT) = If(_1602 >= 0, "0" & Abs(Decimal.Parse(_1602)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1602)).ToString("000000000000"))
                    '督促のための電話をかけた件数
                    JISYFDW(101, OUTCNT) = If(_1702 >= 0, "0" & Abs(Decimal.Parse(_1702 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1702 * 100000)).ToString("000000000000"))
                    '督促のための訪問を行った件数
                    JISYFDW(102, OUTCNT) = If(_1802 >= 0, "0" & Abs(Decimal.Parse(_1802)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1802)).ToString("000000000000"))
                    '督促した件数のうち、資格証明書の交付を決定した件数
                    JISYFDW(103, OUTCNT) = If(_1902 >= 0, "0" & Abs(Decimal.Parse(_1902)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1902)).ToString("000000000000"))

                    '---------------------------------------------------------------------------------------------------------
                    '被保険者資格者証等回収の件数
                    JISYFDW(50, OUTCNT) = If(LenB(_0103) < 10, _
                                    _0103 & New String(" ", 10 - LenB(_0103)), _0103)
                    '被保険者資格者証等回収の件数
                    JISYFDW(104, OUTCNT) = If(_1103 >= 0, "0" & Abs(Decimal.Parse(_1103)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1103)).ToString("000000000000"))
                    '保険証等の提出勧奨（督促）件数
                    JISYFDW(105, OUTCNT) = If(_1203 >= 0, "0" & Abs(Decimal.Parse(_1203)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1203)).ToString("000000000000"))
                    '短期被保険者証（短期高齢受給者証、限度額適用・減額認定証等を含む）回収の件数
                    JISYFDW(106, OUTCNT) = If(_1303 >= 0, "0" & Abs(Decimal.Parse(_1303)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1303)).ToString("000000000000"))
                    '資格証明書の件数
                    JISYFDW(107, OUTCNT) = If(_1403 >= 0, "0" & Abs(Decimal.Parse(_1403)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1403)).ToString("000000000000"))
                    '被保険者資格証明書交付のうち、 １年以上受診がない（60 歳以上の被保険者については２年以上）者への交付の件数
                    JISYFDW(108, OUTCNT) = If(_1503 >= 0, "0" & Abs(Decimal.Parse(_1503)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1503)).ToString("000000000000"))
                    '督促状の送付件数
                    JISYFDW(109, OUTCNT) = If(_1603 >= 0, "0" & Abs(Decimal.Parse(_1603)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1603)).ToString("000000000000"))
                    '督促のための電話をかけた件数
                    JISYFDW(110, OUTCNT) = If(_1703 >= 0, "0" & Abs(Decimal.Parse(_1703 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1703 * 100000)).ToString("000000000000"))
                    '督促のための訪問を行った件数
                    JISYFDW(111, OUTCNT) = If(_1803 >= 0, "0" & Abs(Decimal.Parse(_1803)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1803)).ToString("000000000000"))
                    '督促した件数のうち、資格証明書の交付を決定した件数
                    JISYFDW(112, OUTCNT) = If(_1903 >= 0, "0" & Abs(Decimal.Parse(_1903)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1903)).ToString("000000000000"))

                    '---------------------------------------------------------------------------------------------------------
                    '被保険者資格者証等回収の件数
                    JISYFDW(51, OUTCNT) = If(LenB(_0104) < 10, _
                                    _0104 & New String(" ", 10 - LenB(_0104)), _0104)
                    '被保険者資格者証等回収の件数
                    JISYFDW(113, OUTCNT) = If(_1104 >= 0, "0" & Abs(Decimal.Parse(_1104)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1104)).ToString("000000000000"))
                    '保険証等の提出勧奨（督促）件数
                    JISYFDW(114, OUTCNT) = If(_1204 >= 0, "0" & Abs(Decimal.Parse(_1204)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1204)).ToString("000000000000"))
                    '短期被保険者証（短期高齢受給者証、限度額適用・減額認定証等を含む）回収の件数
                    JISYFDW(115, OUTCNT) = If(_1304 >= 0, "0" & Abs(Decimal.Parse(_1304)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1304)).ToString("000000000000"))
                    '資格証明書の件数
                    JISYFDW(116, OUTCNT) = If(_1404 >= 0, "0" & Abs(Decimal.Parse(_1404)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1404)).ToString("000000000000"))
                    '被保険者資格証明書交付のうち、 １年以上受診がない（60 歳以上の被保険者については２年以上）者への交付の件数
                    JISYFDW(117, OUTCNT) = If(_1504 >= 0, "0" & Abs(Decimal.Parse(_1504)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1504)).ToString("000000000000"))
                    '督促状の送付件数
                    JISYFDW(118, OUTCNT) = If(_1604 >= 0, "0" & Abs(Decimal.Parse(_1604)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1604)).ToString("000000000000"))
                    '督促のための電話をかけた件数
                    JISYFDW(119, OUTCNT) = If(_1704 >= 0, "0" & Abs(Decimal.Parse(_1704 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1704 * 100000)).ToString("000000000000"))
                    '督促のための訪問を行った件数
                    JISYFDW(120, OUTCNT) = If(_1804 >= 0, "0" & Abs(Decimal.Parse(_1804)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1804)).ToString("000000000000"))
                    '督促した件数のうち、資格証明書の交付を決定した件数
                    JISYFDW(121, OUTCNT) = If(_1904 >= 0, "0" & Abs(Decimal.Parse(_1904)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1904)).ToString("000000000000"))

                    '---------------------------------------------------------------------------------------------------------
                    '被保険者資格者証等回収の件数
                    JISYFDW(52, OUTCNT) = If(LenB(_0105) < 10, _
                                    _0105 & New String(" ", 10 - LenB(_0105)), _0105)
                    '被保険者資格者証等回収の件数
                    JISYFDW(122, OUTCNT) = If(_1105 >= 0, "0" & Abs(Decimal.Parse(_1105)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1105)).ToString("000000000000"))
                    '保険証等の提出勧奨（督促）件数
                    JISYFDW(123, OUTCNT) = If(_1205 >= 0, "0" & Abs(Decimal.Parse(_1205)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1205)).ToString("000000000000"))
                    '短期被保険者証（短期高齢受給者証、限度額適用・減額認定証等を含む）回収の件数
                    JISYFDW(124, OUTCNT) = If(_1305 >= 0, "0" & Abs(Decimal.Parse(_1305)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1305)).ToString("000000000000"))
                    '資格証明書の件数
                    JISYFDW(125, OUTCNT) = If(_1405 >= 0, "0" & Abs(Decimal.Parse(_1405)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1405)).ToString("000000000000"))
                    '被保険者資格証明書交付のうち、 １年以上受診がない（60 歳以上の被保険者については２年以上）者への交付の件数
                    JISYFDW(126, OUTCNT) = If(_1505 >= 0, "0" & Abs(Decimal.Parse(_1505)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1505)).ToString("000000000000"))
                    '督促状の送付件数
                    JISYFDW(127, OUTCNT) = If(_1605 >= 0, "0" & Abs(Decimal.Parse(_1605)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1605)).ToString("000000000000"))
                    '督促のための電話をかけた件数
                    JISYFDW(128, OUTCNT) = If(_1705 >= 0, "0" & Abs(Decimal.Parse(_1705 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1705 * 100000)).ToString("000000000000"))
                    '督促のための訪問を行った件数
                    JISYFDW(129, OUTCNT) = If(_1805 >= 0, "0" & Abs(Decimal.Parse(_1805)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1805)).ToString("000000000000"))
                    '督促した件数のうち、資格証明書の交付を決定した件数
                    JISYFDW(130, OUTCNT) = If(_1905 >= 0, "0" & Abs(Decimal.Parse(_1905)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1905)).ToString("000000000000"))

                    '---------------------------------------------------------------------------------------------------------
                    '被保険者資格者証等回収の件数
                    JISYFDW(53, OUTCNT) = If(LenB(_0106) < 10, _
                                    _0106 & New String(" ", 10 - LenB(_0106)), _0106)
                    '被保険者資格者証等回収の件数
                    JISYFDW(131, OUTCNT) = If(_1106 >= 0, "0" & Abs(Decimal.Parse(_1106)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1106)).ToString("000000000000"))
                    '保険証等の提出勧奨（督促）件数
                    JISYFDW(132, OUTCNT) = If(_1206 >= 0, "0" & Abs(Decimal.Parse(_1206)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1206)).ToString("000000000000"))
                    '短期被保険者証（短期高齢受給者証、限度額適用・減額認定証等を含む）回収の件数
                    JISYFDW(133, OUTCNT) = If(_1306 >= 0, "0" & Abs(Decimal.Parse(_1306)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1306)).ToString("000000000000"))
                    '資格証明書の件数
                    JISYFDW(134, OUTCNT) = If(_1406 >= 0, "0" & Abs(Decimal.Parse(_1406)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1406)).ToString("000000000000"))
                    '被保険者資格証明書交付のうち、 １年以上受診がない（60 歳以上の被保険者については２年以上）者への交付の件数
                    JISYFDW(135, OUTCNT) = If(_1506 >= 0, "0" & Abs(Decimal.Parse(_1506)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1506)).ToString("000000000000"))
                    '督促状の送付件数
                    JISYFDW(136, OUTCNT) = If(_1606 >= 0, "0" & Abs(Decimal.Parse(_1606)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1606)).ToString("000000000000"))
                    '督促のための電話をかけた件数
                    JISYFDW(137, OUTCNT) = If(_1706 >= 0, "0" & Abs(Decimal.Parse(_1706 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1706 * 100000)).ToString("000000000000"))
                    '督促のための訪問を行った件数
                    JISYFDW(138, OUTCNT) = If(_1806 >= 0, "0" & Abs(Decimal.Parse(_1806)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1806)).ToString("000000000000"))
                    '督促した件数のうち、資格証明書の交付を決定した件数
                    JISYFDW(139, OUTCNT) = If(_1906 >= 0, "0" & Abs(Decimal.Parse(_1906)).ToString("000000000000"), "-" & Abs(Decimal.Parse(_1906)).ToString("000000000000"))


                Loop

            End If

        Catch ex As Exception
            ' The rethrown exception puts the method name in front of the message and keeps the
            ' original exception as InnerException. Records already written to JISYFDW, and
            ' OUTCNT, stay as they were at the moment of failure.
            Throw New Exception("DJOY070112F01 " + ex.Message, ex)
        Finally
            ' Finally runs on success and failure alike, so the last inner reader is released
            ' first and then the outer one.
            If dtrTBL IsNot Nothing Then dtrTBL.Dispose()

            ' The readers are disposed here.
            If dtrRec IsNot Nothing Then
                dtrRec.Dispose()
            End If

        End Try

        ' This line is reached only when the loop finishes without an exception.
        Return True

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; the caller adds
    ''' the surrounding quotes itself. Nothing is treated as an empty string, and for example It's
    ''' becomes It''s.
    ''' </summary>
    Private Shared Function QuoteSqlLiteral(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function


End Class
