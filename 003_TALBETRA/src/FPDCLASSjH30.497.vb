' Reads base rows of JISY08KF721 for a range of NENDO values, one prefecture code, one KBN and an
' optional insurer code. For each base row it writes one new column of the two-dimensional array
' JISYFDW, drawing on that row and six companion rows that share its key. An outer reader walks
' the DIV 16 rows. For each one, a second query self-joins the rows with DIV 17 to 22, copies
' their columns into a 61-slot work array, and splits that array into named locals. The fields
' written are fixed-width text: a two-digit year, zero-padded codes, today's date, a looked-up DIV
' digit, space-padded names and signed thirteen-character amounts. OUTCNT and JISYFDW are not
' local here, so each call appends after whatever earlier calls stored.
Imports System

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security
Imports System.Data.Odbc

Imports System.Math

Imports TALBETRA.modUtil
Imports TALBETRA.modErrSyoriSQL
Imports TALBETRA.modGetLogLocal  'ﾛｰｶﾙﾛｸﾞ書込み


Partial Public Class FPDCLASSjH30

    '                                                     ***** 国保：資格取得 *****
    Public Function DJOY070211F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Prefixed to the message of any exception rethrown from the Try block, so the message
        ' that reaches a caller starts with "DJOY070211F04 " followed by the original text.
        Const fcnName As String = "DJOY070211F04"

        ' Walks the DIV 16 base rows for the whole call and stays open while OdbcReader2 is opened
        ' and replaced once per base row; it is disposed only in the Finally block.
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds the six-way join for the current base row; it is disposed before each replacement
        ' and once more in Finally, so at most one instance held by this variable is live at a
        ' time.
        Dim OdbcReader2 As System.Data.Odbc.OdbcDataReader = Nothing

        ' Built in full before the Try block; only its execution and the row loop run inside Try.
        Dim SelectCommandText As String = ""
        ' Rebuilt from scratch for every base row, because it embeds that row's NENDO, TCD, HCD
        ' and KBN.
        Dim SelectCommandText2 As String = ""

        ' Each base row yields NENDO, TCD, HCD, KBN, the text field J0001 and the nine amounts
        ' J0011 to J0019, all read later through their tb1_ aliases.
        SelectCommandText = "Select "
        SelectCommandText = SelectCommandText & " tb1.NENDO As tb1_NENDO"
        SelectCommandText = SelectCommandText & ", tb1.TCD As tb1_TCD"
        SelectCommandText = SelectCommandText & ", tb1.HCD As tb1_HCD"
        '中身
        SelectCommandText = SelectCommandText & ", tb1.J0001 As tb1_J0001"
        ' J0011 through J0019 become JISYFDW indices 77 through 85 for this row, in the same
        ' order.
        SelectCommandText = SelectCommandText & ", tb1.J0011 As tb1_J0011"
        SelectCommandText = SelectCommandText & ", tb1.J0012 As tb1_J0012"
        SelectCommandText = SelectCommandText & ", tb1.J0013 As tb1_J0013"
        SelectCommandText = SelectCommandText & ", tb1.J0014 As tb1_J0014"
        SelectCommandText = SelectCommandText & ", tb1.J0015 As tb1_J0015"
        SelectCommandText = SelectCommandText & ", tb1.J0016 As tb1_J0016"
        ' J0017 is the one base-row amount scaled by 100000 before it is formatted; see index 83
        ' below.
        SelectCommandText = SelectCommandText & ", tb1.J0017 As tb1_J0017"
        SelectCommandText = SelectCommandText & ", tb1.J0018 As tb1_J0018"
        SelectCommandText = SelectCommandText & ", tb1.J0019 As tb1_J0019"
        SelectCommandText = SelectCommandText & ", tb1.NENDO  As tb1_NENDO "
        SelectCommandText = SelectCommandText & ", tb1.TCD  As tb1_TCD "
        SelectCommandText = SelectCommandText & ", tb1.HCD  As tb1_HCD "
        ' KBN is read back so the six-way join can be keyed to exactly this base row's KBN.
        SelectCommandText = SelectCommandText & ", tb1.KBN  As tb1_KBN "
        ' Base rows and companion rows all come from this one table and are told apart only by
        ' DIV.
        SelectCommandText = SelectCommandText & " from JISY08KF721 As tb1 "

        ' In Visual Basic, Nothing and an empty string both compare equal to "". Either value
        ' therefore selects this branch, which has no HCD filter, and every insurer that passes
        ' the other tests is included.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then  '全件出力の場合
            SelectCommandText = SelectCommandText & " where "
            ' Doubling each single quote keeps quotes in the year text inside the SQL literal.
            ' BETWEEN is inclusive, so rows whose NENDO equals the start or end value are
            ' included.
            SelectCommandText = SelectCommandText & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' Val reads leading digits and returns 0 when there are none, so "13" gives 13 and ""
            ' gives 0; the number is written without quotes.
            SelectCommandText = SelectCommandText & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            ' Only DIV 16 rows count as base rows, and EXISTS drops any whose HCD and TCD pair has
            ' no row in 保険者マスタ.
            SelectCommandText = SelectCommandText & "  and   tb1.DIV=16 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"
            ' The scalar subquery must yield exactly 1. When 報告マスタ has no row for the pair, the
            ' subquery yields NULL, the comparison is not true, and the base row is dropped.
            SelectCommandText = SelectCommandText & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and "
            ' HCD values 901 through 914 are excluded, compared as quoted text, in both branches.
            SelectCommandText = SelectCommandText & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            ' KBN is compared as quoted text, with single quotes doubled in the same way as the
            ' years.
            SelectCommandText = SelectCommandText & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filters as the all-insurers branch plus one HCD equality, so a change to any
            ' shared condition has to be made in both branches.
            SelectCommandText = SelectCommandText & " where "
            SelectCommandText = SelectCommandText & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SelectCommandText = SelectCommandText & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " "
            ' The insurer number goes through Val and is compared without quotes, so "012" becomes
            ' 12 and text that starts with no digit becomes 0.
            SelectCommandText = SelectCommandText & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " "
            SelectCommandText = SelectCommandText & "  and   tb1.DIV=16 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"
            SelectCommandText = SelectCommandText & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and "
            SelectCommandText = SelectCommandText & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            SelectCommandText = SelectCommandText & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Initial result before any work. A failure inside Try leaves by the rethrow in Catch, so
        ' a failing call never hands this value back.
        DJOY070211F04 = False

        ' Everything that touches the database or the output array runs inside Try, so any failure
        ' there is wrapped exactly once with the function name.
        Try
            ' The reader is consumed forward-only, once, by the While loop below; nothing rereads
            ' it.
            OdbcReader = dbj.ExecuteSql2(SelectCommandText)

            ' With no matching base rows the loop is skipped, OUTCNT and JISYFDW stay as they
            ' were, and the function still returns True.
            If OdbcReader.HasRows Then

                ' Each iteration adds exactly one JISYFDW column, whether or not the six companion
                ' rows exist, unless an exception stops it first.
                While OdbcReader.Read

                    ' A new array is created for every outer record. A subtotal column that is
                    ' NULL, or a subtotal row that is absent, leaves its slot at its start value instead of
                    ' keeping the previous record's value. Slot 60 is never filled.
                    Dim myWareki(60) As String
                    ' The list holds every slot from 1 to 59 except those ending in 0 or 7. The
                    ' J0001 slots 0, 10, up to 50 and the J0017 slots 7, 17, up to 57 therefore
                    ' start as Nothing rather than "0".
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        myWareki(k0) = "0"
                    Next

                    ' Cleared before rebuilding, so no text from the previous base row's join can
                    ' carry into this one.
                    SelectCommandText2 = ""
                    ' Columns arrive in groups of ten, J0001 and then J0011 to J0019, for t1
                    ' through t6. The copy below relies on this grouping to place tN's columns at
                    ' slots (N-1)*10 through (N-1)*10+9.
                    SelectCommandText2 = SelectCommandText2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of the same table let one result row carry all six companion
                    ' rows side by side.
                    SelectCommandText2 = SelectCommandText2 & " FROM JISY08KF721 As t1,JISY08KF721 As t2,JISY08KF721 As t3,JISY08KF721 As t4,JISY08KF721 As t5,JISY08KF721 As t6"

                    ' Each alias must share NENDO, TCD, HCD and KBN with t1, so all six companion
                    ' rows belong to the base row's key.
                    SelectCommandText2 = SelectCommandText2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN"
                    SelectCommandText2 = SelectCommandText2 & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN"
                    SelectCommandText2 = SelectCommandText2 & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN"
                    SelectCommandText2 = SelectCommandText2 & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN"
                    SelectCommandText2 = SelectCommandText2 & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN"
                    ' t1 is pinned to the current base row's key. NENDO is converted to a date and
                    ' formatted as yyyy/MM/dd, where the slash becomes the current culture's date
                    ' separator. TCD and HCD go in as read, without quotes, and KBN goes inside
                    ' quotes.
                    SelectCommandText2 = SelectCommandText2 & " AND  t1.NENDO='" & CDate(OdbcReader("tb1_NENDO")).ToString("yyyy/MM/dd") & "' AND t1.TCD=" & OdbcReader("tb1_TCD") & " AND t1.HCD=" & OdbcReader("tb1_HCD") & " AND t1.KBN   = '" & OdbcReader("tb1_KBN") & "'"
                    ' 01+16 through 06+16 evaluate to DIV 17 through 22, so t1 to t6 are the rows
                    ' whose DIV is one to six above the base DIV 16. A key that lacks any one of
                    ' the six yields no joined row.
                    SelectCommandText2 = SelectCommandText2 & " AND t1.DIV=01+16 AND t2.DIV=02+16 AND t3.DIV=03+16 AND t4.DIV=04+16 AND t5.DIV=05+16 AND t6.DIV=06+16"
                    ' On the first iteration the variable is still Nothing and nothing is
                    ' disposed; after that, the previous base row's reader is released before the
                    ' next is opened.
                    If OdbcReader2 IsNot Nothing Then OdbcReader2.Dispose()
                    ' Runs once per base row, so a call with N base rows issues N + 1 queries in
                    ' all.
                    OdbcReader2 = dbj.ExecuteSql2(SelectCommandText2)

                    ' When no row has all six subtotals, the join returns nothing and every slot
                    ' keeps its start value.
                    If OdbcReader2.HasRows AndAlso OdbcReader2.Read() Then
                        ' A NULL column is skipped, so its slot keeps its start value.
                        If Not IsDBNull(OdbcReader2("t1_J0001")) Then myWareki(0) = OdbcReader2("t1_J0001")
                        ' Only the first joined row is copied; if the key matches several
                        ' combinations, the rest are ignored. A slot index is the group offset
                        ' plus the column offset: J0011 is offset 1 and J0019 is offset 9, so
                        ' t1_J0014 lands in slot 4.
                        If Not IsDBNull(OdbcReader2("t1_J0011")) Then myWareki(1) = OdbcReader2("t1_J0011")
                        If Not IsDBNull(OdbcReader2("t1_J0012")) Then myWareki(2) = OdbcReader2("t1_J0012")
                        If Not IsDBNull(OdbcReader2("t1_J0013")) Then myWareki(3) = OdbcReader2("t1_J0013")
                        If Not IsDBNull(OdbcReader2("t1_J0014")) Then myWareki(4) = OdbcReader2("t1_J0014")
                        If Not IsDBNull(OdbcReader2("t1_J0015")) Then myWareki(5) = OdbcReader2("t1_J0015")
                        If Not IsDBNull(OdbcReader2("t1_J0016")) Then myWareki(6) = OdbcReader2("t1_J0016")
                        ' t1's J0017 goes to slot 7, one of the slots with no "0" start value, so
                        ' when this column is NULL the slot stays Nothing.
                        If Not IsDBNull(OdbcReader2("t1_J0017")) Then myWareki(7) = OdbcReader2("t1_J0017")
                        If Not IsDBNull(OdbcReader2("t1_J0018")) Then myWareki(8) = OdbcReader2("t1_J0018")
                        If Not IsDBNull(OdbcReader2("t1_J0019")) Then myWareki(9) = OdbcReader2("t1_J0019")

                        ' t2, the DIV 18 row, fills slots 10 to 19; t2_J0001 in slot 10 becomes
                        ' the second name field.
                        If Not IsDBNull(OdbcReader2("t2_J0001")) Then myWareki(10) = OdbcReader2("t2_J0001")
                        If Not IsDBNull(OdbcReader2("t2_J0011")) Then myWareki(11) = OdbcReader2("t2_J0011")
                        If Not IsDBNull(OdbcReader2("t2_J0012")) Then myWareki(12) = OdbcReader2("t2_J0012")
                        If Not IsDBNull(OdbcReader2("t2_J0013")) Then myWareki(13) = OdbcReader2("t2_J0013")
                        If Not IsDBNull(OdbcReader2("t2_J0014")) Then myWareki(14) = OdbcReader2("t2_J0014")
                        If Not IsDBNull(OdbcReader2("t2_J0015")) Then myWareki(15) = OdbcReader2("t2_J0015")
                        If Not IsDBNull(OdbcReader2("t2_J0016")) Then myWareki(16) = OdbcReader2("t2_J0016")
                        If Not IsDBNull(OdbcReader2("t2_J0017")) Then myWareki(17) = OdbcReader2("t2_J0017")
                        If Not IsDBNull(OdbcReader2("t2_J0018")) Then myWareki(18) = OdbcReader2("t2_J0018")
                        If Not IsDBNull(OdbcReader2("t2_J0019")) Then myWareki(19) = OdbcReader2("t2_J0019")

                        ' t3, the DIV 19 row, fills slots 20 to 29, so t3_J0014 lands in slot 24.
                        If Not IsDBNull(OdbcReader2("t3_J0001")) Then myWareki(20) = OdbcReader2("t3_J0001")
                        If Not IsDBNull(OdbcReader2("t3_J0011")) Then myWareki(21) = OdbcReader2("t3_J0011")
                        If Not IsDBNull(OdbcReader2("t3_J0012")) Then myWareki(22) = OdbcReader2("t3_J0012")
                        If Not IsDBNull(OdbcReader2("t3_J0013")) Then myWareki(23) = OdbcReader2("t3_J0013")
                        If Not IsDBNull(OdbcReader2("t3_J0014")) Then myWareki(24) = OdbcReader2("t3_J0014")
                        If Not IsDBNull(OdbcReader2("t3_J0015")) Then myWareki(25) = OdbcReader2("t3_J0015")
                        If Not IsDBNull(OdbcReader2("t3_J0016")) Then myWareki(26) = OdbcReader2("t3_J0016")
                        If Not IsDBNull(OdbcReader2("t3_J0017")) Then myWareki(27) = OdbcReader2("t3_J0017")
                        If Not IsDBNull(OdbcReader2("t3_J0018")) Then myWareki(28) = OdbcReader2("t3_J0018")
                        If Not IsDBNull(OdbcReader2("t3_J0019")) Then myWareki(29) = OdbcReader2("t3_J0019")

                        ' t4, the DIV 20 row, fills slots 30 to 39.
                        If Not IsDBNull(OdbcReader2("t4_J0001")) Then myWareki(30) = OdbcReader2("t4_J0001")
                        If Not IsDBNull(OdbcReader2("t4_J0011")) Then myWareki(31) = OdbcReader2("t4_J0011")
                        If Not IsDBNull(OdbcReader2("t4_J0012")) Then myWareki(32) = OdbcReader2("t4_J0012")
                        If Not IsDBNull(OdbcReader2("t4_J0013")) Then myWareki(33) = OdbcReader2("t4_J0013")
                        If Not IsDBNull(OdbcReader2("t4_J0014")) Then myWareki(34) = OdbcReader2("t4_J0014")
                        If Not IsDBNull(OdbcReader2("t4_J0015")) Then myWareki(35) = OdbcReader2("t4_J0015")
                        If Not IsDBNull(OdbcReader2("t4_J0016")) Then myWareki(36) = OdbcReader2("t4_J0016")
                        If Not IsDBNull(OdbcReader2("t4_J0017")) Then myWareki(37) = OdbcReader2("t4_J0017")
                        If Not IsDBNull(OdbcReader2("t4_J0018")) Then myWareki(38) = OdbcReader2("t4_J0018")
                        If Not IsDBNull(OdbcReader2("t4_J0019")) Then myWareki(39) = OdbcReader2("t4_J0019")

                        ' t5, the DIV 21 row, fills slots 40 to 49.
                        If Not IsDBNull(OdbcReader2("t5_J0001")) Then myWareki(40) = OdbcReader2("t5_J0001")
                        If Not IsDBNull(OdbcReader2("t5_J0011")) Then myWareki(41) = OdbcReader2("t5_J0011")
                        If Not IsDBNull(OdbcReader2("t5_J0012")) Then myWareki(42) = OdbcReader2("t5_J0012")
                        If Not IsDBNull(OdbcReader2("t5_J0013")) Then myWareki(43) = OdbcReader2("t5_J0013")
                        If Not IsDBNull(OdbcReader2("t5_J0014")) Then myWareki(44) = OdbcReader2("t5_J0014")
                        If Not IsDBNull(OdbcReader2("t5_J0015")) Then myWareki(45) = OdbcReader2("t5_J0015")
                        If Not IsDBNull(OdbcReader2("t5_J0016")) Then myWareki(46) = OdbcReader2("t5_J0016")
                        If Not IsDBNull(OdbcReader2("t5_J0017")) Then myWareki(47) = OdbcReader2("t5_J0017")
                        If Not IsDBNull(OdbcReader2("t5_J0018")) Then myWareki(48) = OdbcReader2("t5_J0018")
                        If Not IsDBNull(OdbcReader2("t5_J0019")) Then myWareki(49) = OdbcReader2("t5_J0019")

                        ' t6, the DIV 22 row, fills slots 50 to 59, the highest slots taken from
                        ' the join.
                        If Not IsDBNull(OdbcReader2("t6_J0001")) Then myWareki(50) = OdbcReader2("t6_J0001")
                        If Not IsDBNull(OdbcReader2("t6_J0011")) Then myWareki(51) = OdbcReader2("t6_J0011")
                        If Not IsDBNull(OdbcReader2("t6_J0012")) Then myWareki(52) = OdbcReader2("t6_J0012")
                        If Not IsDBNull(OdbcReader2("t6_J0013")) Then myWareki(53) = OdbcReader2("t6_J0013")
                        If Not IsDBNull(OdbcReader2("t6_J0014")) Then myWareki(54) = OdbcReader2("t6_J0014")
                        If Not IsDBNull(OdbcReader2("t6_J0015")) Then myWareki(55) = OdbcReader2("t6_J0015")
                        If Not IsDBNull(OdbcReader2("t6_J0016")) Then myWareki(56) = OdbcReader2("t6_J0016")
                        If Not IsDBNull(OdbcReader2("t6_J0017")) Then myWareki(57) = OdbcReader2("t6_J0017")
                        If Not IsDBNull(OdbcReader2("t6_J0018")) Then myWareki(58) = OdbcReader2("t6_J0018")
                        If Not IsDBNull(OdbcReader2("t6_J0019")) Then myWareki(59) = OdbcReader2("t6_J0019")
                    End If

                    ' 被保険者証枚数0N reads slot (N-1)*10, the J0001 of group N, and is written to
                    ' JISYFDW index 47+N, so 01 to 06 land at 48 to 53. Each is space-padded in
                    ' the same way as index 47. When LenB is below 10, 10 minus LenB spaces are
                    ' appended, so a LenB of 6 gets 4 spaces. A value whose LenB is 10 or more is
                    ' kept whole, not cut.
                    Dim 被保険者証枚数01 As String = myWareki(0)
                    Dim 被保険者証枚数02 As String = myWareki(10)
                    Dim 被保険者証枚数03 As String = myWareki(20)
                    Dim 被保険者証枚数04 As String = myWareki(30)
                    Dim 被保険者証枚数05 As String = myWareki(40)
                    Dim 被保険者証枚数06 As String = myWareki(50)

                    ' 国民M月0N reads slot (N-1)*10+M, which is column J001M of group N. For example,
                    ' 国民１月03 reads slot 21, the J0011 of t3.
                    Dim 国民１月01 As String = myWareki(1)
                    Dim 国民１月02 As String = myWareki(11)
                    Dim 国民１月03 As String = myWareki(21)
                    Dim 国民１月04 As String = myWareki(31)
                    Dim 国民１月05 As String = myWareki(41)
                    Dim 国民１月06 As String = myWareki(51)

                    ' 国民２月 takes J0012 of each group, from slots 2, 12, 22, 32, 42 and 52.
                    Dim 国民２月01 As String = myWareki(2)
                    Dim 国民２月02 As String = myWareki(12)
                    Dim 国民２月03 As String = myWareki(22)
                    Dim 国民２月04 As String = myWareki(32)
                    Dim 国民２月05 As String = myWareki(42)
                    Dim 国民２月06 As String = myWareki(52)

                    Dim 国民３月01 As String = myWareki(3)
                    Dim 国民３月02 As String = myWareki(13)
                    Dim 国民３月03 As String = myWareki(23)
                    Dim 国民３月04 As String = myWareki(33)
                    Dim 国民３月05 As String = myWareki(43)
                    Dim 国民３月06 As String = myWareki(53)

                    ' In the output, group N's nine values occupy JISYFDW indices 86+9*(N-1)
                    ' through 94+9*(N-1), with month M at offset M-1. So 国民４月03 goes to 86+18+3 =
                    ' 107.
                    Dim 国民４月01 As String = myWareki(4)
                    Dim 国民４月02 As String = myWareki(14)
                    Dim 国民４月03 As String = myWareki(24)
                    Dim 国民４月04 As String = myWareki(34)
                    Dim 国民４月05 As String = myWareki(44)
                    Dim 国民４月06 As String = myWareki(54)

                    Dim 国民５月01 As String = myWareki(5)
                    Dim 国民５月02 As String = myWareki(15)
                    Dim 国民５月03 As String = myWareki(25)
                    Dim 国民５月04 As String = myWareki(35)
                    Dim 国民５月05 As String = myWareki(45)
                    Dim 国民５月06 As String = myWareki(55)

                    Dim 国民６月01 As String = myWareki(6)
                    Dim 国民６月02 As String = myWareki(16)
                    Dim 国民６月03 As String = myWareki(26)
                    Dim 国民６月04 As String = myWareki(36)
                    Dim 国民６月05 As String = myWareki(46)
                    Dim 国民６月06 As String = myWareki(56)

                    ' 国民７月0N reads slots 7 to 57. These hold J0017, the column scaled by 100000
                    ' when written, and they are the slots that start as Nothing instead of "0".
                    Dim 国民７月01 As String = myWareki(7)
                    Dim 国民７月02 As String = myWareki(17)
                    Dim 国民７月03 As String = myWareki(27)
                    Dim 国民７月04 As String = myWareki(37)
                    Dim 国民７月05 As String = myWareki(47)
                    Dim 国民７月06 As String = myWareki(57)

                    Dim 国民８月01 As String = myWareki(8)
                    Dim 国民８月02 As String = myWareki(18)
                    Dim 国民８月03 As String = myWareki(28)
                    Dim 国民８月04 As String = myWareki(38)
                    Dim 国民８月05 As String = myWareki(48)
                    Dim 国民８月06 As String = myWareki(58)

                    ' 国民９月06 reads slot 59 and ends up at JISYFDW index 139, the last index this
                    ' function writes.
                    Dim 国民９月01 As String = myWareki(9)
                    Dim 国民９月02 As String = myWareki(19)
                    Dim 国民９月03 As String = myWareki(29)
                    Dim 国民９月04 As String = myWareki(39)
                    Dim 国民９月05 As String = myWareki(49)
                    Dim 国民９月06 As String = myWareki(59)


                    ' OUTCNT is raised before any field is written. If a failure happens partway
                    ' through a record, that record's column is already counted and partly filled,
                    ' and the exception does not undo either.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so records are columns.
                    ' The first dimension stays at 201 field indices, 0 to 200, and the second
                    ' grows by one per record while keeping earlier columns.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Date.Parse needs NENDO text that parses as a date; "yy" keeps the last two
                    ' digits of its year, so year 2007 gives "07".
                    JISYFDW(0, OUTCNT) = Date.Parse(OdbcReader("tb1_NENDO")).ToString("yy")         '1-2:年度(※１)
                    ' After Val, the format "00" pads to at least two digits, so TCD 3 becomes
                    ' "03"; a three-digit value stays three digits.
                    JISYFDW(1, OUTCNT) = Val(OdbcReader("tb1_TCD")).ToString("00")      '3-4:都道府県番号（※１０２）
                    ' The format "000" pads HCD to at least three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(OdbcReader("tb1_HCD")).ToString("000")        '5-7:保険者番号
                    ' A fixed value, the same for every record this function writes.
                    JISYFDW(3, OUTCNT) = "04"                                       '8-9:情報種別ID
                    'データ項目
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")              '10-15:処理年月日（※３）
                    ' The lookup uses HCD and TCD. Val turns an empty result into 0, and "0"
                    ' formats the value as one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcReader("tb1_HCD") & " and TCD=" & OdbcReader("tb1_TCD"))).ToString("0")      '16-16:導入区分（※４）
                    ' This function writes only indices 0 to 6, 47 to 53 and 77 to 139 of each
                    ' column. For a new column, every other index keeps the Nothing that ReDim
                    ' Preserve gives it.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)



                    'データ項目名
                    '被保険者証枚数（県単独１１）
                    JISYFDW(47, OUTCNT) = CStr(If(LenB(OdbcReader("tb1_J0001")) < 10, OdbcReader("tb1_J0001") & New String(" "c, 10 - LenB(OdbcReader("tb1_J0001"))), OdbcReader("tb1_J0001")))
                    'データ項目
                    JISYFDW(77, OUTCNT) = If(OdbcReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0011"))).ToString("000000000000"))
                    ' Each amount is written as one sign character plus at least twelve digits.
                    ' The sign is "0" for zero or positive and "-" for negative, followed by the
                    ' absolute value in the format "000000000000". So 1234 becomes "0000000001234"
                    ' and -56 becomes "-000000000056". A fractional part is rounded off by the
                    ' format, and a value with more than twelve integer digits widens the field.
                    JISYFDW(78, OUTCNT) = If(OdbcReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(OdbcReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdbcReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdbcReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(OdbcReader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before parsing, so five decimal places become
                    ' whole digits: 2.25 becomes 225000, written "0000000225000". The sign test
                    ' still uses the unscaled value.
                    JISYFDW(83, OUTCNT) = If(OdbcReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(OdbcReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0018"))).ToString("000000000000"))
                    ' Index 85 is the last field taken from the base row itself; every later
                    ' amount comes from the six companion rows through the named locals.
                    JISYFDW(85, OUTCNT) = If(OdbcReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J0019"))).ToString("000000000000"))

                    'データ項目名
                    '被保険者証枚数（県単独１）
                    JISYFDW(48, OUTCNT) = If(LenB(被保険者証枚数01) < 10, 被保険者証枚数01 & New String(" "c, 10 - LenB(被保険者証枚数01)), 被保険者証枚数01)
                    'データ項目
                    '国民１月
                    JISYFDW(86, OUTCNT) = If(国民１月01 >= 0, "0" & Math.Abs(Decimal.Parse(国民１月01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民１月01)).ToString("000000000000"))
                    '国民２月
                    JISYFDW(87, OUTCNT) = If(国民２月01 >= 0, "0" & Math.Abs(Decimal.Parse(国民２月01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民２月01)).ToString("000000000000"))
                    '国民３月
                    JISYFDW(88, OUTCNT) = If(国民３月01 >= 0, "0" & Math.Abs(Decimal.Parse(国民３月01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民３月01)).ToString("000000000000"))
                    '国民４月
                    JISYFDW(89, OUTCNT) = If(国民４月01 >= 0, "0" & Math.Abs(Decimal.Parse(国民４月01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民４月01)).ToString("000000000000"))
                    '国民５月
                    JISYFDW(90, OUTCNT) = If(国民５月01 >= 0, "0" & Math.Abs(Decimal.Parse(国民５月01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民５月01)).ToString("000000000000"))
                    '国民６月
                    JISYFDW(91, OUTCNT) = If(国民６月01 >= 0, "0" & Math.Abs(Decimal.Parse(国民６月01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民６月01)).ToString("000000000000"))
                    '国民７月
                    JISYFDW(92, OUTCNT) = If(国民７月01 >= 0, "0" & Math.Abs(Decimal.Parse(国民７月01 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民７月01 * 100000)).ToString("000000000000"))
                    '国民８月
                    JISYFDW(93, OUTCNT) = If(国民８月01 >= 0, "0" & Math.Abs(Decimal.Parse(国民８月01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民８月01)).ToString("000000000000"))
                    '国民９月
                    JISYFDW(94, OUTCNT) = If(国民９月01 >= 0, "0" & Math.Abs(Decimal.Parse(国民９月01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民９月01)).ToString("000000000000"))

                    'データ項目名
                    '被保険者証枚数（県単独１）
                    JISYFDW(49, OUTCNT) = If(LenB(被保険者証枚数02) < 10, 被保険者証枚数02 & New String(" "c, 10 - LenB(被保険者証枚数02)), 被保険者証枚数02)
                    'データ項目
                    '国民１月
                    JISYFDW(95, OUTCNT) = If(国民１月02 >= 0, "0" & Math.Abs(Decimal.Parse(国民１月02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民１月02)).ToString("000000000000"))
                    '国民２月
                    JISYFDW(96, OUTCNT) = If(国民２月02 >= 0, "0" & Math.Abs(Decimal.Parse(国民２月02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民２月02)).ToString("000000000000"))
                    '国民３月
                    JISYFDW(97, OUTCNT) = If(国民３月02 >= 0, "0" & Math.Abs(Decimal.Parse(国民３月02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民３月02)).ToString("000000000000"))
                    '国民４月
                    JISYFDW(98, OUTCNT) = If(国民４月02 >= 0, "0" & Math.Abs(Decimal.Parse(国民４月02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民４月02)).ToString("000000000000"))
                    '国民５月
                    JISYFDW(99, OUTCNT) = If(国民５月02 >= 0, "0" & Math.Abs(Decimal.Parse(国民５月02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民５月02)).ToString("000000000000"))
                    '国民６月
                    JISYFDW(100, OUTCNT) = If(国民６月02 >= 0, "0" & Math.Abs(Decimal.Parse(国民６月02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民６月02)).ToString("000000000000"))
                    '国民７月
                    JISYFDW(101, OUTCNT) = If(国民７月02 >= 0, "0" & Math.Abs(Decimal.Parse(国民７月02 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民７月02 * 100000)).ToString("000000000000"))
                    '国民８月
                    JISYFDW(102, OUTCNT) = If(国民８月02 >= 0, "0" & Math.Abs(Decimal.Parse(国民８月02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民８月02)).ToString("000000000000"))
                    '国民９月
                    JISYFDW(103, OUTCNT) = If(国民９月02 >= 0, "0" & Math.Abs(Decimal.Parse(国民９月02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民９月02)).ToString("000000000000"))

                    'データ項目名
                    '被保険者証枚数（県単独１）
                    JISYFDW(50, OUTCNT) = If(LenB(被保険者証枚数03) < 10, 被保険者証枚数03 & New String(" "c, 10 - LenB(被保険者証枚数03)), 被保険者証枚数03)
                    'データ項目
                    '国民１月
                    JISYFDW(104, OUTCNT) = If(国民１月03 >= 0, "0" & Math.Abs(Decimal.Parse(国民１月03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民１月03)).ToString("000000000000"))
                    '国民２月
                    JISYFDW(105, OUTCNT) = If(国民２月03 >= 0, "0" & Math.Abs(Decimal.Parse(国民２月03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民２月03)).ToString("000000000000"))
                    '国民３月
                    JISYFDW(106, OUTCNT) = If(国民３月03 >= 0, "0" & Math.Abs(Decimal.Parse(国民３月03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民３月03)).ToString("000000000000"))
                    '国民４月
                    JISYFDW(107, OUTCNT) = If(国民４月03 >= 0, "0" & Math.Abs(Decimal.Parse(国民４月03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民４月03)).ToString("000000000000"))
                    '国民５月
                    JISYFDW(108, OUTCNT) = If(国民５月03 >= 0, "0" & Math.Abs(Decimal.Parse(国民５月03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民５月03)).ToString("000000000000"))
                    '国民６月
                    JISYFDW(109, OUTCNT) = If(国民６月03 >= 0, "0" & Math.Abs(Decimal.Parse(国民６月03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民６月03)).ToString("000000000000"))
                    '国民７月
                    JISYFDW(110, OUTCNT) = If(国民７月03 >= 0, "0" & Math.Abs(Decimal.Parse(国民７月03 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民７月03 * 100000)).ToString("000000000000"))
                    '国民８月
                    JISYFDW(111, OUTCNT) = If(国民８月03 >= 0, "0" & Math.Abs(Decimal.Parse(国民８月03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民８月03)).ToString("000000000000"))
                    '国民９月
                    JISYFDW(112, OUTCNT) = If(国民９月03 >= 0, "0" & Math.Abs(Decimal.Parse(国民９月03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民９月03)).ToString("000000000000"))

                    'データ項目名
                    '被保険者証枚数（県単独１）
                    JISYFDW(51, OUTCNT) = If(LenB(被保険者証枚数04) < 10, 被保険者証枚数04 & New String(" "c, 10 - LenB(被保険者証枚数04)), 被保険者証枚数04)
                    'データ項目
                    '国民１月
                    JISYFDW(113, OUTCNT) = If(国民１月04 >= 0, "0" & Math.Abs(Decimal.Parse(国民１月04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民１月04)).ToString("000000000000"))
                    '国民２月
                    JISYFDW(114, OUTCNT) = If(国民２月04 >= 0, "0" & Math.Abs(Decimal.Parse(国民２月04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民２月04)).ToString("000000000000"))
                    '国民３月
                    JISYFDW(115, OUTCNT) = If(国民３月04 >= 0, "0" & Math.Abs(Decimal.Parse(国民３月04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民３月04)).ToString("000000000000"))
                    '国民４月
                    JISYFDW(116, OUTCNT) = If(国民４月04 >= 0, "0" & Math.Abs(Decimal.Parse(国民４月04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民４月04)).ToString("000000000000"))
                    '国民５月
                    JISYFDW(117, OUTCNT) = If(国民５月04 >= 0, "0" & Math.Abs(Decimal.Parse(国民５月04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民５月04)).ToString("000000000000"))
                    '国民６月
                    JISYFDW(118, OUTCNT) = If(国民６月04 >= 0, "0" & Math.Abs(Decimal.Parse(国民６月04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民６月04)).ToString("000000000000"))
                    '国民７月
                    JISYFDW(119, OUTCNT) = If(国民７月04 >= 0, "0" & Math.Abs(Decimal.Parse(国民７月04 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民７月04 * 100000)).ToString("000000000000"))
                    '国民８月
                    JISYFDW(120, OUTCNT) = If(国民８月04 >= 0, "0" & Math.Abs(Decimal.Parse(国民８月04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民８月04)).ToString("000000000000"))
                    '国民９月
                    JISYFDW(121, OUTCNT) = If(国民９月04 >= 0, "0" & Math.Abs(Decimal.Parse(国民９月04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民９月04)).ToString("000000000000"))

                    'データ項目名
                    '被保険者証枚数（県単独１）
                    JISYFDW(52, OUTCNT) = If(LenB(被保険者証枚数05) < 10, 被保険者証枚数05 & New String(" "c, 10 - LenB(被保険者証枚数05)), 被保険者証枚数05)
                    'データ項目
                    '国民１月
                    JISYFDW(122, OUTCNT) = If(国民１月05 >= 0, "0" & Math.Abs(Decimal.Parse(国民１月05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民１月05)).ToString("000000000000"))
                    '国民２月
                    JISYFDW(123, OUTCNT) = If(国民２月05 >= 0, "0" & Math.Abs(Decimal.Parse(国民２月05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民２月05)).ToString("000000000000"))
                    '国民３月
                    JISYFDW(124, OUTCNT) = If(国民３月05 >= 0, "0" & Math.Abs(Decimal.Parse(国民３月05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民３月05)).ToString("000000000000"))
                    '国民４月
                    JISYFDW(125, OUTCNT) = If(国民４月05 >= 0, "0" & Math.Abs(Decimal.Parse(国民４月05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民４月05)).ToString("000000000000"))
                    '国民５月
                    JISYFDW(126, OUTCNT) = If(国民５月05 >= 0, "0" & Math.Abs(Decimal.Parse(国民５月05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民５月05)).ToString("000000000000"))
                    '国民６月
                    JISYFDW(127, OUTCNT) = If(国民６月05 >= 0, "0" & Math.Abs(Decimal.Parse(国民６月05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民６月05)).ToString("000000000000"))
                    '国民７月
                    JISYFDW(128, OUTCNT) = If(国民７月05 >= 0, "0" & Math.Abs(Decimal.Parse(国民７月05 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民７月05 * 100000)).ToString("000000000000"))
                    '国民８月
                    JISYFDW(129, OUTCNT) = If(国民８月05 >= 0, "0" & Math.Abs(Decimal.Parse(国民８月05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民８月05)).ToString("000000000000"))
                    '国民９月
                    JISYFDW(130, OUTCNT) = If(国民９月05 >= 0, "0" & Math.Abs(Decimal.Parse(国民９月05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民９月05)).ToString("000000000000"))

                    'データ項目名
                    '被保険者証枚数（県単独１）
                    JISYFDW(53, OUTCNT) = If(LenB(被保険者証枚数06) < 10, 被保険者証枚数06 & New String(" "c, 10 - LenB(被保険者証枚数06)), 被保険者証枚数06)
                    'データ項目
                    '国民１月
                    JISYFDW(131, OUTCNT) = If(国民１月06 >= 0, "0" & Math.Abs(Decimal.Parse(国民１月06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民１月06)).ToString("000000000000"))
                    '国民２月
                    JISYFDW(132, OUTCNT) = If(国民２月06 >= 0, "0" & Math.Abs(Decimal.Parse(国民２月06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民２月06)).ToString("000000000000"))
                    '国民３月
                    JISYFDW(133, OUTCNT) = If(国民３月06 >= 0, "0" & Math.Abs(Decimal.Parse(国民３月06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民３月06)).ToString("000000000000"))
                    '国民４月
                    JISYFDW(134, OUTCNT) = If(国民４月06 >= 0, "0" & Math.Abs(Decimal.Parse(国民４月06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民４月06)).ToString("000000000000"))
                    '国民５月
                    JISYFDW(135, OUTCNT) = If(国民５月06 >= 0, "0" & Math.Abs(Decimal.Parse(国民５月06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民５月06)).ToString("000000000000"))
                    '国民６月
                    JISYFDW(136, OUTCNT) = If(国民６月06 >= 0, "0" & Math.Abs(Decimal.Parse(国民６月06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民６月06)).ToString("000000000000"))
                    '国民７月
                    JISYFDW(137, OUTCNT) = If(国民７月06 >= 0, "0" & Math.Abs(Decimal.Parse(国民７月06 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民７月06 * 100000)).ToString("000000000000"))
                    '国民８月
                    JISYFDW(138, OUTCNT) = If(国民８月06 >= 0, "0" & Math.Abs(Decimal.Parse(国民８月06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民８月06)).ToString("000000000000"))
                    '国民９月
                    JISYFDW(139, OUTCNT) = If(国民９月06 >= 0, "0" & Math.Abs(Decimal.Parse(国民９月06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(国民９月06)).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the new message is the
            ' function name, a space and the original message. Nothing already written to JISYFDW
            ' or OUTCNT is rolled back.
            Throw New Exception(fcnName & " " & ex.Message, ex)
        Finally
            ' Runs on success and after the rethrow alike, disposing the nested reader before the
            ' outer one.
            If OdbcReader2 IsNot Nothing Then OdbcReader2.Dispose()
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
        End Try

        ' Reached after every base row has been written, or straight away when none match. A
        ' caller therefore gets True whenever no exception escapes.
        DJOY070211F04 = True

    End Function

End Class
