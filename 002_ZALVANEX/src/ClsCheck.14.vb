' Cross-checks one month of the Ｃ表（３） monthly report figures, which are spread over five joined
' tables, and records each check as a column of the shared GETUERRW grid. GC0CHK631 builds one SQL
' statement from the shared month, prefecture and insurer values and runs it through
' dbj.ExecuteSql2. For every returned row it adds one column at index OUTCNT, so results
' accumulate after whatever the shared counter already holds. Rows 0 to 5 of each column hold key
' fields, rows 6 to 70 check codes, rows 90 to 154 the checked value, rows 174 to 238 the value it
' is compared with, and rows 258 to 322 a ○, × or △ mark. Any failure is rethrown with the method
' name prefixed.
Partial Public Class ClsCheck
#Region "Ｃ表（３）チェック"
    ''' <summary>
    ''' 事業月報Ｃ表（３）チェック
    ''' </summary>
    ''' <param name="g選択"> 0:個別   1:全体</param>
    Public Function GC0CHK631(ByVal g選択 As Integer) As Boolean
        ' The reader is declared outside Try so that the Finally block can still dispose it when
        ' an exception leaves it open.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim msql As String = ""
        Dim wk_ﾈﾝﾂｷ As Date

        ' Every selected column gets an alias prefixed with its table alias, such as tb2_G0C447,
        ' and the loop reads values only through these aliases. A column renamed or added here
        ' must be changed in the matching dr.Item calls as well.
        msql = "SELECT "
        msql &= " tb1.NENDO As tb1_NENDO"
        msql &= ", tb1.TUKI As tb1_TUKI"
        msql &= ", tb1.TCD As tb1_TCD"
        msql &= ", tb1.HCD As tb1_HCD"
        msql &= ", tb1.G0C084 As tb1_G0C084"
        msql &= ", tb1.G0C075 As tb1_G0C075"
        msql &= ", tb1.G0C078 As tb1_G0C078"
        msql &= ", tb1.G0C081 As tb1_G0C081"
        msql &= ", tb1.G0C085 As tb1_G0C085"
        msql &= ", tb1.G0C076 As tb1_G0C076"
        msql &= ", tb1.G0C079 As tb1_G0C079"
        msql &= ", tb1.G0C082 As tb1_G0C082"
        msql &= ", tb1.G0C086 As tb1_G0C086"
        msql &= ", tb1.G0C077 As tb1_G0C077"
        msql &= ", tb1.G0C080 As tb1_G0C080"
        msql &= ", tb1.G0C083 As tb1_G0C083"
        msql &= ", tb1.G0C090 As tb1_G0C090"
        msql &= ", tb1.G0C087 As tb1_G0C087"
        msql &= ", tb1.G0C110 As tb1_G0C110"
        msql &= ", tb1.G0C091 As tb1_G0C091"
        msql &= ", tb1.G0C111 As tb1_G0C111"
        msql &= ", tb1.G0C092 As tb1_G0C092"
        msql &= ", tb1.G0C089 As tb1_G0C089"
        msql &= ", tb1.G0C109 As tb1_G0C109"
        msql &= ", tb1.G0C112 As tb1_G0C112"
        msql &= ", tb1.G0C088 As tb1_G0C088"
        msql &= ", tb1.G0C108 As tb1_G0C108"
        msql &= ", tb1.G0C107 As tb1_G0C107"
        msql &= ", tb1.G0C001 As tb1_G0C001"
        msql &= ", tb1.G0C002 As tb1_G0C002"
        msql &= ", tb1.G0C181 As tb1_G0C181"
        msql &= ", tb1.G0C182 As tb1_G0C182"
        msql &= ", tb2.G0C447 As tb2_G0C447"
        msql &= ", tb2.G0C438 As tb2_G0C438"
        msql &= ", tb2.G0C441 As tb2_G0C441"
        msql &= ", tb2.G0C444 As tb2_G0C444"
        msql &= ", tb2.G0C448 As tb2_G0C448"
        msql &= ", tb2.G0C439 As tb2_G0C439"
        msql &= ", tb2.G0C442 As tb2_G0C442"
        msql &= ", tb2.G0C445 As tb2_G0C445"
        msql &= ", tb2.G0C449 As tb2_G0C449"
        msql &= ", tb2.G0C440 As tb2_G0C440"
        msql &= ", tb2.G0C443 As tb2_G0C443"
        msql &= ", tb2.G0C446 As tb2_G0C446"
        msql &= ", tb2.G0C459 As tb2_G0C459"
        msql &= ", tb2.G0C450 As tb2_G0C450"
        msql &= ", tb2.G0C456 As tb2_G0C456"
        msql &= ", tb2.G0C460 As tb2_G0C460"
        msql &= ", tb2.G0C457 As tb2_G0C457"
        msql &= ", tb2.G0C461 As tb2_G0C461"
        msql &= ", tb2.G0C452 As tb2_G0C452"
        msql &= ", tb2.G0C455 As tb2_G0C455"
        msql &= ", tb2.G0C458 As tb2_G0C458"
        msql &= ", tb2.G0C187 As tb2_G0C187"
        msql &= ", tb2.G0C188 As tb2_G0C188"
        msql &= ", tb2.G0C451 As tb2_G0C451"
        msql &= ", tb2.G0C454 As tb2_G0C454"
        msql &= ", tb2.G0C453 As tb2_G0C453"
        msql &= ", tb2.G0C193 As tb2_G0C193"
        msql &= ", tb2.G0C194 As tb2_G0C194"
        msql &= ", tb3.G0C471 As tb3_G0C471"
        msql &= ", tb3.G0C462 As tb3_G0C462"
        msql &= ", tb3.G0C465 As tb3_G0C465"
        msql &= ", tb3.G0C468 As tb3_G0C468"
        msql &= ", tb3.G0C472 As tb3_G0C472"
        msql &= ", tb3.G0C463 As tb3_G0C463"
        msql &= ", tb3.G0C466 As tb3_G0C466"
        msql &= ", tb3.G0C469 As tb3_G0C469"
        msql &= ", tb3.G0C473 As tb3_G0C473"
        msql &= ", tb3.G0C464 As tb3_G0C464"
        msql &= ", tb3.G0C467 As tb3_G0C467"
        msql &= ", tb3.G0C470 As tb3_G0C470"
        msql &= ", tb3.G0C483 As tb3_G0C483"
        msql &= ", tb3.G0C474 As tb3_G0C474"
        msql &= ", tb3.G0C480 As tb3_G0C480"
        msql &= ", tb3.G0C484 As tb3_G0C484"
        msql &= ", tb3.G0C481 As tb3_G0C481"
        msql &= ", tb3.G0C485 As tb3_G0C485"
        msql &= ", tb3.G0C476 As tb3_G0C476"
        msql &= ", tb3.G0C479 As tb3_G0C479"
        msql &= ", tb3.G0C482 As tb3_G0C482"
        msql &= ", tb3.G0C241 As tb3_G0C241"
        msql &= ", tb3.G0C242 As tb3_G0C242"
        msql &= ", tb3.G0C475 As tb3_G0C475"
        msql &= ", tb3.G0C478 As tb3_G0C478"
        msql &= ", tb3.G0C477 As tb3_G0C477"
        msql &= ", tb3.G0C247 As tb3_G0C247"
        msql &= ", tb3.G0C248 As tb3_G0C248"
        msql &= ", tb4.G0C495 As tb4_G0C495"
        msql &= ", tb4.G0C486 As tb4_G0C486"
        msql &= ", tb4.G0C489 As tb4_G0C489"
        msql &= ", tb4.G0C492 As tb4_G0C492"
        msql &= ", tb4.G0C496 As tb4_G0C496"
        msql &= ", tb4.G0C487 As tb4_G0C487"
        msql &= ", tb4.G0C490 As tb4_G0C490"
        msql &= ", tb4.G0C493 As tb4_G0C493"
        msql &= ", tb4.G0C497 As tb4_G0C497"
        msql &= ", tb4.G0C488 As tb4_G0C488"
        msql &= ", tb4.G0C491 As tb4_G0C491"
        msql &= ", tb4.G0C494 As tb4_G0C494"
        msql &= ", tb4.G0C507 As tb4_G0C507"
        msql &= ", tb4.G0C498 As tb4_G0C498"
        msql &= ", tb4.G0C504 As tb4_G0C504"
        msql &= ", tb4.G0C508 As tb4_G0C508"
        msql &= ", tb4.G0C505 As tb4_G0C505"
        msql &= ", tb4.G0C509 As tb4_G0C509"
        msql &= ", tb4.G0C500 As tb4_G0C500"
        msql &= ", tb4.G0C503 As tb4_G0C503"
        msql &= ", tb4.G0C506 As tb4_G0C506"
        msql &= ", tb4.G0C295 As tb4_G0C295"
        msql &= ", tb4.G0C296 As tb4_G0C296"
        msql &= ", tb4.G0C499 As tb4_G0C499"
        msql &= ", tb4.G0C502 As tb4_G0C502"
        msql &= ", tb4.G0C501 As tb4_G0C501"
        msql &= ", tb4.G0C301 As tb4_G0C301"
        msql &= ", tb4.G0C302 As tb4_G0C302"
        msql &= ", tb5.G0C612 As tb5_G0C612"
        msql &= ", tb5.G0C603 As tb5_G0C603"
        msql &= ", tb5.G0C606 As tb5_G0C606"
        msql &= ", tb5.G0C609 As tb5_G0C609"
        msql &= ", tb5.G0C613 As tb5_G0C613"
        msql &= ", tb5.G0C604 As tb5_G0C604"
        msql &= ", tb5.G0C607 As tb5_G0C607"
        msql &= ", tb5.G0C610 As tb5_G0C610"
        msql &= ", tb5.G0C614 As tb5_G0C614"
        msql &= ", tb5.G0C605 As tb5_G0C605"
        msql &= ", tb5.G0C608 As tb5_G0C608"
        msql &= ", tb5.G0C611 As tb5_G0C611"
        msql &= ", tb5.G0C624 As tb5_G0C624"
        msql &= ", tb5.G0C615 As tb5_G0C615"
        msql &= ", tb5.G0C621 As tb5_G0C621"
        msql &= ", tb5.G0C625 As tb5_G0C625"
        msql &= ", tb5.G0C622 As tb5_G0C622"
        msql &= ", tb5.G0C626 As tb5_G0C626"
        msql &= ", tb5.G0C617 As tb5_G0C617"
        msql &= ", tb5.G0C620 As tb5_G0C620"
        msql &= ", tb5.G0C623 As tb5_G0C623"
        msql &= ", tb5.G0C530 As tb5_G0C530"
        msql &= ", tb5.G0C531 As tb5_G0C531"
        msql &= ", tb5.G0C618 As tb5_G0C618"
        msql &= ", tb5.G0C535 As tb5_G0C535"
        msql &= ", tb5.G0C536 As tb5_G0C536"
        msql &= ", tb5.G0C616 As tb5_G0C616"
        msql &= ", tb5.G0C619 As tb5_G0C619"
        ' GETUC0 drives the query. Because all the joins are inner joins, a month is returned only
        ' when GETUC02, GETUC03, GETUC04 and GETUC05 each have a row with the same TCD, HCD and
        ' TUKI. If one table lacks that row, the month produces no checks at all.
        msql &= " FROM GETUC0 As tb1 "
        msql &= " INNER JOIN GETUC02 As tb2 On tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.TUKI =  tb2.TUKI"
        msql &= " INNER JOIN GETUC03 As tb3 On tb1.TCD =  tb3.TCD AND tb1.HCD =  tb3.HCD AND tb1.TUKI =  tb3.TUKI"
        msql &= " INNER JOIN GETUC04 As tb4 On tb1.TCD =  tb4.TCD AND tb1.HCD =  tb4.HCD AND tb1.TUKI =  tb4.TUKI"
        ' tb5 is joined to tb1 on the same three keys. The tb4-to-tb5 condition at the end of the
        ' WHERE clause repeats them.
        msql &= " INNER JOIN GETUC05 As tb5 On tb1.TCD =  tb5.TCD AND tb1.HCD =  tb5.HCD AND tb1.TUKI =  tb5.TUKI"
        ' Single quotes in the month string are doubled before it is embedded; the prefecture and
        ' insurer numbers go in through ToString. g選択 is written into the SQL as a literal, so the
        ' database picks the branch. With 0, only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked. With 1,
        ' every insurer of the prefecture whose 保険者マスタ row has SEL = 1 is checked. Any other value
        ' matches neither branch and returns no rows. Months before 2008/06/01 are always excluded
        ' by the first condition.
        msql &= " where tb1.TUKI >= '2008/06/01' AND tb1.TUKI='" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") & "' AND tb1.TCD=" &
            gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
            ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND tb4.TCD=tb5.TCD AND tb4.HCD=tb5.HCD AND tb4.TUKI=tb5.TUKI "
        ' The result is set to False before the query. The True at the end is reached only when
        ' nothing threw; an exception leaves through the rethrow without returning a value.
        GC0CHK631 = False

        Try
            ' ExecuteSql2 on the shared dbj object returns an open OdbcDataReader, and everything
            ' below reads from it.
            dr = dbj.ExecuteSql2(msql)

            ' With no rows, the loop is skipped, no column is added and OUTCNT is unchanged, but
            ' the method still returns True.
            If dr.HasRows Then
                ' Each row is one month, prefecture and insurer combination. With g選択 = 1, several
                ' insurers produce several columns in a single call.
                Do Until dr.Read = False
                    wk_ﾈﾝﾂｷ = CDate(dr.Item("tb1_NENDO"))
                    ' OUTCNT is the index of the last used column, shared with other checks, so it
                    ' is incremented before use. If it is 5 on entry, this row's results go into
                    ' column 6.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can grow only the last dimension, so the grid is (row,
                    ' column) with the column last. The first bound must stay 400 or earlier
                    ' columns would lose their contents. The rows filled below reach 322.
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    ' Row 0 holds NENDO reformatted as yyyy/MM/dd. Date.Parse runs on it with no
                    ' null test, unlike TUKI just below.
                    GETUERRW(0, OUTCNT) = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy/MM/dd")

                    ' A null TUKI is stored as an empty string rather than a date, so readers of
                    ' row 1 must allow for "".
                    If Not IsDBNull(dr.Item("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(dr.Item("tb1_TUKI")).ToString("yyyy/MM/dd") '年月
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    ' TCD and HCD are stored as the raw field values, without the "#,0" formatting
                    ' used for the figures.
                    GETUERRW(2, OUTCNT) = dr.Item("tb1_TCD")    '統計都道府県番号
                    GETUERRW(3, OUTCNT) = dr.Item("tb1_HCD")    '保険者番号

                    ' Rows 4 and 5 name the source table of this column: table number 33 and its
                    ' display title.
                    GETUERRW(4, OUTCNT) = 33 '表番号
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（３）"
                    ' From here each check uses four rows at fixed offsets. The code is at row r,
                    ' the checked value at r+84, the compared value at r+168 and the mark at
                    ' r+252. For EGCC026 at row 6 these are rows 90, 174 and 258. Adding or moving
                    ' a check means keeping all four offsets in step.
                    GETUERRW(6, OUTCNT) = "EGCC026"
                    ' Values are displayed with "#,0", so 1234567 becomes "1,234,567" and any
                    ' fraction is rounded away in the display. The mark, however, is computed from
                    ' the raw fields.
                    GETUERRW(90, OUTCNT) = Val(dr.Item("tb1_G0C084")).ToString("#,0")
                    ' The compared value is the sum of the three component fields; for example, 3
                    ' + 4 + 3 is displayed as "10".
                    GETUERRW(174, OUTCNT) = Val(dr.Item("tb1_G0C075") + dr.Item("tb1_G0C078") + dr.Item("tb1_G0C081")).ToString("#,0")
                    ' Total-equals-sum rule: ○ when G0C084 equals G0C075 + G0C078 + G0C081,
                    ' otherwise ×. With components 3, 4 and 3, a G0C084 of 10 gives ○ and 11 gives
                    ' ×. Negative values are compared like any other.
                    GETUERRW(258, OUTCNT) = If(dr.Item("tb1_G0C084") = dr.Item("tb1_G0C075") + dr.Item("tb1_G0C078") + dr.Item("tb1_G0C081"), "○", "×")

                    GETUERRW(7, OUTCNT) = "EGCC027"
                    GETUERRW(91, OUTCNT) = Val(dr.Item("tb1_G0C085")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(dr.Item("tb1_G0C076") + dr.Item("tb1_G0C079") + dr.Item("tb1_G0C082")).ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(dr.Item("tb1_G0C085") = dr.Item("tb1_G0C076") + dr.Item("tb1_G0C079") + dr.Item("tb1_G0C082"), "○", "×")

                    GETUERRW(8, OUTCNT) = "EGCC028"
                    GETUERRW(92, OUTCNT) = Val(dr.Item("tb1_G0C086")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(dr.Item("tb1_G0C077") + dr.Item("tb1_G0C080") + dr.Item("tb1_G0C083")).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(dr.Item("tb1_G0C086") = dr.Item("tb1_G0C077") + dr.Item("tb1_G0C080") + dr.Item("tb1_G0C083"), "○", "×")

                    GETUERRW(9, OUTCNT) = "EGCC029"
                    GETUERRW(93, OUTCNT) = Val(dr.Item("tb1_G0C090")).ToString("#,0")
                    ' EGCC029 builds on an earlier total. G0C084, already checked in EGCC026, is
                    ' one of its addends, so a mismatch there can show up again here.
                    GETUERRW(177, OUTCNT) = Val(dr.Item("tb1_G0C084") + dr.Item("tb1_G0C087") + dr.Item("tb1_G0C110")).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(dr.Item("tb1_G0C090") = dr.Item("tb1_G0C084") + dr.Item("tb1_G0C087") + dr.Item("tb1_G0C110"), "○", "×")

                    GETUERRW(10, OUTCNT) = "EGCC030"
                    GETUERRW(94, OUTCNT) = Val(dr.Item("tb1_G0C091")).ToString("#,0")
                    ' Only two addends here, G0C085 and G0C111, where the neighbouring checks have
                    ' three or four.
                    GETUERRW(178, OUTCNT) = Val(dr.Item("tb1_G0C085") + dr.Item("tb1_G0C111")).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(dr.Item("tb1_G0C091") = dr.Item("tb1_G0C085") + dr.Item("tb1_G0C111"), "○", "×")

                    GETUERRW(11, OUTCNT) = "EGCC031"
                    GETUERRW(95, OUTCNT) = Val(dr.Item("tb1_G0C092")).ToString("#,0")
                    ' Four addends: G0C086 (the total checked in EGCC028) plus G0C089, G0C109 and
                    ' G0C112.
                    GETUERRW(179, OUTCNT) = Val(dr.Item("tb1_G0C086") + dr.Item("tb1_G0C089") + dr.Item("tb1_G0C109") + dr.Item("tb1_G0C112")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(dr.Item("tb1_G0C092") = dr.Item("tb1_G0C086") + dr.Item("tb1_G0C089") + dr.Item("tb1_G0C109") + dr.Item("tb1_G0C112"), "○", "×")

                    ' EGCC345 to EGCC347, like every other code from 345 upward, use an ordering
                    ' rule instead of a sum: the first value must be at least the second.
                    GETUERRW(12, OUTCNT) = "EGCC345"
                    GETUERRW(96, OUTCNT) = Val(dr.Item("tb1_G0C088")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(dr.Item("tb1_G0C087")).ToString("#,0")
                    ' The mark is △ when either field is negative, and the ≥ test is then skipped.
                    ' Otherwise it is ○ when G0C088 ≥ G0C087. For example, 7 and 5 give ○, 5 and 7
                    ' give ×, and −1 with 5 gives △. And evaluates both comparisons without
                    ' short-circuiting; here both sides are simple reads.
                    GETUERRW(264, OUTCNT) = If(dr.Item("tb1_G0C088") >= 0 And dr.Item("tb1_G0C087") >= 0, If(dr.Item("tb1_G0C088") >= dr.Item("tb1_G0C087"), "○", "×"), "△")

                    GETUERRW(13, OUTCNT) = "EGCC346"
                    GETUERRW(97, OUTCNT) = Val(dr.Item("tb1_G0C108")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(dr.Item("tb1_G0C107")).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(dr.Item("tb1_G0C108") >= 0 And dr.Item("tb1_G0C107") >= 0, If(dr.Item("tb1_G0C108") >= dr.Item("tb1_G0C107"), "○", "×"), "△")

                    GETUERRW(14, OUTCNT) = "EGCC347"
                    GETUERRW(98, OUTCNT) = Val(dr.Item("tb1_G0C111")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(dr.Item("tb1_G0C110")).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(dr.Item("tb1_G0C111") >= 0 And dr.Item("tb1_G0C110") >= 0, If(dr.Item("tb1_G0C111") >= dr.Item("tb1_G0C110"), "○", "×"), "△")

                    ' The tb2 block has the same shape as the tb1 block: six sum checks followed
                    ' by three ≥ checks. Between them sit two plain equality checks, EGCC144 and
                    ' EGCC145. The tb3 and tb4 blocks repeat this shape with their own field
                    ' numbers.
                    GETUERRW(15, OUTCNT) = "EGCC138"
                    GETUERRW(99, OUTCNT) = Val(dr.Item("tb2_G0C447")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(dr.Item("tb2_G0C438") + dr.Item("tb2_G0C441") + dr.Item("tb2_G0C444")).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(dr.Item("tb2_G0C447") = dr.Item("tb2_G0C438") + dr.Item("tb2_G0C441") + dr.Item("tb2_G0C444"), "○", "×")

                    GETUERRW(16, OUTCNT) = "EGCC139"
                    GETUERRW(100, OUTCNT) = Val(dr.Item("tb2_G0C448")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(dr.Item("tb2_G0C439") + dr.Item("tb2_G0C442") + dr.Item("tb2_G0C445")).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(dr.Item("tb2_G0C448") = dr.Item("tb2_G0C439") + dr.Item("tb2_G0C442") + dr.Item("tb2_G0C445"), "○", "×")

                    GETUERRW(17, OUTCNT) = "EGCC140"
                    GETUERRW(101, OUTCNT) = Val(dr.Item("tb2_G0C449")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(dr.Item("tb2_G0C440") + dr.Item("tb2_G0C443") + dr.Item("tb2_G0C446")).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(dr.Item("tb2_G0C449") = dr.Item("tb2_G0C440") + dr.Item("tb2_G0C443") + dr.Item("tb2_G0C446"), "○", "×")

                    GETUERRW(18, OUTCNT) = "EGCC141"
                    GETUERRW(102, OUTCNT) = Val(dr.Item("tb2_G0C459")).ToString("#,0")
                    ' The sum for EGCC141 includes G0C447, the total already verified by EGCC138.
                    GETUERRW(186, OUTCNT) = Val(dr.Item("tb2_G0C447") + dr.Item("tb2_G0C450") + dr.Item("tb2_G0C456")).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(dr.Item("tb2_G0C459") = dr.Item("tb2_G0C447") + dr.Item("tb2_G0C450") + dr.Item("tb2_G0C456"), "○", "×")

                    GETUERRW(19, OUTCNT) = "EGCC142"
                    GETUERRW(103, OUTCNT) = Val(dr.Item("tb2_G0C460")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(dr.Item("tb2_G0C448") + dr.Item("tb2_G0C457")).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(dr.Item("tb2_G0C460") = dr.Item("tb2_G0C448") + dr.Item("tb2_G0C457"), "○", "×")

                    GETUERRW(20, OUTCNT) = "EGCC143"
                    GETUERRW(104, OUTCNT) = Val(dr.Item("tb2_G0C461")).ToString("#,0")
                    ' Four addends, matching EGCC031 in the tb1 block: the EGCC140 total G0C449
                    ' plus G0C452, G0C455 and G0C458.
                    GETUERRW(188, OUTCNT) = Val(dr.Item("tb2_G0C449") + dr.Item("tb2_G0C452") + dr.Item("tb2_G0C455") + dr.Item("tb2_G0C458")).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(dr.Item("tb2_G0C461") = dr.Item("tb2_G0C449") + dr.Item("tb2_G0C452") + dr.Item("tb2_G0C455") + dr.Item("tb2_G0C458"), "○", "×")

                    GETUERRW(21, OUTCNT) = "EGCC144"
                    GETUERRW(105, OUTCNT) = Val(dr.Item("tb2_G0C187")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(dr.Item("tb2_G0C459")).ToString("#,0")
                    ' Plain equality with no summing: G0C187 must equal G0C459, the total checked
                    ' in EGCC141. This rule has no △ case, so negative values still give ○ or ×.
                    GETUERRW(273, OUTCNT) = If(dr.Item("tb2_G0C187") = dr.Item("tb2_G0C459"), "○", "×")

                    GETUERRW(22, OUTCNT) = "EGCC145"
                    GETUERRW(106, OUTCNT) = Val(dr.Item("tb2_G0C188")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(dr.Item("tb2_G0C461")).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(dr.Item("tb2_G0C188") = dr.Item("tb2_G0C461"), "○", "×")

                    GETUERRW(23, OUTCNT) = "EGCC348"
                    GETUERRW(107, OUTCNT) = Val(dr.Item("tb2_G0C451")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(dr.Item("tb2_G0C450")).ToString("#,0")
                    ' Same ≥ rule as EGCC345. G0C450 here is also an addend of the EGCC141 sum, so
                    ' one bad value can produce marks in both checks.
                    GETUERRW(275, OUTCNT) = If(dr.Item("tb2_G0C451") >= 0 And dr.Item("tb2_G0C450") >= 0, If(dr.Item("tb2_G0C451") >= dr.Item("tb2_G0C450"), "○", "×"), "△")

                    GETUERRW(24, OUTCNT) = "EGCC349"
                    GETUERRW(108, OUTCNT) = Val(dr.Item("tb2_G0C454")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(dr.Item("tb2_G0C453")).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(dr.Item("tb2_G0C454") >= 0 And dr.Item("tb2_G0C453") >= 0, If(dr.Item("tb2_G0C454") >= dr.Item("tb2_G0C453"), "○", "×"), "△")

                    GETUERRW(25, OUTCNT) = "EGCC350"
                    GETUERRW(109, OUTCNT) = Val(dr.Item("tb2_G0C457")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(dr.Item("tb2_G0C456")).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(dr.Item("tb2_G0C457") >= 0 And dr.Item("tb2_G0C456") >= 0, If(dr.Item("tb2_G0C457") >= dr.Item("tb2_G0C456"), "○", "×"), "△")

                    GETUERRW(26, OUTCNT) = "EGCC149"
                    GETUERRW(110, OUTCNT) = Val(dr.Item("tb3_G0C471")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = Val(dr.Item("tb3_G0C462") + dr.Item("tb3_G0C465") + dr.Item("tb3_G0C468")).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(dr.Item("tb3_G0C471") = dr.Item("tb3_G0C462") + dr.Item("tb3_G0C465") + dr.Item("tb3_G0C468"), "○", "×")

                    GETUERRW(27, OUTCNT) = "EGCC150"
                    GETUERRW(111, OUTCNT) = Val(dr.Item("tb3_G0C472")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(dr.Item("tb3_G0C463") + dr.Item("tb3_G0C466") + dr.Item("tb3_G0C469")).ToString("#,0")
                    ' The tb3 block, from EGCC149 on, mirrors the tb2 block field for field: each
                    ' tb2 number in the 438–461 range corresponds to a tb3 number 24 higher.
                    GETUERRW(279, OUTCNT) = If(dr.Item("tb3_G0C472") = dr.Item("tb3_G0C463") + dr.Item("tb3_G0C466") + dr.Item("tb3_G0C469"), "○", "×")

                    GETUERRW(28, OUTCNT) = "EGCC151"
                    GETUERRW(112, OUTCNT) = Val(dr.Item("tb3_G0C473")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(dr.Item("tb3_G0C464") + dr.Item("tb3_G0C467") + dr.Item("tb3_G0C470")).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(dr.Item("tb3_G0C473") = dr.Item("tb3_G0C464") + dr.Item("tb3_G0C467") + dr.Item("tb3_G0C470"), "○", "×")

                    GETUERRW(29, OUTCNT) = "EGCC152"
                    GETUERRW(113, OUTCNT) = Val(dr.Item("tb3_G0C483")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(dr.Item("tb3_G0C471") + dr.Item("tb3_G0C474") + dr.Item("tb3_G0C480")).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(dr.Item("tb3_G0C483") = dr.Item("tb3_G0C471") + dr.Item("tb3_G0C474") + dr.Item("tb3_G0C480"), "○", "×")

                    GETUERRW(30, OUTCNT) = "EGCC153"
                    GETUERRW(114, OUTCNT) = Val(dr.Item("tb3_G0C484")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(dr.Item("tb3_G0C472") + dr.Item("tb3_G0C481")).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(dr.Item("tb3_G0C484") = dr.Item("tb3_G0C472") + dr.Item("tb3_G0C481"), "○", "×")

                    GETUERRW(31, OUTCNT) = "EGCC154"
                    GETUERRW(115, OUTCNT) = Val(dr.Item("tb3_G0C485")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(dr.Item("tb3_G0C473") + dr.Item("tb3_G0C476") + dr.Item("tb3_G0C479") + dr.Item("tb3_G0C482")).ToString("#,0")
                    GETUERRW(283, OUTCNT) = If(dr.Item("tb3_G0C485") = dr.Item("tb3_G0C473") + dr.Item("tb3_G0C476") + dr.Item("tb3_G0C479") + dr.Item("tb3_G0C482"), "○", "×")

                    GETUERRW(32, OUTCNT) = "EGCC155"
                    GETUERRW(116, OUTCNT) = Val(dr.Item("tb3_G0C241")).ToString("#,0")
                    GETUERRW(200, OUTCNT) = Val(dr.Item("tb3_G0C483")).ToString("#,0")
                    ' G0C241 is compared with the EGCC152 total G0C483, in the same way as EGCC144
                    ' in the tb2 block.
                    GETUERRW(284, OUTCNT) = If(dr.Item("tb3_G0C241") = dr.Item("tb3_G0C483"), "○", "×")

                    GETUERRW(33, OUTCNT) = "EGCC156"
                    GETUERRW(117, OUTCNT) = Val(dr.Item("tb3_G0C242")).ToString("#,0")
                    GETUERRW(201, OUTCNT) = Val(dr.Item("tb3_G0C485")).ToString("#,0")
                    GETUERRW(285, OUTCNT) = If(dr.Item("tb3_G0C242") = dr.Item("tb3_G0C485"), "○", "×")

                    GETUERRW(34, OUTCNT) = "EGCC351"
                    GETUERRW(118, OUTCNT) = Val(dr.Item("tb3_G0C475")).ToString("#,0")
                    GETUERRW(202, OUTCNT) = Val(dr.Item("tb3_G0C474")).ToString("#,0")
                    GETUERRW(286, OUTCNT) = If(dr.Item("tb3_G0C475") >= 0 And dr.Item("tb3_G0C474") >= 0, If(dr.Item("tb3_G0C475") >= dr.Item("tb3_G0C474"), "○", "×"), "△")

                    GETUERRW(35, OUTCNT) = "EGCC352"
                    GETUERRW(119, OUTCNT) = Val(dr.Item("tb3_G0C478")).ToString("#,0")
                    GETUERRW(203, OUTCNT) = Val(dr.Item("tb3_G0C477")).ToString("#,0")
                    GETUERRW(287, OUTCNT) = If(dr.Item("tb3_G0C478") >= 0 And dr.Item("tb3_G0C477") >= 0, If(dr.Item("tb3_G0C478") >= dr.Item("tb3_G0C477"), "○", "×"), "△")

                    GETUERRW(36, OUTCNT) = "EGCC353"
                    GETUERRW(120, OUTCNT) = Val(dr.Item("tb3_G0C481")).ToString("#,0")
                    GETUERRW(204, OUTCNT) = Val(dr.Item("tb3_G0C480")).ToString("#,0")
                    GETUERRW(288, OUTCNT) = If(dr.Item("tb3_G0C481") >= 0 And dr.Item("tb3_G0C480") >= 0, If(dr.Item("tb3_G0C481") >= dr.Item("tb3_G0C480"), "○", "×"), "△")

                    GETUERRW(37, OUTCNT) = "EGCC160"
                    GETUERRW(121, OUTCNT) = Val(dr.Item("tb4_G0C495")).ToString("#,0")
                    GETUERRW(205, OUTCNT) = Val(dr.Item("tb4_G0C486") + dr.Item("tb4_G0C489") + dr.Item("tb4_G0C492")).ToString("#,0")
                    GETUERRW(289, OUTCNT) = If(dr.Item("tb4_G0C495") = dr.Item("tb4_G0C486") + dr.Item("tb4_G0C489") + dr.Item("tb4_G0C492"), "○", "×")

                    GETUERRW(38, OUTCNT) = "EGCC161"
                    GETUERRW(122, OUTCNT) = Val(dr.Item("tb4_G0C496")).ToString("#,0")
                    GETUERRW(206, OUTCNT) = Val(dr.Item("tb4_G0C487") + dr.Item("tb4_G0C490") + dr.Item("tb4_G0C493")).ToString("#,0")
                    GETUERRW(290, OUTCNT) = If(dr.Item("tb4_G0C496") = dr.Item("tb4_G0C487") + dr.Item("tb4_G0C490") + dr.Item("tb4_G0C493"), "○", "×")

                    GETUERRW(39, OUTCNT) = "EGCC162"
                    GETUERRW(123, OUTCNT) = Val(dr.Item("tb4_G0C497")).ToString("#,0")
                    GETUERRW(207, OUTCNT) = Val(dr.Item("tb4_G0C488") + dr.Item("tb4_G0C491") + dr.Item("tb4_G0C494")).ToString("#,0")
                    GETUERRW(291, OUTCNT) = If(dr.Item("tb4_G0C497") = dr.Item("tb4_G0C488") + dr.Item("tb4_G0C491") + dr.Item("tb4_G0C494"), "○", "×")

                    GETUERRW(40, OUTCNT) = "EGCC163"
                    GETUERRW(124, OUTCNT) = Val(dr.Item("tb4_G0C507")).ToString("#,0")
                    ' The tb4 block again shifts the field numbers by 24 from tb3. G0C495,
                    ' verified by EGCC160, feeds this total.
                    GETUERRW(208, OUTCNT) = Val(dr.Item("tb4_G0C495") + dr.Item("tb4_G0C498") + dr.Item("tb4_G0C504")).ToString("#,0")
                    GETUERRW(292, OUTCNT) = If(dr.Item("tb4_G0C507") = dr.Item("tb4_G0C495") + dr.Item("tb4_G0C498") + dr.Item("tb4_G0C504"), "○", "×")

                    GETUERRW(41, OUTCNT) = "EGCC164"
                    GETUERRW(125, OUTCNT) = Val(dr.Item("tb4_G0C508")).ToString("#,0")
                    GETUERRW(209, OUTCNT) = Val(dr.Item("tb4_G0C496") + dr.Item("tb4_G0C505")).ToString("#,0")
                    GETUERRW(293, OUTCNT) = If(dr.Item("tb4_G0C508") = dr.Item("tb4_G0C496") + dr.Item("tb4_G0C505"), "○", "×")

                    GETUERRW(42, OUTCNT) = "EGCC165"
                    GETUERRW(126, OUTCNT) = Val(dr.Item("tb4_G0C509")).ToString("#,0")
                    GETUERRW(210, OUTCNT) = Val(dr.Item("tb4_G0C497") + dr.Item("tb4_G0C500") + dr.Item("tb4_G0C503") + dr.Item("tb4_G0C506")).ToString("#,0")
                    GETUERRW(294, OUTCNT) = If(dr.Item("tb4_G0C509") = dr.Item("tb4_G0C497") + dr.Item("tb4_G0C500") + dr.Item("tb4_G0C503") + dr.Item("tb4_G0C506"), "○", "×")

                    GETUERRW(43, OUTCNT) = "EGCC166"
                    GETUERRW(127, OUTCNT) = Val(dr.Item("tb4_G0C295")).ToString("#,0")
                    GETUERRW(211, OUTCNT) = Val(dr.Item("tb4_G0C507")).ToString("#,0")
                    ' Plain equality of G0C295 against the EGCC163 total G0C507.
                    GETUERRW(295, OUTCNT) = If(dr.Item("tb4_G0C295") = dr.Item("tb4_G0C507"), "○", "×")

                    GETUERRW(44, OUTCNT) = "EGCC167"
                    GETUERRW(128, OUTCNT) = Val(dr.Item("tb4_G0C296")).ToString("#,0")
                    GETUERRW(212, OUTCNT) = Val(dr.Item("tb4_G0C509")).ToString("#,0")
                    GETUERRW(296, OUTCNT) = If(dr.Item("tb4_G0C296") = dr.Item("tb4_G0C509"), "○", "×")

                    GETUERRW(45, OUTCNT) = "EGCC354"
                    GETUERRW(129, OUTCNT) = Val(dr.Item("tb4_G0C499")).ToString("#,0")
                    GETUERRW(213, OUTCNT) = Val(dr.Item("tb4_G0C498")).ToString("#,0")
                    GETUERRW(297, OUTCNT) = If(dr.Item("tb4_G0C499") >= 0 And dr.Item("tb4_G0C498") >= 0, If(dr.Item("tb4_G0C499") >= dr.Item("tb4_G0C498"), "○", "×"), "△")

                    GETUERRW(46, OUTCNT) = "EGCC355"
                    GETUERRW(130, OUTCNT) = Val(dr.Item("tb4_G0C502")).ToString("#,0")
                    GETUERRW(214, OUTCNT) = Val(dr.Item("tb4_G0C501")).ToString("#,0")
                    GETUERRW(298, OUTCNT) = If(dr.Item("tb4_G0C502") >= 0 And dr.Item("tb4_G0C501") >= 0, If(dr.Item("tb4_G0C502") >= dr.Item("tb4_G0C501"), "○", "×"), "△")

                    GETUERRW(47, OUTCNT) = "EGCC356"
                    GETUERRW(131, OUTCNT) = Val(dr.Item("tb4_G0C505")).ToString("#,0")
                    GETUERRW(215, OUTCNT) = Val(dr.Item("tb4_G0C504")).ToString("#,0")
                    GETUERRW(299, OUTCNT) = If(dr.Item("tb4_G0C505") >= 0 And dr.Item("tb4_G0C504") >= 0, If(dr.Item("tb4_G0C505") >= dr.Item("tb4_G0C504"), "○", "×"), "△")

                    ' EGCC194 through EGCC267 are plain equalities between two fields of the same
                    ' table, covering tb1 to tb4 in turn. None has the △ case for negative values.
                    GETUERRW(48, OUTCNT) = "EGCC194"
                    GETUERRW(132, OUTCNT) = Val(dr.Item("tb1_G0C090")).ToString("#,0")
                    GETUERRW(216, OUTCNT) = Val(dr.Item("tb1_G0C001")).ToString("#,0")
                    ' G0C090, the EGCC029 total, is shown again in row 132 beside G0C001. The same
                    ' figure can therefore appear in more than one column row.
                    GETUERRW(300, OUTCNT) = If(dr.Item("tb1_G0C090") = dr.Item("tb1_G0C001"), "○", "×")

                    GETUERRW(49, OUTCNT) = "EGCC195"
                    GETUERRW(133, OUTCNT) = Val(dr.Item("tb1_G0C092")).ToString("#,0")
                    GETUERRW(217, OUTCNT) = Val(dr.Item("tb1_G0C002")).ToString("#,0")
                    GETUERRW(301, OUTCNT) = If(dr.Item("tb1_G0C092") = dr.Item("tb1_G0C002"), "○", "×")

                    GETUERRW(50, OUTCNT) = "EGCC260"
                    GETUERRW(134, OUTCNT) = Val(dr.Item("tb1_G0C107")).ToString("#,0")
                    GETUERRW(218, OUTCNT) = Val(dr.Item("tb1_G0C181")).ToString("#,0")
                    ' G0C107 reappears here as the checked value, having already been the compared
                    ' value in EGCC346.
                    GETUERRW(302, OUTCNT) = If(dr.Item("tb1_G0C107") = dr.Item("tb1_G0C181"), "○", "×")

                    GETUERRW(51, OUTCNT) = "EGCC261"
                    GETUERRW(135, OUTCNT) = Val(dr.Item("tb1_G0C109")).ToString("#,0")
                    GETUERRW(219, OUTCNT) = Val(dr.Item("tb1_G0C182")).ToString("#,0")
                    GETUERRW(303, OUTCNT) = If(dr.Item("tb1_G0C109") = dr.Item("tb1_G0C182"), "○", "×")

                    GETUERRW(52, OUTCNT) = "EGCC262"
                    GETUERRW(136, OUTCNT) = Val(dr.Item("tb2_G0C453")).ToString("#,0")
                    GETUERRW(220, OUTCNT) = Val(dr.Item("tb2_G0C193")).ToString("#,0")
                    GETUERRW(304, OUTCNT) = If(dr.Item("tb2_G0C453") = dr.Item("tb2_G0C193"), "○", "×")

                    GETUERRW(53, OUTCNT) = "EGCC263"
                    GETUERRW(137, OUTCNT) = Val(dr.Item("tb2_G0C455")).ToString("#,0")
                    GETUERRW(221, OUTCNT) = Val(dr.Item("tb2_G0C194")).ToString("#,0")
                    GETUERRW(305, OUTCNT) = If(dr.Item("tb2_G0C455") = dr.Item("tb2_G0C194"), "○", "×")

                    GETUERRW(54, OUTCNT) = "EGCC264"
                    GETUERRW(138, OUTCNT) = Val(dr.Item("tb3_G0C477")).ToString("#,0")
                    GETUERRW(222, OUTCNT) = Val(dr.Item("tb3_G0C247")).ToString("#,0")
                    GETUERRW(306, OUTCNT) = If(dr.Item("tb3_G0C477") = dr.Item("tb3_G0C247"), "○", "×")

                    GETUERRW(55, OUTCNT) = "EGCC265"
                    GETUERRW(139, OUTCNT) = Val(dr.Item("tb3_G0C479")).ToString("#,0")
                    GETUERRW(223, OUTCNT) = Val(dr.Item("tb3_G0C248")).ToString("#,0")
                    GETUERRW(307, OUTCNT) = If(dr.Item("tb3_G0C479") = dr.Item("tb3_G0C248"), "○", "×")

                    GETUERRW(56, OUTCNT) = "EGCC266"
                    GETUERRW(140, OUTCNT) = Val(dr.Item("tb4_G0C501")).ToString("#,0")
                    GETUERRW(224, OUTCNT) = Val(dr.Item("tb4_G0C301")).ToString("#,0")
                    GETUERRW(308, OUTCNT) = If(dr.Item("tb4_G0C501") = dr.Item("tb4_G0C301"), "○", "×")

                    GETUERRW(57, OUTCNT) = "EGCC267"
                    GETUERRW(141, OUTCNT) = Val(dr.Item("tb4_G0C503")).ToString("#,0")
                    GETUERRW(225, OUTCNT) = Val(dr.Item("tb4_G0C302")).ToString("#,0")
                    GETUERRW(309, OUTCNT) = If(dr.Item("tb4_G0C503") = dr.Item("tb4_G0C302"), "○", "×")

                    ' The tb5 block has the same six sums and three ≥ checks. Its plain
                    ' equalities, EGCC333 to EGCC336, sit between them and compare against G0C530,
                    ' G0C531, G0C535 and G0C536.
                    GETUERRW(58, OUTCNT) = "EGCC327"
                    GETUERRW(142, OUTCNT) = Val(dr.Item("tb5_G0C612")).ToString("#,0")
                    GETUERRW(226, OUTCNT) = Val(dr.Item("tb5_G0C603") + dr.Item("tb5_G0C606") + dr.Item("tb5_G0C609")).ToString("#,0")
                    GETUERRW(310, OUTCNT) = If(dr.Item("tb5_G0C612") = dr.Item("tb5_G0C603") + dr.Item("tb5_G0C606") + dr.Item("tb5_G0C609"), "○", "×")

                    GETUERRW(59, OUTCNT) = "EGCC328"
                    GETUERRW(143, OUTCNT) = Val(dr.Item("tb5_G0C613")).ToString("#,0")
                    GETUERRW(227, OUTCNT) = Val(dr.Item("tb5_G0C604") + dr.Item("tb5_G0C607") + dr.Item("tb5_G0C610")).ToString("#,0")
                    GETUERRW(311, OUTCNT) = If(dr.Item("tb5_G0C613") = dr.Item("tb5_G0C604") + dr.Item("tb5_G0C607") + dr.Item("tb5_G0C610"), "○", "×")

                    GETUERRW(60, OUTCNT) = "EGCC329"
                    GETUERRW(144, OUTCNT) = Val(dr.Item("tb5_G0C614")).ToString("#,0")
                    GETUERRW(228, OUTCNT) = Val(dr.Item("tb5_G0C605") + dr.Item("tb5_G0C608") + dr.Item("tb5_G0C611")).ToString("#,0")
                    GETUERRW(312, OUTCNT) = If(dr.Item("tb5_G0C614") = dr.Item("tb5_G0C605") + dr.Item("tb5_G0C608") + dr.Item("tb5_G0C611"), "○", "×")

                    GETUERRW(61, OUTCNT) = "EGCC330"
                    GETUERRW(145, OUTCNT) = Val(dr.Item("tb5_G0C624")).ToString("#,0")
                    GETUERRW(229, OUTCNT) = Val(dr.Item("tb5_G0C612") + dr.Item("tb5_G0C615") + dr.Item("tb5_G0C621")).ToString("#,0")
                    ' The EGCC330 total adds G0C612, the value verified by EGCC327, to G0C615 and
                    ' G0C621.
                    GETUERRW(313, OUTCNT) = If(dr.Item("tb5_G0C624") = dr.Item("tb5_G0C612") + dr.Item("tb5_G0C615") + dr.Item("tb5_G0C621"), "○", "×")

                    GETUERRW(62, OUTCNT) = "EGCC331"
                    GETUERRW(146, OUTCNT) = Val(dr.Item("tb5_G0C625")).ToString("#,0")
                    GETUERRW(230, OUTCNT) = Val(dr.Item("tb5_G0C613") + dr.Item("tb5_G0C622")).ToString("#,0")
                    GETUERRW(314, OUTCNT) = If(dr.Item("tb5_G0C625") = dr.Item("tb5_G0C613") + dr.Item("tb5_G0C622"), "○", "×")

                    GETUERRW(63, OUTCNT) = "EGCC332"
                    GETUERRW(147, OUTCNT) = Val(dr.Item("tb5_G0C626")).ToString("#,0")
                    GETUERRW(231, OUTCNT) = Val(dr.Item("tb5_G0C614") + dr.Item("tb5_G0C617") + dr.Item("tb5_G0C620") + dr.Item("tb5_G0C623")).ToString("#,0")
                    GETUERRW(315, OUTCNT) = If(dr.Item("tb5_G0C626") = dr.Item("tb5_G0C614") + dr.Item("tb5_G0C617") + dr.Item("tb5_G0C620") + dr.Item("tb5_G0C623"), "○", "×")

                    ' Row 148 shows G0C624 again, the same value already displayed in row 145 for
                    ' EGCC330.
                    GETUERRW(64, OUTCNT) = "EGCC333"
                    GETUERRW(148, OUTCNT) = Val(dr.Item("tb5_G0C624")).ToString("#,0")
                    GETUERRW(232, OUTCNT) = Val(dr.Item("tb5_G0C530")).ToString("#,0")
                    GETUERRW(316, OUTCNT) = If(dr.Item("tb5_G0C624") = dr.Item("tb5_G0C530"), "○", "×")

                    GETUERRW(65, OUTCNT) = "EGCC334"
                    GETUERRW(149, OUTCNT) = Val(dr.Item("tb5_G0C626")).ToString("#,0")
                    GETUERRW(233, OUTCNT) = Val(dr.Item("tb5_G0C531")).ToString("#,0")
                    GETUERRW(317, OUTCNT) = If(dr.Item("tb5_G0C626") = dr.Item("tb5_G0C531"), "○", "×")

                    GETUERRW(66, OUTCNT) = "EGCC335"
                    GETUERRW(150, OUTCNT) = Val(dr.Item("tb5_G0C618")).ToString("#,0")
                    GETUERRW(234, OUTCNT) = Val(dr.Item("tb5_G0C535")).ToString("#,0")
                    GETUERRW(318, OUTCNT) = If(dr.Item("tb5_G0C618") = dr.Item("tb5_G0C535"), "○", "×")

                    GETUERRW(67, OUTCNT) = "EGCC336"
                    GETUERRW(151, OUTCNT) = Val(dr.Item("tb5_G0C620")).ToString("#,0")
                    GETUERRW(235, OUTCNT) = Val(dr.Item("tb5_G0C536")).ToString("#,0")
                    ' G0C620, an addend of the EGCC332 sum, must also equal G0C536.
                    GETUERRW(319, OUTCNT) = If(dr.Item("tb5_G0C620") = dr.Item("tb5_G0C536"), "○", "×")

                    GETUERRW(68, OUTCNT) = "EGCC357"
                    GETUERRW(152, OUTCNT) = Val(dr.Item("tb5_G0C616")).ToString("#,0")
                    GETUERRW(236, OUTCNT) = Val(dr.Item("tb5_G0C615")).ToString("#,0")
                    ' Same △/○/× ≥ rule as the other three-digit codes from 345 upward, applied to
                    ' tb5 fields G0C616 and G0C615.
                    GETUERRW(320, OUTCNT) = If(dr.Item("tb5_G0C616") >= 0 And dr.Item("tb5_G0C615") >= 0, If(dr.Item("tb5_G0C616") >= dr.Item("tb5_G0C615"), "○", "×"), "△")

                    GETUERRW(69, OUTCNT) = "EGCC358"
                    GETUERRW(153, OUTCNT) = Val(dr.Item("tb5_G0C619")).ToString("#,0")
                    GETUERRW(237, OUTCNT) = Val(dr.Item("tb5_G0C618")).ToString("#,0")
                    GETUERRW(321, OUTCNT) = If(dr.Item("tb5_G0C619") >= 0 And dr.Item("tb5_G0C618") >= 0, If(dr.Item("tb5_G0C619") >= dr.Item("tb5_G0C618"), "○", "×"), "△")

                    GETUERRW(70, OUTCNT) = "EGCC359"
                    GETUERRW(154, OUTCNT) = Val(dr.Item("tb5_G0C622")).ToString("#,0")
                    GETUERRW(238, OUTCNT) = Val(dr.Item("tb5_G0C621")).ToString("#,0")
                    ' This is the last check. Rows 70, 154, 238 and 322 are the highest written in
                    ' each group. Rows 7 to 89 other than those listed, and every row above 322,
                    ' are left as they were for this column.
                    GETUERRW(322, OUTCNT) = If(dr.Item("tb5_G0C622") >= 0 And dr.Item("tb5_G0C621") >= 0, If(dr.Item("tb5_G0C622") >= dr.Item("tb5_G0C621"), "○", "×"), "△")
                Loop
            End If
            ' Disposing and clearing dr on the normal path means the Finally block finds Nothing
            ' and does not dispose the reader a second time.
            dr.Dispose()
            dr = Nothing

        Catch ex As Exception
            ' Any failure is rethrown with "GC0CHK631 " prefixed to the message and the original
            ' kept as the inner exception. This covers the query, a date conversion, or a
            ' conversion or comparison of a field value. Columns already added and the OUTCNT
            ' increments made before the failure stay in place.
            Throw New Exception("GC0CHK631 " & ex.Message, ex)
        Finally
            ' This runs on both paths. After an exception the reader may still be open, and it is
            ' disposed here before the wrapped exception leaves the method.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' True means the pass finished, not that every check passed. Callers find failed checks by
        ' reading the × and △ marks in rows 258 to 322 of GETUERRW.
        GC0CHK631 = True    'OK
    End Function
#End Region
End Class
