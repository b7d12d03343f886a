' Fills the year-end summary tables JISK04B公 and JISK04公 from JISY01公 and other lookup tables for
' the year gﾈﾝﾄﾞ and the prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, using the class's shared db connection.
' JK41公集0 deletes rows from JISK04公, JK41公集1 inserts a zeroed JISK04公 row keyed by gchkkey, and
' the two 集2 methods overwrite rows whose HCD is 999 with values read from JISY01公. Every SQL
' statement is built by concatenating the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gdiv, so these must be set before any method is called. A failure never returns False; it is
' rethrown with the method name in front of the message.
Option Strict Off
Partial Public Class ClsSumm
    '---------------------------------------------------------------------------------------------------
    '内容：JISK04B公(JK41B公集2)
    '引数：  
    '戻値：True-正常終了、False-エラー
    '---------------------------------------------------------------------------------------------------
    Public Function JK41B公集2() As Boolean
        ' dr starts as Nothing so the Finally block can test it even when ExecuteSql2 throws
        ' before assigning it.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim dr1 As Odbc.OdbcDataReader
        Dim sql As String
        Dim strupdate As String

        ' This False is never seen by a caller, because the Catch block always rethrows; callers
        ' learn of failure only through the exception.
        JK41B公集2 = False

        '後期高齢広域連合にデータがなければ何もしない
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb2.J0061 as tb2_J0061"
        sql = sql & ",tb2.J0065 as tb2_J0065"
        sql = sql & ",tb2.J0081 as tb2_J0081"
        sql = sql & ",tb2.J0063 as tb2_J0063"
        sql = sql & ",tb2.J0141 as tb2_J0141"
        sql = sql & ",tb2.J0064 as tb2_J0064"
        sql = sql & ",tb2.J0121 as tb2_J0121"
        sql = sql & ",tb2.J0066 as tb2_J0066"
        sql = sql & ",tb2.J0171 as tb2_J0171"

        sql = sql & " from JISK04B公 as tb1"
        sql = sql & " inner join JISY01公 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' Only rows for this year and prefecture with HCD 999 are selected, and each one gets its
        ' own UPDATE keyed by PKSEQ. If none match, HasRows is false, nothing is written and the
        ' function still returns True.
        sql = sql & "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "' " _
             & "  and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
             & "  and  tb1.HCD = 999" _
             & " and  tb1.NENDO = tb2.NENDO " _
             & " and  tb1.TCD = tb2.TCD " _
             & " and  tb1.HCD = tb2.HCD"


        Try
            dr = db.ExecuteSql2(sql)
            If dr.HasRows Then
                Do Until dr.Read = False
                    '該当データ
                    sql = "select "
                    sql = sql & " tb1.NENDO as tb1_NENDO"
                    sql = sql & ",tb1.TUKI as tb1_TUKI"
                    sql = sql & ",tb1.TCD as tb1_TCD"
                    sql = sql & ",tb1.HCD as tb1_HCD"
                    sql = sql & ",tb1.DIV as tb1_DIV"
                    sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
                    sql = sql & ",tb1.J0011 as tb1_J0011"
                    sql = sql & ",tb1.J0012 as tb1_J0012"
                    sql = sql & ",tb1.J0021 as tb1_J0021"
                    sql = sql & ",tb1.J0071 as tb1_J0071"
                    sql = sql & ",tb1.J0072 as tb1_J0072"
                    sql = sql & ",tb1.J0081 as tb1_J0081"
                    sql = sql & ",tb1.J0082 as tb1_J0082"
                    sql = sql & ",tb1.J0061 as tb1_J0061"
                    sql = sql & ",tb1.J0062 as tb1_J0062"
                    sql = sql & ",tb1.J0091 as tb1_J0091"
                    sql = sql & ",tb1.J0092 as tb1_J0092"
                    sql = sql & ",tb1.SEL as tb1_SEL"
                    sql = sql & ",tb1.CDATE as tb1_CDATE"
                    sql = sql & " from JISK04B公 as tb1"

                    ' PKSEQ is appended unquoted, so it is treated as a numeric key; this reads
                    ' back the same JISK04B公 row that the outer reader is positioned on.
                    sql = sql & " where PKSEQ = " & dr!tb1_PKSEQ & ";"

                    dr1 = db.ExecuteSql2(sql)
                    dr1.Read()
                    '更新
                    strupdate = "UPDATE JISK04B公 SET "
                    ' Because + binds more tightly than &, J0061 and J0065 are added first and
                    ' only their sum is appended; with Option Strict Off this addition is
                    ' late-bound on the reader's Object values.
                    strupdate = strupdate & " J0011 =  " & dr!tb2_J0061 + dr!tb2_J0065
                    strupdate = strupdate & ",J0012 =  " & dr!tb2_J0081
                    ' J0021 takes JISY10公.J0082 for the DIV 00 row. This lookup and the two below
                    ' use gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not the HCD 999 of the outer query, and the result is
                    ' appended without quotes, so it must be numeric text.
                    strupdate = strupdate & ",J0021 =  " & Refer2("JISY10公", "J0082", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 00", "")
                    ' J0071 and J0072 take J5313 and J5303 from the single JISY07001C公 row for the
                    ' year, prefecture and insurer; unlike the JISY10公 lookup, no DIV filter is
                    ' applied.
                    strupdate = strupdate & ",J0071 =  " & Refer2("JISY07001C公", "J5313", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    strupdate = strupdate & ",J0072 =  " & Refer2("JISY07001C公", "J5303", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                    ' The remaining columns are copied directly from the joined JISY01公 row:
                    ' J0063→J0081, J0141→J0082, J0064→J0061, J0121→J0062, J0066→J0091,
                    ' J0171→J0092.
                    strupdate = strupdate & ",J0081 =  " & dr!tb2_J0063
                    strupdate = strupdate & ",J0082 =  " & dr!tb2_J0141
                    strupdate = strupdate & ",J0061 =  " & dr!tb2_J0064
                    strupdate = strupdate & ",J0062 =  " & dr!tb2_J0121
                    strupdate = strupdate & ",J0091 =  " & dr!tb2_J0066
                    strupdate = strupdate & ",J0092 =  " & dr!tb2_J0171
                    strupdate = strupdate & " where PKSEQ = " & dr!tb1_PKSEQ & ";"
                    ' dr1 is released before the UPDATE runs, so only the outer reader dr stays
                    ' open while ExecuteSql executes.
                    dr1.Dispose()
                    db.ExecuteSql(strupdate)

                Loop
            End If

            JK41B公集2 = True
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is put in
            ' front of the message so the failing step can be identified.
            Throw New Exception("JK41B公集2 " + ex.Message(), ex) 'エラーをスロー
        Finally
            ' Runs on both success and failure, so both readers are always released.
            If dr1 IsNot Nothing Then dr1.Dispose()
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function
    '---------------------------------------------------------------------------------------------------
    '内容：JISK04公(JK41公集0)
    '引数：  
    '戻値：True-正常終了、False-エラー
    '---------------------------------------------------------------------------------------------------
    Public Function JK41公集0() As Boolean
        Dim sql As String
        JK41公集0 = False

        sql = "  Delete From JISK04公 as tb1 "
        ' A row is deleted only if both of these hold: its TCD differs from the current prefecture
        ' and its HCD is not 999. For example, with prefecture 13 the rows (TCD 14, HCD 5) are
        ' removed, but (TCD 13, HCD 5) and (TCD 14, HCD 999) are kept.
        sql = sql & "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "' " _
             & "  and  tb1.TCD<> " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
             & "  and  tb1.HCD<>999 "


        Try
            db.ExecuteSql(sql)
            JK41公集0 = True
        Catch ex As Exception
            Throw New Exception("JK41公集0 " + ex.Message(), ex) 'エラーをスロー
        End Try

    End Function
    '---------------------------------------------------------------------------------------------------
    '内容：JISK04公(JK41公集1)
    '引数：  
    '戻値：True-正常終了、False-エラー
    '---------------------------------------------------------------------------------------------------
    Public Function JK41公集1() As Boolean
        Dim sql As String
        JK41公集1 = False
        ' The key is the four-digit year of gﾈﾝﾄﾞ, then six zeros, then the prefecture padded to 2
        ' digits, the insurer to 3 and gdiv to 2. For prefecture 13, insurer 999 and div 1 this
        ' gives the year followed by 000000, 13, 999 and 01, a 17-character key. It is stored in
        ' the shared gchkkey as well as in the chkkey column.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        '追加SQL生成
        Try
            sql = "insert into JISK04公 ("

            sql = sql & " nendo"
            sql = sql & ",tuki"
            sql = sql & ",tcd"
            sql = sql & ",hcd"
            sql = sql & ",div"
            sql = sql & ",chkkey"
            sql = sql & ",j0002"
            sql = sql & ",j0003"
            sql = sql & ",j0004"
            sql = sql & ",j0011"
            sql = sql & ",j0012"
            sql = sql & ",j0013"
            sql = sql & ",j0014"
            sql = sql & ",j0021"
            sql = sql & ",j0022"
            sql = sql & ",j0023"
            sql = sql & ",j0024"
            sql = sql & ",j0031"
            sql = sql & ",j0032"
            sql = sql & ",j0033"
            sql = sql & ",j0034"
            sql = sql & ",j0101"
            sql = sql & ",j0102"
            sql = sql & ",j0103"
            sql = sql & ",j0104"
            sql = sql & ",j0111"
            sql = sql & ",j0112"
            sql = sql & ",j0113"
            sql = sql & ",j0114"
            sql = sql & ",j0151"
            sql = sql & ",j0152"
            sql = sql & ",j0153"
            sql = sql & ",j0154"
            sql = sql & ",sel"
            sql = sql & ",cdate"
            sql = sql & ")"

            ' The VALUES entries must stay in the same order as the column list above: nendo, null
            ' tuki, tcd, hcd, div, chkkey, then j0002 and j0003 as '' and j0004 as null.
            sql = sql & " VALUES("
            sql = sql & " '" & Me.gﾈﾝﾄﾞ & "'"
            sql = sql & ",null"
            sql = sql & "," & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
            sql = sql & "," & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
            sql = sql & "," & gdiv.ToString
            sql = sql & ",'" & gchkkey & "'"

            sql = sql & ",''"
            sql = sql & ",''"
            sql = sql & ",null"
            ' These twenty zeros initialise j0011 through j0114, five groups of four, which
            ' JK41公集2 overwrites only on rows whose HCD is 999.
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            sql = sql & ",0"
            ' j0151 to j0154 start as empty strings; JK41公集2 later writes j0151 and j0152 only,
            ' and j0002 to j0004 and j0153/j0154 are not written by either method here.
            sql = sql & ",''"
            sql = sql & ",''"
            sql = sql & ",''"
            sql = sql & ",''"
            sql = sql & ",0"
            ' now() is evaluated by the database, so cdate records the server's clock rather than
            ' this process's clock.
            sql = sql & ", now()"
            sql = sql & ");"

            db.ExecuteSql(sql)
            JK41公集1 = True
        Catch ex As Exception
            Throw New Exception("JK41公集1 " + ex.Message(), ex) 'エラーをスロー
        End Try

    End Function
    '---------------------------------------------------------------------------------------------------
    '内容：JISK04公(JK41公集2)
    '引数：  
    '戻値：True-正常終了、False-エラー
    '---------------------------------------------------------------------------------------------------
    Public Function JK41公集2() As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim dr1 As Odbc.OdbcDataReader
        Dim sql As String
        Dim strupdate As String

        JK41公集2 = False

        '後期高齢広域連合にデータがなければ何もしない
        sql = "select "
        ' Four groups of four JISY01公 columns are read: J0081–J0084, J0141–J0144, J0121–J0124 and
        ' J0171–J0174. Each group is split into the same four positions that make up the totals
        ' written below.
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb2.J0081 as tb2_J0081"
        sql = sql & ",tb2.J0082 as tb2_J0082"
        sql = sql & ",tb2.J0083 as tb2_J0083"
        sql = sql & ",tb2.J0084 as tb2_J0084"
        sql = sql & ",tb2.J0141 as tb2_J0141"
        sql = sql & ",tb2.J0142 as tb2_J0142"
        sql = sql & ",tb2.J0143 as tb2_J0143"
        sql = sql & ",tb2.J0144 as tb2_J0144"
        sql = sql & ",tb2.J0121 as tb2_J0121"
        sql = sql & ",tb2.J0122 as tb2_J0122"
        sql = sql & ",tb2.J0123 as tb2_J0123"
        sql = sql & ",tb2.J0124 as tb2_J0124"
        sql = sql & ",tb2.J0171 as tb2_J0171"
        sql = sql & ",tb2.J0172 as tb2_J0172"
        sql = sql & ",tb2.J0173 as tb2_J0173"
        sql = sql & ",tb2.J0174 as tb2_J0174"

        sql = sql & " from JISK04公 as tb1"
        sql = sql & " inner join JISY01公 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' This uses the same filter as JK41B公集2, but on JISK04公. An inserted row from JK41公集1 is
        ' therefore updated here only if gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ was 999 when it was inserted.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & "  and  tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
             & "  and  tb1.HCD = 999" _
             & " and  tb1.NENDO = tb2.NENDO " _
             & " and  tb1.TCD = tb2.TCD " _
             & " and  tb1.HCD = tb2.HCD"


        Try
            dr = db.ExecuteSql2(sql)
            If dr.HasRows Then
                Do Until dr.Read = False
                    '該当データ
                    sql = "select "
                    sql = sql & " tb1.NENDO as tb1_NENDO"
                    sql = sql & ",tb1.TUKI as tb1_TUKI"
                    sql = sql & ",tb1.TCD as tb1_TCD"
                    sql = sql & ",tb1.HCD as tb1_HCD"
                    sql = sql & ",tb1.DIV as tb1_DIV"
                    sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
                    sql = sql & ",tb1.J0002 as tb1_J0002"
                    sql = sql & ",tb1.J0003 as tb1_J0003"
                    sql = sql & ",tb1.J0004 as tb1_J0004"
                    sql = sql & ",tb1.J0011 as tb1_J0011"
                    sql = sql & ",tb1.J0012 as tb1_J0012"
                    sql = sql & ",tb1.J0013 as tb1_J0013"
                    sql = sql & ",tb1.J0014 as tb1_J0014"
                    sql = sql & ",tb1.J0021 as tb1_J0021"
                    sql = sql & ",tb1.J0022 as tb1_J0022"
                    sql = sql & ",tb1.J0023 as tb1_J0023"
                    sql = sql & ",tb1.J0024 as tb1_J0024"
                    sql = sql & ",tb1.J0031 as tb1_J0031"
                    sql = sql & ",tb1.J0032 as tb1_J0032"
                    sql = sql & ",tb1.J0033 as tb1_J0033"
                    sql = sql & ",tb1.J0034 as tb1_J0034"
                    sql = sql & ",tb1.J0101 as tb1_J0101"
                    sql = sql & ",tb1.J0102 as tb1_J0102"
                    sql = sql & ",tb1.J0103 as tb1_J0103"
                    sql = sql & ",tb1.J0104 as tb1_J0104"
                    sql = sql & ",tb1.J0111 as tb1_J0111"
                    sql = sql & ",tb1.J0112 as tb1_J0112"
                    sql = sql & ",tb1.J0113 as tb1_J0113"
                    sql = sql & ",tb1.J0114 as tb1_J0114"
                    sql = sql & ",tb1.J0151 as tb1_J0151"
                    sql = sql & ",tb1.J0152 as tb1_J0152"
                    sql = sql & ",tb1.J0153 as tb1_J0153"
                    sql = sql & ",tb1.J0154 as tb1_J0154"
                    sql = sql & ",tb1.SEL as tb1_SEL"
                    sql = sql & ",tb1.CDATE as tb1_CDATE"
                    sql = sql & " from JISK04公 as tb1"

                    sql = sql & " where PKSEQ = " & dr!tb1_PKSEQ & ";"

                    dr1 = db.ExecuteSql2(sql)
                    dr1.Read()
                    '更新
                    Dim clmdr As Decimal = dr!tb2_J0081
                    Dim clmhk As Decimal = dr!tb2_J0082
                    Dim clmgk As Decimal = dr!tb2_J0083
                    Dim clmdk As Decimal = dr!tb2_J0084

                    Dim ginjyu_man As Decimal = dr!tb2_J0141
                    Dim ginjyu_hi As Decimal = dr!tb2_J0142
                    Dim ginjyu_kan As Decimal = dr!tb2_J0143
                    Dim ginjyu_tei As Decimal = dr!tb2_J0144

                    Dim ichiman As Decimal = dr!tb2_J0121
                    Dim ichihi As Decimal = dr!tb2_J0122
                    Dim ichigen As Decimal = dr!tb2_J0123
                    Dim ichitei As Decimal = dr!tb2_J0124

                    Dim futeki As Decimal = dr!tb2_J0171
                    Dim futekihi As Decimal = dr!tb2_J0172
                    Dim futekigen As Decimal = dr!tb2_J0173
                    Dim futekitei As Decimal = dr!tb2_J0174


                    strupdate = "UPDATE JISK04公 SET "
                    ' J0011–J0014 each hold the sum of the same position across all four groups.
                    ' For example, clmdr 100, ginjyu_man 20, ichiman 5 and futeki 1 give J0011 =
                    ' 126.
                    strupdate = strupdate & " J0011 =  " & clmdr + ginjyu_man + ichiman + futeki
                    strupdate = strupdate & ",J0012 =  " & clmhk + ginjyu_hi + ichihi + futekihi
                    strupdate = strupdate & ",J0013 =  " & clmgk + ginjyu_kan + ichigen + futekigen
                    strupdate = strupdate & ",J0014 =  " & clmdk + ginjyu_tei + ichitei + futekitei
                    ' J0021–J0114 store each group's four values unchanged, in the order of the
                    ' groups: J002x, J003x, J010x, J011x.
                    strupdate = strupdate & ",J0021 =  " & clmdr
                    strupdate = strupdate & ",J0022 =  " & clmhk
                    strupdate = strupdate & ",J0023 =  " & clmgk
                    strupdate = strupdate & ",J0024 =  " & clmdk
                    strupdate = strupdate & ",J0031 =  " & ginjyu_man
                    strupdate = strupdate & ",J0032 =  " & ginjyu_hi
                    strupdate = strupdate & ",J0033 =  " & ginjyu_kan
                    strupdate = strupdate & ",J0034 =  " & ginjyu_tei
                    strupdate = strupdate & ",J0101 =  " & ichiman
                    strupdate = strupdate & ",J0102 =  " & ichihi
                    strupdate = strupdate & ",J0103 =  " & ichigen
                    strupdate = strupdate & ",J0104 =  " & ichitei
                    strupdate = strupdate & ",J0111 =  " & futeki
                    strupdate = strupdate & ",J0112 =  " & futekihi
                    strupdate = strupdate & ",J0113 =  " & futekigen
                    strupdate = strupdate & ",J0114 =  " & futekitei

                    ' ADD1 and ADD2 are taken from the 保険者マスタ row for the prefecture with HCD 000
                    ' and embedded as quoted text.
                    strupdate = strupdate & ",J0151 =  '" & Refer("保険者マスタ", "ADD1", "TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = 000", "") & "'"
                    strupdate = strupdate & ",J0152 =  '" & Refer("保険者マスタ", "ADD2", "TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = 000", "") & "'"


                    strupdate = strupdate & " where PKSEQ = " & dr!tb1_PKSEQ & ";"
                    ' As in JK41B公集2, the lookup reader is closed before the UPDATE, so that only
                    ' dr remains open during the write.
                    dr1.Dispose()
                    db.ExecuteSql(strupdate)

                Loop
            End If

            JK41公集2 = True
        Catch ex As Exception
            Throw New Exception("JK41公集2 " + ex.Message(), ex) 'エラーをスロー
        Finally
            ' This is the same cleanup as in JK41B公集2, done on both success and failure.
            If dr1 IsNot Nothing Then dr1.Dispose()
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function
End Class
