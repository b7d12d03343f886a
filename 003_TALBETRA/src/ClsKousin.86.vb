' Resets the accumulated figures of the JISY07012 rows selected for the current year and
' prefecture (TCD), restricted to DIV 14 and HCD 300 to 887. The insurer (HCD) filter depends on
' gikbn1: with 0 only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches, and with 1 every HCD whose 保険者マスタ
' row has SEL = 1 matches. For each selected row the method builds one UPDATE keyed by PKSEQ. That
' UPDATE writes NENDO, TCD, HCD, DIV and CHKKEY back with their read values, sets the listed
' string J columns to '' and sets the numeric J columns to 0. The reader from db.ExecuteSql2 is
' still open while each UPDATE runs through db.ExecuteSql, and any failure is rethrown with the
' method name prefixed.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' JISY07012の対象データの集計項目を初期化する
    ''' </summary>
    Public Function J060124更CL2(ByVal gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before something threw.
        Dim rs As OdbcDataReader = Nothing
        ' Holds the SELECT first and is then overwritten with a fresh UPDATE for every row;
        ' reusing it is fine because the SELECT has already been executed by the time the loop
        ' starts.
        Dim sSQL As String = Nothing
        ' Only set to True after the loop completes, and the Catch always rethrows, so the
        ' function either returns True or throws; False is never returned.
        Dim ret As Boolean = False

        ''''''''''''''''''''''''''''''''
        'データを取得
        ''''''''''''''''''''''''''''''''
        sSQL = "select "
        ' PKSEQ is read only to build the WHERE clause that targets each row in its own UPDATE.
        sSQL += " tb1.PKSEQ as tb1_PKSEQ"       '数値
        ' NENDO, TCD, HCD, DIV and CHKKEY are read so the UPDATE can write the same values back;
        ' they are the only selected columns whose values reach the UPDATE besides PKSEQ.
        sSQL += ",tb1.NENDO as tb1_NENDO"       '文字列
        sSQL += ",tb1.TUKI as tb1_TUKI"         '数値
        sSQL += ",tb1.TCD as tb1_TCD"           '数値
        sSQL += ",tb1.HCD as tb1_HCD"           '数値
        sSQL += ",tb1.DIV as tb1_DIV"           '数値
        sSQL += ",tb1.CHKKEY as tb1_CHKKEY"     '文字列
        ' String-typed J columns come in groups of seven with suffixes 01 to 07, for example
        ' J300101 to J300107. The groups J3001, J3002, J3003, J3004 and J3040 here are the same
        ' ones the UPDATE sets to ''.
        sSQL += ",tb1.J300101 as tb1_J300101"   '文字列
        sSQL += ",tb1.J300102 as tb1_J300102"   '文字列
        sSQL += ",tb1.J300103 as tb1_J300103"   '文字列
        sSQL += ",tb1.J300104 as tb1_J300104"   '文字列
        sSQL += ",tb1.J300105 as tb1_J300105"   '文字列
        sSQL += ",tb1.J300106 as tb1_J300106"   '文字列
        sSQL += ",tb1.J300107 as tb1_J300107"   '文字列
        sSQL += ",tb1.J300201 as tb1_J300201"   '文字列
        sSQL += ",tb1.J300202 as tb1_J300202"   '文字列
        sSQL += ",tb1.J300203 as tb1_J300203"   '文字列
        sSQL += ",tb1.J300204 as tb1_J300204"   '文字列
        sSQL += ",tb1.J300205 as tb1_J300205"   '文字列
        sSQL += ",tb1.J300206 as tb1_J300206"   '文字列
        sSQL += ",tb1.J300207 as tb1_J300207"   '文字列
        sSQL += ",tb1.J300301 as tb1_J300301"   '文字列
        sSQL += ",tb1.J300302 as tb1_J300302"   '文字列
        sSQL += ",tb1.J300303 as tb1_J300303"   '文字列
        sSQL += ",tb1.J300304 as tb1_J300304"   '文字列
        sSQL += ",tb1.J300305 as tb1_J300305"   '文字列
        sSQL += ",tb1.J300306 as tb1_J300306"   '文字列
        sSQL += ",tb1.J300307 as tb1_J300307"   '文字列
        sSQL += ",tb1.J300401 as tb1_J300401"   '文字列
        sSQL += ",tb1.J300402 as tb1_J300402"   '文字列
        sSQL += ",tb1.J300403 as tb1_J300403"   '文字列
        sSQL += ",tb1.J300404 as tb1_J300404"   '文字列
        sSQL += ",tb1.J300405 as tb1_J300405"   '文字列
        sSQL += ",tb1.J300406 as tb1_J300406"   '文字列
        sSQL += ",tb1.J300407 as tb1_J300407"   '文字列
        sSQL += ",tb1.J304001 as tb1_J304001"   '文字列
        sSQL += ",tb1.J304002 as tb1_J304002"   '文字列
        sSQL += ",tb1.J304003 as tb1_J304003"   '文字列
        sSQL += ",tb1.J304004 as tb1_J304004"   '文字列
        sSQL += ",tb1.J304005 as tb1_J304005"   '文字列
        sSQL += ",tb1.J304006 as tb1_J304006"   '文字列
        sSQL += ",tb1.J304007 as tb1_J304007"   '文字列
        ' Numeric groups J3041, J3044, J3045, J3341, J3345, J3641 and J3645, seven columns each,
        ' match the columns the UPDATE sets to 0.
        sSQL += ",tb1.J304101 as tb1_J304101"   '数値
        sSQL += ",tb1.J304102 as tb1_J304102"   '数値
        sSQL += ",tb1.J304103 as tb1_J304103"   '数値
        sSQL += ",tb1.J304104 as tb1_J304104"   '数値
        sSQL += ",tb1.J304105 as tb1_J304105"   '数値
        sSQL += ",tb1.J304106 as tb1_J304106"   '数値
        sSQL += ",tb1.J304107 as tb1_J304107"   '数値
        sSQL += ",tb1.J304401 as tb1_J304401"   '数値
        sSQL += ",tb1.J304402 as tb1_J304402"   '数値
        sSQL += ",tb1.J304403 as tb1_J304403"   '数値
        sSQL += ",tb1.J304404 as tb1_J304404"   '数値
        sSQL += ",tb1.J304405 as tb1_J304405"   '数値
        sSQL += ",tb1.J304406 as tb1_J304406"   '数値
        sSQL += ",tb1.J304407 as tb1_J304407"   '数値
        sSQL += ",tb1.J304501 as tb1_J304501"   '数値
        sSQL += ",tb1.J304502 as tb1_J304502"   '数値
        sSQL += ",tb1.J304503 as tb1_J304503"   '数値
        sSQL += ",tb1.J304504 as tb1_J304504"   '数値
        sSQL += ",tb1.J304505 as tb1_J304505"   '数値
        sSQL += ",tb1.J304506 as tb1_J304506"   '数値
        sSQL += ",tb1.J304507 as tb1_J304507"   '数値
        sSQL += ",tb1.J334101 as tb1_J334101"   '数値
        sSQL += ",tb1.J334102 as tb1_J334102"   '数値
        sSQL += ",tb1.J334103 as tb1_J334103"   '数値
        sSQL += ",tb1.J334104 as tb1_J334104"   '数値
        sSQL += ",tb1.J334105 as tb1_J334105"   '数値
        sSQL += ",tb1.J334106 as tb1_J334106"   '数値
        sSQL += ",tb1.J334107 as tb1_J334107"   '数値
        sSQL += ",tb1.J334501 as tb1_J334501"   '数値
        sSQL += ",tb1.J334502 as tb1_J334502"   '数値
        sSQL += ",tb1.J334503 as tb1_J334503"   '数値
        sSQL += ",tb1.J334504 as tb1_J334504"   '数値
        sSQL += ",tb1.J334505 as tb1_J334505"   '数値
        sSQL += ",tb1.J334506 as tb1_J334506"   '数値
        sSQL += ",tb1.J334507 as tb1_J334507"   '数値
        sSQL += ",tb1.J364101 as tb1_J364101"   '数値
        sSQL += ",tb1.J364102 as tb1_J364102"   '数値
        sSQL += ",tb1.J364103 as tb1_J364103"   '数値
        sSQL += ",tb1.J364104 as tb1_J364104"   '数値
        sSQL += ",tb1.J364105 as tb1_J364105"   '数値
        sSQL += ",tb1.J364106 as tb1_J364106"   '数値
        sSQL += ",tb1.J364107 as tb1_J364107"   '数値
        sSQL += ",tb1.J364501 as tb1_J364501"   '数値
        sSQL += ",tb1.J364502 as tb1_J364502"   '数値
        sSQL += ",tb1.J364503 as tb1_J364503"   '数値
        sSQL += ",tb1.J364504 as tb1_J364504"   '数値
        sSQL += ",tb1.J364505 as tb1_J364505"   '数値
        sSQL += ",tb1.J364506 as tb1_J364506"   '数値
        sSQL += ",tb1.J364507 as tb1_J364507"   '数値
        ' The J4 columns mirror the J3 columns one for one, with 4 in place of 3 in the third
        ' character. For example, J300101 pairs with J400101 and J364507 pairs with J464507, and
        ' each keeps the same string or numeric kind.
        sSQL += ",tb1.J400101 as tb1_J400101"   '文字列
        sSQL += ",tb1.J400102 as tb1_J400102"   '文字列
        sSQL += ",tb1.J400103 as tb1_J400103"   '文字列
        sSQL += ",tb1.J400104 as tb1_J400104"   '文字列
        sSQL += ",tb1.J400105 as tb1_J400105"   '文字列
        sSQL += ",tb1.J400106 as tb1_J400106"   '文字列
        sSQL += ",tb1.J400107 as tb1_J400107"   '文字列
        sSQL += ",tb1.J400201 as tb1_J400201"   '文字列
        sSQL += ",tb1.J400202 as tb1_J400202"   '文字列
        sSQL += ",tb1.J400203 as tb1_J400203"   '文字列
        sSQL += ",tb1.J400204 as tb1_J400204"   '文字列
        sSQL += ",tb1.J400205 as tb1_J400205"   '文字列
        sSQL += ",tb1.J400206 as tb1_J400206"   '文字列
        sSQL += ",tb1.J400207 as tb1_J400207"   '文字列
        sSQL += ",tb1.J400301 as tb1_J400301"   '文字列
        sSQL += ",tb1.J400302 as tb1_J400302"   '文字列
        sSQL += ",tb1.J400303 as tb1_J400303"   '文字列
        sSQL += ",tb1.J400304 as tb1_J400304"   '文字列
        sSQL += ",tb1.J400305 as tb1_J400305"   '文字列
        sSQL += ",tb1.J400306 as tb1_J400306"   '文字列
        sSQL += ",tb1.J400307 as tb1_J400307"   '文字列
        sSQL += ",tb1.J400401 as tb1_J400401"   '文字列
        sSQL += ",tb1.J400402 as tb1_J400402"   '文字列
        sSQL += ",tb1.J400403 as tb1_J400403"   '文字列
        sSQL += ",tb1.J400404 as tb1_J400404"   '文字列
        sSQL += ",tb1.J400405 as tb1_J400405"   '文字列
        sSQL += ",tb1.J400406 as tb1_J400406"   '文字列
        sSQL += ",tb1.J400407 as tb1_J400407"   '文字列
        sSQL += ",tb1.J404001 as tb1_J404001"   '文字列
        sSQL += ",tb1.J404002 as tb1_J404002"   '文字列
        sSQL += ",tb1.J404003 as tb1_J404003"   '文字列
        sSQL += ",tb1.J404004 as tb1_J404004"   '文字列
        sSQL += ",tb1.J404005 as tb1_J404005"   '文字列
        sSQL += ",tb1.J404006 as tb1_J404006"   '文字列
        sSQL += ",tb1.J404007 as tb1_J404007"   '文字列
        sSQL += ",tb1.J404101 as tb1_J404101"   '数値
        sSQL += ",tb1.J404102 as tb1_J404102"   '数値
        sSQL += ",tb1.J404103 as tb1_J404103"   '数値
        sSQL += ",tb1.J404104 as tb1_J404104"   '数値
        sSQL += ",tb1.J404105 as tb1_J404105"   '数値
        sSQL += ",tb1.J404106 as tb1_J404106"   '数値
        sSQL += ",tb1.J404107 as tb1_J404107"   '数値
        sSQL += ",tb1.J404401 as tb1_J404401"   '数値
        sSQL += ",tb1.J404402 as tb1_J404402"   '数値
        sSQL += ",tb1.J404403 as tb1_J404403"   '数値
        sSQL += ",tb1.J404404 as tb1_J404404"   '数値
        sSQL += ",tb1.J404405 as tb1_J404405"   '数値
        sSQL += ",tb1.J404406 as tb1_J404406"   '数値
        sSQL += ",tb1.J404407 as tb1_J404407"   '数値
        sSQL += ",tb1.J404501 as tb1_J404501"   '数値
        sSQL += ",tb1.J404502 as tb1_J404502"   '数値
        sSQL += ",tb1.J404503 as tb1_J404503"   '数値
        sSQL += ",tb1.J404504 as tb1_J404504"   '数値
        sSQL += ",tb1.J404505 as tb1_J404505"   '数値
        sSQL += ",tb1.J404506 as tb1_J404506"   '数値
        sSQL += ",tb1.J404507 as tb1_J404507"   '数値
        sSQL += ",tb1.J434101 as tb1_J434101"   '数値
        sSQL += ",tb1.J434102 as tb1_J434102"   '数値
        sSQL += ",tb1.J434103 as tb1_J434103"   '数値
        sSQL += ",tb1.J434104 as tb1_J434104"   '数値
        sSQL += ",tb1.J434105 as tb1_J434105"   '数値
        sSQL += ",tb1.J434106 as tb1_J434106"   '数値
        sSQL += ",tb1.J434107 as tb1_J434107"   '数値
        sSQL += ",tb1.J434501 as tb1_J434501"   '数値
        sSQL += ",tb1.J434502 as tb1_J434502"   '数値
        sSQL += ",tb1.J434503 as tb1_J434503"   '数値
        sSQL += ",tb1.J434504 as tb1_J434504"   '数値
        sSQL += ",tb1.J434505 as tb1_J434505"   '数値
        sSQL += ",tb1.J434506 as tb1_J434506"   '数値
        sSQL += ",tb1.J434507 as tb1_J434507"   '数値
        sSQL += ",tb1.J464101 as tb1_J464101"   '数値
        sSQL += ",tb1.J464102 as tb1_J464102"   '数値
        sSQL += ",tb1.J464103 as tb1_J464103"   '数値
        sSQL += ",tb1.J464104 as tb1_J464104"   '数値
        sSQL += ",tb1.J464105 as tb1_J464105"   '数値
        sSQL += ",tb1.J464106 as tb1_J464106"   '数値
        sSQL += ",tb1.J464107 as tb1_J464107"   '数値
        sSQL += ",tb1.J464501 as tb1_J464501"   '数値
        sSQL += ",tb1.J464502 as tb1_J464502"   '数値
        sSQL += ",tb1.J464503 as tb1_J464503"   '数値
        sSQL += ",tb1.J464504 as tb1_J464504"   '数値
        sSQL += ",tb1.J464505 as tb1_J464505"   '数値
        sSQL += ",tb1.J464506 as tb1_J464506"   '数値
        sSQL += ",tb1.J464507 as tb1_J464507"   '数値
        ' The alias tb1 is required because the correlated subquery in the HCD filter refers to
        ' tb1.TCD and tb1.HCD of the outer row.
        sSQL += " from JISY07012 as tb1"
        ' NENDO is compared as a quoted string literal built from gﾈﾝﾄﾞ.
        sSQL += "  " + "where tb1.NENDO = " + " '" + gﾈﾝﾄﾞ + "'"
        ' TCD is compared as an unquoted number built from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString.
        sSQL += " " + " and " + " tb1.TCD = " + " " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is pasted in as a literal, so the database sees 0 = 0 or 1 = 1 and only one
        ' branch of the OR can hold. With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 305, the text reads
        ' ((tb1.HCD = 305 and 0 = 0) or ((select SEL ...) = 1 and 0= 1)), which keeps only HCD
        ' 305. With gikbn1 = 1, rows are kept when the 保険者マスタ row for the same TCD and HCD has SEL
        ' = 1. A missing master row gives a NULL comparison, and that row is dropped. Any other
        ' gikbn1, such as 2, matches nothing.
        sSQL += " " + " and " + " " + "((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + "  and " +
                                      "  " + gikbn1.ToString + " = 0) or ( " +
                                          "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " +
                                          " " + gikbn1.ToString + "= 1))"
        ' BETWEEN is inclusive, so HCD 300 and 887 both qualify. In the gikbn1 = 0 case, a
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside this range selects no rows.
        sSQL += " " + " and " + " tb1.HCD between 300 and 887"
        ' Only rows with DIV 14 are selected, and the UPDATE writes that same DIV value back.
        sSQL += " " + " and " + " tb1.DIV = " & "14" & " "

        ' One Try covers both the SELECT and every per-row UPDATE. A failure partway through
        ' leaves rows that were already updated as they are, and the remaining rows are not
        ' processed.
        Try

            'SQL実行
            rs = db.ExecuteSql2(sSQL)

            'データが取得できた場合
            If rs.HasRows = True Then

                ''''''''''''''''''''''''''''''''
                'データ更新
                ''''''''''''''''''''''''''''''''
                While rs.Read()

                    'JISY07012の更新文
                    sSQL = "UPDATE JISY07012 SET "
                    ' The stored value is written back with every single quote doubled, so a quote
                    ' inside the value stays inside the SQL literal. For example, ab'c becomes
                    ' 'ab''c'.
                    sSQL += " NENDO =  " & "'" & rs("tb1_NENDO").ToString().Replace("'", "''") & "'"   '文字列
                    ' TCD, HCD and DIV are concatenated unquoted, exactly as read. With Option
                    ' Strict Off, & converts the reader field to text without an explicit cast.
                    sSQL += ",TCD =  " & "" & rs("tb1_TCD") & ""             '数値
                    sSQL += ",HCD =  " & "" & rs("tb1_HCD") & ""             '数値
                    sSQL += ",DIV =  " & "" & rs("tb1_DIV") & ""             '数値
                    ' CHKKEY gets the same quote doubling as NENDO, because it is also written
                    ' back as a string literal.
                    sSQL += ",CHKKEY =  " & "'" & rs("tb1_CHKKEY").ToString().Replace("'", "''") & "'"     '文字列
                    ' In VB, "''" is two single-quote characters, which SQL reads as an empty
                    ' string. Each string J column in this run is therefore set to empty rather
                    ' than NULL.
                    sSQL += ",J300101 =  " & "''"             '文字列
                    sSQL += ",J300102 =  " & "''"             '文字列
                    sSQL += ",J300103 =  " & "''"             '文字列
                    sSQL += ",J300104 =  " & "''"             '文字列
                    sSQL += ",J300105 =  " & "''"             '文字列
                    sSQL += ",J300106 =  " & "''"             '文字列
                    sSQL += ",J300107 =  " & "''"             '文字列
                    sSQL += ",J300201 =  " & "''"             '文字列
                    sSQL += ",J300202 =  " & "''"             '文字列
                    sSQL += ",J300203 =  " & "''"             '文字列
                    sSQL += ",J300204 =  " & "''"             '文字列
                    sSQL += ",J300205 =  " & "''"             '文字列
                    sSQL += ",J300206 =  " & "''"             '文字列
                    sSQL += ",J300207 =  " & "''"             '文字列
                    sSQL += ",J300301 =  " & "''"             '文字列
                    sSQL += ",J300302 =  " & "''"             '文字列
                    sSQL += ",J300303 =  " & "''"             '文字列
                    sSQL += ",J300304 =  " & "''"             '文字列
                    sSQL += ",J300305 =  " & "''"             '文字列
                    sSQL += ",J300306 =  " & "''"             '文字列
                    sSQL += ",J300307 =  " & "''"             '文字列
                    ' The J3004 and J3040 string groups are cleared the same way as J3001 to
                    ' J3003, bringing the J3 string columns to 35.
                    sSQL += ",J300401 =  " & "''" '文字列
                    sSQL += ",J300402 =  " & "''" '文字列
                    sSQL += ",J300403 =  " & "''" '文字列
                    sSQL += ",J300404 =  " & "''" '文字列
                    sSQL += ",J300405 =  " & "''" '文字列
                    sSQL += ",J300406 =  " & "''" '文字列
                    sSQL += ",J300407 =  " & "''" '文字列
                    sSQL += ",J304001 =  " & "''" '文字列
                    sSQL += ",J304002 =  " & "''" '文字列
                    sSQL += ",J304003 =  " & "''" '文字列
                    sSQL += ",J304004 =  " & "''" '文字列
                    sSQL += ",J304005 =  " & "''" '文字列
                    sSQL += ",J304006 =  " & "''" '文字列
                    sSQL += ",J304007 =  " & "''" '文字列
                    ' "" & 0 & "" evaluates to the text 0, so each numeric J column is assigned
                    ' the number zero.
                    sSQL += ",J304101 =  " & "" & 0 & "" '数値
                    sSQL += ",J304102 =  " & "" & 0 & "" '数値
                    sSQL += ",J304103 =  " & "" & 0 & "" '数値
                    sSQL += ",J304104 =  " & "" & 0 & "" '数値
                    sSQL += ",J304105 =  " & "" & 0 & "" '数値
                    sSQL += ",J304106 =  " & "" & 0 & "" '数値
                    sSQL += ",J304107 =  " & "" & 0 & "" '数値
                    sSQL += ",J304401 =  " & "" & 0 & "" '数値
                    sSQL += ",J304402 =  " & "" & 0 & "" '数値
                    sSQL += ",J304403 =  " & "" & 0 & "" '数値
                    sSQL += ",J304404 =  " & "" & 0 & "" '数値
                    sSQL += ",J304405 =  " & "" & 0 & "" '数値
                    sSQL += ",J304406 =  " & "" & 0 & "" '数値
                    sSQL += ",J304407 =  " & "" & 0 & "" '数値
                    sSQL += ",J304501 =  " & "" & 0 & "" '数値
                    sSQL += ",J304502 =  " & "" & 0 & "" '数値
                    sSQL += ",J304503 =  " & "" & 0 & "" '数値
                    sSQL += ",J304504 =  " & "" & 0 & "" '数値
                    sSQL += ",J304505 =  " & "" & 0 & "" '数値
                    sSQL += ",J304506 =  " & "" & 0 & "" '数値
                    sSQL += ",J304507 =  " & "" & 0 & "" '数値
                    ' The J334 and J364 groups, 01 to 07 and 41/45 variants, are zeroed like J304.
                    ' That makes 49 numeric J3 columns set to 0, matching the numeric J3 columns
                    ' in the SELECT.
                    sSQL += ",J334101 =  " & "" & 0 & "" '数値
                    sSQL += ",J334102 =  " & "" & 0 & "" '数値
                    sSQL += ",J334103 =  " & "" & 0 & "" '数値
                    sSQL += ",J334104 =  " & "" & 0 & "" '数値
                    sSQL += ",J334105 =  " & "" & 0 & "" '数値
                    sSQL += ",J334106 =  " & "" & 0 & "" '数値
                    sSQL += ",J334107 =  " & "" & 0 & "" '数値
                    sSQL += ",J334501 =  " & "" & 0 & "" '数値
                    sSQL += ",J334502 =  " & "" & 0 & "" '数値
                    sSQL += ",J334503 =  " & "" & 0 & "" '数値
                    sSQL += ",J334504 =  " & "" & 0 & "" '数値
                    sSQL += ",J334505 =  " & "" & 0 & "" '数値
                    sSQL += ",J334506 =  " & "" & 0 & "" '数値
                    sSQL += ",J334507 =  " & "" & 0 & "" '数値
                    sSQL += ",J364101 =  " & "" & 0 & "" '数値
                    sSQL += ",J364102 =  " & "" & 0 & "" '数値
                    sSQL += ",J364103 =  " & "" & 0 & "" '数値
                    sSQL += ",J364104 =  " & "" & 0 & "" '数値
                    sSQL += ",J364105 =  " & "" & 0 & "" '数値
                    sSQL += ",J364106 =  " & "" & 0 & "" '数値
                    sSQL += ",J364107 =  " & "" & 0 & "" '数値
                    sSQL += ",J364501 =  " & "" & 0 & "" '数値
                    sSQL += ",J364502 =  " & "" & 0 & "" '数値
                    sSQL += ",J364503 =  " & "" & 0 & "" '数値
                    sSQL += ",J364504 =  " & "" & 0 & "" '数値
                    sSQL += ",J364505 =  " & "" & 0 & "" '数値
                    sSQL += ",J364506 =  " & "" & 0 & "" '数値
                    sSQL += ",J364507 =  " & "" & 0 & "" '数値
                    ' The J4 string groups are cleared to '' in the same order and count as the J3
                    ' string groups above.
                    sSQL += ",J400101 =  " & "''"             '文字列
                    sSQL += ",J400102 =  " & "''"             '文字列
                    sSQL += ",J400103 =  " & "''"             '文字列
                    sSQL += ",J400104 =  " & "''"             '文字列
                    sSQL += ",J400105 =  " & "''"             '文字列
                    sSQL += ",J400106 =  " & "''"             '文字列
                    sSQL += ",J400107 =  " & "''"             '文字列
                    sSQL += ",J400201 =  " & "''"             '文字列
                    sSQL += ",J400202 =  " & "''"             '文字列
                    sSQL += ",J400203 =  " & "''"             '文字列
                    sSQL += ",J400204 =  " & "''"             '文字列
                    sSQL += ",J400205 =  " & "''"             '文字列
                    sSQL += ",J400206 =  " & "''"             '文字列
                    sSQL += ",J400207 =  " & "''"             '文字列
                    sSQL += ",J400301 =  " & "''"             '文字列
                    sSQL += ",J400302 =  " & "''"             '文字列
                    sSQL += ",J400303 =  " & "''"             '文字列
                    sSQL += ",J400304 =  " & "''"             '文字列
                    sSQL += ",J400305 =  " & "''"             '文字列
                    sSQL += ",J400306 =  " & "''"             '文字列
                    sSQL += ",J400307 =  " & "''"             '文字列
                    sSQL += ",J400401 =  " & "''" '文字列
                    sSQL += ",J400402 =  " & "''" '文字列
                    sSQL += ",J400403 =  " & "''" '文字列
                    sSQL += ",J400404 =  " & "''" '文字列
                    sSQL += ",J400405 =  " & "''" '文字列
                    sSQL += ",J400406 =  " & "''" '文字列
                    sSQL += ",J400407 =  " & "''" '文字列
                    sSQL += ",J404001 =  " & "''" '文字列
                    sSQL += ",J404002 =  " & "''" '文字列
                    sSQL += ",J404003 =  " & "''" '文字列
                    sSQL += ",J404004 =  " & "''" '文字列
                    sSQL += ",J404005 =  " & "''" '文字列
                    sSQL += ",J404006 =  " & "''" '文字列
                    sSQL += ",J404007 =  " & "''" '文字列
                    ' The J4 numeric groups are zeroed exactly as their J3 counterparts, so no
                    ' selected J column is left holding its previous value.
                    sSQL += ",J404101 =  " & "" & 0 & "" '数値
                    sSQL += ",J404102 =  " & "" & 0 & "" '数値
                    sSQL += ",J404103 =  " & "" & 0 & "" '数値
                    sSQL += ",J404104 =  " & "" & 0 & "" '数値
                    sSQL += ",J404105 =  " & "" & 0 & "" '数値
                    sSQL += ",J404106 =  " & "" & 0 & "" '数値
                    sSQL += ",J404107 =  " & "" & 0 & "" '数値
                    sSQL += ",J404401 =  " & "" & 0 & "" '数値
                    sSQL += ",J404402 =  " & "" & 0 & "" '数値
                    sSQL += ",J404403 =  " & "" & 0 & "" '数値
                    sSQL += ",J404404 =  " & "" & 0 & "" '数値
                    sSQL += ",J404405 =  " & "" & 0 & "" '数値
                    sSQL += ",J404406 =  " & "" & 0 & "" '数値
                    sSQL += ",J404407 =  " & "" & 0 & "" '数値
                    sSQL += ",J404501 =  " & "" & 0 & "" '数値
                    sSQL += ",J404502 =  " & "" & 0 & "" '数値
                    sSQL += ",J404503 =  " & "" & 0 & "" '数値
                    sSQL += ",J404504 =  " & "" & 0 & "" '数値
                    sSQL += ",J404505 =  " & "" & 0 & "" '数値
                    sSQL += ",J404506 =  " & "" & 0 & "" '数値
                    sSQL += ",J404507 =  " & "" & 0 & "" '数値
                    sSQL += ",J434101 =  " & "" & 0 & "" '数値
                    sSQL += ",J434102 =  " & "" & 0 & "" '数値
                    sSQL += ",J434103 =  " & "" & 0 & "" '数値
                    sSQL += ",J434104 =  " & "" & 0 & "" '数値
                    sSQL += ",J434105 =  " & "" & 0 & "" '数値
                    sSQL += ",J434106 =  " & "" & 0 & "" '数値
                    sSQL += ",J434107 =  " & "" & 0 & "" '数値
                    sSQL += ",J434501 =  " & "" & 0 & "" '数値
                    sSQL += ",J434502 =  " & "" & 0 & "" '数値
                    sSQL += ",J434503 =  " & "" & 0 & "" '数値
                    sSQL += ",J434504 =  " & "" & 0 & "" '数値
                    sSQL += ",J434505 =  " & "" & 0 & "" '数値
                    sSQL += ",J434506 =  " & "" & 0 & "" '数値
                    sSQL += ",J434507 =  " & "" & 0 & "" '数値
                    sSQL += ",J464101 =  " & "" & 0 & "" '数値
                    sSQL += ",J464102 =  " & "" & 0 & "" '数値
                    sSQL += ",J464103 =  " & "" & 0 & "" '数値
                    sSQL += ",J464104 =  " & "" & 0 & "" '数値
                    sSQL += ",J464105 =  " & "" & 0 & "" '数値
                    sSQL += ",J464106 =  " & "" & 0 & "" '数値
                    sSQL += ",J464107 =  " & "" & 0 & "" '数値
                    sSQL += ",J464501 =  " & "" & 0 & "" '数値
                    sSQL += ",J464502 =  " & "" & 0 & "" '数値
                    sSQL += ",J464503 =  " & "" & 0 & "" '数値
                    sSQL += ",J464504 =  " & "" & 0 & "" '数値
                    sSQL += ",J464505 =  " & "" & 0 & "" '数値
                    sSQL += ",J464506 =  " & "" & 0 & "" '数値
                    sSQL += ",J464507 =  " & "" & 0 & "" '数値
                    ' PKSEQ picks the single row that was just read, so each row read produces
                    ' exactly one UPDATE statement and one ExecuteSql call. The value is appended
                    ' unquoted as a number.
                    sSQL += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    'SQL実行
                    db.ExecuteSql(sSQL)

                End While

            End If

            ' This is also reached when HasRows is False, so an empty selection counts as success
            ' with nothing updated.
            ret = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so callers see a failure as an exception rather than as a False
            ' return.
            Throw New Exception("J060124更CL2 " & ex.Message, ex)
        Finally
            ' The Nothing check covers the case where ExecuteSql2 threw before rs was assigned.
            If rs IsNot Nothing Then
                ' The reader is disposed on both the success and the failure path, after all
                ' UPDATEs have been issued while it was open.
                rs.Dispose()
            End If
        End Try

        ' Only reached on the success path, so the value returned here is always True.
        Return ret

    End Function

End Class
