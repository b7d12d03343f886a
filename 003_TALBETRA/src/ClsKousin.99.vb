' Prepares data for one year (gﾈﾝﾄﾞ) and prefecture code (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) through two routines
' that share the same row filter. J06001更41 empties the work table JISY07WK and refills it from
' JISY08F41, pairing each DIV 01–18 record with its partner at DIV+18. J06001更42 finds the DIV 00
' rows of JISY07002 under the same filter and resets fixed column groups to '' or 0. In both
' routines, gikbn1 chooses between matching HCD against gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (0) and taking every HCD
' whose 保険者マスタ row has SEL = 1 (1).
Option Explicit On

Imports System.Data.Odbc
Imports System.IO.MemoryStream
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsKousin

    '------------------------------------------------------------------------------
    ' Title : Ｊ０６００１更新41
    '------------------------------------------------------------------------------
    Public Function J06001更41(ByVal gikbn1 As Integer) As Boolean

        Dim SQLstr As String
        ' SQLsubstr starts as Nothing, and the first & below treats that as an empty string, so
        ' the HCD condition is built fresh on every call.
        Dim SQLsubstr As String
        Dim OdbcRs1 As OdbcDataReader = Nothing

        ' Starts as False, but the Catch below rethrows every error, so a caller only ever sees
        ' True or an exception.
        J06001更41 = False
        ' Clears the whole work table, not just the current year and prefecture, before refilling
        ' it. This runs outside the Try, so a failure here is not wrapped with the method name. A
        ' failure later in the loop leaves JISY07WK only partly refilled.
        db.ExecuteSql("Delete From JISY07WK")

        SQLstr = "select "
        SQLstr = SQLstr & " tb1.NENDO as tb1_NENDO"                '年度
        SQLstr = SQLstr & ",tb1.TUKI as tb1_TUKI"                  '月
        SQLstr = SQLstr & ",tb1.TCD as tb1_TCD"                    '都道府県
        SQLstr = SQLstr & ",tb1.HCD as tb1_HCD"                    '保険者
        SQLstr = SQLstr & ",tb1.DIV as tb1_DIV"         '識別区分
        SQLstr = SQLstr & ",tb1.CHKKEY as tb1_CHKKEY"              'チェックキー
        SQLstr = SQLstr & ",tb1.J0001 as tb1_J0001"                'ｶﾅ名称
        SQLstr = SQLstr & ",tb1.J0002 as tb1_J0002"                '漢字名称
        SQLstr = SQLstr & ",tb1.J0003 as tb1_J0003"                '保険者名称
        SQLstr = SQLstr & ",tb1.J0004 as tb1_J0004"                '情報権限
        SQLstr = SQLstr & ",tb1.J0010 as tb1_J0010"         '適用開始
        SQLstr = SQLstr & ",tb1.J0011 as tb1_J0011"         '適用終了
        SQLstr = SQLstr & ",tb1.J0014 as tb1_J0014"         '整理完了
        SQLstr = SQLstr & ",tb1.J0017 as tb1_J0017"         '登録日付
        SQLstr = SQLstr & " from JISY08F41 as tb1"
        SQLstr = SQLstr & "  where "
        ' NENDO is compared as a quoted string, while TCD and HCD below are compared as bare
        ' numbers.
        SQLstr = SQLstr & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQLstr = SQLstr & " and  "
        SQLstr = SQLstr & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SQLstr = SQLstr & "  and  "

        'HCD,IFの選択チェック変更 20200707
        SQLsubstr = SQLsubstr & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " &
                                "and   " & gikbn1.ToString & " = 0)"
        ' The two branches are exclusive on gikbn1. With 0, only rows whose HCD equals
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass. With 1, only rows whose HCD has SEL = 1 in 保険者マスタ for the same TCD
        ' pass. Any other value makes both branches false and selects nothing. For example,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 and gikbn1 = 0 give "((tb1.HCD = 5 and 0 = 0) or (... = 1 and 0= 1))",
        ' so only HCD 5 rows match.
        SQLsubstr = SQLsubstr & " or "
        SQLsubstr = SQLsubstr & "( (select SEL from 保険者マスタ where " &
                                 " TCD = tb1.TCD " &
                                 " and  HCD = tb1.HCD) " &
                                 " = 1 " &
                                 " and   " & gikbn1.ToString & "= 1))"
        ' The OR pair carries its own outer parentheses, so it stays a single condition when
        ' joined to the surrounding ANDs.
        SQLstr = SQLstr & SQLsubstr
        SQLstr = SQLstr & "  and  "
        ' Rows with an empty J0010 are excluded; J0010 is the value copied into JISY07WK.J0040
        ' below.
        SQLstr = SQLstr & "tb1.J0010<>''"
        SQLstr = SQLstr & "  and  "
        ' The leading zeros are ordinary numeric literals, so this admits HCD from 1 to 299.
        SQLstr = SQLstr & "tb1.HCD between 001 and 299"
        SQLstr = SQLstr & "  and  "
        ' Only DIV 01–18 rows are read directly. The row with DIV+18 (19–36) for the same NENDO,
        ' TCD and HCD is treated as the partner, both in the condition below and in the J0041 sum.
        SQLstr = SQLstr & "tb1.DIV between 01 and 18"
        SQLstr = SQLstr & "  and  "
        ' A row qualifies when its own J0011 is non-zero or its partner's J0011 is non-zero. If no
        ' partner row exists, the subquery yields NULL, the comparison is not true, and the row's
        ' own J0011 alone decides.
        SQLstr = SQLstr & "(tb1.J0011<>0  or  " & _
                           "( " & _
                           "(select J0011 from JISY08F41 where " & _
                           " NENDO = tb1.NENDO  and  TCD = tb1.TCD " & _
                           " and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) " & _
                           "<>0)) "
        ' Only the read and the inserts are inside the Try, so only their errors get the
        ' method-name prefix below.
        Try
            'SQL実行
            OdbcRs1 = db.ExecuteSql2(SQLstr)

            ' With no matching rows the loop is skipped, JISY07WK stays empty after the delete
            ' above, and the method still returns True.
            If OdbcRs1.HasRows = True Then
                Do While OdbcRs1.Read           '読込
                    SQLstr = "insert into JISY07WK("
                    SQLstr = SQLstr & "  NENDO"                 '年度
                    SQLstr = SQLstr & " ,TUKI"                   '月
                    SQLstr = SQLstr & " ,TCD"                   '都道府県
                    SQLstr = SQLstr & " ,HCD"                     '保険者
                    SQLstr = SQLstr & " ,DIV"                    '識別区分
                    SQLstr = SQLstr & " ,CHKKEY"                 'チェックキー
                    SQLstr = SQLstr & " ,J0001"                  'ｶﾅ名称
                    SQLstr = SQLstr & " ,J0002"                  '漢字名称
                    SQLstr = SQLstr & " ,J0003"                  '保険者名称
                    SQLstr = SQLstr & " ,J0004"                  '情報権限
                    SQLstr = SQLstr & " ,J0040"                  '適用開始
                    SQLstr = SQLstr & " ,J0041"                  '適用終了
                    SQLstr = SQLstr & " ,J0042"                  '整理完了
                    SQLstr = SQLstr & " ,J0044"                  '登録日付
                    SQLstr = SQLstr & " ,J0045"                  '前回整理完了
                    SQLstr = SQLstr & ")"
                    SQLstr = SQLstr & " values("
                    ' Text values are quoted, with embedded single quotes doubled, so a value such
                    ' as O'X is written as 'O''X'.
                    SQLstr = SQLstr & " '" & Replace(OdbcRs1("tb1_NENDO").ToString, "'", "''") & "'"
                    ' A NULL TUKI is written as SQL null rather than as an empty quoted string;
                    ' every other text column here is always quoted.
                    SQLstr = SQLstr & "," & IIf(IsDBNull(OdbcRs1("tb1_TUKI")), "null", "'" & Replace(OdbcRs1("tb1_TUKI").ToString, "'", "''") & "'")
                    ' TCD, HCD and DIV are written unquoted, as numbers, matching how they are
                    ' compared in the select above.
                    SQLstr = SQLstr & "," & OdbcRs1("tb1_TCD").ToString
                    SQLstr = SQLstr & "," & OdbcRs1("tb1_HCD").ToString
                    SQLstr = SQLstr & "," & OdbcRs1("tb1_DIV").ToString
                    SQLstr = SQLstr & ",'" & Replace(OdbcRs1("tb1_CHKKEY").ToString, "'", "''") & "'"
                    SQLstr = SQLstr & ",'" & Replace(OdbcRs1("tb1_J0001").ToString, "'", "''") & "'"
                    SQLstr = SQLstr & ",'" & Replace(OdbcRs1("tb1_J0002").ToString, "'", "''") & "'"
                    SQLstr = SQLstr & ",'" & Replace(OdbcRs1("tb1_J0003").ToString, "'", "''") & "'"
                    SQLstr = SQLstr & ",'" & Replace(OdbcRs1("tb1_J0004").ToString, "'", "''") & "'"
                    SQLstr = SQLstr & ",'" & Replace(OdbcRs1("tb1_J0010").ToString, "'", "''") & "'"
                    ' J0041 is this row's J0011 minus J0014, plus the "J0011-J0014" expression
                    ' that Refer2 evaluates on the partner row. In its condition, VB evaluates
                    ' OdbcRs1("tb1_DIV") + 18 before the &, so DIV 3 becomes "DIV = 21". For
                    ' example, J0011 = 10 and J0014 = 4, with Refer2 yielding 3, give 10 - 4 + 3 =
                    ' 9.
                    SQLstr = SQLstr & "," & (OdbcRs1("tb1_J0011") - OdbcRs1("tb1_J0014") + Refer2("JISY08F41", "J0011-J0014", "NENDO = '" & Replace(OdbcRs1("tb1_NENDO").ToString, "'", "''") & "' And TCD = " & OdbcRs1("tb1_TCD") & " And HCD = " & OdbcRs1("tb1_HCD") & " And DIV = " & OdbcRs1("tb1_DIV") + 18, "")).ToString
                    ' J0042 starts at 0 in every work row, whatever J0014 held in the source row.
                    SQLstr = SQLstr & ",0"
                    ' J0017 is copied into J0044 unquoted, as a number.
                    SQLstr = SQLstr & "," & OdbcRs1("tb1_J0017").ToString
                    ' J0045 also starts at 0 for every inserted row.
                    SQLstr = SQLstr & ",0"
                    SQLstr = SQLstr & ");"
                    ' Each row is inserted by its own statement while the reader is still being
                    ' read.
                    db.ExecuteSql(SQLstr)
                Loop
            End If

            ' Reached only after every selected row has been inserted.
            J06001更41 = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original error as the inner
            ' exception.
            Throw New Exception("J06001更41 " + ex.Message, ex)
        Finally
            ''後処理
            If OdbcRs1 IsNot Nothing Then
                ' Runs on both the success and failure paths, so the reader is released however
                ' the loop ends.
                OdbcRs1.Dispose()
            End If

        End Try
    End Function

    '------------------------------------------------------------------------------
    ' Title : Ｊ０６００１更42
    '------------------------------------------------------------------------------
    Public Function J06001更42(ByVal gikbn1 As Integer) As Boolean

        Dim SQLstr As String
        Dim SQLsubstr As String
        ' The reader is declared outside the Try so the Finally block can reach it.
        Dim OdbcRs1 As OdbcDataReader = Nothing

        ' Same pattern as J06001更41: the Catch rethrows, so callers see True or an exception.
        J06001更42 = False

        ' Unlike J06001更41, nothing is deleted first; the existing JISY07002 rows are updated in
        ' place.
        SQLstr = "select "
        SQLstr = SQLstr & " tb1.PKSEQ as tb1_PKSEQ"               'ﾚｺｰﾄﾞID
        SQLstr = SQLstr & ",tb1.NENDO as tb1_NENDO"               '年度
        SQLstr = SQLstr & ",tb1.TUKI as tb1_TUKI"                 '月
        SQLstr = SQLstr & ",tb1.TCD as tb1_TCD"                   '都道府県
        SQLstr = SQLstr & ",tb1.HCD as tb1_HCD"                   '保険者
        SQLstr = SQLstr & ",tb1.DIV as tb1_DIV"        '識別区分
        SQLstr = SQLstr & ",tb1.CHKKEY as tb1_CHKKEY"             'チェックキー
        SQLstr = SQLstr & ",tb1.J400101 as tb1_J400101"
        SQLstr = SQLstr & ",tb1.J400102 as tb1_J400102"
        SQLstr = SQLstr & ",tb1.J400103 as tb1_J400103"
        SQLstr = SQLstr & ",tb1.J400104 as tb1_J400104"
        SQLstr = SQLstr & ",tb1.J400105 as tb1_J400105"
        SQLstr = SQLstr & ",tb1.J400106 as tb1_J400106"
        SQLstr = SQLstr & ",tb1.J400107 as tb1_J400107"
        SQLstr = SQLstr & ",tb1.J400108 as tb1_J400108"
        SQLstr = SQLstr & ",tb1.J400109 as tb1_J400109"
        SQLstr = SQLstr & ",tb1.J400201 as tb1_J400201"
        SQLstr = SQLstr & ",tb1.J400202 as tb1_J400202"
        SQLstr = SQLstr & ",tb1.J400203 as tb1_J400203"
        SQLstr = SQLstr & ",tb1.J400204 as tb1_J400204"
        SQLstr = SQLstr & ",tb1.J400205 as tb1_J400205"
        SQLstr = SQLstr & ",tb1.J400206 as tb1_J400206"
        SQLstr = SQLstr & ",tb1.J400207 as tb1_J400207"
        SQLstr = SQLstr & ",tb1.J400208 as tb1_J400208"
        SQLstr = SQLstr & ",tb1.J400209 as tb1_J400209"
        SQLstr = SQLstr & ",tb1.J400301 as tb1_J400301"
        SQLstr = SQLstr & ",tb1.J400302 as tb1_J400302"
        SQLstr = SQLstr & ",tb1.J400303 as tb1_J400303"
        SQLstr = SQLstr & ",tb1.J400304 as tb1_J400304"
        SQLstr = SQLstr & ",tb1.J400305 as tb1_J400305"
        SQLstr = SQLstr & ",tb1.J400306 as tb1_J400306"
        SQLstr = SQLstr & ",tb1.J400307 as tb1_J400307"
        SQLstr = SQLstr & ",tb1.J400308 as tb1_J400308"
        SQLstr = SQLstr & ",tb1.J400309 as tb1_J400309"
        SQLstr = SQLstr & ",tb1.J400401 as tb1_J400401"
        SQLstr = SQLstr & ",tb1.J400402 as tb1_J400402"
        SQLstr = SQLstr & ",tb1.J400403 as tb1_J400403"
        SQLstr = SQLstr & ",tb1.J400404 as tb1_J400404"
        SQLstr = SQLstr & ",tb1.J400405 as tb1_J400405"
        SQLstr = SQLstr & ",tb1.J400406 as tb1_J400406"
        SQLstr = SQLstr & ",tb1.J400407 as tb1_J400407"
        SQLstr = SQLstr & ",tb1.J400408 as tb1_J400408"
        SQLstr = SQLstr & ",tb1.J400409 as tb1_J400409"
        SQLstr = SQLstr & ",tb1.J404001 as tb1_J404001"
        SQLstr = SQLstr & ",tb1.J404002 as tb1_J404002"
        SQLstr = SQLstr & ",tb1.J404003 as tb1_J404003"
        SQLstr = SQLstr & ",tb1.J404004 as tb1_J404004"
        SQLstr = SQLstr & ",tb1.J404005 as tb1_J404005"
        SQLstr = SQLstr & ",tb1.J404006 as tb1_J404006"
        SQLstr = SQLstr & ",tb1.J404007 as tb1_J404007"
        SQLstr = SQLstr & ",tb1.J404008 as tb1_J404008"
        SQLstr = SQLstr & ",tb1.J404009 as tb1_J404009"
        SQLstr = SQLstr & ",tb1.J404101 as tb1_J404101"
        SQLstr = SQLstr & ",tb1.J404102 as tb1_J404102"
        SQLstr = SQLstr & ",tb1.J404103 as tb1_J404103"
        SQLstr = SQLstr & ",tb1.J404104 as tb1_J404104"
        SQLstr = SQLstr & ",tb1.J404105 as tb1_J404105"
        SQLstr = SQLstr & ",tb1.J404106 as tb1_J404106"
        SQLstr = SQLstr & ",tb1.J404107 as tb1_J404107"
        SQLstr = SQLstr & ",tb1.J404108 as tb1_J404108"
        SQLstr = SQLstr & ",tb1.J404109 as tb1_J404109"
        SQLstr = SQLstr & ",tb1.J404201 as tb1_J404201"
        SQLstr = SQLstr & ",tb1.J404202 as tb1_J404202"
        SQLstr = SQLstr & ",tb1.J404203 as tb1_J404203"
        SQLstr = SQLstr & ",tb1.J404204 as tb1_J404204"
        SQLstr = SQLstr & ",tb1.J404205 as tb1_J404205"
        SQLstr = SQLstr & ",tb1.J404206 as tb1_J404206"
        SQLstr = SQLstr & ",tb1.J404207 as tb1_J404207"
        SQLstr = SQLstr & ",tb1.J404208 as tb1_J404208"
        SQLstr = SQLstr & ",tb1.J404209 as tb1_J404209"
        SQLstr = SQLstr & ",tb1.J404401 as tb1_J404401"
        SQLstr = SQLstr & ",tb1.J404402 as tb1_J404402"
        SQLstr = SQLstr & ",tb1.J404403 as tb1_J404403"
        SQLstr = SQLstr & ",tb1.J404404 as tb1_J404404"
        SQLstr = SQLstr & ",tb1.J404405 as tb1_J404405"
        SQLstr = SQLstr & ",tb1.J404406 as tb1_J404406"
        SQLstr = SQLstr & ",tb1.J404407 as tb1_J404407"
        SQLstr = SQLstr & ",tb1.J404408 as tb1_J404408"
        SQLstr = SQLstr & ",tb1.J404409 as tb1_J404409"
        SQLstr = SQLstr & ",tb1.J404501 as tb1_J404501"
        SQLstr = SQLstr & ",tb1.J404502 as tb1_J404502"
        SQLstr = SQLstr & ",tb1.J404503 as tb1_J404503"
        SQLstr = SQLstr & ",tb1.J404504 as tb1_J404504"
        SQLstr = SQLstr & ",tb1.J404505 as tb1_J404505"
        SQLstr = SQLstr & ",tb1.J404506 as tb1_J404506"
        SQLstr = SQLstr & ",tb1.J404507 as tb1_J404507"
        SQLstr = SQLstr & ",tb1.J404508 as tb1_J404508"
        SQLstr = SQLstr & ",tb1.J404509 as tb1_J404509"
        SQLstr = SQLstr & ",tb1.J404701 as tb1_J404701"
        SQLstr = SQLstr & ",tb1.J404702 as tb1_J404702"
        SQLstr = SQLstr & ",tb1.J404703 as tb1_J404703"
        SQLstr = SQLstr & ",tb1.J404704 as tb1_J404704"
        SQLstr = SQLstr & ",tb1.J404705 as tb1_J404705"
        SQLstr = SQLstr & ",tb1.J404706 as tb1_J404706"
        SQLstr = SQLstr & ",tb1.J404707 as tb1_J404707"
        SQLstr = SQLstr & ",tb1.J404708 as tb1_J404708"
        SQLstr = SQLstr & ",tb1.J404709 as tb1_J404709"
        SQLstr = SQLstr & ",tb1.J404801 as tb1_J404801"
        SQLstr = SQLstr & ",tb1.J404802 as tb1_J404802"
        SQLstr = SQLstr & ",tb1.J404803 as tb1_J404803"
        SQLstr = SQLstr & ",tb1.J404804 as tb1_J404804"
        SQLstr = SQLstr & ",tb1.J404805 as tb1_J404805"
        SQLstr = SQLstr & ",tb1.J404806 as tb1_J404806"
        SQLstr = SQLstr & ",tb1.J404807 as tb1_J404807"
        SQLstr = SQLstr & ",tb1.J404808 as tb1_J404808"
        SQLstr = SQLstr & ",tb1.J404809 as tb1_J404809"
        ' Rows are chosen by the same NENDO, TCD and HCD/gikbn1 filter as J06001更41, but without
        ' its J0010, HCD-range and DIV-range conditions.
        SQLstr = SQLstr & " from JISY07002 as tb1"
        SQLstr = SQLstr & "  where "
        SQLstr = SQLstr & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQLstr = SQLstr & " and  "
        SQLstr = SQLstr & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SQLstr = SQLstr & "  and  "

        'HCD,IFの選択チェック変更 20200707
        SQLsubstr = SQLsubstr & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " &
                                "and   " & gikbn1.ToString & " = 0)"
        ' Same gikbn1 switch as in J06001更41: 0 means HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 means SEL = 1 in
        ' 保険者マスタ, and any other value matches nothing.
        SQLsubstr = SQLsubstr & " or "
        SQLsubstr = SQLsubstr & "( (select SEL from 保険者マスタ where " &
                                 " TCD = tb1.TCD " &
                                 " and  HCD = tb1.HCD) " &
                                 " = 1 " &
                                 " and   " & gikbn1.ToString & "= 1))"
        SQLstr = SQLstr & SQLsubstr
        SQLstr = SQLstr & "  and  "
        ' Only DIV 00 rows are reset; rows with any other DIV are not touched by this method.
        SQLstr = SQLstr & "tb1.DIV = 00 "

        Try
            'SQL実行
            OdbcRs1 = db.ExecuteSql2(SQLstr)

            ' With no DIV 00 rows under the filter, nothing is updated and the method still
            ' returns True.
            If OdbcRs1.HasRows = True Then
                Do While OdbcRs1.Read           '読込
                    ' One UPDATE is issued per row read. The assigned values are constants, so the
                    ' statements differ only in their PKSEQ.
                    SQLstr = "UPDATE JISY07002 SET "
                    ' The J4001xx–J4004xx and J4040xx groups are cleared to empty strings.
                    SQLstr = SQLstr & " J400101 = ''"
                    SQLstr = SQLstr & ",J400102 = ''"
                    SQLstr = SQLstr & ",J400103 = ''"
                    SQLstr = SQLstr & ",J400104 = ''"
                    SQLstr = SQLstr & ",J400105 = ''"
                    SQLstr = SQLstr & ",J400106 = ''"
                    SQLstr = SQLstr & ",J400107 = ''"
                    SQLstr = SQLstr & ",J400108 = ''"
                    SQLstr = SQLstr & ",J400109 = ''"
                    SQLstr = SQLstr & ",J400201 = ''"
                    SQLstr = SQLstr & ",J400202 = ''"
                    SQLstr = SQLstr & ",J400203 = ''"
                    SQLstr = SQLstr & ",J400204 = ''"
                    SQLstr = SQLstr & ",J400205 = ''"
                    SQLstr = SQLstr & ",J400206 = ''"
                    SQLstr = SQLstr & ",J400207 = ''"
                    SQLstr = SQLstr & ",J400208 = ''"
                    SQLstr = SQLstr & ",J400209 = ''"
                    SQLstr = SQLstr & ",J400301 = ''"
                    SQLstr = SQLstr & ",J400302 = ''"
                    SQLstr = SQLstr & ",J400303 = ''"
                    SQLstr = SQLstr & ",J400304 = ''"
                    SQLstr = SQLstr & ",J400305 = ''"
                    SQLstr = SQLstr & ",J400306 = ''"
                    SQLstr = SQLstr & ",J400307 = ''"
                    SQLstr = SQLstr & ",J400308 = ''"
                    SQLstr = SQLstr & ",J400309 = ''"
                    SQLstr = SQLstr & ",J400401 = ''"
                    SQLstr = SQLstr & ",J400402 = ''"
                    SQLstr = SQLstr & ",J400403 = ''"
                    SQLstr = SQLstr & ",J400404 = ''"
                    SQLstr = SQLstr & ",J400405 = ''"
                    SQLstr = SQLstr & ",J400406 = ''"
                    SQLstr = SQLstr & ",J400407 = ''"
                    SQLstr = SQLstr & ",J400408 = ''"
                    SQLstr = SQLstr & ",J400409 = ''"
                    SQLstr = SQLstr & ",J404001 = ''"
                    SQLstr = SQLstr & ",J404002 = ''"
                    SQLstr = SQLstr & ",J404003 = ''"
                    SQLstr = SQLstr & ",J404004 = ''"
                    SQLstr = SQLstr & ",J404005 = ''"
                    SQLstr = SQLstr & ",J404006 = ''"
                    SQLstr = SQLstr & ",J404007 = ''"
                    SQLstr = SQLstr & ",J404008 = ''"
                    SQLstr = SQLstr & ",J404009 = ''"
                    ' The J4041xx, J4044xx and J4045xx groups are set to 0. The J4042xx, J4047xx
                    ' and J4048xx groups are not assigned and keep their values.
                    SQLstr = SQLstr & ",J404101 =  " & 0
                    SQLstr = SQLstr & ",J404102 =  " & 0
                    SQLstr = SQLstr & ",J404103 =  " & 0
                    SQLstr = SQLstr & ",J404104 =  " & 0
                    SQLstr = SQLstr & ",J404105 =  " & 0
                    SQLstr = SQLstr & ",J404106 =  " & 0
                    SQLstr = SQLstr & ",J404107 =  " & 0
                    SQLstr = SQLstr & ",J404108 =  " & 0
                    SQLstr = SQLstr & ",J404109 =  " & 0
                    SQLstr = SQLstr & ",J404401 =  " & 0
                    SQLstr = SQLstr & ",J404402 =  " & 0
                    SQLstr = SQLstr & ",J404403 =  " & 0
                    SQLstr = SQLstr & ",J404404 =  " & 0
                    SQLstr = SQLstr & ",J404405 =  " & 0
                    SQLstr = SQLstr & ",J404406 =  " & 0
                    SQLstr = SQLstr & ",J404407 =  " & 0
                    SQLstr = SQLstr & ",J404408 =  " & 0
                    SQLstr = SQLstr & ",J404409 =  " & 0
                    SQLstr = SQLstr & ",J404501 =  " & 0
                    SQLstr = SQLstr & ",J404502 =  " & 0
                    SQLstr = SQLstr & ",J404503 =  " & 0
                    SQLstr = SQLstr & ",J404504 =  " & 0
                    SQLstr = SQLstr & ",J404505 =  " & 0
                    SQLstr = SQLstr & ",J404506 =  " & 0
                    SQLstr = SQLstr & ",J404507 =  " & 0
                    SQLstr = SQLstr & ",J404508 =  " & 0
                    SQLstr = SQLstr & ",J404509 =  " & 0
                    ' The target row is identified by its PKSEQ value alone, written unquoted as a
                    ' number.
                    SQLstr += " where PKSEQ = " & OdbcRs1("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQLstr)
                Loop
            End If

            ' Reached only after an UPDATE has been issued for every selected row.
            J06001更42 = True
        Catch ex As Exception
            ' Prefixes the method name, as J06001更41 does, so the two routines' failures can be
            ' told apart.
            Throw New Exception("J06001更42 " + ex.Message, ex)
        Finally
            ''後処理
            If OdbcRs1 IsNot Nothing Then
                ' Releases the reader whether the updates finished or an exception was thrown.
                OdbcRs1.Dispose()
            End If
        End Try
    End Function

End Class
