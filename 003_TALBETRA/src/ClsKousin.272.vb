' Clears the calculated care-plan figures held in JISY07011 for one year and one TCD, for a chosen
' set of HCD values, as one method of the partial class ClsKousin. It builds a SELECT whose where
' clause chooses rows in one of two ways: by the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ when gikbn1 is 0, or
' by every HCD flagged with SEL = 1 in 保険者マスタ when gikbn1 is 1. Both are limited to HCD 300 to 887
' and DIV 5. For each row read, one UPDATE keyed by PKSEQ writes the key columns back, sets the
' J1001–J1004 and J2001–J2004 item columns and J104001–9/J204001–9 to the empty string, and sets
' the remaining named J columns to 0. Option Strict Off is what lets the Object values returned by
' the reader be joined into SQL text with & as they are.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' 老人更正-ケアプランデータ 更正CL処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Function J060121更CL1(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained; if
        ' the call that fills it throws, there is nothing to dispose.
        Dim dbReader As OdbcDataReader = Nothing
        ' The only Return sits after ret is set to True, and every failure leaves through the
        ' rethrow in the Catch, so callers see either True or an exception, never False.
        Dim ret As Boolean = False
        '-------------------------------------------------------------------------------
        'SQL文of SELECT 情報データテーブル
        Dim strSQL1 As String = "select "

        ' Each selected column is aliased with a tb1_ prefix, and the update loop reads values
        ' back by these aliases, such as dbReader("tb1_PKSEQ"). Renaming an alias here means
        ' changing the matching dbReader key below, or the lookup fails at run time.
        strSQL1 &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL1 &= ",tb1.NENDO as tb1_NENDO"
        strSQL1 &= ",tb1.TUKI as tb1_TUKI"
        strSQL1 &= ",tb1.TCD as tb1_TCD"
        strSQL1 &= ",tb1.HCD as tb1_HCD"
        strSQL1 &= ",tb1.DIV as tb1_DIV"
        strSQL1 &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J columns come in groups of nine sharing a stem and ending in 01 to 09. J1001 to
        ' J1004 here are the four item groups that the update later blanks with the empty string.
        strSQL1 &= ",tb1.J100101 as tb1_J100101"
        strSQL1 &= ",tb1.J100102 as tb1_J100102"
        strSQL1 &= ",tb1.J100103 as tb1_J100103"
        strSQL1 &= ",tb1.J100104 as tb1_J100104"
        strSQL1 &= ",tb1.J100105 as tb1_J100105"
        strSQL1 &= ",tb1.J100106 as tb1_J100106"
        strSQL1 &= ",tb1.J100107 as tb1_J100107"
        strSQL1 &= ",tb1.J100108 as tb1_J100108"
        strSQL1 &= ",tb1.J100109 as tb1_J100109"
        strSQL1 &= ",tb1.J100201 as tb1_J100201"
        strSQL1 &= ",tb1.J100202 as tb1_J100202"
        strSQL1 &= ",tb1.J100203 as tb1_J100203"
        strSQL1 &= ",tb1.J100204 as tb1_J100204"
        strSQL1 &= ",tb1.J100205 as tb1_J100205"
        strSQL1 &= ",tb1.J100206 as tb1_J100206"
        strSQL1 &= ",tb1.J100207 as tb1_J100207"
        strSQL1 &= ",tb1.J100208 as tb1_J100208"
        strSQL1 &= ",tb1.J100209 as tb1_J100209"
        strSQL1 &= ",tb1.J100301 as tb1_J100301"
        strSQL1 &= ",tb1.J100302 as tb1_J100302"
        strSQL1 &= ",tb1.J100303 as tb1_J100303"
        strSQL1 &= ",tb1.J100304 as tb1_J100304"
        strSQL1 &= ",tb1.J100305 as tb1_J100305"
        strSQL1 &= ",tb1.J100306 as tb1_J100306"
        strSQL1 &= ",tb1.J100307 as tb1_J100307"
        strSQL1 &= ",tb1.J100308 as tb1_J100308"
        strSQL1 &= ",tb1.J100309 as tb1_J100309"
        strSQL1 &= ",tb1.J100401 as tb1_J100401"
        strSQL1 &= ",tb1.J100402 as tb1_J100402"
        strSQL1 &= ",tb1.J100403 as tb1_J100403"
        strSQL1 &= ",tb1.J100404 as tb1_J100404"
        strSQL1 &= ",tb1.J100405 as tb1_J100405"
        strSQL1 &= ",tb1.J100406 as tb1_J100406"
        strSQL1 &= ",tb1.J100407 as tb1_J100407"
        strSQL1 &= ",tb1.J100408 as tb1_J100408"
        strSQL1 &= ",tb1.J100409 as tb1_J100409"
        ' J10400x is the one group in this range that the update sets to '' rather than 0. The
        ' groups that follow, J10410x, J10440x and J10450x, are all reset to 0.
        strSQL1 &= ",tb1.J104001 as tb1_J104001"
        strSQL1 &= ",tb1.J104002 as tb1_J104002"
        strSQL1 &= ",tb1.J104003 as tb1_J104003"
        strSQL1 &= ",tb1.J104004 as tb1_J104004"
        strSQL1 &= ",tb1.J104005 as tb1_J104005"
        strSQL1 &= ",tb1.J104006 as tb1_J104006"
        strSQL1 &= ",tb1.J104007 as tb1_J104007"
        strSQL1 &= ",tb1.J104008 as tb1_J104008"
        strSQL1 &= ",tb1.J104009 as tb1_J104009"
        strSQL1 &= ",tb1.J104101 as tb1_J104101"
        strSQL1 &= ",tb1.J104102 as tb1_J104102"
        strSQL1 &= ",tb1.J104103 as tb1_J104103"
        strSQL1 &= ",tb1.J104104 as tb1_J104104"
        strSQL1 &= ",tb1.J104105 as tb1_J104105"
        strSQL1 &= ",tb1.J104106 as tb1_J104106"
        strSQL1 &= ",tb1.J104107 as tb1_J104107"
        strSQL1 &= ",tb1.J104108 as tb1_J104108"
        strSQL1 &= ",tb1.J104109 as tb1_J104109"
        strSQL1 &= ",tb1.J104401 as tb1_J104401"
        strSQL1 &= ",tb1.J104402 as tb1_J104402"
        strSQL1 &= ",tb1.J104403 as tb1_J104403"
        strSQL1 &= ",tb1.J104404 as tb1_J104404"
        strSQL1 &= ",tb1.J104405 as tb1_J104405"
        strSQL1 &= ",tb1.J104406 as tb1_J104406"
        strSQL1 &= ",tb1.J104407 as tb1_J104407"
        strSQL1 &= ",tb1.J104408 as tb1_J104408"
        strSQL1 &= ",tb1.J104409 as tb1_J104409"
        strSQL1 &= ",tb1.J104501 as tb1_J104501"
        strSQL1 &= ",tb1.J104502 as tb1_J104502"
        strSQL1 &= ",tb1.J104503 as tb1_J104503"
        strSQL1 &= ",tb1.J104504 as tb1_J104504"
        strSQL1 &= ",tb1.J104505 as tb1_J104505"
        strSQL1 &= ",tb1.J104506 as tb1_J104506"
        strSQL1 &= ",tb1.J104507 as tb1_J104507"
        strSQL1 &= ",tb1.J104508 as tb1_J104508"
        strSQL1 &= ",tb1.J104509 as tb1_J104509"
        ' The J134 and J164 groups are the last of the first half of the column list. The same
        ' layout repeats from J2001 onward with every stem shifted by 100 (J104 becomes J204, J134
        ' becomes J234, J164 becomes J264).
        strSQL1 &= ",tb1.J134101 as tb1_J134101"
        strSQL1 &= ",tb1.J134102 as tb1_J134102"
        strSQL1 &= ",tb1.J134103 as tb1_J134103"
        strSQL1 &= ",tb1.J134104 as tb1_J134104"
        strSQL1 &= ",tb1.J134105 as tb1_J134105"
        strSQL1 &= ",tb1.J134106 as tb1_J134106"
        strSQL1 &= ",tb1.J134107 as tb1_J134107"
        strSQL1 &= ",tb1.J134108 as tb1_J134108"
        strSQL1 &= ",tb1.J134109 as tb1_J134109"
        strSQL1 &= ",tb1.J134501 as tb1_J134501"
        strSQL1 &= ",tb1.J134502 as tb1_J134502"
        strSQL1 &= ",tb1.J134503 as tb1_J134503"
        strSQL1 &= ",tb1.J134504 as tb1_J134504"
        strSQL1 &= ",tb1.J134505 as tb1_J134505"
        strSQL1 &= ",tb1.J134506 as tb1_J134506"
        strSQL1 &= ",tb1.J134507 as tb1_J134507"
        strSQL1 &= ",tb1.J134508 as tb1_J134508"
        strSQL1 &= ",tb1.J134509 as tb1_J134509"
        strSQL1 &= ",tb1.J164101 as tb1_J164101"
        strSQL1 &= ",tb1.J164102 as tb1_J164102"
        strSQL1 &= ",tb1.J164103 as tb1_J164103"
        strSQL1 &= ",tb1.J164104 as tb1_J164104"
        strSQL1 &= ",tb1.J164105 as tb1_J164105"
        strSQL1 &= ",tb1.J164106 as tb1_J164106"
        strSQL1 &= ",tb1.J164107 as tb1_J164107"
        strSQL1 &= ",tb1.J164108 as tb1_J164108"
        strSQL1 &= ",tb1.J164109 as tb1_J164109"
        strSQL1 &= ",tb1.J164501 as tb1_J164501"
        strSQL1 &= ",tb1.J164502 as tb1_J164502"
        strSQL1 &= ",tb1.J164503 as tb1_J164503"
        strSQL1 &= ",tb1.J164504 as tb1_J164504"
        strSQL1 &= ",tb1.J164505 as tb1_J164505"
        strSQL1 &= ",tb1.J164506 as tb1_J164506"
        strSQL1 &= ",tb1.J164507 as tb1_J164507"
        strSQL1 &= ",tb1.J164508 as tb1_J164508"
        strSQL1 &= ",tb1.J164509 as tb1_J164509"
        ' Start of the second half, which mirrors J1001–J1004 exactly. The update treats
        ' J2001–J2004 the same way, blanking all 36 of these columns to the empty string.
        strSQL1 &= ",tb1.J200101 as tb1_J200101"
        strSQL1 &= ",tb1.J200102 as tb1_J200102"
        strSQL1 &= ",tb1.J200103 as tb1_J200103"
        strSQL1 &= ",tb1.J200104 as tb1_J200104"
        strSQL1 &= ",tb1.J200105 as tb1_J200105"
        strSQL1 &= ",tb1.J200106 as tb1_J200106"
        strSQL1 &= ",tb1.J200107 as tb1_J200107"
        strSQL1 &= ",tb1.J200108 as tb1_J200108"
        strSQL1 &= ",tb1.J200109 as tb1_J200109"
        strSQL1 &= ",tb1.J200201 as tb1_J200201"
        strSQL1 &= ",tb1.J200202 as tb1_J200202"
        strSQL1 &= ",tb1.J200203 as tb1_J200203"
        strSQL1 &= ",tb1.J200204 as tb1_J200204"
        strSQL1 &= ",tb1.J200205 as tb1_J200205"
        strSQL1 &= ",tb1.J200206 as tb1_J200206"
        strSQL1 &= ",tb1.J200207 as tb1_J200207"
        strSQL1 &= ",tb1.J200208 as tb1_J200208"
        strSQL1 &= ",tb1.J200209 as tb1_J200209"
        strSQL1 &= ",tb1.J200301 as tb1_J200301"
        strSQL1 &= ",tb1.J200302 as tb1_J200302"
        strSQL1 &= ",tb1.J200303 as tb1_J200303"
        strSQL1 &= ",tb1.J200304 as tb1_J200304"
        strSQL1 &= ",tb1.J200305 as tb1_J200305"
        strSQL1 &= ",tb1.J200306 as tb1_J200306"
        strSQL1 &= ",tb1.J200307 as tb1_J200307"
        strSQL1 &= ",tb1.J200308 as tb1_J200308"
        strSQL1 &= ",tb1.J200309 as tb1_J200309"
        strSQL1 &= ",tb1.J200401 as tb1_J200401"
        strSQL1 &= ",tb1.J200402 as tb1_J200402"
        strSQL1 &= ",tb1.J200403 as tb1_J200403"
        strSQL1 &= ",tb1.J200404 as tb1_J200404"
        strSQL1 &= ",tb1.J200405 as tb1_J200405"
        strSQL1 &= ",tb1.J200406 as tb1_J200406"
        strSQL1 &= ",tb1.J200407 as tb1_J200407"
        strSQL1 &= ",tb1.J200408 as tb1_J200408"
        strSQL1 &= ",tb1.J200409 as tb1_J200409"
        ' J20400x mirrors J10400x: it is selected as text-style and is cleared to '' by the
        ' update, while the J204 groups after it are cleared to 0.
        strSQL1 &= ",tb1.J204001 as tb1_J204001"
        strSQL1 &= ",tb1.J204002 as tb1_J204002"
        strSQL1 &= ",tb1.J204003 as tb1_J204003"
        strSQL1 &= ",tb1.J204004 as tb1_J204004"
        strSQL1 &= ",tb1.J204005 as tb1_J204005"
        strSQL1 &= ",tb1.J204006 as tb1_J204006"
        strSQL1 &= ",tb1.J204007 as tb1_J204007"
        strSQL1 &= ",tb1.J204008 as tb1_J204008"
        strSQL1 &= ",tb1.J204009 as tb1_J204009"
        strSQL1 &= ",tb1.J204101 as tb1_J204101"
        strSQL1 &= ",tb1.J204102 as tb1_J204102"
        strSQL1 &= ",tb1.J204103 as tb1_J204103"
        strSQL1 &= ",tb1.J204104 as tb1_J204104"
        strSQL1 &= ",tb1.J204105 as tb1_J204105"
        strSQL1 &= ",tb1.J204106 as tb1_J204106"
        strSQL1 &= ",tb1.J204107 as tb1_J204107"
        strSQL1 &= ",tb1.J204108 as tb1_J204108"
        strSQL1 &= ",tb1.J204109 as tb1_J204109"
        strSQL1 &= ",tb1.J204401 as tb1_J204401"
        strSQL1 &= ",tb1.J204402 as tb1_J204402"
        strSQL1 &= ",tb1.J204403 as tb1_J204403"
        strSQL1 &= ",tb1.J204404 as tb1_J204404"
        strSQL1 &= ",tb1.J204405 as tb1_J204405"
        strSQL1 &= ",tb1.J204406 as tb1_J204406"
        strSQL1 &= ",tb1.J204407 as tb1_J204407"
        strSQL1 &= ",tb1.J204408 as tb1_J204408"
        strSQL1 &= ",tb1.J204409 as tb1_J204409"
        strSQL1 &= ",tb1.J204501 as tb1_J204501"
        strSQL1 &= ",tb1.J204502 as tb1_J204502"
        strSQL1 &= ",tb1.J204503 as tb1_J204503"
        strSQL1 &= ",tb1.J204504 as tb1_J204504"
        strSQL1 &= ",tb1.J204505 as tb1_J204505"
        strSQL1 &= ",tb1.J204506 as tb1_J204506"
        strSQL1 &= ",tb1.J204507 as tb1_J204507"
        strSQL1 &= ",tb1.J204508 as tb1_J204508"
        strSQL1 &= ",tb1.J204509 as tb1_J204509"
        ' The J234 and J264 groups mirror J134 and J164. Together with the blocks above, every
        ' group selected here has a matching block in the UPDATE, in the same order.
        strSQL1 &= ",tb1.J234101 as tb1_J234101"
        strSQL1 &= ",tb1.J234102 as tb1_J234102"
        strSQL1 &= ",tb1.J234103 as tb1_J234103"
        strSQL1 &= ",tb1.J234104 as tb1_J234104"
        strSQL1 &= ",tb1.J234105 as tb1_J234105"
        strSQL1 &= ",tb1.J234106 as tb1_J234106"
        strSQL1 &= ",tb1.J234107 as tb1_J234107"
        strSQL1 &= ",tb1.J234108 as tb1_J234108"
        strSQL1 &= ",tb1.J234109 as tb1_J234109"
        strSQL1 &= ",tb1.J234501 as tb1_J234501"
        strSQL1 &= ",tb1.J234502 as tb1_J234502"
        strSQL1 &= ",tb1.J234503 as tb1_J234503"
        strSQL1 &= ",tb1.J234504 as tb1_J234504"
        strSQL1 &= ",tb1.J234505 as tb1_J234505"
        strSQL1 &= ",tb1.J234506 as tb1_J234506"
        strSQL1 &= ",tb1.J234507 as tb1_J234507"
        strSQL1 &= ",tb1.J234508 as tb1_J234508"
        strSQL1 &= ",tb1.J234509 as tb1_J234509"
        strSQL1 &= ",tb1.J264101 as tb1_J264101"
        strSQL1 &= ",tb1.J264102 as tb1_J264102"
        strSQL1 &= ",tb1.J264103 as tb1_J264103"
        strSQL1 &= ",tb1.J264104 as tb1_J264104"
        strSQL1 &= ",tb1.J264105 as tb1_J264105"
        strSQL1 &= ",tb1.J264106 as tb1_J264106"
        strSQL1 &= ",tb1.J264107 as tb1_J264107"
        strSQL1 &= ",tb1.J264108 as tb1_J264108"
        strSQL1 &= ",tb1.J264109 as tb1_J264109"
        strSQL1 &= ",tb1.J264501 as tb1_J264501"
        strSQL1 &= ",tb1.J264502 as tb1_J264502"
        strSQL1 &= ",tb1.J264503 as tb1_J264503"
        strSQL1 &= ",tb1.J264504 as tb1_J264504"
        strSQL1 &= ",tb1.J264505 as tb1_J264505"
        strSQL1 &= ",tb1.J264506 as tb1_J264506"
        strSQL1 &= ",tb1.J264507 as tb1_J264507"
        strSQL1 &= ",tb1.J264508 as tb1_J264508"
        ' Last column in the select list; the from clause appended next has its own leading space,
        ' so the list ends without a trailing comma.
        strSQL1 &= ",tb1.J264509 as tb1_J264509"

        ' The where clause appended next keeps a row only if all of these hold: NENDO equals
        ' gﾈﾝﾄﾞ, with quotes doubled so it embeds in a string literal; TCD equals gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ;
        ' HCD lies in 300–887 inclusive; and DIV equals 5. gikbn1 is spliced in as a literal
        ' number, so it turns on one branch of the or. With gikbn1 = 0 the text reads "0 = 0" and
        ' "0= 1", so only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With 1, only HCDs whose 保険者マスタ
        ' SEL is 1 qualify. Any other value makes both branches false, so no rows are chosen.
        strSQL1 &= " from JISY07011 as tb1"

        '-------------------------------------------------------------------------------
        'SQL文of Reader
        strSQL1 &= "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                    "  and  (" & _
                     "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & _
                        gikbn1.ToString & " = 0" & _
                        ")" & _
                      " or " & _
                      "( " & _
                        "(select SEL from 保険者マスタ where " & _
                            " TCD = tb1.TCD " & _
                            " and  HCD = tb1.HCD" & _
                        ") " & _
                        " = 1" & _
                        "  and   " & _
                             gikbn1.ToString & "= 1" & _
                    ")" & _
                ")" & _
                "  and  tb1.HCD between 300 and 887 " & _
                    "  and  tb1.DIV = 05 "

        ' The select and the per-row updates share one Try, so a failure on any row stops the loop
        ' partway through. Rows updated before that point keep their changes unless the caller
        ' undoes them.
        Try
            ' The whole SELECT text in strSQL1 is passed to db.ExecuteSql2, and the OdbcDataReader
            ' it returns is held in dbReader for the loop and for disposal in Finally.
            dbReader = db.ExecuteSql2(strSQL1)

            ' Reused for every row; it is reassigned from scratch at the top of each pass, not
            ' appended to, so no text carries over from one row to the next.
            Dim WK_SQL As String
            ' When the where clause matches nothing, the loop is skipped and the method still
            ' returns True, having changed no data.
            If dbReader.HasRows Then
                ' Read advances one row per pass. Each pass issues its own UPDATE for that row, so
                ' N matching rows lead to N separate calls to db.ExecuteSql.
                Do While dbReader.Read()
                    ' The statement names no table alias, so the SET columns refer directly to
                    ' JISY07011 columns. That is why the tb1_ aliases are used only when reading
                    ' from dbReader.
                    WK_SQL = "UPDATE JISY07011 SET "
                    ' The key columns are written back with the values just read, so after the
                    ' update NENDO, TCD, HCD, DIV and CHKKEY hold what they held before. NENDO and
                    ' CHKKEY are text, so single quotes are doubled (O'X becomes O''X) to keep the
                    ' literal closed.
                    WK_SQL += " NENDO =  '" & Replace(dbReader("tb1_NENDO").ToString(), "'", "''") & "'"
                    ' TCD, HCD and DIV are appended without quotes, so the value read is placed
                    ' into the SQL as a bare number. For example, an HCD of 301 gives ",HCD =
                    ' 301".
                    WK_SQL += ",TCD =  " & dbReader("tb1_TCD")
                    WK_SQL += ",HCD =  " & dbReader("tb1_HCD")
                    WK_SQL += ",DIV =  " & dbReader("tb1_DIV")
                    ' CHKKEY is quoted and escaped the same way as NENDO. Everything after this
                    ' line sets a fixed value and does not use the row's old J figures at all.
                    WK_SQL += ",CHKKEY =  '" & Replace(dbReader("tb1_CHKKEY").ToString(), "'", "''") & "'"
                    '--------------------------------
                    '介護予防支援介護予防支援費（基本）【初回加算（委託を除く）】
                    '新規(J100101)
                    WK_SQL += ",J100101 =  ''"
                    '委託(J100102)
                    WK_SQL += ",J100102 =  ''"
                    'サービス計画(J100103)
                    WK_SQL += ",J100103 =  ''"
                    '給付管理(J100104)
                    WK_SQL += ",J100104 =  ''"
                    '国保(J100105)
                    WK_SQL += ",J100105 =  ''"
                    '委託サービス(J100106)
                    WK_SQL += ",J100106 =  ''"
                    '初回回数(J100107)
                    WK_SQL += ",J100107 =  ''"
                    '合計単位数(J100108)
                    WK_SQL += ",J100108 =  ''"
                    '&&&自己負担(J100109)
                    WK_SQL += ",J100109 =  ''"
                    '介護予防支援費の定期巡回・随時対応型訪問介護看護費サービス利用料【初回加算（委託を除く）】
                    '新規(J100201)
                    WK_SQL += ",J100201 =  ''"
                    '委託(J100202)
                    WK_SQL += ",J100202 =  ''"
                    'サービス計画(J100203)
                    WK_SQL += ",J100203 =  ''"
                    '給付管理(J100204)
                    WK_SQL += ",J100204 =  ''"
                    '国保(J100205)
                    WK_SQL += ",J100205 =  ''"
                    '委託サービス(J100206)
                    WK_SQL += ",J100206 =  ''"
                    '初回回数(J100207)
                    WK_SQL += ",J100207 =  ''"
                    '合計単位数(J100208)
                    WK_SQL += ",J100208 =  ''"
                    '&&&自己負担(J100209)
                    WK_SQL += ",J100209 =  ''"
                    '介護予防支援費-地域支援事業の定期巡回・随時対応型訪問介護看護費サービス利用料
                    '新規(J100301)
                    WK_SQL += ",J100301 =  ''"
                    '委託(J100302)
                    WK_SQL += ",J100302 =  ''"
                    'サービス計画(J100303)
                    WK_SQL += ",J100303 =  ''"
                    '給付管理(J100304)
                    WK_SQL += ",J100304 =  ''"
                    '国保(J100305)
                    WK_SQL += ",J100305 =  ''"
                    '委託サービス(J100306)
                    WK_SQL += ",J100306 =  ''"
                    '初回回数(J100307)
                    WK_SQL += ",J100307 =  ''"
                    '合計単位数(J100308)
                    WK_SQL += ",J100308 =  ''"
                    '&&&自己負担(J100309)
                    WK_SQL += ",J100309 =  ''"
                    '介護予防支援費-地域支援事業の定期巡回・随時対応型訪問介護看護費
                    '新規(J100401)
                    WK_SQL += ",J100401 =  ''"
                    '委託(J100402)
                    WK_SQL += ",J100402 =  ''"
                    'サービス計画(J100403)
                    WK_SQL += ",J100403 =  ''"
                    '給付管理(J100404)
                    WK_SQL += ",J100404 =  ''"
                    '国保(J100405)
                    WK_SQL += ",J100405 =  ''"
                    '委託サービス(J100406)
                    WK_SQL += ",J100406 =  ''"
                    '初回回数(J100407)
                    WK_SQL += ",J100407 =  ''"
                    '合計単位数(J100408)
                    WK_SQL += ",J100408 =  ''"
                    '&&&自己負担(J100409)
                    WK_SQL += ",J100409 =  ''"
                    '介護保険対象分(22)
                    '単位数単価
                    WK_SQL += ",J104001 =  ''"
                    ' This group continues the empty-string reset begun with J104001. All nine
                    ' J10400x columns get '' rather than 0, unlike the J104 groups that follow.
                    WK_SQL += ",J104002 =  ''"
                    WK_SQL += ",J104003 =  ''"
                    WK_SQL += ",J104004 =  ''"
                    WK_SQL += ",J104005 =  ''"
                    WK_SQL += ",J104006 =  ''"
                    WK_SQL += ",J104007 =  ''"
                    WK_SQL += ",J104008 =  ''"
                    WK_SQL += ",J104009 =  ''"
                    '単位数
                    WK_SQL += ",J104101 =  " & 0
                    ' Numeric groups append the Integer 0 with &, which becomes the text "0". For
                    ' example, ",J104102 =  " & 0 yields ",J104102 =  0", an unquoted zero.
                    WK_SQL += ",J104102 =  " & 0
                    WK_SQL += ",J104103 =  " & 0
                    WK_SQL += ",J104104 =  " & 0
                    WK_SQL += ",J104105 =  " & 0
                    WK_SQL += ",J104106 =  " & 0
                    WK_SQL += ",J104107 =  " & 0
                    WK_SQL += ",J104108 =  " & 0
                    WK_SQL += ",J104109 =  " & 0
                    ''保険外
                    '回数
                    WK_SQL += ",J104401 =  " & 0
                    ' Nine columns per group, 01 to 09, matching the nine J10440x columns named in
                    ' the select list. Dropping one here would leave that column's old value in
                    ' place.
                    WK_SQL += ",J104402 =  " & 0
                    WK_SQL += ",J104403 =  " & 0
                    WK_SQL += ",J104404 =  " & 0
                    WK_SQL += ",J104405 =  " & 0
                    WK_SQL += ",J104406 =  " & 0
                    WK_SQL += ",J104407 =  " & 0
                    WK_SQL += ",J104408 =  " & 0
                    WK_SQL += ",J104409 =  " & 0
                    '単価数
                    WK_SQL += ",J104501 =  " & 0
                    ' Same zero reset for the J10450x group. The order of groups in the SET list
                    ' matches the select list, which makes it easier to check against it.
                    WK_SQL += ",J104502 =  " & 0
                    WK_SQL += ",J104503 =  " & 0
                    WK_SQL += ",J104504 =  " & 0
                    WK_SQL += ",J104505 =  " & 0
                    WK_SQL += ",J104506 =  " & 0
                    WK_SQL += ",J104507 =  " & 0
                    WK_SQL += ",J104508 =  " & 0
                    WK_SQL += ",J104509 =  " & 0
                    ''ターミナル
                    '単位数数
                    WK_SQL += ",J134101 =  " & 0
                    ' J13410x is reset to 0 like the J104 groups. Each added line starts with a
                    ' comma, since the key columns before it have already opened the list.
                    WK_SQL += ",J134102 =  " & 0
                    WK_SQL += ",J134103 =  " & 0
                    WK_SQL += ",J134104 =  " & 0
                    WK_SQL += ",J134105 =  " & 0
                    WK_SQL += ",J134106 =  " & 0
                    WK_SQL += ",J134107 =  " & 0
                    WK_SQL += ",J134108 =  " & 0
                    WK_SQL += ",J134109 =  " & 0
                    '回数数
                    WK_SQL += ",J134501 =  " & 0
                    ' Zero reset for J13450x. The comments in these blocks label the groups, but
                    ' the value set is the same 0 for every column.
                    WK_SQL += ",J134502 =  " & 0
                    WK_SQL += ",J134503 =  " & 0
                    WK_SQL += ",J134504 =  " & 0
                    WK_SQL += ",J134505 =  " & 0
                    WK_SQL += ",J134506 =  " & 0
                    WK_SQL += ",J134507 =  " & 0
                    WK_SQL += ",J134508 =  " & 0
                    WK_SQL += ",J134509 =  " & 0
                    '負担額
                    WK_SQL += ",J164101 =  " & 0
                    ' Zero reset for J16410x, the first of the two J164 groups selected above.
                    WK_SQL += ",J164102 =  " & 0
                    WK_SQL += ",J164103 =  " & 0
                    WK_SQL += ",J164104 =  " & 0
                    WK_SQL += ",J164105 =  " & 0
                    WK_SQL += ",J164106 =  " & 0
                    WK_SQL += ",J164107 =  " & 0
                    WK_SQL += ",J164108 =  " & 0
                    WK_SQL += ",J164109 =  " & 0
                    ''保険別助成
                    '単位数数
                    WK_SQL += ",J164501 =  " & 0
                    ' Zero reset for J16450x. This ends the first half; the J2 blocks after it
                    ' repeat the same pattern of '' for item columns and 0 for numeric ones.
                    WK_SQL += ",J164502 =  " & 0
                    WK_SQL += ",J164503 =  " & 0
                    WK_SQL += ",J164504 =  " & 0
                    WK_SQL += ",J164505 =  " & 0
                    WK_SQL += ",J164506 =  " & 0
                    WK_SQL += ",J164507 =  " & 0
                    WK_SQL += ",J164508 =  " & 0
                    WK_SQL += ",J164509 =  " & 0
                    '介護職員処遇
                    '介護職員処遇改善加算（Ⅴ）
                    '新規(J200101)
                    WK_SQL += ",J200101 =  ''"
                    '委託(J200102)
                    WK_SQL += ",J200102 =  ''"
                    'サービス計画(J200103)
                    WK_SQL += ",J200103 =  ''"
                    '給付管理(J200104)
                    WK_SQL += ",J200104 =  ''"
                    '国保(J200105)
                    WK_SQL += ",J200105 =  ''"
                    '委託サービス(J200106)
                    WK_SQL += ",J200106 =  ''"
                    '初回回数(J200107)
                    WK_SQL += ",J200107 =  ''"
                    '合計単位数(J200108)
                    WK_SQL += ",J200108 =  ''"
                    '&&&自己負担(J200109)
                    WK_SQL += ",J200109 =  ''"
                    '介護職員処遇改善加算（Ⅳ）
                    '新規(J200201)
                    WK_SQL += ",J200201 =  ''"
                    '委託(J200202)
                    WK_SQL += ",J200202 =  ''"
                    'サービス計画(J200203)
                    WK_SQL += ",J200203 =  ''"
                    '給付管理(J200204)
                    WK_SQL += ",J200204 =  ''"
                    '国保(J200205)
                    WK_SQL += ",J200205 =  ''"
                    '委託サービス(J200206)
                    WK_SQL += ",J200206 =  ''"
                    '初回回数(J200207)
                    WK_SQL += ",J200207 =  ''"
                    '合計単位数(J200208)
                    WK_SQL += ",J200208 =  ''"
                    '&&&自己負担(J200209)
                    WK_SQL += ",J200209 =  ''"
                    '介護職員処遇改善加算（Ⅲ）
                    '新規(J200301)
                    WK_SQL += ",J200301 =  ''"
                    '委託(J200302)
                    WK_SQL += ",J200302 =  ''"
                    'サービス計画(J200303)
                    WK_SQL += ",J200303 =  ''"
                    '給付管理(J200304)
                    WK_SQL += ",J200304 =  ''"
                    '国保(J200305)
                    WK_SQL += ",J200305 =  ''"
                    '委託サービス(J200306)
                    WK_SQL += ",J200306 =  ''"
                    '初回回数(J200307)
                    WK_SQL += ",J200307 =  ''"
                    '合計単位数(J200308)
                    WK_SQL += ",J200308 =  ''"
                    '&&&自己負担(J200309)
                    WK_SQL += ",J200309 =  ''"
                    '介護職員処遇改善加算（Ⅱ）
                    '新規(J200401)
                    WK_SQL += ",J200401 =  ''"
                    '委託(J200402)
                    WK_SQL += ",J200402 =  ''"
                    'サービス計画(J200403)
                    WK_SQL += ",J200403 =  ''"
                    '給付管理(J200404)
                    WK_SQL += ",J200404 =  ''"
                    '国保(J200405)
                    WK_SQL += ",J200405 =  ''"
                    '委託サービス(J200406)
                    WK_SQL += ",J200406 =  ''"
                    '初回回数(J200407)
                    WK_SQL += ",J200407 =  ''"
                    '合計単位数(J200408)
                    WK_SQL += ",J200408 =  ''"
                    '&&&自己負担(J200409)
                    WK_SQL += ",J200409 =  ''"
                    '処遇　
                    '単位数単価
                    WK_SQL += ",J204001 =  ''"
                    ' Continues the empty-string reset for J20400x, mirroring J104002–J104009
                    ' above.
                    WK_SQL += ",J204002 =  ''"
                    WK_SQL += ",J204003 =  ''"
                    WK_SQL += ",J204004 =  ''"
                    WK_SQL += ",J204005 =  ''"
                    WK_SQL += ",J204006 =  ''"
                    WK_SQL += ",J204007 =  ''"
                    WK_SQL += ",J204008 =  ''"
                    WK_SQL += ",J204009 =  ''"
                    '単位数
                    WK_SQL += ",J204101 =  " & 0
                    ' Zero reset for J20410x, mirroring J10410x.
                    WK_SQL += ",J204102 =  " & 0
                    WK_SQL += ",J204103 =  " & 0
                    WK_SQL += ",J204104 =  " & 0
                    WK_SQL += ",J204105 =  " & 0
                    WK_SQL += ",J204106 =  " & 0
                    WK_SQL += ",J204107 =  " & 0
                    WK_SQL += ",J204108 =  " & 0
                    WK_SQL += ",J204109 =  " & 0
                    ''保険外
                    '回数
                    WK_SQL += ",J204401 =  " & 0
                    ' Zero reset for J20440x, mirroring J10440x.
                    WK_SQL += ",J204402 =  " & 0
                    WK_SQL += ",J204403 =  " & 0
                    WK_SQL += ",J204404 =  " & 0
                    WK_SQL += ",J204405 =  " & 0
                    WK_SQL += ",J204406 =  " & 0
                    WK_SQL += ",J204407 =  " & 0
                    WK_SQL += ",J204408 =  " & 0
                    WK_SQL += ",J204409 =  " & 0
                    '単価数
                    WK_SQL += ",J204501 =  " & 0
                    ' Zero reset for J20450x, mirroring J10450x.
                    WK_SQL += ",J204502 =  " & 0
                    WK_SQL += ",J204503 =  " & 0
                    WK_SQL += ",J204504 =  " & 0
                    WK_SQL += ",J204505 =  " & 0
                    WK_SQL += ",J204506 =  " & 0
                    WK_SQL += ",J204507 =  " & 0
                    WK_SQL += ",J204508 =  " & 0
                    WK_SQL += ",J204509 =  " & 0
                    ''ターミナル
                    '単位数数
                    WK_SQL += ",J234101 =  " & 0
                    ' Zero reset for J23410x, mirroring J13410x.
                    WK_SQL += ",J234102 =  " & 0
                    WK_SQL += ",J234103 =  " & 0
                    WK_SQL += ",J234104 =  " & 0
                    WK_SQL += ",J234105 =  " & 0
                    WK_SQL += ",J234106 =  " & 0
                    WK_SQL += ",J234107 =  " & 0
                    WK_SQL += ",J234108 =  " & 0
                    WK_SQL += ",J234109 =  " & 0
                    '回数数
                    WK_SQL += ",J234501 =  " & 0
                    ' Zero reset for J23450x, mirroring J13450x.
                    WK_SQL += ",J234502 =  " & 0
                    WK_SQL += ",J234503 =  " & 0
                    WK_SQL += ",J234504 =  " & 0
                    WK_SQL += ",J234505 =  " & 0
                    WK_SQL += ",J234506 =  " & 0
                    WK_SQL += ",J234507 =  " & 0
                    WK_SQL += ",J234508 =  " & 0
                    WK_SQL += ",J234509 =  " & 0
                    '負担額
                    WK_SQL += ",J264101 =  " & 0
                    ' Zero reset for J26410x, mirroring J16410x.
                    WK_SQL += ",J264102 =  " & 0
                    WK_SQL += ",J264103 =  " & 0
                    WK_SQL += ",J264104 =  " & 0
                    WK_SQL += ",J264105 =  " & 0
                    WK_SQL += ",J264106 =  " & 0
                    WK_SQL += ",J264107 =  " & 0
                    WK_SQL += ",J264108 =  " & 0
                    WK_SQL += ",J264109 =  " & 0
                    ''保険別助成
                    '単位数数
                    WK_SQL += ",J264501 =  " & 0
                    ' Zero reset for J26450x, mirroring J16450x. These are the last SET
                    ' assignments, and the where clause follows with no comma before it.
                    WK_SQL += ",J264502 =  " & 0
                    WK_SQL += ",J264503 =  " & 0
                    WK_SQL += ",J264504 =  " & 0
                    WK_SQL += ",J264505 =  " & 0
                    WK_SQL += ",J264506 =  " & 0
                    WK_SQL += ",J264507 =  " & 0
                    WK_SQL += ",J264508 =  " & 0
                    ' Final column of the SET list. The next line closes the statement with a
                    ' where clause on PKSEQ, which limits each UPDATE to the single row just read.
                    WK_SQL += ",J264509 =  " & 0
                    '--------------------------------
                    WK_SQL += " where PKSEQ = " & dbReader("tb1_PKSEQ") & ";"
                    ' Called once per row, while dbReader is still open and positioned on that
                    ' row. The statement text ends with a semicolon after the PKSEQ condition.
                    db.ExecuteSql(WK_SQL)
                Loop
            End If
            '----------------------------------------------------------------
            ret = True

            ' Reached only after every matching row has had its UPDATE issued without an
            ' exception.
            Return ret
        Catch ex As Exception
            ' Wraps any failure from the select, the reading, or an update in a new Exception. Its
            ' message begins with the method name, and the original is kept as the inner exception
            ' so the underlying cause is preserved.
            Throw New Exception("J060121更CL1 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure. It disposes the reader only when one was assigned,
            ' which pairs with the Nothing start value set when dbReader was declared.
            If dbReader IsNot Nothing Then dbReader.Dispose()

        End Try
    End Function
End Class
