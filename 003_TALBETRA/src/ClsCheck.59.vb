' Builds rows of a check table for one NENDO and TCD by reading JISY08A and comparing its figures
' with five schedule tables and with each other. The function assembles a SELECT that LEFT JOINs
' the schedules to JISY08A on NENDO, TCD and HCD, runs it through dbJ.ExecuteSql2, and reads the
' result one row at a time. For each reader row it copies the nullable schedule values into a
' string buffer and converts them to Decimal. It then writes a header, check IDs, reported values,
' compared values and marks into the shared array HJERRW, growing the array by one row and
' advancing the shared counter OUTCNT. The globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be
' set before the call. Option Strict Off lets reader values, which arrive as Object, be added and
' compared through late binding without casts.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports TALBETRA.CmnModule

Partial Public Class ClsCheck
    '************************************************************************************************
    '　処理概要　：　チェック表作成
    '　引数　　　：　
    '     引数１　：　Integer              (I)   保険者選択フラグ(0:選択なし、1:選択あり)
    '　戻り値　　：  True:成功、False：失敗
    '************************************************************************************************
    Function J07032CHK(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try block so that the Finally block can see it. If the query call
        ' throws before a reader is assigned, the variable is still Nothing and the Finally test
        ' skips disposal.
        Dim A As OdbcDataReader = Nothing
        ' The statement is built by repeated concatenation, one column per line, so adding or
        ' dropping a column takes a single line here plus its use below. Every column gets an
        ' alias that starts with its table alias. This matters because tb1 and tb2 each supply a
        ' J0151 column, and the reader looks columns up by alias.
        Dim SELECTSQL = ""

        ' The key columns come first. NENDO, TCD and HCD are copied into the header of every
        ' output row, and TUKI is copied when it is not NULL.
        SELECTSQL = "SELECT "
        SELECTSQL = SELECTSQL & " tb1.NENDO As tb1_NENDO"
        SELECTSQL = SELECTSQL & ", tb1.TUKI As tb1_TUKI"
        SELECTSQL = SELECTSQL & ", tb1.TCD As tb1_TCD"
        SELECTSQL = SELECTSQL & ", tb1.HCD As tb1_HCD"

        ' Each tb1 alias below is read by name further down. OdbcDataReader throws
        ' IndexOutOfRangeException for a name that is not in the result. Removing a column here
        ' without removing its use therefore makes the whole run fail through the Catch block.
        SELECTSQL = SELECTSQL & ", tb1.J0001 As tb1_J0001"
        SELECTSQL = SELECTSQL & ", tb1.J0011 As tb1_J0011"
        SELECTSQL = SELECTSQL & ", tb1.J0012 As tb1_J0012"
        ' The third columns of the pairs, J0013 to J0053 and J0133 to J0173, feed the sign checks,
        ' which require zero or more. J0023 and J0043 are also used in equality checks against
        ' tb2.
        SELECTSQL = SELECTSQL & ", tb1.J0013 As tb1_J0013"
        ' The seventh columns, J0017 to J0057 and J0137 to J0177, feed two groups of checks. One
        ' group is the at-least checks, where the first column of a pair must not fall below its
        ' seventh. The other is the nine-term totals of EJ73261 and EJ73262.
        SELECTSQL = SELECTSQL & ", tb1.J0017 As tb1_J0017"
        SELECTSQL = SELECTSQL & ", tb1.J0021 As tb1_J0021"
        SELECTSQL = SELECTSQL & ", tb1.J0022 As tb1_J0022"
        SELECTSQL = SELECTSQL & ", tb1.J0023 As tb1_J0023"
        SELECTSQL = SELECTSQL & ", tb1.J0025 As tb1_J0025"
        SELECTSQL = SELECTSQL & ", tb1.J0026 As tb1_J0026"
        SELECTSQL = SELECTSQL & ", tb1.J0027 As tb1_J0027"
        SELECTSQL = SELECTSQL & ", tb1.J0028 As tb1_J0028"
        SELECTSQL = SELECTSQL & ", tb1.J0029 As tb1_J0029"
        SELECTSQL = SELECTSQL & ", tb1.J0031 As tb1_J0031"
        SELECTSQL = SELECTSQL & ", tb1.J0032 As tb1_J0032"
        SELECTSQL = SELECTSQL & ", tb1.J0033 As tb1_J0033"
        SELECTSQL = SELECTSQL & ", tb1.J0037 As tb1_J0037"
        SELECTSQL = SELECTSQL & ", tb1.J0041 As tb1_J0041"
        SELECTSQL = SELECTSQL & ", tb1.J0042 As tb1_J0042"
        SELECTSQL = SELECTSQL & ", tb1.J0043 As tb1_J0043"
        SELECTSQL = SELECTSQL & ", tb1.J0045 As tb1_J0045"
        SELECTSQL = SELECTSQL & ", tb1.J0046 As tb1_J0046"
        SELECTSQL = SELECTSQL & ", tb1.J0047 As tb1_J0047"
        SELECTSQL = SELECTSQL & ", tb1.J0048 As tb1_J0048"
        SELECTSQL = SELECTSQL & ", tb1.J0049 As tb1_J0049"
        SELECTSQL = SELECTSQL & ", tb1.J0051 As tb1_J0051"
        SELECTSQL = SELECTSQL & ", tb1.J0052 As tb1_J0052"
        SELECTSQL = SELECTSQL & ", tb1.J0053 As tb1_J0053"
        SELECTSQL = SELECTSQL & ", tb1.J0057 As tb1_J0057"
        SELECTSQL = SELECTSQL & ", tb1.J0061 As tb1_J0061"
        SELECTSQL = SELECTSQL & ", tb1.J0062 As tb1_J0062"
        ' J0071 to J0112 feed the pairwise checks EJ73244 to EJ73248, where the first column of
        ' each pair must be strictly greater than the second. Several of them are also compared
        ' with tb2 values, and the second columns are summed for EJ73263 and EJ73264.
        SELECTSQL = SELECTSQL & ", tb1.J0071 As tb1_J0071"
        SELECTSQL = SELECTSQL & ", tb1.J0072 As tb1_J0072"
        SELECTSQL = SELECTSQL & ", tb1.J0081 As tb1_J0081"
        SELECTSQL = SELECTSQL & ", tb1.J0082 As tb1_J0082"
        SELECTSQL = SELECTSQL & ", tb1.J0083 As tb1_J0083"
        SELECTSQL = SELECTSQL & ", tb1.J0085 As tb1_J0085"
        SELECTSQL = SELECTSQL & ", tb1.J0086 As tb1_J0086"
        SELECTSQL = SELECTSQL & ", tb1.J0088 As tb1_J0088"
        SELECTSQL = SELECTSQL & ", tb1.J0089 As tb1_J0089"
        SELECTSQL = SELECTSQL & ", tb1.J0091 As tb1_J0091"
        SELECTSQL = SELECTSQL & ", tb1.J0092 As tb1_J0092"
        SELECTSQL = SELECTSQL & ", tb1.J0101 As tb1_J0101"
        SELECTSQL = SELECTSQL & ", tb1.J0102 As tb1_J0102"
        SELECTSQL = SELECTSQL & ", tb1.J0103 As tb1_J0103"
        SELECTSQL = SELECTSQL & ", tb1.J0105 As tb1_J0105"
        SELECTSQL = SELECTSQL & ", tb1.J0106 As tb1_J0106"
        SELECTSQL = SELECTSQL & ", tb1.J0108 As tb1_J0108"
        SELECTSQL = SELECTSQL & ", tb1.J0109 As tb1_J0109"
        SELECTSQL = SELECTSQL & ", tb1.J0111 As tb1_J0111"
        SELECTSQL = SELECTSQL & ", tb1.J0112 As tb1_J0112"
        SELECTSQL = SELECTSQL & ", tb1.J0121 As tb1_J0121"
        SELECTSQL = SELECTSQL & ", tb1.J0122 As tb1_J0122"
        SELECTSQL = SELECTSQL & ", tb1.J0131 As tb1_J0131"
        SELECTSQL = SELECTSQL & ", tb1.J0132 As tb1_J0132"
        SELECTSQL = SELECTSQL & ", tb1.J0133 As tb1_J0133"
        SELECTSQL = SELECTSQL & ", tb1.J0137 As tb1_J0137"
        SELECTSQL = SELECTSQL & ", tb1.J0141 As tb1_J0141"
        SELECTSQL = SELECTSQL & ", tb1.J0142 As tb1_J0142"
        SELECTSQL = SELECTSQL & ", tb1.J0143 As tb1_J0143"
        SELECTSQL = SELECTSQL & ", tb1.J0147 As tb1_J0147"
        SELECTSQL = SELECTSQL & ", tb1.J0151 As tb1_J0151"
        SELECTSQL = SELECTSQL & ", tb1.J0152 As tb1_J0152"
        SELECTSQL = SELECTSQL & ", tb1.J0161 As tb1_J0161"
        SELECTSQL = SELECTSQL & ", tb1.J0162 As tb1_J0162"
        SELECTSQL = SELECTSQL & ", tb1.J0163 As tb1_J0163"
        SELECTSQL = SELECTSQL & ", tb1.J0167 As tb1_J0167"
        SELECTSQL = SELECTSQL & ", tb1.J0171 As tb1_J0171"
        SELECTSQL = SELECTSQL & ", tb1.J0172 As tb1_J0172"
        SELECTSQL = SELECTSQL & ", tb1.J0173 As tb1_J0173"
        SELECTSQL = SELECTSQL & ", tb1.J0177 As tb1_J0177"
        SELECTSQL = SELECTSQL & ", tb1.J0181 As tb1_J0181"
        SELECTSQL = SELECTSQL & ", tb1.J0182 As tb1_J0182"
        ' J0191 and J0192 are the targets of the exact-sum checks EJ73249 and EJ73250. The columns
        ' J0061, J0121, J0151 and J0181, and their second columns, are selected only to build
        ' those two sums.
        SELECTSQL = SELECTSQL & ", tb1.J0191 As tb1_J0191"
        SELECTSQL = SELECTSQL & ", tb1.J0192 As tb1_J0192"

        ' Slots ZERO(0) to ZERO(30) are filled from these tb2 columns in exactly this order, and
        ' J2501W to J2532W are then taken from the slots in the same order. Inserting or removing
        ' a column here would shift every later slot and change which tb1 figure it is checked
        ' against.
        SELECTSQL = SELECTSQL & ", tb2.J0151 As tb2_J0151"
        SELECTSQL = SELECTSQL & ", tb2.J1501 As tb2_J1501"
        SELECTSQL = SELECTSQL & ", tb2.J1502 As tb2_J1502"
        SELECTSQL = SELECTSQL & ", tb2.J1503 As tb2_J1503"
        SELECTSQL = SELECTSQL & ", tb2.J1504 As tb2_J1504"
        SELECTSQL = SELECTSQL & ", tb2.J1505 As tb2_J1505"
        SELECTSQL = SELECTSQL & ", tb2.J1506 As tb2_J1506"
        SELECTSQL = SELECTSQL & ", tb2.J1508 As tb2_J1508"
        SELECTSQL = SELECTSQL & ", tb2.J1509 As tb2_J1509"
        SELECTSQL = SELECTSQL & ", tb2.J2501 As tb2_J2501"
        SELECTSQL = SELECTSQL & ", tb2.J2502 As tb2_J2502"
        SELECTSQL = SELECTSQL & ", tb2.J2503 As tb2_J2503"
        SELECTSQL = SELECTSQL & ", tb2.J2504 As tb2_J2504"
        SELECTSQL = SELECTSQL & ", tb2.J2505 As tb2_J2505"
        SELECTSQL = SELECTSQL & ", tb2.J2506 As tb2_J2506"
        SELECTSQL = SELECTSQL & ", tb2.J2508 As tb2_J2508"
        SELECTSQL = SELECTSQL & ", tb2.J2509 As tb2_J2509"
        SELECTSQL = SELECTSQL & ", tb2.J3501 As tb2_J3501"
        SELECTSQL = SELECTSQL & ", tb2.J3502 As tb2_J3502"
        SELECTSQL = SELECTSQL & ", tb2.J3503 As tb2_J3503"
        SELECTSQL = SELECTSQL & ", tb2.J3504 As tb2_J3504"
        SELECTSQL = SELECTSQL & ", tb2.J3505 As tb2_J3505"
        SELECTSQL = SELECTSQL & ", tb2.J3508 As tb2_J3508"
        SELECTSQL = SELECTSQL & ", tb2.J3509 As tb2_J3509"
        SELECTSQL = SELECTSQL & ", tb2.J4501 As tb2_J4501"
        SELECTSQL = SELECTSQL & ", tb2.J4502 As tb2_J4502"
        SELECTSQL = SELECTSQL & ", tb2.J4503 As tb2_J4503"
        SELECTSQL = SELECTSQL & ", tb2.J4504 As tb2_J4504"
        SELECTSQL = SELECTSQL & ", tb2.J4505 As tb2_J4505"
        SELECTSQL = SELECTSQL & ", tb2.J4508 As tb2_J4508"
        SELECTSQL = SELECTSQL & ", tb2.J4509 As tb2_J4509"
        ' In SQL, arithmetic with a NULL operand yields NULL. So if either column of this row is
        ' NULL, the whole derived value is NULL and is later read as 0. The same applies to the
        ' other derived columns, including the nine-term sum from tb5.
        SELECTSQL = SELECTSQL & ", tb3.J5012-tb3.J5022 As tb3_J5012W"
        SELECTSQL = SELECTSQL & ", tb3.J5022+tb3.J5032 As tb3_J5022W"
        SELECTSQL = SELECTSQL & ", tb3.J5062+tb3.J5082 As tb3_J5062W"
        ' The tb4 differences and sums are computed in SQL, so each one arrives as a single
        ' column. It can then be tested once for NULL and stored in one slot.
        SELECTSQL = SELECTSQL & ", tb4.J1003-tb4.J1013 As tb4_J1003W"
        SELECTSQL = SELECTSQL & ", tb4.J1013+tb4.J1023 As tb4_J1013W"
        SELECTSQL = SELECTSQL & ", tb4.J1053+tb4.J1073 As tb4_J1053W"
        ' J0729 is selected without arithmetic. It comes back NULL only when tb4 has no matching
        ' row or the column itself is NULL.
        SELECTSQL = SELECTSQL & ", tb4.J0729 As tb4_J0729"
        SELECTSQL = SELECTSQL & ", tb5.J0017+tb5.J0027+tb5.J0037+tb5.J0047+tb5.J0057+tb5.J0137+tb5.J0147+tb5.J0167+tb5.J0177 As tb5_J0017W"
        SELECTSQL = SELECTSQL & ", tb6.J3019 As tb6_J3019"
        ' tb1 drives the query. Every other table is LEFT JOINed on NENDO, TCD and HCD, so an
        ' insurer with no schedule rows is still checked and its schedule values come back NULL.
        ' If a schedule has more than one row for the same key, the tb1 row is repeated once per
        ' match and the insurer gets several rows in the table.
        SELECTSQL = SELECTSQL & " FROM JISY08A As tb1 "

        '様式08-2(1)老人保健施設事業勘定収支計算書
        SELECTSQL = SELECTSQL & " LEFT JOIN JISY08F112 As tb2"
        ' Every join uses the same three equality tests against tb1, so each schedule row is
        ' matched to the year and insurer of the driving row. The TUKI column of tb1 plays no part
        ' in the matching.
        SELECTSQL = SELECTSQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"

        '様式07-1(3)表1病床情報
        SELECTSQL = SELECTSQL & " LEFT JOIN JISNC11 As tb3"
        SELECTSQL = SELECTSQL & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"

        '様式08-5(1)老人保健施設事業勘定管理費明細書
        SELECTSQL = SELECTSQL & " LEFT JOIN JISKT223 As tb4"
        SELECTSQL = SELECTSQL & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"

        '様式08-15(1)共通勘定明細書(1)
        SELECTSQL = SELECTSQL & " LEFT JOIN JISY0813 As tb5"
        SELECTSQL = SELECTSQL & " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"

        '様式08-17-8　減価償却費の計算(8)介護老人保健施設
        SELECTSQL = SELECTSQL & " LEFT JOIN JISNC12 As tb6"
        SELECTSQL = SELECTSQL & " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"

        ' NENDO is compared as a quoted literal, with embedded quotes doubled so the value stays
        ' inside the literal. TCD and HCD are appended as bare numbers.
        SELECTSQL = SELECTSQL & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        ' TCD comes from a global set outside this function. It is appended with ToString and no
        ' quoting, so the text it produces must be valid as a bare SQL number.
        SELECTSQL = SELECTSQL & " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' When an insurer has no row in 保険者マスタ, the scalar subquery yields NULL and the comparison
        ' with 1 is not true. In selection mode that insurer is therefore left out.
        SELECTSQL = SELECTSQL & " AND ("
        ' A flag other than 0 or 1 makes both branches false. The query then returns no rows,
        ' nothing is appended to HJERRW, and the function still returns True.
        SELECTSQL = SELECTSQL & "(tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0" '単一
        ' The selection flag is pasted into the SQL as a literal, so each branch reduces to "0=0"
        ' or "1=1" and only one branch can match. With 0 the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' checked. With 1 every insurer whose 保険者マスタ row has SEL=1 is checked. AND binds tighter
        ' than OR, which keeps each flag test tied to its own branch, and the parentheses opened
        ' on the line above keep the OR away from the NENDO and TCD tests.
        SELECTSQL = SELECTSQL & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))"
        '結合１
        SELECTSQL = SELECTSQL & " AND tb1.HCD between 001 AND 887 "    '2023/10/16追加

        ' The result stays False until the whole loop has finished without an exception.
        J07032CHK = False
        ' Everything that touches the database or HJERRW runs inside this block, so a failure in
        ' the query, in reading a column or in a conversion reaches the Catch and stops the loop.
        ' Rows already appended to HJERRW and the increased OUTCNT stay as they are.
        Try
            'SQL取得
            A = dbJ.ExecuteSql2(SELECTSQL)

            ' The With block lets the slot-filling code use .Item and .HasRows on the reader. The
            ' rest of the loop names the reader as A directly, which is the same object.
            With A
                'データなしの場合、終了
                If .HasRows() Then
                    ' Read moves to the next row and returns False after the last one, which ends
                    ' the loop. Each pass handles exactly one joined row.
                    Do Until A.Read = False

                        ' Assigning the NENDO value to a Date converts it under Option Strict Off.
                        ' If the value cannot be converted, the exception ends the run through the
                        ' Catch block before anything is written for that row.
                        Dim debug_NENDO As Date = A("tb1_NENDO")

                        ' Every slot starts as "0" so that a NULL column leaves 0 behind and Val
                        ' converts it to 0 rather than failing. The slots are filled only from
                        ' non-NULL columns below.
                        Dim ZERO(44) As String

                        ' The buffer is declared and reset inside the loop. A value from the
                        ' previous reader row therefore never carries over into a row whose
                        ' schedule columns are NULL.
                        For I As Integer = 0 To 44
                            ZERO(I) = "0"
                        Next

                        ' This repeats the test made before the loop, so inside the loop it always
                        ' holds and every slot is examined for each row.
                        If .HasRows Then
                            ' Each slot is guarded on its own, so a NULL in one column leaves only
                            ' that slot at "0". Assigning the column value to a String slot stores
                            ' it as text, which Val turns back into a number below.
                            If IsDBNull(.Item("tb2_J0151")) = False Then
                                ZERO(0) = .Item("tb2_J0151")
                            End If
                            If IsDBNull(.Item("tb2_J1501")) = False Then
                                ZERO(1) = .Item("tb2_J1501")
                            End If
                            If IsDBNull(.Item("tb2_J1502")) = False Then
                                ZERO(2) = .Item("tb2_J1502")
                            End If
                            If IsDBNull(.Item("tb2_J1503")) = False Then
                                ZERO(3) = .Item("tb2_J1503")
                            End If
                            If IsDBNull(.Item("tb2_J1504")) = False Then
                                ZERO(4) = .Item("tb2_J1504")
                            End If
                            If IsDBNull(.Item("tb2_J1505")) = False Then
                                ZERO(5) = .Item("tb2_J1505")
                            End If
                            If IsDBNull(.Item("tb2_J1506")) = False Then
                                ZERO(6) = .Item("tb2_J1506")
                            End If
                            If IsDBNull(.Item("tb2_J1508")) = False Then
                                ZERO(7) = .Item("tb2_J1508")
                            End If
                            If IsDBNull(.Item("tb2_J1509")) = False Then
                                ZERO(8) = .Item("tb2_J1509")
                            End If
                            If IsDBNull(.Item("tb2_J2501")) = False Then
                                ZERO(9) = .Item("tb2_J2501")
                            End If
                            If IsDBNull(.Item("tb2_J2502")) = False Then
                                ZERO(10) = .Item("tb2_J2502")
                            End If
                            If IsDBNull(.Item("tb2_J2503")) = False Then
                                ZERO(11) = .Item("tb2_J2503")
                            End If
                            If IsDBNull(.Item("tb2_J2504")) = False Then
                                ZERO(12) = .Item("tb2_J2504")
                            End If
                            If IsDBNull(.Item("tb2_J2505")) = False Then
                                ZERO(13) = .Item("tb2_J2505")
                            End If
                            If IsDBNull(.Item("tb2_J2506")) = False Then
                                ZERO(14) = .Item("tb2_J2506")
                            End If
                            If IsDBNull(.Item("tb2_J2508")) = False Then
                                ZERO(15) = .Item("tb2_J2508")
                            End If
                            If IsDBNull(.Item("tb2_J2509")) = False Then
                                ZERO(16) = .Item("tb2_J2509")
                            End If
                            If IsDBNull(.Item("tb2_J3501")) = False Then
                                ZERO(17) = .Item("tb2_J3501")
                            End If
                            If IsDBNull(.Item("tb2_J3502")) = False Then
                                ZERO(18) = .Item("tb2_J3502")
                            End If
                            If IsDBNull(.Item("tb2_J3503")) = False Then
                                ZERO(19) = .Item("tb2_J3503")
                            End If
                            If IsDBNull(.Item("tb2_J3504")) = False Then
                                ZERO(20) = .Item("tb2_J3504")
                            End If
                            If IsDBNull(.Item("tb2_J3505")) = False Then
                                ZERO(21) = .Item("tb2_J3505")
                            End If
                            If IsDBNull(.Item("tb2_J3508")) = False Then
                                ZERO(22) = .Item("tb2_J3508")
                            End If
                            If IsDBNull(.Item("tb2_J3509")) = False Then
                                ZERO(23) = .Item("tb2_J3509")
                            End If
                            If IsDBNull(.Item("tb2_J4501")) = False Then
                                ZERO(24) = .Item("tb2_J4501")
                            End If
                            If IsDBNull(.Item("tb2_J4502")) = False Then
                                ZERO(25) = .Item("tb2_J4502")
                            End If
                            If IsDBNull(.Item("tb2_J4503")) = False Then
                                ZERO(26) = .Item("tb2_J4503")
                            End If
                            If IsDBNull(.Item("tb2_J4504")) = False Then
                                ZERO(27) = .Item("tb2_J4504")
                            End If
                            If IsDBNull(.Item("tb2_J4505")) = False Then
                                ZERO(28) = .Item("tb2_J4505")
                            End If
                            If IsDBNull(.Item("tb2_J4508")) = False Then
                                ZERO(29) = .Item("tb2_J4508")
                            End If
                            If IsDBNull(.Item("tb2_J4509")) = False Then
                                ZERO(30) = .Item("tb2_J4509")
                            End If
                            ' Slots 31 to 39 take the SQL-derived columns and the single schedule
                            ' columns. Their order differs from the SELECT order, so match each
                            ' slot index to the alias named on its own line rather than to its
                            ' position in the query.
                            If IsDBNull(.Item("tb3_J5012W")) = False Then
                                ZERO(31) = .Item("tb3_J5012W")
                            End If
                            If IsDBNull(.Item("tb4_J1003W")) = False Then
                                ZERO(32) = .Item("tb4_J1003W")
                            End If
                            If IsDBNull(.Item("tb4_J0729")) = False Then
                                ZERO(33) = .Item("tb4_J0729")
                            End If
                            If IsDBNull(.Item("tb5_J0017W")) = False Then
                                ZERO(34) = .Item("tb5_J0017W")
                            End If
                            If IsDBNull(.Item("tb6_J3019")) = False Then
                                ZERO(35) = .Item("tb6_J3019")
                            End If
                            If IsDBNull(.Item("tb3_J5022W")) = False Then
                                ZERO(36) = .Item("tb3_J5022W")
                            End If
                            If IsDBNull(.Item("tb4_J1013W")) = False Then
                                ZERO(37) = .Item("tb4_J1013W")
                            End If
                            If IsDBNull(.Item("tb3_J5062W")) = False Then
                                ZERO(38) = .Item("tb3_J5062W")
                            End If
                            If IsDBNull(.Item("tb4_J1053W")) = False Then
                                ZERO(39) = .Item("tb4_J1053W")
                            End If


                        End If


                        ' A zero denominator gives a ratio of 0 instead of a division error. The
                        ' matching ratio check then shows △, because 0 is below 0.70, but its ID
                        ' is blanked by the <> 0 test further down. For example, 850 / 1,000 gives
                        ' 0.85.
                        Dim W_0011_0012 As Decimal = If(.Item("tb1_J0011") <> 0, Round(.Item("tb1_J0012") / .Item("tb1_J0011"), 2, 0), 0)
                        ' Each ratio divides the second column of a pair by the first. Only the
                        ' pairs 01, 02, 03, 04, 05, 13, 14, 16 and 17 get a ratio, and each feeds
                        ' one of the band checks EJ73267 to EJ73271 or EJ73277 to EJ73280, in that
                        ' order.
                        Dim W_0021_0022 As Decimal = If(.Item("tb1_J0021") <> 0, Round(.Item("tb1_J0022") / .Item("tb1_J0021"), 2, 0), 0)
                        Dim W_0031_0032 As Decimal = If(.Item("tb1_J0031") <> 0, Round(.Item("tb1_J0032") / .Item("tb1_J0031"), 2, 0), 0)
                        Dim W_0041_0042 As Decimal = If(.Item("tb1_J0041") <> 0, Round(.Item("tb1_J0042") / .Item("tb1_J0041"), 2, 0), 0)
                        Dim W_0051_0052 As Decimal = If(.Item("tb1_J0051") <> 0, Round(.Item("tb1_J0052") / .Item("tb1_J0051"), 2, 0), 0)
                        Dim W_0131_0132 As Decimal = If(.Item("tb1_J0131") <> 0, Round(.Item("tb1_J0132") / .Item("tb1_J0131"), 2, 0), 0)
                        Dim W_0141_0142 As Decimal = If(.Item("tb1_J0141") <> 0, Round(.Item("tb1_J0142") / .Item("tb1_J0141"), 2, 0), 0)
                        Dim W_0161_0162 As Decimal = If(.Item("tb1_J0161") <> 0, Round(.Item("tb1_J0162") / .Item("tb1_J0161"), 2, 0), 0)
                        Dim W_0171_0172 As Decimal = If(.Item("tb1_J0171") <> 0, Round(.Item("tb1_J0172") / .Item("tb1_J0171"), 2, 0), 0)

                        ' Each value comes from its ZERO slot through Val, so a schedule that is
                        ' absent or NULL compares as 0. A tb1 figure that is non-zero will then
                        ' get × against it.
                        Dim J2501W As Decimal = Val(ZERO(0))
                        Dim J2502W As Decimal = Val(ZERO(1))
                        Dim J2503W As Decimal = Val(ZERO(2))
                        Dim J2504W As Decimal = Val(ZERO(3))
                        Dim J2505W As Decimal = Val(ZERO(4))
                        Dim J2506W As Decimal = Val(ZERO(5))
                        Dim J2507W As Decimal = Val(ZERO(6))
                        Dim J2508W As Decimal = Val(ZERO(7))
                        Dim J2509W As Decimal = Val(ZERO(8))
                        ' The names skip J2510W, so J2511W takes slot 9. Only the slot index
                        ' decides which tb2 column a variable holds, whatever its name suggests.
                        Dim J2511W As Decimal = Val(ZERO(9))
                        Dim J2512W As Decimal = Val(ZERO(10))
                        Dim J2513W As Decimal = Val(ZERO(11))
                        Dim J2514W As Decimal = Val(ZERO(12))
                        Dim J2515W As Decimal = Val(ZERO(13))
                        Dim J2516W As Decimal = Val(ZERO(14))
                        Dim J2517W As Decimal = Val(ZERO(15))
                        Dim J2518W As Decimal = Val(ZERO(16))
                        Dim J2519W As Decimal = Val(ZERO(17))
                        Dim J2520W As Decimal = Val(ZERO(18))
                        Dim J2521W As Decimal = Val(ZERO(19))
                        Dim J2522W As Decimal = Val(ZERO(20))
                        Dim J2523W As Decimal = Val(ZERO(21))
                        Dim J2524W As Decimal = Val(ZERO(22))
                        Dim J2525W As Decimal = Val(ZERO(23))
                        Dim J2526W As Decimal = Val(ZERO(24))
                        Dim J2527W As Decimal = Val(ZERO(25))
                        Dim J2528W As Decimal = Val(ZERO(26))
                        Dim J2529W As Decimal = Val(ZERO(27))
                        Dim J2530W As Decimal = Val(ZERO(28))
                        Dim J2531W As Decimal = Val(ZERO(29))
                        Dim J2532W As Decimal = Val(ZERO(30))
                        ' J5012W and J1003W come from the tb3 difference and the tb4 difference in
                        ' slots 31 and 32. They are used only by the check pair EJ73259 and
                        ' EJ73260.
                        Dim J5012W As Decimal = Val(ZERO(31))
                        Dim J1003W As Decimal = Val(ZERO(32))
                        Dim J0729W As Decimal = Val(ZERO(35))
                        Dim J0017W As Decimal = Val(ZERO(33))
                        Dim J3019W As Decimal = Val(ZERO(36))
                        ' J1013W and J1053W are used only on the HCD 300 to 887 side of their
                        ' check pairs, where they are subtracted from the schedule figure before
                        ' the comparison.
                        Dim J1013W As Decimal = Val(ZERO(37))
                        Dim J5062W As Decimal = Val(ZERO(38))
                        Dim J1053W As Decimal = Val(ZERO(39))


                        ' One row is added per reader row, so an insurer repeated by the joins is
                        ' added more than once.
                        OUTCNT = OUTCNT + 1
                        ' ReDim Preserve may only resize the last dimension, so rows run along the
                        ' second index and the 401 check columns along the first. OUTCNT is not
                        ' reset here, so rows are appended after any rows already in HJERRW, and
                        ' successive calls keep adding rows.
                        ReDim Preserve HJERRW(400, OUTCNT)

                        ' Each row uses four parallel bands of 80 columns. The check ID sits in
                        ' column k (6 to 85), the reported value in k+80, the compared value or
                        ' bound in k+160, and the mark in k+240. For example, EJ73202 is in 7, 87,
                        ' 167 and 247. ○ means pass, × means fail and △ means warning.
                        HJERRW(0, OUTCNT) = A("tb1_NENDO")

                        ' Among the key columns, only TUKI is tested for NULL. NENDO, TCD and HCD
                        ' are copied directly from the reader.
                        If IsDBNull(A("tb1_TUKI")) = False Then
                            HJERRW(1, OUTCNT) = A("tb1_TUKI")
                        Else
                            ' An empty TUKI is stored as an empty string so the column always
                            ' holds a value.
                            HJERRW(1, OUTCNT) = ""
                        End If
                        ' TCD and HCD are stored as the reader returns them. HCD is compared
                        ' numerically further down to decide which ID of each pair from EJ73259 to
                        ' EJ73266 is shown.
                        HJERRW(2, OUTCNT) = A("tb1_TCD")
                        HJERRW(3, OUTCNT) = A("tb1_HCD")

                        ' Columns 0 to 5 form the row header, and the fixed number and form label
                        ' are the same on every row this function writes. The check bands start at
                        ' column 6.
                        HJERRW(4, OUTCNT) = 452
                        HJERRW(5, OUTCNT) = "様式第７－３（その２）"
                        HJERRW(6, OUTCNT) = "EJ73201"
                        ' EJ73201 alone is formatted with eight decimal places. Every other amount
                        ' check uses whole numbers with separators.
                        HJERRW(86, OUTCNT) = Val(A("tb1_J0001") + 0).ToString("#,0.00000000")
                        HJERRW(166, OUTCNT) = Val(J2501W).ToString("#,0.00000000")
                        ' The mark compares the raw values, not the formatted text, so any
                        ' difference gives ×, even one below the eighth decimal place shown.
                        HJERRW(246, OUTCNT) = If((A("tb1_J0001") + 0) = J2501W, "○", "×")

                        ' From here to EJ73243, each equality check pairs one tb1 column with the
                        ' next J25xxW value in turn. The tb1 columns chosen are fixed by these
                        ' lines and follow no simple numbering, so keep each pair intact when
                        ' editing.
                        HJERRW(7, OUTCNT) = "EJ73202"
                        HJERRW(87, OUTCNT) = Val(A("tb1_J0021") + 0).ToString("#,0")
                        HJERRW(167, OUTCNT) = Val(J2502W).ToString("#,0")
                        ' Checks against schedule values and the sum checks use ×. The sign,
                        ' at-least and strictly-greater checks within tb1, and the ratio bands,
                        ' use △.
                        HJERRW(247, OUTCNT) = If((A("tb1_J0021") + 0) = J2502W, "○", "×")

                        HJERRW(8, OUTCNT) = "EJ73203"
                        HJERRW(88, OUTCNT) = Val(A("tb1_J0022") + 0).ToString("#,0")
                        HJERRW(168, OUTCNT) = Val(J2503W).ToString("#,0")
                        HJERRW(248, OUTCNT) = If((A("tb1_J0022") + 0) = J2503W, "○", "×")

                        HJERRW(9, OUTCNT) = "EJ73204"
                        HJERRW(89, OUTCNT) = Val(A("tb1_J0023") + 0).ToString("#,0")
                        HJERRW(169, OUTCNT) = Val(J2504W).ToString("#,0")
                        HJERRW(249, OUTCNT) = If((A("tb1_J0023") + 0) = J2504W, "○", "×")

                        ' Columns 10, 19 and 77 to 81 are written as blank so that the ID in
                        ' column k stays EJ732 followed by (k−5). For example, column 11 holds
                        ' EJ73206 and column 85 holds EJ73280. Filling these gaps would shift
                        ' every later check out of line.
                        HJERRW(10, OUTCNT) = ""
                        HJERRW(90, OUTCNT) = ""
                        HJERRW(170, OUTCNT) = ""
                        HJERRW(250, OUTCNT) = ""

                        HJERRW(11, OUTCNT) = "EJ73206"
                        HJERRW(91, OUTCNT) = Val(A("tb1_J0025") + 0).ToString("#,0")
                        HJERRW(171, OUTCNT) = Val(J2505W).ToString("#,0")
                        HJERRW(251, OUTCNT) = If((A("tb1_J0025") + 0) = J2505W, "○", "×")
                        HJERRW(12, OUTCNT) = "EJ73207"
                        HJERRW(92, OUTCNT) = Val(A("tb1_J0026") + 0).ToString("#,0")
                        HJERRW(172, OUTCNT) = Val(J2506W).ToString("#,0")
                        HJERRW(252, OUTCNT) = If((A("tb1_J0026") + 0) = J2506W, "○", "×")
                        HJERRW(13, OUTCNT) = "EJ73208"
                        HJERRW(93, OUTCNT) = Val(A("tb1_J0027") + 0).ToString("#,0")
                        HJERRW(173, OUTCNT) = Val(J2507W).ToString("#,0")
                        HJERRW(253, OUTCNT) = If((A("tb1_J0027") + 0) = J2507W, "○", "×")
                        HJERRW(14, OUTCNT) = "EJ73209"
                        HJERRW(94, OUTCNT) = Val(A("tb1_J0028") + 0).ToString("#,0")
                        HJERRW(174, OUTCNT) = Val(J2508W).ToString("#,0")
                        HJERRW(254, OUTCNT) = If((A("tb1_J0028") + 0) = J2508W, "○", "×")
                        HJERRW(15, OUTCNT) = "EJ73210"
                        HJERRW(95, OUTCNT) = Val(A("tb1_J0029") + 0).ToString("#,0")
                        HJERRW(175, OUTCNT) = Val(J2509W).ToString("#,0")
                        HJERRW(255, OUTCNT) = If((A("tb1_J0029") + 0) = J2509W, "○", "×")
                        HJERRW(16, OUTCNT) = "EJ73211"
                        HJERRW(96, OUTCNT) = Val(A("tb1_J0041") + 0).ToString("#,0")
                        HJERRW(176, OUTCNT) = Val(J2511W).ToString("#,0")
                        HJERRW(256, OUTCNT) = If((A("tb1_J0041") + 0) = J2511W, "○", "×")
                        HJERRW(17, OUTCNT) = "EJ73212"
                        HJERRW(97, OUTCNT) = Val(A("tb1_J0042") + 0).ToString("#,0")
                        HJERRW(177, OUTCNT) = Val(J2512W).ToString("#,0")
                        HJERRW(257, OUTCNT) = If((A("tb1_J0042") + 0) = J2512W, "○", "×")
                        HJERRW(18, OUTCNT) = "EJ73213"
                        HJERRW(98, OUTCNT) = Val(A("tb1_J0043") + 0).ToString("#,0")
                        HJERRW(178, OUTCNT) = Val(J2513W).ToString("#,0")
                        HJERRW(258, OUTCNT) = If((A("tb1_J0043") + 0) = J2513W, "○", "×")


                        HJERRW(19, OUTCNT) = ""
                        HJERRW(99, OUTCNT) = ""
                        HJERRW(179, OUTCNT) = ""
                        HJERRW(259, OUTCNT) = ""

                        HJERRW(20, OUTCNT) = "EJ73215"
                        HJERRW(100, OUTCNT) = Val(A("tb1_J0045") + 0).ToString("#,0")
                        HJERRW(180, OUTCNT) = Val(J2514W).ToString("#,0")
                        HJERRW(260, OUTCNT) = If((A("tb1_J0045") + 0) = J2514W, "○", "×")
                        HJERRW(21, OUTCNT) = "EJ73216"
                        HJERRW(101, OUTCNT) = Val(A("tb1_J0046") + 0).ToString("#,0")
                        HJERRW(181, OUTCNT) = Val(J2515W).ToString("#,0")
                        HJERRW(261, OUTCNT) = If((A("tb1_J0046") + 0) = J2515W, "○", "×")
                        HJERRW(22, OUTCNT) = "EJ73217"
                        HJERRW(102, OUTCNT) = Val(A("tb1_J0047") + 0).ToString("#,0")
                        HJERRW(182, OUTCNT) = Val(J2516W).ToString("#,0")
                        HJERRW(262, OUTCNT) = If((A("tb1_J0047") + 0) = J2516W, "○", "×")
                        HJERRW(23, OUTCNT) = "EJ73218"
                        HJERRW(103, OUTCNT) = Val(A("tb1_J0048") + 0).ToString("#,0")
                        HJERRW(183, OUTCNT) = Val(J2517W).ToString("#,0")
                        HJERRW(263, OUTCNT) = If((A("tb1_J0048") + 0) = J2517W, "○", "×")
                        HJERRW(24, OUTCNT) = "EJ73219"
                        HJERRW(104, OUTCNT) = Val(A("tb1_J0049") + 0).ToString("#,0")
                        HJERRW(184, OUTCNT) = Val(J2518W).ToString("#,0")
                        HJERRW(264, OUTCNT) = If((A("tb1_J0049") + 0) = J2518W, "○", "×")
                        HJERRW(25, OUTCNT) = "EJ73220"
                        ' EJ73220 to EJ73224 test the third column of pairs 01 to 05 for being
                        ' zero or more. For example, J0013 of −5 gives △ and 0 gives ○.
                        HJERRW(105, OUTCNT) = Val(A("tb1_J0013") + 0).ToString("#,0")
                        ' The compared column shows the fixed bound 0, formatted as "0". The row
                        ' keeps the same four-band layout even though nothing is read from the
                        ' schedules for this check.
                        HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                        ' These sign checks use 0 as the bound in the compared column. A negative
                        ' figure gives △ rather than ×.
                        HJERRW(265, OUTCNT) = If((A("tb1_J0013") + 0) >= 0, "○", "△")
                        HJERRW(26, OUTCNT) = "EJ73221"
                        HJERRW(106, OUTCNT) = Val(A("tb1_J0023") + 0).ToString("#,0")
                        HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                        HJERRW(266, OUTCNT) = If((A("tb1_J0023") + 0) >= 0, "○", "△")
                        HJERRW(27, OUTCNT) = "EJ73222"
                        HJERRW(107, OUTCNT) = Val(A("tb1_J0033") + 0).ToString("#,0")
                        HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                        HJERRW(267, OUTCNT) = If((A("tb1_J0033") + 0) >= 0, "○", "△")
                        HJERRW(28, OUTCNT) = "EJ73223"
                        HJERRW(108, OUTCNT) = Val(A("tb1_J0043") + 0).ToString("#,0")
                        HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                        HJERRW(268, OUTCNT) = If((A("tb1_J0043") + 0) >= 0, "○", "△")
                        HJERRW(29, OUTCNT) = "EJ73224"
                        HJERRW(109, OUTCNT) = Val(A("tb1_J0053") + 0).ToString("#,0")
                        HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                        HJERRW(269, OUTCNT) = If((A("tb1_J0053") + 0) >= 0, "○", "△")
                        HJERRW(30, OUTCNT) = "EJ73225"
                        ' EJ73225 to EJ73229 compare the first column of pairs 01 to 05 with the
                        ' seventh. For example, J0011 of 400 against J0017 of 450 gives △, and 450
                        ' against 450 gives ○.
                        HJERRW(110, OUTCNT) = Val(A("tb1_J0011") + 0).ToString("#,0")
                        HJERRW(190, OUTCNT) = Val(A("tb1_J0017") + 0).ToString("#,0")
                        ' Each of these checks asks that the first figure be at least the second.
                        ' Equality passes, and a shortfall gives △.
                        HJERRW(270, OUTCNT) = If((A("tb1_J0011") + 0) >= (A("tb1_J0017") + 0), "○", "△")
                        HJERRW(31, OUTCNT) = "EJ73226"
                        HJERRW(111, OUTCNT) = Val(A("tb1_J0021") + 0).ToString("#,0")
                        HJERRW(191, OUTCNT) = Val(A("tb1_J0027") + 0).ToString("#,0")
                        HJERRW(271, OUTCNT) = If((A("tb1_J0021") + 0) >= (A("tb1_J0027") + 0), "○", "△")
                        HJERRW(32, OUTCNT) = "EJ73227"
                        HJERRW(112, OUTCNT) = Val(A("tb1_J0031") + 0).ToString("#,0")
                        HJERRW(192, OUTCNT) = Val(A("tb1_J0037") + 0).ToString("#,0")
                        HJERRW(272, OUTCNT) = If((A("tb1_J0031") + 0) >= (A("tb1_J0037") + 0), "○", "△")
                        HJERRW(33, OUTCNT) = "EJ73228"
                        HJERRW(113, OUTCNT) = Val(A("tb1_J0041") + 0).ToString("#,0")
                        HJERRW(193, OUTCNT) = Val(A("tb1_J0047") + 0).ToString("#,0")
                        HJERRW(273, OUTCNT) = If((A("tb1_J0041") + 0) >= (A("tb1_J0047") + 0), "○", "△")
                        HJERRW(34, OUTCNT) = "EJ73229"
                        HJERRW(114, OUTCNT) = Val(A("tb1_J0051") + 0).ToString("#,0")
                        HJERRW(194, OUTCNT) = Val(A("tb1_J0057") + 0).ToString("#,0")
                        HJERRW(274, OUTCNT) = If((A("tb1_J0051") + 0) >= (A("tb1_J0057") + 0), "○", "△")
                        ' The ID for EJ73230 is written before its values. The equality checks
                        ' from here to EJ73243 compare tb1 columns J0081 to J0109 with slots 17 to
                        ' 30, through J2519W to J2532W.
                        HJERRW(35, OUTCNT) = "EJ73230"

                        HJERRW(115, OUTCNT) = Val(A("tb1_J0081") + 0).ToString("#,0")
                        HJERRW(195, OUTCNT) = Val(J2519W).ToString("#,0")
                        HJERRW(275, OUTCNT) = If((A("tb1_J0081") + 0) = J2519W, "○", "×")
                        HJERRW(36, OUTCNT) = "EJ73231"
                        HJERRW(116, OUTCNT) = Val(A("tb1_J0082") + 0).ToString("#,0")
                        HJERRW(196, OUTCNT) = Val(J2520W).ToString("#,0")
                        HJERRW(276, OUTCNT) = If((A("tb1_J0082") + 0) = J2520W, "○", "×")
                        HJERRW(37, OUTCNT) = "EJ73232"
                        HJERRW(117, OUTCNT) = Val(A("tb1_J0083") + 0).ToString("#,0")
                        HJERRW(197, OUTCNT) = Val(J2521W).ToString("#,0")
                        HJERRW(277, OUTCNT) = If((A("tb1_J0083") + 0) = J2521W, "○", "×")
                        HJERRW(38, OUTCNT) = "EJ73233"
                        HJERRW(118, OUTCNT) = Val(A("tb1_J0085") + 0).ToString("#,0")
                        HJERRW(198, OUTCNT) = Val(J2522W).ToString("#,0")
                        HJERRW(278, OUTCNT) = If((A("tb1_J0085") + 0) = J2522W, "○", "×")
                        HJERRW(39, OUTCNT) = "EJ73234"
                        HJERRW(119, OUTCNT) = Val(A("tb1_J0086") + 0).ToString("#,0")
                        HJERRW(199, OUTCNT) = Val(J2523W).ToString("#,0")
                        HJERRW(279, OUTCNT) = If((A("tb1_J0086") + 0) = J2523W, "○", "×")
                        HJERRW(40, OUTCNT) = "EJ73235"
                        HJERRW(120, OUTCNT) = Val(A("tb1_J0088") + 0).ToString("#,0")
                        HJERRW(200, OUTCNT) = Val(J2524W).ToString("#,0")
                        HJERRW(280, OUTCNT) = If((A("tb1_J0088") + 0) = J2524W, "○", "×")
                        HJERRW(41, OUTCNT) = "EJ73236"
                        HJERRW(121, OUTCNT) = Val(A("tb1_J0089") + 0).ToString("#,0")
                        HJERRW(201, OUTCNT) = Val(J2525W).ToString("#,0")
                        HJERRW(281, OUTCNT) = If((A("tb1_J0089") + 0) = J2525W, "○", "×")
                        HJERRW(42, OUTCNT) = "EJ73237"
                        HJERRW(122, OUTCNT) = Val(A("tb1_J0101") + 0).ToString("#,0")
                        HJERRW(202, OUTCNT) = Val(J2526W).ToString("#,0")
                        HJERRW(282, OUTCNT) = If((A("tb1_J0101") + 0) = J2526W, "○", "×")
                        HJERRW(43, OUTCNT) = "EJ73238"
                        HJERRW(123, OUTCNT) = Val(A("tb1_J0102") + 0).ToString("#,0")
                        HJERRW(203, OUTCNT) = Val(J2527W).ToString("#,0")
                        HJERRW(283, OUTCNT) = If((A("tb1_J0102") + 0) = J2527W, "○", "×")
                        HJERRW(44, OUTCNT) = "EJ73239"
                        HJERRW(124, OUTCNT) = Val(A("tb1_J0103") + 0).ToString("#,0")
                        HJERRW(204, OUTCNT) = Val(J2528W).ToString("#,0")
                        HJERRW(284, OUTCNT) = If((A("tb1_J0103") + 0) = J2528W, "○", "×")
                        HJERRW(45, OUTCNT) = "EJ73240"
                        HJERRW(125, OUTCNT) = Val(A("tb1_J0105") + 0).ToString("#,0")
                        HJERRW(205, OUTCNT) = Val(J2529W).ToString("#,0")
                        HJERRW(285, OUTCNT) = If((A("tb1_J0105") + 0) = J2529W, "○", "×")
                        HJERRW(46, OUTCNT) = "EJ73241"
                        HJERRW(126, OUTCNT) = Val(A("tb1_J0106") + 0).ToString("#,0")
                        HJERRW(206, OUTCNT) = Val(J2530W).ToString("#,0")
                        HJERRW(286, OUTCNT) = If((A("tb1_J0106") + 0) = J2530W, "○", "×")
                        HJERRW(47, OUTCNT) = "EJ73242"
                        HJERRW(127, OUTCNT) = Val(A("tb1_J0108") + 0).ToString("#,0")
                        HJERRW(207, OUTCNT) = Val(J2531W).ToString("#,0")
                        HJERRW(287, OUTCNT) = If((A("tb1_J0108") + 0) = J2531W, "○", "×")
                        HJERRW(48, OUTCNT) = "EJ73243"
                        HJERRW(128, OUTCNT) = Val(A("tb1_J0109") + 0).ToString("#,0")
                        HJERRW(208, OUTCNT) = Val(J2532W).ToString("#,0")
                        HJERRW(288, OUTCNT) = If((A("tb1_J0109") + 0) = J2532W, "○", "×")

                        ' The ID is shown only when both figures are non-zero. The mark requires
                        ' J0071 to be strictly greater than J0072, so equal figures give △. For
                        ' example, 500 against 500 gives △.
                        HJERRW(49, OUTCNT) = If(((A("tb1_J0071") + 0) <> 0 And (A("tb1_J0072") + 0) <> 0), "EJ73244", "")
                        ' The values are written whether or not the ID is blank, so a row with a
                        ' blank ID still shows both figures and a mark.
                        HJERRW(129, OUTCNT) = Val(A("tb1_J0071") + 0).ToString("#,0")
                        HJERRW(209, OUTCNT) = Val(A("tb1_J0072") + 0).ToString("#,0")
                        ' When both figures are zero, the mark is △ because 0 is not greater than
                        ' 0. The ID is blank in that case.
                        HJERRW(289, OUTCNT) = If((A("tb1_J0071") + 0) > (A("tb1_J0072") + 0), "○", "△")
                        ' EJ73245 to EJ73248 follow the same pattern for the pairs 08, 09, 10 and
                        ' 11. Each ID needs both of its figures to be non-zero, and each mark
                        ' needs the first figure to be strictly greater than the second.
                        HJERRW(50, OUTCNT) = If(((A("tb1_J0081") + 0) <> 0 And (A("tb1_J0082") + 0) <> 0), "EJ73245", "")
                        HJERRW(130, OUTCNT) = Val(A("tb1_J0081") + 0).ToString("#,0")
                        HJERRW(210, OUTCNT) = Val(A("tb1_J0082") + 0).ToString("#,0")
                        HJERRW(290, OUTCNT) = If((A("tb1_J0081") + 0) > (A("tb1_J0082") + 0), "○", "△")
                        HJERRW(51, OUTCNT) = If(((A("tb1_J0091") + 0) <> 0 And (A("tb1_J0092") + 0) <> 0), "EJ73246", "")
                        HJERRW(131, OUTCNT) = Val(A("tb1_J0091") + 0).ToString("#,0")
                        HJERRW(211, OUTCNT) = Val(A("tb1_J0092") + 0).ToString("#,0")
                        HJERRW(291, OUTCNT) = If((A("tb1_J0091") + 0) > (A("tb1_J0092") + 0), "○", "△")
                        HJERRW(52, OUTCNT) = If(((A("tb1_J0101") + 0) <> 0 And (A("tb1_J0102") + 0) <> 0), "EJ73247", "")
                        HJERRW(132, OUTCNT) = Val(A("tb1_J0101") + 0).ToString("#,0")
                        HJERRW(212, OUTCNT) = Val(A("tb1_J0102") + 0).ToString("#,0")
                        HJERRW(292, OUTCNT) = If((A("tb1_J0101") + 0) > (A("tb1_J0102") + 0), "○", "△")
                        HJERRW(53, OUTCNT) = If(((A("tb1_J0111") + 0) <> 0 And (A("tb1_J0112") + 0) <> 0), "EJ73248", "")
                        HJERRW(133, OUTCNT) = Val(A("tb1_J0111") + 0).ToString("#,0")
                        HJERRW(213, OUTCNT) = Val(A("tb1_J0112") + 0).ToString("#,0")
                        HJERRW(293, OUTCNT) = If((A("tb1_J0111") + 0) > (A("tb1_J0112") + 0), "○", "△")
                        HJERRW(54, OUTCNT) = "EJ73249"
                        HJERRW(134, OUTCNT) = Val(A("tb1_J0191") + 0).ToString("#,0")
                        ' The compared value is the sum of the four figures J0061, J0121, J0151
                        ' and J0181, and EJ73249 requires exact equality with J0191. For example,
                        ' 100 + 200 + 300 + 400 must equal 1,000 for ○.
                        HJERRW(214, OUTCNT) = Val((A("tb1_J0061") + A("tb1_J0121") + A("tb1_J0151") + A("tb1_J0181")) + 0).ToString("#,0")
                        ' The same four-term sum is built here and in the compared-value column
                        ' above. A change to the terms must therefore be made in both places, or
                        ' the shown total and the mark will disagree.
                        HJERRW(294, OUTCNT) = If((A("tb1_J0191") + 0) = (A("tb1_J0061") + A("tb1_J0121") + A("tb1_J0151") + A("tb1_J0181")) + 0, "○", "×")
                        ' EJ73250 applies the same exact-sum rule to the second columns J0062,
                        ' J0122, J0152 and J0182, whose total must equal J0192.
                        HJERRW(55, OUTCNT) = "EJ73250"
                        HJERRW(135, OUTCNT) = Val(A("tb1_J0192") + 0).ToString("#,0")
                        HJERRW(215, OUTCNT) = Val((A("tb1_J0062") + A("tb1_J0122") + A("tb1_J0152") + A("tb1_J0182")) + 0).ToString("#,0")
                        HJERRW(295, OUTCNT) = If((A("tb1_J0192") + 0) = (A("tb1_J0062") + A("tb1_J0122") + A("tb1_J0152") + A("tb1_J0182")) + 0, "○", "×")
                        ' EJ73251 to EJ73254 are sign checks on the third column of pairs 13, 14,
                        ' 16 and 17. They follow the same rule as EJ73220 to EJ73224, with 0 shown
                        ' as the compared value.
                        HJERRW(56, OUTCNT) = "EJ73251"
                        HJERRW(136, OUTCNT) = Val(A("tb1_J0133") + 0).ToString("#,0")
                        HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                        HJERRW(296, OUTCNT) = If((A("tb1_J0133") + 0) >= 0, "○", "△")
                        HJERRW(57, OUTCNT) = "EJ73252"
                        HJERRW(137, OUTCNT) = Val(A("tb1_J0143") + 0).ToString("#,0")
                        HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                        HJERRW(297, OUTCNT) = If((A("tb1_J0143") + 0) >= 0, "○", "△")
                        HJERRW(58, OUTCNT) = "EJ73253"
                        HJERRW(138, OUTCNT) = Val(A("tb1_J0163") + 0).ToString("#,0")
                        HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                        HJERRW(298, OUTCNT) = If((A("tb1_J0163") + 0) >= 0, "○", "△")
                        HJERRW(59, OUTCNT) = "EJ73254"
                        HJERRW(139, OUTCNT) = Val(A("tb1_J0173") + 0).ToString("#,0")
                        HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                        HJERRW(299, OUTCNT) = If((A("tb1_J0173") + 0) >= 0, "○", "△")


                        ' EJ73255 to EJ73258 require the first column of pairs 13, 14, 16 and 17
                        ' to be at least the seventh, as EJ73225 to EJ73229 do for pairs 01 to 05.
                        HJERRW(60, OUTCNT) = "EJ73255"
                        HJERRW(140, OUTCNT) = Val(A("tb1_J0131") + 0).ToString("#,0")
                        HJERRW(220, OUTCNT) = Val(A("tb1_J0137") + 0).ToString("#,0")
                        HJERRW(300, OUTCNT) = If((A("tb1_J0131") + 0) >= (A("tb1_J0137") + 0), "○", "△")
                        HJERRW(61, OUTCNT) = "EJ73256"
                        HJERRW(141, OUTCNT) = Val(A("tb1_J0141") + 0).ToString("#,0")
                        HJERRW(221, OUTCNT) = Val(A("tb1_J0147") + 0).ToString("#,0")
                        HJERRW(301, OUTCNT) = If((A("tb1_J0141") + 0) >= (A("tb1_J0147") + 0), "○", "△")
                        HJERRW(62, OUTCNT) = "EJ73257"
                        HJERRW(142, OUTCNT) = Val(A("tb1_J0161") + 0).ToString("#,0")
                        HJERRW(222, OUTCNT) = Val(A("tb1_J0167") + 0).ToString("#,0")
                        HJERRW(302, OUTCNT) = If((A("tb1_J0161") + 0) >= (A("tb1_J0167") + 0), "○", "△")
                        HJERRW(63, OUTCNT) = "EJ73258"
                        HJERRW(143, OUTCNT) = Val(A("tb1_J0171") + 0).ToString("#,0")
                        HJERRW(223, OUTCNT) = Val(A("tb1_J0177") + 0).ToString("#,0")
                        HJERRW(303, OUTCNT) = If((A("tb1_J0171") + 0) >= (A("tb1_J0177") + 0), "○", "△")


                        ' The ID appears only for HCD 1 to 299, but the values and the mark are
                        ' still written for every row. The partner check in the next group carries
                        ' the ID for HCD 300 to 887. Blank-ID columns should therefore be read as
                        ' "not applicable" even when they show a mark.
                        HJERRW(64, OUTCNT) = If(A("tb1_HCD") >= 1 And A("tb1_HCD") <= 299, "EJ73259", "")
                        ' The seven-term tb1 sum is written out four times, in the value and the
                        ' mark of both EJ73259 and EJ73260. A change to the sum must be made in
                        ' all four places.
                        HJERRW(144, OUTCNT) = Val(A("tb1_J0012") + A("tb1_J0022") + A("tb1_J0032") + A("tb1_J0042") + A("tb1_J0052") + A("tb1_J0162") + A("tb1_J0172") + 0).ToString("#,0")
                        ' For HCD 1 to 299 the schedule total is used as it is. For example, seven
                        ' tb1 figures totalling 1,200 against a J5012W of 1,200 give ○, and a
                        ' total of 1,199 gives ×.
                        HJERRW(224, OUTCNT) = Val(J5012W + 0).ToString("#,0")
                        HJERRW(304, OUTCNT) = If(A("tb1_J0012") + A("tb1_J0022") + A("tb1_J0032") + A("tb1_J0042") + A("tb1_J0052") + A("tb1_J0162") + A("tb1_J0172") + 0 = J5012W + 0, "○", "×")
                        ' The query keeps only HCD 1 to 887, so every row falls into exactly one
                        ' of the two ranges. Exactly one ID of each pair from EJ73259 to EJ73266
                        ' is therefore shown.
                        HJERRW(65, OUTCNT) = If(A("tb1_HCD") >= 300 And A("tb1_HCD") <= 887, "EJ73260", "")
                        HJERRW(145, OUTCNT) = Val(A("tb1_J0012") + A("tb1_J0022") + A("tb1_J0032") + A("tb1_J0042") + A("tb1_J0052") + A("tb1_J0162") + A("tb1_J0172") + 0).ToString("#,0")
                        ' For HCD 300 to 887 the schedule total has J1003W subtracted before
                        ' comparing. For example, J5012W 1,200 minus J1003W 200 gives 1,000, and
                        ' the seven tb1 figures must total exactly 1,000 for ○.
                        HJERRW(225, OUTCNT) = Val(J5012W - J1003W + 0).ToString("#,0")
                        HJERRW(305, OUTCNT) = If(A("tb1_J0012") + A("tb1_J0022") + A("tb1_J0032") + A("tb1_J0042") + A("tb1_J0052") + A("tb1_J0162") + A("tb1_J0172") + 0 = J5012W - J1003W + 0, "○", "×")
                        ' EJ73261 and EJ73262 total the nine seventh-column figures plus the tb5
                        ' sum and compare the total with J0729W. Only the HCD 300 to 887 side
                        ' adjusts J0729W first.
                        HJERRW(66, OUTCNT) = If(A("tb1_HCD") >= 1 And A("tb1_HCD") <= 299, "EJ73261", "")
                        ' ZERO(34) is the tb5 nine-column sum, kept as a string, and it is "0"
                        ' when the tb5 row or any of its nine columns is NULL. This check uses >=
                        ' rather than equality, so a total above the compared figure still passes.
                        HJERRW(146, OUTCNT) = Val(A("tb1_J0017") + A("tb1_J0027") + A("tb1_J0037") + A("tb1_J0047") + A("tb1_J0057") + A("tb1_J0137") + A("tb1_J0147") + A("tb1_J0167") + A("tb1_J0177") + ZERO(34) + 0).ToString("#,0")
                        HJERRW(226, OUTCNT) = Val(J0729W + 0).ToString("#,0")
                        ' For example, a tb1 total of 900 plus a tb5 sum of 100 gives 1,000. That
                        ' passes against a J0729W of 1,000 or less and gives × against 1,001.
                        HJERRW(306, OUTCNT) = If(A("tb1_J0017") + A("tb1_J0027") + A("tb1_J0037") + A("tb1_J0047") + A("tb1_J0057") + A("tb1_J0137") + A("tb1_J0147") + A("tb1_J0167") + A("tb1_J0177") + ZERO(34) + 0 >= J0729W + 0, "○", "×")
                        HJERRW(67, OUTCNT) = If(A("tb1_HCD") >= 300 And A("tb1_HCD") <= 887, "EJ73262", "")
                        HJERRW(147, OUTCNT) = Val(A("tb1_J0017") + A("tb1_J0027") + A("tb1_J0037") + A("tb1_J0047") + A("tb1_J0057") + A("tb1_J0137") + A("tb1_J0147") + A("tb1_J0167") + A("tb1_J0177") + ZERO(34) + 0).ToString("#,0")
                        ' For HCD 300 to 887, J0017W is subtracted from J0729W, and the tb1 sum
                        ' passes if it is at least that figure.
                        HJERRW(227, OUTCNT) = Val(J0729W - J0017W + 0).ToString("#,0")
                        ' For example, if J0729W is 1,000 and J0017W is 300, the bound is 700, so
                        ' a total of 700 or more passes and 699 gives ×.
                        HJERRW(307, OUTCNT) = If(A("tb1_J0017") + A("tb1_J0027") + A("tb1_J0037") + A("tb1_J0047") + A("tb1_J0057") + A("tb1_J0137") + A("tb1_J0147") + A("tb1_J0167") + A("tb1_J0177") + ZERO(34) + 0 >= J0729W - J0017W + 0, "○", "×")
                        ' EJ73263 compares the sum of the second columns of pairs 07 to 11 with
                        ' J3019W and requires exact equality, for HCD 1 to 299 only.
                        HJERRW(68, OUTCNT) = If(A("tb1_HCD") >= 1 And A("tb1_HCD") <= 299, "EJ73263", "")
                        HJERRW(148, OUTCNT) = Val(A("tb1_J0072") + A("tb1_J0082") + A("tb1_J0092") + A("tb1_J0102") + A("tb1_J0112") + 0).ToString("#,0")
                        HJERRW(228, OUTCNT) = Val(J3019W + 0).ToString("#,0")
                        HJERRW(308, OUTCNT) = If(A("tb1_J0072") + A("tb1_J0082") + A("tb1_J0092") + A("tb1_J0102") + A("tb1_J0112") + 0 = J3019W + 0, "○", "×")
                        ' For HCD 300 to 887, J1013W is subtracted from J3019W before the exact
                        ' comparison with the five tb1 figures.
                        HJERRW(69, OUTCNT) = If(A("tb1_HCD") >= 300 And A("tb1_HCD") <= 887, "EJ73264", "")
                        HJERRW(149, OUTCNT) = Val(A("tb1_J0072") + A("tb1_J0082") + A("tb1_J0092") + A("tb1_J0102") + A("tb1_J0112") + 0).ToString("#,0")
                        HJERRW(229, OUTCNT) = Val(J3019W - J1013W + 0).ToString("#,0")
                        HJERRW(309, OUTCNT) = If(A("tb1_J0072") + A("tb1_J0082") + A("tb1_J0092") + A("tb1_J0102") + A("tb1_J0112") + 0 = J3019W - J1013W + 0, "○", "×")
                        ' EJ73265 requires J0132 plus J0142 to equal J5062W exactly for HCD 1 to
                        ' 299. For example, 300 plus 200 against 500 gives ○.
                        HJERRW(70, OUTCNT) = If(A("tb1_HCD") >= 1 And A("tb1_HCD") <= 299, "EJ73265", "")
                        HJERRW(150, OUTCNT) = Val(A("tb1_J0132") + A("tb1_J0142") + 0).ToString("#,0")
                        HJERRW(230, OUTCNT) = Val(J5062W + 0).ToString("#,0")

                        HJERRW(310, OUTCNT) = If(A("tb1_J0132") + A("tb1_J0142") + 0 = J5062W + 0, "○", "×")

                        HJERRW(71, OUTCNT) = If(A("tb1_HCD") >= 300 And A("tb1_HCD") <= 887, "EJ73266", "")
                        HJERRW(151, OUTCNT) = Val(A("tb1_J0132") + A("tb1_J0142") + 0).ToString("#,0")
                        ' For HCD 300 to 887, J1053W is subtracted from J5062W, and J0132 plus
                        ' J0142 must equal the result exactly.
                        HJERRW(231, OUTCNT) = Val(J5062W - J1053W + 0).ToString("#,0")

                        HJERRW(311, OUTCNT) = If(A("tb1_J0132") + A("tb1_J0142") + 0 = J5062W - J1053W + 0, "○", "×")


                        ' The ID is shown only when the denominator is non-zero, which covers the
                        ' case where the ratio was forced to 0 above.
                        HJERRW(72, OUTCNT) = If(A("tb1_J0011") <> 0, "EJ73267", "")
                        ' The format "#,0.00" shows the ratio, already rounded, with two decimal
                        ' places, so 0.85 appears as "0.85" and 0 appears as "0.00".
                        HJERRW(152, OUTCNT) = Val(W_0011_0012 + 0).ToString("#,0.00")
                        ' The compared column holds a fixed label rather than a number. The bounds
                        ' actually tested are in the mark line below, so changing the band means
                        ' changing both the label and the test.
                        HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                        ' The band is 0.70 or more and below 0.90, which matches the label "0.70 ～
                        ' 0.89". The ratio was already rounded to two places, so 0.899 becomes
                        ' 0.90 and gets △, while 0.70 gets ○. Outside the band the mark is △, a
                        ' warning rather than ×.
                        HJERRW(312, OUTCNT) = If(W_0011_0012 + 0 >= 0.7 And W_0011_0012 + 0 < 0.9, "○", "△")

                        HJERRW(73, OUTCNT) = If(A("tb1_J0021") <> 0, "EJ73268", "")
                        HJERRW(153, OUTCNT) = Val(W_0021_0022 + 0).ToString("#,0.00")
                        HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                        HJERRW(313, OUTCNT) = If(W_0021_0022 + 0 >= 0.7 And W_0021_0022 + 0 < 0.9, "○", "△")

                        HJERRW(74, OUTCNT) = If(A("tb1_J0031") <> 0, "EJ73269", "")
                        HJERRW(154, OUTCNT) = Val(W_0031_0032 + 0).ToString("#,0.00")
                        HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                        HJERRW(314, OUTCNT) = If(W_0031_0032 + 0 >= 0.7 And W_0031_0032 + 0 < 0.9, "○", "△")

                        HJERRW(75, OUTCNT) = If(A("tb1_J0041") <> 0, "EJ73270", "")
                        HJERRW(155, OUTCNT) = Val(W_0041_0042 + 0).ToString("#,0.00")
                        HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                        HJERRW(315, OUTCNT) = If(W_0041_0042 + 0 >= 0.7 And W_0041_0042 + 0 < 0.9, "○", "△")

                        HJERRW(76, OUTCNT) = If(A("tb1_J0051") <> 0, "EJ73271", "")
                        HJERRW(156, OUTCNT) = Val(W_0051_0052 + 0).ToString("#,0.00")
                        HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                        HJERRW(316, OUTCNT) = If(W_0051_0052 + 0 >= 0.7 And W_0051_0052 + 0 < 0.9, "○", "△")

                        ' These positions are left blank to keep the IDs EJ73272 to EJ73276 unused
                        ' and the later columns aligned.
                        HJERRW(77, OUTCNT) = ""
                        HJERRW(157, OUTCNT) = ""
                        HJERRW(237, OUTCNT) = ""
                        HJERRW(317, OUTCNT) = ""
                        HJERRW(78, OUTCNT) = ""
                        HJERRW(158, OUTCNT) = ""
                        HJERRW(238, OUTCNT) = ""
                        HJERRW(318, OUTCNT) = ""
                        HJERRW(79, OUTCNT) = ""
                        HJERRW(159, OUTCNT) = ""
                        HJERRW(239, OUTCNT) = ""
                        HJERRW(319, OUTCNT) = ""
                        HJERRW(80, OUTCNT) = ""
                        HJERRW(160, OUTCNT) = ""
                        HJERRW(240, OUTCNT) = ""
                        HJERRW(320, OUTCNT) = ""
                        HJERRW(81, OUTCNT) = ""
                        HJERRW(161, OUTCNT) = ""
                        HJERRW(241, OUTCNT) = ""
                        HJERRW(321, OUTCNT) = ""

                        ' The ratio checks resume at column 82 with the same 0.70-to-below-0.90
                        ' band and the same non-zero-denominator rule for showing the ID.
                        HJERRW(82, OUTCNT) = If(A("tb1_J0131") <> 0, "EJ73277", "")
                        HJERRW(162, OUTCNT) = Val(W_0131_0132 + 0).ToString("#,0.00")
                        HJERRW(242, OUTCNT) = "0.70 ～ 0.89"
                        HJERRW(322, OUTCNT) = If(W_0131_0132 + 0 >= 0.7 And W_0131_0132 + 0 < 0.9, "○", "△")

                        HJERRW(83, OUTCNT) = If(A("tb1_J0141") <> 0, "EJ73278", "")
                        HJERRW(163, OUTCNT) = Val(W_0141_0142 + 0).ToString("#,0.00")
                        HJERRW(243, OUTCNT) = "0.70 ～ 0.89"
                        HJERRW(323, OUTCNT) = If(W_0141_0142 + 0 >= 0.7 And W_0141_0142 + 0 < 0.9, "○", "△")

                        HJERRW(84, OUTCNT) = If(A("tb1_J0161") <> 0, "EJ73279", "")
                        HJERRW(164, OUTCNT) = Val(W_0161_0162 + 0).ToString("#,0.00")
                        HJERRW(244, OUTCNT) = "0.70 ～ 0.89"
                        HJERRW(324, OUTCNT) = If(W_0161_0162 + 0 >= 0.7 And W_0161_0162 + 0 < 0.9, "○", "△")

                        HJERRW(85, OUTCNT) = If(A("tb1_J0171") <> 0, "EJ73280", "")
                        HJERRW(165, OUTCNT) = Val(W_0171_0172 + 0).ToString("#,0.00")
                        HJERRW(245, OUTCNT) = "0.70 ～ 0.89"
                        ' This is the last check column. Columns 326 to 400 of the row are not
                        ' written by this function.
                        HJERRW(325, OUTCNT) = If(W_0171_0172 + 0 >= 0.7 And W_0171_0172 + 0 < 0.9, "○", "△")

                    Loop
                End If
            End With

            ' The reader is set to Nothing after disposal so the Finally block does not dispose it
            ' a second time. If an exception is thrown before this point, Finally disposes it
            ' instead.
            A.Dispose()
            A = Nothing

        Catch ex As Exception
            ' On any error the exception is rethrown with the function name prefixed and the
            ' original kept as the inner exception. The caller therefore sees an exception, never
            ' a False return.
            Throw New Exception("J07032CHK " & ex.Message, ex)
        Finally
            'オブジェクトの破棄
            If Not A Is Nothing Then
                A.Dispose()
            End If
        End Try

        ' True is returned even when no rows matched. In that case HJERRW and OUTCNT are left
        ' unchanged.
        J07032CHK = True

    End Function


End Class
