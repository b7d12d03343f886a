' Builds fixed-width output records from JISY08F11A for a year range, a prefecture and either all
' of its insurers or one of them. The outer query returns the DIV 8 totals row for each year and
' insurer that passes the filters. For each such row, a second query, keyed on that row's year,
' prefecture and insurer, fetches the six category rows DIV 9 to 14 in one joined row. Each outer
' row becomes one column of the two-dimensional array JISYFDW, placed at the counter OUTCNT; both
' are declared outside this method and are not reset here. A column holds header fields (two-digit
' year, prefecture, insurer, record type "02", today's date and a DIV value looked up through
' Refer2), then seven slots that each have one count field and nine signed amount fields.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.Odbc

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class FPDCLASSjH30
    ' *****************************************************************
    Public Function DJOY07015F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' *****************************************************************
        'ﾜｰｸ
        Dim rs As OdbcDataReader = Nothing
        ' Declared outside both the loop and the Try so that the Finally block can dispose
        ' whichever category reader is still open when the method leaves, whether it ends normally
        ' or by an exception.
        Dim rs2 As OdbcDataReader = Nothing

        '   抽出用Select文
        Dim strSQL As String = ""
        ' Rebuilt for every outer row. It carries that row's year, prefecture and insurer into the
        ' category query, so it never holds anything from an earlier row.
        Dim strSQL2 As String = ""

        ' Reads one row per year, prefecture and insurer and turns each into one fixed-width
        ' record in JISYFDW. The record holds the totals plus six category breakdowns.
        strSQL = "Select "
        ' NENDO is read as a Date. The record keeps only its two-digit year, so a date in 2019
        ' gives "19". The category query matches the same value as yyyy/MM/dd text.
        strSQL += " tb1.NENDO As tb1_NENDO"
        ' TCD is written to the record as two digits through Val, so 1 becomes "01". It is also
        ' put unquoted into the category query and into the Refer2 filter.
        strSQL += ", tb1.TCD As tb1_TCD"
        ' HCD is written as three digits through Val, so "7" becomes "007". Like TCD, it is put
        ' unquoted into the category query and into the Refer2 filter.
        strSQL += ", tb1.HCD As tb1_HCD"
        ' J0001 of the DIV 8 row becomes the count field of slot 01, field 47. It is copied as
        ' text and padded with trailing spaces up to a LenB width of 10.
        strSQL += ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0019 of the DIV 8 row become the nine amount fields of slot 01, fields 77 to
        ' 85, in column order. J0017 among them is multiplied by 100000 before it is formatted.
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0016 As tb1_J0016"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        ' The same table is queried again for each row below to get the category breakdowns. This
        ' statement reads only the totals rows.
        strSQL += " from JISY08F11A As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise only that
        ' insurer. Both branches repeat the same remaining filters, so a change to one must be
        ' made to the other as well.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year bounds are doubled so the values stay inside the SQL string
            ' literal. BETWEEN includes both the start and end year.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' CLng runs before the Try, so a non-numeric prefecture number throws a plain cast
            ' error without the method name. Leading zeros are dropped ("01" becomes 1), and the
            ' number is compared unquoted.
            strSQL += "  and   tb1.TCD=" & CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' The DIV 8 row supplies the totals written to slot 01. Categories DIV 9 to 14 are
            ' fetched per row below.
            strSQL += "  and   tb1.DIV=8 "
            ' Only insurers registered in 保険者マスタ under the same prefecture pass.
            strSQL += "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) "
            ' The scalar subquery has to yield one value. With no matching 報告マスタ row it gives
            ' NULL, which never equals 1, so that insurer is dropped. More than one matching row
            ' makes the statement fail. Insurer numbers 901 to 914 are always left out, compared
            ' as text.
            strSQL += " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The year range and prefecture filters in this branch are the same as in the first
            ' branch. The only addition is the insurer number test after them.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL += "  and   tb1.TCD=" & CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' Same conversion as the prefecture: the insurer number must be numeric, and "007"
            ' becomes 7.
            strSQL += "   and   tb1.HCD=" & CLng(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            ' In this branch too, the outer query reads only the DIV 8 totals row. The category
            ' rows come from the second query inside the loop.
            strSQL += "   and   tb1.DIV=8 "
            ' The registry check against 保険者マスタ applies even when the caller names the insurer. An
            ' unregistered insurer therefore produces no rows and no output, not an error.
            strSQL += "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) "
            ' A named insurer in the excluded 901 to 914 range, or one whose 報告マスタ flag is not 1,
            ' also produces no rows here. The function still returns True.
            strSQL += " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1 and " _
& " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Set to True only at the very end.
        DJOY07015F02 = False
        ' Everything from here on runs inside the Try: the outer query, each category query, the
        ' Refer2 lookup and every parse and format step. A failure in any of them is rethrown with
        ' the method name in front of its message.
        Try
            ' This outer reader stays open for the whole loop. A second reader is opened through
            ' dbj for every row while this one is still positioned on that row.
            rs = dbj.ExecuteSql2(strSQL)

            ' With no matching rows, OUTCNT and JISYFDW are left untouched and the function still
            ' returns True.
            If rs.HasRows = True Then
                ' Each outer row produces exactly one output column. OUTCNT is raised once per
                ' iteration, and every field written below goes to that column index.
                While (rs.Read)

                    '年度
                    Dim dYY As Date = rs("tb1_NENDO")

                    ' Cleared first so that nothing from the previous row's query is carried over
                    ' into the new one.
                    strSQL2 = ""
                    strSQL2 = "SELECT "
                    ' The 60 selected names follow the pattern tN_Jxxxx, and the rs2 lookups below
                    ' use exactly these names. Renaming one here without changing its lookup makes
                    ' the reader's indexer throw at run time, and the method then fails with the
                    ' method-name prefix.
                    strSQL2 = strSQL2 & "t1.J0001 As t1_J0001" & ",t1.J0011 As t1_J0011" & ",t1.J0012 As t1_J0012" & ",t1.J0013 As t1_J0013" & ",t1.J0014 As t1_J0014" & ",t1.J0015 As t1_J0015" & ",t1.J0016 As t1_J0016" & ",t1.J0017 As t1_J0017" & ",t1.J0018 As t1_J0018" & ",t1.J0019 As t1_J0019" & ",t2.J0001 As t2_J0001" & ",t2.J0011 As t2_J0011" & ",t2.J0012 As t2_J0012" & ",t2.J0013 As t2_J0013" & ",t2.J0014 As t2_J0014" & ",t2.J0015 As t2_J0015" & ",t2.J0016 As t2_J0016" & ",t2.J0017 As t2_J0017" & ",t2.J0018 As t2_J0018" & ",t2.J0019 As t2_J0019" & ",t3.J0001 As t3_J0001" & ",t3.J0011 As t3_J0011" & ",t3.J0012 As t3_J0012" & ",t3.J0013 As t3_J0013" & ",t3.J0014 As t3_J0014" & ",t3.J0015 As t3_J0015" & ",t3.J0016 As t3_J0016" & ",t3.J0017 As t3_J0017" & ",t3.J0018 As t3_J0018" & ",t3.J0019 As t3_J0019" & ",t4.J0001 As t4_J0001" & ",t4.J0011 As t4_J0011" & ",t4.J0012 As t4_J0012" & ",t4.J0013 As t4_J0013" & ",t4.J0014 As t4_J0014" & ",t4.J0015 As t4_J0015" & ",t4.J0016 As t4_J0016" & ",t4.J0017 As t4_J0017" & ",t4.J0018 As t4_J0018" & ",t4.J0019 As t4_J0019" & ",t5.J0001 As t5_J0001" & ",t5.J0011 As t5_J0011" & ",t5.J0012 As t5_J0012" & ",t5.J0013 As t5_J0013" & ",t5.J0014 As t5_J0014" & ",t5.J0015 As t5_J0015" & ",t5.J0016 As t5_J0016" & ",t5.J0017 As t5_J0017" & ",t5.J0018 As t5_J0018" & ",t5.J0019 As t5_J0019" & ",t6.J0001 As t6_J0001" & ",t6.J0011 As t6_J0011" & ",t6.J0012 As t6_J0012" & ",t6.J0013 As t6_J0013" & ",t6.J0014 As t6_J0014" & ",t6.J0015 As t6_J0015" & ",t6.J0016 As t6_J0016" & ",t6.J0017 As t6_J0017" & ",t6.J0018 As t6_J0018" & ",t6.J0019 As t6_J0019"
                    ' All six aliases read the same table and are tied together on year,
                    ' prefecture and insurer in the WHERE below.
                    strSQL2 = strSQL2 & " FROM JISY08F11A As t1,JISY08F11A As t2,JISY08F11A As t3,JISY08F11A As t4,JISY08F11A As t5,JISY08F11A As t6"
                    ' Each of t2 to t6 is set equal to t1 on all three keys. Filtering t1 alone on
                    ' year, prefecture and insurer therefore pins all six aliases to the same
                    ' insurer and year. Dropping one of these equalities would let that alias
                    ' match rows of other years or insurers and multiply the joined rows.
                    strSQL2 = strSQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD"
                    ' In a .NET custom format, "/" is replaced by the current culture's date
                    ' separator, so this literal depends on the server culture. Prefecture and
                    ' insurer come from the outer row, so each query targets exactly that row's
                    ' keys.
                    strSQL2 = strSQL2 & " AND " & " t1.NENDO='" & dYY.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD")

                    ' SQL evaluates 01+8 to 9 and so on, so t1 to t6 are pinned to DIV 9 to 14 in
                    ' that order. That order decides which record slot each category fills.
                    strSQL2 = strSQL2 & " AND t1.DIV=01+8 AND t2.DIV=02+8 AND t3.DIV=03+8 AND t4.DIV=04+8 AND t5.DIV=05+8 AND t6.DIV=06+8"

                    ' rs2 is replaced on every outer row, so only the current row's categories are
                    ' in reach.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    ' ExecuteSql2 is therefore called once per outer row, in addition to the outer
                    ' query. The previous reader was disposed just above, before this call.
                    rs2 = dbj.ExecuteSql2(strSQL2)

                    ' Index = 10 × (category − 1) + column. J0001 sits at column 0 and J0011 to
                    ' J0019 at columns 1 to 9. Example: t4_J0015 (DIV 12) lands at 30 + 5 = 35.
                    Dim wtblval(60) As String
                    ' The list covers columns 1 to 6, 8 and 9 of every category. Column 0 (J0001,
                    ' the count) and column 7 (J0017) are not pre-filled, so indexes 0, 7, 10, 17
                    ' and so on up to 57 stay Nothing unless the joined row supplies them. Index
                    ' 60 exists only because VB array bounds are inclusive. No category reaches
                    ' it.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ' The text "0" lets the CDbl and Decimal.Parse calls used while building
                        ' the record accept these slots when no joined row comes back.
                        wtblval(k) = "0"
                    Next

                    ' Only the first joined row is read. Because the six-way join is an inner
                    ' join, a year, prefecture and insurer that lacks any one of DIV 9 to 14
                    ' returns no row. In that case every amount slot of wtblval stays "0". A NULL
                    ' column also leaves its slot at "0", so the amount is written as zero.
                    If rs2.HasRows = True AndAlso rs2.Read() Then
                        ' Each non-NULL value is stored as text through an implicit
                        ' Object-to-String conversion. The record code later turns the amount
                        ' columns back into numbers with CDbl and Decimal.Parse, so each of these
                        ' columns must hold text that those calls accept.
                        If IsDBNull(rs2("t1_J0001")) = False Then wtblval(0) = rs2("t1_J0001")
                        If IsDBNull(rs2("t1_J0011")) = False Then wtblval(1) = rs2("t1_J0011")
                        If IsDBNull(rs2("t1_J0012")) = False Then wtblval(2) = rs2("t1_J0012")
                        If IsDBNull(rs2("t1_J0013")) = False Then wtblval(3) = rs2("t1_J0013")
                        If IsDBNull(rs2("t1_J0014")) = False Then wtblval(4) = rs2("t1_J0014")
                        If IsDBNull(rs2("t1_J0015")) = False Then wtblval(5) = rs2("t1_J0015")
                        If IsDBNull(rs2("t1_J0016")) = False Then wtblval(6) = rs2("t1_J0016")
                        ' J0017 values become the ﾚｾﾌﾟ単価 fields, which are multiplied by 100000
                        ' when written. These lines, once per alias, are the only places that fill
                        ' indexes 7, 17, 27, 37, 47 and 57.
                        If IsDBNull(rs2("t1_J0017")) = False Then wtblval(7) = rs2("t1_J0017")
                        If IsDBNull(rs2("t1_J0018")) = False Then wtblval(8) = rs2("t1_J0018")
                        If IsDBNull(rs2("t1_J0019")) = False Then wtblval(9) = rs2("t1_J0019")
                        ' The DIV 10 row (alias t2) starts at index 10, and each later alias
                        ' starts ten further on. Keeping this spacing is what lets the variables
                        ' below pick their values by a fixed offset.
                        If IsDBNull(rs2("t2_J0001")) = False Then wtblval(10) = rs2("t2_J0001")
                        If IsDBNull(rs2("t2_J0011")) = False Then wtblval(11) = rs2("t2_J0011")
                        If IsDBNull(rs2("t2_J0012")) = False Then wtblval(12) = rs2("t2_J0012")
                        If IsDBNull(rs2("t2_J0013")) = False Then wtblval(13) = rs2("t2_J0013")
                        If IsDBNull(rs2("t2_J0014")) = False Then wtblval(14) = rs2("t2_J0014")
                        If IsDBNull(rs2("t2_J0015")) = False Then wtblval(15) = rs2("t2_J0015")
                        If IsDBNull(rs2("t2_J0016")) = False Then wtblval(16) = rs2("t2_J0016")
                        If IsDBNull(rs2("t2_J0017")) = False Then wtblval(17) = rs2("t2_J0017")
                        If IsDBNull(rs2("t2_J0018")) = False Then wtblval(18) = rs2("t2_J0018")
                        If IsDBNull(rs2("t2_J0019")) = False Then wtblval(19) = rs2("t2_J0019")
                        ' t3, the DIV 11 row, fills indexes 20 to 29, which later feed record slot
                        ' 04.
                        If IsDBNull(rs2("t3_J0001")) = False Then wtblval(20) = rs2("t3_J0001")
                        If IsDBNull(rs2("t3_J0011")) = False Then wtblval(21) = rs2("t3_J0011")
                        If IsDBNull(rs2("t3_J0012")) = False Then wtblval(22) = rs2("t3_J0012")
                        If IsDBNull(rs2("t3_J0013")) = False Then wtblval(23) = rs2("t3_J0013")
                        If IsDBNull(rs2("t3_J0014")) = False Then wtblval(24) = rs2("t3_J0014")
                        If IsDBNull(rs2("t3_J0015")) = False Then wtblval(25) = rs2("t3_J0015")
                        If IsDBNull(rs2("t3_J0016")) = False Then wtblval(26) = rs2("t3_J0016")
                        If IsDBNull(rs2("t3_J0017")) = False Then wtblval(27) = rs2("t3_J0017")
                        If IsDBNull(rs2("t3_J0018")) = False Then wtblval(28) = rs2("t3_J0018")
                        If IsDBNull(rs2("t3_J0019")) = False Then wtblval(29) = rs2("t3_J0019")
                        ' t4, the DIV 12 row, fills indexes 30 to 39, which later feed record slot
                        ' 05.
                        If IsDBNull(rs2("t4_J0001")) = False Then wtblval(30) = rs2("t4_J0001")
                        If IsDBNull(rs2("t4_J0011")) = False Then wtblval(31) = rs2("t4_J0011")
                        If IsDBNull(rs2("t4_J0012")) = False Then wtblval(32) = rs2("t4_J0012")
                        If IsDBNull(rs2("t4_J0013")) = False Then wtblval(33) = rs2("t4_J0013")
                        If IsDBNull(rs2("t4_J0014")) = False Then wtblval(34) = rs2("t4_J0014")
                        If IsDBNull(rs2("t4_J0015")) = False Then wtblval(35) = rs2("t4_J0015")
                        If IsDBNull(rs2("t4_J0016")) = False Then wtblval(36) = rs2("t4_J0016")
                        If IsDBNull(rs2("t4_J0017")) = False Then wtblval(37) = rs2("t4_J0017")
                        If IsDBNull(rs2("t4_J0018")) = False Then wtblval(38) = rs2("t4_J0018")
                        If IsDBNull(rs2("t4_J0019")) = False Then wtblval(39) = rs2("t4_J0019")
                        ' t5, the DIV 13 row, fills indexes 40 to 49, which later feed record slot
                        ' 06.
                        If IsDBNull(rs2("t5_J0001")) = False Then wtblval(40) = rs2("t5_J0001")
                        If IsDBNull(rs2("t5_J0011")) = False Then wtblval(41) = rs2("t5_J0011")
                        If IsDBNull(rs2("t5_J0012")) = False Then wtblval(42) = rs2("t5_J0012")
                        If IsDBNull(rs2("t5_J0013")) = False Then wtblval(43) = rs2("t5_J0013")
                        If IsDBNull(rs2("t5_J0014")) = False Then wtblval(44) = rs2("t5_J0014")
                        If IsDBNull(rs2("t5_J0015")) = False Then wtblval(45) = rs2("t5_J0015")
                        If IsDBNull(rs2("t5_J0016")) = False Then wtblval(46) = rs2("t5_J0016")
                        If IsDBNull(rs2("t5_J0017")) = False Then wtblval(47) = rs2("t5_J0017")
                        If IsDBNull(rs2("t5_J0018")) = False Then wtblval(48) = rs2("t5_J0018")
                        If IsDBNull(rs2("t5_J0019")) = False Then wtblval(49) = rs2("t5_J0019")
                        ' t6, the DIV 14 row, fills indexes 50 to 59, which later feed record slot
                        ' 07.
                        If IsDBNull(rs2("t6_J0001")) = False Then wtblval(50) = rs2("t6_J0001")
                        If IsDBNull(rs2("t6_J0011")) = False Then wtblval(51) = rs2("t6_J0011")
                        If IsDBNull(rs2("t6_J0012")) = False Then wtblval(52) = rs2("t6_J0012")
                        If IsDBNull(rs2("t6_J0013")) = False Then wtblval(53) = rs2("t6_J0013")
                        If IsDBNull(rs2("t6_J0014")) = False Then wtblval(54) = rs2("t6_J0014")
                        If IsDBNull(rs2("t6_J0015")) = False Then wtblval(55) = rs2("t6_J0015")
                        If IsDBNull(rs2("t6_J0016")) = False Then wtblval(56) = rs2("t6_J0016")
                        If IsDBNull(rs2("t6_J0017")) = False Then wtblval(57) = rs2("t6_J0017")
                        If IsDBNull(rs2("t6_J0018")) = False Then wtblval(58) = rs2("t6_J0018")
                        ' Index 59 is the last one filled. Nothing in the method reads
                        ' wtblval(60).
                        If IsDBNull(rs2("t6_J0019")) = False Then wtblval(59) = rs2("t6_J0019")
                    End If

                    '各項目をﾜｰｸ変数へ
                    Dim tb1_J0001 As String = wtblval(0)
                    ' The suffix is one below the record slot the value feeds. Unsuffixed names
                    ' hold DIV 9 (wtblval 0 to 9) and go to slot 02. _2 holds DIV 10 (wtblval 10
                    ' to 19) and goes to slot 03, and so on up to _6, which holds DIV 14 and goes
                    ' to slot 07. Slot 01 is filled straight from the DIV 8 row of the outer
                    ' reader.
                    Dim tb1_J0001_2 As String = wtblval(10)
                    ' The count variables (J0001 with each suffix) feed fields 48 to 53. A slot's
                    ' count field is 46 + slot number, so _3, which feeds slot 04, goes to field
                    ' 50.
                    Dim tb1_J0001_3 As String = wtblval(20)
                    Dim tb1_J0001_4 As String = wtblval(30)
                    Dim tb1_J0001_5 As String = wtblval(40)
                    ' _6 carries DIV 14, the last category. It feeds slot 07, whose count field is
                    ' 53 and whose amount fields are 131 to 139.
                    Dim tb1_J0001_6 As String = wtblval(50)
                    ' J0011 is the first of the nine amount columns. An amount field lands at 77 +
                    ' 9 × (slot − 1) + (column − 1), where J0011 is column 1 and J0019 is column
                    ' 9. Example: tb1_J0015_4 feeds slot 05, giving 77 + 36 + 4 = 117.
                    Dim tb1_J0011 As String = wtblval(1)
                    Dim tb1_J0011_2 As String = wtblval(11)
                    Dim tb1_J0011_3 As String = wtblval(21)
                    Dim tb1_J0011_4 As String = wtblval(31)
                    Dim tb1_J0011_5 As String = wtblval(41)
                    Dim tb1_J0011_6 As String = wtblval(51)
                    ' J0012 values go to fields 87, 96, 105, 114, 123 and 132 for slots 02 to 07,
                    ' one step of 9 per slot.
                    Dim tb1_J0012 As String = wtblval(2)
                    Dim tb1_J0012_2 As String = wtblval(12)
                    Dim tb1_J0012_3 As String = wtblval(22)
                    Dim tb1_J0012_4 As String = wtblval(32)
                    Dim tb1_J0012_5 As String = wtblval(42)
                    Dim tb1_J0012_6 As String = wtblval(52)
                    ' J0013 values go to fields 88 to 133 in steps of 9, following the same rule
                    ' as the other amount columns.
                    Dim tb1_J0013 As String = wtblval(3)
                    Dim tb1_J0013_2 As String = wtblval(13)
                    Dim tb1_J0013_3 As String = wtblval(23)
                    Dim tb1_J0013_4 As String = wtblval(33)
                    Dim tb1_J0013_5 As String = wtblval(43)
                    Dim tb1_J0013_6 As String = wtblval(53)
                    ' J0014 values go to fields 89 to 134 in steps of 9.
                    Dim tb1_J0014 As String = wtblval(4)
                    Dim tb1_J0014_2 As String = wtblval(14)
                    Dim tb1_J0014_3 As String = wtblval(24)
                    Dim tb1_J0014_4 As String = wtblval(34)
                    Dim tb1_J0014_5 As String = wtblval(44)
                    Dim tb1_J0014_6 As String = wtblval(54)
                    ' J0015 values go to fields 90 to 135 in steps of 9. The worked example above,
                    ' field 117, is the slot 05 member of this group.
                    Dim tb1_J0015 As String = wtblval(5)
                    Dim tb1_J0015_2 As String = wtblval(15)
                    Dim tb1_J0015_3 As String = wtblval(25)
                    Dim tb1_J0015_4 As String = wtblval(35)
                    Dim tb1_J0015_5 As String = wtblval(45)
                    Dim tb1_J0015_6 As String = wtblval(55)
                    ' J0016 values go to fields 91 to 136 in steps of 9.
                    Dim tb1_J0016 As String = wtblval(6)
                    Dim tb1_J0016_2 As String = wtblval(16)
                    Dim tb1_J0016_3 As String = wtblval(26)
                    Dim tb1_J0016_4 As String = wtblval(36)
                    Dim tb1_J0016_5 As String = wtblval(46)
                    Dim tb1_J0016_6 As String = wtblval(56)
                    ' The J0017 values are multiplied by 100000 before formatting. The text is
                    ' converted to a number for the multiplication, so "1.25" becomes 125000 and
                    ' is written as "0000000125000". They go to fields 92 to 137.
                    Dim tb1_J0017 As String = wtblval(7)
                    Dim tb1_J0017_2 As String = wtblval(17)
                    Dim tb1_J0017_3 As String = wtblval(27)
                    Dim tb1_J0017_4 As String = wtblval(37)
                    Dim tb1_J0017_5 As String = wtblval(47)
                    Dim tb1_J0017_6 As String = wtblval(57)
                    ' J0018 values go to fields 93 to 138 in steps of 9.
                    Dim tb1_J0018 As String = wtblval(8)
                    Dim tb1_J0018_2 As String = wtblval(18)
                    Dim tb1_J0018_3 As String = wtblval(28)
                    Dim tb1_J0018_4 As String = wtblval(38)
                    Dim tb1_J0018_5 As String = wtblval(48)
                    Dim tb1_J0018_6 As String = wtblval(58)
                    ' J0019 is the last amount column and goes to fields 94 to 139. Field 139 is
                    ' the highest field this method writes, while the array's first bound is 200.
                    Dim tb1_J0019 As String = wtblval(9)
                    Dim tb1_J0019_2 As String = wtblval(19)
                    Dim tb1_J0019_3 As String = wtblval(29)
                    Dim tb1_J0019_4 As String = wtblval(39)
                    Dim tb1_J0019_5 As String = wtblval(49)
                    ' Amount fields are written as one sign character followed by the absolute
                    ' value in 12 digits, 13 characters in all. The sign is "0" for zero or
                    ' positive and "-" for negative: -1234 becomes "-000000001234" and 56 becomes
                    ' "0000000000056". Count fields are padded with trailing spaces to a LenB
                    ' width of 10. Fields 7 to 46, 54 to 76 and 140 to 200 are not written by this
                    ' method.
                    Dim tb1_J0019_6 As String = wtblval(59)

                    '件数(全体)
                    OUTCNT += 1
                    ' ReDim Preserve can only change the last dimension, so every ReDim of JISYFDW
                    ' must keep 200 as the first bound or it throws. OUTCNT is not reset here, so
                    ' these records are appended after whatever the array already holds.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '年月日-------------
                    '年度
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rs("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    'レコード番号名称
                    JISYFDW(3, OUTCNT) = "02"
                    '抽出日付
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '集計区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    '空白
                    JISYFDW(6, OUTCNT) = Space(84)

                    '件数01
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & Space(10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))
                    '給付費01
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    '医療費01
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    '費用額01
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    '一部負担金相当額01
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    '決定点数01
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    '回数01
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"))
                    'ﾚｾﾌﾟ単価01
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    '調整額01
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    '減点額01
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))

                    '件数02
                    JISYFDW(48, OUTCNT) = If(LenB(tb1_J0001) < 10, tb1_J0001 & Space(10 - LenB(tb1_J0001)), tb1_J0001)
                    '給付費02
                    JISYFDW(86, OUTCNT) = If(CDbl(tb1_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0011)).ToString("000000000000"))
                    '医療費02
                    JISYFDW(87, OUTCNT) = If(CDbl(tb1_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0012)).ToString("000000000000"))
                    '費用額02
                    JISYFDW(88, OUTCNT) = If(CDbl(tb1_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0013)).ToString("000000000000"))
                    '一部負担金相当額02
                    JISYFDW(89, OUTCNT) = If(CDbl(tb1_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0014)).ToString("000000000000"))
                    '決定点数02
                    JISYFDW(90, OUTCNT) = If(CDbl(tb1_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0015)).ToString("000000000000"))
                    '回数02
                    JISYFDW(91, OUTCNT) = If(CDbl(tb1_J0016) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0016)).ToString("000000000000"))
                    'ﾚｾﾌﾟ単価02
                    JISYFDW(92, OUTCNT) = If(CDbl(tb1_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0017 * 100000)).ToString("000000000000"))
                    '調整額02
                    JISYFDW(93, OUTCNT) = If(CDbl(tb1_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0018)).ToString("000000000000"))
                    '減点額02
                    JISYFDW(94, OUTCNT) = If(CDbl(tb1_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0019)).ToString("000000000000"))


                    '件数03
                    JISYFDW(49, OUTCNT) = If(LenB(tb1_J0001_2) < 10, tb1_J0001_2 & Space(10 - LenB(tb1_J0001_2)), tb1_J0001_2)
                    '給付費03
                    JISYFDW(95, OUTCNT) = If(CDbl(tb1_J0011_2) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0011_2)).ToString("000000000000"))
                    '医療費03
                    JISYFDW(96, OUTCNT) = If(CDbl(tb1_J0012_2) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0012_2)).ToString("000000000000"))
                    '費用額03
                    JISYFDW(97, OUTCNT) = If(CDbl(tb1_J0013_2) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0013_2)).ToString("000000000000"))
                    '一部負担金相当額03
                    JISYFDW(98, OUTCNT) = If(CDbl(tb1_J0014_2) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0014_2)).ToString("000000000000"))
                    '決定点数03
                    JISYFDW(99, OUTCNT) = If(CDbl(tb1_J0015_2) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0015_2)).ToString("000000000000"))
                    '回数03
                    JISYFDW(100, OUTCNT) = If(CDbl(tb1_J0016_2) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0016_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0016_2)).ToString("000000000000"))
                    'ﾚｾﾌﾟ単価03
                    JISYFDW(101, OUTCNT) = If(CDbl(tb1_J0017_2) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0017_2 * 100000)).ToString("000000000000"))
                    '調整額03
                    JISYFDW(102, OUTCNT) = If(CDbl(tb1_J0018_2) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0018_2)).ToString("000000000000"))
                    '減点額03
                    JISYFDW(103, OUTCNT) = If(CDbl(tb1_J0019_2) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0019_2)).ToString("000000000000"))

                    '件数04
                    JISYFDW(50, OUTCNT) = If(LenB(tb1_J0001_3) < 10, tb1_J0001_3 & Space(10 - LenB(tb1_J0001_3)), tb1_J0001_3)
                    '給付費04
                    JISYFDW(104, OUTCNT) = If(CDbl(tb1_J0011_3) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0011_3)).ToString("000000000000"))
                    '医療費04
                    JISYFDW(105, OUTCNT) = If(CDbl(tb1_J0012_3) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0012_3)).ToString("000000000000"))
                    '費用額04
                    JISYFDW(106, OUTCNT) = If(CDbl(tb1_J0013_3) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0013_3)).ToString("000000000000"))
                    '一部負担金相当額04
                    JISYFDW(107, OUTCNT) = If(CDbl(tb1_J0014_3) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0014_3)).ToString("000000000000"))
                    '決定点数04
                    JISYFDW(108, OUTCNT) = If(CDbl(tb1_J0015_3) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0015_3)).ToString("000000000000"))
                    '回数04
                    JISYFDW(109, OUTCNT) = If(CDbl(tb1_J0016_3) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0016_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0016_3)).ToString("000000000000"))
                    'ﾚｾﾌﾟ単価04
                    JISYFDW(110, OUTCNT) = If(CDbl(tb1_J0017_3) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0017_3 * 100000)).ToString("000000000000"))
                    '調整額04
                    JISYFDW(111, OUTCNT) = If(CDbl(tb1_J0018_3) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0018_3)).ToString("000000000000"))
                    '減点額04
                    JISYFDW(112, OUTCNT) = If(CDbl(tb1_J0019_3) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0019_3)).ToString("000000000000"))

                    '件数05
                    JISYFDW(51, OUTCNT) = If(LenB(tb1_J0001_4) < 10, tb1_J0001_4 & Space(10 - LenB(tb1_J0001_4)), tb1_J0001_4)
                    '給付費05
                    JISYFDW(113, OUTCNT) = If(CDbl(tb1_J0011_4) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0011_4)).ToString("000000000000"))
                    '医療費05
                    JISYFDW(114, OUTCNT) = If(CDbl(tb1_J0012_4) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0012_4)).ToString("000000000000"))
                    '費用額05
                    JISYFDW(115, OUTCNT) = If(CDbl(tb1_J0013_4) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0013_4)).ToString("000000000000"))
                    '一部負担金相当額05
                    JISYFDW(116, OUTCNT) = If(CDbl(tb1_J0014_4) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0014_4)).ToString("000000000000"))
                    '決定点数05
                    JISYFDW(117, OUTCNT) = If(CDbl(tb1_J0015_4) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0015_4)).ToString("000000000000"))
                    '回数05
                    JISYFDW(118, OUTCNT) = If(CDbl(tb1_J0016_4) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0016_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0016_4)).ToString("000000000000"))
                    'ﾚｾﾌﾟ単価05
                    JISYFDW(119, OUTCNT) = If(CDbl(tb1_J0017_4) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0017_4 * 100000)).ToString("000000000000"))
                    '調整額05
                    JISYFDW(120, OUTCNT) = If(CDbl(tb1_J0018_4) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0018_4)).ToString("000000000000"))
                    '減点額05
                    JISYFDW(121, OUTCNT) = If(CDbl(tb1_J0019_4) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0019_4)).ToString("000000000000"))

                    '件数06
                    JISYFDW(52, OUTCNT) = If(LenB(tb1_J0001_5) < 10, tb1_J0001_5 & Space(10 - LenB(tb1_J0001_5)), tb1_J0001_5)
                    '給付費06
                    JISYFDW(122, OUTCNT) = If(CDbl(tb1_J0011_5) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0011_5)).ToString("000000000000"))
                    '医療費06
                    JISYFDW(123, OUTCNT) = If(CDbl(tb1_J0012_5) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0012_5)).ToString("000000000000"))
                    '費用額06
                    JISYFDW(124, OUTCNT) = If(CDbl(tb1_J0013_5) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0013_5)).ToString("000000000000"))
                    '一部負担金相当額06
                    JISYFDW(125, OUTCNT) = If(CDbl(tb1_J0014_5) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0014_5)).ToString("000000000000"))
                    '決定点数06
                    JISYFDW(126, OUTCNT) = If(CDbl(tb1_J0015_5) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0015_5)).ToString("000000000000"))
                    '回数06
                    JISYFDW(127, OUTCNT) = If(CDbl(tb1_J0016_5) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0016_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0016_5)).ToString("000000000000"))
                    'ﾚｾﾌﾟ単価06
                    JISYFDW(128, OUTCNT) = If(CDbl(tb1_J0017_5) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0017_5 * 100000)).ToString("000000000000"))
                    '調整額06
                    JISYFDW(129, OUTCNT) = If(CDbl(tb1_J0018_5) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0018_5)).ToString("000000000000"))
                    '減点額06
                    JISYFDW(130, OUTCNT) = If(CDbl(tb1_J0019_5) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0019_5)).ToString("000000000000"))

                    '件数07
                    JISYFDW(53, OUTCNT) = If(LenB(tb1_J0001_6) < 10, tb1_J0001_6 & Space(10 - LenB(tb1_J0001_6)), tb1_J0001_6)
                    '給付費07
                    JISYFDW(131, OUTCNT) = If(CDbl(tb1_J0011_6) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0011_6)).ToString("000000000000"))
                    '医療費07
                    JISYFDW(132, OUTCNT) = If(CDbl(tb1_J0012_6) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0012_6)).ToString("000000000000"))
                    '費用額07
                    JISYFDW(133, OUTCNT) = If(CDbl(tb1_J0013_6) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0013_6)).ToString("000000000000"))
                    '一部負担金相当額07
                    JISYFDW(134, OUTCNT) = If(CDbl(tb1_J0014_6) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0014_6)).ToString("000000000000"))
                    '決定点数07
                    JISYFDW(135, OUTCNT) = If(CDbl(tb1_J0015_6) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0015_6)).ToString("000000000000"))
                    '回数07
                    JISYFDW(136, OUTCNT) = If(CDbl(tb1_J0016_6) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0016_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0016_6)).ToString("000000000000"))
                    'ﾚｾﾌﾟ単価07
                    JISYFDW(137, OUTCNT) = If(CDbl(tb1_J0017_6) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0017_6 * 100000)).ToString("000000000000"))
                    '調整額07
                    JISYFDW(138, OUTCNT) = If(CDbl(tb1_J0018_6) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0018_6)).ToString("000000000000"))
                    '減点額07
                    JISYFDW(139, OUTCNT) = If(CDbl(tb1_J0019_6) >= 0, "0" & Math.Abs(Decimal.Parse(tb1_J0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1_J0019_6)).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name so the failing report can be identified.
            Throw New Exception("DJOY07015F02 " & ex.Message, ex)
        Finally
            ' Disposes the category reader of the last outer row processed. The readers of earlier
            ' rows were already disposed at the start of the next iteration. The inner reader is
            ' released before the outer one.
            If rs2 IsNot Nothing Then rs2.Dispose()
            ' Runs on both success and failure paths.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        ' Reached only after every row was converted. Any failure leaves through an exception, so
        ' callers never receive False from this function.
        DJOY07015F02 = True

    End Function


End Class
