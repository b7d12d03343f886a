' Resets the division 06 rows of table JISY07011 that match one NENDO and one TCD, blanking every
' text field and zeroing every count field while each row keeps its key columns. J060112更12 first
' reads the matching rows through db.ExecuteSql2, using its gikbn1 argument to choose between the
' single HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and every HCD flagged SEL = 1 in 保険者マスタ. For each row read, it
' builds one UPDATE keyed on PKSEQ and runs it through db.ExecuteSql while the reader is still
' open, so rows are cleared one at a time in reader order. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' supply the filter values and must hold the intended values before the call. Any failure reaches
' the caller as an exception rather than as a False result.
Partial Public Class ClsKousin

    '--------------------------------------------------------------------------------------------
    '   J060112更12
    '--------------------------------------------------------------------------------------------
    Public Function J060112更12(gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can see it; it stays Nothing if
        ' ExecuteSql2 throws before assigning it, which is why Finally tests it before disposing.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Set to True only after the select and every per-row update have run; because the Catch
        ' rethrows, a normal return always carries True.
        Dim blnOK As Boolean = False

        ' Every column gets a tb1_ alias, and the loop looks values up by these alias names, so
        ' renaming tb1_PKSEQ, tb1_NENDO, tb1_TCD, tb1_HCD, tb1_DIV or tb1_CHKKEY here without
        ' changing the matching dr(...) lookup fails at run time.
        Dim strSQL As String = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"                        'データSEQ
        strSQL += ",tb1.NENDO as tb1_NENDO"                        '年度
        strSQL += ",tb1.TUKI as tb1_TUKI"                          '月
        strSQL += ",tb1.TCD as tb1_TCD"                            '都道府県番号
        strSQL += ",tb1.HCD as tb1_HCD"                            '保険者番号
        strSQL += ",tb1.DIV as tb1_DIV"                            '区分
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"                      'チェックキー

        ' These J1001xx to J1004xx columns are the ones the UPDATE below sets to the empty string
        ' ''.
        strSQL += ",tb1.J100101 as tb1_J100101"                    '保険者名
        strSQL += ",tb1.J100102 as tb1_J100102"                    '郵便番号
        strSQL += ",tb1.J100103 as tb1_J100103"                    '住所
        strSQL += ",tb1.J100104 as tb1_J100104"                    '電話番号
        strSQL += ",tb1.J100105 as tb1_J100105"                    '組合名・団体名
        strSQL += ",tb1.J100106 as tb1_J100106"                    '郵便番号
        strSQL += ",tb1.J100107 as tb1_J100107"                    '住所
        strSQL += ",tb1.J100108 as tb1_J100108"                    '電話番号
        strSQL += ",tb1.J100109 as tb1_J100109"                    '問合せ担当（所属）
        strSQL += ",tb1.J100201 as tb1_J100201"                    '氏名
        strSQL += ",tb1.J100202 as tb1_J100202"                    '職名
        strSQL += ",tb1.J100203 as tb1_J100203"                    '郵便番号
        strSQL += ",tb1.J100204 as tb1_J100204"                    '住所
        strSQL += ",tb1.J100205 as tb1_J100205"                    '電話番号
        strSQL += ",tb1.J100206 as tb1_J100206"                    '問合せ担当（氏名）
        strSQL += ",tb1.J100207 as tb1_J100207"                    '問合せ担当（電話）
        strSQL += ",tb1.J100208 as tb1_J100208"                    'Email
        strSQL += ",tb1.J100209 as tb1_J100209"                    '（予備）
        strSQL += ",tb1.J100301 as tb1_J100301"                    '組合名
        strSQL += ",tb1.J100302 as tb1_J100302"                    '郵便番号
        strSQL += ",tb1.J100303 as tb1_J100303"                    '住所
        strSQL += ",tb1.J100304 as tb1_J100304"                    '電話番号
        strSQL += ",tb1.J100305 as tb1_J100305"                    '被保険者数
        strSQL += ",tb1.J100306 as tb1_J100306"                    '組合設立年月日
        strSQL += ",tb1.J100307 as tb1_J100307"                    '健診経費肩代わり年月日
        strSQL += ",tb1.J100308 as tb1_J100308"
        strSQL += ",tb1.J100309 as tb1_J100309"
        strSQL += ",tb1.J100401 as tb1_J100401"                    '氏名
        strSQL += ",tb1.J100402 as tb1_J100402"                    '職名
        strSQL += ",tb1.J100403 as tb1_J100403"                    '郵便番号
        strSQL += ",tb1.J100404 as tb1_J100404"                    '住所
        strSQL += ",tb1.J100405 as tb1_J100405"                    '電話番号
        strSQL += ",tb1.J100406 as tb1_J100406"                    '問合せ担当（氏名）
        strSQL += ",tb1.J100407 as tb1_J100407"                    '問合せ担当（電話）
        strSQL += ",tb1.J100408 as tb1_J100408"                    'Email
        strSQL += ",tb1.J100409 as tb1_J100409"                    '（予備）

        ' J104001 to J104009 are also set to '' below, while the groups from J104101 onward are
        ' set to 0; a column added to one list needs the matching entry in the UPDATE.
        strSQL += ",tb1.J104001 as tb1_J104001"
        strSQL += ",tb1.J104002 as tb1_J104002"
        strSQL += ",tb1.J104003 as tb1_J104003"
        strSQL += ",tb1.J104004 as tb1_J104004"
        strSQL += ",tb1.J104005 as tb1_J104005"
        strSQL += ",tb1.J104006 as tb1_J104006"
        strSQL += ",tb1.J104007 as tb1_J104007"
        strSQL += ",tb1.J104008 as tb1_J104008"
        strSQL += ",tb1.J104009 as tb1_J104009"
        ' The count groups each run 01 to 09, with 09 marked 計; the UPDATE zeroes the total
        ' together with its parts, so after the reset the total still equals the sum of its parts
        ' (all zero).
        strSQL += ",tb1.J104101 as tb1_J104101"                    '地方個人会員-S
        strSQL += ",tb1.J104102 as tb1_J104102"                    '　　　　　　-A
        strSQL += ",tb1.J104103 as tb1_J104103"                    '　　　　　　-B1
        strSQL += ",tb1.J104104 as tb1_J104104"                    '　　　　　　-B2
        strSQL += ",tb1.J104105 as tb1_J104105"                    '　　　　　　-B3
        strSQL += ",tb1.J104106 as tb1_J104106"                    '　　　　　　-C1
        strSQL += ",tb1.J104107 as tb1_J104107"                    '　　　　　　-C2
        strSQL += ",tb1.J104108 as tb1_J104108"                    '　　　　　　-C3
        strSQL += ",tb1.J104109 as tb1_J104109"                    '　　　　　　-計
        strSQL += ",tb1.J104401 as tb1_J104401"
        strSQL += ",tb1.J104402 as tb1_J104402"
        strSQL += ",tb1.J104403 as tb1_J104403"
        strSQL += ",tb1.J104404 as tb1_J104404"
        strSQL += ",tb1.J104405 as tb1_J104405"
        strSQL += ",tb1.J104406 as tb1_J104406"
        strSQL += ",tb1.J104407 as tb1_J104407"
        strSQL += ",tb1.J104408 as tb1_J104408"
        strSQL += ",tb1.J104409 as tb1_J104409"
        strSQL += ",tb1.J104501 as tb1_J104501"                    'その他の都道府県加入者-S
        strSQL += ",tb1.J104502 as tb1_J104502"                    '　　　　　　　　　　-A
        strSQL += ",tb1.J104503 as tb1_J104503"                    '　　　　　　　　　　-B1
        strSQL += ",tb1.J104504 as tb1_J104504"                    '　　　　　　　　　　-B2
        strSQL += ",tb1.J104505 as tb1_J104505"                    '　　　　　　　　　　-B3
        strSQL += ",tb1.J104506 as tb1_J104506"                    '　　　　　　　　　　-C1
        strSQL += ",tb1.J104507 as tb1_J104507"                    '　　　　　　　　　　-C2
        strSQL += ",tb1.J104508 as tb1_J104508"                    '　　　　　　　　　　-C3
        strSQL += ",tb1.J104509 as tb1_J104509"                    '　　　　　　　　　　-計
        ' The J134 and J164 groups follow the same 01 to 09 layout as J104, and each of their
        ' columns is reset to 0 below.
        strSQL += ",tb1.J134101 as tb1_J134101"                    '退職者個人会員（前期）-S
        strSQL += ",tb1.J134102 as tb1_J134102"                    '　　　　　　　　　-A関東
        strSQL += ",tb1.J134103 as tb1_J134103"                    '　　　　　　　　　-A関東外
        strSQL += ",tb1.J134104 as tb1_J134104"                    '　　　　　　　　　-B
        strSQL += ",tb1.J134105 as tb1_J134105"                    '　　　　　　　　　-C
        strSQL += ",tb1.J134106 as tb1_J134106"                    '　　　　　　　　　-D
        strSQL += ",tb1.J134107 as tb1_J134107"                    '　　　　　　　　　-E
        strSQL += ",tb1.J134108 as tb1_J134108"                    '　　　　　　　　　-F
        strSQL += ",tb1.J134109 as tb1_J134109"                    '　　　　　　　　　-計
        strSQL += ",tb1.J134501 as tb1_J134501"                    '退職者の配偶者会員（前期）-S
        strSQL += ",tb1.J134502 as tb1_J134502"                    '　　　　　　　　　　　　-A関東
        strSQL += ",tb1.J134503 as tb1_J134503"                    '　　　　　　　　　　　　-A関東外
        strSQL += ",tb1.J134504 as tb1_J134504"                    '　　　　　　　　　　　　-B
        strSQL += ",tb1.J134505 as tb1_J134505"                    '　　　　　　　　　　　　-C
        strSQL += ",tb1.J134506 as tb1_J134506"                    '　　　　　　　　　　　　-D
        strSQL += ",tb1.J134507 as tb1_J134507"                    '　　　　　　　　　　　　-E
        strSQL += ",tb1.J134508 as tb1_J134508"                    '　　　　　　　　　　　　-F
        strSQL += ",tb1.J134509 as tb1_J134509"                    '　　　　　　　　　　　　-計
        strSQL += ",tb1.J164101 as tb1_J164101"                    '退職者個人会員（後期）-S
        strSQL += ",tb1.J164102 as tb1_J164102"                    '　　　　　　　　　-A関東
        strSQL += ",tb1.J164103 as tb1_J164103"                    '　　　　　　　　　-A関東外
        strSQL += ",tb1.J164104 as tb1_J164104"                    '　　　　　　　　　-B
        strSQL += ",tb1.J164105 as tb1_J164105"                    '　　　　　　　　　-C
        strSQL += ",tb1.J164106 as tb1_J164106"                    '　　　　　　　　　-D
        strSQL += ",tb1.J164107 as tb1_J164107"                    '　　　　　　　　　-E
        strSQL += ",tb1.J164108 as tb1_J164108"                    '　　　　　　　　　-F
        strSQL += ",tb1.J164109 as tb1_J164109"                    '　　　　　　　　　-計
        strSQL += ",tb1.J164501 as tb1_J164501"                    '退職者の配偶者会員（後期）-S
        strSQL += ",tb1.J164502 as tb1_J164502"                    '　　　　　　　　　　　　-A関東
        strSQL += ",tb1.J164503 as tb1_J164503"                    '　　　　　　　　　　　　-A関東外
        strSQL += ",tb1.J164504 as tb1_J164504"                    '　　　　　　　　　　　　-B
        strSQL += ",tb1.J164505 as tb1_J164505"                    '　　　　　　　　　　　　-C
        strSQL += ",tb1.J164506 as tb1_J164506"                    '　　　　　　　　　　　　-D
        strSQL += ",tb1.J164507 as tb1_J164507"                    '　　　　　　　　　　　　-E
        strSQL += ",tb1.J164508 as tb1_J164508"                    '　　　　　　　　　　　　-F
        strSQL += ",tb1.J164509 as tb1_J164509"                    '　　　　　　　　　　　　-計
        ' The same table is both read here and written by the UPDATE, which finds each row again
        ' through the PKSEQ read in this select.
        strSQL += " from JISY07011 as tb1"

        ' The filter splices values straight into the text: NENDO is quoted as a string, TCD and
        ' HCD go in as bare numbers, and gikbn1 becomes a literal compared with 0 or 1, picking
        ' which OR branch can hold. With TCD 13 and HCD 5, gikbn1 = 0 gives (HCD = 5 and 0 = 0) or
        ' (SEL = 1 and 0 = 1), so only that HCD matches; gikbn1 = 1 gives (HCD = 5 and 1 = 0) or
        ' (SEL = 1 and 1 = 1), so every HCD of TCD 13 whose 保険者マスタ row has SEL = 1 matches. Any
        ' other value selects nothing, and a row with no 保険者マスタ entry yields NULL, which never
        ' equals 1.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & " " & gikbn1.ToString & "= 1))" & " and " & " tb1.DIV = 06 "

        ' Rebuilt from scratch on each pass of the loop, so nothing from the previous row's
        ' statement carries over.
        Dim strUpd As String

        Try


            ' The reader opened here stays open through the whole loop and is only released in
            ' Finally.
            dr = db.ExecuteSql2(strSQL)

            ' With no matching rows, including when gikbn1 is neither 0 nor 1, the loop is skipped
            ' and the method still returns True, having changed nothing.
            If dr.HasRows Then

                ' Read moves to the next row and returns False after the last one, so each pass
                ' handles exactly one selected row.
                Do Until dr.Read = False

                    ' The key columns are assigned the very values just read from the same row, so
                    ' they come out unchanged and only the J columns are really reset; NENDO and
                    ' CHKKEY are wrapped in quotes as text, while TCD, HCD and DIV are written
                    ' bare.
                    strUpd = "UPDATE JISY07011 SET "
                    strUpd += " NENDO =  '" & dr("tb1_NENDO") & "'"              '年度
                    strUpd += ",TCD =  " & dr("tb1_TCD")                         '都道府県番号
                    strUpd += ",HCD =  " & dr("tb1_HCD")                         '保険者番号
                    strUpd += ",DIV =  " & dr("tb1_DIV")                         '区分
                    strUpd += ",CHKKEY =  '" & dr("tb1_CHKKEY") & "'"            'チェックキー

                    ' Each text field receives the SQL literal '', an empty string rather than
                    ' NULL.
                    strUpd += ",J100101 =  " & "''"                              '保険者名
                    strUpd += ",J100102 =  " & "''"                              '郵便番号
                    strUpd += ",J100103 =  " & "''"                              '住所
                    strUpd += ",J100104 =  " & "''"                              '電話番号
                    strUpd += ",J100105 =  " & "''"                              '組合名・団体名
                    strUpd += ",J100106 =  " & "''"                              '郵便番号
                    strUpd += ",J100107 =  " & "''"                              '住所
                    strUpd += ",J100108 =  " & "''"                              '電話番号
                    strUpd += ",J100109 =  " & "''"                              '問合せ担当（所属）
                    strUpd += ",J100201 =  " & "''"                              '氏名
                    strUpd += ",J100202 =  " & "''"                              '職名
                    strUpd += ",J100203 =  " & "''"                              '郵便番号
                    strUpd += ",J100204 =  " & "''"                              '住所
                    strUpd += ",J100205 =  " & "''"                              '電話番号
                    strUpd += ",J100206 =  " & "''"                              '問合せ担当（氏名）
                    strUpd += ",J100207 =  " & "''"                              '問合せ担当（電話）
                    strUpd += ",J100208 =  " & "''"                              'Email
                    strUpd += ",J100209 =  " & "''"                              '（予備）
                    strUpd += ",J100301 =  " & "''"                              '組合名
                    strUpd += ",J100302 =  " & "''"                              '郵便番号
                    strUpd += ",J100303 =  " & "''"                              '住所
                    strUpd += ",J100304 =  " & "''"                              '電話番号
                    strUpd += ",J100305 =  " & "''"                              '被保険者数
                    strUpd += ",J100306 =  " & "''"                              '組合設立年月日
                    strUpd += ",J100307 =  " & "''"                              '健診経費肩代わり年月日
                    strUpd += ",J100308 =  " & "''"
                    strUpd += ",J100309 =  " & "''"
                    strUpd += ",J100401 =  " & "''"                              '氏名
                    strUpd += ",J100402 =  " & "''"                              '職名
                    strUpd += ",J100403 =  " & "''"                              '郵便番号
                    strUpd += ",J100404 =  " & "''"                              '住所
                    strUpd += ",J100405 =  " & "''"                              '電話番号
                    strUpd += ",J100406 =  " & "''"                              '問合せ担当（氏名）
                    strUpd += ",J100407 =  " & "''"                              '問合せ担当（電話）
                    strUpd += ",J100408 =  " & "''"                              'Email
                    strUpd += ",J100409 =  " & "''"                              '（予備）

                    ' J104001 to J104009 take '' like the header text fields, unlike the count
                    ' columns that follow.
                    strUpd += ",J104001 =  " & "''"
                    strUpd += ",J104002 =  " & "''"
                    strUpd += ",J104003 =  " & "''"
                    strUpd += ",J104004 =  " & "''"
                    strUpd += ",J104005 =  " & "''"
                    strUpd += ",J104006 =  " & "''"
                    strUpd += ",J104007 =  " & "''"
                    strUpd += ",J104008 =  " & "''"
                    strUpd += ",J104009 =  " & "''"
                    ' Concatenating the Integer 0 produces the text "0", so these columns receive
                    ' the number zero rather than an empty string.
                    strUpd += ",J104101 =  " & 0        '地方個人会員-S
                    strUpd += ",J104102 =  " & 0        '　　　　　　-A
                    strUpd += ",J104103 =  " & 0        '　　　　　　-B1
                    strUpd += ",J104104 =  " & 0        '　　　　　　-B2
                    strUpd += ",J104105 =  " & 0        '　　　　　　-B3
                    strUpd += ",J104106 =  " & 0        '　　　　　　-C1
                    strUpd += ",J104107 =  " & 0        '　　　　　　-C2
                    strUpd += ",J104108 =  " & 0        '　　　　　　-C3
                    strUpd += ",J104109 =  " & 0        '　　　　　　-計
                    ' J104401 to J104409 carry no label in the existing comments but are zeroed
                    ' exactly like the labelled count groups around them.
                    strUpd += ",J104401 =  " & 0
                    strUpd += ",J104402 =  " & 0
                    strUpd += ",J104403 =  " & 0
                    strUpd += ",J104404 =  " & 0
                    strUpd += ",J104405 =  " & 0
                    strUpd += ",J104406 =  " & 0
                    strUpd += ",J104407 =  " & 0
                    strUpd += ",J104408 =  " & 0
                    strUpd += ",J104409 =  " & 0
                    strUpd += ",J104501 =  " & 0        'その他の都道府県加入者-S
                    strUpd += ",J104502 =  " & 0        '　　　　　　　　　　-A
                    strUpd += ",J104503 =  " & 0        '　　　　　　　　　　-B1
                    strUpd += ",J104504 =  " & 0        '　　　　　　　　　　-B2
                    strUpd += ",J104505 =  " & 0        '　　　　　　　　　　-B3
                    strUpd += ",J104506 =  " & 0        '　　　　　　　　　　-C1
                    strUpd += ",J104507 =  " & 0        '　　　　　　　　　　-C2
                    strUpd += ",J104508 =  " & 0        '　　　　　　　　　　-C3
                    strUpd += ",J104509 =  " & 0        '　　　　　　　　　　-計
                    strUpd += ",J134101 =  " & 0        '退職者個人会員（前期）-S
                    strUpd += ",J134102 =  " & 0        '　　　　　　　　　-A関東
                    strUpd += ",J134103 =  " & 0        '　　　　　　　　　-A関東外
                    strUpd += ",J134104 =  " & 0        '　　　　　　　　　-B
                    strUpd += ",J134105 =  " & 0        '　　　　　　　　　-C
                    strUpd += ",J134106 =  " & 0        '　　　　　　　　　-D
                    strUpd += ",J134107 =  " & 0        '　　　　　　　　　-E
                    strUpd += ",J134108 =  " & 0        '　　　　　　　　　-F
                    strUpd += ",J134109 =  " & 0        '　　　　　　　　　-計
                    strUpd += ",J134501 =  " & 0        '退職者の配偶者会員（前期）-S
                    strUpd += ",J134502 =  " & 0        '　　　　　　　　　　　　-A関東
                    strUpd += ",J134503 =  " & 0        '　　　　　　　　　　　　-A関東外
                    strUpd += ",J134504 =  " & 0        '　　　　　　　　　　　　-B
                    strUpd += ",J134505 =  " & 0        '　　　　　　　　　　　　-C
                    strUpd += ",J134506 =  " & 0        '　　　　　　　　　　　　-D
                    strUpd += ",J134507 =  " & 0        '　　　　　　　　　　　　-E
                    strUpd += ",J134508 =  " & 0        '　　　　　　　　　　　　-F
                    strUpd += ",J134509 =  " & 0        '　　　　　　　　　　　　-計
                    strUpd += ",J164101 =  " & 0        '退職者個人会員（後期）-S
                    strUpd += ",J164102 =  " & 0        '　　　　　　　　　-A関東
                    strUpd += ",J164103 =  " & 0        '　　　　　　　　　-A関東外
                    strUpd += ",J164104 =  " & 0        '　　　　　　　　　-B
                    strUpd += ",J164105 =  " & 0        '　　　　　　　　　-C
                    strUpd += ",J164106 =  " & 0        '　　　　　　　　　-D
                    strUpd += ",J164107 =  " & 0        '　　　　　　　　　-E
                    strUpd += ",J164108 =  " & 0        '　　　　　　　　　-F
                    strUpd += ",J164109 =  " & 0        '　　　　　　　　　-計
                    strUpd += ",J164501 =  " & 0        '退職者の配偶者会員（後期）-S
                    strUpd += ",J164502 =  " & 0        '　　　　　　　　　　　　-A関東
                    strUpd += ",J164503 =  " & 0        '　　　　　　　　　　　　-A関東外
                    strUpd += ",J164504 =  " & 0        '　　　　　　　　　　　　-B
                    strUpd += ",J164505 =  " & 0        '　　　　　　　　　　　　-C
                    strUpd += ",J164506 =  " & 0        '　　　　　　　　　　　　-D
                    strUpd += ",J164507 =  " & 0        '　　　　　　　　　　　　-E
                    strUpd += ",J164508 =  " & 0        '　　　　　　　　　　　　-F
                    strUpd += ",J164509 =  " & 0        '　　　　　　　　　　　　-計
                    ' The PKSEQ from the current row limits the UPDATE to that one row; a row with
                    ' PKSEQ 42 ends the statement with " where PKSEQ = 42;". Without this clause
                    ' the statement would overwrite every row of the table.
                    strUpd += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' Each statement is run as soon as it is built, so if a later row's update
                    ' throws, the updates for the rows before it have already been sent.
                    db.ExecuteSql(strUpd)

                Loop

            End If


            ' Reached only when the select and every update finished without an exception.
            blnOK = True
        Catch ex As Exception
            ' Prefixes the method name to the original message and keeps the original exception as
            ' the inner exception, so the caller sees which reset failed and can still reach the
            ' underlying error.
            Throw New Exception("J060112更12 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure; the Nothing test covers the case where ExecuteSql2
            ' threw before dr was assigned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try
        ' Always True at this point, because every failure leaves through the rethrow in the Catch
        ' block.
        Return blnOK
    End Function

End Class
