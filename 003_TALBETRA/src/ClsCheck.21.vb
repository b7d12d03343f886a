' Cross-checks totals in the JISY07012 and JISY07022 tables for one year and prefecture code, and
' records each result as a column of the shared HJERRW grid. Each function builds a SQL query from
' the global year, prefecture and HCD values plus its g選択 argument, and reads the rows through
' dbj.ExecuteSql2. For every row it increments OUTCNT, widens HJERRW by one column and fills fixed
' row slots: identifiers in rows 0–5, check IDs from row 6, left-hand values from row 86,
' right-hand values from row 166 and the ○/×/△ verdict from row 246. Nothing here resets OUTCNT or
' HJERRW, so each call appends after whatever is already stored.
Imports System.Data.Odbc

Partial Public Class ClsCheck
    ''' <summary>
    ''' Checks DIV=11 rows of JISY07012 with three sums, all tagged with code 720: J5191 against
    ''' J2191+J3191 (EJ61211), J5491 against J2491+J3491 (EJ61212), and J5791 against J2791+J3791
    ''' (EJ61213). It returns True once the query and loop finish, and rethrows any failure with the
    ''' function name prefixed.
    ''' </summary>
    Public Function J060123CHK(g選択 As Integer) As Boolean
        Dim rsj As OdbcDataReader = Nothing
        Dim strSql As String = ""


        ' The tb1_ aliases are the names the loop later passes to rsj.Item, so an alias and its
        ' lookup must change together.
        strSql = "SELECT "
        strSql += " tb1.NENDO As tb1_NENDO"
        strSql += ", tb1.TUKI As tb1_TUKI"
        strSql += ", tb1.TCD As tb1_TCD"
        strSql += ", tb1.HCD As tb1_HCD"
        strSql += ", tb1.J5191 As tb1_J5191"
        strSql += ", tb1.J2191 As tb1_J2191"
        strSql += ", tb1.J3191 As tb1_J3191"
        strSql += ", tb1.J5491 As tb1_J5491"
        strSql += ", tb1.J2491 As tb1_J2491"
        strSql += ", tb1.J3491 As tb1_J3491"
        strSql += ", tb1.J5791 As tb1_J5791"
        strSql += ", tb1.J2791 As tb1_J2791"
        strSql += ", tb1.J3791 As tb1_J3791"
        strSql += " FROM JISY07012 As tb1 "
        ' Because AND binds tighter than OR, g選択 is embedded as a literal that switches between
        ' two branches. With g選択=0 and HCD 305, the filter reads "tb1.HCD=305 AND 0=0 OR (...)=1
        ' AND 0=1", so only that one HCD is kept. With g選択=1, the "1=0" kills the first branch,
        ' and every HCD whose 保険者マスタ row has SEL=1 is kept.
        strSql += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & "tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)" & ") AND "
        ' BETWEEN is inclusive and applies in both modes, so an HCD outside 300–887 returns no
        ' rows even when it is requested directly.
        strSql += "tb1.HCD between 300 AND 887" & " AND "
        strSql += "tb1.DIV=11 "

        J060123CHK = False

        Try
            rsj = dbj.ExecuteSql2(strSql)

            If rsj.HasRows Then
                While rsj.Read()
                    Dim 年度 As Date = rsj.Item("tb1_NENDO")
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT is incremented before the resize so that the new record's column
                    ' index equals the new count. ReDim Preserve can only grow the last dimension,
                    ' which is why records are columns and the 401 row slots stay fixed.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = rsj.Item("tb1_NENDO")
                    ' TUKI can be null and is stored as an empty string. The other identifier
                    ' columns are copied as they are.
                    If IsDBNull(rsj.Item("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = rsj.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rsj.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = rsj.Item("tb1_HCD")
                    ' Rows 4 and 5 carry the fixed code and form label, so every record from this
                    ' check can be traced to its form.
                    HJERRW(4, OUTCNT) = 720
                    HJERRW(5, OUTCNT) = "様式第６－１（その２－３）"
                    HJERRW(6, OUTCNT) = "EJ61211"

                    ' For check k (0-based), row 6+k holds the ID, 86+k the left value, 166+k the
                    ' right value and 246+k the verdict. Val yields a Double, and "#,0" adds
                    ' thousands separators with no decimals, so 1234567 is shown as "1,234,567".
                    HJERRW(86, OUTCNT) = Val(rsj.Item("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(rsj.Item("tb1_J2191") + rsj.Item("tb1_J3191") + 0).ToString("#,0")
                    ' The comparison uses the raw column values, not the formatted strings. For
                    ' example, J5191=500 with J2191=300 and J3191=200 gives ○; if J3191 were 150,
                    ' it gives × and shows 500 against 450.
                    HJERRW(246, OUTCNT) = If(rsj.Item("tb1_J5191") + 0 = rsj.Item("tb1_J2191") + rsj.Item("tb1_J3191") + 0, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ61212"

                    HJERRW(87, OUTCNT) = Val(rsj.Item("tb1_J5491") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(rsj.Item("tb1_J2491") + rsj.Item("tb1_J3491") + 0).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(rsj.Item("tb1_J5491") + 0 = rsj.Item("tb1_J2491") + rsj.Item("tb1_J3491") + 0, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ61213"

                    HJERRW(88, OUTCNT) = Val(rsj.Item("tb1_J5791") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(rsj.Item("tb1_J2791") + rsj.Item("tb1_J3791") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(rsj.Item("tb1_J5791") + 0 = rsj.Item("tb1_J2791") + rsj.Item("tb1_J3791") + 0, "○", "×")
                End While
            End If

            ' The reader is disposed and cleared on success so the Finally block does not dispose
            ' it again. On an error rsj is still set, and Finally releases it.
            rsj.Dispose()
            rsj = Nothing

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the prefix tells the
            ' caller which check failed.
            Throw New Exception("J060123CHK " & ex.Message, ex)
        Finally
            If IsNothing(rsj) = False Then
                rsj.Dispose()
            End If
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Uses the same query shape as J060123CHK, but for DIV=14 and code 721, and records only the
    ''' J5191 against J2191+J3191 check (EJ61211). Only rows 6, 86, 166 and 246 of its columns carry
    ''' check data.
    ''' </summary>
    Public Function J060124CHK(g選択 As Integer) As Boolean
        Dim rsj As OdbcDataReader = Nothing
        Dim strSql As String = ""


        strSql = "SELECT "
        strSql += " tb1.NENDO As tb1_NENDO"
        strSql += ", tb1.TUKI As tb1_TUKI"
        strSql += ", tb1.TCD As tb1_TCD"
        strSql += ", tb1.HCD As tb1_HCD"
        strSql += ", tb1.J5191 As tb1_J5191"
        strSql += ", tb1.J2191 As tb1_J2191"
        strSql += ", tb1.J3191 As tb1_J3191"
        strSql += ", tb1.J5491 As tb1_J5491"
        strSql += ", tb1.J2491 As tb1_J2491"
        strSql += ", tb1.J3491 As tb1_J3491"
        strSql += ", tb1.J5791 As tb1_J5791"
        strSql += ", tb1.J2791 As tb1_J2791"
        strSql += ", tb1.J3791 As tb1_J3791"
        strSql += " FROM JISY07012 As tb1 "
        strSql += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & "tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)" & ") AND "
        strSql += "tb1.HCD between 300 AND 887" & " AND "
        ' Only the DIV value separates this query from J060123CHK's.
        strSql += "tb1.DIV=14 "

        J060124CHK = False

        Try
            rsj = dbj.ExecuteSql2(strSql)

            If rsj.HasRows Then
                While rsj.Read()
                    Dim 年度 As Date = rsj.Item("tb1_NENDO")
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = rsj.Item("tb1_NENDO")
                    If IsDBNull(rsj.Item("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = rsj.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rsj.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = rsj.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = 721
                    HJERRW(5, OUTCNT) = "様式第６－１（その２－４）"
                    HJERRW(6, OUTCNT) = "EJ61211"

                    HJERRW(86, OUTCNT) = Val(rsj.Item("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(rsj.Item("tb1_J2191") + rsj.Item("tb1_J3191") + 0).ToString("#,0")
                    HJERRW(246, OUTCNT) = If(rsj.Item("tb1_J5191") + 0 = rsj.Item("tb1_J2191") + rsj.Item("tb1_J3191") + 0, "○", "×")
                End While
            End If

            rsj.Dispose()
            rsj = Nothing

        Catch ex As Exception
            Throw New Exception("J060124CHK " & ex.Message, ex)
        Finally
            If IsNothing(rsj) = False Then
                rsj.Dispose()
            End If
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Compares DIV=01 rows of JISY07012 with the DIV=01 row of JISY061 for the same NENDO, TCD and
    ''' HCD, all under code 717. The checks are J5211 against tb2.J0051 (EJ61201), J5191 against
    ''' tb2.J0061 (EJ61202), and J5191 against J2191+J3191 within tb1 (EJ61203).
    ''' </summary>
    Public Function J06012CHK(g選択 As Integer) As Boolean
        Dim rsj As OdbcDataReader = Nothing
        Dim strSql As String = ""


        strSql = "SELECT "
        strSql += " tb1.NENDO As tb1_NENDO"
        strSql += ", tb1.TUKI As tb1_TUKI"
        strSql += ", tb1.TCD As tb1_TCD"
        strSql += ", tb1.HCD As tb1_HCD"
        strSql += ", tb1.J5211 As tb1_J5211"
        strSql += ", tb1.J5191 As tb1_J5191"
        strSql += ", tb1.J2191 As tb1_J2191"
        strSql += ", tb1.J3191 As tb1_J3191"

        strSql += ", tb2.J0051 As tb2_J0051"
        strSql += ", tb2.J0061 As tb2_J0061"

        strSql += " FROM JISY07012 As tb1 "
        ' The LEFT JOIN keeps JISY07012 rows that have no JISY061 match, and tb2's columns come
        ' back null for those rows.
        strSql += " LEFT JOIN JISY061 As tb2"
        strSql += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=01)"
        strSql += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & "tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)" & ") AND "
        strSql += "tb1.HCD between 300 AND 887" & " AND "
        strSql += "tb1.DIV=01 "

        J06012CHK = False

        Try
            rsj = dbj.ExecuteSql2(strSql)

            If rsj.HasRows Then
                While rsj.Read()
                    Dim 年度 As Date = rsj.Item("tb1_NENDO")

                    ' The slots default to "0", so a missing or null joined value compares as
                    ' zero. For example, J5211=1,000 with no JISY061 row shows 1,000 against 0 and
                    ' is marked △. Only R(0) and R(1) are filled.
                    Dim R() As String = New String(2) {}
                    For cnt = 0 To 2
                        R(cnt) = "0"
                    Next
                    If rsj.HasRows Then
                        If IsDBNull(rsj.Item("tb2_J0051")) = False Then
                            R(0) = rsj.Item("tb2_J0051")
                        End If
                        If IsDBNull(rsj.Item("tb2_J0061")) = False Then
                            R(1) = rsj.Item("tb2_J0061")
                        End If
                    End If

                    ' Val parses the stored string to a Double, which is then converted to Decimal
                    ' for the comparisons below.
                    Dim 給付費総額_国 As Decimal = Val(R(0))
                    Dim 給付費総額_府県 As Decimal = Val(R(1))

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = rsj.Item("tb1_NENDO")
                    If IsDBNull(rsj.Item("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = rsj.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rsj.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = rsj.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = 717
                    HJERRW(5, OUTCNT) = "様式第６－１（その２）"
                    HJERRW(6, OUTCNT) = "EJ61201"

                    HJERRW(86, OUTCNT) = Val(rsj.Item("tb1_J5211") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(給付費総額_国).ToString("#,0")
                    ' Mismatches against the other table are marked △; × is kept for the sum check
                    ' inside the same row.
                    HJERRW(246, OUTCNT) = If(rsj.Item("tb1_J5211") + 0 = 給付費総額_国, "○", "△")
                    HJERRW(7, OUTCNT) = "EJ61202"

                    HJERRW(87, OUTCNT) = Val(rsj.Item("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(給付費総額_府県).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(rsj.Item("tb1_J5191") + 0 = 給付費総額_府県, "○", "△")
                    HJERRW(8, OUTCNT) = "EJ61203"

                    HJERRW(88, OUTCNT) = Val(rsj.Item("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(rsj.Item("tb1_J2191") + rsj.Item("tb1_J3191") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(rsj.Item("tb1_J5191") + 0 = rsj.Item("tb1_J2191") + rsj.Item("tb1_J3191") + 0, "○", "×")
                End While
            End If

            rsj.Dispose()
            rsj = Nothing

        Catch ex As Exception
            Throw New Exception("J06012CHK " & ex.Message, ex)
        Finally
            If IsNothing(rsj) = False Then
                rsj.Dispose()
            End If
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Checks DIV=00 rows of JISY07022 against two rows of JISY062 with the same NENDO, TCD and HCD
    ''' (tb2 has DIV=00 and tb3 has DIV=01), all under code 725. The checks are J5211 against
    ''' tb2.J0051−tb3.J0051 (EJ62101), J5191 against tb2.J0061−tb3.J0061 (EJ62102), and J5191
    ''' against J1191+J2191+J3191+J4191 (EJ62103).
    ''' </summary>
    Public Function J06021CHK(g選択 As Integer) As Boolean
        Dim rsj As OdbcDataReader = Nothing
        Dim strSql As String = ""


        strSql = "SELECT "
        strSql += " tb1.NENDO As tb1_NENDO"
        strSql += ", tb1.TUKI As tb1_TUKI"
        strSql += ", tb1.TCD As tb1_TCD"
        strSql += ", tb1.HCD As tb1_HCD"
        strSql += ", tb1.J5211 As tb1_J5211"
        strSql += ", tb1.J5191 As tb1_J5191"
        strSql += ", tb1.J1191 As tb1_J1191"
        strSql += ", tb1.J2191 As tb1_J2191"
        strSql += ", tb1.J3191 As tb1_J3191"
        strSql += ", tb1.J4191 As tb1_J4191"

        strSql += ", tb2.J0051 As tb2_J0051"
        strSql += ", tb2.J0061 As tb2_J0061"

        strSql += ", tb3.J0051 As tb3_J0051"
        strSql += ", tb3.J0061 As tb3_J0061"

        strSql += " FROM JISY07022 As tb1 "
        strSql += " LEFT JOIN JISY062 As tb2"
        strSql += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=00)"
        ' Joining JISY062 twice under different aliases puts both DIV rows on one result row.
        ' Either side may be null when its row is missing.
        strSql += " LEFT JOIN JISY062 As tb3"
        strSql += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"
        strSql += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & "tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)" & ") AND "
        strSql += "tb1.HCD between 300 AND 887" & " AND "
        strSql += "tb1.DIV=00 "

        J06021CHK = False

        Try
            rsj = dbj.ExecuteSql2(strSql)

            If rsj.HasRows Then
                While rsj.Read()
                    Dim 年度 As Date = rsj.Item("tb1_NENDO")

                    ' R(0) to R(3) receive tb2.J0051, tb2.J0061, tb3.J0051 and tb3.J0061 in that
                    ' order. Each defaults to "0" when null, so a missing tb3 row leaves the tb2
                    ' value unreduced.
                    Dim R() As String = New String(4) {}
                    For cnt = 0 To 4
                        R(cnt) = "0"
                    Next
                    If rsj.HasRows Then
                        If IsDBNull(rsj.Item("tb2_J0051")) = False Then
                            R(0) = rsj.Item("tb2_J0051")
                        End If
                        If IsDBNull(rsj.Item("tb2_J0061")) = False Then
                            R(1) = rsj.Item("tb2_J0061")
                        End If
                        If IsDBNull(rsj.Item("tb3_J0051")) = False Then
                            R(2) = rsj.Item("tb3_J0051")
                        End If
                        If IsDBNull(rsj.Item("tb3_J0061")) = False Then
                            R(3) = rsj.Item("tb3_J0061")
                        End If
                    End If

                    ' Each expected value is the tb2 column minus the same column from tb3, so the
                    ' names pair R(0) with R(2) and R(1) with R(3).
                    Dim 給付費総額_国 As Decimal = Val(R(0))
                    Dim 患者負担金_国 As Decimal = Val(R(2))
                    Dim 給付費総額_府県 As Decimal = Val(R(1))
                    Dim 患者負担金_府県 As Decimal = Val(R(3))

                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = rsj.Item("tb1_NENDO")
                    If IsDBNull(rsj.Item("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = rsj.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rsj.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = rsj.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = 725
                    HJERRW(5, OUTCNT) = "様式第６－２（その１）"
                    HJERRW(6, OUTCNT) = "EJ62101"

                    HJERRW(86, OUTCNT) = Val(rsj.Item("tb1_J5211") + 0).ToString("#,0")
                    ' For example, tb2.J0051=10,000 and tb3.J0051=3,000 give an expected 7,000.
                    ' J5211=7,000 is marked ○, and any other value is marked △.
                    HJERRW(166, OUTCNT) = Val(給付費総額_国 - 患者負担金_国).ToString("#,0")
                    HJERRW(246, OUTCNT) = If(rsj.Item("tb1_J5211") + 0 = 給付費総額_国 - 患者負担金_国, "○", "△")
                    HJERRW(7, OUTCNT) = "EJ62102"

                    HJERRW(87, OUTCNT) = Val(rsj.Item("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(給付費総額_府県 - 患者負担金_府県).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(rsj.Item("tb1_J5191") + 0 = 給付費総額_府県 - 患者負担金_府県, "○", "△")
                    HJERRW(8, OUTCNT) = "EJ62103"

                    HJERRW(88, OUTCNT) = Val(rsj.Item("tb1_J5191") + 0).ToString("#,0")
                    ' The sum check covers four parts here instead of two. For example,
                    ' 100+200+300+400=1,000 must equal J5191 for ○; otherwise the check shows ×.
                    HJERRW(168, OUTCNT) = Val(rsj.Item("tb1_J1191") + rsj.Item("tb1_J2191") + rsj.Item("tb1_J3191") + rsj.Item("tb1_J4191") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(rsj.Item("tb1_J5191") + 0 = rsj.Item("tb1_J1191") + rsj.Item("tb1_J2191") + rsj.Item("tb1_J3191") + rsj.Item("tb1_J4191") + 0, "○", "×")
                End While
            End If

            rsj.Dispose()
            rsj = Nothing

        Catch ex As Exception
            Throw New Exception("J06021CHK " & ex.Message, ex)
        Finally
            If IsNothing(rsj) = False Then
                rsj.Dispose()
            End If
        End Try

        Return True
    End Function
End Class
