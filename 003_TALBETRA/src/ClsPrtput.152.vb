' Two methods rebuild work tables for one year and one prefecture code by clearing a table,
' selecting key rows from JISY08F211, and inserting one initialised row per key. J08032FS1 fills
' JISYFINP1 and J08032FS2 fills JISYFINP2. They use the same selection query and the same value
' layout, and differ only in the target table and the column-name prefix. Both read the shared
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and run everything through the shared db object.
' The parameter g選択 chooses between one HCD and every HCD flagged in 保険者マスタ. Each method either
' returns True or throws, so callers never receive False.
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Imports System.Text.Encoding
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Rebuilds JISYFINP1. The method empties the table, selects each (NENDO, TCD, HCD) key that
    ''' passes the filter, and inserts one row per key. In that row, the first 15 data columns are
    ''' null and the other 150 are zero. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are not parameters,
    ''' so they must hold the intended values before the call. With g選択 = 0 the method works on the
    ''' single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With g選択 = 1 it works on every HCD whose master SEL is 1. Any
    ''' other value selects no rows.
    ''' </summary>
    Function J08032FS1(ByVal g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader, for example when the delete throws first.
        Dim readerMain As OdbcDataReader = Nothing

        ' Stays False until every statement has run. Because the Catch block always rethrows, this
        ' False value never reaches a caller; the result is True or an exception.
        Dim blnFlg As Boolean = False

        ' The delete has no where clause, so it removes rows for every year and code, not just the
        ' ones about to be inserted. After a successful call the table holds only this call's
        ' keys. This method does not restore the deleted rows if a later step throws.
        Dim strSQL1 As String = "delete from JISYFINP1;"

        Dim strSQL As String

        ' Only the three key columns are read. The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the
        ' names the insert loop uses to read the reader, so renaming them here means changing the
        ' readerMain(...) lookups too.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & (",tb1.TCD as tb1_TCD")
        strSQL = strSQL & (",tb1.HCD as tb1_HCD")
        strSQL = strSQL & " from JISY08F211 as tb1"

        ' gﾈﾝﾄﾞ is wrapped in single quotes, so the database compares NENDO as a string literal.
        ' The value is concatenated straight into the SQL text.
        strSQL = strSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is added unquoted, as a numeric literal. For example, a value of 13
        ' produces "and  tb1.TCD =  13".
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' g選択 becomes a literal on both sides of the or, so the database evaluates the switch.
        ' With g選択 = 0, the text reads "(tb1.HCD = X and 0 = 0) or (... and 0= 1)". Only the first
        ' branch can be true, so only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With g選択 = 1 the
        ' first branch becomes "1 = 0" and only the master-flag branch can match.
        strSQL = strSQL & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or "
        ' A scalar subquery looks up SEL for the current row's TCD and HCD. If 保険者マスタ has no such
        ' row, the subquery yields NULL, "NULL = 1" is not true, and that HCD is dropped even when
        ' g選択 is 1.
        strSQL = strSQL & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        ' The closing "))" ends both the second branch and the outer or-group. The range and DIV
        ' conditions that follow therefore apply to both branches.
        strSQL = strSQL & " and   " & g選択.ToString & "= 1))"
        ' The between test is inclusive, so HCD 300 and HCD 887 both qualify. If g選択 is 0 and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is outside this range (say 200), no rows are selected and the table stays
        ' empty.
        strSQL = strSQL & "  and  tb1.HCD between 300 and 887"
        ' Only source rows with DIV equal to 1 are considered, whichever branch of the HCD test
        ' matched.
        strSQL = strSQL & "  and  tb1.DIV = 1"


        ' Every database call sits inside this block, so any failure is reported with the method
        ' name attached.
        Try
            '　ワーク初期化
            db.ExecuteSql(strSQL1, -1)
            ' The delete runs before the select. A failing select therefore still leaves the work
            ' table emptied.
            readerMain = db.ExecuteSql2(strSQL, -1)

            ' When the select returns nothing, the loop is skipped, the table stays empty after
            ' the delete, and the method still returns True. An empty selection is not an error.
            If readerMain.HasRows = True Then
                ' Each Read moves to one selected key row. Each row leads to exactly one insert
                ' below, so the number of inserted rows equals the number of selected rows.
                While readerMain.Read()

                    ' The statement is rebuilt from scratch for every row. The column list and the
                    ' values list are matched purely by position, so any column added or removed
                    ' here needs a value added or removed at the same place below.
                    Dim strSQL70 As String = "insert into JISYFINP1("
                    strSQL70 = strSQL70 & "  NENDO"
                    strSQL70 = strSQL70 & " ," & "TCD"
                    strSQL70 = strSQL70 & " ," & "HCD"

                    ' The data columns come in 11 groups of 15, with suffixes 01 through 15. The
                    ' groups are J10100xx, J1011xx through J1019xx, and J1161xx. That makes 165
                    ' data columns after the three key columns, 168 in total.
                    strSQL70 = strSQL70 & " ," & "J101001"
                    strSQL70 = strSQL70 & " ," & "J101002"
                    strSQL70 = strSQL70 & " ," & "J101003"
                    strSQL70 = strSQL70 & " ," & "J101004"
                    strSQL70 = strSQL70 & " ," & "J101005"
                    strSQL70 = strSQL70 & " ," & "J101006"
                    strSQL70 = strSQL70 & " ," & "J101007"
                    strSQL70 = strSQL70 & " ," & "J101008"
                    strSQL70 = strSQL70 & " ," & "J101009"
                    strSQL70 = strSQL70 & " ," & "J101010"
                    strSQL70 = strSQL70 & " ," & "J101011"
                    strSQL70 = strSQL70 & " ," & "J101012"
                    strSQL70 = strSQL70 & " ," & "J101013"
                    strSQL70 = strSQL70 & " ," & "J101014"
                    strSQL70 = strSQL70 & " ," & "J101015"
                    ' This starts the second group of 15. From this group onward, each column
                    ' receives a zero instead of a null in the values list.
                    strSQL70 = strSQL70 & " ," & "J101101"
                    strSQL70 = strSQL70 & " ," & "J101102"
                    strSQL70 = strSQL70 & " ," & "J101103"
                    strSQL70 = strSQL70 & " ," & "J101104"
                    strSQL70 = strSQL70 & " ," & "J101105"
                    strSQL70 = strSQL70 & " ," & "J101106"
                    strSQL70 = strSQL70 & " ," & "J101107"
                    strSQL70 = strSQL70 & " ," & "J101108"
                    strSQL70 = strSQL70 & " ," & "J101109"
                    strSQL70 = strSQL70 & " ," & "J101110"
                    strSQL70 = strSQL70 & " ," & "J101111"
                    strSQL70 = strSQL70 & " ," & "J101112"
                    strSQL70 = strSQL70 & " ," & "J101113"
                    strSQL70 = strSQL70 & " ," & "J101114"
                    strSQL70 = strSQL70 & " ," & "J101115"
                    strSQL70 = strSQL70 & " ," & "J101201"
                    strSQL70 = strSQL70 & " ," & "J101202"
                    strSQL70 = strSQL70 & " ," & "J101203"
                    strSQL70 = strSQL70 & " ," & "J101204"
                    strSQL70 = strSQL70 & " ," & "J101205"
                    strSQL70 = strSQL70 & " ," & "J101206"
                    strSQL70 = strSQL70 & " ," & "J101207"
                    strSQL70 = strSQL70 & " ," & "J101208"
                    strSQL70 = strSQL70 & " ," & "J101209"
                    strSQL70 = strSQL70 & " ," & "J101210"
                    strSQL70 = strSQL70 & " ," & "J101211"
                    strSQL70 = strSQL70 & " ," & "J101212"
                    strSQL70 = strSQL70 & " ," & "J101213"
                    strSQL70 = strSQL70 & " ," & "J101214"
                    strSQL70 = strSQL70 & " ," & "J101215"
                    strSQL70 = strSQL70 & " ," & "J101301"
                    strSQL70 = strSQL70 & " ," & "J101302"
                    strSQL70 = strSQL70 & " ," & "J101303"
                    strSQL70 = strSQL70 & " ," & "J101304"
                    strSQL70 = strSQL70 & " ," & "J101305"
                    strSQL70 = strSQL70 & " ," & "J101306"
                    strSQL70 = strSQL70 & " ," & "J101307"
                    strSQL70 = strSQL70 & " ," & "J101308"
                    strSQL70 = strSQL70 & " ," & "J101309"
                    strSQL70 = strSQL70 & " ," & "J101310"
                    strSQL70 = strSQL70 & " ," & "J101311"
                    strSQL70 = strSQL70 & " ," & "J101312"
                    strSQL70 = strSQL70 & " ," & "J101313"
                    strSQL70 = strSQL70 & " ," & "J101314"
                    strSQL70 = strSQL70 & " ," & "J101315"
                    strSQL70 = strSQL70 & " ," & "J101401"
                    strSQL70 = strSQL70 & " ," & "J101402"
                    strSQL70 = strSQL70 & " ," & "J101403"
                    strSQL70 = strSQL70 & " ," & "J101404"
                    strSQL70 = strSQL70 & " ," & "J101405"
                    strSQL70 = strSQL70 & " ," & "J101406"
                    strSQL70 = strSQL70 & " ," & "J101407"
                    strSQL70 = strSQL70 & " ," & "J101408"
                    strSQL70 = strSQL70 & " ," & "J101409"
                    strSQL70 = strSQL70 & " ," & "J101410"
                    strSQL70 = strSQL70 & " ," & "J101411"
                    strSQL70 = strSQL70 & " ," & "J101412"
                    strSQL70 = strSQL70 & " ," & "J101413"
                    strSQL70 = strSQL70 & " ," & "J101414"
                    strSQL70 = strSQL70 & " ," & "J101415"
                    strSQL70 = strSQL70 & " ," & "J101501"
                    strSQL70 = strSQL70 & " ," & "J101502"
                    strSQL70 = strSQL70 & " ," & "J101503"
                    strSQL70 = strSQL70 & " ," & "J101504"
                    strSQL70 = strSQL70 & " ," & "J101505"
                    strSQL70 = strSQL70 & " ," & "J101506"
                    strSQL70 = strSQL70 & " ," & "J101507"
                    strSQL70 = strSQL70 & " ," & "J101508"
                    strSQL70 = strSQL70 & " ," & "J101509"
                    strSQL70 = strSQL70 & " ," & "J101510"
                    strSQL70 = strSQL70 & " ," & "J101511"
                    strSQL70 = strSQL70 & " ," & "J101512"
                    strSQL70 = strSQL70 & " ," & "J101513"
                    strSQL70 = strSQL70 & " ," & "J101514"
                    strSQL70 = strSQL70 & " ," & "J101515"
                    strSQL70 = strSQL70 & " ," & "J101601"
                    strSQL70 = strSQL70 & " ," & "J101602"
                    strSQL70 = strSQL70 & " ," & "J101603"
                    strSQL70 = strSQL70 & " ," & "J101604"
                    strSQL70 = strSQL70 & " ," & "J101605"
                    strSQL70 = strSQL70 & " ," & "J101606"
                    strSQL70 = strSQL70 & " ," & "J101607"
                    strSQL70 = strSQL70 & " ," & "J101608"
                    strSQL70 = strSQL70 & " ," & "J101609"
                    strSQL70 = strSQL70 & " ," & "J101610"
                    strSQL70 = strSQL70 & " ," & "J101611"
                    strSQL70 = strSQL70 & " ," & "J101612"
                    strSQL70 = strSQL70 & " ," & "J101613"
                    strSQL70 = strSQL70 & " ," & "J101614"
                    strSQL70 = strSQL70 & " ," & "J101615"
                    strSQL70 = strSQL70 & " ," & "J101701"
                    strSQL70 = strSQL70 & " ," & "J101702"
                    strSQL70 = strSQL70 & " ," & "J101703"
                    strSQL70 = strSQL70 & " ," & "J101704"
                    strSQL70 = strSQL70 & " ," & "J101705"
                    strSQL70 = strSQL70 & " ," & "J101706"
                    strSQL70 = strSQL70 & " ," & "J101707"
                    strSQL70 = strSQL70 & " ," & "J101708"
                    strSQL70 = strSQL70 & " ," & "J101709"
                    strSQL70 = strSQL70 & " ," & "J101710"
                    strSQL70 = strSQL70 & " ," & "J101711"
                    strSQL70 = strSQL70 & " ," & "J101712"
                    strSQL70 = strSQL70 & " ," & "J101713"
                    strSQL70 = strSQL70 & " ," & "J101714"
                    strSQL70 = strSQL70 & " ," & "J101715"
                    strSQL70 = strSQL70 & " ," & "J101801"
                    strSQL70 = strSQL70 & " ," & "J101802"
                    strSQL70 = strSQL70 & " ," & "J101803"
                    strSQL70 = strSQL70 & " ," & "J101804"
                    strSQL70 = strSQL70 & " ," & "J101805"
                    strSQL70 = strSQL70 & " ," & "J101806"
                    strSQL70 = strSQL70 & " ," & "J101807"
                    strSQL70 = strSQL70 & " ," & "J101808"
                    strSQL70 = strSQL70 & " ," & "J101809"
                    strSQL70 = strSQL70 & " ," & "J101810"
                    strSQL70 = strSQL70 & " ," & "J101811"
                    strSQL70 = strSQL70 & " ," & "J101812"
                    strSQL70 = strSQL70 & " ," & "J101813"
                    strSQL70 = strSQL70 & " ," & "J101814"
                    strSQL70 = strSQL70 & " ," & "J101815"
                    strSQL70 = strSQL70 & " ," & "J101901"
                    strSQL70 = strSQL70 & " ," & "J101902"
                    strSQL70 = strSQL70 & " ," & "J101903"
                    strSQL70 = strSQL70 & " ," & "J101904"
                    strSQL70 = strSQL70 & " ," & "J101905"
                    strSQL70 = strSQL70 & " ," & "J101906"
                    strSQL70 = strSQL70 & " ," & "J101907"
                    strSQL70 = strSQL70 & " ," & "J101908"
                    strSQL70 = strSQL70 & " ," & "J101909"
                    strSQL70 = strSQL70 & " ," & "J101910"
                    strSQL70 = strSQL70 & " ," & "J101911"
                    strSQL70 = strSQL70 & " ," & "J101912"
                    strSQL70 = strSQL70 & " ," & "J101913"
                    strSQL70 = strSQL70 & " ," & "J101914"
                    strSQL70 = strSQL70 & " ," & "J101915"
                    ' J1161xx is the last group. Its 15 columns take the final 15 zeros of the
                    ' values list.
                    strSQL70 = strSQL70 & " ," & "J116101"
                    strSQL70 = strSQL70 & " ," & "J116102"
                    strSQL70 = strSQL70 & " ," & "J116103"
                    strSQL70 = strSQL70 & " ," & "J116104"
                    strSQL70 = strSQL70 & " ," & "J116105"
                    strSQL70 = strSQL70 & " ," & "J116106"
                    strSQL70 = strSQL70 & " ," & "J116107"
                    strSQL70 = strSQL70 & " ," & "J116108"
                    strSQL70 = strSQL70 & " ," & "J116109"
                    strSQL70 = strSQL70 & " ," & "J116110"
                    strSQL70 = strSQL70 & " ," & "J116111"
                    strSQL70 = strSQL70 & " ," & "J116112"
                    strSQL70 = strSQL70 & " ," & "J116113"
                    strSQL70 = strSQL70 & " ," & "J116114"
                    strSQL70 = strSQL70 & " ," & "J116115"
                    ' Closes the column list of 168 names. The values list that follows must
                    ' supply 168 entries in the same order.
                    strSQL70 = strSQL70 & ")"

                    ' The values list holds the three keys from the current reader row, then 15
                    ' nulls, then 150 zeros. These are 3 + 15 + 150 = 168 entries, one per listed
                    ' column.
                    strSQL70 = strSQL70 & " values("
                    ' NENDO is put back inside single quotes as a string literal, matching how the
                    ' select compared it. The reader value is joined into the text with +, as
                    ' Object concatenation, and is not escaped.
                    strSQL70 += " '" + readerMain("tb1_NENDO") + "'"

                    ' TCD and HCD are written unquoted through ToString, so they go in as the same
                    ' numeric literals the select returned. For example, an HCD of 350 becomes
                    ' ",350".
                    strSQL70 = strSQL70 & "," & readerMain("tb1_TCD").ToString
                    strSQL70 = strSQL70 & "," & readerMain("tb1_HCD").ToString
                    ' These 15 nulls line up with J101001 through J101015, the first column group.
                    ' Only that group starts as null; every other data column starts at zero.
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    ' From here on there are 150 zeros. They cover J101101 through J101915 (9
                    ' groups of 15, which is 135) plus J116101 through J116115 (15), and 135 + 15
                    ' = 150.
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    ' The closing parenthesis ends the values list and the semicolon ends the
                    ' statement. The text is complete only once this line has run.
                    strSQL70 = strSQL70 & ");"
                    ' One insert runs per selected row. For example, if g選択 is 1 and 12 HCDs are
                    ' flagged, 12 separate inserts run here. If one of them fails, the rows
                    ' already inserted stay, and the exception leaves the loop.
                    db.ExecuteSql(strSQL70, -1)
                End While
            End If
            ' This line is reached only after the delete, the select and every insert have
            ' completed without throwing.
            blnFlg = True

        Catch ex As Exception
            ' Any failure is rethrown with the method name in front of the original message, for
            ' example "J08032FS1 " followed by that message. The original exception is kept as the
            ' inner exception, so callers can tell which of the two methods failed.
            Throw New Exception("J08032FS1 " & ex.Message, ex)
        Finally
            ' The Finally block runs on both success and failure. The Nothing check covers the
            ' case where an exception was thrown before ExecuteSql2 assigned the reader.
            If readerMain IsNot Nothing Then
                readerMain.Dispose()
            End If
        End Try
        ' Only True can arrive here, because every failure path leaves through the rethrow above.
        Return blnFlg
    End Function


    ''' <summary>
    ''' Rebuilds JISYFINP2 by the same steps as J08032FS1. It uses the same global key values, the
    ''' same g選択 switch, and the same null/zero layout, but the target table is JISYFINP2 and the
    ''' column prefix is J2. A change to the selection rules in one method leaves the other
    ''' unchanged, so the two query texts must be edited together to keep them in step.
    ''' </summary>
    Function J08032FS2(ByVal g選択 As Integer) As Boolean
        ' As in J08032FS1, it starts as Nothing so that the Finally block disposes only a reader
        ' that was actually returned.
        Dim readerMain As OdbcDataReader = Nothing

        ' True is set only after the whole rebuild succeeds. Because the Catch block always
        ' rethrows, callers see True or an exception, never False.
        Dim blnFlg As Boolean = False

        ' The delete clears all of JISYFINP2 without a where clause. Running this method never
        ' touches JISYFINP1, so a caller that needs both tables must call both methods.
        Dim strSQL1 As String = "delete from JISYFINP2;"

        Dim strSQL As String

        ' The select is the same text as in J08032FS1, including the tb1_ aliases used by the
        ' loop. Both tables therefore receive the same key rows for the same global values and
        ' g選択.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & (",tb1.TCD as tb1_TCD")
        strSQL = strSQL & (",tb1.HCD as tb1_HCD")
        strSQL = strSQL & " from JISY08F211 as tb1"

        ' The year is compared as a quoted string, and the TCD and HCD values on the next lines
        ' are compared as unquoted numeric literals.
        strSQL = strSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' This is the same two-way switch. g選択 = 0 keeps only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, g選択 = 1 keeps
        ' HCDs whose master SEL is 1, and any other value makes both branches false, so no rows
        ' come back.
        strSQL = strSQL & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0) or "
        ' An HCD with no matching 保険者マスタ row gives a NULL subquery result and is excluded under
        ' g選択 = 1.
        strSQL = strSQL & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        strSQL = strSQL & " and   " & g選択.ToString & "= 1))"
        ' The range 300 to 887 is inclusive and applies after the or-group, whichever branch
        ' matched.
        strSQL = strSQL & "  and  tb1.HCD between 300 and 887"
        strSQL = strSQL & "  and  tb1.DIV = 1"


        Try
            '　ワーク初期化
            db.ExecuteSql(strSQL1, -1)
            ' The delete has already run when this select executes. An error here leaves JISYFINP2
            ' empty and reaches the caller as a "J08032FS2 " exception.
            readerMain = db.ExecuteSql2(strSQL, -1)

            ' A selection with no rows leaves JISYFINP2 empty, and the method still reports
            ' success.
            If readerMain.HasRows = True Then
                While readerMain.Read()

                    ' The insert text is built fresh for each row, with columns and values paired
                    ' by position only.
                    Dim strSQL70 As String = "insert into JISYFINP2("
                    strSQL70 = strSQL70 & "  NENDO"
                    strSQL70 = strSQL70 & " ," & "TCD"
                    strSQL70 = strSQL70 & " ," & "HCD"

                    ' The column list uses the same 11 groups of 15 as JISYFINP1, with the J1
                    ' prefix replaced by J2. The groups are J20100xx, J2011xx through J2019xx, and
                    ' J2161xx, which gives 165 data columns plus 3 keys.
                    strSQL70 = strSQL70 & " ," & "J201001"
                    strSQL70 = strSQL70 & " ," & "J201002"
                    strSQL70 = strSQL70 & " ," & "J201003"
                    strSQL70 = strSQL70 & " ," & "J201004"
                    strSQL70 = strSQL70 & " ," & "J201005"
                    strSQL70 = strSQL70 & " ," & "J201006"
                    strSQL70 = strSQL70 & " ," & "J201007"
                    strSQL70 = strSQL70 & " ," & "J201008"
                    strSQL70 = strSQL70 & " ," & "J201009"
                    strSQL70 = strSQL70 & " ," & "J201010"
                    strSQL70 = strSQL70 & " ," & "J201011"
                    strSQL70 = strSQL70 & " ," & "J201012"
                    strSQL70 = strSQL70 & " ," & "J201013"
                    strSQL70 = strSQL70 & " ," & "J201014"
                    strSQL70 = strSQL70 & " ," & "J201015"
                    ' The second group starts here. It and every later group receive zeros.
                    strSQL70 = strSQL70 & " ," & "J201101"
                    strSQL70 = strSQL70 & " ," & "J201102"
                    strSQL70 = strSQL70 & " ," & "J201103"
                    strSQL70 = strSQL70 & " ," & "J201104"
                    strSQL70 = strSQL70 & " ," & "J201105"
                    strSQL70 = strSQL70 & " ," & "J201106"
                    strSQL70 = strSQL70 & " ," & "J201107"
                    strSQL70 = strSQL70 & " ," & "J201108"
                    strSQL70 = strSQL70 & " ," & "J201109"
                    strSQL70 = strSQL70 & " ," & "J201110"
                    strSQL70 = strSQL70 & " ," & "J201111"
                    strSQL70 = strSQL70 & " ," & "J201112"
                    strSQL70 = strSQL70 & " ," & "J201113"
                    strSQL70 = strSQL70 & " ," & "J201114"
                    strSQL70 = strSQL70 & " ," & "J201115"
                    strSQL70 = strSQL70 & " ," & "J201201"
                    strSQL70 = strSQL70 & " ," & "J201202"
                    strSQL70 = strSQL70 & " ," & "J201203"
                    strSQL70 = strSQL70 & " ," & "J201204"
                    strSQL70 = strSQL70 & " ," & "J201205"
                    strSQL70 = strSQL70 & " ," & "J201206"
                    strSQL70 = strSQL70 & " ," & "J201207"
                    strSQL70 = strSQL70 & " ," & "J201208"
                    strSQL70 = strSQL70 & " ," & "J201209"
                    strSQL70 = strSQL70 & " ," & "J201210"
                    strSQL70 = strSQL70 & " ," & "J201211"
                    strSQL70 = strSQL70 & " ," & "J201212"
                    strSQL70 = strSQL70 & " ," & "J201213"
                    strSQL70 = strSQL70 & " ," & "J201214"
                    strSQL70 = strSQL70 & " ," & "J201215"
                    strSQL70 = strSQL70 & " ," & "J201301"
                    strSQL70 = strSQL70 & " ," & "J201302"
                    strSQL70 = strSQL70 & " ," & "J201303"
                    strSQL70 = strSQL70 & " ," & "J201304"
                    strSQL70 = strSQL70 & " ," & "J201305"
                    strSQL70 = strSQL70 & " ," & "J201306"
                    strSQL70 = strSQL70 & " ," & "J201307"
                    strSQL70 = strSQL70 & " ," & "J201308"
                    strSQL70 = strSQL70 & " ," & "J201309"
                    strSQL70 = strSQL70 & " ," & "J201310"
                    strSQL70 = strSQL70 & " ," & "J201311"
                    strSQL70 = strSQL70 & " ," & "J201312"
                    strSQL70 = strSQL70 & " ," & "J201313"
                    strSQL70 = strSQL70 & " ," & "J201314"
                    strSQL70 = strSQL70 & " ," & "J201315"
                    strSQL70 = strSQL70 & " ," & "J201401"
                    strSQL70 = strSQL70 & " ," & "J201402"
                    strSQL70 = strSQL70 & " ," & "J201403"
                    strSQL70 = strSQL70 & " ," & "J201404"
                    strSQL70 = strSQL70 & " ," & "J201405"
                    strSQL70 = strSQL70 & " ," & "J201406"
                    strSQL70 = strSQL70 & " ," & "J201407"
                    strSQL70 = strSQL70 & " ," & "J201408"
                    strSQL70 = strSQL70 & " ," & "J201409"
                    strSQL70 = strSQL70 & " ," & "J201410"
                    strSQL70 = strSQL70 & " ," & "J201411"
                    strSQL70 = strSQL70 & " ," & "J201412"
                    strSQL70 = strSQL70 & " ," & "J201413"
                    strSQL70 = strSQL70 & " ," & "J201414"
                    strSQL70 = strSQL70 & " ," & "J201415"
                    strSQL70 = strSQL70 & " ," & "J201501"
                    strSQL70 = strSQL70 & " ," & "J201502"
                    strSQL70 = strSQL70 & " ," & "J201503"
                    strSQL70 = strSQL70 & " ," & "J201504"
                    strSQL70 = strSQL70 & " ," & "J201505"
                    strSQL70 = strSQL70 & " ," & "J201506"
                    strSQL70 = strSQL70 & " ," & "J201507"
                    strSQL70 = strSQL70 & " ," & "J201508"
                    strSQL70 = strSQL70 & " ," & "J201509"
                    strSQL70 = strSQL70 & " ," & "J201510"
                    strSQL70 = strSQL70 & " ," & "J201511"
                    strSQL70 = strSQL70 & " ," & "J201512"
                    strSQL70 = strSQL70 & " ," & "J201513"
                    strSQL70 = strSQL70 & " ," & "J201514"
                    strSQL70 = strSQL70 & " ," & "J201515"
                    strSQL70 = strSQL70 & " ," & "J201601"
                    strSQL70 = strSQL70 & " ," & "J201602"
                    strSQL70 = strSQL70 & " ," & "J201603"
                    strSQL70 = strSQL70 & " ," & "J201604"
                    strSQL70 = strSQL70 & " ," & "J201605"
                    strSQL70 = strSQL70 & " ," & "J201606"
                    strSQL70 = strSQL70 & " ," & "J201607"
                    strSQL70 = strSQL70 & " ," & "J201608"
                    strSQL70 = strSQL70 & " ," & "J201609"
                    strSQL70 = strSQL70 & " ," & "J201610"
                    strSQL70 = strSQL70 & " ," & "J201611"
                    strSQL70 = strSQL70 & " ," & "J201612"
                    strSQL70 = strSQL70 & " ," & "J201613"
                    strSQL70 = strSQL70 & " ," & "J201614"
                    strSQL70 = strSQL70 & " ," & "J201615"
                    strSQL70 = strSQL70 & " ," & "J201701"
                    strSQL70 = strSQL70 & " ," & "J201702"
                    strSQL70 = strSQL70 & " ," & "J201703"
                    strSQL70 = strSQL70 & " ," & "J201704"
                    strSQL70 = strSQL70 & " ," & "J201705"
                    strSQL70 = strSQL70 & " ," & "J201706"
                    strSQL70 = strSQL70 & " ," & "J201707"
                    strSQL70 = strSQL70 & " ," & "J201708"
                    strSQL70 = strSQL70 & " ," & "J201709"
                    strSQL70 = strSQL70 & " ," & "J201710"
                    strSQL70 = strSQL70 & " ," & "J201711"
                    strSQL70 = strSQL70 & " ," & "J201712"
                    strSQL70 = strSQL70 & " ," & "J201713"
                    strSQL70 = strSQL70 & " ," & "J201714"
                    strSQL70 = strSQL70 & " ," & "J201715"
                    strSQL70 = strSQL70 & " ," & "J201801"
                    strSQL70 = strSQL70 & " ," & "J201802"
                    strSQL70 = strSQL70 & " ," & "J201803"
                    strSQL70 = strSQL70 & " ," & "J201804"
                    strSQL70 = strSQL70 & " ," & "J201805"
                    strSQL70 = strSQL70 & " ," & "J201806"
                    strSQL70 = strSQL70 & " ," & "J201807"
                    strSQL70 = strSQL70 & " ," & "J201808"
                    strSQL70 = strSQL70 & " ," & "J201809"
                    strSQL70 = strSQL70 & " ," & "J201810"
                    strSQL70 = strSQL70 & " ," & "J201811"
                    strSQL70 = strSQL70 & " ," & "J201812"
                    strSQL70 = strSQL70 & " ," & "J201813"
                    strSQL70 = strSQL70 & " ," & "J201814"
                    strSQL70 = strSQL70 & " ," & "J201815"
                    strSQL70 = strSQL70 & " ," & "J201901"
                    strSQL70 = strSQL70 & " ," & "J201902"
                    strSQL70 = strSQL70 & " ," & "J201903"
                    strSQL70 = strSQL70 & " ," & "J201904"
                    strSQL70 = strSQL70 & " ," & "J201905"
                    strSQL70 = strSQL70 & " ," & "J201906"
                    strSQL70 = strSQL70 & " ," & "J201907"
                    strSQL70 = strSQL70 & " ," & "J201908"
                    strSQL70 = strSQL70 & " ," & "J201909"
                    strSQL70 = strSQL70 & " ," & "J201910"
                    strSQL70 = strSQL70 & " ," & "J201911"
                    strSQL70 = strSQL70 & " ," & "J201912"
                    strSQL70 = strSQL70 & " ," & "J201913"
                    strSQL70 = strSQL70 & " ," & "J201914"
                    strSQL70 = strSQL70 & " ," & "J201915"
                    ' J2161xx is the last group and takes the final 15 zeros.
                    strSQL70 = strSQL70 & " ," & "J216101"
                    strSQL70 = strSQL70 & " ," & "J216102"
                    strSQL70 = strSQL70 & " ," & "J216103"
                    strSQL70 = strSQL70 & " ," & "J216104"
                    strSQL70 = strSQL70 & " ," & "J216105"
                    strSQL70 = strSQL70 & " ," & "J216106"
                    strSQL70 = strSQL70 & " ," & "J216107"
                    strSQL70 = strSQL70 & " ," & "J216108"
                    strSQL70 = strSQL70 & " ," & "J216109"
                    strSQL70 = strSQL70 & " ," & "J216110"
                    strSQL70 = strSQL70 & " ," & "J216111"
                    strSQL70 = strSQL70 & " ," & "J216112"
                    strSQL70 = strSQL70 & " ," & "J216113"
                    strSQL70 = strSQL70 & " ," & "J216114"
                    strSQL70 = strSQL70 & " ," & "J216115"

                    ' The column list of 168 names is complete. The 168 values below must follow
                    ' the same order.
                    strSQL70 = strSQL70 & ")"

                    ' The values are the three reader keys, 15 nulls and 150 zeros, which totals
                    ' 168.
                    strSQL70 = strSQL70 & " values("
                    ' NENDO is re-quoted as a string literal and joined with + as Object
                    ' concatenation, without escaping. This matches how J08032FS1 writes the same
                    ' key.
                    strSQL70 += " '" + readerMain("tb1_NENDO") + "'"

                    ' TCD and HCD are numeric literals produced with ToString, unquoted.
                    strSQL70 = strSQL70 & "," & readerMain("tb1_TCD").ToString
                    strSQL70 = strSQL70 & "," & readerMain("tb1_HCD").ToString
                    ' The 15 nulls match J201001 through J201015, the only group that starts as
                    ' null.
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    strSQL70 = strSQL70 & "," & "null"
                    ' The 150 zeros cover J201101 through J201915 (135 columns) and J216101
                    ' through J216115 (15 columns).
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    strSQL70 = strSQL70 & "," & "0"
                    ' This closes the values list and ends the statement with a semicolon.
                    strSQL70 = strSQL70 & ");"
                    ' Each selected key gets its own insert. A failure part-way leaves the earlier
                    ' inserts in place and exits the loop through the Catch block.
                    db.ExecuteSql(strSQL70, -1)
                End While
            End If
            ' This line is reached only after the delete, the select and every per-row insert
            ' succeed.
            blnFlg = True

        Catch ex As Exception
            ' The message gets the prefix "J08032FS2 ", and the original exception is kept as the
            ' inner exception, so a log shows which table's rebuild failed.
            Throw New Exception("J08032FS2 " & ex.Message, ex)
        Finally
            ' The reader is disposed on every exit path. The check skips disposal when the failure
            ' came before ExecuteSql2 returned.
            If readerMain IsNot Nothing Then
                readerMain.Dispose()
            End If
        End Try
        ' Only True can reach this return; failures leave through the rethrow in the Catch block.
        Return blnFlg
    End Function

End Class
