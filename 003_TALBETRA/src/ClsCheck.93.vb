' Checks the form 9 (part 3) values stored in JISY10 against values held in six related tables,
' and appends one result column per matching row to the shared HJERRW array. J09003CHK builds a
' single SQL query for year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, runs it through dbj.ExecuteSql2
' and reads the rows in order. For each row it collects 18 values from the joined tables and sets
' them against 18 JISY10 columns. It then writes the check codes, both values as text and a ○/×
' mark. OUTCNT and HJERRW are shared with the rest of the class, so columns from earlier calls
' stay in place and new ones are appended after them.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web
Imports System.Web.HttpServerUtility
Imports System.Data.Odbc


Partial Public Class ClsCheck

    'グループ本県番号用
    'グループ保険者番号用

    '　概要：全保険者チェック
    '     ：様式第９（その３）国保組合特別負担金（調整対象額）算定表
    '　説明：被保険者数
    Public Function J09003CHK(ByVal g選択 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can still reach and dispose the
        ' reader after an exception.
        Dim rsj As OdbcDataReader = Nothing

        Dim strSQLj As String
        Dim ii As Integer

        ' Each Decimal below holds the calculated value for one check. Their names do not follow
        ' the column order, so nAddSeki comes from wVal(1) and is compared with J0211, and nAdd9
        ' comes from wVal(6) and is compared with J0411.
        Dim nAdd As Decimal
        Dim nAddSeki As Decimal
        Dim nAdd9 As Decimal
        Dim nAddHihokenja As Decimal
        Dim nAddHihokenjaSeki As Decimal
        Dim nAddHihokenjaSeki9 As Decimal

        Dim nAddRoujin As Decimal
        Dim nAddRoujinSeki As Decimal
        Dim nAddRoujin9 As Decimal
        Dim nAddRoujinHihoSeki9 As Decimal

        Dim nAdd10 As Decimal
        Dim nAdd11 As Decimal
        Dim nAddHihokenja10 As Decimal
        Dim nAddHihokenja11 As Decimal

        Dim nAddR10 As Decimal
        Dim nAddR11 As Decimal
        Dim nAddRoujinHihoken10 As Decimal
        Dim nAddRoujinHihoken11 As Decimal


        ' Every selected column gets an alias with its table prefix. Without it, tb4 to tb7 would
        ' all return J0193 and J0192 under the same names, and the reader could not tell them
        ' apart.
        strSQLj = ""
        strSQLj = "SELECT "
        strSQLj = strSQLj & " tb1.NENDO As tb1_NENDO"
        strSQLj = strSQLj & ", tb1.TUKI As tb1_TUKI"
        strSQLj = strSQLj & ", tb1.TCD As tb1_TCD"
        strSQLj = strSQLj & ", tb1.HCD As tb1_HCD"
        strSQLj = strSQLj & ", tb1.J0111 As tb1_J0111"
        strSQLj = strSQLj & ", tb1.J0121 As tb1_J0121"
        strSQLj = strSQLj & ", tb1.J0132 As tb1_J0132"
        strSQLj = strSQLj & ", tb1.J0133 As tb1_J0133"
        strSQLj = strSQLj & ", tb1.J0211 As tb1_J0211"
        strSQLj = strSQLj & ", tb1.J0221 As tb1_J0221"
        strSQLj = strSQLj & ", tb1.J0232 As tb1_J0232"
        strSQLj = strSQLj & ", tb1.J0233 As tb1_J0233"
        strSQLj = strSQLj & ", tb1.J0311 As tb1_J0311"
        strSQLj = strSQLj & ", tb1.J0321 As tb1_J0321"
        strSQLj = strSQLj & ", tb1.J0332 As tb1_J0332"
        strSQLj = strSQLj & ", tb1.J0333 As tb1_J0333"
        strSQLj = strSQLj & ", tb1.J0411 As tb1_J0411"
        strSQLj = strSQLj & ", tb1.J0421 As tb1_J0421"
        strSQLj = strSQLj & ", tb1.J0432 As tb1_J0432"
        strSQLj = strSQLj & ", tb1.J0433 As tb1_J0433"
        strSQLj = strSQLj & ", tb1.J0511 As tb1_J0511"
        strSQLj = strSQLj & ", tb1.J0521 As tb1_J0521"
        strSQLj = strSQLj & ", tb2.J1215 As tb2_J1215"
        strSQLj = strSQLj & ", tb2.J2215 As tb2_J2215"
        strSQLj = strSQLj & ", tb3.J1191 As tb3_J1191"
        strSQLj = strSQLj & ", tb3.J2191 As tb3_J2191"
        strSQLj = strSQLj & ", tb3.J3215 As tb3_J3215"
        strSQLj = strSQLj & ", tb3.J3191 As tb3_J3191"
        strSQLj = strSQLj & ", tb3.J4215 As tb3_J4215"
        strSQLj = strSQLj & ", tb3.J4191 As tb3_J4191"
        strSQLj = strSQLj & ", tb3.J5215 As tb3_J5215"
        strSQLj = strSQLj & ", tb3.J5191 As tb3_J5191"
        strSQLj = strSQLj & ", tb4.J0193 As tb4_J0193"
        strSQLj = strSQLj & ", tb4.J0192 As tb4_J0192"
        strSQLj = strSQLj & ", tb5.J0193 As tb5_J0193"
        strSQLj = strSQLj & ", tb5.J0192 As tb5_J0192"
        strSQLj = strSQLj & ", tb6.J0193 As tb6_J0193"
        strSQLj = strSQLj & ", tb6.J0192 As tb6_J0192"
        strSQLj = strSQLj & ", tb7.J0193 As tb7_J0193"
        strSQLj = strSQLj & ", tb7.J0192 As tb7_J0192"

        ' JISY10 drives the result, so there is one row per tb1 row. If a joined table has several
        ' rows for the same key, the tb1 row comes back once per combination and gets that many
        ' columns in HJERRW.
        strSQLj = strSQLj & " FROM JISY10 As tb1 "

        ' LEFT JOIN keeps the tb1 row when a sub-form has no matching row. Its columns then come
        ' back NULL, leave the wVal entry at "0", and the calculated value becomes 0.
        strSQLj = strSQLj & " LEFT JOIN JISY07001 As tb2"
        ' tb2 and tb3 also have to match DIV=02, while tb4 to tb7 are joined on year, TCD and HCD
        ' only.
        strSQLj = strSQLj & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=02)"
        strSQLj = strSQLj & " LEFT JOIN JISY07002 As tb3"
        strSQLj = strSQLj & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=02)"
        strSQLj = strSQLj & " LEFT JOIN JISY092 As tb4"
        strSQLj = strSQLj & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        strSQLj = strSQLj & " LEFT JOIN JISY0922 As tb5"
        strSQLj = strSQLj & " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        strSQLj = strSQLj & " LEFT JOIN JISY0932 As tb6"
        strSQLj = strSQLj & " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        strSQLj = strSQLj & " LEFT JOIN JISY093 As tb7"
        strSQLj = strSQLj & " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"

        strSQLj = strSQLj & " where"
        ' The year is placed in quotes as text, while TCD and HCD go into the SQL text unquoted as
        ' numbers.
        strSQLj = strSQLj & " tb1.NENDO='" & gﾈﾝﾄﾞ & "'"
        strSQLj = strSQLj & " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The outer parentheses keep both HCD branches together, so the range and DIV conditions
        ' after them apply to whichever branch matched.
        strSQLj = strSQLj & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' With g選択 = 0 only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked. With 1, every insurer whose
        ' 保険者マスタ SEL is 1 is checked. Any other value matches no rows. AND binds tighter than OR,
        ' so each branch pairs one condition with one value of g選択.
        strSQLj = strSQLj & " AND " & g選択 & "=0"
        ' The subquery looks up the SEL flag in 保険者マスタ for the same TCD and HCD as the current tb1
        ' row.
        strSQLj = strSQLj & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1"
        strSQLj = strSQLj & " AND " & g選択 & "=1))"
        ' Inclusive range, so HCD 1 and 299 are both checked.
        strSQLj = strSQLj & " AND tb1.HCD between 001 AND 299"
        ' Only JISY10 rows with DIV 02 are checked, matching the DIV filter on tb2 and tb3.
        strSQLj = strSQLj & " AND tb1.DIV=02 "


        ' The result stays False until every row has been processed.
        J09003CHK = False

        Try
            ' ExecuteSql2 returns an OdbcDataReader that this method owns and must dispose.
            rsj = dbj.ExecuteSql2(strSQLj)

            If rsj.HasRows = True Then

                ' The loop runs while Read returns True and handles one joined row per pass.
                Do Until rsj.Read <> True

                    Dim wW年度 As Date = rsj("tb1_NENDO")

                    '計

                    Dim wVal(18) As String
                    ' Default of "0" makes Val give 0 for any column that is NULL.
                    For ii = 0 To 18
                        wVal(ii) = "0"
                    Next

                    If rsj.HasRows = True Then

                        ' tb2 supplies slots 0 and 1, tb3 supplies 2 to 9, and tb4 to tb7 supply
                        ' two slots each (10 to 17). That makes 18 values in all.
                        If IsDBNull(rsj("tb2_J1215")) = False Then wVal(0) = rsj("tb2_J1215")
                        If IsDBNull(rsj("tb2_J2215")) = False Then wVal(1) = rsj("tb2_J2215")

                        If IsDBNull(rsj("tb3_J1191")) = False Then wVal(2) = rsj("tb3_J1191")
                        If IsDBNull(rsj("tb3_J2191")) = False Then wVal(3) = rsj("tb3_J2191")
                        If IsDBNull(rsj("tb3_J3215")) = False Then wVal(4) = rsj("tb3_J3215")
                        If IsDBNull(rsj("tb3_J3191")) = False Then wVal(5) = rsj("tb3_J3191")
                        If IsDBNull(rsj("tb3_J4215")) = False Then wVal(6) = rsj("tb3_J4215")
                        If IsDBNull(rsj("tb3_J4191")) = False Then wVal(7) = rsj("tb3_J4191")
                        If IsDBNull(rsj("tb3_J5215")) = False Then wVal(8) = rsj("tb3_J5215")
                        If IsDBNull(rsj("tb3_J5191")) = False Then wVal(9) = rsj("tb3_J5191")

                        If IsDBNull(rsj("tb4_J0193")) = False Then wVal(10) = rsj("tb4_J0193")
                        If IsDBNull(rsj("tb4_J0192")) = False Then wVal(11) = rsj("tb4_J0192")
                        If IsDBNull(rsj("tb5_J0193")) = False Then wVal(12) = rsj("tb5_J0193")
                        If IsDBNull(rsj("tb5_J0192")) = False Then wVal(13) = rsj("tb5_J0192")
                        If IsDBNull(rsj("tb6_J0193")) = False Then wVal(14) = rsj("tb6_J0193")
                        If IsDBNull(rsj("tb6_J0192")) = False Then wVal(15) = rsj("tb6_J0192")
                        If IsDBNull(rsj("tb7_J0193")) = False Then wVal(16) = rsj("tb7_J0193")
                        If IsDBNull(rsj("tb7_J0192")) = False Then wVal(17) = rsj("tb7_J0192")

                    End If

                    ' Each group feeds one block of checks below, e.g. wVal(0) from tb2.J1215 is
                    ' compared with tb1.J0111 (EJ09305), and wVal(10) from tb4.J0193 with
                    ' tb1.J0132 (EJ09307).
                    nAdd = Val(wVal(0))
                    ' Val reads only the leading numeric part of the text, so "12abc" gives 12.
                    ' Its Double result is converted to Decimal here because Option Strict is Off.
                    nAddHihokenja = Val(wVal(2))
                    nAdd10 = Val(wVal(10))
                    nAdd11 = Val(wVal(11))

                    nAddSeki = Val(wVal(1))
                    nAddHihokenjaSeki = Val(wVal(3))
                    nAddR10 = Val(wVal(12))
                    nAddR11 = Val(wVal(13))

                    nAddRoujin = Val(wVal(4))
                    nAddRoujinSeki = Val(wVal(5))
                    nAddRoujinHihoken10 = Val(wVal(14))
                    nAddRoujinHihoken11 = Val(wVal(15))

                    nAdd9 = Val(wVal(6))
                    nAddHihokenjaSeki9 = Val(wVal(7))
                    nAddHihokenja10 = Val(wVal(16))
                    nAddHihokenja11 = Val(wVal(17))

                    nAddRoujin9 = Val(wVal(8))
                    nAddRoujinHihoSeki9 = Val(wVal(9))

                    ' OUTCNT is incremented before it is used. With OUTCNT at 0 on entry, the
                    ' first row goes to index 1, and this method never writes index 0 of the
                    ' second dimension.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may only resize the last dimension, which is why insurers run
                    ' along the second index and the first stays fixed at 0 to 400.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Rows 0 to 3 hold the key fields. When the month is NULL, row 1 gets an empty
                    ' string.
                    HJERRW(0, OUTCNT) = rsj("tb1_NENDO")
                    If IsDBNull(rsj("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = rsj("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rsj("tb1_TCD")
                    HJERRW(3, OUTCNT) = rsj("tb1_HCD")
                    ' Row 4 holds the fixed value 753 and row 5 holds the form name, the same for
                    ' every column this method writes.
                    HJERRW(4, OUTCNT) = 753
                    HJERRW(5, OUTCNT) = "様式第９（その３）"
                    ' For check k (0 to 17), row 6+k holds the code, 86+k the stored value, 166+k
                    ' the calculated value and 246+k the mark. So EJ09305 uses rows 6, 86, 166 and
                    ' 246, and EJ09322 uses 23, 103, 183 and 263. This first block sets J0111,
                    ' J0121, J0132 and J0133 against wVal 0, 2, 10 and 11.
                    HJERRW(6, OUTCNT) = "EJ09305"
                    ' Adding 0 turns the late-bound column value into a number before Val, the
                    ' format and the comparison.
                    HJERRW(86, OUTCNT) = Val(rsj("tb1_J0111") + 0).ToString("#,0")
                    ' "#,0" rounds to a whole number and adds group separators, so 1234567.6 is
                    ' shown as "1,234,568".
                    HJERRW(166, OUTCNT) = Val(nAdd).ToString("#,0")
                    ' The mark compares the stored and calculated values exactly, with "○" for
                    ' equal and "×" for different.
                    HJERRW(246, OUTCNT) = If(rsj("tb1_J0111") + 0 = nAdd, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ09306"
                    HJERRW(87, OUTCNT) = Val(rsj("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(nAddHihokenja).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(rsj("tb1_J0121") + 0 = nAddHihokenja, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ09307"
                    ' Ratio fields show 8 decimals, but the mark compares the full values. So
                    ' 0.123456781 against 0.123456784 shows the same text in both columns and
                    ' still gets "×".
                    HJERRW(88, OUTCNT) = Val(rsj("tb1_J0132") + 0).ToString("0.00000000")
                    HJERRW(168, OUTCNT) = Val(nAdd10).ToString("0.00000000")
                    HJERRW(248, OUTCNT) = If(rsj("tb1_J0132") + 0 = nAdd10, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ09308"
                    ' The whole-number format can hide a difference that the mark still catches:
                    ' 10.4 against 10 shows "10" in both columns and gets "×".
                    HJERRW(89, OUTCNT) = Val(rsj("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(nAdd11).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(rsj("tb1_J0133") + 0 = nAdd11, "○", "×")
                    ' The second block sets J0211, J0221, J0232 and J0233 against wVal 1, 3, 12
                    ' and 13.
                    HJERRW(10, OUTCNT) = "EJ09309"
                    HJERRW(90, OUTCNT) = Val(rsj("tb1_J0211") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(nAddSeki).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(rsj("tb1_J0211") + 0 = nAddSeki, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ09310"
                    HJERRW(91, OUTCNT) = Val(rsj("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(nAddHihokenjaSeki).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(rsj("tb1_J0221") + 0 = nAddHihokenjaSeki, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ09311"
                    HJERRW(92, OUTCNT) = Val(rsj("tb1_J0232") + 0).ToString("0.00000000")
                    HJERRW(172, OUTCNT) = Val(nAddR10).ToString("0.00000000")
                    HJERRW(252, OUTCNT) = If(rsj("tb1_J0232") + 0 = nAddR10, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ09312"
                    HJERRW(93, OUTCNT) = Val(rsj("tb1_J0233") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(nAddR11).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(rsj("tb1_J0233") + 0 = nAddR11, "○", "×")
                    ' The third block sets J0311, J0321, J0332 and J0333 against wVal 4, 5, 14 and
                    ' 15.
                    HJERRW(14, OUTCNT) = "EJ09313"
                    HJERRW(94, OUTCNT) = Val(rsj("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(nAddRoujin).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(rsj("tb1_J0311") + 0 = nAddRoujin, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ09314"
                    HJERRW(95, OUTCNT) = Val(rsj("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(nAddRoujinSeki).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(rsj("tb1_J0321") + 0 = nAddRoujinSeki, "○", "×")
                    HJERRW(16, OUTCNT) = "EJ09315"
                    HJERRW(96, OUTCNT) = Val(rsj("tb1_J0332") + 0).ToString("0.00000000")
                    HJERRW(176, OUTCNT) = Val(nAddRoujinHihoken10).ToString("0.00000000")
                    HJERRW(256, OUTCNT) = If(rsj("tb1_J0332") + 0 = nAddRoujinHihoken10, "○", "×")
                    HJERRW(17, OUTCNT) = "EJ09316"
                    HJERRW(97, OUTCNT) = Val(rsj("tb1_J0333") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(nAddRoujinHihoken11).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(rsj("tb1_J0333") + 0 = nAddRoujinHihoken11, "○", "×")
                    ' The fourth block sets J0411, J0421, J0432 and J0433 against wVal 6, 7, 16
                    ' and 17.
                    HJERRW(18, OUTCNT) = "EJ09317"
                    HJERRW(98, OUTCNT) = Val(rsj("tb1_J0411") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(nAdd9).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(rsj("tb1_J0411") + 0 = nAdd9, "○", "×")
                    HJERRW(19, OUTCNT) = "EJ09318"
                    HJERRW(99, OUTCNT) = Val(rsj("tb1_J0421") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(nAddHihokenjaSeki9).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(rsj("tb1_J0421") + 0 = nAddHihokenjaSeki9, "○", "×")
                    HJERRW(20, OUTCNT) = "EJ09319"
                    HJERRW(100, OUTCNT) = Val(rsj("tb1_J0432") + 0).ToString("0.00000000")
                    HJERRW(180, OUTCNT) = Val(nAddHihokenja10).ToString("0.00000000")
                    HJERRW(260, OUTCNT) = If(rsj("tb1_J0432") + 0 = nAddHihokenja10, "○", "×")
                    HJERRW(21, OUTCNT) = "EJ09320"
                    HJERRW(101, OUTCNT) = Val(rsj("tb1_J0433") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(nAddHihokenja11).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(rsj("tb1_J0433") + 0 = nAddHihokenja11, "○", "×")
                    ' The last block has only two checks, J0511 and J0521 against wVal 8 and 9. It
                    ' ends the fixed range of code rows at 23 and mark rows at 263.
                    HJERRW(22, OUTCNT) = "EJ09321"
                    HJERRW(102, OUTCNT) = Val(rsj("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(nAddRoujin9).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(rsj("tb1_J0511") + 0 = nAddRoujin9, "○", "×")
                    HJERRW(23, OUTCNT) = "EJ09322"
                    HJERRW(103, OUTCNT) = Val(rsj("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(nAddRoujinHihoSeki9).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(rsj("tb1_J0521") + 0 = nAddRoujinHihoSeki9, "○", "×")
                Loop

            End If

            ' Cleared after disposing so the Finally block does not dispose the reader a second
            ' time.
            rsj.Dispose()
            rsj = Nothing


        Catch ex As Exception
            ' Errors are rethrown with the method name in front and the original as inner
            ' exception, so the caller sees an exception instead of False.
            Throw New Exception("J09003CHK " + ex.Message, ex)
        Finally

            ' Runs on both success and exception. The reader is disposed here only when an error
            ' left it open, because the normal path has already set it to Nothing.
            If rsj Is Nothing = False Then
                rsj.Dispose()
            End If

        End Try

        ' Reached only when the query and every row succeed. With no matching rows nothing is
        ' appended and the result is still True.
        J09003CHK = True

    End Function

End Class
