' Checks one month of table C (3) data for one TCD, either for a single insurer or for every
' insurer whose SEL is 1, and records the results. It does this with one SQL query that joins
' GETUC0 to GETUC02 through GETUC05, and it turns each returned record into one row of the shared
' GETUERRW grid. A row holds the record's keys and then 65 checks, each made of a code, a reported
' figure, a compared figure and a ○/× mark. The method reads gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must hold the wanted values before the call. New rows are appended after
' whatever OUTCNT already counts, so rows written by earlier checks are kept. Any error is
' rethrown with the method name in front of its message.
Partial Public Class ClsCheck
    ''' <summary>
    ''' Runs the table C (3) checks for month gﾈﾝｹﾞﾂ and TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. With g選択 = 0 it checks
    ''' the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and with 1 it checks every insurer whose SEL is 1 in
    ''' 保険者マスタ. Each matching record adds one row to GETUERRW and advances OUTCNT.
    ''' </summary>
    Public Function GC0CHK531(ByVal g選択 As Integer) As Boolean
        ' The reader starts as Nothing so the Finally block can tell whether it was ever opened.
        Dim mySqlDr As System.Data.Odbc.OdbcDataReader = Nothing
        ' The whole query is built in this one string and sent unchanged. No command parameters
        ' are used, so every value added below becomes literal SQL text.
        Dim SQLSTRING As String = ""
        ' Each of the five tables supplies 28 figure columns. Only tb1 supplies the keys NENDO,
        ' TUKI, TCD and HCD, which fill the first grid columns of each row.
        SQLSTRING = "SELECT "
        ' Every column gets a tbN_ alias because the reader is read by these names below. A name
        ' read there but not listed here makes the lookup throw.
        SQLSTRING += " tb1.NENDO As tb1_NENDO"
        ' TUKI is the month key used in every join and in the month filter. The GETUC05 checks
        ' also test its raw value against 2008/06/01 to decide whether their codes are left blank.
        SQLSTRING += ", tb1.TUKI As tb1_TUKI"
        SQLSTRING += ", tb1.TCD As tb1_TCD"
        SQLSTRING += ", tb1.HCD As tb1_HCD"
        ' The select list is not in numeric order. Order does not matter here because every value
        ' is read back by its alias, not by position.
        SQLSTRING += ", tb1.G0C084 As tb1_G0C084"
        SQLSTRING += ", tb1.G0C075 As tb1_G0C075"
        SQLSTRING += ", tb1.G0C078 As tb1_G0C078"
        SQLSTRING += ", tb1.G0C081 As tb1_G0C081"
        SQLSTRING += ", tb1.G0C085 As tb1_G0C085"
        SQLSTRING += ", tb1.G0C076 As tb1_G0C076"
        SQLSTRING += ", tb1.G0C079 As tb1_G0C079"
        SQLSTRING += ", tb1.G0C082 As tb1_G0C082"
        SQLSTRING += ", tb1.G0C086 As tb1_G0C086"
        SQLSTRING += ", tb1.G0C077 As tb1_G0C077"
        SQLSTRING += ", tb1.G0C080 As tb1_G0C080"
        SQLSTRING += ", tb1.G0C083 As tb1_G0C083"
        SQLSTRING += ", tb1.G0C090 As tb1_G0C090"
        SQLSTRING += ", tb1.G0C087 As tb1_G0C087"
        SQLSTRING += ", tb1.G0C110 As tb1_G0C110"
        SQLSTRING += ", tb1.G0C091 As tb1_G0C091"
        SQLSTRING += ", tb1.G0C111 As tb1_G0C111"
        SQLSTRING += ", tb1.G0C092 As tb1_G0C092"
        SQLSTRING += ", tb1.G0C089 As tb1_G0C089"
        SQLSTRING += ", tb1.G0C109 As tb1_G0C109"
        SQLSTRING += ", tb1.G0C112 As tb1_G0C112"
        SQLSTRING += ", tb1.G0C088 As tb1_G0C088"
        SQLSTRING += ", tb1.G0C108 As tb1_G0C108"
        SQLSTRING += ", tb1.G0C107 As tb1_G0C107"
        SQLSTRING += ", tb1.G0C001 As tb1_G0C001"
        SQLSTRING += ", tb1.G0C002 As tb1_G0C002"
        SQLSTRING += ", tb1.G0C181 As tb1_G0C181"
        SQLSTRING += ", tb1.G0C182 As tb1_G0C182"
        ' The tb2 columns feed only EGCC138 to EGCC148 and the cross checks EGCC262 and EGCC263.
        SQLSTRING += ", tb2.G0C447 As tb2_G0C447"
        SQLSTRING += ", tb2.G0C438 As tb2_G0C438"
        SQLSTRING += ", tb2.G0C441 As tb2_G0C441"
        SQLSTRING += ", tb2.G0C444 As tb2_G0C444"
        SQLSTRING += ", tb2.G0C448 As tb2_G0C448"
        SQLSTRING += ", tb2.G0C439 As tb2_G0C439"
        SQLSTRING += ", tb2.G0C442 As tb2_G0C442"
        SQLSTRING += ", tb2.G0C445 As tb2_G0C445"
        SQLSTRING += ", tb2.G0C449 As tb2_G0C449"
        SQLSTRING += ", tb2.G0C440 As tb2_G0C440"
        SQLSTRING += ", tb2.G0C443 As tb2_G0C443"
        SQLSTRING += ", tb2.G0C446 As tb2_G0C446"
        SQLSTRING += ", tb2.G0C459 As tb2_G0C459"
        SQLSTRING += ", tb2.G0C450 As tb2_G0C450"
        SQLSTRING += ", tb2.G0C456 As tb2_G0C456"
        SQLSTRING += ", tb2.G0C460 As tb2_G0C460"
        SQLSTRING += ", tb2.G0C457 As tb2_G0C457"
        SQLSTRING += ", tb2.G0C461 As tb2_G0C461"
        SQLSTRING += ", tb2.G0C452 As tb2_G0C452"
        SQLSTRING += ", tb2.G0C455 As tb2_G0C455"
        SQLSTRING += ", tb2.G0C458 As tb2_G0C458"
        SQLSTRING += ", tb2.G0C187 As tb2_G0C187"
        SQLSTRING += ", tb2.G0C188 As tb2_G0C188"
        SQLSTRING += ", tb2.G0C451 As tb2_G0C451"
        SQLSTRING += ", tb2.G0C454 As tb2_G0C454"
        SQLSTRING += ", tb2.G0C453 As tb2_G0C453"
        SQLSTRING += ", tb2.G0C193 As tb2_G0C193"
        SQLSTRING += ", tb2.G0C194 As tb2_G0C194"
        ' The tb3 columns feed only EGCC149 to EGCC159 and the cross checks EGCC264 and EGCC265.
        SQLSTRING += ", tb3.G0C471 As tb3_G0C471"
        SQLSTRING += ", tb3.G0C462 As tb3_G0C462"
        SQLSTRING += ", tb3.G0C465 As tb3_G0C465"
        SQLSTRING += ", tb3.G0C468 As tb3_G0C468"
        SQLSTRING += ", tb3.G0C472 As tb3_G0C472"
        SQLSTRING += ", tb3.G0C463 As tb3_G0C463"
        SQLSTRING += ", tb3.G0C466 As tb3_G0C466"
        SQLSTRING += ", tb3.G0C469 As tb3_G0C469"
        SQLSTRING += ", tb3.G0C473 As tb3_G0C473"
        SQLSTRING += ", tb3.G0C464 As tb3_G0C464"
        SQLSTRING += ", tb3.G0C467 As tb3_G0C467"
        SQLSTRING += ", tb3.G0C470 As tb3_G0C470"
        SQLSTRING += ", tb3.G0C483 As tb3_G0C483"
        SQLSTRING += ", tb3.G0C474 As tb3_G0C474"
        SQLSTRING += ", tb3.G0C480 As tb3_G0C480"
        SQLSTRING += ", tb3.G0C484 As tb3_G0C484"
        SQLSTRING += ", tb3.G0C481 As tb3_G0C481"
        SQLSTRING += ", tb3.G0C485 As tb3_G0C485"
        SQLSTRING += ", tb3.G0C476 As tb3_G0C476"
        SQLSTRING += ", tb3.G0C479 As tb3_G0C479"
        SQLSTRING += ", tb3.G0C482 As tb3_G0C482"
        SQLSTRING += ", tb3.G0C241 As tb3_G0C241"
        SQLSTRING += ", tb3.G0C242 As tb3_G0C242"
        SQLSTRING += ", tb3.G0C475 As tb3_G0C475"
        SQLSTRING += ", tb3.G0C478 As tb3_G0C478"
        SQLSTRING += ", tb3.G0C477 As tb3_G0C477"
        SQLSTRING += ", tb3.G0C247 As tb3_G0C247"
        SQLSTRING += ", tb3.G0C248 As tb3_G0C248"
        ' The tb4 columns feed only EGCC160 to EGCC170 and the cross checks EGCC266 and EGCC267.
        SQLSTRING += ", tb4.G0C495 As tb4_G0C495"
        SQLSTRING += ", tb4.G0C486 As tb4_G0C486"
        SQLSTRING += ", tb4.G0C489 As tb4_G0C489"
        SQLSTRING += ", tb4.G0C492 As tb4_G0C492"
        SQLSTRING += ", tb4.G0C496 As tb4_G0C496"
        SQLSTRING += ", tb4.G0C487 As tb4_G0C487"
        SQLSTRING += ", tb4.G0C490 As tb4_G0C490"
        SQLSTRING += ", tb4.G0C493 As tb4_G0C493"
        SQLSTRING += ", tb4.G0C497 As tb4_G0C497"
        SQLSTRING += ", tb4.G0C488 As tb4_G0C488"
        SQLSTRING += ", tb4.G0C491 As tb4_G0C491"
        SQLSTRING += ", tb4.G0C494 As tb4_G0C494"
        SQLSTRING += ", tb4.G0C507 As tb4_G0C507"
        SQLSTRING += ", tb4.G0C498 As tb4_G0C498"
        SQLSTRING += ", tb4.G0C504 As tb4_G0C504"
        SQLSTRING += ", tb4.G0C508 As tb4_G0C508"
        SQLSTRING += ", tb4.G0C505 As tb4_G0C505"
        SQLSTRING += ", tb4.G0C509 As tb4_G0C509"
        SQLSTRING += ", tb4.G0C500 As tb4_G0C500"
        SQLSTRING += ", tb4.G0C503 As tb4_G0C503"
        SQLSTRING += ", tb4.G0C506 As tb4_G0C506"
        SQLSTRING += ", tb4.G0C295 As tb4_G0C295"
        SQLSTRING += ", tb4.G0C296 As tb4_G0C296"
        SQLSTRING += ", tb4.G0C499 As tb4_G0C499"
        SQLSTRING += ", tb4.G0C502 As tb4_G0C502"
        SQLSTRING += ", tb4.G0C501 As tb4_G0C501"
        SQLSTRING += ", tb4.G0C301 As tb4_G0C301"
        SQLSTRING += ", tb4.G0C302 As tb4_G0C302"
        ' The tb5 columns feed only the GETUC05 checks EGCC327 to EGCC339, whose codes are blanked
        ' for the month 2008/06/01.
        SQLSTRING += ", tb5.G0C612 As tb5_G0C612"
        SQLSTRING += ", tb5.G0C603 As tb5_G0C603"
        SQLSTRING += ", tb5.G0C606 As tb5_G0C606"
        SQLSTRING += ", tb5.G0C609 As tb5_G0C609"
        SQLSTRING += ", tb5.G0C613 As tb5_G0C613"
        SQLSTRING += ", tb5.G0C604 As tb5_G0C604"
        SQLSTRING += ", tb5.G0C607 As tb5_G0C607"
        SQLSTRING += ", tb5.G0C610 As tb5_G0C610"
        SQLSTRING += ", tb5.G0C614 As tb5_G0C614"
        SQLSTRING += ", tb5.G0C605 As tb5_G0C605"
        SQLSTRING += ", tb5.G0C608 As tb5_G0C608"
        SQLSTRING += ", tb5.G0C611 As tb5_G0C611"
        SQLSTRING += ", tb5.G0C624 As tb5_G0C624"
        SQLSTRING += ", tb5.G0C615 As tb5_G0C615"
        SQLSTRING += ", tb5.G0C621 As tb5_G0C621"
        SQLSTRING += ", tb5.G0C625 As tb5_G0C625"
        SQLSTRING += ", tb5.G0C622 As tb5_G0C622"
        SQLSTRING += ", tb5.G0C626 As tb5_G0C626"
        SQLSTRING += ", tb5.G0C617 As tb5_G0C617"
        SQLSTRING += ", tb5.G0C620 As tb5_G0C620"
        SQLSTRING += ", tb5.G0C623 As tb5_G0C623"
        SQLSTRING += ", tb5.G0C530 As tb5_G0C530"
        SQLSTRING += ", tb5.G0C531 As tb5_G0C531"
        SQLSTRING += ", tb5.G0C618 As tb5_G0C618"
        SQLSTRING += ", tb5.G0C535 As tb5_G0C535"
        SQLSTRING += ", tb5.G0C536 As tb5_G0C536"
        SQLSTRING += ", tb5.G0C616 As tb5_G0C616"
        SQLSTRING += ", tb5.G0C619 As tb5_G0C619"
        ' GETUC0 drives the query. All joins and filters refer to its TCD, HCD and TUKI, so the
        ' other tables contribute figures only.
        SQLSTRING += " FROM GETUC0 As tb1 "
        ' These are inner joins on TCD, HCD and TUKI. A month and insurer that lacks a row in any
        ' one of GETUC02 to GETUC05 is dropped entirely, so none of its checks appear in the grid,
        ' not even the GETUC0 ones.
        SQLSTRING += " INNER JOIN GETUC02 As tb2 On tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.TUKI =  tb2.TUKI"
        ' Each join matches on the same three keys. If a joined table holds two rows for one key,
        ' the join returns two records, and the grid gets two rows with identical tb1 values.
        SQLSTRING += " INNER JOIN GETUC03 As tb3 On tb1.TCD =  tb3.TCD AND tb1.HCD =  tb3.HCD AND tb1.TUKI =  tb3.TUKI"
        SQLSTRING += " INNER JOIN GETUC04 As tb4 On tb1.TCD =  tb4.TCD AND tb1.HCD =  tb4.HCD AND tb1.TUKI =  tb4.TUKI"
        SQLSTRING += " INNER JOIN GETUC05 As tb5 On tb1.TCD =  tb5.TCD AND tb1.HCD =  tb5.HCD AND tb1.TUKI =  tb5.TUKI"
        ' Months before 2008/06/01 are never returned, even when gﾈﾝｹﾞﾂ names one of them.
        SQLSTRING += " where tb1.TUKI >= '2008/06/01'"
        ' Single quotes are doubled so the month value stays inside its SQL string literal.
        SQLSTRING += " AND tb1.TUKI='" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") & "'"
        ' TCD and HCD are inserted without quotes.
        SQLSTRING += " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' These parentheses open an OR of two branches, and each branch starts with the literal
        ' value of g選択. For example, with g選択 = 1 and insurer 5 the text reads "AND ((1=0 AND
        ' tb1.HCD=5) OR (1=1 AND (select SEL ...)=1))". The insurer number is then ignored, and
        ' the SEL flag alone decides.
        SQLSTRING += " AND (("
        ' g選択 is pasted in as a literal, so the database evaluates "0=0" or "1=1" and only one
        ' branch of the OR can hold. Any value other than 0 or 1 makes both branches false, so no
        ' rows are read and the method still returns True.
        SQLSTRING &= g選択
        ' With g選択 = 0, only the HCD equality matters. 保険者マスタ is not consulted, so the chosen
        ' insurer is checked even when its SEL is not 1.
        SQLSTRING += "=0 AND tb1.HCD="
        SQLSTRING += gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        SQLSTRING += ") OR ("
        ' This second branch applies only when g選択 is 1. It keeps every HCD under the TCD whose
        ' master row has SEL equal to 1.
        SQLSTRING &= g選択
        ' An insurer with no row in 保険者マスタ gives NULL here, which is not equal to 1, so it is left
        ' out.
        SQLSTRING += "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1))"
        ' The query already joins tb4 and tb5 to tb1 on these keys, so this condition drops no
        ' further rows.
        SQLSTRING += " AND tb4.TCD=tb5.TCD AND tb4.HCD=tb5.HCD AND tb4.TUKI=tb5.TUKI "
        ' This stays False only until the end of the method, since errors leave through the Catch
        ' as exceptions.
        GC0CHK531 = False
        With Me
            Try
                ' mySqlDr is assigned only when this call returns. If the query fails, the reader
                ' stays Nothing and the Finally block skips disposal.
                mySqlDr = dbj.ExecuteSql2(SQLSTRING)
                ' With no matching rows, nothing is written and OUTCNT is left unchanged.
                If mySqlDr.HasRows Then
                    ' Each Read advances to the next joined record, and that record becomes one
                    ' grid row. For example, three selected insurers that each have data for the
                    ' month produce three rows in one call.
                    Do While mySqlDr.Read
                        Dim bd As Date = mySqlDr("tb1_NENDO")
                        ' OUTCNT is not reset here, so the first row of this call follows the
                        ' earlier rows. For example, if OUTCNT is 5 on entry, the rows of this
                        ' call go to indexes 6, 7 and so on.
                        OUTCNT += 1 '出力件数カウント
                        ' ReDim Preserve can only resize the last dimension, so rows are indexed
                        ' by the second subscript and the first bound must stay 400 in every check
                        ' that writes to this shared grid. Changing it here or elsewhere makes
                        ' ReDim Preserve throw at run time. Column 322 is the highest used here,
                        ' so the bound leaves room.
                        ReDim Preserve GETUERRW(400, OUTCNT)
                        ' Column 0 is NENDO. The reader value is converted to text, parsed as a
                        ' date and written in the "yyyy/MM/dd" pattern. In that pattern the slash
                        ' stands for the current culture's date separator.
                        GETUERRW(0, OUTCNT) = Date.Parse(mySqlDr("tb1_NENDO")).ToString("yyyy/MM/dd")
                        ' Only TUKI is guarded against DBNull. A missing month is shown as an
                        ' empty string.
                        If Not IsDBNull(mySqlDr("tb1_TUKI")) Then
                            ' The month goes through the same conversion as column 0, so both
                            ' columns share one date layout.
                            GETUERRW(1, OUTCNT) = Date.Parse(mySqlDr("tb1_TUKI")).ToString("yyyy/MM/dd")
                        Else
                            GETUERRW(1, OUTCNT) = ""
                        End If
                        ' TCD and HCD are stored as the reader's own values, without the numeric
                        ' formatting used for the figure columns.
                        GETUERRW(2, OUTCNT) = mySqlDr("tb1_TCD")
                        GETUERRW(3, OUTCNT) = mySqlDr("tb1_HCD")
                        ' Columns 4 and 5 hold the same constant values on every row written by
                        ' this method.
                        GETUERRW(4, OUTCNT) = 33
                        GETUERRW(5, OUTCNT) = "事業月報Ｃ表（３）"

                        GETUERRW(6, OUTCNT) = "EGCC026"
                        ' Each check uses four columns a fixed distance apart. The code is at c,
                        ' the reported total at c+84, the compared figure at c+168 and the mark at
                        ' c+252. For example, EGCC026 at 6 fills 90, 174 and 258, and EGCC339 at
                        ' 70 fills 154, 238 and 322. Val plus "#,0" gives a rounded whole number
                        ' with group separators, so 1234567 shows as 1,234,567.
                        GETUERRW(90, OUTCNT) = Val(mySqlDr("tb1_G0C084")).ToString("#,0")
                        ' The same sum is written twice, once for display and once in the
                        ' comparison on the next line. When adding or removing an item, change
                        ' both, or the shown sum will disagree with the ○/× mark.
                        GETUERRW(174, OUTCNT) = Val(mySqlDr("tb1_G0C075") + mySqlDr("tb1_G0C078") + mySqlDr("tb1_G0C081")).ToString("#,0")
                        ' The mark compares the raw reader values, not the formatted strings.
                        ' Rounding in the display columns never changes ○ or ×.
                        GETUERRW(258, OUTCNT) = If(mySqlDr("tb1_G0C084") = mySqlDr("tb1_G0C075") + mySqlDr("tb1_G0C078") + mySqlDr("tb1_G0C081"), "○", "×")

                        ' Under the same layout, EGCC027 at column 7 fills columns 91, 175 and
                        ' 259.
                        GETUERRW(7, OUTCNT) = "EGCC027"
                        GETUERRW(91, OUTCNT) = Val(mySqlDr("tb1_G0C085")).ToString("#,0")
                        GETUERRW(175, OUTCNT) = Val(mySqlDr("tb1_G0C076") + mySqlDr("tb1_G0C079") + mySqlDr("tb1_G0C082")).ToString("#,0")
                        GETUERRW(259, OUTCNT) = If(mySqlDr("tb1_G0C085") = mySqlDr("tb1_G0C076") + mySqlDr("tb1_G0C079") + mySqlDr("tb1_G0C082"), "○", "×")

                        ' Worked example: G0C077 = 10, G0C080 = 20 and G0C083 = 5 give a compared
                        ' figure of 35. A G0C086 of 35 gets ○, and 36 gets ×.
                        GETUERRW(8, OUTCNT) = "EGCC028"
                        GETUERRW(92, OUTCNT) = Val(mySqlDr("tb1_G0C086")).ToString("#,0")
                        GETUERRW(176, OUTCNT) = Val(mySqlDr("tb1_G0C077") + mySqlDr("tb1_G0C080") + mySqlDr("tb1_G0C083")).ToString("#,0")
                        GETUERRW(260, OUTCNT) = If(mySqlDr("tb1_G0C086") = mySqlDr("tb1_G0C077") + mySqlDr("tb1_G0C080") + mySqlDr("tb1_G0C083"), "○", "×")

                        GETUERRW(9, OUTCNT) = "EGCC029"
                        GETUERRW(93, OUTCNT) = Val(mySqlDr("tb1_G0C090")).ToString("#,0")
                        ' This total is built from the stored G0C084 value, not from the sum
                        ' checked by EGCC026. A mismatch there does not carry into this check, and
                        ' each mark reflects one relation only.
                        GETUERRW(177, OUTCNT) = Val(mySqlDr("tb1_G0C084") + mySqlDr("tb1_G0C087") + mySqlDr("tb1_G0C110")).ToString("#,0")
                        GETUERRW(261, OUTCNT) = If(mySqlDr("tb1_G0C090") = mySqlDr("tb1_G0C084") + mySqlDr("tb1_G0C087") + mySqlDr("tb1_G0C110"), "○", "×")

                        ' The sum checks have two, three or four addends. EGCC030 has two, so an
                        ' addend must be added or removed in both the display line and the mark
                        ' line.
                        GETUERRW(10, OUTCNT) = "EGCC030"
                        GETUERRW(94, OUTCNT) = Val(mySqlDr("tb1_G0C091")).ToString("#,0")
                        GETUERRW(178, OUTCNT) = Val(mySqlDr("tb1_G0C085") + mySqlDr("tb1_G0C111")).ToString("#,0")
                        GETUERRW(262, OUTCNT) = If(mySqlDr("tb1_G0C091") = mySqlDr("tb1_G0C085") + mySqlDr("tb1_G0C111"), "○", "×")

                        ' EGCC031 adds four items. Its total G0C092 is compared again with G0C002
                        ' in EGCC195.
                        GETUERRW(11, OUTCNT) = "EGCC031"
                        GETUERRW(95, OUTCNT) = Val(mySqlDr("tb1_G0C092")).ToString("#,0")
                        GETUERRW(179, OUTCNT) = Val(mySqlDr("tb1_G0C086") + mySqlDr("tb1_G0C089") + mySqlDr("tb1_G0C109") + mySqlDr("tb1_G0C112")).ToString("#,0")
                        GETUERRW(263, OUTCNT) = If(mySqlDr("tb1_G0C092") = mySqlDr("tb1_G0C086") + mySqlDr("tb1_G0C089") + mySqlDr("tb1_G0C109") + mySqlDr("tb1_G0C112"), "○", "×")

                        ' Check codes jump from EGCC031 to EGCC034, but the column index keeps
                        ' counting from 12. Columns follow each check's position in this method,
                        ' not its code number.
                        GETUERRW(12, OUTCNT) = "EGCC034"
                        GETUERRW(96, OUTCNT) = Val(mySqlDr("tb1_G0C088")).ToString("#,0")
                        GETUERRW(180, OUTCNT) = Val(mySqlDr("tb1_G0C087")).ToString("#,0")
                        ' The ">=" checks only require the first figure to be at least the second.
                        ' Equal values get ○, and only a smaller first figure gets ×.
                        GETUERRW(264, OUTCNT) = If(mySqlDr("tb1_G0C088") >= mySqlDr("tb1_G0C087"), "○", "×")

                        ' G0C107, the figure compared here, is also checked for equality with
                        ' G0C181 in EGCC260.
                        GETUERRW(13, OUTCNT) = "EGCC041"
                        GETUERRW(97, OUTCNT) = Val(mySqlDr("tb1_G0C108")).ToString("#,0")
                        GETUERRW(181, OUTCNT) = Val(mySqlDr("tb1_G0C107")).ToString("#,0")
                        GETUERRW(265, OUTCNT) = If(mySqlDr("tb1_G0C108") >= mySqlDr("tb1_G0C107"), "○", "×")

                        ' G0C110 and G0C111 are also addends in EGCC029 and EGCC030. This check
                        ' relates the two to each other.
                        GETUERRW(14, OUTCNT) = "EGCC042"
                        GETUERRW(98, OUTCNT) = Val(mySqlDr("tb1_G0C111")).ToString("#,0")
                        GETUERRW(182, OUTCNT) = Val(mySqlDr("tb1_G0C110")).ToString("#,0")
                        GETUERRW(266, OUTCNT) = If(mySqlDr("tb1_G0C111") >= mySqlDr("tb1_G0C110"), "○", "×")

                        ' The GETUC02 block starts at column 15. It has six sum checks, then two
                        ' equality checks against stored figures, then three ">=" checks.
                        GETUERRW(15, OUTCNT) = "EGCC138"
                        GETUERRW(99, OUTCNT) = Val(mySqlDr("tb2_G0C447")).ToString("#,0")
                        GETUERRW(183, OUTCNT) = Val(mySqlDr("tb2_G0C438") + mySqlDr("tb2_G0C441") + mySqlDr("tb2_G0C444")).ToString("#,0")
                        GETUERRW(267, OUTCNT) = If(mySqlDr("tb2_G0C447") = mySqlDr("tb2_G0C438") + mySqlDr("tb2_G0C441") + mySqlDr("tb2_G0C444"), "○", "×")

                        GETUERRW(16, OUTCNT) = "EGCC139"
                        GETUERRW(100, OUTCNT) = Val(mySqlDr("tb2_G0C448")).ToString("#,0")
                        GETUERRW(184, OUTCNT) = Val(mySqlDr("tb2_G0C439") + mySqlDr("tb2_G0C442") + mySqlDr("tb2_G0C445")).ToString("#,0")
                        GETUERRW(268, OUTCNT) = If(mySqlDr("tb2_G0C448") = mySqlDr("tb2_G0C439") + mySqlDr("tb2_G0C442") + mySqlDr("tb2_G0C445"), "○", "×")

                        GETUERRW(17, OUTCNT) = "EGCC140"
                        GETUERRW(101, OUTCNT) = Val(mySqlDr("tb2_G0C449")).ToString("#,0")
                        GETUERRW(185, OUTCNT) = Val(mySqlDr("tb2_G0C440") + mySqlDr("tb2_G0C443") + mySqlDr("tb2_G0C446")).ToString("#,0")
                        GETUERRW(269, OUTCNT) = If(mySqlDr("tb2_G0C449") = mySqlDr("tb2_G0C440") + mySqlDr("tb2_G0C443") + mySqlDr("tb2_G0C446"), "○", "×")

                        ' Like EGCC029, this check reuses a total checked just above, G0C447 from
                        ' EGCC138, as an addend.
                        GETUERRW(18, OUTCNT) = "EGCC141"
                        GETUERRW(102, OUTCNT) = Val(mySqlDr("tb2_G0C459")).ToString("#,0")
                        GETUERRW(186, OUTCNT) = Val(mySqlDr("tb2_G0C447") + mySqlDr("tb2_G0C450") + mySqlDr("tb2_G0C456")).ToString("#,0")
                        GETUERRW(270, OUTCNT) = If(mySqlDr("tb2_G0C459") = mySqlDr("tb2_G0C447") + mySqlDr("tb2_G0C450") + mySqlDr("tb2_G0C456"), "○", "×")

                        ' Like EGCC030, this check has two addends.
                        GETUERRW(19, OUTCNT) = "EGCC142"
                        GETUERRW(103, OUTCNT) = Val(mySqlDr("tb2_G0C460")).ToString("#,0")
                        GETUERRW(187, OUTCNT) = Val(mySqlDr("tb2_G0C448") + mySqlDr("tb2_G0C457")).ToString("#,0")
                        GETUERRW(271, OUTCNT) = If(mySqlDr("tb2_G0C460") = mySqlDr("tb2_G0C448") + mySqlDr("tb2_G0C457"), "○", "×")

                        GETUERRW(20, OUTCNT) = "EGCC143"
                        GETUERRW(104, OUTCNT) = Val(mySqlDr("tb2_G0C461")).ToString("#,0")
                        GETUERRW(188, OUTCNT) = Val(mySqlDr("tb2_G0C449") + mySqlDr("tb2_G0C452") + mySqlDr("tb2_G0C455") + mySqlDr("tb2_G0C458")).ToString("#,0")
                        GETUERRW(272, OUTCNT) = If(mySqlDr("tb2_G0C461") = mySqlDr("tb2_G0C449") + mySqlDr("tb2_G0C452") + mySqlDr("tb2_G0C455") + mySqlDr("tb2_G0C458"), "○", "×")

                        ' For single-figure checks the compared column shows the other stored
                        ' figure itself. The two display columns match exactly when the mark is ○.
                        GETUERRW(21, OUTCNT) = "EGCC144"
                        GETUERRW(105, OUTCNT) = Val(mySqlDr("tb2_G0C187")).ToString("#,0")
                        GETUERRW(189, OUTCNT) = Val(mySqlDr("tb2_G0C459")).ToString("#,0")
                        GETUERRW(273, OUTCNT) = If(mySqlDr("tb2_G0C187") = mySqlDr("tb2_G0C459"), "○", "×")

                        ' EGCC145 pairs G0C188 with G0C461, the total checked by EGCC143. This
                        ' mirrors EGCC144, which pairs G0C187 with G0C459 from EGCC141.
                        GETUERRW(22, OUTCNT) = "EGCC145"
                        GETUERRW(106, OUTCNT) = Val(mySqlDr("tb2_G0C188")).ToString("#,0")
                        GETUERRW(190, OUTCNT) = Val(mySqlDr("tb2_G0C461")).ToString("#,0")
                        GETUERRW(274, OUTCNT) = If(mySqlDr("tb2_G0C188") = mySqlDr("tb2_G0C461"), "○", "×")

                        ' The three ">=" checks of the GETUC02 block start here. Each compares a
                        ' pair of stored figures in that table.
                        GETUERRW(23, OUTCNT) = "EGCC146"
                        GETUERRW(107, OUTCNT) = Val(mySqlDr("tb2_G0C451")).ToString("#,0")
                        GETUERRW(191, OUTCNT) = Val(mySqlDr("tb2_G0C450")).ToString("#,0")
                        GETUERRW(275, OUTCNT) = If(mySqlDr("tb2_G0C451") >= mySqlDr("tb2_G0C450"), "○", "×")

                        GETUERRW(24, OUTCNT) = "EGCC147"
                        GETUERRW(108, OUTCNT) = Val(mySqlDr("tb2_G0C454")).ToString("#,0")
                        GETUERRW(192, OUTCNT) = Val(mySqlDr("tb2_G0C453")).ToString("#,0")
                        GETUERRW(276, OUTCNT) = If(mySqlDr("tb2_G0C454") >= mySqlDr("tb2_G0C453"), "○", "×")

                        GETUERRW(25, OUTCNT) = "EGCC148"
                        GETUERRW(109, OUTCNT) = Val(mySqlDr("tb2_G0C457")).ToString("#,0")
                        GETUERRW(193, OUTCNT) = Val(mySqlDr("tb2_G0C456")).ToString("#,0")
                        GETUERRW(277, OUTCNT) = If(mySqlDr("tb2_G0C457") >= mySqlDr("tb2_G0C456"), "○", "×")

                        ' The GETUC03 block starts at column 26, 11 columns after GETUC02. It has
                        ' the same arrangement of six sums, two equality checks and three ">="
                        ' checks.
                        GETUERRW(26, OUTCNT) = "EGCC149"
                        GETUERRW(110, OUTCNT) = Val(mySqlDr("tb3_G0C471")).ToString("#,0")
                        GETUERRW(194, OUTCNT) = Val(mySqlDr("tb3_G0C462") + mySqlDr("tb3_G0C465") + mySqlDr("tb3_G0C468")).ToString("#,0")
                        GETUERRW(278, OUTCNT) = If(mySqlDr("tb3_G0C471") = mySqlDr("tb3_G0C462") + mySqlDr("tb3_G0C465") + mySqlDr("tb3_G0C468"), "○", "×")

                        GETUERRW(27, OUTCNT) = "EGCC150"
                        GETUERRW(111, OUTCNT) = Val(mySqlDr("tb3_G0C472")).ToString("#,0")
                        GETUERRW(195, OUTCNT) = Val(mySqlDr("tb3_G0C463") + mySqlDr("tb3_G0C466") + mySqlDr("tb3_G0C469")).ToString("#,0")
                        GETUERRW(279, OUTCNT) = If(mySqlDr("tb3_G0C472") = mySqlDr("tb3_G0C463") + mySqlDr("tb3_G0C466") + mySqlDr("tb3_G0C469"), "○", "×")

                        GETUERRW(28, OUTCNT) = "EGCC151"
                        GETUERRW(112, OUTCNT) = Val(mySqlDr("tb3_G0C473")).ToString("#,0")
                        GETUERRW(196, OUTCNT) = Val(mySqlDr("tb3_G0C464") + mySqlDr("tb3_G0C467") + mySqlDr("tb3_G0C470")).ToString("#,0")
                        GETUERRW(280, OUTCNT) = If(mySqlDr("tb3_G0C473") = mySqlDr("tb3_G0C464") + mySqlDr("tb3_G0C467") + mySqlDr("tb3_G0C470"), "○", "×")

                        ' G0C471, the total checked by EGCC149, is reused here as an addend.
                        GETUERRW(29, OUTCNT) = "EGCC152"
                        GETUERRW(113, OUTCNT) = Val(mySqlDr("tb3_G0C483")).ToString("#,0")
                        GETUERRW(197, OUTCNT) = Val(mySqlDr("tb3_G0C471") + mySqlDr("tb3_G0C474") + mySqlDr("tb3_G0C480")).ToString("#,0")
                        GETUERRW(281, OUTCNT) = If(mySqlDr("tb3_G0C483") = mySqlDr("tb3_G0C471") + mySqlDr("tb3_G0C474") + mySqlDr("tb3_G0C480"), "○", "×")

                        GETUERRW(30, OUTCNT) = "EGCC153"
                        GETUERRW(114, OUTCNT) = Val(mySqlDr("tb3_G0C484")).ToString("#,0")
                        GETUERRW(198, OUTCNT) = Val(mySqlDr("tb3_G0C472") + mySqlDr("tb3_G0C481")).ToString("#,0")
                        GETUERRW(282, OUTCNT) = If(mySqlDr("tb3_G0C484") = mySqlDr("tb3_G0C472") + mySqlDr("tb3_G0C481"), "○", "×")

                        GETUERRW(31, OUTCNT) = "EGCC154"
                        GETUERRW(115, OUTCNT) = Val(mySqlDr("tb3_G0C485")).ToString("#,0")
                        GETUERRW(199, OUTCNT) = Val(mySqlDr("tb3_G0C473") + mySqlDr("tb3_G0C476") + mySqlDr("tb3_G0C479") + mySqlDr("tb3_G0C482")).ToString("#,0")
                        GETUERRW(283, OUTCNT) = If(mySqlDr("tb3_G0C485") = mySqlDr("tb3_G0C473") + mySqlDr("tb3_G0C476") + mySqlDr("tb3_G0C479") + mySqlDr("tb3_G0C482"), "○", "×")

                        ' EGCC155 and EGCC156 compare stored figures with G0C483 and G0C485, the
                        ' totals checked by EGCC152 and EGCC154.
                        GETUERRW(32, OUTCNT) = "EGCC155"
                        GETUERRW(116, OUTCNT) = Val(mySqlDr("tb3_G0C241")).ToString("#,0")
                        GETUERRW(200, OUTCNT) = Val(mySqlDr("tb3_G0C483")).ToString("#,0")
                        GETUERRW(284, OUTCNT) = If(mySqlDr("tb3_G0C241") = mySqlDr("tb3_G0C483"), "○", "×")

                        GETUERRW(33, OUTCNT) = "EGCC156"
                        GETUERRW(117, OUTCNT) = Val(mySqlDr("tb3_G0C242")).ToString("#,0")
                        GETUERRW(201, OUTCNT) = Val(mySqlDr("tb3_G0C485")).ToString("#,0")
                        GETUERRW(285, OUTCNT) = If(mySqlDr("tb3_G0C242") = mySqlDr("tb3_G0C485"), "○", "×")

                        ' These are the three ">=" checks of the GETUC03 block. Equal values still
                        ' get ○.
                        GETUERRW(34, OUTCNT) = "EGCC157"
                        GETUERRW(118, OUTCNT) = Val(mySqlDr("tb3_G0C475")).ToString("#,0")
                        GETUERRW(202, OUTCNT) = Val(mySqlDr("tb3_G0C474")).ToString("#,0")
                        GETUERRW(286, OUTCNT) = If(mySqlDr("tb3_G0C475") >= mySqlDr("tb3_G0C474"), "○", "×")

                        GETUERRW(35, OUTCNT) = "EGCC158"
                        GETUERRW(119, OUTCNT) = Val(mySqlDr("tb3_G0C478")).ToString("#,0")
                        GETUERRW(203, OUTCNT) = Val(mySqlDr("tb3_G0C477")).ToString("#,0")
                        GETUERRW(287, OUTCNT) = If(mySqlDr("tb3_G0C478") >= mySqlDr("tb3_G0C477"), "○", "×")

                        GETUERRW(36, OUTCNT) = "EGCC159"
                        GETUERRW(120, OUTCNT) = Val(mySqlDr("tb3_G0C481")).ToString("#,0")
                        GETUERRW(204, OUTCNT) = Val(mySqlDr("tb3_G0C480")).ToString("#,0")
                        GETUERRW(288, OUTCNT) = If(mySqlDr("tb3_G0C481") >= mySqlDr("tb3_G0C480"), "○", "×")

                        ' The GETUC04 block starts at column 37, another 11 columns on, and
                        ' repeats the GETUC03 arrangement with the tb4 figures.
                        GETUERRW(37, OUTCNT) = "EGCC160"
                        GETUERRW(121, OUTCNT) = Val(mySqlDr("tb4_G0C495")).ToString("#,0")
                        GETUERRW(205, OUTCNT) = Val(mySqlDr("tb4_G0C486") + mySqlDr("tb4_G0C489") + mySqlDr("tb4_G0C492")).ToString("#,0")
                        GETUERRW(289, OUTCNT) = If(mySqlDr("tb4_G0C495") = mySqlDr("tb4_G0C486") + mySqlDr("tb4_G0C489") + mySqlDr("tb4_G0C492"), "○", "×")

                        GETUERRW(38, OUTCNT) = "EGCC161"
                        GETUERRW(122, OUTCNT) = Val(mySqlDr("tb4_G0C496")).ToString("#,0")
                        GETUERRW(206, OUTCNT) = Val(mySqlDr("tb4_G0C487") + mySqlDr("tb4_G0C490") + mySqlDr("tb4_G0C493")).ToString("#,0")
                        GETUERRW(290, OUTCNT) = If(mySqlDr("tb4_G0C496") = mySqlDr("tb4_G0C487") + mySqlDr("tb4_G0C490") + mySqlDr("tb4_G0C493"), "○", "×")

                        GETUERRW(39, OUTCNT) = "EGCC162"
                        GETUERRW(123, OUTCNT) = Val(mySqlDr("tb4_G0C497")).ToString("#,0")
                        GETUERRW(207, OUTCNT) = Val(mySqlDr("tb4_G0C488") + mySqlDr("tb4_G0C491") + mySqlDr("tb4_G0C494")).ToString("#,0")
                        GETUERRW(291, OUTCNT) = If(mySqlDr("tb4_G0C497") = mySqlDr("tb4_G0C488") + mySqlDr("tb4_G0C491") + mySqlDr("tb4_G0C494"), "○", "×")

                        ' G0C495, the total checked by EGCC160, is reused here as an addend.
                        GETUERRW(40, OUTCNT) = "EGCC163"
                        GETUERRW(124, OUTCNT) = Val(mySqlDr("tb4_G0C507")).ToString("#,0")
                        GETUERRW(208, OUTCNT) = Val(mySqlDr("tb4_G0C495") + mySqlDr("tb4_G0C498") + mySqlDr("tb4_G0C504")).ToString("#,0")
                        GETUERRW(292, OUTCNT) = If(mySqlDr("tb4_G0C507") = mySqlDr("tb4_G0C495") + mySqlDr("tb4_G0C498") + mySqlDr("tb4_G0C504"), "○", "×")

                        GETUERRW(41, OUTCNT) = "EGCC164"
                        GETUERRW(125, OUTCNT) = Val(mySqlDr("tb4_G0C508")).ToString("#,0")
                        GETUERRW(209, OUTCNT) = Val(mySqlDr("tb4_G0C496") + mySqlDr("tb4_G0C505")).ToString("#,0")
                        GETUERRW(293, OUTCNT) = If(mySqlDr("tb4_G0C508") = mySqlDr("tb4_G0C496") + mySqlDr("tb4_G0C505"), "○", "×")

                        GETUERRW(42, OUTCNT) = "EGCC165"
                        GETUERRW(126, OUTCNT) = Val(mySqlDr("tb4_G0C509")).ToString("#,0")
                        GETUERRW(210, OUTCNT) = Val(mySqlDr("tb4_G0C497") + mySqlDr("tb4_G0C500") + mySqlDr("tb4_G0C503") + mySqlDr("tb4_G0C506")).ToString("#,0")
                        GETUERRW(294, OUTCNT) = If(mySqlDr("tb4_G0C509") = mySqlDr("tb4_G0C497") + mySqlDr("tb4_G0C500") + mySqlDr("tb4_G0C503") + mySqlDr("tb4_G0C506"), "○", "×")

                        ' EGCC166 and EGCC167 compare G0C295 and G0C296 with G0C507 and G0C509,
                        ' the totals checked by EGCC163 and EGCC165.
                        GETUERRW(43, OUTCNT) = "EGCC166"
                        GETUERRW(127, OUTCNT) = Val(mySqlDr("tb4_G0C295")).ToString("#,0")
                        GETUERRW(211, OUTCNT) = Val(mySqlDr("tb4_G0C507")).ToString("#,0")
                        GETUERRW(295, OUTCNT) = If(mySqlDr("tb4_G0C295") = mySqlDr("tb4_G0C507"), "○", "×")

                        GETUERRW(44, OUTCNT) = "EGCC167"
                        GETUERRW(128, OUTCNT) = Val(mySqlDr("tb4_G0C296")).ToString("#,0")
                        GETUERRW(212, OUTCNT) = Val(mySqlDr("tb4_G0C509")).ToString("#,0")
                        GETUERRW(296, OUTCNT) = If(mySqlDr("tb4_G0C296") = mySqlDr("tb4_G0C509"), "○", "×")

                        ' These are the three ">=" checks of the GETUC04 block. They are the last
                        ' checks that take their figures from tb4 only.
                        GETUERRW(45, OUTCNT) = "EGCC168"
                        GETUERRW(129, OUTCNT) = Val(mySqlDr("tb4_G0C499")).ToString("#,0")
                        GETUERRW(213, OUTCNT) = Val(mySqlDr("tb4_G0C498")).ToString("#,0")
                        GETUERRW(297, OUTCNT) = If(mySqlDr("tb4_G0C499") >= mySqlDr("tb4_G0C498"), "○", "×")

                        GETUERRW(46, OUTCNT) = "EGCC169"
                        GETUERRW(130, OUTCNT) = Val(mySqlDr("tb4_G0C502")).ToString("#,0")
                        GETUERRW(214, OUTCNT) = Val(mySqlDr("tb4_G0C501")).ToString("#,0")
                        GETUERRW(298, OUTCNT) = If(mySqlDr("tb4_G0C502") >= mySqlDr("tb4_G0C501"), "○", "×")

                        GETUERRW(47, OUTCNT) = "EGCC170"
                        GETUERRW(131, OUTCNT) = Val(mySqlDr("tb4_G0C505")).ToString("#,0")
                        GETUERRW(215, OUTCNT) = Val(mySqlDr("tb4_G0C504")).ToString("#,0")
                        GETUERRW(299, OUTCNT) = If(mySqlDr("tb4_G0C505") >= mySqlDr("tb4_G0C504"), "○", "×")

                        ' These checks compare a computed total with a separately stored figure
                        ' for the same record. A × here can appear even when all the sum checks
                        ' above pass.
                        GETUERRW(48, OUTCNT) = "EGCC194"
                        ' G0C090 is the total checked in EGCC029. Here it is compared with G0C001.
                        GETUERRW(132, OUTCNT) = Val(mySqlDr("tb1_G0C090")).ToString("#,0")
                        GETUERRW(216, OUTCNT) = Val(mySqlDr("tb1_G0C001")).ToString("#,0")
                        GETUERRW(300, OUTCNT) = If(mySqlDr("tb1_G0C090") = mySqlDr("tb1_G0C001"), "○", "×")

                        GETUERRW(49, OUTCNT) = "EGCC195"
                        GETUERRW(133, OUTCNT) = Val(mySqlDr("tb1_G0C092")).ToString("#,0")
                        GETUERRW(217, OUTCNT) = Val(mySqlDr("tb1_G0C002")).ToString("#,0")
                        GETUERRW(301, OUTCNT) = If(mySqlDr("tb1_G0C092") = mySqlDr("tb1_G0C002"), "○", "×")

                        GETUERRW(50, OUTCNT) = "EGCC260"
                        ' G0C107 is the compared figure of EGCC041. In EGCC261, G0C109 is an
                        ' addend of EGCC031.
                        GETUERRW(134, OUTCNT) = Val(mySqlDr("tb1_G0C107")).ToString("#,0")
                        GETUERRW(218, OUTCNT) = Val(mySqlDr("tb1_G0C181")).ToString("#,0")
                        GETUERRW(302, OUTCNT) = If(mySqlDr("tb1_G0C107") = mySqlDr("tb1_G0C181"), "○", "×")

                        GETUERRW(51, OUTCNT) = "EGCC261"
                        GETUERRW(135, OUTCNT) = Val(mySqlDr("tb1_G0C109")).ToString("#,0")
                        GETUERRW(219, OUTCNT) = Val(mySqlDr("tb1_G0C182")).ToString("#,0")
                        GETUERRW(303, OUTCNT) = If(mySqlDr("tb1_G0C109") = mySqlDr("tb1_G0C182"), "○", "×")

                        GETUERRW(52, OUTCNT) = "EGCC262"
                        ' G0C453 is the compared figure of EGCC147. In EGCC263, G0C455 is an
                        ' addend of EGCC143.
                        GETUERRW(136, OUTCNT) = Val(mySqlDr("tb2_G0C453")).ToString("#,0")
                        GETUERRW(220, OUTCNT) = Val(mySqlDr("tb2_G0C193")).ToString("#,0")
                        GETUERRW(304, OUTCNT) = If(mySqlDr("tb2_G0C453") = mySqlDr("tb2_G0C193"), "○", "×")

                        GETUERRW(53, OUTCNT) = "EGCC263"
                        GETUERRW(137, OUTCNT) = Val(mySqlDr("tb2_G0C455")).ToString("#,0")
                        GETUERRW(221, OUTCNT) = Val(mySqlDr("tb2_G0C194")).ToString("#,0")
                        GETUERRW(305, OUTCNT) = If(mySqlDr("tb2_G0C455") = mySqlDr("tb2_G0C194"), "○", "×")

                        GETUERRW(54, OUTCNT) = "EGCC264"
                        ' G0C477 is the compared figure of EGCC158. In EGCC265, G0C479 is an
                        ' addend of EGCC154.
                        GETUERRW(138, OUTCNT) = Val(mySqlDr("tb3_G0C477")).ToString("#,0")
                        GETUERRW(222, OUTCNT) = Val(mySqlDr("tb3_G0C247")).ToString("#,0")
                        GETUERRW(306, OUTCNT) = If(mySqlDr("tb3_G0C477") = mySqlDr("tb3_G0C247"), "○", "×")

                        GETUERRW(55, OUTCNT) = "EGCC265"
                        GETUERRW(139, OUTCNT) = Val(mySqlDr("tb3_G0C479")).ToString("#,0")
                        GETUERRW(223, OUTCNT) = Val(mySqlDr("tb3_G0C248")).ToString("#,0")
                        GETUERRW(307, OUTCNT) = If(mySqlDr("tb3_G0C479") = mySqlDr("tb3_G0C248"), "○", "×")

                        GETUERRW(56, OUTCNT) = "EGCC266"
                        ' G0C501 is the compared figure of EGCC169. In EGCC267, G0C503 is an
                        ' addend of EGCC165.
                        GETUERRW(140, OUTCNT) = Val(mySqlDr("tb4_G0C501")).ToString("#,0")
                        GETUERRW(224, OUTCNT) = Val(mySqlDr("tb4_G0C301")).ToString("#,0")
                        GETUERRW(308, OUTCNT) = If(mySqlDr("tb4_G0C501") = mySqlDr("tb4_G0C301"), "○", "×")

                        GETUERRW(57, OUTCNT) = "EGCC267"
                        GETUERRW(141, OUTCNT) = Val(mySqlDr("tb4_G0C503")).ToString("#,0")
                        GETUERRW(225, OUTCNT) = Val(mySqlDr("tb4_G0C302")).ToString("#,0")
                        GETUERRW(309, OUTCNT) = If(mySqlDr("tb4_G0C503") = mySqlDr("tb4_G0C302"), "○", "×")

                        ' For the month 2008/06/01 the check code is left blank for this and the
                        ' following GETUC05 checks. The value and mark columns are still filled,
                        ' so a row for that month can carry marks with no code beside them.
                        GETUERRW(58, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC327")
                        GETUERRW(142, OUTCNT) = Val(mySqlDr("tb5_G0C612")).ToString("#,0")
                        ' GETUC05 starts at column 58. It has six sum checks, four equality checks
                        ' and three ">=" checks, for 13 in all.
                        GETUERRW(226, OUTCNT) = Val(mySqlDr("tb5_G0C603") + mySqlDr("tb5_G0C606") + mySqlDr("tb5_G0C609")).ToString("#,0")
                        GETUERRW(310, OUTCNT) = If(mySqlDr("tb5_G0C612") = mySqlDr("tb5_G0C603") + mySqlDr("tb5_G0C606") + mySqlDr("tb5_G0C609"), "○", "×")

                        GETUERRW(59, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC328")
                        GETUERRW(143, OUTCNT) = Val(mySqlDr("tb5_G0C613")).ToString("#,0")
                        GETUERRW(227, OUTCNT) = Val(mySqlDr("tb5_G0C604") + mySqlDr("tb5_G0C607") + mySqlDr("tb5_G0C610")).ToString("#,0")
                        GETUERRW(311, OUTCNT) = If(mySqlDr("tb5_G0C613") = mySqlDr("tb5_G0C604") + mySqlDr("tb5_G0C607") + mySqlDr("tb5_G0C610"), "○", "×")

                        GETUERRW(60, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC329")
                        GETUERRW(144, OUTCNT) = Val(mySqlDr("tb5_G0C614")).ToString("#,0")
                        GETUERRW(228, OUTCNT) = Val(mySqlDr("tb5_G0C605") + mySqlDr("tb5_G0C608") + mySqlDr("tb5_G0C611")).ToString("#,0")
                        GETUERRW(312, OUTCNT) = If(mySqlDr("tb5_G0C614") = mySqlDr("tb5_G0C605") + mySqlDr("tb5_G0C608") + mySqlDr("tb5_G0C611"), "○", "×")

                        ' G0C612, the total checked by EGCC327, is reused here as an addend.
                        GETUERRW(61, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC330")
                        GETUERRW(145, OUTCNT) = Val(mySqlDr("tb5_G0C624")).ToString("#,0")
                        GETUERRW(229, OUTCNT) = Val(mySqlDr("tb5_G0C612") + mySqlDr("tb5_G0C615") + mySqlDr("tb5_G0C621")).ToString("#,0")
                        GETUERRW(313, OUTCNT) = If(mySqlDr("tb5_G0C624") = mySqlDr("tb5_G0C612") + mySqlDr("tb5_G0C615") + mySqlDr("tb5_G0C621"), "○", "×")

                        GETUERRW(62, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC331")
                        GETUERRW(146, OUTCNT) = Val(mySqlDr("tb5_G0C625")).ToString("#,0")
                        GETUERRW(230, OUTCNT) = Val(mySqlDr("tb5_G0C613") + mySqlDr("tb5_G0C622")).ToString("#,0")
                        GETUERRW(314, OUTCNT) = If(mySqlDr("tb5_G0C625") = mySqlDr("tb5_G0C613") + mySqlDr("tb5_G0C622"), "○", "×")

                        GETUERRW(63, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC332")
                        GETUERRW(147, OUTCNT) = Val(mySqlDr("tb5_G0C626")).ToString("#,0")
                        GETUERRW(231, OUTCNT) = Val(mySqlDr("tb5_G0C614") + mySqlDr("tb5_G0C617") + mySqlDr("tb5_G0C620") + mySqlDr("tb5_G0C623")).ToString("#,0")
                        GETUERRW(315, OUTCNT) = If(mySqlDr("tb5_G0C626") = mySqlDr("tb5_G0C614") + mySqlDr("tb5_G0C617") + mySqlDr("tb5_G0C620") + mySqlDr("tb5_G0C623"), "○", "×")

                        GETUERRW(64, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC333")
                        ' G0C624 is also the reported total of EGCC330, so the same number appears
                        ' in two value columns of the row.
                        GETUERRW(148, OUTCNT) = Val(mySqlDr("tb5_G0C624")).ToString("#,0")
                        ' In EGCC333 to EGCC336, each figure is compared with a single stored
                        ' column, G0C530, G0C531, G0C535 or G0C536.
                        GETUERRW(232, OUTCNT) = Val(mySqlDr("tb5_G0C530")).ToString("#,0")
                        GETUERRW(316, OUTCNT) = If(mySqlDr("tb5_G0C624") = mySqlDr("tb5_G0C530"), "○", "×")

                        GETUERRW(65, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC334")
                        GETUERRW(149, OUTCNT) = Val(mySqlDr("tb5_G0C626")).ToString("#,0")
                        GETUERRW(233, OUTCNT) = Val(mySqlDr("tb5_G0C531")).ToString("#,0")
                        GETUERRW(317, OUTCNT) = If(mySqlDr("tb5_G0C626") = mySqlDr("tb5_G0C531"), "○", "×")

                        ' G0C618 is also the compared figure of EGCC338, so it appears in two
                        ' columns of the row.
                        GETUERRW(66, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC335")
                        GETUERRW(150, OUTCNT) = Val(mySqlDr("tb5_G0C618")).ToString("#,0")
                        GETUERRW(234, OUTCNT) = Val(mySqlDr("tb5_G0C535")).ToString("#,0")
                        GETUERRW(318, OUTCNT) = If(mySqlDr("tb5_G0C618") = mySqlDr("tb5_G0C535"), "○", "×")

                        GETUERRW(67, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC336")
                        GETUERRW(151, OUTCNT) = Val(mySqlDr("tb5_G0C620")).ToString("#,0")
                        GETUERRW(235, OUTCNT) = Val(mySqlDr("tb5_G0C536")).ToString("#,0")
                        GETUERRW(319, OUTCNT) = If(mySqlDr("tb5_G0C620") = mySqlDr("tb5_G0C536"), "○", "×")

                        ' These are the three ">=" checks of the GETUC05 block. They are the last
                        ' checks written for each row.
                        GETUERRW(68, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC337")
                        GETUERRW(152, OUTCNT) = Val(mySqlDr("tb5_G0C616")).ToString("#,0")
                        GETUERRW(236, OUTCNT) = Val(mySqlDr("tb5_G0C615")).ToString("#,0")
                        GETUERRW(320, OUTCNT) = If(mySqlDr("tb5_G0C616") >= mySqlDr("tb5_G0C615"), "○", "×")

                        GETUERRW(69, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC338")
                        GETUERRW(153, OUTCNT) = Val(mySqlDr("tb5_G0C619")).ToString("#,0")
                        GETUERRW(237, OUTCNT) = Val(mySqlDr("tb5_G0C618")).ToString("#,0")
                        GETUERRW(321, OUTCNT) = If(mySqlDr("tb5_G0C619") >= mySqlDr("tb5_G0C618"), "○", "×")

                        ' EGCC339 is the last check. It fills columns 70, 154, 238 and 322, the
                        ' highest grid columns this method writes.
                        GETUERRW(70, OUTCNT) = If(mySqlDr("tb1_TUKI") = "2008/06/01", "", "EGCC339")
                        GETUERRW(154, OUTCNT) = Val(mySqlDr("tb5_G0C622")).ToString("#,0")
                        GETUERRW(238, OUTCNT) = Val(mySqlDr("tb5_G0C621")).ToString("#,0")
                        GETUERRW(322, OUTCNT) = If(mySqlDr("tb5_G0C622") >= mySqlDr("tb5_G0C621"), "○", "×")
                    Loop
                End If
                ' The reader is disposed and cleared on the normal path so that the Finally block,
                ' which also runs after an exception, does not dispose it a second time.
                mySqlDr.Dispose()
                mySqlDr = Nothing
            Catch ex As Exception
                ' The method name is prefixed to the message and the original exception is kept as
                ' the inner exception. OUTCNT has already been advanced for the row being read, so
                ' a failure mid-row leaves that row counted and only partly filled.
                Throw New Exception("GC0CHK531 " & ex.Message, ex)
            Finally
                ' Disposal happens here only when a failure left the reader open. On the normal
                ' path the reader was already cleared to Nothing above.
                If Not mySqlDr Is Nothing Then
                    mySqlDr.Dispose()
                End If
            End Try
        End With
        ' True is returned even when nothing matched. A failure never returns False, because the
        ' Catch rethrows.
        GC0CHK531 = True

    End Function


End Class
