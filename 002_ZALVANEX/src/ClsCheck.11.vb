' Runs a fixed set of formula checks on one month's data: a single SQL query joins each GETUC0 row
' for the requested TUKI and TCD with its GETUC02–GETUC05 rows and, through a LEFT JOIN, the same
' key one year earlier. Each returned row becomes one new column of the two-dimensional array
' GETUERRW, filled with its keys, a form number and title, and then 48 checks, each stored as a
' check code, a reported value, a computed value and a ○, × or △ mark. GETUERRW and the counter
' OUTCNT are not declared in the method, so they keep their contents across calls and several
' check routines can append to one result set. gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are
' likewise read from outside the method and must hold the wanted values before the call.
Imports System.Data.SqlClient
Imports System.Web.Configuration

Partial Public Class ClsCheck

    '''<summary>
    '''Ｃ表Ｃ−１計算式チェック（GC0CHK512）
    '''</summary>
    Public Function GC0CHK512(ByVal g選択 As Integer) As Boolean
        Dim w1 As Date
        ' Starts as Nothing so the Finally block can test it even when ExecuteSql2 throws before
        ' anything is assigned.
        Dim dtrSubC01 As Odbc.OdbcDataReader = Nothing
        Dim SQLWRK As String = ""

        ' Every column is aliased as its table alias plus an underscore plus the column name,
        ' because GETUC0 is joined twice (tb1 and tb6) and both copies expose G0C025 and G0C026;
        ' the loop reads the reader only by these aliases, so renaming an alias here means
        ' renaming every lookup of it below.
        SQLWRK = "SELECT "
        SQLWRK = SQLWRK & " tb1.NENDO As tb1_NENDO"
        SQLWRK = SQLWRK & ", tb1.TUKI As tb1_TUKI"
        SQLWRK = SQLWRK & ", tb1.TCD As tb1_TCD"
        SQLWRK = SQLWRK & ", tb1.HCD As tb1_HCD"

        ' tb1 supplies the equality checks EGCC186 and EGCC187, the EGCC340 sum, and G0C025 and
        ' G0C026, the current-year numerators of the four ratio checks.
        SQLWRK = SQLWRK & ", tb1.G0C181 As tb1_G0C181"
        SQLWRK = SQLWRK & ", tb1.G0C107 As tb1_G0C107"
        SQLWRK = SQLWRK & ", tb1.G0C182 As tb1_G0C182"
        SQLWRK = SQLWRK & ", tb1.G0C109 As tb1_G0C109"
        SQLWRK = SQLWRK & ", tb1.G0C145 As tb1_G0C145"
        SQLWRK = SQLWRK & ", tb1.G0C146 As tb1_G0C146"
        SQLWRK = SQLWRK & ", tb1.G0C147 As tb1_G0C147"
        SQLWRK = SQLWRK & ", tb1.G0C150 As tb1_G0C150"
        SQLWRK = SQLWRK & ", tb1.G0C025 As tb1_G0C025"
        SQLWRK = SQLWRK & ", tb1.G0C026 As tb1_G0C026"

        ' tb2 supplies the equality checks EGCC171, EGCC172, EGCC188 and EGCC189 and the EGCC342
        ' sum.
        SQLWRK = SQLWRK & ", tb2.G0C187 As tb2_G0C187"
        SQLWRK = SQLWRK & ", tb2.G0C459 As tb2_G0C459"
        SQLWRK = SQLWRK & ", tb2.G0C188 As tb2_G0C188"
        SQLWRK = SQLWRK & ", tb2.G0C461 As tb2_G0C461"
        SQLWRK = SQLWRK & ", tb2.G0C193 As tb2_G0C193"
        SQLWRK = SQLWRK & ", tb2.G0C453 As tb2_G0C453"
        SQLWRK = SQLWRK & ", tb2.G0C194 As tb2_G0C194"
        SQLWRK = SQLWRK & ", tb2.G0C455 As tb2_G0C455"
        SQLWRK = SQLWRK & ", tb2.G0C223 As tb2_G0C223"
        SQLWRK = SQLWRK & ", tb2.G0C224 As tb2_G0C224"
        SQLWRK = SQLWRK & ", tb2.G0C225 As tb2_G0C225"
        SQLWRK = SQLWRK & ", tb2.G0C227 As tb2_G0C227"

        ' tb3 supplies the sum checks EGCC098 to EGCC103 and EGCC343 and the equality checks
        ' EGCC173, EGCC174, EGCC190 and EGCC191.
        SQLWRK = SQLWRK & ", tb3.G0C288 As tb3_G0C288"
        SQLWRK = SQLWRK & ", tb3.G0C241 As tb3_G0C241"
        SQLWRK = SQLWRK & ", tb3.G0C253 As tb3_G0C253"
        SQLWRK = SQLWRK & ", tb3.G0C270 As tb3_G0C270"
        SQLWRK = SQLWRK & ", tb3.G0C282 As tb3_G0C282"
        SQLWRK = SQLWRK & ", tb3.G0C289 As tb3_G0C289"
        SQLWRK = SQLWRK & ", tb3.G0C242 As tb3_G0C242"
        SQLWRK = SQLWRK & ", tb3.G0C271 As tb3_G0C271"
        SQLWRK = SQLWRK & ", tb3.G0C283 As tb3_G0C283"
        SQLWRK = SQLWRK & ", tb3.G0C290 As tb3_G0C290"
        SQLWRK = SQLWRK & ", tb3.G0C243 As tb3_G0C243"
        SQLWRK = SQLWRK & ", tb3.G0C254 As tb3_G0C254"
        SQLWRK = SQLWRK & ", tb3.G0C272 As tb3_G0C272"
        SQLWRK = SQLWRK & ", tb3.G0C284 As tb3_G0C284"
        SQLWRK = SQLWRK & ", tb3.G0C291 As tb3_G0C291"
        SQLWRK = SQLWRK & ", tb3.G0C244 As tb3_G0C244"
        SQLWRK = SQLWRK & ", tb3.G0C255 As tb3_G0C255"
        SQLWRK = SQLWRK & ", tb3.G0C273 As tb3_G0C273"
        SQLWRK = SQLWRK & ", tb3.G0C285 As tb3_G0C285"
        SQLWRK = SQLWRK & ", tb3.G0C293 As tb3_G0C293"
        SQLWRK = SQLWRK & ", tb3.G0C246 As tb3_G0C246"
        SQLWRK = SQLWRK & ", tb3.G0C257 As tb3_G0C257"
        SQLWRK = SQLWRK & ", tb3.G0C275 As tb3_G0C275"
        SQLWRK = SQLWRK & ", tb3.G0C287 As tb3_G0C287"
        SQLWRK = SQLWRK & ", tb3.G0C483 As tb3_G0C483"
        SQLWRK = SQLWRK & ", tb3.G0C485 As tb3_G0C485"
        SQLWRK = SQLWRK & ", tb3.G0C247 As tb3_G0C247"
        SQLWRK = SQLWRK & ", tb3.G0C477 As tb3_G0C477"
        SQLWRK = SQLWRK & ", tb3.G0C248 As tb3_G0C248"
        SQLWRK = SQLWRK & ", tb3.G0C479 As tb3_G0C479"
        SQLWRK = SQLWRK & ", tb3.G0C277 As tb3_G0C277"
        SQLWRK = SQLWRK & ", tb3.G0C278 As tb3_G0C278"
        SQLWRK = SQLWRK & ", tb3.G0C279 As tb3_G0C279"
        SQLWRK = SQLWRK & ", tb3.G0C281 As tb3_G0C281"

        ' tb4 supplies the row sums EGCC290 to EGCC294, the cross sums EGCC120 to EGCC125, the
        ' EGCC344 sum and the equality checks EGCC175, EGCC176, EGCC192 and EGCC193.
        SQLWRK = SQLWRK & ", tb4.G0C296 As tb4_G0C296"
        SQLWRK = SQLWRK & ", tb4.G0C297 As tb4_G0C297"
        SQLWRK = SQLWRK & ", tb4.G0C298 As tb4_G0C298"
        SQLWRK = SQLWRK & ", tb4.G0C300 As tb4_G0C300"
        SQLWRK = SQLWRK & ", tb4.G0C302 As tb4_G0C302"
        SQLWRK = SQLWRK & ", tb4.G0C303 As tb4_G0C303"
        SQLWRK = SQLWRK & ", tb4.G0C304 As tb4_G0C304"
        SQLWRK = SQLWRK & ", tb4.G0C306 As tb4_G0C306"
        SQLWRK = SQLWRK & ", tb4.G0C325 As tb4_G0C325"
        SQLWRK = SQLWRK & ", tb4.G0C326 As tb4_G0C326"
        SQLWRK = SQLWRK & ", tb4.G0C327 As tb4_G0C327"
        SQLWRK = SQLWRK & ", tb4.G0C329 As tb4_G0C329"
        SQLWRK = SQLWRK & ", tb4.G0C337 As tb4_G0C337"
        SQLWRK = SQLWRK & ", tb4.G0C338 As tb4_G0C338"
        SQLWRK = SQLWRK & ", tb4.G0C339 As tb4_G0C339"
        SQLWRK = SQLWRK & ", tb4.G0C341 As tb4_G0C341"
        SQLWRK = SQLWRK & ", tb4.G0C343 As tb4_G0C343"
        SQLWRK = SQLWRK & ", tb4.G0C344 As tb4_G0C344"
        SQLWRK = SQLWRK & ", tb4.G0C345 As tb4_G0C345"
        SQLWRK = SQLWRK & ", tb4.G0C347 As tb4_G0C347"
        SQLWRK = SQLWRK & ", tb4.G0C342 As tb4_G0C342"
        SQLWRK = SQLWRK & ", tb4.G0C295 As tb4_G0C295"
        SQLWRK = SQLWRK & ", tb4.G0C307 As tb4_G0C307"
        SQLWRK = SQLWRK & ", tb4.G0C324 As tb4_G0C324"
        SQLWRK = SQLWRK & ", tb4.G0C336 As tb4_G0C336"
        SQLWRK = SQLWRK & ", tb4.G0C308 As tb4_G0C308"
        SQLWRK = SQLWRK & ", tb4.G0C309 As tb4_G0C309"
        SQLWRK = SQLWRK & ", tb4.G0C311 As tb4_G0C311"
        SQLWRK = SQLWRK & ", tb4.G0C507 As tb4_G0C507"
        SQLWRK = SQLWRK & ", tb4.G0C509 As tb4_G0C509"
        SQLWRK = SQLWRK & ", tb4.G0C301 As tb4_G0C301"
        SQLWRK = SQLWRK & ", tb4.G0C501 As tb4_G0C501"
        SQLWRK = SQLWRK & ", tb4.G0C503 As tb4_G0C503"
        SQLWRK = SQLWRK & ", tb4.G0C331 As tb4_G0C331"
        SQLWRK = SQLWRK & ", tb4.G0C332 As tb4_G0C332"
        SQLWRK = SQLWRK & ", tb4.G0C333 As tb4_G0C333"
        SQLWRK = SQLWRK & ", tb4.G0C335 As tb4_G0C335"

        ' tb5 supplies the sum checks EGCC303 to EGCC308 and EGCC341 and the equality checks
        ' EGCC309 to EGCC312.
        SQLWRK = SQLWRK & ", tb5.G0C555 As tb5_G0C555"
        SQLWRK = SQLWRK & ", tb5.G0C556 As tb5_G0C556"
        SQLWRK = SQLWRK & ", tb5.G0C557 As tb5_G0C557"
        SQLWRK = SQLWRK & ", tb5.G0C558 As tb5_G0C558"
        SQLWRK = SQLWRK & ", tb5.G0C554 As tb5_G0C554"
        SQLWRK = SQLWRK & ", tb5.G0C530 As tb5_G0C530"
        SQLWRK = SQLWRK & ", tb5.G0C540 As tb5_G0C540"
        SQLWRK = SQLWRK & ", tb5.G0C544 As tb5_G0C544"
        SQLWRK = SQLWRK & ", tb5.G0C549 As tb5_G0C549"
        SQLWRK = SQLWRK & ", tb5.G0C531 As tb5_G0C531"
        SQLWRK = SQLWRK & ", tb5.G0C545 As tb5_G0C545"
        SQLWRK = SQLWRK & ", tb5.G0C550 As tb5_G0C550"
        SQLWRK = SQLWRK & ", tb5.G0C532 As tb5_G0C532"
        SQLWRK = SQLWRK & ", tb5.G0C541 As tb5_G0C541"
        SQLWRK = SQLWRK & ", tb5.G0C546 As tb5_G0C546"
        SQLWRK = SQLWRK & ", tb5.G0C551 As tb5_G0C551"
        SQLWRK = SQLWRK & ", tb5.G0C533 As tb5_G0C533"
        SQLWRK = SQLWRK & ", tb5.G0C542 As tb5_G0C542"
        SQLWRK = SQLWRK & ", tb5.G0C547 As tb5_G0C547"
        SQLWRK = SQLWRK & ", tb5.G0C552 As tb5_G0C552"
        SQLWRK = SQLWRK & ", tb5.G0C534 As tb5_G0C534"
        SQLWRK = SQLWRK & ", tb5.G0C543 As tb5_G0C543"
        SQLWRK = SQLWRK & ", tb5.G0C548 As tb5_G0C548"
        SQLWRK = SQLWRK & ", tb5.G0C553 As tb5_G0C553"
        SQLWRK = SQLWRK & ", tb5.G0C624 As tb5_G0C624"
        SQLWRK = SQLWRK & ", tb5.G0C626 As tb5_G0C626"
        SQLWRK = SQLWRK & ", tb5.G0C535 As tb5_G0C535"
        SQLWRK = SQLWRK & ", tb5.G0C618 As tb5_G0C618"
        SQLWRK = SQLWRK & ", tb5.G0C536 As tb5_G0C536"
        SQLWRK = SQLWRK & ", tb5.G0C620 As tb5_G0C620"
        SQLWRK = SQLWRK & ", tb5.G0C628 As tb5_G0C628"
        SQLWRK = SQLWRK & ", tb5.G0C629 As tb5_G0C629"
        SQLWRK = SQLWRK & ", tb5.G0C630 As tb5_G0C630"
        SQLWRK = SQLWRK & ", tb5.G0C631 As tb5_G0C631"

        ' tb6 provides only the prior-year G0C025 and G0C026, which become the divisors of the
        ' ratio checks EGCC360 to EGCC363.
        SQLWRK = SQLWRK & ", tb6.G0C025 As tb6_G0C025"
        SQLWRK = SQLWRK & ", tb6.G0C026 As tb6_G0C026"

        SQLWRK = SQLWRK & " FROM GETUC0 As tb1 "
        SQLWRK = SQLWRK & " LEFT JOIN GETUC0 As tb6"
        ' tb6 is the GETUC0 row with the same TCD and HCD whose TUKI is exactly one year before
        ' tb1.TUKI. Because this is a LEFT JOIN, a row with no prior-year match is still returned,
        ' with every tb6 column NULL.
        SQLWRK = SQLWRK & " ON(tb6.TUKI=(tb1.TUKI + INTERVAL '-1 years') AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"

        ' These are INNER JOINs, so a GETUC0 row with no matching row in any one of GETUC02 to
        ' GETUC05 for the same TCD, HCD and TUKI produces no output column at all.
        SQLWRK = SQLWRK & " INNER JOIN GETUC02 As tb2 On tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.TUKI =  tb2.TUKI"
        SQLWRK = SQLWRK & " INNER JOIN GETUC03 As tb3 On tb1.TCD =  tb3.TCD AND tb1.HCD =  tb3.HCD AND tb1.TUKI =  tb3.TUKI"
        SQLWRK = SQLWRK & " INNER JOIN GETUC04 As tb4 On tb1.TCD =  tb4.TCD AND tb1.HCD =  tb4.HCD AND tb1.TUKI =  tb4.TUKI"
        SQLWRK = SQLWRK & " INNER JOIN GETUC05 As tb5 On tb1.TCD =  tb5.TCD AND tb1.HCD =  tb5.HCD AND tb1.TUKI =  tb5.TUKI"
        ' AND binds tighter than OR, so HCD 999 and HCD 888 pass the first group whatever their
        ' TUKI, HCD 1–299 need TUKI on or after 2008/07/01, and HCD 300–887 need it on or after
        ' 2008/06/01. gﾈﾝｹﾞﾂ is quoted with any single quotes doubled, while the TCD and HCD
        ' values go in unquoted. g選択 is written in as a literal: with 0 the test reads 0=0 AND
        ' tb1.HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, with 1 it keeps every HCD whose 保険者マスタ row has SEL=1, and
        ' any other value matches nothing.
        SQLWRK = SQLWRK & " where ((tb1.TUKI >= '2008/07/01' AND tb1.HCD between 001 AND 299 OR tb1.HCD=999) OR (tb1.TUKI >= '2008/06/01' AND tb1.HCD between 300 AND 887 OR tb1.HCD=888)) AND tb1.TUKI='" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND tb4.TCD=tb5.TCD AND tb4.HCD=tb5.HCD AND tb4.TUKI=tb5.TUKI "

        ' Stays False until the last statement, but a failure leaves through the rethrow in the
        ' Catch block, so a normal return always gives True.
        GC0CHK512 = False

        Try

            dtrSubC01 = dbj.ExecuteSql2(SQLWRK)
            ' With no rows the loop is skipped, OUTCNT and GETUERRW stay as they were, and the
            ' method still returns True.
            If dtrSubC01.HasRows Then
                'チェックデータ抽出
                Do While dtrSubC01.Read()
                    w1 = dtrSubC01("tb1_NENDO")

                    ' Both prior-year values default to "0", so a missing tb6 row or a NULL column
                    ' gives a divisor of zero instead of an error when IsDBNull is tested.
                    Dim w2(2) As String
                    For i As Integer = 0 To 2
                        w2(i) = "0"
                    Next

                    If dtrSubC01.HasRows Then
                        If Not IsDBNull(dtrSubC01("tb6_G0C025")) Then
                            w2(0) = dtrSubC01("tb6_G0C025")
                        End If
                        If Not IsDBNull(dtrSubC01("tb6_G0C026")) Then
                            w2(1) = dtrSubC01("tb6_G0C026")
                        End If
                    End If

                    ' Val("0") is 0, so w021 and w022 are zero whenever the prior-year value is
                    ' absent or zero. The ratio checks test this to blank their code and store 0
                    ' instead of dividing.
                    Dim w021 As Decimal = Val(w2(0)) + 0
                    Dim w022 As Decimal = Val(w2(1)) + 0

                    ' OUTCNT is raised before use, so each row writes to the column one past the
                    ' highest column already written, whether that column came from this call or
                    ' an earlier one.
                    OUTCNT += 1
                    ' With Preserve only the last dimension may change, so the slot dimension
                    ' stays fixed at 0 to 400 while one column is added per row and all earlier
                    ' columns keep their contents.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Slots 0 to 3 hold the row keys. NENDO and TUKI are parsed and rewritten as
                    ' yyyy/MM/dd strings, and a NULL TUKI becomes an empty string.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(dtrSubC01("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(dtrSubC01("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(dtrSubC01("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If

                    GETUERRW(2, OUTCNT) = dtrSubC01("tb1_TCD")
                    GETUERRW(3, OUTCNT) = dtrSubC01("tb1_HCD")

                    ' Slots 4 and 5 get the same two constants for every row this method writes.
                    GETUERRW(4, OUTCNT) = 31
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（１）"

                    ' Each check k in 0 to 47 uses four slots: its code in 6+k, the reported value
                    ' in 90+k, the computed value in 174+k and the mark in 258+k. For example,
                    ' EGCC303 uses 6, 90, 174 and 258, and EGCC363 uses 53, 137, 221 and 305. A
                    ' new check must keep these offsets.
                    GETUERRW(6, OUTCNT) = "EGCC303"
                    ' Values are shown with thousands separators, so 1234567 prints as 1,234,567.
                    ' For example, with G0C555 = 100 and parts 40, 35 and 25, both slots show 100
                    ' and the mark is ○. With parts 40, 35 and 20, the computed slot shows 95 and
                    ' the mark is ×.
                    GETUERRW(90, OUTCNT) = Val(dtrSubC01("tb5_G0C555")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(dtrSubC01("tb5_G0C556") + dtrSubC01("tb5_G0C557") + dtrSubC01("tb5_G0C558")).ToString("#,0")
                    GETUERRW(258, OUTCNT) = If(dtrSubC01("tb5_G0C555") = (dtrSubC01("tb5_G0C556") + dtrSubC01("tb5_G0C557") + dtrSubC01("tb5_G0C558")), "○", "×")

                    ' EGCC304 checks G0C554 against four parts. Together with EGCC306 to EGCC308
                    ' below, it compares each tb5 total with the sum of its parts.
                    GETUERRW(7, OUTCNT) = "EGCC304"
                    GETUERRW(91, OUTCNT) = Val(dtrSubC01("tb5_G0C554")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(dtrSubC01("tb5_G0C530") + dtrSubC01("tb5_G0C540") + dtrSubC01("tb5_G0C544") + dtrSubC01("tb5_G0C549")).ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(dtrSubC01("tb5_G0C554") = (dtrSubC01("tb5_G0C530") + dtrSubC01("tb5_G0C540") + dtrSubC01("tb5_G0C544") + dtrSubC01("tb5_G0C549")), "○", "×")

                    ' EGCC098 to EGCC103 apply the same total-equals-sum test to tb3. EGCC099 adds
                    ' three parts, and the others add four.
                    GETUERRW(8, OUTCNT) = "EGCC098"
                    GETUERRW(92, OUTCNT) = Val(dtrSubC01("tb3_G0C288")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(dtrSubC01("tb3_G0C241") + dtrSubC01("tb3_G0C253") + dtrSubC01("tb3_G0C270") + dtrSubC01("tb3_G0C282")).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(dtrSubC01("tb3_G0C288") = (dtrSubC01("tb3_G0C241") + dtrSubC01("tb3_G0C253") + dtrSubC01("tb3_G0C270") + dtrSubC01("tb3_G0C282")), "○", "×")

                    GETUERRW(9, OUTCNT) = "EGCC099"
                    GETUERRW(93, OUTCNT) = Val(dtrSubC01("tb3_G0C289")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(dtrSubC01("tb3_G0C242") + dtrSubC01("tb3_G0C271") + dtrSubC01("tb3_G0C283")).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(dtrSubC01("tb3_G0C289") = (dtrSubC01("tb3_G0C242") + dtrSubC01("tb3_G0C271") + dtrSubC01("tb3_G0C283")), "○", "×")

                    GETUERRW(10, OUTCNT) = "EGCC100"
                    GETUERRW(94, OUTCNT) = Val(dtrSubC01("tb3_G0C290")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(dtrSubC01("tb3_G0C243") + dtrSubC01("tb3_G0C254") + dtrSubC01("tb3_G0C272") + dtrSubC01("tb3_G0C284")).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(dtrSubC01("tb3_G0C290") = (dtrSubC01("tb3_G0C243") + dtrSubC01("tb3_G0C254") + dtrSubC01("tb3_G0C272") + dtrSubC01("tb3_G0C284")), "○", "×")

                    GETUERRW(11, OUTCNT) = "EGCC101"
                    GETUERRW(95, OUTCNT) = Val(dtrSubC01("tb3_G0C291")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(dtrSubC01("tb3_G0C244") + dtrSubC01("tb3_G0C255") + dtrSubC01("tb3_G0C273") + dtrSubC01("tb3_G0C285")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(dtrSubC01("tb3_G0C291") = (dtrSubC01("tb3_G0C244") + dtrSubC01("tb3_G0C255") + dtrSubC01("tb3_G0C273") + dtrSubC01("tb3_G0C285")), "○", "×")

                    GETUERRW(12, OUTCNT) = "EGCC103"
                    GETUERRW(96, OUTCNT) = Val(dtrSubC01("tb3_G0C293")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(dtrSubC01("tb3_G0C246") + dtrSubC01("tb3_G0C257") + dtrSubC01("tb3_G0C275") + dtrSubC01("tb3_G0C287")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(dtrSubC01("tb3_G0C293") = (dtrSubC01("tb3_G0C246") + dtrSubC01("tb3_G0C257") + dtrSubC01("tb3_G0C275") + dtrSubC01("tb3_G0C287")), "○", "×")

                    ' EGCC305 checks G0C555 a second way, against G0C531, G0C545 and G0C550, while
                    ' EGCC303 checked it against G0C556, G0C557 and G0C558. Both must hold for
                    ' G0C555 to pass twice.
                    GETUERRW(13, OUTCNT) = "EGCC305"
                    GETUERRW(97, OUTCNT) = Val(dtrSubC01("tb5_G0C555")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(dtrSubC01("tb5_G0C531") + dtrSubC01("tb5_G0C545") + dtrSubC01("tb5_G0C550")).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(dtrSubC01("tb5_G0C555") = (dtrSubC01("tb5_G0C531") + dtrSubC01("tb5_G0C545") + dtrSubC01("tb5_G0C550")), "○", "×")

                    GETUERRW(14, OUTCNT) = "EGCC306"
                    GETUERRW(98, OUTCNT) = Val(dtrSubC01("tb5_G0C556")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(dtrSubC01("tb5_G0C532") + dtrSubC01("tb5_G0C541") + dtrSubC01("tb5_G0C546") + dtrSubC01("tb5_G0C551")).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(dtrSubC01("tb5_G0C556") = (dtrSubC01("tb5_G0C532") + dtrSubC01("tb5_G0C541") + dtrSubC01("tb5_G0C546") + dtrSubC01("tb5_G0C551")), "○", "×")

                    ' EGCC290 to EGCC294 check each tb4 total against three parts. The totals
                    ' G0C296, G0C325, G0C337 and G0C343 come back in the cross sums EGCC121 and
                    ' EGCC176.
                    GETUERRW(15, OUTCNT) = "EGCC290"
                    GETUERRW(99, OUTCNT) = Val(dtrSubC01("tb4_G0C296")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(dtrSubC01("tb4_G0C297") + dtrSubC01("tb4_G0C298") + dtrSubC01("tb4_G0C300")).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(dtrSubC01("tb4_G0C296") = (dtrSubC01("tb4_G0C297") + dtrSubC01("tb4_G0C298") + dtrSubC01("tb4_G0C300")), "○", "×")

                    GETUERRW(16, OUTCNT) = "EGCC291"
                    GETUERRW(100, OUTCNT) = Val(dtrSubC01("tb4_G0C302")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(dtrSubC01("tb4_G0C303") + dtrSubC01("tb4_G0C304") + dtrSubC01("tb4_G0C306")).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(dtrSubC01("tb4_G0C302") = (dtrSubC01("tb4_G0C303") + dtrSubC01("tb4_G0C304") + dtrSubC01("tb4_G0C306")), "○", "×")

                    GETUERRW(17, OUTCNT) = "EGCC292"
                    GETUERRW(101, OUTCNT) = Val(dtrSubC01("tb4_G0C325")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(dtrSubC01("tb4_G0C326") + dtrSubC01("tb4_G0C327") + dtrSubC01("tb4_G0C329")).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(dtrSubC01("tb4_G0C325") = (dtrSubC01("tb4_G0C326") + dtrSubC01("tb4_G0C327") + dtrSubC01("tb4_G0C329")), "○", "×")

                    GETUERRW(18, OUTCNT) = "EGCC293"
                    GETUERRW(102, OUTCNT) = Val(dtrSubC01("tb4_G0C337")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(dtrSubC01("tb4_G0C338") + dtrSubC01("tb4_G0C339") + dtrSubC01("tb4_G0C341")).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(dtrSubC01("tb4_G0C337") = (dtrSubC01("tb4_G0C338") + dtrSubC01("tb4_G0C339") + dtrSubC01("tb4_G0C341")), "○", "×")

                    GETUERRW(19, OUTCNT) = "EGCC294"
                    GETUERRW(103, OUTCNT) = Val(dtrSubC01("tb4_G0C343")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(dtrSubC01("tb4_G0C344") + dtrSubC01("tb4_G0C345") + dtrSubC01("tb4_G0C347")).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(dtrSubC01("tb4_G0C343") = (dtrSubC01("tb4_G0C344") + dtrSubC01("tb4_G0C345") + dtrSubC01("tb4_G0C347")), "○", "×")

                    ' EGCC307 and EGCC308 finish the tb5 part sums for G0C557 and G0C558, the two
                    ' totals that EGCC303 adds into G0C555.
                    GETUERRW(20, OUTCNT) = "EGCC307"
                    GETUERRW(104, OUTCNT) = Val(dtrSubC01("tb5_G0C557")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(dtrSubC01("tb5_G0C533") + dtrSubC01("tb5_G0C542") + dtrSubC01("tb5_G0C547") + dtrSubC01("tb5_G0C552")).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(dtrSubC01("tb5_G0C557") = (dtrSubC01("tb5_G0C533") + dtrSubC01("tb5_G0C542") + dtrSubC01("tb5_G0C547") + dtrSubC01("tb5_G0C552")), "○", "×")

                    GETUERRW(21, OUTCNT) = "EGCC308"
                    GETUERRW(105, OUTCNT) = Val(dtrSubC01("tb5_G0C558")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(dtrSubC01("tb5_G0C534") + dtrSubC01("tb5_G0C543") + dtrSubC01("tb5_G0C548") + dtrSubC01("tb5_G0C553")).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(dtrSubC01("tb5_G0C558") = (dtrSubC01("tb5_G0C534") + dtrSubC01("tb5_G0C543") + dtrSubC01("tb5_G0C548") + dtrSubC01("tb5_G0C553")), "○", "×")

                    ' EGCC309 to EGCC312 compare one field with one other field. The computed slot
                    ' shows the second field unchanged, and the mark is ○ only when the two values
                    ' are equal.
                    GETUERRW(22, OUTCNT) = "EGCC309"
                    GETUERRW(106, OUTCNT) = Val(dtrSubC01("tb5_G0C530")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(dtrSubC01("tb5_G0C624")).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(dtrSubC01("tb5_G0C530") = dtrSubC01("tb5_G0C624"), "○", "×")

                    GETUERRW(23, OUTCNT) = "EGCC310"
                    GETUERRW(107, OUTCNT) = Val(dtrSubC01("tb5_G0C531")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(dtrSubC01("tb5_G0C626")).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(dtrSubC01("tb5_G0C531") = dtrSubC01("tb5_G0C626"), "○", "×")

                    GETUERRW(24, OUTCNT) = "EGCC311"
                    GETUERRW(108, OUTCNT) = Val(dtrSubC01("tb5_G0C535")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(dtrSubC01("tb5_G0C618")).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(dtrSubC01("tb5_G0C535") = dtrSubC01("tb5_G0C618"), "○", "×")

                    GETUERRW(25, OUTCNT) = "EGCC312"
                    GETUERRW(109, OUTCNT) = Val(dtrSubC01("tb5_G0C536")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(dtrSubC01("tb5_G0C620")).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(dtrSubC01("tb5_G0C536") = dtrSubC01("tb5_G0C620"), "○", "×")

                    ' EGCC120 to EGCC125 cross-check tb4. For example, G0C343 must equal G0C344 +
                    ' G0C345 + G0C347 under EGCC294 and also G0C296 + G0C325 + G0C337 here, so one
                    ' wrong value in that set usually fails both checks.
                    GETUERRW(26, OUTCNT) = "EGCC120"
                    GETUERRW(110, OUTCNT) = Val(dtrSubC01("tb4_G0C342")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = Val(dtrSubC01("tb4_G0C295") + dtrSubC01("tb4_G0C307") + dtrSubC01("tb4_G0C324") + dtrSubC01("tb4_G0C336")).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(dtrSubC01("tb4_G0C342") = (dtrSubC01("tb4_G0C295") + dtrSubC01("tb4_G0C307") + dtrSubC01("tb4_G0C324") + dtrSubC01("tb4_G0C336")), "○", "×")

                    GETUERRW(27, OUTCNT) = "EGCC121"
                    GETUERRW(111, OUTCNT) = Val(dtrSubC01("tb4_G0C343")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(dtrSubC01("tb4_G0C296") + dtrSubC01("tb4_G0C325") + dtrSubC01("tb4_G0C337")).ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(dtrSubC01("tb4_G0C343") = (dtrSubC01("tb4_G0C296") + dtrSubC01("tb4_G0C325") + dtrSubC01("tb4_G0C337")), "○", "×")

                    GETUERRW(28, OUTCNT) = "EGCC122"
                    GETUERRW(112, OUTCNT) = Val(dtrSubC01("tb4_G0C344")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(dtrSubC01("tb4_G0C297") + dtrSubC01("tb4_G0C308") + dtrSubC01("tb4_G0C326") + dtrSubC01("tb4_G0C338")).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(dtrSubC01("tb4_G0C344") = (dtrSubC01("tb4_G0C297") + dtrSubC01("tb4_G0C308") + dtrSubC01("tb4_G0C326") + dtrSubC01("tb4_G0C338")), "○", "×")

                    GETUERRW(29, OUTCNT) = "EGCC123"
                    GETUERRW(113, OUTCNT) = Val(dtrSubC01("tb4_G0C345")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(dtrSubC01("tb4_G0C298") + dtrSubC01("tb4_G0C309") + dtrSubC01("tb4_G0C327") + dtrSubC01("tb4_G0C339")).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(dtrSubC01("tb4_G0C345") = (dtrSubC01("tb4_G0C298") + dtrSubC01("tb4_G0C309") + dtrSubC01("tb4_G0C327") + dtrSubC01("tb4_G0C339")), "○", "×")

                    GETUERRW(30, OUTCNT) = "EGCC125"
                    GETUERRW(114, OUTCNT) = Val(dtrSubC01("tb4_G0C347")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(dtrSubC01("tb4_G0C300") + dtrSubC01("tb4_G0C311") + dtrSubC01("tb4_G0C329") + dtrSubC01("tb4_G0C341")).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(dtrSubC01("tb4_G0C347") = (dtrSubC01("tb4_G0C300") + dtrSubC01("tb4_G0C311") + dtrSubC01("tb4_G0C329") + dtrSubC01("tb4_G0C341")), "○", "×")

                    ' EGCC171 to EGCC193 are one-to-one equality checks that pair fields within
                    ' tb1, tb2, tb3 or tb4, laid out the same way as EGCC309.
                    GETUERRW(31, OUTCNT) = "EGCC171"
                    GETUERRW(115, OUTCNT) = Val(dtrSubC01("tb2_G0C187")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(dtrSubC01("tb2_G0C459")).ToString("#,0")
                    GETUERRW(283, OUTCNT) = If(dtrSubC01("tb2_G0C187") = dtrSubC01("tb2_G0C459"), "○", "×")

                    GETUERRW(32, OUTCNT) = "EGCC172"
                    GETUERRW(116, OUTCNT) = Val(dtrSubC01("tb2_G0C188")).ToString("#,0")
                    GETUERRW(200, OUTCNT) = Val(dtrSubC01("tb2_G0C461")).ToString("#,0")
                    GETUERRW(284, OUTCNT) = If(dtrSubC01("tb2_G0C188") = dtrSubC01("tb2_G0C461"), "○", "×")

                    GETUERRW(33, OUTCNT) = "EGCC173"
                    GETUERRW(117, OUTCNT) = Val(dtrSubC01("tb3_G0C241")).ToString("#,0")
                    GETUERRW(201, OUTCNT) = Val(dtrSubC01("tb3_G0C483")).ToString("#,0")
                    GETUERRW(285, OUTCNT) = If(dtrSubC01("tb3_G0C241") = dtrSubC01("tb3_G0C483"), "○", "×")

                    GETUERRW(34, OUTCNT) = "EGCC174"
                    GETUERRW(118, OUTCNT) = Val(dtrSubC01("tb3_G0C242")).ToString("#,0")
                    GETUERRW(202, OUTCNT) = Val(dtrSubC01("tb3_G0C485")).ToString("#,0")
                    GETUERRW(286, OUTCNT) = If(dtrSubC01("tb3_G0C242") = dtrSubC01("tb3_G0C485"), "○", "×")

                    GETUERRW(35, OUTCNT) = "EGCC175"
                    GETUERRW(119, OUTCNT) = Val(dtrSubC01("tb4_G0C295")).ToString("#,0")
                    GETUERRW(203, OUTCNT) = Val(dtrSubC01("tb4_G0C507")).ToString("#,0")
                    GETUERRW(287, OUTCNT) = If(dtrSubC01("tb4_G0C295") = dtrSubC01("tb4_G0C507"), "○", "×")

                    GETUERRW(36, OUTCNT) = "EGCC176"
                    GETUERRW(120, OUTCNT) = Val(dtrSubC01("tb4_G0C296")).ToString("#,0")
                    GETUERRW(204, OUTCNT) = Val(dtrSubC01("tb4_G0C509")).ToString("#,0")
                    GETUERRW(288, OUTCNT) = If(dtrSubC01("tb4_G0C296") = dtrSubC01("tb4_G0C509"), "○", "×")

                    GETUERRW(37, OUTCNT) = "EGCC186"
                    GETUERRW(121, OUTCNT) = Val(dtrSubC01("tb1_G0C181")).ToString("#,0")
                    GETUERRW(205, OUTCNT) = Val(dtrSubC01("tb1_G0C107")).ToString("#,0")
                    GETUERRW(289, OUTCNT) = If(dtrSubC01("tb1_G0C181") = dtrSubC01("tb1_G0C107"), "○", "×")

                    GETUERRW(38, OUTCNT) = "EGCC187"
                    GETUERRW(122, OUTCNT) = Val(dtrSubC01("tb1_G0C182")).ToString("#,0")
                    GETUERRW(206, OUTCNT) = Val(dtrSubC01("tb1_G0C109")).ToString("#,0")
                    GETUERRW(290, OUTCNT) = If(dtrSubC01("tb1_G0C182") = dtrSubC01("tb1_G0C109"), "○", "×")

                    GETUERRW(39, OUTCNT) = "EGCC188"
                    GETUERRW(123, OUTCNT) = Val(dtrSubC01("tb2_G0C193")).ToString("#,0")
                    GETUERRW(207, OUTCNT) = Val(dtrSubC01("tb2_G0C453")).ToString("#,0")
                    GETUERRW(291, OUTCNT) = If(dtrSubC01("tb2_G0C193") = dtrSubC01("tb2_G0C453"), "○", "×")

                    GETUERRW(40, OUTCNT) = "EGCC189"
                    GETUERRW(124, OUTCNT) = Val(dtrSubC01("tb2_G0C194")).ToString("#,0")
                    GETUERRW(208, OUTCNT) = Val(dtrSubC01("tb2_G0C455")).ToString("#,0")
                    GETUERRW(292, OUTCNT) = If(dtrSubC01("tb2_G0C194") = dtrSubC01("tb2_G0C455"), "○", "×")

                    GETUERRW(41, OUTCNT) = "EGCC190"
                    GETUERRW(125, OUTCNT) = Val(dtrSubC01("tb3_G0C247")).ToString("#,0")
                    GETUERRW(209, OUTCNT) = Val(dtrSubC01("tb3_G0C477")).ToString("#,0")
                    GETUERRW(293, OUTCNT) = If(dtrSubC01("tb3_G0C247") = dtrSubC01("tb3_G0C477"), "○", "×")

                    GETUERRW(42, OUTCNT) = "EGCC191"
                    GETUERRW(126, OUTCNT) = Val(dtrSubC01("tb3_G0C248")).ToString("#,0")
                    GETUERRW(210, OUTCNT) = Val(dtrSubC01("tb3_G0C479")).ToString("#,0")
                    GETUERRW(294, OUTCNT) = If(dtrSubC01("tb3_G0C248") = dtrSubC01("tb3_G0C479"), "○", "×")

                    GETUERRW(43, OUTCNT) = "EGCC192"
                    GETUERRW(127, OUTCNT) = Val(dtrSubC01("tb4_G0C301")).ToString("#,0")
                    GETUERRW(211, OUTCNT) = Val(dtrSubC01("tb4_G0C501")).ToString("#,0")
                    GETUERRW(295, OUTCNT) = If(dtrSubC01("tb4_G0C301") = dtrSubC01("tb4_G0C501"), "○", "×")
                    GETUERRW(44, OUTCNT) = "EGCC193"
                    GETUERRW(128, OUTCNT) = Val(dtrSubC01("tb4_G0C302")).ToString("#,0")
                    GETUERRW(212, OUTCNT) = Val(dtrSubC01("tb4_G0C503")).ToString("#,0")
                    GETUERRW(296, OUTCNT) = If(dtrSubC01("tb4_G0C302") = dtrSubC01("tb4_G0C503"), "○", "×")

                    ' EGCC340 to EGCC344 leave their code slot blank for rows whose TUKI is before
                    ' 2015/06/01, but their values and mark are still written, so only the code
                    ' shows whether the check applies.
                    GETUERRW(45, OUTCNT) = If(dtrSubC01("tb1_TUKI") < "2015/06/01", "", "EGCC340")
                    GETUERRW(129, OUTCNT) = Val(dtrSubC01("tb1_G0C145")).ToString("#,0")
                    GETUERRW(213, OUTCNT) = Val(dtrSubC01("tb1_G0C146") + dtrSubC01("tb1_G0C147") + dtrSubC01("tb1_G0C150")).ToString("#,0")
                    GETUERRW(297, OUTCNT) = If(dtrSubC01("tb1_G0C145") = (dtrSubC01("tb1_G0C146") + dtrSubC01("tb1_G0C147") + dtrSubC01("tb1_G0C150")), "○", "×")

                    GETUERRW(46, OUTCNT) = If(dtrSubC01("tb1_TUKI") < "2015/06/01", "", "EGCC341")
                    GETUERRW(130, OUTCNT) = Val(dtrSubC01("tb5_G0C628")).ToString("#,0")
                    GETUERRW(214, OUTCNT) = Val(dtrSubC01("tb5_G0C629") + dtrSubC01("tb5_G0C630") + dtrSubC01("tb5_G0C631")).ToString("#,0")
                    GETUERRW(298, OUTCNT) = If(dtrSubC01("tb5_G0C628") = (dtrSubC01("tb5_G0C629") + dtrSubC01("tb5_G0C630") + dtrSubC01("tb5_G0C631")), "○", "×")

                    GETUERRW(47, OUTCNT) = If(dtrSubC01("tb1_TUKI") < "2015/06/01", "", "EGCC342")
                    GETUERRW(131, OUTCNT) = Val(dtrSubC01("tb2_G0C223")).ToString("#,0")
                    GETUERRW(215, OUTCNT) = Val(dtrSubC01("tb2_G0C224") + dtrSubC01("tb2_G0C225") + dtrSubC01("tb2_G0C227")).ToString("#,0")
                    GETUERRW(299, OUTCNT) = If(dtrSubC01("tb2_G0C223") = (dtrSubC01("tb2_G0C224") + dtrSubC01("tb2_G0C225") + dtrSubC01("tb2_G0C227")), "○", "×")

                    GETUERRW(48, OUTCNT) = If(dtrSubC01("tb1_TUKI") < "2015/06/01", "", "EGCC343")
                    GETUERRW(132, OUTCNT) = Val(dtrSubC01("tb3_G0C277")).ToString("#,0")
                    GETUERRW(216, OUTCNT) = Val(dtrSubC01("tb3_G0C278") + dtrSubC01("tb3_G0C279") + dtrSubC01("tb3_G0C281")).ToString("#,0")
                    GETUERRW(300, OUTCNT) = If(dtrSubC01("tb3_G0C277") = (dtrSubC01("tb3_G0C278") + dtrSubC01("tb3_G0C279") + dtrSubC01("tb3_G0C281")), "○", "×")

                    GETUERRW(49, OUTCNT) = If(dtrSubC01("tb1_TUKI") < "2015/06/01", "", "EGCC344")
                    GETUERRW(133, OUTCNT) = Val(dtrSubC01("tb4_G0C331")).ToString("#,0")
                    GETUERRW(217, OUTCNT) = Val(dtrSubC01("tb4_G0C332") + dtrSubC01("tb4_G0C333") + dtrSubC01("tb4_G0C335")).ToString("#,0")
                    GETUERRW(301, OUTCNT) = If(dtrSubC01("tb4_G0C331") = (dtrSubC01("tb4_G0C332") + dtrSubC01("tb4_G0C333") + dtrSubC01("tb4_G0C335")), "○", "×")

                    ' The ratio checks are labeled only from TUKI 2019/06/01 on and only when the
                    ' prior-year G0C025 (w021) is non-zero. The reported slot holds the bound,
                    ' 150, and a failing ratio is marked △ instead of ×.
                    GETUERRW(50, OUTCNT) = If(dtrSubC01("tb1_TUKI") < "2019/06/01" Or w021 = 0, "", "EGCC360")
                    GETUERRW(134, OUTCNT) = "150"
                    ' The percentage is the current G0C025 divided by last year's value, times
                    ' 100, with the fraction dropped. For example, 181 / 120 * 100 = 150.83 gives
                    ' 150, and with w021 = 0 the slot holds 0.
                    GETUERRW(218, OUTCNT) = If(w021 = 0, 0, Math.Truncate(Decimal.Parse((Val(dtrSubC01("tb1_G0C025")) / (w021) * 100))).ToString("#,0"))
                    ' The mark is ○ when the truncated percentage is at most 150. For example, 150
                    ' gives ○, and 151 gives △. When w021 is 0 the compared value is 0, so the
                    ' mark is ○.
                    GETUERRW(302, OUTCNT) = If(150 >= If(w021 = 0, 0, Math.Truncate(Decimal.Parse((Val(dtrSubC01("tb1_G0C025")) / (w021) * 100))).ToString("#,0")), "○", "△")

                    GETUERRW(51, OUTCNT) = If(dtrSubC01("tb1_TUKI") < "2019/06/01" Or w021 = 0, "", "EGCC361")
                    GETUERRW(135, OUTCNT) = "50"
                    GETUERRW(219, OUTCNT) = If(w021 = 0, 0, Math.Truncate(Decimal.Parse((Val(dtrSubC01("tb1_G0C025")) / (w021) * 100))).ToString("#,0"))
                    ' EGCC361 recomputes the same percentage against a lower bound of 50. For
                    ' example, 30 / 100 * 100 = 30 fails 50 <= 30 and gets △. When w021 is 0, the
                    ' 0 used in its place also gives △, though the blank code slot marks the check
                    ' as not applied.
                    GETUERRW(303, OUTCNT) = If(50 <= If(w021 = 0, 0, Math.Truncate(Decimal.Parse((Val(dtrSubC01("tb1_G0C025")) / (w021) * 100))).ToString("#,0")), "○", "△")

                    ' EGCC362 and EGCC363 repeat the pair for G0C026 against last year's G0C026
                    ' (w022), with an upper bound of 200 and a lower bound of 10. For example, 250
                    ' / 100 * 100 = 250 gets △ here and ○ under EGCC363.
                    GETUERRW(52, OUTCNT) = If(dtrSubC01("tb1_TUKI") < "2019/06/01" Or w022 = 0, "", "EGCC362")
                    GETUERRW(136, OUTCNT) = "200"
                    GETUERRW(220, OUTCNT) = If(w022 = 0, 0, Math.Truncate(Decimal.Parse((Val(dtrSubC01("tb1_G0C026")) / (w022) * 100))).ToString("#,0"))
                    GETUERRW(304, OUTCNT) = If(200 >= If(w022 = 0, 0, Math.Truncate(Decimal.Parse((Val(dtrSubC01("tb1_G0C026")) / (w022) * 100))).ToString("#,0")), "○", "△")

                    GETUERRW(53, OUTCNT) = If(dtrSubC01("tb1_TUKI") < "2019/06/01" Or w022 = 0, "", "EGCC363")
                    GETUERRW(137, OUTCNT) = "10"
                    GETUERRW(221, OUTCNT) = If(w022 = 0, 0, Math.Truncate(Decimal.Parse((Val(dtrSubC01("tb1_G0C026")) / (w022) * 100))).ToString("#,0"))
                    GETUERRW(305, OUTCNT) = If(10 <= If(w022 = 0, 0, Math.Truncate(Decimal.Parse((Val(dtrSubC01("tb1_G0C026")) / (w022) * 100))).ToString("#,0")), "○", "△")

                Loop

            End If
            ' The reader is disposed here and then set to Nothing, so the Finally block does not
            ' dispose it a second time on the normal path.
            dtrSubC01.Dispose()
            dtrSubC01 = Nothing

        Catch ex As Exception
            ' The new message starts with the method name so the failing check routine can be
            ' identified. The original exception is kept as InnerException.
            Throw New Exception("GC0CHK512 " & ex.Message, ex)
        Finally
            ' This disposes the reader only when an exception was raised after it was opened,
            ' because the normal path has already set it to Nothing.
            If Not (dtrSubC01 Is Nothing) Then
                dtrSubC01.Dispose()
            End If
        End Try
        ' Reached only after the whole reader has been processed without an exception.
        GC0CHK512 = True
    End Function

End Class
