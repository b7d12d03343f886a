' Recomputes GETUA0 rows in place for one month and prefecture code. A select builds the row set,
' and each row read is written straight back by its PKSEQ. The update zeroes a long fixed list of
' columns, stores three totals summed from the same row's own columns, and rewrites the MSG and
' MOJI text columns with the values just read. The filter depends on gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are declared outside this method and must hold their values before the call.
' All database work goes through the db object's ExecuteSql2 (read) and ExecuteSql (write).
Imports System.Data.Odbc
Partial Public Class ClsKousing
    ''' <summary>
    ''' gikbn1 decides which rows are touched. A value of 0 limits the run to the single HCD in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. A value of 1 takes every HCD whose 保険者マスタ row has SEL = 1. Any other value
    ''' matches nothing, so the loop is skipped and True is still returned. The result is True
    ''' whenever the method returns at all, because every failure leaves as an exception instead.
    ''' </summary>
    Public Function GA0更7(ByVal gikbn1 As Integer) As Boolean
        Dim dbRd As OdbcDataReader = Nothing
        ' Starts False and is set True only after the whole read-and-update loop has finished.
        Dim RtnPrm As Boolean = False

        '●給付情報テーブルの読込
        Dim sql As String = "select "
        ' Each column gets a tb1_ alias, and the loop reads fields by those alias names, so
        ' renaming an alias here means changing the matching Item lookup below.
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.G0A102 as tb1_G0A102"
        sql &= ",tb1.G0A069 as tb1_G0A069"
        sql &= ",tb1.G0A061 as tb1_G0A061"
        sql &= ",tb1.G0A062 as tb1_G0A062"
        sql &= ",tb1.G0A063 as tb1_G0A063"
        sql &= ",tb1.G0A064 as tb1_G0A064"
        sql &= ",tb1.G0A147 as tb1_G0A147"
        sql &= ",tb1.G0A148 as tb1_G0A148"
        sql &= ",tb1.G0A149 as tb1_G0A149"
        sql &= ",tb1.G0A150 as tb1_G0A150"
        sql &= ",tb1.G0A005 as tb1_G0A005"
        sql &= ",tb1.G0A006 as tb1_G0A006"
        sql &= ",tb1.G0A007 as tb1_G0A007"
        sql &= ",tb1.G0A008 as tb1_G0A008"
        sql &= ",tb1.G0A013 as tb1_G0A013"
        sql &= ",tb1.G0A014 as tb1_G0A014"
        sql &= ",tb1.G0A015 as tb1_G0A015"
        sql &= ",tb1.G0A016 as tb1_G0A016"
        sql &= ",tb1.G0A017 as tb1_G0A017"
        sql &= ",tb1.G0A018 as tb1_G0A018"
        sql &= ",tb1.G0A019 as tb1_G0A019"
        sql &= ",tb1.G0A020 as tb1_G0A020"
        sql &= ",tb1.G0A025 as tb1_G0A025"
        sql &= ",tb1.G0A026 as tb1_G0A026"
        sql &= ",tb1.G0A027 as tb1_G0A027"
        sql &= ",tb1.G0A028 as tb1_G0A028"
        sql &= ",tb1.G0A033 as tb1_G0A033"
        sql &= ",tb1.G0A034 as tb1_G0A034"
        sql &= ",tb1.G0A035 as tb1_G0A035"
        sql &= ",tb1.G0A036 as tb1_G0A036"
        sql &= ",tb1.G0A110 as tb1_G0A110"
        sql &= ",tb1.G0A111 as tb1_G0A111"
        sql &= ",tb1.G0A112 as tb1_G0A112"
        sql &= ",tb1.G0A113 as tb1_G0A113"
        sql &= ",tb1.G0A170 as tb1_G0A170"
        sql &= ",tb1.G0A085 as tb1_G0A085"
        sql &= ",tb1.G0A086 as tb1_G0A086"
        sql &= ",tb1.G0A087 as tb1_G0A087"
        sql &= ",tb1.G0A088 as tb1_G0A088"
        sql &= ",tb1.G0A089 as tb1_G0A089"
        sql &= ",tb1.G0A090 as tb1_G0A090"
        sql &= ",tb1.G0A091 as tb1_G0A091"
        sql &= ",tb1.G0A092 as tb1_G0A092"
        sql &= ",tb1.G0A093 as tb1_G0A093"
        sql &= ",tb1.G0A094 as tb1_G0A094"
        sql &= ",tb1.G0A095 as tb1_G0A095"
        sql &= ",tb1.G0A096 as tb1_G0A096"
        sql &= ",tb1.G0A097 as tb1_G0A097"
        sql &= ",tb1.G0A098 as tb1_G0A098"
        sql &= ",tb1.G0A099 as tb1_G0A099"
        sql &= ",tb1.G0A100 as tb1_G0A100"
        sql &= ",tb1.G0A101 as tb1_G0A101"
        sql &= ",tb1.G0A037 as tb1_G0A037"
        sql &= ",tb1.G0A038 as tb1_G0A038"
        sql &= ",tb1.G0A039 as tb1_G0A039"
        sql &= ",tb1.G0A040 as tb1_G0A040"
        sql &= ",tb1.G0A171 as tb1_G0A171"
        sql &= ",tb1.G0A041 as tb1_G0A041"
        sql &= ",tb1.G0A042 as tb1_G0A042"
        sql &= ",tb1.G0A043 as tb1_G0A043"
        sql &= ",tb1.G0A044 as tb1_G0A044"
        sql &= ",tb1.G0A045 as tb1_G0A045"
        sql &= ",tb1.G0A046 as tb1_G0A046"
        sql &= ",tb1.G0A153 as tb1_G0A153"
        sql &= ",tb1.G0A047 as tb1_G0A047"
        sql &= ",tb1.G0A048 as tb1_G0A048"
        sql &= ",tb1.G0A049 as tb1_G0A049"
        sql &= ",tb1.G0A050 as tb1_G0A050"
        sql &= ",tb1.G0A051 as tb1_G0A051"
        sql &= ",tb1.G0A052 as tb1_G0A052"
        sql &= ",tb1.G0A053 as tb1_G0A053"
        sql &= ",tb1.G0A054 as tb1_G0A054"
        sql &= ",tb1.G0A055 as tb1_G0A055"
        sql &= ",tb1.G0A056 as tb1_G0A056"
        sql &= ",tb1.G0A057 as tb1_G0A057"
        sql &= ",tb1.G0A058 as tb1_G0A058"
        sql &= ",tb1.G0A120 as tb1_G0A120"
        sql &= ",tb1.G0A151 as tb1_G0A151"
        sql &= ",tb1.G0A121 as tb1_G0A121"
        sql &= ",tb1.G0A122 as tb1_G0A122"
        sql &= ",tb1.G0A123 as tb1_G0A123"
        sql &= ",tb1.G0A124 as tb1_G0A124"
        sql &= ",tb1.G0A125 as tb1_G0A125"
        sql &= ",tb1.G0A126 as tb1_G0A126"
        sql &= ",tb1.G0A152 as tb1_G0A152"
        sql &= ",tb1.G0A127 as tb1_G0A127"
        sql &= ",tb1.G0A128 as tb1_G0A128"
        sql &= ",tb1.G0A129 as tb1_G0A129"
        sql &= ",tb1.G0A130 as tb1_G0A130"
        sql &= ",tb1.G0A131 as tb1_G0A131"
        sql &= ",tb1.G0A132 as tb1_G0A132"
        sql &= ",tb1.G0A172 as tb1_G0A172"
        sql &= ",tb1.G0A174 as tb1_G0A174"
        sql &= ",tb1.G0A176 as tb1_G0A176"
        sql &= ",tb1.G0A178 as tb1_G0A178"
        sql &= ",tb1.G0A179 as tb1_G0A179"
        sql &= ",tb1.G0A180 as tb1_G0A180"
        sql &= ",tb1.G0A184 as tb1_G0A184"
        sql &= ",tb1.MSG101 as tb1_MSG101"
        sql &= ",tb1.MSG102 as tb1_MSG102"
        sql &= ",tb1.MSG103 as tb1_MSG103"
        sql &= ",tb1.MSG201 as tb1_MSG201"
        sql &= ",tb1.MSG202 as tb1_MSG202"
        sql &= ",tb1.MSG203 as tb1_MSG203"
        sql &= ",tb1.MOJI01 as tb1_MOJI01"
        sql &= ",tb1.MOJI02 as tb1_MOJI02"
        sql &= ",tb1.MOJI03 as tb1_MOJI03"
        ' GETUA0 is both the source of this select and the target of the per-row UPDATE inside the
        ' loop.
        sql &= " from GETUA0 as tb1"
        ' gﾈﾝｹﾞﾂ is used as both ends of the BETWEEN, so only a TUKI equal to it passes, and then
        ' only if it also clears the fixed lower bound. gikbn1 is pasted in as a literal, so the
        ' database itself evaluates the switch. For example, with gikbn1 = 1 the first branch
        ' becomes "(tb1.HCD = n and 1 = 0)", which is always false, leaving only the 保険者マスタ
        ' subquery branch. HCD is further held to 1 through 887, because 001 is read as a plain
        ' numeric literal.
        sql = sql & "  where tb1.TUKI >= '2026/04/01' and tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "'" &
            " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            " and (" &
            "(tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & gikbn1.ToString & " = 0)" & '●個人
            " or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString & " = 1)" & '●事業主計
            ")" &
            " and tb1.HCD between 001 and 887;"
        Try
            dbRd = db.ExecuteSql2(sql)
            If dbRd.HasRows Then
                Do While (dbRd.Read)
                    ' These Decimal reads convert the field directly, so a NULL in any of these
                    ' columns raises an InvalidCastException, which the Catch below rewraps with
                    ' the method name.
                    Dim tb1_G0A037 As Decimal = dbRd.Item("tb1_G0A037")
                    Dim tb1_G0A038 As Decimal = dbRd.Item("tb1_G0A038")
                    Dim tb1_G0A039 As Decimal = dbRd.Item("tb1_G0A039")
                    Dim tb1_G0A040 As Decimal = dbRd.Item("tb1_G0A040")
                    Dim tb1_G0A171 As Decimal = dbRd.Item("tb1_G0A171")
                    Dim tb1_G0A041 As Decimal = dbRd.Item("tb1_G0A041")
                    Dim tb1_G0A043 As Decimal = dbRd.Item("tb1_G0A043")
                    Dim tb1_G0A044 As Decimal = dbRd.Item("tb1_G0A044")
                    Dim tb1_G0A045 As Decimal = dbRd.Item("tb1_G0A045")
                    Dim tb1_G0A046 As Decimal = dbRd.Item("tb1_G0A046")
                    Dim tb1_G0A153 As Decimal = dbRd.Item("tb1_G0A153")
                    Dim tb1_G0A047 As Decimal = dbRd.Item("tb1_G0A047")
                    Dim tb1_G0A056 As Decimal = dbRd.Item("tb1_G0A056")
                    Dim tb1_G0A057 As Decimal = dbRd.Item("tb1_G0A057")
                    ' Unlike the numbers, the text columns map NULL to an empty string, so writing
                    ' them back below turns a NULL comment into ''.
                    Dim tb1_MSG101 As String = If(IsDBNull(dbRd.Item("tb1_MSG101")), "", dbRd.Item("tb1_MSG101"))
                    Dim tb1_MSG102 As String = If(IsDBNull(dbRd.Item("tb1_MSG102")), "", dbRd.Item("tb1_MSG102"))
                    Dim tb1_MSG103 As String = If(IsDBNull(dbRd.Item("tb1_MSG103")), "", dbRd.Item("tb1_MSG103"))
                    Dim tb1_MSG201 As String = If(IsDBNull(dbRd.Item("tb1_MSG201")), "", dbRd.Item("tb1_MSG201"))
                    Dim tb1_MSG202 As String = If(IsDBNull(dbRd.Item("tb1_MSG202")), "", dbRd.Item("tb1_MSG202"))
                    Dim tb1_MSG203 As String = If(IsDBNull(dbRd.Item("tb1_MSG203")), "", dbRd.Item("tb1_MSG203"))
                    Dim tb1_MOJI01 As String = If(IsDBNull(dbRd.Item("tb1_MOJI01")), "", dbRd.Item("tb1_MOJI01"))
                    Dim tb1_MOJI02 As String = If(IsDBNull(dbRd.Item("tb1_MOJI02")), "", dbRd.Item("tb1_MOJI02"))
                    Dim tb1_MOJI03 As String = If(IsDBNull(dbRd.Item("tb1_MOJI03")), "", dbRd.Item("tb1_MOJI03"))
                    '更新
                    sql = "UPDATE GETUA0 SET "
                    ' Every column set to the literal 0 here is cleared on each matched row,
                    ' whatever its current value; the trailing comments give each column's meaning
                    ' and layout. Columns that are selected but not named in this SET, such as
                    ' G0A008 or G0A170, keep what is stored.
                    sql &= " G0A102 =  " & 0 '４月分	請求㊌	n(5. )	740	-
                    sql &= ",G0A069 =  " & 0 '５月分	請求㊌	n(5. )	810	-
                    sql &= ",G0A061 =  " & 0 '６月分	請求㊌	n(5. )	860	-
                    sql &= ",G0A062 =  " & 0 '７月分	請求㊌	n(5. )	960	-
                    sql &= ",G0A063 =  " & 0 '８月分	請求㊌	n(5. )	110	-
                    sql &= ",G0A064 =  " & 0 '９月分	請求㊌	n(5. )	210	-
                    sql &= ",G0A147 =  " & 0 '10月分	請求㊌	n(5. )	310	-
                    sql &= ",G0A148 =  " & 0 '11月分	請求㊌	n(5. )	410	-
                    sql &= ",G0A149 =  " & 0 '12月分	請求㊌	n(5. )	510	-
                    sql &= ",G0A150 =  " & 0 '１月分	請求㊌	n(5. )	610	-
                    sql &= ",G0A005 =  " & 0 '２月分	請求㊌	n(5. )	710	-
                    sql &= ",G0A006 =  " & 0 '３月分	請求㊌	n(5. )	810	-
                    sql &= ",G0A007 =  " & 0 '小学卒業前分	請求㊌	n(5. )	860	-
                    sql &= ",G0A013 =  " & 0 '中学卒業前分	請求㊌	n(5. )	960	-
                    sql &= ",G0A014 =  " & 0 '高校卒業前分	請求㊌	n(5. )	110	-
                    sql &= ",G0A015 =  " & 0 '高校卒業者(H)	件数	n(7. )	1348	H
                    sql &= ",G0A017 =  " & 0 '高額療養費	請求㊌	n(5. )	1610	-
                    sql &= ",G0A018 =  " & 0 '高額療養費	支給㊌	n(5. )	1710	-
                    sql &= ",G0A019 =  " & 0 '高額療養費	支給決定㊌	n(5. )	1810	-
                    sql &= ",G0A020 =  " & 0 '高額療養費	支払機関負担額	n(7. )	1910	-
                    sql &= ",G0A025 =  " & 0 '高額介護合算療養費	請求㊌	n(5. )	2560	-
                    sql &= ",G0A026 =  " & 0 '高額介護合算療養費	支給㊌	n(5. )	2660	-
                    sql &= ",G0A027 =  " & 0 '高額介護合算療養費	支給決定㊌	n(5. )	2760	-
                    sql &= ",G0A028 =  " & 0 '高額介護合算療養費	支払機関負担額	n(7. )	2860	-
                    sql &= ",G0A033 =  " & 0 '特定疾病療養費	請求㊌	n(5. )	3310	-
                    sql &= ",G0A034 =  " & 0 '特定疾病療養費	支給㊌	n(5. )	3410	-
                    sql &= ",G0A035 =  " & 0 '特定疾病療養費	支給決定㊌	n(5. )	3510	-
                    sql &= ",G0A036 =  " & 0 '特定疾病療養費	支払機関負担額	n(7. )	3610	-
                    sql &= ",G0A110 =  " & 0 '海外療養費　診療年月分	年月	n(6. )	3710	-
                    sql &= ",G0A111 =  " & 0 '海外療養費　請求㊌	n(5. )	4310	-
                    sql &= ",G0A112 =  " & 0 '海外療養費　支給㊌	n(5. )	4410	-
                    sql &= ",G0A085 =  " & 0 '医療保険給付	支給件数(H)	n(7. )	4760	H
                    sql &= ",G0A086 =  " & 0 '葬祭費	　　件数計(H)	n(7. )	4960	H
                    sql &= ",G0A087 =  " & 0 '出産手当金	　　件数計(H)	n(7. )	5160	H
                    sql &= ",G0A088 =  " & 0 '人間ドック・脳ドック	件数	n(7. )	5360	-
                    sql &= ",G0A089 =  " & 0 '訪問看護療養費	件数	n(7. )	5560	-
                    sql &= ",G0A090 =  " & 0 '療養費①	件数	n(7. )	5760	-
                    sql &= ",G0A091 =  " & 0 '療養費②	件数	n(7. )	5960	-
                    sql &= ",G0A092 =  " & 0 '療養費③	件数	n(7. )	6160	-
                    sql &= ",G0A093 =  " & 0 '療養費④	件数	n(7. )	6360	-
                    sql &= ",G0A094 =  " & 0 '療養費⑤	件数	n(7. )	6560	-
                    sql &= ",G0A095 =  " & 0 '療養費⑥	件数	n(7. )	6760	-
                    sql &= ",G0A096 =  " & 0 '療養費⑦	件数	n(7. )	6960	-
                    sql &= ",G0A097 =  " & 0 '療養費⑧	件数	n(7. )	7160	-
                    sql &= ",G0A098 =  " & 0 '療養費⑨	件数	n(7. )	7360	-
                    sql &= ",G0A099 =  " & 0 '療養費⑩	件数	n(7. )	7560	-
                    sql &= ",G0A100 =  " & 0 '療養費⑪	件数	n(7. )	7760	-
                    sql &= ",G0A101 =  " & 0 '療養費⑫	件数	n(7. )	7960	-
                    '-- 診療分	請求㊌	n(5. )	4710	-
                    sql &= ",G0A042 =  " & tb1_G0A037 + tb1_G0A038 + tb1_G0A039 + tb1_G0A040 + tb1_G0A041 + tb1_G0A171

                    '請求分	支給㊌	n(5. )	4810	-
                    sql &= ",G0A048 =  " & tb1_G0A043 + tb1_G0A044 + tb1_G0A045 + tb1_G0A046 + tb1_G0A047 + tb1_G0A153

                    ' Just above, G0A042 becomes the sum of G0A037 to G0A041 plus G0A171, and
                    ' G0A048 becomes the sum of G0A043 to G0A047 plus G0A153, both taken from the
                    ' values read for this same row.
                    sql &= ",G0A049 =  " & 0 '資格確認分	請求㊌	n(5. )	4910	-
                    sql &= ",G0A050 =  " & 0 '資格確認分	支給㊌	n(5. )	5010	-
                    sql &= ",G0A051 =  " & 0 '資格確認分	支給決定㊌	n(5. )	5810	-
                    sql &= ",G0A052 =  " & 0 '資格確認分	支給決定額(H)	n(7. )	6110	H
                    sql &= ",G0A053 =  " & 0 '督促手数料納入通知書分	支給㊌	n(5. )	6210	-
                    sql &= ",G0A054 =  " & 0 '督促手数料納入通知書分	㊌数	n(5. )	6110	-
                    sql &= ",G0A055 =  " & 0 '督促手数料納入通知書分	支払機関負担額	n(7. )	6310	-
                    ' In VB, + binds tighter than &, so the sum is computed as a Decimal before it
                    ' is turned into text. With G0A056 = 4 and G0A057 = 3, the statement gets
                    ' ",G0A058 =  7", not "43". The same precedence gives G0A042 and G0A048 their
                    ' totals.
                    sql &= ",G0A058 =  " & tb1_G0A056 + tb1_G0A057 '特措法(特別定額給付金)社会保険	㊌	n(6. )	6410	-
                    sql &= ",G0A123 =  " & 0 '一般用	人数	n(5. )	1321	-
                    sql &= ",G0A124 =  " & 0 '日雇特例用　⑨	人数	n(5. )	13810	-
                    sql &= ",G0A125 =  " & 0 '家計支持者給付	件数	n(5. )	14410	-
                    sql &= ",G0A126 =  " & 0 '家計急変給付	調整の有無	x(1. )	1510	-
                    sql &= ",G0A152 =  " & 0 '家計急変給付	件数	n(7. )	1511	-
                    sql &= ",G0A127 =  " & 0 '家計急変給付	一般_51(2)	n(7. )	1514	00010
                    sql &= ",G0A128 =  " & 0 '家計急変給付	一般_㉑	n(7. )	1516	-
                    sql &= ",G0A129 =  " & 0 '家計急変給付	一般_51(A)	n(7. )	1517	00020
                    sql &= ",G0A130 =  " & 0 '家計急変給付	一般_51(3)	n(7. )	1520	00030
                    sql &= ",G0A131 =  " & 0 '家計急変給付	一般_㉒	n(7. )	1522	-
                    sql &= ",G0A132 =  " & 0 '家計急変給付	一般_51(B)	n(7. )	1523	00040
                    'コメント
                    sql &= ",MSG101 =  '" & tb1_MSG101.Replace("'", "''") & "'" 'コメント欄（最新）	文字情報	msg	993	-
                    ' Like MSG101 above, each text column is written back with the value just
                    ' read, embedded as a quoted literal. Doubling single quotes keeps a value
                    ' that contains an apostrophe from ending the literal early.
                    sql &= ",MSG102 =  '" & tb1_MSG102.Replace("'", "''") & "'" 'コメント欄（メモ１）	文字情報	msg	1073	-
                    sql &= ",MSG103 =  '" & tb1_MSG103.Replace("'", "''") & "'" 'コメント欄（メモ２）	文字情報	msg	1153	-
                    sql &= ",MSG201 =  '" & tb1_MSG201.Replace("'", "''") & "'" 'コメント欄（最新）	文字情報	msg	993	-
                    sql &= ",MSG202 =  '" & tb1_MSG202.Replace("'", "''") & "'" 'コメント欄（メモ１）	文字情報	msg	1073	-
                    sql &= ",MSG203 =  '" & tb1_MSG203.Replace("'", "''") & "'" 'コメント欄（メモ２）	文字情報	msg	1153	-
                    sql &= ",MOJI01 =  '" & tb1_MOJI01.Replace("'", "''") & "'" '医療機関集計日時	文字情報	msg	993	-
                    sql &= ",MOJI02 =  '" & tb1_MOJI02.Replace("'", "''") & "'" '医療機関集計日時2	文字情報	msg	993	-
                    sql &= ",MOJI03 =  '" & tb1_MOJI03.Replace("'", "''") & "'" '集計ＦＩＬＥ名	文字情報	msg	993	-
                    ' The update is matched back to its source row by PKSEQ, the first selected
                    ' column, taken straight from the reader.
                    sql += " where PKSEQ = " & dbRd.Item("tb1_PKSEQ") & ";"
                    ' Each row's update is sent as its own statement while the reader is still
                    ' positioned on that row.
                    Call db.ExecuteSql(sql)
                Loop
            End If
            ' Reached only after every selected row has been read and updated; an empty result
            ' also ends here.
            RtnPrm = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException, so callers can see where the failure came from. Because of this
            ' rethrow, RtnPrm is never returned as False.
            Throw New Exception("GA0更7 " & ex.Message, ex)
        Finally
            ' The Nothing check covers a failure inside ExecuteSql2 before any reader was
            ' assigned; otherwise the reader is disposed on both the success path and the error
            ' path.
            If dbRd IsNot Nothing Then
                dbRd.Dispose()
            End If
        End Try

        Return RtnPrm
    End Function
End Class
