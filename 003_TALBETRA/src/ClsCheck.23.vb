' Cross-checks one year's business-report records for a prefecture and one or more insurers, and
' appends one result row per matched record to the shared HJERRW grid. J06031CHK builds a single
' SQL statement that joins the main table with its companion and several side tables, runs it
' through dbj.ExecuteSql2, and walks the reader row by row. For each row it writes header columns
' and then 64 check blocks, each spread over four column bands 80 apart: check code, shown value,
' comparison value and result mark. OUTCNT, HJERRW and the selection globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are shared state, so the globals must hold the wanted year and keys before the
' call, and rows pile up after whatever OUTCNT already counts. Option Strict Off matters here
' because almost every expression works on late-bound Object values read from the reader.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class ClsCheck

#Region "事業年報Check 【06_事業】 J"
    ''' <summary>
    ''' Scope switch g選択: 0 checks only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 checks every insurer of the
    ''' prefecture flagged SEL=1 in 保険者マスタ. Any exception is rethrown, so the function either
    ''' returns True or throws. It never returns with False.
    ''' </summary>
    Public Function J06031CHK(g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened.
        Dim RS As OdbcDataReader = Nothing
        Dim SQLstr As String = ""

        '----------------------------------------------
        '集計対象データの読込
        '----------------------------------------------
        SQLstr = ""
        ' Every column gets an alias with its table prefix. tb1, tb3 and tb4 all carry J1021, for
        ' example, and the reader must see tb1_J1021, tb3_J1021 and tb4_J1021 as distinct names.
        SQLstr = "SELECT "
        SQLstr = SQLstr + " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr + ", tb1.TUKI As tb1_TUKI"
        SQLstr = SQLstr + ", tb1.TCD As tb1_TCD"
        SQLstr = SQLstr + ", tb1.HCD As tb1_HCD"
        ' Columns come in groups of four per item, such as J104001/J104201/J104701/J104801: a text
        ' field followed by three numeric fields that the pattern checks below test for non-zero.
        SQLstr = SQLstr + ", tb1.J104001 As tb1_J104001"
        SQLstr = SQLstr + ", tb1.J104201 As tb1_J104201"
        SQLstr = SQLstr + ", tb1.J104701 As tb1_J104701"
        SQLstr = SQLstr + ", tb1.J104801 As tb1_J104801"
        SQLstr = SQLstr + ", tb1.J104002 As tb1_J104002"
        SQLstr = SQLstr + ", tb1.J104202 As tb1_J104202"
        SQLstr = SQLstr + ", tb1.J104702 As tb1_J104702"
        SQLstr = SQLstr + ", tb1.J104802 As tb1_J104802"
        SQLstr = SQLstr + ", tb1.J104003 As tb1_J104003"
        SQLstr = SQLstr + ", tb1.J104203 As tb1_J104203"
        SQLstr = SQLstr + ", tb1.J104703 As tb1_J104703"
        SQLstr = SQLstr + ", tb1.J104803 As tb1_J104803"
        SQLstr = SQLstr + ", tb1.J104004 As tb1_J104004"
        SQLstr = SQLstr + ", tb1.J104204 As tb1_J104204"
        SQLstr = SQLstr + ", tb1.J104704 As tb1_J104704"
        SQLstr = SQLstr + ", tb1.J104804 As tb1_J104804"
        SQLstr = SQLstr + ", tb1.J104005 As tb1_J104005"
        SQLstr = SQLstr + ", tb1.J104205 As tb1_J104205"
        SQLstr = SQLstr + ", tb1.J104705 As tb1_J104705"
        SQLstr = SQLstr + ", tb1.J104805 As tb1_J104805"
        SQLstr = SQLstr + ", tb1.J104006 As tb1_J104006"
        SQLstr = SQLstr + ", tb1.J104206 As tb1_J104206"
        SQLstr = SQLstr + ", tb1.J104706 As tb1_J104706"
        SQLstr = SQLstr + ", tb1.J104806 As tb1_J104806"
        SQLstr = SQLstr + ", tb1.J104007 As tb1_J104007"
        SQLstr = SQLstr + ", tb1.J104207 As tb1_J104207"
        SQLstr = SQLstr + ", tb1.J104707 As tb1_J104707"
        SQLstr = SQLstr + ", tb1.J104807 As tb1_J104807"
        SQLstr = SQLstr + ", tb1.J104008 As tb1_J104008"
        SQLstr = SQLstr + ", tb1.J104208 As tb1_J104208"
        SQLstr = SQLstr + ", tb1.J104708 As tb1_J104708"
        SQLstr = SQLstr + ", tb1.J104808 As tb1_J104808"
        SQLstr = SQLstr + ", tb1.J104009 As tb1_J104009"
        SQLstr = SQLstr + ", tb1.J104209 As tb1_J104209"
        SQLstr = SQLstr + ", tb1.J104709 As tb1_J104709"
        SQLstr = SQLstr + ", tb1.J104809 As tb1_J104809"
        ' Second run of four-column item groups, the J2040xx set, checked the same way as the
        ' J1040xx run above.
        SQLstr = SQLstr + ", tb1.J204001 As tb1_J204001"
        SQLstr = SQLstr + ", tb1.J204201 As tb1_J204201"
        SQLstr = SQLstr + ", tb1.J204701 As tb1_J204701"
        SQLstr = SQLstr + ", tb1.J204801 As tb1_J204801"
        SQLstr = SQLstr + ", tb1.J204002 As tb1_J204002"
        SQLstr = SQLstr + ", tb1.J204202 As tb1_J204202"
        SQLstr = SQLstr + ", tb1.J204702 As tb1_J204702"
        SQLstr = SQLstr + ", tb1.J204802 As tb1_J204802"
        SQLstr = SQLstr + ", tb1.J204003 As tb1_J204003"
        SQLstr = SQLstr + ", tb1.J204203 As tb1_J204203"
        SQLstr = SQLstr + ", tb1.J204703 As tb1_J204703"
        SQLstr = SQLstr + ", tb1.J204803 As tb1_J204803"
        SQLstr = SQLstr + ", tb1.J204004 As tb1_J204004"
        SQLstr = SQLstr + ", tb1.J204204 As tb1_J204204"
        SQLstr = SQLstr + ", tb1.J204704 As tb1_J204704"
        SQLstr = SQLstr + ", tb1.J204804 As tb1_J204804"
        SQLstr = SQLstr + ", tb1.J204005 As tb1_J204005"
        SQLstr = SQLstr + ", tb1.J204205 As tb1_J204205"
        SQLstr = SQLstr + ", tb1.J204705 As tb1_J204705"
        SQLstr = SQLstr + ", tb1.J204805 As tb1_J204805"
        ' Totals and counts from the main row, which the sum checks compare against the side
        ' tables and the ratio and limit checks use directly.
        SQLstr = SQLstr + ", tb1.J1021 As tb1_J1021"
        SQLstr = SQLstr + ", tb1.J1031 As tb1_J1031"
        SQLstr = SQLstr + ", tb1.J1211 As tb1_J1211"
        SQLstr = SQLstr + ", tb1.J2021 As tb1_J2021"
        SQLstr = SQLstr + ", tb1.J2031 As tb1_J2031"
        SQLstr = SQLstr + ", tb1.J2211 As tb1_J2211"
        SQLstr = SQLstr + ", tb1.J1205 As tb1_J1205"
        SQLstr = SQLstr + ", tb1.J2205 As tb1_J2205"
        SQLstr = SQLstr + ", tb1.J0011 As tb1_J0011"
        SQLstr = SQLstr + ", tb1.J0015 As tb1_J0015"
        SQLstr = SQLstr + ", tb1.J1202 As tb1_J1202"
        SQLstr = SQLstr + ", tb1.J1212 As tb1_J1212"
        SQLstr = SQLstr + ", tb1.J1207 As tb1_J1207"
        SQLstr = SQLstr + ", tb1.J1217 As tb1_J1217"
        SQLstr = SQLstr + ", tb1.J2202 As tb1_J2202"
        SQLstr = SQLstr + ", tb1.J2212 As tb1_J2212"
        SQLstr = SQLstr + ", tb1.J2207 As tb1_J2207"
        SQLstr = SQLstr + ", tb1.J2217 As tb1_J2217"
        SQLstr = SQLstr + ", tb1.J0019 As tb1_J0019"
        SQLstr = SQLstr + ", tb1.J0020 As tb1_J0020"
        SQLstr = SQLstr + ", tb1.J204006 As tb1_J204006"
        SQLstr = SQLstr + ", tb1.J204206 As tb1_J204206"
        SQLstr = SQLstr + ", tb1.J204706 As tb1_J204706"
        SQLstr = SQLstr + ", tb1.J204806 As tb1_J204806"
        SQLstr = SQLstr + ", tb1.J204007 As tb1_J204007"
        SQLstr = SQLstr + ", tb1.J204207 As tb1_J204207"
        SQLstr = SQLstr + ", tb1.J204707 As tb1_J204707"
        SQLstr = SQLstr + ", tb1.J204807 As tb1_J204807"
        SQLstr = SQLstr + ", tb1.J0024 As tb1_J0024"
        SQLstr = SQLstr + ", tb1.J1208 As tb1_J1208"
        SQLstr = SQLstr + ", tb1.J1218 As tb1_J1218"
        SQLstr = SQLstr + ", tb1.J2208 As tb1_J2208"
        SQLstr = SQLstr + ", tb1.J2218 As tb1_J2218"
        SQLstr = SQLstr + ", tb1.J204008 As tb1_J204008"
        SQLstr = SQLstr + ", tb1.J204208 As tb1_J204208"
        SQLstr = SQLstr + ", tb1.J204708 As tb1_J204708"
        SQLstr = SQLstr + ", tb1.J204808 As tb1_J204808"
        SQLstr = SQLstr + ", tb1.J204009 As tb1_J204009"
        SQLstr = SQLstr + ", tb1.J204209 As tb1_J204209"
        SQLstr = SQLstr + ", tb1.J204709 As tb1_J204709"
        SQLstr = SQLstr + ", tb1.J204809 As tb1_J204809"
        ' Same layout for the companion table tb2, whose J3/J4 item groups and totals extend the
        ' main row's J1/J2 ones.
        SQLstr = SQLstr + ", tb2.J304001 As tb2_J304001"
        SQLstr = SQLstr + ", tb2.J304201 As tb2_J304201"
        SQLstr = SQLstr + ", tb2.J304701 As tb2_J304701"
        SQLstr = SQLstr + ", tb2.J304801 As tb2_J304801"
        SQLstr = SQLstr + ", tb2.J304002 As tb2_J304002"
        SQLstr = SQLstr + ", tb2.J304202 As tb2_J304202"
        SQLstr = SQLstr + ", tb2.J304702 As tb2_J304702"
        SQLstr = SQLstr + ", tb2.J304802 As tb2_J304802"
        SQLstr = SQLstr + ", tb2.J304003 As tb2_J304003"
        SQLstr = SQLstr + ", tb2.J304203 As tb2_J304203"
        SQLstr = SQLstr + ", tb2.J304703 As tb2_J304703"
        SQLstr = SQLstr + ", tb2.J304803 As tb2_J304803"
        SQLstr = SQLstr + ", tb2.J304004 As tb2_J304004"
        SQLstr = SQLstr + ", tb2.J304204 As tb2_J304204"
        SQLstr = SQLstr + ", tb2.J304704 As tb2_J304704"
        SQLstr = SQLstr + ", tb2.J304804 As tb2_J304804"
        SQLstr = SQLstr + ", tb2.J304005 As tb2_J304005"
        SQLstr = SQLstr + ", tb2.J304205 As tb2_J304205"
        SQLstr = SQLstr + ", tb2.J304705 As tb2_J304705"
        SQLstr = SQLstr + ", tb2.J304805 As tb2_J304805"
        SQLstr = SQLstr + ", tb2.J404001 As tb2_J404001"
        SQLstr = SQLstr + ", tb2.J404201 As tb2_J404201"
        SQLstr = SQLstr + ", tb2.J404701 As tb2_J404701"
        SQLstr = SQLstr + ", tb2.J404801 As tb2_J404801"
        SQLstr = SQLstr + ", tb2.J404002 As tb2_J404002"
        SQLstr = SQLstr + ", tb2.J404202 As tb2_J404202"
        SQLstr = SQLstr + ", tb2.J404702 As tb2_J404702"
        SQLstr = SQLstr + ", tb2.J404802 As tb2_J404802"
        SQLstr = SQLstr + ", tb2.J404003 As tb2_J404003"
        SQLstr = SQLstr + ", tb2.J404203 As tb2_J404203"
        SQLstr = SQLstr + ", tb2.J404703 As tb2_J404703"
        SQLstr = SQLstr + ", tb2.J404803 As tb2_J404803"
        SQLstr = SQLstr + ", tb2.J404004 As tb2_J404004"
        SQLstr = SQLstr + ", tb2.J404204 As tb2_J404204"
        SQLstr = SQLstr + ", tb2.J404704 As tb2_J404704"
        SQLstr = SQLstr + ", tb2.J404804 As tb2_J404804"
        SQLstr = SQLstr + ", tb2.J404005 As tb2_J404005"
        SQLstr = SQLstr + ", tb2.J404205 As tb2_J404205"
        SQLstr = SQLstr + ", tb2.J404705 As tb2_J404705"
        SQLstr = SQLstr + ", tb2.J404805 As tb2_J404805"
        SQLstr = SQLstr + ", tb2.J3021 As tb2_J3021"
        SQLstr = SQLstr + ", tb2.J3031 As tb2_J3031"
        SQLstr = SQLstr + ", tb2.J3211 As tb2_J3211"
        SQLstr = SQLstr + ", tb2.J4021 As tb2_J4021"
        SQLstr = SQLstr + ", tb2.J4031 As tb2_J4031"
        SQLstr = SQLstr + ", tb2.J4211 As tb2_J4211"
        SQLstr = SQLstr + ", tb2.J3205 As tb2_J3205"
        SQLstr = SQLstr + ", tb2.J4205 As tb2_J4205"
        SQLstr = SQLstr + ", tb2.J5212 As tb2_J5212"
        SQLstr = SQLstr + ", tb2.J5217 As tb2_J5217"
        SQLstr = SQLstr + ", tb2.J5191 As tb2_J5191"
        SQLstr = SQLstr + ", tb2.J1191 As tb2_J1191"
        SQLstr = SQLstr + ", tb2.J2191 As tb2_J2191"
        SQLstr = SQLstr + ", tb2.J3191 As tb2_J3191"
        SQLstr = SQLstr + ", tb2.J4191 As tb2_J4191"
        SQLstr = SQLstr + ", tb2.J3202 As tb2_J3202"
        SQLstr = SQLstr + ", tb2.J3212 As tb2_J3212"
        SQLstr = SQLstr + ", tb2.J3207 As tb2_J3207"
        SQLstr = SQLstr + ", tb2.J3217 As tb2_J3217"
        SQLstr = SQLstr + ", tb2.J4202 As tb2_J4202"
        SQLstr = SQLstr + ", tb2.J4212 As tb2_J4212"
        SQLstr = SQLstr + ", tb2.J4207 As tb2_J4207"
        SQLstr = SQLstr + ", tb2.J4217 As tb2_J4217"
        SQLstr = SQLstr + ", tb2.J304006 As tb2_J304006"
        SQLstr = SQLstr + ", tb2.J304206 As tb2_J304206"
        SQLstr = SQLstr + ", tb2.J304706 As tb2_J304706"
        SQLstr = SQLstr + ", tb2.J304806 As tb2_J304806"
        SQLstr = SQLstr + ", tb2.J304007 As tb2_J304007"
        SQLstr = SQLstr + ", tb2.J304207 As tb2_J304207"
        SQLstr = SQLstr + ", tb2.J304707 As tb2_J304707"
        SQLstr = SQLstr + ", tb2.J304807 As tb2_J304807"
        SQLstr = SQLstr + ", tb2.J404006 As tb2_J404006"
        SQLstr = SQLstr + ", tb2.J404206 As tb2_J404206"
        SQLstr = SQLstr + ", tb2.J404706 As tb2_J404706"
        SQLstr = SQLstr + ", tb2.J404806 As tb2_J404806"
        SQLstr = SQLstr + ", tb2.J404007 As tb2_J404007"
        SQLstr = SQLstr + ", tb2.J404207 As tb2_J404207"
        SQLstr = SQLstr + ", tb2.J404707 As tb2_J404707"
        SQLstr = SQLstr + ", tb2.J404807 As tb2_J404807"
        SQLstr = SQLstr + ", tb2.J5219 As tb2_J5219"
        SQLstr = SQLstr + ", tb2.J3208 As tb2_J3208"
        SQLstr = SQLstr + ", tb2.J3218 As tb2_J3218"
        SQLstr = SQLstr + ", tb2.J4208 As tb2_J4208"
        SQLstr = SQLstr + ", tb2.J4218 As tb2_J4218"
        ' Columns from the four side tables. Their values may be DBNull because those tables are
        ' left-joined.
        SQLstr = SQLstr + ", tb3.J1021 As tb3_J1021"
        SQLstr = SQLstr + ", tb3.J1031 As tb3_J1031"
        SQLstr = SQLstr + ", tb3.J1211 As tb3_J1211"
        SQLstr = SQLstr + ", tb3.J2021 As tb3_J2021"
        SQLstr = SQLstr + ", tb3.J2031 As tb3_J2031"
        SQLstr = SQLstr + ", tb3.J2211 As tb3_J2211"
        SQLstr = SQLstr + ", tb4.J1021 As tb4_J1021"
        SQLstr = SQLstr + ", tb4.J1031 As tb4_J1031"
        SQLstr = SQLstr + ", tb4.J1211 As tb4_J1211"
        SQLstr = SQLstr + ", tb4.J2021 As tb4_J2021"
        SQLstr = SQLstr + ", tb4.J2031 As tb4_J2031"
        SQLstr = SQLstr + ", tb4.J2211 As tb4_J2211"
        SQLstr = SQLstr + ", tb5.J3021 As tb5_J3021"
        SQLstr = SQLstr + ", tb5.J3031 As tb5_J3031"
        SQLstr = SQLstr + ", tb5.J3211 As tb5_J3211"
        SQLstr = SQLstr + ", tb5.J4021 As tb5_J4021"
        SQLstr = SQLstr + ", tb5.J4031 As tb5_J4031"
        SQLstr = SQLstr + ", tb5.J4211 As tb5_J4211"
        SQLstr = SQLstr + ", tb6.J3021 As tb6_J3021"
        SQLstr = SQLstr + ", tb6.J3031 As tb6_J3031"
        SQLstr = SQLstr + ", tb6.J3211 As tb6_J3211"
        SQLstr = SQLstr + ", tb6.J4021 As tb6_J4021"
        SQLstr = SQLstr + ", tb6.J4031 As tb6_J4031"
        SQLstr = SQLstr + ", tb6.J4211 As tb6_J4211"
        ' tb7 is the main table again at DIV=02. J2202, J2207 and J2208 are each selected twice,
        ' under a tb7_ alias and under W001 to W003.
        SQLstr = SQLstr + ", tb7.J2205 As tb7_J2205"
        SQLstr = SQLstr + ", tb7.J2202 As tb7_J2202"
        SQLstr = SQLstr + ", tb7.J2202 As W001"
        SQLstr = SQLstr + ", tb7.J2207 As tb7_J2207"
        SQLstr = SQLstr + ", tb7.J2207 As W002"
        SQLstr = SQLstr + ", tb7.J2208 As tb7_J2208"
        SQLstr = SQLstr + ", tb7.J2208 As W003"
        ' tb1 is fixed to DIV=00 by the WHERE clause. tb3 to tb6 are matched at DIV=00 and tb7 at
        ' DIV=02, all as LEFT JOINs, so a missing side row leaves its columns DBNull rather than
        ' dropping the record. The INNER JOIN to tb2 does drop any main row without a companion
        ' row for the same year, TCD, HCD and DIV.
        SQLstr = SQLstr + " FROM JISY07031 As tb1 "
        SQLstr = SQLstr + " LEFT JOIN JISY07011 As tb3"
        SQLstr = SQLstr + " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=00)"
        SQLstr = SQLstr + " LEFT JOIN JISY07021 As tb4"
        SQLstr = SQLstr + " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.DIV=00)"
        SQLstr = SQLstr + " LEFT JOIN JISY07012 As tb5"
        SQLstr = SQLstr + " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=00)"
        SQLstr = SQLstr + " LEFT JOIN JISY07022 As tb6"
        SQLstr = SQLstr + " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.DIV=00)"
        SQLstr = SQLstr + " LEFT JOIN JISY07031 As tb7"
        SQLstr = SQLstr + " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.DIV=02)"
        SQLstr = SQLstr + " INNER JOIN JISY07032 As tb2 On tb1.NENDO =  tb2.NENDO AND tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.DIV =  tb2.DIV"
        ' AND binds tighter than OR, so the filter reads (HCD = chosen insurer AND g選択=0) OR
        ' (master SEL=1 AND g選択=1). With g選択=1 and three insurers flagged SEL=1 in the range,
        ' three rows come back. Both branches are further limited to HCD 300 to 887 and DIV=00.
        SQLstr = SQLstr + " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " AND ((tb1.HCD=" + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=00 "
        ' Overwritten with True at the end. An exception leaves through the Catch, so this value
        ' is never returned.
        J06031CHK = False
        Try
            ' The reader stays open for the whole loop and is disposed after it, or by the Finally
            ' block if an exception interrupts.
            RS = dbj.ExecuteSql2(SQLstr)
            ' With no rows nothing is appended, OUTCNT stays as it was, and the function still
            ' returns True.
            If (RS.HasRows) Then
                Do While RS.Read()
                    '------------------------------------------------
                    '項目名,項目値の設定
                    '------------------------------------------------
                    Dim NENDO As Date = RS("tb1_NENDO")
                    ' Slots default to "0" so that a side table with no matching row, whose
                    ' columns read as DBNull, counts as zero in the sums below. The checks use
                    ' slots 0–23, 24, 25, 27 and 29.
                    Dim 項目(31) As String
                    For i = 0 To 31
                        項目(i) = "0"
                    Next i
                    If (RS.HasRows) Then
                        ' Slots 0–5 take tb3's J1021, J1031, J1211, J2021, J2031 and J2211, and
                        ' slots 6–11 take the same six columns from tb4.
                        If IsDBNull(RS("tb3_J1021")) = False Then
                            項目(0) = RS("tb3_J1021")
                        End If
                        If IsDBNull(RS("tb3_J1031")) = False Then
                            項目(1) = RS("tb3_J1031")
                        End If
                        If IsDBNull(RS("tb3_J1211")) = False Then
                            項目(2) = RS("tb3_J1211")
                        End If
                        If IsDBNull(RS("tb3_J2021")) = False Then
                            項目(3) = RS("tb3_J2021")
                        End If
                        If IsDBNull(RS("tb3_J2031")) = False Then
                            項目(4) = RS("tb3_J2031")
                        End If
                        If IsDBNull(RS("tb3_J2211")) = False Then
                            項目(5) = RS("tb3_J2211")
                        End If
                        If IsDBNull(RS("tb4_J1021")) = False Then
                            項目(6) = RS("tb4_J1021")
                        End If
                        If IsDBNull(RS("tb4_J1031")) = False Then
                            項目(7) = RS("tb4_J1031")
                        End If
                        If IsDBNull(RS("tb4_J1211")) = False Then
                            項目(8) = RS("tb4_J1211")
                        End If
                        If IsDBNull(RS("tb4_J2021")) = False Then
                            項目(9) = RS("tb4_J2021")
                        End If
                        If IsDBNull(RS("tb4_J2031")) = False Then
                            項目(10) = RS("tb4_J2031")
                        End If
                        If IsDBNull(RS("tb4_J2211")) = False Then
                            項目(11) = RS("tb4_J2211")
                        End If
                        ' Slots 12–17 take tb5's J3021 to J4211, and slots 18–23 take the same six
                        ' from tb6. These feed the tb2 sum checks.
                        If IsDBNull(RS("tb5_J3021")) = False Then
                            項目(12) = RS("tb5_J3021")
                        End If
                        If IsDBNull(RS("tb5_J3031")) = False Then
                            項目(13) = RS("tb5_J3031")
                        End If
                        If IsDBNull(RS("tb5_J3211")) = False Then
                            項目(14) = RS("tb5_J3211")
                        End If
                        If IsDBNull(RS("tb5_J4021")) = False Then
                            項目(15) = RS("tb5_J4021")
                        End If
                        If IsDBNull(RS("tb5_J4031")) = False Then
                            項目(16) = RS("tb5_J4031")
                        End If
                        If IsDBNull(RS("tb5_J4211")) = False Then
                            項目(17) = RS("tb5_J4211")
                        End If
                        If IsDBNull(RS("tb6_J3021")) = False Then
                            項目(18) = RS("tb6_J3021")
                        End If
                        If IsDBNull(RS("tb6_J3031")) = False Then
                            項目(19) = RS("tb6_J3031")
                        End If
                        If IsDBNull(RS("tb6_J3211")) = False Then
                            項目(20) = RS("tb6_J3211")
                        End If
                        If IsDBNull(RS("tb6_J4021")) = False Then
                            項目(21) = RS("tb6_J4021")
                        End If
                        If IsDBNull(RS("tb6_J4031")) = False Then
                            項目(22) = RS("tb6_J4031")
                        End If
                        If IsDBNull(RS("tb6_J4211")) = False Then
                            項目(23) = RS("tb6_J4211")
                        End If
                        ' Slots 24–30 hold the DIV=02 values. Slot 24 is added to the benefit
                        ' total, and slots 25, 27 and 29 are added to the main row's J2202, J2207
                        ' and J2208 before their limit checks.
                        If IsDBNull(RS("tb7_J2205")) = False Then
                            項目(24) = RS("tb7_J2205")
                        End If
                        If IsDBNull(RS("tb7_J2202")) = False Then
                            項目(25) = RS("tb7_J2202")
                        End If
                        If IsDBNull(RS("W001")) = False Then
                            項目(26) = RS("W001")
                        End If
                        If IsDBNull(RS("tb7_J2207")) = False Then
                            項目(27) = RS("tb7_J2207")
                        End If
                        If IsDBNull(RS("W002")) = False Then
                            項目(28) = RS("W002")
                        End If
                        If IsDBNull(RS("tb7_J2208")) = False Then
                            項目(29) = RS("tb7_J2208")
                        End If
                        If IsDBNull(RS("W003")) = False Then
                            項目(30) = RS("W003")
                        End If
                    End If

                    ' Val reads the leading number of each slot string, so a defaulted "0" gives
                    ' 0. The pairs are named by source table so each sum check can add its tb3+tb4
                    ' or tb5+tb6 pair.
                    Dim copytb3項目1021 As Decimal = Val(項目(0))
                    Dim copytb4項目1021 As Decimal = Val(項目(6))
                    Dim copytb3項目1031 As Decimal = Val(項目(1))
                    Dim copytb4項目1031 As Decimal = Val(項目(7))
                    Dim copytb3項目1211 As Decimal = Val(項目(2))
                    Dim copytb4項目1211 As Decimal = Val(項目(8))
                    Dim copytb3項目2021 As Decimal = Val(項目(3))
                    Dim copytb4項目2021 As Decimal = Val(項目(9))
                    Dim copytb3項目2031 As Decimal = Val(項目(4))
                    Dim copytb4項目2031 As Decimal = Val(項目(10))
                    Dim copytb3項目2211 As Decimal = Val(項目(5))
                    Dim copytb4項目2211 As Decimal = Val(項目(11))
                    Dim copytb5項目3021 As Decimal = Val(項目(12))
                    Dim copytb6項目3021 As Decimal = Val(項目(18))
                    Dim copytb5項目3031 As Decimal = Val(項目(13))
                    Dim copytb6項目3031 As Decimal = Val(項目(19))
                    Dim copytb5項目3211 As Decimal = Val(項目(14))
                    Dim copytb6項目3211 As Decimal = Val(項目(20))
                    Dim copytb5項目4021 As Decimal = Val(項目(15))
                    Dim copytb6項目4021 As Decimal = Val(項目(21))
                    Dim copytb5項目4031 As Decimal = Val(項目(16))
                    Dim copytb6項目4031 As Decimal = Val(項目(22))
                    Dim copytb5項目4211 As Decimal = Val(項目(17))
                    Dim copytb6項目4211 As Decimal = Val(項目(23))

                    '本年度介護認定者のうち要支援　計と要介護　計
                    Dim s_02 As Decimal = If(RS("tb1_J0011") = 0, 0, RS("tb2_J5212") / RS("tb1_J0011"))
                    Dim k_05 As Decimal = If(RS("tb1_J0015") = 0, 0, RS("tb2_J5217") / RS("tb1_J0015"))
                    '本年度認知症高齢者数（その他 の認知 症高齢者数） 
                    Dim n_04 As Decimal = If(RS("tb1_J0024") = 0, 0, RS("tb2_J5219") / RS("tb1_J0024"))

                    ' ReDim Preserve may only grow the last dimension, so the first bound stays
                    ' 400 on every call while the row index grows by one. Each record lands in
                    ' column OUTCNT after the increment.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Columns 0–3 identify the record (year, month, prefecture, insurer). A DBNull
                    ' month is stored as an empty string.
                    HJERRW(0, OUTCNT) = RS("tb1_NENDO")
                    If IsDBNull(RS("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = RS("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = RS("tb1_TCD")
                    HJERRW(3, OUTCNT) = RS("tb1_HCD")
                    ' Columns 4 and 5 get the same fixed values for every row this check writes.
                    HJERRW(4, OUTCNT) = 727
                    HJERRW(5, OUTCNT) = "様式第６－３（その１）"

                    ' Check block k (0–63) uses column 6+k for the check code, 86+k for the shown
                    ' value, 166+k for the comparison value and 246+k for the mark. The code
                    ' suffix is k+1, so k=0 uses columns 6, 86, 166 and 246 with EJ63101. In these
                    ' pattern blocks the code is set only when the text field is non-empty.
                    HJERRW(6, OUTCNT) = If(RS("tb1_J104001") = "", "", "EJ63101")
                    HJERRW(86, OUTCNT) = RS("tb1_J104001")
                    HJERRW(166, OUTCNT) = ""
                    ' The mark is ○ when any of the three numeric fields of the group is non-zero,
                    ' otherwise △. The text-field test above does not affect the mark.
                    HJERRW(246, OUTCNT) = If(RS("tb1_J104201") <> 0 Or RS("tb1_J104701") <> 0 Or RS("tb1_J104801") <> 0, "○", "△")
                    HJERRW(7, OUTCNT) = If(RS("tb1_J104002") = "", "", "EJ63102")
                    HJERRW(87, OUTCNT) = RS("tb1_J104002")
                    HJERRW(167, OUTCNT) = ""
                    HJERRW(247, OUTCNT) = If(RS("tb1_J104202") <> 0 Or RS("tb1_J104702") <> 0 Or RS("tb1_J104802") <> 0, "○", "△")
                    HJERRW(8, OUTCNT) = If(RS("tb1_J104003") = "", "", "EJ63103")
                    HJERRW(88, OUTCNT) = RS("tb1_J104003")
                    HJERRW(168, OUTCNT) = ""
                    HJERRW(248, OUTCNT) = If(RS("tb1_J104203") <> 0 Or RS("tb1_J104703") <> 0 Or RS("tb1_J104803") <> 0, "○", "△")
                    HJERRW(9, OUTCNT) = If(RS("tb1_J104004") = "", "", "EJ63104")
                    HJERRW(89, OUTCNT) = RS("tb1_J104004")
                    HJERRW(169, OUTCNT) = ""
                    HJERRW(249, OUTCNT) = If(RS("tb1_J104204") <> 0 Or RS("tb1_J104704") <> 0 Or RS("tb1_J104804") <> 0, "○", "△")
                    HJERRW(10, OUTCNT) = If(RS("tb1_J104005") = "", "", "EJ63105")
                    HJERRW(90, OUTCNT) = RS("tb1_J104005")
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = If(RS("tb1_J104205") <> 0 Or RS("tb1_J104705") <> 0 Or RS("tb1_J104805") <> 0, "○", "△")
                    HJERRW(11, OUTCNT) = If(RS("tb1_J104006") = "", "", "EJ63106")
                    HJERRW(91, OUTCNT) = RS("tb1_J104006")
                    HJERRW(171, OUTCNT) = ""
                    HJERRW(251, OUTCNT) = If(RS("tb1_J104206") <> 0 Or RS("tb1_J104706") <> 0 Or RS("tb1_J104806") <> 0, "○", "△")
                    HJERRW(12, OUTCNT) = If(RS("tb1_J104007") = "", "", "EJ63107")
                    HJERRW(92, OUTCNT) = RS("tb1_J104007")
                    HJERRW(172, OUTCNT) = ""
                    HJERRW(252, OUTCNT) = If(RS("tb1_J104207") <> 0 Or RS("tb1_J104707") <> 0 Or RS("tb1_J104807") <> 0, "○", "△")
                    HJERRW(13, OUTCNT) = If(RS("tb1_J104008") = "", "", "EJ63108")
                    HJERRW(93, OUTCNT) = RS("tb1_J104008")
                    HJERRW(173, OUTCNT) = ""
                    HJERRW(253, OUTCNT) = If(RS("tb1_J104208") <> 0 Or RS("tb1_J104708") <> 0 Or RS("tb1_J104808") <> 0, "○", "△")
                    HJERRW(14, OUTCNT) = If(RS("tb1_J104009") = "", "", "EJ63109")
                    HJERRW(94, OUTCNT) = RS("tb1_J104009")
                    HJERRW(174, OUTCNT) = ""
                    HJERRW(254, OUTCNT) = If(RS("tb1_J104209") <> 0 Or RS("tb1_J104709") <> 0 Or RS("tb1_J104809") <> 0, "○", "△")
                    ' The J2040xx groups continue the same layout as blocks 9–13, codes EJ63110 to
                    ' EJ63114.
                    HJERRW(15, OUTCNT) = If(RS("tb1_J204001") = "", "", "EJ63110")
                    HJERRW(95, OUTCNT) = RS("tb1_J204001")
                    HJERRW(175, OUTCNT) = ""
                    HJERRW(255, OUTCNT) = If(RS("tb1_J204201") <> 0 Or RS("tb1_J204701") <> 0 Or RS("tb1_J204801") <> 0, "○", "△")
                    HJERRW(16, OUTCNT) = If(RS("tb1_J204002") = "", "", "EJ63111")
                    HJERRW(96, OUTCNT) = RS("tb1_J204002")
                    HJERRW(176, OUTCNT) = ""
                    HJERRW(256, OUTCNT) = If(RS("tb1_J204202") <> 0 Or RS("tb1_J204702") <> 0 Or RS("tb1_J204802") <> 0, "○", "△")
                    HJERRW(17, OUTCNT) = If(RS("tb1_J204003") = "", "", "EJ63112")
                    HJERRW(97, OUTCNT) = RS("tb1_J204003")
                    HJERRW(177, OUTCNT) = ""
                    HJERRW(257, OUTCNT) = If(RS("tb1_J204203") <> 0 Or RS("tb1_J204703") <> 0 Or RS("tb1_J204803") <> 0, "○", "△")
                    HJERRW(18, OUTCNT) = If(RS("tb1_J204004") = "", "", "EJ63113")
                    HJERRW(98, OUTCNT) = RS("tb1_J204004")
                    HJERRW(178, OUTCNT) = ""
                    HJERRW(258, OUTCNT) = If(RS("tb1_J204204") <> 0 Or RS("tb1_J204704") <> 0 Or RS("tb1_J204804") <> 0, "○", "△")
                    HJERRW(19, OUTCNT) = If(RS("tb1_J204005") = "", "", "EJ63114")
                    HJERRW(99, OUTCNT) = RS("tb1_J204005")
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = If(RS("tb1_J204205") <> 0 Or RS("tb1_J204705") <> 0 Or RS("tb1_J204805") <> 0, "○", "△")
                    ' The tb2 J3040xx groups follow as blocks 14–18, codes EJ63115 to EJ63119.
                    HJERRW(20, OUTCNT) = If(RS("tb2_J304001") = "", "", "EJ63115")
                    HJERRW(100, OUTCNT) = RS("tb2_J304001")
                    HJERRW(180, OUTCNT) = ""
                    HJERRW(260, OUTCNT) = If(RS("tb2_J304201") <> 0 Or RS("tb2_J304701") <> 0 Or RS("tb2_J304801") <> 0, "○", "△")
                    HJERRW(21, OUTCNT) = If(RS("tb2_J304002") = "", "", "EJ63116")
                    HJERRW(101, OUTCNT) = RS("tb2_J304002")
                    HJERRW(181, OUTCNT) = ""
                    HJERRW(261, OUTCNT) = If(RS("tb2_J304202") <> 0 Or RS("tb2_J304702") <> 0 Or RS("tb2_J304802") <> 0, "○", "△")
                    HJERRW(22, OUTCNT) = If(RS("tb2_J304003") = "", "", "EJ63117")
                    HJERRW(102, OUTCNT) = RS("tb2_J304003")
                    HJERRW(182, OUTCNT) = ""
                    HJERRW(262, OUTCNT) = If(RS("tb2_J304203") <> 0 Or RS("tb2_J304703") <> 0 Or RS("tb2_J304803") <> 0, "○", "△")
                    HJERRW(23, OUTCNT) = If(RS("tb2_J304004") = "", "", "EJ63118")
                    HJERRW(103, OUTCNT) = RS("tb2_J304004")
                    HJERRW(183, OUTCNT) = ""
                    HJERRW(263, OUTCNT) = If(RS("tb2_J304204") <> 0 Or RS("tb2_J304704") <> 0 Or RS("tb2_J304804") <> 0, "○", "△")
                    HJERRW(24, OUTCNT) = If(RS("tb2_J304005") = "", "", "EJ63119")
                    HJERRW(104, OUTCNT) = RS("tb2_J304005")
                    HJERRW(184, OUTCNT) = ""
                    HJERRW(264, OUTCNT) = If(RS("tb2_J304205") <> 0 Or RS("tb2_J304705") <> 0 Or RS("tb2_J304805") <> 0, "○", "△")
                    ' The tb2 J4040xx groups fill blocks 19–23, codes EJ63120 to EJ63124.
                    HJERRW(25, OUTCNT) = If(RS("tb2_J404001") = "", "", "EJ63120")
                    HJERRW(105, OUTCNT) = RS("tb2_J404001")
                    HJERRW(185, OUTCNT) = ""
                    HJERRW(265, OUTCNT) = If(RS("tb2_J404201") <> 0 Or RS("tb2_J404701") <> 0 Or RS("tb2_J404801") <> 0, "○", "△")
                    HJERRW(26, OUTCNT) = If(RS("tb2_J404002") = "", "", "EJ63121")
                    HJERRW(106, OUTCNT) = RS("tb2_J404002")
                    HJERRW(186, OUTCNT) = ""
                    HJERRW(266, OUTCNT) = If(RS("tb2_J404202") <> 0 Or RS("tb2_J404702") <> 0 Or RS("tb2_J404802") <> 0, "○", "△")
                    HJERRW(27, OUTCNT) = If(RS("tb2_J404003") = "", "", "EJ63122")
                    HJERRW(107, OUTCNT) = RS("tb2_J404003")
                    HJERRW(187, OUTCNT) = ""
                    HJERRW(267, OUTCNT) = If(RS("tb2_J404203") <> 0 Or RS("tb2_J404703") <> 0 Or RS("tb2_J404803") <> 0, "○", "△")
                    HJERRW(28, OUTCNT) = If(RS("tb2_J404004") = "", "", "EJ63123")
                    HJERRW(108, OUTCNT) = RS("tb2_J404004")
                    HJERRW(188, OUTCNT) = ""
                    HJERRW(268, OUTCNT) = If(RS("tb2_J404204") <> 0 Or RS("tb2_J404704") <> 0 Or RS("tb2_J404804") <> 0, "○", "△")
                    HJERRW(29, OUTCNT) = If(RS("tb2_J404005") = "", "", "EJ63124")
                    HJERRW(109, OUTCNT) = RS("tb2_J404005")
                    HJERRW(189, OUTCNT) = ""
                    HJERRW(269, OUTCNT) = If(RS("tb2_J404205") <> 0 Or RS("tb2_J404705") <> 0 Or RS("tb2_J404805") <> 0, "○", "△")

                    '要支援＿暫定単位
                    HJERRW(30, OUTCNT) = "EJ63125" '260518
                    ' Sum checks from here on always carry their code. The main-row total must
                    ' equal the tb3+tb4 pair. With tb1_J1021=150, tb3=100 and tb4=50, both columns
                    ' show "150" and the mark is ○. With tb4=40 the comparison shows "140" and the
                    ' mark is ×. Adding 0 makes the late-bound value take part as a number, and
                    ' "#,0" adds thousands separators, as in 1234567 to "1,234,567".
                    HJERRW(110, OUTCNT) = Val(RS("tb1_J1021") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(copytb3項目1021 + copytb4項目1021).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(RS("tb1_J1021") + 0 = copytb3項目1021 + copytb4項目1021, "○", "×")

                    HJERRW(31, OUTCNT) = "EJ63126" '260518
                    HJERRW(111, OUTCNT) = Val(RS("tb1_J1031") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(copytb3項目1031 + copytb4項目1031).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(RS("tb1_J1031") + 0 = copytb3項目1031 + copytb4項目1031, "○", "×")

                    HJERRW(32, OUTCNT) = "EJ63127" '260518
                    HJERRW(112, OUTCNT) = Val(RS("tb1_J1211") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(copytb3項目1211 + copytb4項目1211).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(RS("tb1_J1211") + 0 = copytb3項目1211 + copytb4項目1211, "○", "×")

                    '要介護1
                    HJERRW(33, OUTCNT) = "EJ63128" '260518
                    HJERRW(113, OUTCNT) = Val(RS("tb1_J2021") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(copytb3項目2021 + copytb4項目2021).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(RS("tb1_J2021") + 0 = copytb3項目2021 + copytb4項目2021, "○", "×")

                    HJERRW(34, OUTCNT) = "EJ63129" '260518
                    HJERRW(114, OUTCNT) = Val(RS("tb1_J2031") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(copytb3項目2031 + copytb4項目2031).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(RS("tb1_J2031") + 0 = copytb3項目2031 + copytb4項目2031, "○", "×")

                    HJERRW(35, OUTCNT) = "EJ63130" '260518
                    HJERRW(115, OUTCNT) = Val(RS("tb1_J2211") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(copytb3項目2211 + copytb4項目2211).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(RS("tb1_J2211") + 0 = copytb3項目2211 + copytb4項目2211, "○", "×")

                    '要介護2
                    HJERRW(36, OUTCNT) = "EJ63131" '260518
                    ' The tb2 totals J3021 to J4211 are checked against the tb5+tb6 pairs in the
                    ' same way.
                    HJERRW(116, OUTCNT) = Val(RS("tb2_J3021") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(copytb5項目3021 + copytb6項目3021).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(RS("tb2_J3021") + 0 = copytb5項目3021 + copytb6項目3021, "○", "×")

                    HJERRW(37, OUTCNT) = "EJ63132" '260518
                    HJERRW(117, OUTCNT) = Val(RS("tb2_J3031") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(copytb5項目3031 + copytb6項目3031).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(RS("tb2_J3031") + 0 = copytb5項目3031 + copytb6項目3031, "○", "×")

                    HJERRW(38, OUTCNT) = "EJ63133" '260518
                    HJERRW(118, OUTCNT) = Val(RS("tb2_J3211") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(copytb5項目3211 + copytb6項目3211).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(RS("tb2_J3211") + 0 = copytb5項目3211 + copytb6項目3211, "○", "×")

                    '要介護3
                    HJERRW(39, OUTCNT) = "EJ63134" '260518
                    HJERRW(119, OUTCNT) = Val(RS("tb2_J4021") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(copytb5項目4021 + copytb6項目4021).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(RS("tb2_J4021") + 0 = copytb5項目4021 + copytb6項目4021, "○", "×")

                    HJERRW(40, OUTCNT) = "EJ63135" '260518
                    HJERRW(120, OUTCNT) = Val(RS("tb2_J4031") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(copytb5項目4031 + copytb6項目4031).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(RS("tb2_J4031") + 0 = copytb5項目4031 + copytb6項目4031, "○", "×")

                    HJERRW(41, OUTCNT) = "EJ63136" '260518
                    HJERRW(121, OUTCNT) = Val(RS("tb2_J4211") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(copytb5項目4211 + copytb6項目4211).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(RS("tb2_J4211") + 0 = copytb5項目4211 + copytb6項目4211, "○", "×")

                    '右記を満たしていない場合（本年度（見込み額）給付費計（図1の事業６(3)②）＞０（円））
                    HJERRW(42, OUTCNT) = If(RS("tb1_J1205") + RS("tb1_J2205") + RS("tb2_J3205") + RS("tb2_J4205") + 項目(24) + 0 > 0, "EJ63137", "")
                    ' The ratio is shown with eight decimals and the threshold as "0.01000000" for
                    ' comparison.
                    HJERRW(122, OUTCNT) = Val(s_02).ToString("#,0.00000000")
                    HJERRW(202, OUTCNT) = Val(0.01).ToString("#,0.00000000")
                    ' The test is strictly greater: 3/200 = 0.015 gives ○, while 2/200 = 0.01
                    ' gives ×. The mark is written even when the code column is empty.
                    HJERRW(282, OUTCNT) = If(s_02 > 0.01, "○", "×") '260518
                    '介護保険事業者情報（集計対象）の「本年度（見込み額）認知症対応型共同生活介護（サ高住等）の事業所数（再掲）」＞０　「本年度（実績）認知症対応型共同生活介護（サ高住等）の事業所数（再掲）」≠０　の場合
                    HJERRW(43, OUTCNT) = If(RS("tb1_J1205") + RS("tb1_J2205") + RS("tb2_J3205") + RS("tb2_J4205") + 項目(24) + 0 > 0 And RS("tb1_J0015") <> 0, "EJ63138", "")
                    HJERRW(123, OUTCNT) = Val(k_05).ToString("#,0.00000000")
                    HJERRW(203, OUTCNT) = Val(0.01).ToString("#,0.00000000")
                    HJERRW(283, OUTCNT) = If(k_05 > 0.01, "○", "×") '260518
                    HJERRW(44, OUTCNT) = "EJ63139" '260518
                    ' J5191 must equal the sum of J1191, J2191, J3191 and J4191. A difference
                    ' gives ×.
                    HJERRW(124, OUTCNT) = Val(RS("tb2_J5191") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(RS("tb2_J1191") + RS("tb2_J2191") + RS("tb2_J3191") + RS("tb2_J4191") + 0).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(RS("tb2_J5191") + 0 = RS("tb2_J1191") + RS("tb2_J2191") + RS("tb2_J3191") + RS("tb2_J4191") + 0, "○", "×")

                    HJERRW(45, OUTCNT) = "EJ63140" '260518
                    HJERRW(125, OUTCNT) = Val(RS("tb1_J1202") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(RS("tb1_J1212") + 0).ToString("#,0")
                    ' Limit checks: the first value must not exceed the second. With J1202=8 and
                    ' J1212=10 the mark is ○, and with 12 against 10 it is △ rather than ×.
                    HJERRW(285, OUTCNT) = If(RS("tb1_J1202") + 0 <= RS("tb1_J1212") + 0, "○", "△")

                    HJERRW(46, OUTCNT) = "EJ63141" '260518
                    HJERRW(126, OUTCNT) = Val(RS("tb1_J1207") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(RS("tb1_J1217") + 0).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(RS("tb1_J1207") + 0 <= RS("tb1_J1217") + 0, "○", "△")

                    HJERRW(47, OUTCNT) = "EJ63142" '260518
                    ' The DIV=02 J2202 in slot 25 is added before the limit test, so 10 + 5
                    ' against J2212=20 gives ○. Both the shown value and the test use the combined
                    ' figure.
                    HJERRW(127, OUTCNT) = Val(RS("tb1_J2202") + 項目(25) + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(RS("tb1_J2212") + 0).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(RS("tb1_J2202") + 項目(25) + 0 <= RS("tb1_J2212") + 0, "○", "△")

                    HJERRW(48, OUTCNT) = "EJ63143" '260518
                    ' Same combined limit check for J2207 plus the DIV=02 J2207 in slot 27.
                    HJERRW(128, OUTCNT) = Val(RS("tb1_J2207") + 項目(27) + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(RS("tb1_J2217") + 0).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(RS("tb1_J2207") + 項目(27) + 0 <= RS("tb1_J2217") + 0, "○", "△")

                    HJERRW(49, OUTCNT) = "EJ63144" '260518
                    ' The tb2 limit checks compare the companion table's own columns, with no
                    ' DIV=02 addition.
                    HJERRW(129, OUTCNT) = Val(RS("tb2_J3202") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(RS("tb2_J3212") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(RS("tb2_J3202") + 0 <= RS("tb2_J3212") + 0, "○", "△")

                    HJERRW(50, OUTCNT) = "EJ63145" '260518
                    HJERRW(130, OUTCNT) = Val(RS("tb2_J3207") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(RS("tb2_J3217") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(RS("tb2_J3207") + 0 <= RS("tb2_J3217") + 0, "○", "△")

                    HJERRW(51, OUTCNT) = "EJ63146" '260518
                    HJERRW(131, OUTCNT) = Val(RS("tb2_J4202") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(RS("tb2_J4212") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(RS("tb2_J4202") + 0 <= RS("tb2_J4212") + 0, "○", "△")

                    HJERRW(52, OUTCNT) = "EJ63147" '260518
                    HJERRW(132, OUTCNT) = Val(RS("tb2_J4207") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(RS("tb2_J4217") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(RS("tb2_J4207") + 0 <= RS("tb2_J4217") + 0, "○", "△")

                    '定員管理有無（集計対象） （0,3,5,8,10,13,15,18,20,23）の場合
                    HJERRW(53, OUTCNT) = "EJ63148" '260518
                    HJERRW(133, OUTCNT) = Val(RS("tb1_J0019") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = ""
                    ' J0019 passes only for one of the ten listed values. Any other value, for
                    ' example 4, gives ×. The comparison column is left empty.
                    HJERRW(293, OUTCNT) = If(RS("tb1_J0019") + 0 = 0 Or RS("tb1_J0019") + 0 = 3 Or RS("tb1_J0019") + 0 = 5 Or RS("tb1_J0019") + 0 = 8 Or RS("tb1_J0019") + 0 = 10 Or RS("tb1_J0019") + 0 = 13 Or RS("tb1_J0019") + 0 = 15 Or RS("tb1_J0019") + 0 = 18 Or RS("tb1_J0019") + 0 = 20 Or RS("tb1_J0019") + 0 = 23, "○", "×")

                    '定員管理有無（集計対象） （1,2,3）の場合
                    HJERRW(54, OUTCNT) = "EJ63149" '260518
                    HJERRW(134, OUTCNT) = Val(RS("tb1_J0020") + 0).ToString("#,0")
                    HJERRW(214, OUTCNT) = ""
                    ' J0020 must be 1, 2 or 3, so 0 gives ×.
                    HJERRW(294, OUTCNT) = If(RS("tb1_J0020") + 0 = 1 Or RS("tb1_J0020") + 0 = 2 Or RS("tb1_J0020") + 0 = 3, "○", "×")

                    '定員管理有重複（集計対象） の場合
                    HJERRW(55, OUTCNT) = If(RS("tb1_J0020") + 0 = 1, "EJ63150", "") '260518
                    HJERRW(135, OUTCNT) = Val(RS("tb1_J0019") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(RS("tb1_J0019") + 0 = 0, "○", "×")

                    '本年度（取組計画・進捗）例：認知症専門ケアの「認知症のニーズに対応した優先入所の実施」の「有」を選択した事業所が２以上ある場合
                    HJERRW(56, OUTCNT) = If(RS("tb1_J0020") + 0 = 2, "EJ63151", "") '260518
                    HJERRW(136, OUTCNT) = Val(RS("tb1_J0019") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = ""
                    HJERRW(296, OUTCNT) = If(RS("tb1_J0019") + 0 = 0 Or RS("tb1_J0019") + 0 = 3 Or RS("tb1_J0019") + 0 = 5 Or RS("tb1_J0019") + 0 = 8, "○", "×")

                    ' The remaining four-column item groups resume the pattern layout at blocks
                    ' 51–56, codes EJ63152 to EJ63157.
                    HJERRW(57, OUTCNT) = If(RS("tb1_J204006") = "", "", "EJ63152")
                    HJERRW(137, OUTCNT) = RS("tb1_J204006")
                    HJERRW(217, OUTCNT) = ""
                    HJERRW(297, OUTCNT) = If(RS("tb1_J204206") <> 0 Or RS("tb1_J204706") <> 0 Or RS("tb1_J204806") <> 0, "○", "△")
                    HJERRW(58, OUTCNT) = If(RS("tb1_J204007") = "", "", "EJ63153")
                    HJERRW(138, OUTCNT) = RS("tb1_J204007")
                    HJERRW(218, OUTCNT) = ""
                    HJERRW(298, OUTCNT) = If(RS("tb1_J204207") <> 0 Or RS("tb1_J204707") <> 0 Or RS("tb1_J204807") <> 0, "○", "△")
                    HJERRW(59, OUTCNT) = If(RS("tb2_J304006") = "", "", "EJ63154")
                    HJERRW(139, OUTCNT) = RS("tb2_J304006")
                    HJERRW(219, OUTCNT) = ""
                    HJERRW(299, OUTCNT) = If(RS("tb2_J304206") <> 0 Or RS("tb2_J304706") <> 0 Or RS("tb2_J304806") <> 0, "○", "△")
                    HJERRW(60, OUTCNT) = If(RS("tb2_J304007") = "", "", "EJ63155")
                    HJERRW(140, OUTCNT) = RS("tb2_J304007")
                    HJERRW(220, OUTCNT) = ""
                    HJERRW(300, OUTCNT) = If(RS("tb2_J304207") <> 0 Or RS("tb2_J304707") <> 0 Or RS("tb2_J304807") <> 0, "○", "△")
                    HJERRW(61, OUTCNT) = If(RS("tb2_J404006") = "", "", "EJ63156")
                    HJERRW(141, OUTCNT) = RS("tb2_J404006")
                    HJERRW(221, OUTCNT) = ""
                    HJERRW(301, OUTCNT) = If(RS("tb2_J404206") <> 0 Or RS("tb2_J404706") <> 0 Or RS("tb2_J404806") <> 0, "○", "△")
                    HJERRW(62, OUTCNT) = If(RS("tb2_J404007") = "", "", "EJ63157")
                    HJERRW(142, OUTCNT) = RS("tb2_J404007")
                    HJERRW(222, OUTCNT) = ""
                    HJERRW(302, OUTCNT) = If(RS("tb2_J404207") <> 0 Or RS("tb2_J404707") <> 0 Or RS("tb2_J404807") <> 0, "○", "△")
                    '本年度介護保険サービス利用に頼らない介護予防の取組を実施している（又は実施予定）
                    HJERRW(63, OUTCNT) = If(RS("tb1_J1205") + RS("tb1_J2205") + RS("tb2_J3205") + RS("tb2_J4205") + 項目(24) + 0 > 0 And RS("tb1_J0024") <> 0, "EJ63158", "") '260518
                    HJERRW(143, OUTCNT) = Val(n_04).ToString("#,0.00000000")
                    HJERRW(223, OUTCNT) = Val(0.01).ToString("#,0.00000000")
                    ' Same strict 0.01 threshold as the other two ratio checks.
                    HJERRW(303, OUTCNT) = If(n_04 > 0.01, "○", "×") '260518
                    '要支援＿春夏冬
                    HJERRW(64, OUTCNT) = "EJ63159" '260518
                    ' Further limit checks, marked △ when the first value exceeds the second.
                    HJERRW(144, OUTCNT) = Val(RS("tb1_J1208") + 0).ToString("#,0")
                    HJERRW(224, OUTCNT) = Val(RS("tb1_J1218") + 0).ToString("#,0")
                    HJERRW(304, OUTCNT) = If(RS("tb1_J1208") + 0 <= RS("tb1_J1218") + 0, "○", "△") '260518
                    '要支援1＿春夏冬
                    HJERRW(65, OUTCNT) = "EJ63160" '260518
                    ' Slot 29, the DIV=02 J2208, is added to the main row's J2208 before comparing
                    ' against J2218.
                    HJERRW(145, OUTCNT) = Val(RS("tb1_J2208") + 項目(29) + 0).ToString("#,0")
                    HJERRW(225, OUTCNT) = Val(RS("tb1_J2218") + 0).ToString("#,0")
                    HJERRW(305, OUTCNT) = If(RS("tb1_J2208") + 項目(29) + 0 <= RS("tb1_J2218") + 0, "○", "△") '260518
                    '要支援2＿春夏冬
                    HJERRW(66, OUTCNT) = "EJ63161" '260518
                    HJERRW(146, OUTCNT) = Val(RS("tb2_J3208") + 0).ToString("#,0")
                    HJERRW(226, OUTCNT) = Val(RS("tb2_J3218") + 0).ToString("#,0")
                    HJERRW(306, OUTCNT) = If(RS("tb2_J3208") + 0 <= RS("tb2_J3218") + 0, "○", "△") '260518
                    '要支援3＿春夏冬
                    HJERRW(67, OUTCNT) = "EJ63162" '260518
                    HJERRW(147, OUTCNT) = Val(RS("tb2_J4208") + 0).ToString("#,0")
                    HJERRW(227, OUTCNT) = Val(RS("tb2_J4218") + 0).ToString("#,0")
                    HJERRW(307, OUTCNT) = If(RS("tb2_J4208") + 0 <= RS("tb2_J4218") + 0, "○", "△") '260518

                    ' The last two pattern blocks, 62 and 63, write up to column 309, well inside
                    ' the fixed first bound of 400.
                    HJERRW(68, OUTCNT) = If(RS("tb1_J204008") = "", "", "EJ63163")
                    HJERRW(148, OUTCNT) = RS("tb1_J204008")
                    HJERRW(228, OUTCNT) = ""
                    HJERRW(308, OUTCNT) = If(RS("tb1_J204208") <> 0 Or RS("tb1_J204708") <> 0 Or RS("tb1_J204808") <> 0, "○", "△")
                    HJERRW(69, OUTCNT) = If(RS("tb1_J204009") = "", "", "EJ63164")
                    HJERRW(149, OUTCNT) = RS("tb1_J204009")
                    HJERRW(229, OUTCNT) = ""
                    HJERRW(309, OUTCNT) = If(RS("tb1_J204209") <> 0 Or RS("tb1_J204709") <> 0 Or RS("tb1_J204809") <> 0, "○", "△")

                Loop
            End If
            ' Setting RS to Nothing after disposing stops the Finally block from disposing it a
            ' second time on the normal path.
            RS.Dispose()
            RS = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers see which check failed.
            Throw New Exception("J06031CHK " & ex.Message, ex)
        Finally
            'データテーブルを閉じる
            If Not RS Is Nothing Then
                ' Reached with a live reader only when an exception left the Try before the normal
                ' dispose.
                RS.Dispose()
            End If
        End Try

        ' Reached only when every row was processed without an exception.
        J06031CHK = True
        Exit Function
    End Function

#End Region

End Class
