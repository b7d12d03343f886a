' Rebuilds two report work tables by emptying each one and then writing one placeholder row for
' every matching insurer record. J07021FZS3 fills JISYFINP3 and J07021FZS4 fills JISYFINP4; both
' follow the same steps and differ only in the target table and the J301/J401 column prefix. Each
' reads year, prefecture code and insurer code from JISY08F21F, filtered by the shared fields
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and by the g選択 argument. It then inserts those keys with
' every detail column set to null or zero, all through the shared db object. The delete runs
' before the read, so after a successful call the table holds only that call's rows.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    '==============================================================
    '概要　　事業所一覧
    '引数　　[g選択]（0:保険者単位,1:都道府県単位）
    '戻り値　正常：True　異常：False
    '機能　　事業所一覧
    '==============================================================
    Public Function J07021FZS3(ByVal g選択 As Integer) As Boolean

        ' Declared outside Try so the Finally block can dispose it even when ExecuteSql2 or a
        ' later insert throws; it is still Nothing if the failure comes before the select runs.
        Dim dr As OdbcDataReader = Nothing
        ' Set to True only just before the return, and every failure leaves through the rethrow in
        ' the Catch block, so callers see either True or an exception, never False.
        Dim vrResult As Boolean = False

        ' Everything from the delete to the last insert sits in one Try, so an error at any step
        ' ends the method through the same Catch and Finally.
        Try

            '=============================================================================
            '-  帳票ワークリセット
            '=============================================================================
            Dim wrk_del As String
            ' The delete has no where clause, so rows for every year, prefecture and insurer are
            ' cleared, not just those of the current selection; a second call with other global
            ' values replaces the first call's rows.
            wrk_del = "delete from " + "JISYFINP3" + ";"
            ' Runs before the select, so if the select or an insert later fails, the table has
            ' already been emptied and may hold only part of the new rows.
            db.ExecuteSql(wrk_del)

            '=============================================================================
            '-  ②　帳票ワーク　読込
            '=============================================================================
            Dim strs1 As String
            ' Only the three key columns are read; the detail columns the work table needs are
            ' written as constants in the insert below.
            strs1 = "select "
            strs1 += " tb1.NENDO" & " as tb1_NENDO"
            strs1 += ",tb1.TCD" & " as tb1_TCD"
            strs1 += ",tb1.HCD" & " as tb1_HCD"
            ' The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the names the insert later reads from
            ' the reader, so they must stay in step with the dr(...) lookups.
            strs1 += " from " & "JISY08F21F" & " as tb1"

            ' The year is compared as quoted text, while the prefecture and insurer codes are
            ' placed unquoted, so those two globals are expected to hold numeric values.
            strs1 += "  where tb1." & "NENDO" & " =  '" & gﾈﾝﾄﾞ & "' " & " "
            ' The prefecture filter applies in both selection modes; only the insurer part below
            ' depends on g選択.
            strs1 += "and " & " tb1." & "TCD" & " =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
            ' g選択 is written into the SQL as a literal, so each branch ends in a constant test.
            ' With g選択 = 0 the text reads "(tb1.HCD = <insurer> and 0 = 0) or (... = 1 and 0= 1)",
            ' so only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With g選択 = 1 the first branch is false,
            ' and each insurer of the prefecture matches when its SEL in 保険者マスタ equals 1; a
            ' missing master row gives a null comparison, so the record is left out. Any other
            ' value makes both branches false and selects nothing.
            strs1 += " and " & " " + "((" & "tb1." & "HCD" & " =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " + " and " & "  " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ" & " where  TCD = tb1.TCD " & " and  HCD = tb1.HCD" & ") " & " = 1 " + " and " + "  " & g選択.ToString & "= 1))"
            ' The bounds are numeric literals, so the leading zeros carry no meaning: the range is
            ' 1 to 887 inclusive and applies in both selection modes.
            strs1 += "  and " & " tb1.HCD between 001 and 887" & " "
            ' Only records whose DIV equals 1 are taken, again in both modes.
            strs1 += " and " & " tb1.DIV" & " = 1"

            '=============================================================================
            '-  ④　帳票ワーク　登録
            '=============================================================================
            dr = db.ExecuteSql2(strs1)
            ' When the select returns nothing, the loop is skipped and the function still returns
            ' True, leaving the work table empty.
            If dr.HasRows = True Then
                ' One insert is issued per selected record, each as its own statement; rows
                ' written before a failing insert stay in the table, since nothing here groups
                ' them in a transaction.
                Do While dr.Read
                    ' The statement text is rebuilt from scratch for every record; only the three
                    ' key values change between rows.
                    Dim strs2 As String
                    ' The column list and the values list are matched by position: three keys,
                    ' then 15 columns J301001 to J301015, then eight more groups of 15 (J3011xx to
                    ' J3015xx and J3017xx to J3019xx), 135 detail columns in all. Adding, removing
                    ' or reordering a column needs the same change in the values list.
                    strs2 = "insert into JISYFINP3("
                    strs2 += "  NENDO"
                    strs2 += " ,TCD"
                    strs2 += " ,HCD"
                    ' The first group, J301001 to J301015, receives the 15 null values; every
                    ' later group receives zeros.
                    strs2 += " ,J301001"
                    strs2 += " ,J301002"
                    strs2 += " ,J301003"
                    strs2 += " ,J301004"
                    strs2 += " ,J301005"
                    strs2 += " ,J301006"
                    strs2 += " ,J301007"
                    strs2 += " ,J301008"
                    strs2 += " ,J301009"
                    strs2 += " ,J301010"
                    strs2 += " ,J301011"
                    strs2 += " ,J301012"
                    strs2 += " ,J301013"
                    strs2 += " ,J301014"
                    strs2 += " ,J301015"
                    strs2 += " ,J301101"
                    strs2 += " ,J301102"
                    strs2 += " ,J301103"
                    strs2 += " ,J301104"
                    strs2 += " ,J301105"
                    strs2 += " ,J301106"
                    strs2 += " ,J301107"
                    strs2 += " ,J301108"
                    strs2 += " ,J301109"
                    strs2 += " ,J301110"
                    strs2 += " ,J301111"
                    strs2 += " ,J301112"
                    strs2 += " ,J301113"
                    strs2 += " ,J301114"
                    strs2 += " ,J301115"
                    strs2 += " ,J301201"
                    strs2 += " ,J301202"
                    strs2 += " ,J301203"
                    strs2 += " ,J301204"
                    strs2 += " ,J301205"
                    strs2 += " ,J301206"
                    strs2 += " ,J301207"
                    strs2 += " ,J301208"
                    strs2 += " ,J301209"
                    strs2 += " ,J301210"
                    strs2 += " ,J301211"
                    strs2 += " ,J301212"
                    strs2 += " ,J301213"
                    strs2 += " ,J301214"
                    strs2 += " ,J301215"
                    strs2 += " ,J301301"
                    strs2 += " ,J301302"
                    strs2 += " ,J301303"
                    strs2 += " ,J301304"
                    strs2 += " ,J301305"
                    strs2 += " ,J301306"
                    strs2 += " ,J301307"
                    strs2 += " ,J301308"
                    strs2 += " ,J301309"
                    strs2 += " ,J301310"
                    strs2 += " ,J301311"
                    strs2 += " ,J301312"
                    strs2 += " ,J301313"
                    strs2 += " ,J301314"
                    strs2 += " ,J301315"
                    strs2 += " ,J301401"
                    strs2 += " ,J301402"
                    strs2 += " ,J301403"
                    strs2 += " ,J301404"
                    strs2 += " ,J301405"
                    strs2 += " ,J301406"
                    strs2 += " ,J301407"
                    strs2 += " ,J301408"
                    strs2 += " ,J301409"
                    strs2 += " ,J301410"
                    strs2 += " ,J301411"
                    strs2 += " ,J301412"
                    strs2 += " ,J301413"
                    strs2 += " ,J301414"
                    strs2 += " ,J301415"
                    strs2 += " ,J301501"
                    strs2 += " ,J301502"
                    strs2 += " ,J301503"
                    strs2 += " ,J301504"
                    strs2 += " ,J301505"
                    strs2 += " ,J301506"
                    strs2 += " ,J301507"
                    strs2 += " ,J301508"
                    strs2 += " ,J301509"
                    strs2 += " ,J301510"
                    strs2 += " ,J301511"
                    strs2 += " ,J301512"
                    strs2 += " ,J301513"
                    strs2 += " ,J301514"
                    strs2 += " ,J301515"
                    ' The numbering jumps from the 15xx group straight to 17xx, and the values
                    ' list is counted to match this list as written.
                    strs2 += " ,J301701"
                    strs2 += " ,J301702"
                    strs2 += " ,J301703"
                    strs2 += " ,J301704"
                    strs2 += " ,J301705"
                    strs2 += " ,J301706"
                    strs2 += " ,J301707"
                    strs2 += " ,J301708"
                    strs2 += " ,J301709"
                    strs2 += " ,J301710"
                    strs2 += " ,J301711"
                    strs2 += " ,J301712"
                    strs2 += " ,J301713"
                    strs2 += " ,J301714"
                    strs2 += " ,J301715"
                    strs2 += " ,J301801"
                    strs2 += " ,J301802"
                    strs2 += " ,J301803"
                    strs2 += " ,J301804"
                    strs2 += " ,J301805"
                    strs2 += " ,J301806"
                    strs2 += " ,J301807"
                    strs2 += " ,J301808"
                    strs2 += " ,J301809"
                    strs2 += " ,J301810"
                    strs2 += " ,J301811"
                    strs2 += " ,J301812"
                    strs2 += " ,J301813"
                    strs2 += " ,J301814"
                    strs2 += " ,J301815"
                    strs2 += " ,J301901"
                    strs2 += " ,J301902"
                    strs2 += " ,J301903"
                    strs2 += " ,J301904"
                    strs2 += " ,J301905"
                    strs2 += " ,J301906"
                    strs2 += " ,J301907"
                    strs2 += " ,J301908"
                    strs2 += " ,J301909"
                    strs2 += " ,J301910"
                    strs2 += " ,J301911"
                    strs2 += " ,J301912"
                    strs2 += " ,J301913"
                    strs2 += " ,J301914"
                    strs2 += " ,J301915"
                    ' Closes the column list after 138 names: three keys plus 135 detail columns.
                    strs2 += ")"
                    strs2 += " values("
                    ' The year is wrapped in single quotes as text. For a record with TCD 13 and
                    ' HCD 101, the values part begins " '<year>',13,101,null", then continues with
                    ' 14 more nulls and 120 zeros.
                    strs2 += " '" + dr("tb1_NENDO") + "'"
                    ' TCD and HCD are written back unquoted through ToString, in the same numeric
                    ' form in which they were read.
                    strs2 += "," + dr("tb1_TCD").ToString
                    strs2 += "," + dr("tb1_HCD").ToString
                    ' Fifteen nulls, one for each of J301001 to J301015, leaving that group
                    ' without a value.
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    ' 120 zeros follow, one for each column of the eight groups from J301101 to
                    ' J301915.
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    ' Closes the values list; its 138 entries must equal the 138 column names
                    ' above, or the database rejects the insert.
                    strs2 += ");"

                    ' Executed while the reader dr is still open on the select result, so the
                    ' connection behind db must allow a statement to run during an open read.
                    db.ExecuteSql(strs2)

                Loop
            End If

            ' Reached only after every selected record has been inserted.
            vrResult = True

            Return vrResult

        Catch ex As Exception
            ' Wraps any failure in a new exception whose message starts with the method name and
            ' keeps the original as InnerException, so the cause and its stack trace are kept.
            Throw New Exception("J07021FZS3 " + ex.Message, ex)
        Finally
            ' Runs on both success and failure; dr is Nothing only when the failure happened
            ' before ExecuteSql2 returned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

    '==============================================================
    '概要　　査定（国保連回答状況一覧）
    '引数　　[g選択]（0:保険者単位,1:都道府県単位）
    '戻り値　正常：True　異常：False
    '機能　　査定（国保連回答状況一覧）
    '==============================================================
    Public Function J07021FZS4(ByVal g選択 As Integer) As Boolean

        ' Same lifetime as in J07021FZS3: declared before Try so the Finally block can release it.
        Dim dr As OdbcDataReader = Nothing
        ' Returned only as True; failures surface as the rethrown exception.
        Dim vrResult As Boolean = False

        Try

            '=============================================================================
            '-  帳票ワークリセット
            '=============================================================================
            Dim wrk_del As String
            ' Clears every row of JISYFINP4, whatever year or prefecture it belongs to, before any
            ' read, so a failure further on leaves the table empty or partly filled.
            wrk_del = "delete from " + "JISYFINP4" + ";"
            db.ExecuteSql(wrk_del)

            '=============================================================================
            '-  ②　帳票ワーク　読込
            '=============================================================================
            Dim strs1 As String
            ' The select matches the one in J07021FZS3, so for the same global values and g選択 both
            ' work tables receive the same set of keys.
            strs1 = "select "
            strs1 += " tb1.NENDO" & " as tb1_NENDO"
            strs1 += ",tb1.TCD" & " as tb1_TCD"
            strs1 += ",tb1.HCD" & " as tb1_HCD"
            strs1 += " from " & "JISY08F21F" & " as tb1"

            ' The year is quoted as text; the prefecture and insurer codes are placed as bare
            ' numbers.
            strs1 += "  where tb1." & "NENDO" & " =  '" & gﾈﾝﾄﾞ & "' " & " "
            strs1 += "and " & " tb1." & "TCD" & " =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
            ' As in J07021FZS3: g選択 0 keeps only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps each insurer
            ' of the prefecture whose SEL in 保険者マスタ is 1, and any other value selects no record.
            strs1 += " and " & " " + "((" & "tb1." & "HCD" & " =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " + " and " & "  " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ" & " where  TCD = tb1.TCD " & " and  HCD = tb1.HCD" & ") " & " = 1 " + " and " + "  " & g選択.ToString & "= 1))"
            ' Insurer codes 1 to 887 inclusive; with DIV = 1 below, this filter holds in both
            ' modes.
            strs1 += "  and " & " tb1.HCD between 001 and 887" & " "
            strs1 += " and " & " tb1.DIV" & " = 1"

            '=============================================================================
            '-  ④　帳票ワーク　登録
            '=============================================================================
            dr = db.ExecuteSql2(strs1)
            ' An empty result leaves JISYFINP4 empty and still returns True.
            If dr.HasRows = True Then
                ' One separate insert per record; rows already written stay in place if a later
                ' insert fails.
                Do While dr.Read
                    Dim strs2 As String
                    ' Same positional layout as JISYFINP3 with the J401 prefix: three keys, 15
                    ' columns J401001 to J401015, then groups 11 to 15 and 17 to 19 with 15
                    ' columns each, 135 detail columns in all.
                    strs2 = "insert into JISYFINP4("
                    strs2 += "  NENDO"
                    strs2 += " ,TCD"
                    strs2 += " ,HCD"
                    strs2 += " ,J401001"
                    strs2 += " ,J401002"
                    strs2 += " ,J401003"
                    strs2 += " ,J401004"
                    strs2 += " ,J401005"
                    strs2 += " ,J401006"
                    strs2 += " ,J401007"
                    strs2 += " ,J401008"
                    strs2 += " ,J401009"
                    strs2 += " ,J401010"
                    strs2 += " ,J401011"
                    strs2 += " ,J401012"
                    strs2 += " ,J401013"
                    strs2 += " ,J401014"
                    strs2 += " ,J401015"
                    strs2 += " ,J401101"
                    strs2 += " ,J401102"
                    strs2 += " ,J401103"
                    strs2 += " ,J401104"
                    strs2 += " ,J401105"
                    strs2 += " ,J401106"
                    strs2 += " ,J401107"
                    strs2 += " ,J401108"
                    strs2 += " ,J401109"
                    strs2 += " ,J401110"
                    strs2 += " ,J401111"
                    strs2 += " ,J401112"
                    strs2 += " ,J401113"
                    strs2 += " ,J401114"
                    strs2 += " ,J401115"
                    strs2 += " ,J401201"
                    strs2 += " ,J401202"
                    strs2 += " ,J401203"
                    strs2 += " ,J401204"
                    strs2 += " ,J401205"
                    strs2 += " ,J401206"
                    strs2 += " ,J401207"
                    strs2 += " ,J401208"
                    strs2 += " ,J401209"
                    strs2 += " ,J401210"
                    strs2 += " ,J401211"
                    strs2 += " ,J401212"
                    strs2 += " ,J401213"
                    strs2 += " ,J401214"
                    strs2 += " ,J401215"
                    strs2 += " ,J401301"
                    strs2 += " ,J401302"
                    strs2 += " ,J401303"
                    strs2 += " ,J401304"
                    strs2 += " ,J401305"
                    strs2 += " ,J401306"
                    strs2 += " ,J401307"
                    strs2 += " ,J401308"
                    strs2 += " ,J401309"
                    strs2 += " ,J401310"
                    strs2 += " ,J401311"
                    strs2 += " ,J401312"
                    strs2 += " ,J401313"
                    strs2 += " ,J401314"
                    strs2 += " ,J401315"
                    strs2 += " ,J401401"
                    strs2 += " ,J401402"
                    strs2 += " ,J401403"
                    strs2 += " ,J401404"
                    strs2 += " ,J401405"
                    strs2 += " ,J401406"
                    strs2 += " ,J401407"
                    strs2 += " ,J401408"
                    strs2 += " ,J401409"
                    strs2 += " ,J401410"
                    strs2 += " ,J401411"
                    strs2 += " ,J401412"
                    strs2 += " ,J401413"
                    strs2 += " ,J401414"
                    strs2 += " ,J401415"
                    strs2 += " ,J401501"
                    strs2 += " ,J401502"
                    strs2 += " ,J401503"
                    strs2 += " ,J401504"
                    strs2 += " ,J401505"
                    strs2 += " ,J401506"
                    strs2 += " ,J401507"
                    strs2 += " ,J401508"
                    strs2 += " ,J401509"
                    strs2 += " ,J401510"
                    strs2 += " ,J401511"
                    strs2 += " ,J401512"
                    strs2 += " ,J401513"
                    strs2 += " ,J401514"
                    strs2 += " ,J401515"
                    ' As in the other table, the numbering moves from the 15xx group directly to
                    ' 17xx; the values list is counted to match.
                    strs2 += " ,J401701"
                    strs2 += " ,J401702"
                    strs2 += " ,J401703"
                    strs2 += " ,J401704"
                    strs2 += " ,J401705"
                    strs2 += " ,J401706"
                    strs2 += " ,J401707"
                    strs2 += " ,J401708"
                    strs2 += " ,J401709"
                    strs2 += " ,J401710"
                    strs2 += " ,J401711"
                    strs2 += " ,J401712"
                    strs2 += " ,J401713"
                    strs2 += " ,J401714"
                    strs2 += " ,J401715"
                    strs2 += " ,J401801"
                    strs2 += " ,J401802"
                    strs2 += " ,J401803"
                    strs2 += " ,J401804"
                    strs2 += " ,J401805"
                    strs2 += " ,J401806"
                    strs2 += " ,J401807"
                    strs2 += " ,J401808"
                    strs2 += " ,J401809"
                    strs2 += " ,J401810"
                    strs2 += " ,J401811"
                    strs2 += " ,J401812"
                    strs2 += " ,J401813"
                    strs2 += " ,J401814"
                    strs2 += " ,J401815"
                    strs2 += " ,J401901"
                    strs2 += " ,J401902"
                    strs2 += " ,J401903"
                    strs2 += " ,J401904"
                    strs2 += " ,J401905"
                    strs2 += " ,J401906"
                    strs2 += " ,J401907"
                    strs2 += " ,J401908"
                    strs2 += " ,J401909"
                    strs2 += " ,J401910"
                    strs2 += " ,J401911"
                    strs2 += " ,J401912"
                    strs2 += " ,J401913"
                    strs2 += " ,J401914"
                    strs2 += " ,J401915"
                    strs2 += ")"
                    strs2 += " values("
                    ' For a record with TCD 13 and HCD 101, this builds " '<year>',13,101",
                    ' followed by 15 nulls and 120 zeros.
                    strs2 += " '" + dr("tb1_NENDO") + "'"
                    strs2 += "," + dr("tb1_TCD").ToString
                    strs2 += "," + dr("tb1_HCD").ToString
                    ' Nulls for J401001 to J401015.
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    strs2 += ",null"
                    ' Zeros for the 120 columns J401101 to J401915.
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    strs2 += ",0"
                    ' Closes the values list; 138 values must line up with the 138 columns named
                    ' above.
                    strs2 += ");"

                    ' Runs with the reader still open, in the same way as the insert in
                    ' J07021FZS3.
                    db.ExecuteSql(strs2)

                Loop
            End If

            ' Reached only once every selected record has been written.
            vrResult = True

            Return vrResult

        Catch ex As Exception
            ' Prefixes the message with J07021FZS4 and keeps the original exception as
            ' InnerException.
            Throw New Exception("J07021FZS4 " + ex.Message, ex)
        Finally
            ' Releases the reader on both the success and failure paths; it is Nothing only if the
            ' select never returned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function
End Class
