' Refills two tables, JISYFINP1 and JISYFINP2, with one placeholder row for each matching key row
' in JISY08KF711. Each function runs three steps in order. It deletes every row of its target
' table, then reads NENDO, TCD and HCD through an OdbcDataReader, then issues one insert per row
' read. Every insert fills the first 15 data columns with null and the remaining 150 with 0. Both
' functions use the same filter, built from the globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' the passed g選択 and g区分; they differ only in target table, column prefix and error-message
' prefix.
Option Explicit On

Imports System.Data.Odbc
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Partial Public Class ClsPrtput

#Region "（健診） J070112FS1/J070112FS2"
    ''' <summary>
    ''' Empties JISYFINP1 and refills it from JISY08KF711 keys. g選択 selects the insurer scope: 0
    ''' keeps only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps insurers whose 保険者マスタ SEL is 1, and any
    ''' other value matches nothing, which leaves the table empty. g区分 must equal KBN exactly. The
    ''' only normal exit returns True, so a caller learns of failure through an exception, not
    ''' through False.
    ''' </summary>
    Public Function J070112FS1(g選択 As Integer, g区分 As String) As Boolean
        ' Stays Nothing until the select call hands back a reader, which lets the Finally block
        ' tell whether there is anything to dispose.
        Dim ad As OdbcDataReader = Nothing
        ' Starts as False but is returned only after being set to True, so this function never
        ' returns False.
        Dim rtn As Boolean = False

        ' The delete has no WHERE clause, so every row in JISYFINP1 goes, including rows written
        ' by an earlier call for another year, prefecture or KBN.
        Dim delsql As String
        Dim sql As String

        '/* 事前処理 /'

        delsql = "delete from JISYFINP1;"

        '****************************
        ' select文                  *
        '****************************
        sql = "select "
        ' Only the three key columns are read. Every other value inserted below is a constant, so
        ' no other data from JISY08KF711 reaches JISYFINP1.
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= " from JISY08KF711 as tb1"
        ' gﾈﾝﾄﾞ is compared as a quoted string, while TCD and HCD below are compared as unquoted
        ' numbers; the insert later writes NENDO quoted in the same way.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " "
        sql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " 'A.健診共通.取りまとめ.都道府県番号
        ' Both halves of this OR embed g選択 as a literal, so SQL itself picks the branch. With g選択
        ' = 0 this half ends in 0 = 0 (true) and the other half in 0 = 1 (false), so only HCD
        ' equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With g選択 = 1 this half fails and the other keeps
        ' flagged insurers.
        sql &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and   " & g選択.ToString() & " = 0)" 'A.健診共通.取りまとめ.保険者番号
        sql &= " or ("
        ' Correlated subquery that looks up SEL in 保険者マスタ for each candidate row's own TCD and
        ' HCD. When no master row exists, the subquery yields null, null = 1 is not true, and the
        ' row is dropped.
        sql &= " (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        sql &= " and  HCD = tb1.HCD) " 'E.選択フラグ
        ' The closing brackets end both the inner AND and the whole OR group. The conditions that
        ' follow are then AND-ed with the group as a whole, not only with its second half.
        sql &= " = 1  and   " & g選択.ToString() & "= 1))" & " "
        ' BETWEEN is inclusive, so HCD 300 and HCD 887 both qualify. With g選択 = 0, a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' outside this range returns no rows at all.
        sql &= " and  tb1.HCD between 300 and 887" & " " 'A.健診共通.取りまとめ.保険者番号
        ' A row must meet all six AND-ed conditions: year, prefecture, the insurer OR group, the
        ' HCD range, DIV = 1, and the KBN match below.
        sql &= " and  tb1.DIV = 1" & " " 'A.健診共通.取りまとめ.データ区分[1]
        ' Single quotes in g区分 are doubled before embedding, so A'B is sent as 'A''B' and stays
        ' one literal instead of closing the string early.
        sql &= " and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' The delete runs before the select inside the Try. If the select or any insert throws,
        ' JISYFINP1 is already empty or only partly refilled, and this method does nothing to
        ' restore the deleted rows.
        Try
            '削除
            db.ExecuteSql(delsql, -1)
            'DB(SELECT)
            ad = db.ExecuteSql2(sql, -1)
            '読み込めた場合
            If ad.HasRows Then
                ' With no matching keys, HasRows skips the loop, and the function still returns
                ' True with JISYFINP1 empty. Otherwise each Read yields exactly one insert, so a
                ' key row that appears twice in the source is inserted twice.
                While ad.Read()
                    'INSERT用
                    Dim retsql As String = "insert into JISYFINP1("
                    ' Column list: NENDO, TCD and HCD, then 165 data columns in eleven blocks of
                    ' fifteen, 168 columns in all. Values are matched to columns only by position.
                    ' Adding, removing or reordering a name here needs the same change in the
                    ' value list, or the insert fails on a count mismatch or fills the wrong
                    ' column.
                    retsql &= "  NENDO"
                    retsql &= " ,TCD"
                    retsql &= " ,HCD"
                    ' First block J101001–J101015. The next nine blocks follow J101n01–J101n15 for
                    ' n = 1 to 9, so the hundreds digit of the suffix names the block and the last
                    ' two digits run 01 to 15.
                    retsql &= " ,J101001"
                    retsql &= " ,J101002"
                    retsql &= " ,J101003"
                    retsql &= " ,J101004"
                    retsql &= " ,J101005"
                    retsql &= " ,J101006"
                    retsql &= " ,J101007"
                    retsql &= " ,J101008"
                    retsql &= " ,J101009"
                    retsql &= " ,J101010"
                    retsql &= " ,J101011"
                    retsql &= " ,J101012"
                    retsql &= " ,J101013"
                    retsql &= " ,J101014"
                    retsql &= " ,J101015"
                    retsql &= " ,J101101"
                    retsql &= " ,J101102"
                    retsql &= " ,J101103"
                    retsql &= " ,J101104"
                    retsql &= " ,J101105"
                    retsql &= " ,J101106"
                    retsql &= " ,J101107"
                    retsql &= " ,J101108"
                    retsql &= " ,J101109"
                    retsql &= " ,J101110"
                    retsql &= " ,J101111"
                    retsql &= " ,J101112"
                    retsql &= " ,J101113"
                    retsql &= " ,J101114"
                    retsql &= " ,J101115"
                    retsql &= " ,J101201"
                    retsql &= " ,J101202"
                    retsql &= " ,J101203"
                    retsql &= " ,J101204"
                    retsql &= " ,J101205"
                    retsql &= " ,J101206"
                    retsql &= " ,J101207"
                    retsql &= " ,J101208"
                    retsql &= " ,J101209"
                    retsql &= " ,J101210"
                    retsql &= " ,J101211"
                    retsql &= " ,J101212"
                    retsql &= " ,J101213"
                    retsql &= " ,J101214"
                    retsql &= " ,J101215"
                    retsql &= " ,J101301"
                    retsql &= " ,J101302"
                    retsql &= " ,J101303"
                    retsql &= " ,J101304"
                    retsql &= " ,J101305"
                    retsql &= " ,J101306"
                    retsql &= " ,J101307"
                    retsql &= " ,J101308"
                    retsql &= " ,J101309"
                    retsql &= " ,J101310"
                    retsql &= " ,J101311"
                    retsql &= " ,J101312"
                    retsql &= " ,J101313"
                    retsql &= " ,J101314"
                    retsql &= " ,J101315"
                    retsql &= " ,J101401"
                    retsql &= " ,J101402"
                    retsql &= " ,J101403"
                    retsql &= " ,J101404"
                    retsql &= " ,J101405"
                    retsql &= " ,J101406"
                    retsql &= " ,J101407"
                    retsql &= " ,J101408"
                    retsql &= " ,J101409"
                    retsql &= " ,J101410"
                    retsql &= " ,J101411"
                    retsql &= " ,J101412"
                    retsql &= " ,J101413"
                    retsql &= " ,J101414"
                    retsql &= " ,J101415"
                    retsql &= " ,J101501"
                    retsql &= " ,J101502"
                    retsql &= " ,J101503"
                    retsql &= " ,J101504"
                    retsql &= " ,J101505"
                    retsql &= " ,J101506"
                    retsql &= " ,J101507"
                    retsql &= " ,J101508"
                    retsql &= " ,J101509"
                    retsql &= " ,J101510"
                    retsql &= " ,J101511"
                    retsql &= " ,J101512"
                    retsql &= " ,J101513"
                    retsql &= " ,J101514"
                    retsql &= " ,J101515"
                    retsql &= " ,J101601"
                    retsql &= " ,J101602"
                    retsql &= " ,J101603"
                    retsql &= " ,J101604"
                    retsql &= " ,J101605"
                    retsql &= " ,J101606"
                    retsql &= " ,J101607"
                    retsql &= " ,J101608"
                    retsql &= " ,J101609"
                    retsql &= " ,J101610"
                    retsql &= " ,J101611"
                    retsql &= " ,J101612"
                    retsql &= " ,J101613"
                    retsql &= " ,J101614"
                    retsql &= " ,J101615"
                    retsql &= " ,J101701"
                    retsql &= " ,J101702"
                    retsql &= " ,J101703"
                    retsql &= " ,J101704"
                    retsql &= " ,J101705"
                    retsql &= " ,J101706"
                    retsql &= " ,J101707"
                    retsql &= " ,J101708"
                    retsql &= " ,J101709"
                    retsql &= " ,J101710"
                    retsql &= " ,J101711"
                    retsql &= " ,J101712"
                    retsql &= " ,J101713"
                    retsql &= " ,J101714"
                    retsql &= " ,J101715"
                    retsql &= " ,J101801"
                    retsql &= " ,J101802"
                    retsql &= " ,J101803"
                    retsql &= " ,J101804"
                    retsql &= " ,J101805"
                    retsql &= " ,J101806"
                    retsql &= " ,J101807"
                    retsql &= " ,J101808"
                    retsql &= " ,J101809"
                    retsql &= " ,J101810"
                    retsql &= " ,J101811"
                    retsql &= " ,J101812"
                    retsql &= " ,J101813"
                    retsql &= " ,J101814"
                    retsql &= " ,J101815"
                    retsql &= " ,J101901"
                    retsql &= " ,J101902"
                    retsql &= " ,J101903"
                    retsql &= " ,J101904"
                    retsql &= " ,J101905"
                    retsql &= " ,J101906"
                    retsql &= " ,J101907"
                    retsql &= " ,J101908"
                    retsql &= " ,J101909"
                    retsql &= " ,J101910"
                    retsql &= " ,J101911"
                    retsql &= " ,J101912"
                    retsql &= " ,J101913"
                    retsql &= " ,J101914"
                    retsql &= " ,J101915"
                    ' The eleventh block leaves the J101 pattern and uses J1161 with suffixes 01
                    ' to 15; these are data columns 151 to 165.
                    retsql &= " ,J116101"
                    retsql &= " ,J116102"
                    retsql &= " ,J116103"
                    retsql &= " ,J116104"
                    retsql &= " ,J116105"
                    retsql &= " ,J116106"
                    retsql &= " ,J116107"
                    retsql &= " ,J116108"
                    retsql &= " ,J116109"
                    retsql &= " ,J116110"
                    retsql &= " ,J116111"
                    retsql &= " ,J116112"
                    retsql &= " ,J116113"
                    retsql &= " ,J116114"
                    retsql &= " ,J116115"
                    ' The column list closes after J116115; anything appended to the list must go
                    ' before this bracket.
                    retsql &= ")"
                    ' Values follow in order: NENDO as a quoted string, TCD and HCD as unquoted
                    ' text taken from the reader, then 15 nulls and 150 zeros, 165 data values to
                    ' match the 165 data columns.
                    retsql &= " values("

                    '//year
                    retsql += " '" + ad("tb1_NENDO") + "'"

                    '//TCD
                    retsql &= "," & ad("tb1_TCD").ToString()

                    '//HCD
                    retsql &= "," & ad("tb1_HCD").ToString()

                    '集計（実施）
                    'A01
                    retsql &= ",null"
                    'A02
                    retsql &= ",null"
                    'A03
                    retsql &= ",null"
                    'A04
                    retsql &= ",null"
                    'A05
                    retsql &= ",null"
                    'A06
                    retsql &= ",null"
                    'A07
                    retsql &= ",null"
                    'A08
                    retsql &= ",null"
                    'A09
                    retsql &= ",null"
                    'A10
                    retsql &= ",null"
                    'A11
                    retsql &= ",null"
                    'A12
                    retsql &= ",null"
                    'A13
                    retsql &= ",null"
                    'A14
                    retsql &= ",null"
                    'A15
                    retsql &= ",null"

                    '限度額適用認定証
                    'C01
                    retsql &= ",0"
                    'C02
                    retsql &= ",0"
                    'C03
                    retsql &= ",0"
                    'C04
                    retsql &= ",0"
                    'C05
                    retsql &= ",0"

                    '資格不能者証明書
                    'C06
                    retsql &= ",0"
                    'C07
                    retsql &= ",0"
                    'C08
                    retsql &= ",0"

                    '限度額適用・標準負担額減額認定証
                    'C09
                    retsql &= ",0"
                    'C10
                    retsql &= ",0"

                    '資格喪失後受診
                    'C11
                    retsql &= ",0"
                    'C12
                    retsql &= ",0"

                    '領収証
                    'C13
                    retsql &= ",0"

                    '受領委任払
                    'C14
                    retsql &= ",0"


                    '（入院）
                    'B《本人》01～15
                    retsql &= ",0"
                    ' Values land by position, not by the labels above them. The 15 nulls fill
                    ' J101001–J101015 and C01–C14 fill J101101–J101114, so the first B《本人》 zero
                    ' goes to J101115 and this line, data value 31, goes to J101201.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    'B《家族》01～15
                    retsql &= ",0"
                    ' Data value 46, filling J101301. The B《家族》 zero just above it is value 45 and
                    ' fills J101215.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    '限度額適用認定証（特中）
                    '《本人》01～15
                    retsql &= ",0"
                    ' Data value 61, the first column of the J1014 block, J101401.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    '《家族》01～15
                    retsql &= ",0"
                    ' Data value 76, filling J101501.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    '資格喪失後受診（特中）
                    '《本人》01～15
                    retsql &= ",0"
                    ' Data value 91, filling J101601.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    '《家族》01～15
                    retsql &= ",0"
                    ' Data value 106, filling J101701.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    '領収証（特中）
                    '01～15
                    retsql &= ",0"
                    ' Data value 121, filling J101801.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    '受領委任払（特中）
                    '01～15
                    retsql &= ",0"
                    ' Data value 136, filling J101901; the last zero of this group, value 149,
                    ' reaches J101914.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"


                    '外来16_02～16_11
                    retsql &= ",0"
                    ' The 外来 zeros start at value 150, which fills J101915, so this group spans
                    ' the end of the J1019 block and the start of J116; this line is value 151,
                    ' J116101.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    '外来16_12～16_15
                    '計
                    retsql &= ",0"
                    ' Data value 161, filling J116111.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"


                    '入院17_02～17_11
                    retsql &= ",0"
                    ' Data value 165, the last, filling J116115. Together with NENDO, TCD and HCD
                    ' that gives 168 values for 168 columns, and the statement is closed straight
                    ' after.
                    retsql &= ",0"

                    '入院17_12～17_15
                    '計

                    retsql &= ");"

                    '登録
                    db.ExecuteSql(retsql, -1)


                End While
            End If

            ' Reached only after the delete, the select and every insert have completed without
            ' throwing.
            rtn = True
            ' Any exception above skips this return. The Catch rethrows it as a new Exception
            ' whose message starts with J070112FS1, keeping the original as its inner exception.
            Return rtn
        Catch ex As Exception

            '例外が発生した時の処理
            Throw New Exception("J070112FS1 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure. ad is still Nothing if the delete or the select
            ' call threw, so the reader is disposed only when one was actually returned.
            If ad IsNot Nothing Then ad.Dispose()
            'オブジェクトの破棄
        End Try
    End Function

    ''' <summary>
    ''' Runs the same delete, select and insert steps as J070112FS1 with the same filter on
    ''' JISY08KF711. It writes to JISYFINP2 with J201/J216 column names and prefixes wrapped errors
    ''' with J070112FS2. The two SQL texts are built separately, so a change to the selection rules
    ''' must be made in both functions for the two tables to keep the same key rows.
    ''' </summary>
    Public Function J070112FS2(g選択 As Integer, g区分 As String) As Boolean
        ' Nothing until a reader is returned; the Finally block relies on this to skip disposal
        ' when the select call never ran or failed.
        Dim ad As OdbcDataReader = Nothing
        ' Set to True just before the only return, so the result is True or an exception.
        Dim rtn As Boolean = False

        ' Clears JISYFINP2 completely, whatever year, prefecture or KBN its rows belong to, before
        ' any rows are read.
        Dim delsql As String
        Dim sql As String

        '/* 事前処理 /'

        delsql = "delete from JISYFINP2;"

        '****************************
        ' select文                  *
        '****************************
        sql = "select "
        ' As in J070112FS1, only NENDO, TCD and HCD come from the source, and every data column
        ' gets a constant.
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= " from JISY08KF711 as tb1"
        ' Same year match as J070112FS1, with gﾈﾝﾄﾞ quoted as a string literal.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " "
        sql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " 'A.健診共通.取りまとめ.都道府県
        ' Worked case for an unexpected mode: with g選択 = 2 this half ends in 2 = 0 and the other
        ' half in 2 = 1. Both are false, so no row matches, and JISYFINP2 is left empty while the
        ' function still returns True.
        sql &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and   " & g選択.ToString() & " = 0)" 'A.健診共通.取りまとめ.保険者
        sql &= " or ("
        ' A key whose TCD/HCD pair has no 保険者マスタ row gives null here and is excluded when g選択 is
        ' 1.
        sql &= " (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        sql &= " and  HCD = tb1.HCD) " 'E.選択フラグ
        sql &= " = 1  and   " & g選択.ToString() & "= 1))" & " "
        ' Inclusive range 300 to 887, applied in both selection modes.
        sql &= " and  tb1.HCD between 300 and 887" & " " 'A.健診共通.取りまとめ.保険者番号
        sql &= " and  tb1.DIV = 1" & " " 'A.健診共通.取りまとめ.データ区分[1]
        ' Doubling single quotes keeps g区分 inside one SQL string literal, so an apostrophe in the
        ' value does not end it early.
        sql &= " and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' The delete precedes the select here too, so a failure part-way leaves JISYFINP2 emptied
        ' or partly filled.
        Try
            '削除
            db.ExecuteSql(delsql, -1)
            'DB(SELECT)
            ad = db.ExecuteSql2(sql, -1)
            '読み込めた場合
            If ad.HasRows Then
                ' Each row read produces one insert; with no rows the loop is skipped and the
                ' table stays empty.
                While ad.Read()
                    'INSERT用
                    Dim retsql As String = "insert into JISYFINP2("
                    ' 168 columns: the three keys plus eleven blocks of fifteen data columns.
                    ' Values are bound by position, so the list below must keep the same count and
                    ' order.
                    retsql &= "  NENDO"
                    retsql &= " ,TCD"
                    retsql &= " ,HCD"
                    ' Blocks J201001–J201015 through J201901–J201915 follow the same
                    ' hundreds-digit pattern as the J101 columns in J070112FS1.
                    retsql &= " ,J201001"
                    retsql &= " ,J201002"
                    retsql &= " ,J201003"
                    retsql &= " ,J201004"
                    retsql &= " ,J201005"
                    retsql &= " ,J201006"
                    retsql &= " ,J201007"
                    retsql &= " ,J201008"
                    retsql &= " ,J201009"
                    retsql &= " ,J201010"
                    retsql &= " ,J201011"
                    retsql &= " ,J201012"
                    retsql &= " ,J201013"
                    retsql &= " ,J201014"
                    retsql &= " ,J201015"
                    retsql &= " ,J201101"
                    retsql &= " ,J201102"
                    retsql &= " ,J201103"
                    retsql &= " ,J201104"
                    retsql &= " ,J201105"
                    retsql &= " ,J201106"
                    retsql &= " ,J201107"
                    retsql &= " ,J201108"
                    retsql &= " ,J201109"
                    retsql &= " ,J201110"
                    retsql &= " ,J201111"
                    retsql &= " ,J201112"
                    retsql &= " ,J201113"
                    retsql &= " ,J201114"
                    retsql &= " ,J201115"
                    retsql &= " ,J201201"
                    retsql &= " ,J201202"
                    retsql &= " ,J201203"
                    retsql &= " ,J201204"
                    retsql &= " ,J201205"
                    retsql &= " ,J201206"
                    retsql &= " ,J201207"
                    retsql &= " ,J201208"
                    retsql &= " ,J201209"
                    retsql &= " ,J201210"
                    retsql &= " ,J201211"
                    retsql &= " ,J201212"
                    retsql &= " ,J201213"
                    retsql &= " ,J201214"
                    retsql &= " ,J201215"
                    retsql &= " ,J201301"
                    retsql &= " ,J201302"
                    retsql &= " ,J201303"
                    retsql &= " ,J201304"
                    retsql &= " ,J201305"
                    retsql &= " ,J201306"
                    retsql &= " ,J201307"
                    retsql &= " ,J201308"
                    retsql &= " ,J201309"
                    retsql &= " ,J201310"
                    retsql &= " ,J201311"
                    retsql &= " ,J201312"
                    retsql &= " ,J201313"
                    retsql &= " ,J201314"
                    retsql &= " ,J201315"
                    retsql &= " ,J201401"
                    retsql &= " ,J201402"
                    retsql &= " ,J201403"
                    retsql &= " ,J201404"
                    retsql &= " ,J201405"
                    retsql &= " ,J201406"
                    retsql &= " ,J201407"
                    retsql &= " ,J201408"
                    retsql &= " ,J201409"
                    retsql &= " ,J201410"
                    retsql &= " ,J201411"
                    retsql &= " ,J201412"
                    retsql &= " ,J201413"
                    retsql &= " ,J201414"
                    retsql &= " ,J201415"
                    retsql &= " ,J201501"
                    retsql &= " ,J201502"
                    retsql &= " ,J201503"
                    retsql &= " ,J201504"
                    retsql &= " ,J201505"
                    retsql &= " ,J201506"
                    retsql &= " ,J201507"
                    retsql &= " ,J201508"
                    retsql &= " ,J201509"
                    retsql &= " ,J201510"
                    retsql &= " ,J201511"
                    retsql &= " ,J201512"
                    retsql &= " ,J201513"
                    retsql &= " ,J201514"
                    retsql &= " ,J201515"
                    retsql &= " ,J201601"
                    retsql &= " ,J201602"
                    retsql &= " ,J201603"
                    retsql &= " ,J201604"
                    retsql &= " ,J201605"
                    retsql &= " ,J201606"
                    retsql &= " ,J201607"
                    retsql &= " ,J201608"
                    retsql &= " ,J201609"
                    retsql &= " ,J201610"
                    retsql &= " ,J201611"
                    retsql &= " ,J201612"
                    retsql &= " ,J201613"
                    retsql &= " ,J201614"
                    retsql &= " ,J201615"
                    retsql &= " ,J201701"
                    retsql &= " ,J201702"
                    retsql &= " ,J201703"
                    retsql &= " ,J201704"
                    retsql &= " ,J201705"
                    retsql &= " ,J201706"
                    retsql &= " ,J201707"
                    retsql &= " ,J201708"
                    retsql &= " ,J201709"
                    retsql &= " ,J201710"
                    retsql &= " ,J201711"
                    retsql &= " ,J201712"
                    retsql &= " ,J201713"
                    retsql &= " ,J201714"
                    retsql &= " ,J201715"
                    retsql &= " ,J201801"
                    retsql &= " ,J201802"
                    retsql &= " ,J201803"
                    retsql &= " ,J201804"
                    retsql &= " ,J201805"
                    retsql &= " ,J201806"
                    retsql &= " ,J201807"
                    retsql &= " ,J201808"
                    retsql &= " ,J201809"
                    retsql &= " ,J201810"
                    retsql &= " ,J201811"
                    retsql &= " ,J201812"
                    retsql &= " ,J201813"
                    retsql &= " ,J201814"
                    retsql &= " ,J201815"
                    retsql &= " ,J201901"
                    retsql &= " ,J201902"
                    retsql &= " ,J201903"
                    retsql &= " ,J201904"
                    retsql &= " ,J201905"
                    retsql &= " ,J201906"
                    retsql &= " ,J201907"
                    retsql &= " ,J201908"
                    retsql &= " ,J201909"
                    retsql &= " ,J201910"
                    retsql &= " ,J201911"
                    retsql &= " ,J201912"
                    retsql &= " ,J201913"
                    retsql &= " ,J201914"
                    retsql &= " ,J201915"
                    ' The final block, J2161 01–15, holds data columns 151 to 165.
                    retsql &= " ,J216101"
                    retsql &= " ,J216102"
                    retsql &= " ,J216103"
                    retsql &= " ,J216104"
                    retsql &= " ,J216105"
                    retsql &= " ,J216106"
                    retsql &= " ,J216107"
                    retsql &= " ,J216108"
                    retsql &= " ,J216109"
                    retsql &= " ,J216110"
                    retsql &= " ,J216111"
                    retsql &= " ,J216112"
                    retsql &= " ,J216113"
                    retsql &= " ,J216114"
                    retsql &= " ,J216115"
                    retsql &= ")"
                    ' Same value layout as J070112FS1: quoted NENDO, unquoted TCD and HCD, 15
                    ' nulls, then 150 zeros.
                    retsql &= " values("

                    '//year
                    retsql += " '" + ad("tb1_NENDO") + "'"

                    '//TCD
                    retsql &= "," & ad("tb1_TCD").ToString()

                    '//HCD
                    retsql &= "," & ad("tb1_HCD").ToString()

                    '集計（実施）
                    'A01
                    retsql &= ",null"
                    'A02
                    retsql &= ",null"
                    'A03
                    retsql &= ",null"
                    'A04
                    retsql &= ",null"
                    'A05
                    retsql &= ",null"
                    'A06
                    retsql &= ",null"
                    'A07
                    retsql &= ",null"
                    'A08
                    retsql &= ",null"
                    'A09
                    retsql &= ",null"
                    'A10
                    retsql &= ",null"
                    'A11
                    retsql &= ",null"
                    'A12
                    retsql &= ",null"
                    'A13
                    retsql &= ",null"
                    'A14
                    retsql &= ",null"
                    'A15
                    retsql &= ",null"

                    '限度額適用認定証
                    'C01
                    retsql &= ",0"
                    'C02
                    retsql &= ",0"
                    'C03
                    retsql &= ",0"
                    'C04
                    retsql &= ",0"
                    'C05
                    retsql &= ",0"

                    '資格不能者証明書
                    'C06
                    retsql &= ",0"
                    'C07
                    retsql &= ",0"
                    'C08
                    retsql &= ",0"

                    '限度額適用・標準負担額減額認定証
                    'C09
                    retsql &= ",0"
                    'C10
                    retsql &= ",0"

                    '資格喪失後受診
                    'C11
                    retsql &= ",0"
                    'C12
                    retsql &= ",0"

                    '領収証
                    'C13
                    retsql &= ",0"

                    '受領委任払
                    'C14
                    retsql &= ",0"


                    '（入院）
                    'B《本人》01～15
                    retsql &= ",0"
                    ' Data value 31, filling J201201, because the nulls and C01–C14 already used
                    ' 29 positions.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    'B《家族》01～15
                    retsql &= ",0"
                    ' Data value 46, filling J201301.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    '限度額適用認定証（特中）
                    '《本人》01～15
                    retsql &= ",0"
                    ' Data value 61, filling J201401.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    '《家族》01～15
                    retsql &= ",0"
                    ' Data value 76, filling J201501.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    '資格喪失後受診（特中）
                    '《本人》01～15
                    retsql &= ",0"
                    ' Data value 91, filling J201601.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    '《家族》01～15
                    retsql &= ",0"
                    ' Data value 106, filling J201701.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    '領収証（特中）
                    '01～15
                    retsql &= ",0"
                    ' Data value 121, filling J201801.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    '受領委任払（特中）
                    '01～15
                    retsql &= ",0"
                    ' Data value 136, filling J201901.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"


                    '外来16_02～16_11
                    retsql &= ",0"
                    ' Data value 151, the first of the J2161 columns, J216101; the zero just above
                    ' it is value 150 and fills J201915.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"

                    '外来16_12～16_15
                    '計
                    retsql &= ",0"
                    ' Data value 161, filling J216111.
                    retsql &= ",0"
                    retsql &= ",0"
                    retsql &= ",0"


                    '入院17_02～17_11
                    retsql &= ",0"
                    ' Data value 165, the last, filling J216115; this matches the 165 data columns
                    ' listed above.
                    retsql &= ",0"

                    '入院17_12～17_15
                    '計

                    retsql &= ");"

                    '登録
                    db.ExecuteSql(retsql, -1)


                End While
            End If

            ' Reached only when the delete, the select and all inserts have succeeded.
            rtn = True
            ' On any failure this is skipped, and the Catch rethrows a new Exception prefixed with
            ' J070112FS2 that wraps the original.
            Return rtn
        Catch ex As Exception

            '例外が発生した時の処理
            Throw New Exception("J070112FS2 " + ex.Message, ex)
        Finally
            ' Disposes the reader on both success and failure, but only when the select call
            ' returned one.
            If ad IsNot Nothing Then ad.Dispose()
            'オブジェクトの破棄
        End Try
    End Function

#End Region


End Class
