' Copies one database row into this page's display controls and stores two row-version values in
' session state. Gamen_Set reads an OdbcDataReader that the caller has already advanced onto a
' row. Columns prefixed tb1_ feed the J0, J1 and J2 blocks, and columns prefixed tb2_ feed the J3,
' J4 and J5 blocks plus the *191 totals. Each value is either formatted or replaced by a default
' when it is null. Captions are then built from gﾈﾝﾄﾞ through cm.GetWareki, and the nine 割合区分
' labels are derived from text already placed in J20010n. Finally the tb1_ and tb2_ UPDCHK values
' go to Session("UpdChk").
Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class J06031画
    Inherits System.Web.UI.Page

    '    'データ取得
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Every field below follows one pattern: test the column for DBNull, then either format it
        ' or fall back to a default. Numeric fields fall back to the string "0" and text fields to
        ' "". IIf is an ordinary function, so both of its branches are evaluated before the test
        ' result is applied. The String.Format call therefore runs even when the column is null,
        ' and only its result is discarded. The format ###,###,###,##0 prints whole numbers with
        ' the culture's group separator, so 1234567 becomes "1,234,567" and 1234.6 rounds to
        ' "1,235".
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")            '平均被保険者数
        ' #0 keeps at least one digit, has no group separator and drops the fraction by rounding,
        ' so 12.4 shows as "12". Rd("name") looks columns up by name. A name missing from the
        ' reader's result set throws IndexOutOfRangeException, which stops the method with every
        ' control above already filled and the rest left as they were.
        J0019.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:#0}", Rd("tb1_J0019")), "0")           '平均加入月数
        ' Text columns are stored without formatting. IIf returns Object, and that value is
        ' converted to String when it is assigned to Text. Tb1_J0012 is read again further down
        ' and shown as a reformatted date in Text006, so this control holds the column's raw
        ' string form.
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), Rd("tb1_J0012"), "")                                   '社会保険加入適用年月日
        ' Amount fields use the same grouped whole-number format, so no stored fraction reaches
        ' the screen; 98765.7 displays as "98,766".
        J0015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")            '平均算定基礎額
        ' {0:0} and the {0:#0} used for J0019 give the same output here: an integer with at least
        ' one digit. A null and a stored zero therefore both display as "0" and cannot be told
        ' apart on screen.
        J0020.Text = IIf(Not IsDBNull(Rd("tb1_J0020")), String.Format("{0:0}", Rd("tb1_J0020")), "0")             '平均加入月数（再）
        ' Like J0012, this column is shown raw here and again, reformatted, in Text009 further
        ' down. A null leaves this control empty and gives Text009 a blank date template.
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), Rd("tb1_J0021"), "")                                    '再確認適用年月日
        J0024.Text = IIf(Not IsDBNull(Rd("tb1_J0024")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0024")), "0")            '平均算定基礎額（再）
        ' The J1 block starts here. A control name and its column name share the same digits after
        ' the J and after tb1_. Adding a field therefore means adding both a control and a query
        ' column with the identical suffix. A mismatch shows up as a compile error for an unknown
        ' control, or as a missing-column exception at run time.
        J1021.Text = IIf(Not IsDBNull(Rd("tb1_J1021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1021")), "0")            '平均算定基礎額（１－１）
        J1031.Text = IIf(Not IsDBNull(Rd("tb1_J1031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1031")), "0")            '平均算定基礎額（１－２）
        ' The last two digits encode the row, 01 to 09. Within each row, J1040nn is the name,
        ' J1041nn a count, J1042nn a monthly amount, J1047nn and J1048nn two further amounts,
        ' J1044nn a rate and J1045nn the premium. Every row is filled in that same order.
        J104001.Text = IIf(Not IsDBNull(Rd("tb1_J104001")), Rd("tb1_J104001"), "")                                      '組合名
        ' Counts and amounts use the grouped whole-number format. Only the name column falls back
        ' to an empty string, so a row whose columns are all null shows a blank name beside zeros.
        J104101.Text = IIf(Not IsDBNull(Rd("tb1_J104101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104101")), "0")              '被保険者数（１－１）
        J104201.Text = IIf(Not IsDBNull(Rd("tb1_J104201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104201")), "0")              '標準報酬月額
        ' J104701 and J104801 carry the same inline comment but read different columns,
        ' tb1_J104701 and tb1_J104801, into different controls. Each uses the grouped whole-number
        ' format.
        J104701.Text = IIf(Not IsDBNull(Rd("tb1_J104701")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104701")), "0")              'うち介護
        J104801.Text = IIf(Not IsDBNull(Rd("tb1_J104801")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104801")), "0")              'うち介護
        ' Rates use ##0.0000: at least one integer digit and exactly four decimals. For example,
        ' 0.08 shows as "0.0800" and 12.34567 rounds to "12.3457". A null rate falls back to plain
        ' "0" rather than "0.0000", so a missing rate and a stored zero rate look different on
        ' screen.
        J104401.Text = IIf(Not IsDBNull(Rd("tb1_J104401")), String.Format("{0:##0.0000}", Rd("tb1_J104401")), "0")           '率
        ' The premium is formatted independently of the count, amount and rate in its row. Nothing
        ' here checks it against them or recomputes it, so the screen shows the stored figures as
        ' they are, even if they disagree.
        J104501.Text = IIf(Not IsDBNull(Rd("tb1_J104501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104501")), "0")              '保険料
        ' Row 02 repeats row 01's seven-field order with suffix 02, and rows 03 to 09 continue the
        ' same way. A column added to one row has to be added to all nine for the grid to stay
        ' uniform.
        J104002.Text = IIf(Not IsDBNull(Rd("tb1_J104002")), Rd("tb1_J104002"), "")                                     '組合名
        J104102.Text = IIf(Not IsDBNull(Rd("tb1_J104102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104102")), "0")              '被保険者数（１－１）
        J104202.Text = IIf(Not IsDBNull(Rd("tb1_J104202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104202")), "0")              '標準報酬月額
        J104702.Text = IIf(Not IsDBNull(Rd("tb1_J104702")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104702")), "0")              'うち介護
        J104802.Text = IIf(Not IsDBNull(Rd("tb1_J104802")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104802")), "0")              'うち介護
        J104402.Text = IIf(Not IsDBNull(Rd("tb1_J104402")), String.Format("{0:##0.0000}", Rd("tb1_J104402")), "0")            '率
        J104502.Text = IIf(Not IsDBNull(Rd("tb1_J104502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104502")), "0")              '保険料
        J104003.Text = IIf(Not IsDBNull(Rd("tb1_J104003")), Rd("tb1_J104003"), "")                                      '組合名
        J104103.Text = IIf(Not IsDBNull(Rd("tb1_J104103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104103")), "0")              '被保険者数（１－１）
        J104203.Text = IIf(Not IsDBNull(Rd("tb1_J104203")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104203")), "0")              '標準報酬月額
        J104703.Text = IIf(Not IsDBNull(Rd("tb1_J104703")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104703")), "0")              'うち介護
        J104803.Text = IIf(Not IsDBNull(Rd("tb1_J104803")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104803")), "0")              'うち介護
        J104403.Text = IIf(Not IsDBNull(Rd("tb1_J104403")), String.Format("{0:##0.0000}", Rd("tb1_J104403")), "0")           '率
        J104503.Text = IIf(Not IsDBNull(Rd("tb1_J104503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104503")), "0")              '保険料
        J104004.Text = IIf(Not IsDBNull(Rd("tb1_J104004")), Rd("tb1_J104004"), "")                                      '組合名
        J104104.Text = IIf(Not IsDBNull(Rd("tb1_J104104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104104")), "0")              '被保険者数（１－１）
        J104204.Text = IIf(Not IsDBNull(Rd("tb1_J104204")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104204")), "0")              '標準報酬月額
        J104704.Text = IIf(Not IsDBNull(Rd("tb1_J104704")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104704")), "0")              'うち介護
        J104804.Text = IIf(Not IsDBNull(Rd("tb1_J104804")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104804")), "0")              'うち介護
        J104404.Text = IIf(Not IsDBNull(Rd("tb1_J104404")), String.Format("{0:##0.0000}", Rd("tb1_J104404")), "0")           '率
        J104504.Text = IIf(Not IsDBNull(Rd("tb1_J104504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104504")), "0")              '保険料
        J104005.Text = IIf(Not IsDBNull(Rd("tb1_J104005")), Rd("tb1_J104005"), "")                                      '組合名
        J104105.Text = IIf(Not IsDBNull(Rd("tb1_J104105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104105")), "0")              '被保険者数（１－１）
        J104205.Text = IIf(Not IsDBNull(Rd("tb1_J104205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104205")), "0")              '標準報酬月額
        J104705.Text = IIf(Not IsDBNull(Rd("tb1_J104705")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104705")), "0")              'うち介護
        J104805.Text = IIf(Not IsDBNull(Rd("tb1_J104805")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104805")), "0")              'うち介護
        J104405.Text = IIf(Not IsDBNull(Rd("tb1_J104405")), String.Format("{0:##0.0000}", Rd("tb1_J104405")), "0")           '率
        J104505.Text = IIf(Not IsDBNull(Rd("tb1_J104505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104505")), "0")              '保険料
        J104006.Text = IIf(Not IsDBNull(Rd("tb1_J104006")), Rd("tb1_J104006"), "")                                      '組合名
        J104106.Text = IIf(Not IsDBNull(Rd("tb1_J104106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104106")), "0")              '被保険者数（１－１）
        J104206.Text = IIf(Not IsDBNull(Rd("tb1_J104206")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104206")), "0")              '標準報酬月額
        J104706.Text = IIf(Not IsDBNull(Rd("tb1_J104706")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104706")), "0")              'うち介護
        J104806.Text = IIf(Not IsDBNull(Rd("tb1_J104806")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104806")), "0")              'うち介護
        J104406.Text = IIf(Not IsDBNull(Rd("tb1_J104406")), String.Format("{0:##0.0000}", Rd("tb1_J104406")), "0")           '率
        J104506.Text = IIf(Not IsDBNull(Rd("tb1_J104506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104506")), "0")              '保険料
        J104007.Text = IIf(Not IsDBNull(Rd("tb1_J104007")), Rd("tb1_J104007"), "")                                      '組合名
        J104107.Text = IIf(Not IsDBNull(Rd("tb1_J104107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104107")), "0")              '被保険者数（１－１）
        J104207.Text = IIf(Not IsDBNull(Rd("tb1_J104207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104207")), "0")              '標準報酬月額
        J104707.Text = IIf(Not IsDBNull(Rd("tb1_J104707")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104707")), "0")              'うち介護
        J104807.Text = IIf(Not IsDBNull(Rd("tb1_J104807")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104807")), "0")              'うち介護
        J104407.Text = IIf(Not IsDBNull(Rd("tb1_J104407")), String.Format("{0:##0.0000}", Rd("tb1_J104407")), "0")           '率
        J104507.Text = IIf(Not IsDBNull(Rd("tb1_J104507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104507")), "0")              '保険料
        J104008.Text = IIf(Not IsDBNull(Rd("tb1_J104008")), Rd("tb1_J104008"), "")                                      '組合名
        J104108.Text = IIf(Not IsDBNull(Rd("tb1_J104108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104108")), "0")              '被保険者数（１－１）
        J104208.Text = IIf(Not IsDBNull(Rd("tb1_J104208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104208")), "0")              '標準報酬月額
        J104708.Text = IIf(Not IsDBNull(Rd("tb1_J104708")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104708")), "0")              'うち介護
        J104808.Text = IIf(Not IsDBNull(Rd("tb1_J104808")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104808")), "0")              'うち介護
        J104408.Text = IIf(Not IsDBNull(Rd("tb1_J104408")), String.Format("{0:##0.0000}", Rd("tb1_J104408")), "0")           '率
        J104508.Text = IIf(Not IsDBNull(Rd("tb1_J104508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104508")), "0")              '保険料
        J104009.Text = IIf(Not IsDBNull(Rd("tb1_J104009")), Rd("tb1_J104009"), "")                                      '組合名
        J104109.Text = IIf(Not IsDBNull(Rd("tb1_J104109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104109")), "0")              '被保険者数（１－１）
        J104209.Text = IIf(Not IsDBNull(Rd("tb1_J104209")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104209")), "0")              '標準報酬月額
        J104709.Text = IIf(Not IsDBNull(Rd("tb1_J104709")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104709")), "0")              'うち介護
        J104809.Text = IIf(Not IsDBNull(Rd("tb1_J104809")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104809")), "0")              'うち介護
        J104409.Text = IIf(Not IsDBNull(Rd("tb1_J104409")), String.Format("{0:##0.0000}", Rd("tb1_J104409")), "0")           '率
        J104509.Text = IIf(Not IsDBNull(Rd("tb1_J104509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104509")), "0")              '保険料
        ' The J12 summary set is read in the suffix order 01, 02, 07, 08, 05, 11, 12, 17, 18, 15,
        ' and the J22, J32 and J42 sets repeat that order. Because each line writes a different
        ' control, this order has no effect on the result.
        J1201.Text = IIf(Not IsDBNull(Rd("tb1_J1201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1201")), "0")                  '比例報酬相当額
        J1202.Text = IIf(Not IsDBNull(Rd("tb1_J1202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1202")), "0")                  'うち介護
        J1207.Text = IIf(Not IsDBNull(Rd("tb1_J1207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1207")), "0")                  'うち育児
        J1208.Text = IIf(Not IsDBNull(Rd("tb1_J1208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1208")), "0")                  '　　　　　　他
        ' Although its comment describes a proportion, J1205 is formatted as a grouped whole
        ' number like its neighbours. Any fraction in that column is rounded away on screen, so
        ' 0.35 shows as "0".
        J1205.Text = IIf(Not IsDBNull(Rd("tb1_J1205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1205")), "0")                  '全体に対する被保険者の割合　特養
        J1211.Text = IIf(Not IsDBNull(Rd("tb1_J1211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1211")), "0")                  '　　　　　　特定
        J1212.Text = IIf(Not IsDBNull(Rd("tb1_J1212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1212")), "0")                  '　　　　　　徴税
        J1217.Text = IIf(Not IsDBNull(Rd("tb1_J1217")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1217")), "0")                  '　　　　総務
        J1218.Text = IIf(Not IsDBNull(Rd("tb1_J1218")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1218")), "0")                  '　　　　広域
        J1215.Text = IIf(Not IsDBNull(Rd("tb1_J1215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1215")), "0")                  '　　　　全体
        ' The J2 block also reads tb1_ columns. It opens with the same J..21/J..31 pair as J1 and
        ' is followed by its own nine-row grid.
        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")                  '比例報酬相当額（再）
        J2031.Text = IIf(Not IsDBNull(Rd("tb1_J2031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")                  '調整額
        ' J2 grid rows are ordered name, count, J20010n text, amount, two further amounts, rate
        ' and premium. Because the extra text field sits between the count and the amount, the J2
        ' lines do not line up one-for-one with the J1 lines.
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")), Rd("tb1_J204001"), "")                                         '組合名
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")                 '被保険者数（１－１）
        ' The J2 grid has one text field per row, J20010n, that the J1 grid lacks. Its Text is
        ' later passed to cm.割合区分表示 to fill 割合区分0n. These nine assignments therefore have to run
        ' before that step; if they ran after it, the lookup would receive whatever the controls
        ' held before this call.
        J200101.Text = IIf(Not IsDBNull(Rd("tb1_J200101")), Rd("tb1_J200101"), "")                                         '本人・家族区分
        J204201.Text = IIf(Not IsDBNull(Rd("tb1_J204201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204201")), "0")                 '標準報酬月額
        J204701.Text = IIf(Not IsDBNull(Rd("tb1_J204701")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204701")), "0")                 'うち介護
        J204801.Text = IIf(Not IsDBNull(Rd("tb1_J204801")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204801")), "0")                 'うち介護
        ' J2 rates share the four-decimal format and the plain "0" null fallback of the J1 rates.
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")), String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")              '率
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")                 '保険料
        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")), Rd("tb1_J204002"), "")                                         '組合名
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")                 '被保険者数（１－１）
        J200102.Text = IIf(Not IsDBNull(Rd("tb1_J200102")), Rd("tb1_J200102"), "")                                         '本人・家族区分
        J204202.Text = IIf(Not IsDBNull(Rd("tb1_J204202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204202")), "0")                 '標準報酬月額
        J204702.Text = IIf(Not IsDBNull(Rd("tb1_J204702")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204702")), "0")                 'うち介護
        J204802.Text = IIf(Not IsDBNull(Rd("tb1_J204802")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204802")), "0")                 'うち介護
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")), String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")              '率
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")                 '保険料
        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")), Rd("tb1_J204003"), "")                                         '組合名
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")                 '被保険者数（１－１）
        J200103.Text = IIf(Not IsDBNull(Rd("tb1_J200103")), Rd("tb1_J200103"), "")                                         '本人・家族区分
        J204203.Text = IIf(Not IsDBNull(Rd("tb1_J204203")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204203")), "0")                 '標準報酬月額
        J204703.Text = IIf(Not IsDBNull(Rd("tb1_J204703")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204703")), "0")                 'うち介護
        J204803.Text = IIf(Not IsDBNull(Rd("tb1_J204803")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204803")), "0")                 'うち介護
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")), String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")              '率
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")                 '保険料
        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")), Rd("tb1_J204004"), "")                                         '組合名
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")                 '被保険者数（１－１）
        J200104.Text = IIf(Not IsDBNull(Rd("tb1_J200104")), Rd("tb1_J200104"), "")                                         '本人・家族区分
        J204204.Text = IIf(Not IsDBNull(Rd("tb1_J204204")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204204")), "0")                 '標準報酬月額
        J204704.Text = IIf(Not IsDBNull(Rd("tb1_J204704")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204704")), "0")                 'うち介護
        J204804.Text = IIf(Not IsDBNull(Rd("tb1_J204804")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204804")), "0")                 'うち介護
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")), String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")              '率
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")                 '保険料
        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")), Rd("tb1_J204005"), "")                                         '組合名
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")                 '被保険者数（１－１）
        J200105.Text = IIf(Not IsDBNull(Rd("tb1_J200105")), Rd("tb1_J200105"), "")                                         '本人・家族区分
        J204205.Text = IIf(Not IsDBNull(Rd("tb1_J204205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204205")), "0")                 '標準報酬月額
        J204705.Text = IIf(Not IsDBNull(Rd("tb1_J204705")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204705")), "0")                 'うち介護
        J204805.Text = IIf(Not IsDBNull(Rd("tb1_J204805")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204805")), "0")                 'うち介護
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")), String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")              '率
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")                 '保険料
        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")), Rd("tb1_J204006"), "")                                         '組合名
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")                 '被保険者数（１－１）
        J200106.Text = IIf(Not IsDBNull(Rd("tb1_J200106")), Rd("tb1_J200106"), "")                                         '本人・家族区分
        J204206.Text = IIf(Not IsDBNull(Rd("tb1_J204206")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204206")), "0")                 '標準報酬月額
        J204706.Text = IIf(Not IsDBNull(Rd("tb1_J204706")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204706")), "0")                 'うち介護
        J204806.Text = IIf(Not IsDBNull(Rd("tb1_J204806")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204806")), "0")                 'うち介護
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")), String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")              '率
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")                 '保険料
        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")), Rd("tb1_J204007"), "")                                         '組合名
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")                 '被保険者数（１－１）
        J200107.Text = IIf(Not IsDBNull(Rd("tb1_J200107")), Rd("tb1_J200107"), "")                                         '本人・家族区分
        J204207.Text = IIf(Not IsDBNull(Rd("tb1_J204207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204207")), "0")                 '標準報酬月額
        J204707.Text = IIf(Not IsDBNull(Rd("tb1_J204707")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204707")), "0")                 'うち介護
        J204807.Text = IIf(Not IsDBNull(Rd("tb1_J204807")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204807")), "0")                 'うち介護
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")), String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")              '率
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")                 '保険料
        J204008.Text = IIf(Not IsDBNull(Rd("tb1_J204008")), Rd("tb1_J204008"), "")                                         '組合名
        J204108.Text = IIf(Not IsDBNull(Rd("tb1_J204108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")                 '被保険者数（１－１）
        J200108.Text = IIf(Not IsDBNull(Rd("tb1_J200108")), Rd("tb1_J200108"), "")                                         '本人・家族区分
        J204208.Text = IIf(Not IsDBNull(Rd("tb1_J204208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204208")), "0")                 '標準報酬月額
        J204708.Text = IIf(Not IsDBNull(Rd("tb1_J204708")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204708")), "0")                 'うち介護
        J204808.Text = IIf(Not IsDBNull(Rd("tb1_J204808")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204808")), "0")                 'うち介護
        J204408.Text = IIf(Not IsDBNull(Rd("tb1_J204408")), String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")              '率
        J204508.Text = IIf(Not IsDBNull(Rd("tb1_J204508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")                 '保険料
        J204009.Text = IIf(Not IsDBNull(Rd("tb1_J204009")), Rd("tb1_J204009"), "")                                         '組合名
        J204109.Text = IIf(Not IsDBNull(Rd("tb1_J204109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")                 '被保険者数（１－１）
        J200109.Text = IIf(Not IsDBNull(Rd("tb1_J200109")), Rd("tb1_J200109"), "")                                         '本人・家族区分
        J204209.Text = IIf(Not IsDBNull(Rd("tb1_J204209")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204209")), "0")                 '標準報酬月額
        J204709.Text = IIf(Not IsDBNull(Rd("tb1_J204709")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204709")), "0")                 'うち介護
        J204809.Text = IIf(Not IsDBNull(Rd("tb1_J204809")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204809")), "0")                 'うち介護
        J204409.Text = IIf(Not IsDBNull(Rd("tb1_J204409")), String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")              '率
        J204509.Text = IIf(Not IsDBNull(Rd("tb1_J204509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")                 '保険料
        ' The J22 totals close the tb1_ part of the row. Everything from J3021 on, including the
        ' *191 values, comes from tb2_ columns.
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")                    '合計比例報酬相当額
        J2202.Text = IIf(Not IsDBNull(Rd("tb1_J2202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2202")), "0")                    'うち介護
        J2207.Text = IIf(Not IsDBNull(Rd("tb1_J2207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2207")), "0")                    'うち育児
        J2208.Text = IIf(Not IsDBNull(Rd("tb1_J2208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2208")), "0")                    '　　　　　　他
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")                    '全体に対する被保険者の割合　特養
        J2211.Text = IIf(Not IsDBNull(Rd("tb1_J2211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")                    '　　　　　　特定
        J2212.Text = IIf(Not IsDBNull(Rd("tb1_J2212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2212")), "0")                    '　　　　　　徴税
        J2217.Text = IIf(Not IsDBNull(Rd("tb1_J2217")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2217")), "0")                    '　　　　総務
        J2218.Text = IIf(Not IsDBNull(Rd("tb1_J2218")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2218")), "0")                    '　　　　広域
        J2215.Text = IIf(Not IsDBNull(Rd("tb1_J2215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")                    '　　　　全体
        ' The J3 block switches to tb2_ columns. Its grid has seven rows, suffixes 01 to 07,
        ' against nine in J1 and J2. The reader therefore needs only rows 01 to 07 for each
        ' tb2_J304 field, and this method reads no row 08 or 09.
        J3021.Text = IIf(Not IsDBNull(Rd("tb2_J3021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")                    '前年度調整保険料
        ' J3031 and J4031 share the 調整額 label with J2031, but each reads its own column:
        ' tb2_J3031, tb2_J4031 and tb1_J2031 respectively.
        J3031.Text = IIf(Not IsDBNull(Rd("tb2_J3031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")                    '調整額
        J304001.Text = IIf(Not IsDBNull(Rd("tb2_J304001")), Rd("tb2_J304001"), "")                                           '組合名
        J304101.Text = IIf(Not IsDBNull(Rd("tb2_J304101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")                   '被保険者数（１－１）
        J304201.Text = IIf(Not IsDBNull(Rd("tb2_J304201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304201")), "0")                   '標準報酬月額
        J304701.Text = IIf(Not IsDBNull(Rd("tb2_J304701")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304701")), "0")                   'うち介護
        J304801.Text = IIf(Not IsDBNull(Rd("tb2_J304801")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304801")), "0")                   'うち介護
        ' J3 rates are read from tb2_ with the same ##0.0000 format and "0" fallback as the tb1_
        ' rates.
        J304401.Text = IIf(Not IsDBNull(Rd("tb2_J304401")), String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")                '率
        J304501.Text = IIf(Not IsDBNull(Rd("tb2_J304501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")                   '保険料
        J304002.Text = IIf(Not IsDBNull(Rd("tb2_J304002")), Rd("tb2_J304002"), "")                                           '組合名
        J304102.Text = IIf(Not IsDBNull(Rd("tb2_J304102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")                   '被保険者数（１－１）
        J304202.Text = IIf(Not IsDBNull(Rd("tb2_J304202")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304202")), "0")                   '標準報酬月額
        J304702.Text = IIf(Not IsDBNull(Rd("tb2_J304702")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304702")), "0")                   'うち介護
        J304802.Text = IIf(Not IsDBNull(Rd("tb2_J304802")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304802")), "0")                   'うち介護
        J304402.Text = IIf(Not IsDBNull(Rd("tb2_J304402")), String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")                '率
        J304502.Text = IIf(Not IsDBNull(Rd("tb2_J304502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")                   '保険料
        J304003.Text = IIf(Not IsDBNull(Rd("tb2_J304003")), Rd("tb2_J304003"), "")                                           '組合名
        J304103.Text = IIf(Not IsDBNull(Rd("tb2_J304103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")                   '被保険者数（１－１）
        J304203.Text = IIf(Not IsDBNull(Rd("tb2_J304203")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304203")), "0")                   '標準報酬月額
        J304703.Text = IIf(Not IsDBNull(Rd("tb2_J304703")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304703")), "0")                   'うち介護
        J304803.Text = IIf(Not IsDBNull(Rd("tb2_J304803")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304803")), "0")                   'うち介護
        J304403.Text = IIf(Not IsDBNull(Rd("tb2_J304403")), String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")                '率
        J304503.Text = IIf(Not IsDBNull(Rd("tb2_J304503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")                   '保険料
        J304004.Text = IIf(Not IsDBNull(Rd("tb2_J304004")), Rd("tb2_J304004"), "")                                           '組合名
        J304104.Text = IIf(Not IsDBNull(Rd("tb2_J304104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")                   '被保険者数（１－１）
        J304204.Text = IIf(Not IsDBNull(Rd("tb2_J304204")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304204")), "0")                   '標準報酬月額
        J304704.Text = IIf(Not IsDBNull(Rd("tb2_J304704")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304704")), "0")                   'うち介護
        J304804.Text = IIf(Not IsDBNull(Rd("tb2_J304804")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304804")), "0")                   'うち介護
        J304404.Text = IIf(Not IsDBNull(Rd("tb2_J304404")), String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")                '率
        J304504.Text = IIf(Not IsDBNull(Rd("tb2_J304504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")                   '保険料
        J304005.Text = IIf(Not IsDBNull(Rd("tb2_J304005")), Rd("tb2_J304005"), "")                                           '組合名
        J304105.Text = IIf(Not IsDBNull(Rd("tb2_J304105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")                   '被保険者数（１－１）
        J304205.Text = IIf(Not IsDBNull(Rd("tb2_J304205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304205")), "0")                   '標準報酬月額
        J304705.Text = IIf(Not IsDBNull(Rd("tb2_J304705")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304705")), "0")                   'うち介護
        J304805.Text = IIf(Not IsDBNull(Rd("tb2_J304805")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304805")), "0")                   'うち介護
        J304405.Text = IIf(Not IsDBNull(Rd("tb2_J304405")), String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")                '率
        J304505.Text = IIf(Not IsDBNull(Rd("tb2_J304505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")                   '保険料
        J304006.Text = IIf(Not IsDBNull(Rd("tb2_J304006")), Rd("tb2_J304006"), "")                                           '組合名
        J304106.Text = IIf(Not IsDBNull(Rd("tb2_J304106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")                   '被保険者数（１－１）
        J304206.Text = IIf(Not IsDBNull(Rd("tb2_J304206")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304206")), "0")                   '標準報酬月額
        J304706.Text = IIf(Not IsDBNull(Rd("tb2_J304706")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304706")), "0")                   'うち介護
        J304806.Text = IIf(Not IsDBNull(Rd("tb2_J304806")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304806")), "0")                   'うち介護
        J304406.Text = IIf(Not IsDBNull(Rd("tb2_J304406")), String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")                '率
        J304506.Text = IIf(Not IsDBNull(Rd("tb2_J304506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")                   '保険料
        ' Row 07 is the last J3 row. There are no J304008 or J304009 controls, so data for any
        ' further row is never read by this method.
        J304007.Text = IIf(Not IsDBNull(Rd("tb2_J304007")), Rd("tb2_J304007"), "")                                           '組合名
        J304107.Text = IIf(Not IsDBNull(Rd("tb2_J304107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")                   '被保険者数（１－１）
        J304207.Text = IIf(Not IsDBNull(Rd("tb2_J304207")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304207")), "0")                   '標準報酬月額
        J304707.Text = IIf(Not IsDBNull(Rd("tb2_J304707")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304707")), "0")                   'うち介護
        J304807.Text = IIf(Not IsDBNull(Rd("tb2_J304807")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304807")), "0")                   'うち介護
        J304407.Text = IIf(Not IsDBNull(Rd("tb2_J304407")), String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")                '率
        J304507.Text = IIf(Not IsDBNull(Rd("tb2_J304507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")                   '保険料
        ' The J32 totals repeat the J22 field set and suffix order, but read tb2_ columns.
        J3201.Text = IIf(Not IsDBNull(Rd("tb2_J3201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")                   '合計比例報酬相当額
        J3202.Text = IIf(Not IsDBNull(Rd("tb2_J3202")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3202")), "0")                   'うち介護
        J3207.Text = IIf(Not IsDBNull(Rd("tb2_J3207")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3207")), "0")                   'うち育児
        J3208.Text = IIf(Not IsDBNull(Rd("tb2_J3208")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3208")), "0")                   '　　　　　　他
        J3205.Text = IIf(Not IsDBNull(Rd("tb2_J3205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")                   '全体に対する被保険者の割合　特養
        J3211.Text = IIf(Not IsDBNull(Rd("tb2_J3211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")                   '　　　　　　特定
        J3212.Text = IIf(Not IsDBNull(Rd("tb2_J3212")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3212")), "0")                   '　　　　　　徴税
        J3217.Text = IIf(Not IsDBNull(Rd("tb2_J3217")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3217")), "0")                   '　　　　総務
        J3218.Text = IIf(Not IsDBNull(Rd("tb2_J3218")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3218")), "0")                   '　　　　広域
        J3215.Text = IIf(Not IsDBNull(Rd("tb2_J3215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")                   '　　　　全体
        ' J4 mirrors J3: a J4021/J4031 pair followed by a seven-row grid, all read from tb2_
        ' columns.
        J4021.Text = IIf(Not IsDBNull(Rd("tb2_J4021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4021")), "0")                   '比例報酬相当額（再）
        J4031.Text = IIf(Not IsDBNull(Rd("tb2_J4031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4031")), "0")                   '調整額
        J404001.Text = IIf(Not IsDBNull(Rd("tb2_J404001")), Rd("tb2_J404001"), "")                                           '組合名
        J404101.Text = IIf(Not IsDBNull(Rd("tb2_J404101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404101")), "0")                   '被保険者数（１－１）
        J404201.Text = IIf(Not IsDBNull(Rd("tb2_J404201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404201")), "0")                   '標準報酬月額
        J404701.Text = IIf(Not IsDBNull(Rd("tb2_J404701")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404701")), "0")                   'うち介護
        J404801.Text = IIf(Not IsDBNull(Rd("tb2_J404801")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404801")), "0")                   'うち介護
        J404401.Text = IIf(Not IsDBNull(Rd("tb2_J404401")), String.Format("{0:##0.0000}", Rd("tb2_J404401")), "0")                '率
        J404501.Text = IIf(Not IsDBNull(Rd("tb2_J404501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404501")), "0")                   '保険料
        J404002.Text = IIf(Not IsDBNull(Rd("tb2_J404002")), Rd("tb2_J404002"), "")                                           '組合名
        J404102.Text = IIf(Not IsDBNull(Rd("tb2_J404102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404102")), "0")                   '被保険者数（１－１）
        J404202.Text = IIf(Not IsDBNull(Rd("tb2_J404202")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404202")), "0")                   '標準報酬月額
        J404702.Text = IIf(Not IsDBNull(Rd("tb2_J404702")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404702")), "0")                   'うち介護
        J404802.Text = IIf(Not IsDBNull(Rd("tb2_J404802")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404802")), "0")                   'うち介護
        J404402.Text = IIf(Not IsDBNull(Rd("tb2_J404402")), String.Format("{0:##0.0000}", Rd("tb2_J404402")), "0")                '率
        J404502.Text = IIf(Not IsDBNull(Rd("tb2_J404502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404502")), "0")                   '保険料
        J404003.Text = IIf(Not IsDBNull(Rd("tb2_J404003")), Rd("tb2_J404003"), "")                                           '組合名
        J404103.Text = IIf(Not IsDBNull(Rd("tb2_J404103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404103")), "0")                   '被保険者数（１－１）
        J404203.Text = IIf(Not IsDBNull(Rd("tb2_J404203")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404203")), "0")                   '標準報酬月額
        J404703.Text = IIf(Not IsDBNull(Rd("tb2_J404703")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404703")), "0")                   'うち介護
        J404803.Text = IIf(Not IsDBNull(Rd("tb2_J404803")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404803")), "0")                   'うち介護
        J404403.Text = IIf(Not IsDBNull(Rd("tb2_J404403")), String.Format("{0:##0.0000}", Rd("tb2_J404403")), "0")                '率
        J404503.Text = IIf(Not IsDBNull(Rd("tb2_J404503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404503")), "0")                   '保険料
        J404004.Text = IIf(Not IsDBNull(Rd("tb2_J404004")), Rd("tb2_J404004"), "")                                           '組合名
        J404104.Text = IIf(Not IsDBNull(Rd("tb2_J404104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404104")), "0")                   '被保険者数（１－１）
        J404204.Text = IIf(Not IsDBNull(Rd("tb2_J404204")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404204")), "0")                   '標準報酬月額
        J404704.Text = IIf(Not IsDBNull(Rd("tb2_J404704")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404704")), "0")                   'うち介護
        J404804.Text = IIf(Not IsDBNull(Rd("tb2_J404804")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404804")), "0")                   'うち介護
        J404404.Text = IIf(Not IsDBNull(Rd("tb2_J404404")), String.Format("{0:##0.0000}", Rd("tb2_J404404")), "0")                '率
        J404504.Text = IIf(Not IsDBNull(Rd("tb2_J404504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404504")), "0")                   '保険料
        J404005.Text = IIf(Not IsDBNull(Rd("tb2_J404005")), Rd("tb2_J404005"), "")                                           '組合名
        J404105.Text = IIf(Not IsDBNull(Rd("tb2_J404105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404105")), "0")                   '被保険者数（１－１）
        J404205.Text = IIf(Not IsDBNull(Rd("tb2_J404205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404205")), "0")                   '標準報酬月額
        J404705.Text = IIf(Not IsDBNull(Rd("tb2_J404705")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404705")), "0")                   'うち介護
        J404805.Text = IIf(Not IsDBNull(Rd("tb2_J404805")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404805")), "0")                   'うち介護
        J404405.Text = IIf(Not IsDBNull(Rd("tb2_J404405")), String.Format("{0:##0.0000}", Rd("tb2_J404405")), "0")                '率
        J404505.Text = IIf(Not IsDBNull(Rd("tb2_J404505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404505")), "0")                   '保険料
        J404006.Text = IIf(Not IsDBNull(Rd("tb2_J404006")), Rd("tb2_J404006"), "")                                           '組合名
        J404106.Text = IIf(Not IsDBNull(Rd("tb2_J404106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404106")), "0")                   '被保険者数（１－１）
        J404206.Text = IIf(Not IsDBNull(Rd("tb2_J404206")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404206")), "0")                   '標準報酬月額
        J404706.Text = IIf(Not IsDBNull(Rd("tb2_J404706")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404706")), "0")                   'うち介護
        J404806.Text = IIf(Not IsDBNull(Rd("tb2_J404806")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404806")), "0")                   'うち介護
        J404406.Text = IIf(Not IsDBNull(Rd("tb2_J404406")), String.Format("{0:##0.0000}", Rd("tb2_J404406")), "0")                '率
        J404506.Text = IIf(Not IsDBNull(Rd("tb2_J404506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404506")), "0")                   '保険料
        J404007.Text = IIf(Not IsDBNull(Rd("tb2_J404007")), Rd("tb2_J404007"), "")                                           '組合名
        J404107.Text = IIf(Not IsDBNull(Rd("tb2_J404107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404107")), "0")                   '被保険者数（１－１）
        J404207.Text = IIf(Not IsDBNull(Rd("tb2_J404207")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404207")), "0")                   '標準報酬月額
        J404707.Text = IIf(Not IsDBNull(Rd("tb2_J404707")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404707")), "0")                   'うち介護
        J404807.Text = IIf(Not IsDBNull(Rd("tb2_J404807")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404807")), "0")                   'うち介護
        J404407.Text = IIf(Not IsDBNull(Rd("tb2_J404407")), String.Format("{0:##0.0000}", Rd("tb2_J404407")), "0")                '率
        J404507.Text = IIf(Not IsDBNull(Rd("tb2_J404507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404507")), "0")                   '保険料
        ' The J42 totals follow the same ten-field pattern as J12, J22 and J32.
        J4201.Text = IIf(Not IsDBNull(Rd("tb2_J4201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4201")), "0")                   '合計比例報酬相当額
        J4202.Text = IIf(Not IsDBNull(Rd("tb2_J4202")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4202")), "0")                   'うち介護
        J4207.Text = IIf(Not IsDBNull(Rd("tb2_J4207")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4207")), "0")                   'うち育児
        J4208.Text = IIf(Not IsDBNull(Rd("tb2_J4208")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4208")), "0")                   '　　　　　　他
        J4205.Text = IIf(Not IsDBNull(Rd("tb2_J4205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4205")), "0")                   '全体に対する被保険者の割合　特養
        J4211.Text = IIf(Not IsDBNull(Rd("tb2_J4211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4211")), "0")                   '　　　　　　特定
        J4212.Text = IIf(Not IsDBNull(Rd("tb2_J4212")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4212")), "0")                   '　　　　　　徴税
        J4217.Text = IIf(Not IsDBNull(Rd("tb2_J4217")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4217")), "0")                   '　　　　総務
        J4218.Text = IIf(Not IsDBNull(Rd("tb2_J4218")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4218")), "0")                   '　　　　広域
        J4215.Text = IIf(Not IsDBNull(Rd("tb2_J4215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4215")), "0")                   '　　　　全体
        ' Only five J52 fields are shown. J5219 takes the place of the xx18 suffix used in the J12
        ' to J42 sets, so J52 cannot be handled by the same suffix list as the others.
        J5211.Text = IIf(Not IsDBNull(Rd("tb2_J5211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")                   '　　　　特定
        J5212.Text = IIf(Not IsDBNull(Rd("tb2_J5212")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5212")), "0")                   '　　　　徴収
        J5217.Text = IIf(Not IsDBNull(Rd("tb2_J5217")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5217")), "0")                   '　　　　総務
        J5219.Text = IIf(Not IsDBNull(Rd("tb2_J5219")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5219")), "0")                   '　　　　広域
        J5215.Text = IIf(Not IsDBNull(Rd("tb2_J5215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")                   '　　　　全体
        ' These three values use ###0.000: three decimals and no group separator. For example,
        ' 1234.5 becomes "1234.500" and 2.71828 becomes "2.718". A null still gives plain "0".
        J5213.Text = IIf(Not IsDBNull(Rd("tb2_J5213")), String.Format("{0:###0.000}", Rd("tb2_J5213")), "0")                    '各人分
        ' J5218 and J5220 share J5213's three-decimal format and null fallback.
        J5218.Text = IIf(Not IsDBNull(Rd("tb2_J5218")), String.Format("{0:###0.000}", Rd("tb2_J5218")), "0")
        J5220.Text = IIf(Not IsDBNull(Rd("tb2_J5220")), String.Format("{0:###0.000}", Rd("tb2_J5220")), "0")
        ' The *191 values for all five blocks, J1191 through J5191, come from tb2_ columns. This
        ' includes J1191 and J2191, whose blocks otherwise read tb1_.
        J1191.Text = IIf(Not IsDBNull(Rd("tb2_J1191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1191")), "0")
        J2191.Text = IIf(Not IsDBNull(Rd("tb2_J2191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(Not IsDBNull(Rd("tb2_J3191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J4191.Text = IIf(Not IsDBNull(Rd("tb2_J4191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4191")), "0")
        J5191.Text = IIf(Not IsDBNull(Rd("tb2_J5191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")


        ' gﾈﾝﾄﾞ is formatted as an eight-digit yyyyMMdd string for cm.GetWareki, and fixed text is
        ' appended to the returned value. Only the date parts go into that string, so any time of
        ' day held in gﾈﾝﾄﾞ has no effect. Text002, Text003 and Text004 all use the base year
        ' itself.
        Text002.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日現在被保険者数"
        Text003.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        ' The 4月 1日 in Text004 is fixed text and does not depend on the month and day held in
        ' gﾈﾝﾄﾞ. Only the yyyyMMdd string passed to cm.GetWareki carries those.
        Text004.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日"

        ' If, unlike the IIf calls above, evaluates only the chosen branch, so DateTime.Parse runs
        ' only for a non-null tb1_J0012. With IIf, the DBNull would be converted to a string first
        ' and the conversion would throw. The value is parsed twice: once for cm.GetWareki and
        ' once for the 年MM月dd日 suffix. In that suffix 年, 月 and 日 are literal and MM and dd
        ' zero-pad, so month 4, day 1 gives "年04月01日". An unparsable value throws FormatException.
        Text006.Text = If(Not IsDBNull(Rd("tb1_J0012")), cm.GetWareki(DateTime.Parse(Rd("tb1_J0012")).ToString("yyyyMMdd")) & DateTime.Parse(Rd("tb1_J0012")).ToString("年MM月dd日"), "　　　年　月　日")
        ' The same handling applies to tb1_J0021, the column shown raw in J0021.Text. A null gives
        ' the same full-width blank template as Text006.
        Text009.Text = If(Not IsDBNull(Rd("tb1_J0021")), cm.GetWareki(DateTime.Parse(Rd("tb1_J0021")).ToString("yyyyMMdd")) & DateTime.Parse(Rd("tb1_J0021")).ToString("年MM月dd日"), "　　　年　月　日")
        ' DateAdd with "yyyy" moves gﾈﾝﾄﾞ forward one year before formatting. The 2月まで captions in
        ' Text005 and Text007 therefore name the year after the 3月から captions in Text001 and
        ' Text003. For a base year N, the period reads from N 3月 to N+1 2月.
        Text005.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"
        ' Text001 carries the same caption as Text003, and Text007 the same as Text005, so each
        ' end of the period appears in two controls.
        Text001.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text007.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"

        割合区分01.Text = cm.割合区分表示(J200101.Text)
        割合区分02.Text = cm.割合区分表示(J200102.Text)
        割合区分03.Text = cm.割合区分表示(J200103.Text)
        割合区分04.Text = cm.割合区分表示(J200104.Text)
        割合区分05.Text = cm.割合区分表示(J200105.Text)
        割合区分06.Text = cm.割合区分表示(J200106.Text)
        割合区分07.Text = cm.割合区分表示(J200107.Text)
        割合区分08.Text = cm.割合区分表示(J200108.Text)
        割合区分09.Text = cm.割合区分表示(J200109.Text)

        ' Slot 0 of gupdchk is cleared, and slots 1 and 2 receive the UPDCHK columns of tb1_ and
        ' tb2_ in that order. Any code that reads the pair back has to use index 1 for tb1_ and
        ' index 2 for tb2_.
        gupdchk(0) = ""
        ' Unlike every display field above, the two UPDCHK columns are read with no DBNull test
        ' and no formatting.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' The array is stored under the session key UpdChk, so the pair is still available after
        ' this request ends.
        Session("UpdChk") = gupdchk

        ' The function returns True whenever it reaches this line, and no path returns False. A
        ' caller testing the result only learns that no exception was thrown. A missing column, an
        ' unparsable date, or a reader with no current row all surface as exceptions instead.
        Gamen_Set = True

    End Function

End Class
