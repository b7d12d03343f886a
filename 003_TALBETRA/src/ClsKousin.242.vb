' Two passes over the JISY07011 rows with DIV 2 for the current year and prefecture. When gikbn1
' is 0 they are limited to one insurer; when it is 1 they are limited to insurers whose 保険者マスタ SEL
' is 1. J06011Z更22 sets every J2001xx to J2004xx and J2040xx column to an empty string, and every
' J2041xx, J2044xx and J2045xx column to 0, with xx running 01 to 09. J06011Z更23 joins JISY07WK
' rows with DIV 10 to 18 and writes each one into the xx group given by its DIV minus 9. If 更22
' runs before 更23, groups with no JISY07WK row end up blank or zero; otherwise they keep whatever
' they held, since both passes read through db.ExecuteSql2 and write one UPDATE per row through
' db.ExecuteSql, keyed on PKSEQ.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

'***********************************************************************
'   機能: 要介護認定申請統計2付表１（要支援、要介護別給付状況）
'   引数: gikbn1: 1=知事、0=広域
'   戻値: 正しく処理できた:True
'***********************************************************************
    Public Function J06011Z更22(ByVal gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever assigned
        ' before disposing it.
        Dim reader As OdbcDataReader = Nothing
        ' Becomes True only after every row has been processed. Any failure is rethrown instead,
        ' so a caller never receives False from this method.
        Dim flg_success As Boolean = False

        '***************************************************************************************
        'ＳＱＬ文の作成
        '***************************************************************************************
        Dim g_sql As String = "select "
        ' Each column gets a tb1_ alias, and the loop reads values back by these alias names, so
        ' renaming an alias means changing the matching reader(...) lookup.
        g_sql = g_sql & " tb1.PKSEQ as tb1_PKSEQ"
        g_sql = g_sql & ",tb1.NENDO as tb1_NENDO"
        g_sql = g_sql & ",tb1.TUKI as tb1_TUKI"
        g_sql = g_sql & ",tb1.TCD as tb1_TCD"
        g_sql = g_sql & ",tb1.HCD as tb1_HCD"
        g_sql = g_sql & ",tb1.DIV as tb1_DIV"
        g_sql = g_sql & ",tb1.CHKKEY as tb1_CHKKEY"
        g_sql = g_sql & ",tb1.J200101 as tb1_J200101"
        g_sql = g_sql & ",tb1.J200102 as tb1_J200102"
        g_sql = g_sql & ",tb1.J200103 as tb1_J200103"
        g_sql = g_sql & ",tb1.J200104 as tb1_J200104"
        g_sql = g_sql & ",tb1.J200105 as tb1_J200105"
        g_sql = g_sql & ",tb1.J200106 as tb1_J200106"
        g_sql = g_sql & ",tb1.J200107 as tb1_J200107"
        g_sql = g_sql & ",tb1.J200108 as tb1_J200108"
        g_sql = g_sql & ",tb1.J200109 as tb1_J200109"
        g_sql = g_sql & ",tb1.J200201 as tb1_J200201"
        g_sql = g_sql & ",tb1.J200202 as tb1_J200202"
        g_sql = g_sql & ",tb1.J200203 as tb1_J200203"
        g_sql = g_sql & ",tb1.J200204 as tb1_J200204"
        g_sql = g_sql & ",tb1.J200205 as tb1_J200205"
        g_sql = g_sql & ",tb1.J200206 as tb1_J200206"
        g_sql = g_sql & ",tb1.J200207 as tb1_J200207"
        g_sql = g_sql & ",tb1.J200208 as tb1_J200208"
        g_sql = g_sql & ",tb1.J200209 as tb1_J200209"
        g_sql = g_sql & ",tb1.J200301 as tb1_J200301"
        g_sql = g_sql & ",tb1.J200302 as tb1_J200302"
        g_sql = g_sql & ",tb1.J200303 as tb1_J200303"
        g_sql = g_sql & ",tb1.J200304 as tb1_J200304"
        g_sql = g_sql & ",tb1.J200305 as tb1_J200305"
        g_sql = g_sql & ",tb1.J200306 as tb1_J200306"
        g_sql = g_sql & ",tb1.J200307 as tb1_J200307"
        g_sql = g_sql & ",tb1.J200308 as tb1_J200308"
        g_sql = g_sql & ",tb1.J200309 as tb1_J200309"
        g_sql = g_sql & ",tb1.J200401 as tb1_J200401"
        g_sql = g_sql & ",tb1.J200402 as tb1_J200402"
        g_sql = g_sql & ",tb1.J200403 as tb1_J200403"
        g_sql = g_sql & ",tb1.J200404 as tb1_J200404"
        g_sql = g_sql & ",tb1.J200405 as tb1_J200405"
        g_sql = g_sql & ",tb1.J200406 as tb1_J200406"
        g_sql = g_sql & ",tb1.J200407 as tb1_J200407"
        g_sql = g_sql & ",tb1.J200408 as tb1_J200408"
        g_sql = g_sql & ",tb1.J200409 as tb1_J200409"
        g_sql = g_sql & ",tb1.J204001 as tb1_J204001"
        g_sql = g_sql & ",tb1.J204002 as tb1_J204002"
        g_sql = g_sql & ",tb1.J204003 as tb1_J204003"
        g_sql = g_sql & ",tb1.J204004 as tb1_J204004"
        g_sql = g_sql & ",tb1.J204005 as tb1_J204005"
        g_sql = g_sql & ",tb1.J204006 as tb1_J204006"
        g_sql = g_sql & ",tb1.J204007 as tb1_J204007"
        g_sql = g_sql & ",tb1.J204008 as tb1_J204008"
        g_sql = g_sql & ",tb1.J204009 as tb1_J204009"
        g_sql = g_sql & ",tb1.J204101 as tb1_J204101"
        g_sql = g_sql & ",tb1.J204102 as tb1_J204102"
        g_sql = g_sql & ",tb1.J204103 as tb1_J204103"
        g_sql = g_sql & ",tb1.J204104 as tb1_J204104"
        g_sql = g_sql & ",tb1.J204105 as tb1_J204105"
        g_sql = g_sql & ",tb1.J204106 as tb1_J204106"
        g_sql = g_sql & ",tb1.J204107 as tb1_J204107"
        g_sql = g_sql & ",tb1.J204108 as tb1_J204108"
        g_sql = g_sql & ",tb1.J204109 as tb1_J204109"
        g_sql = g_sql & ",tb1.J204401 as tb1_J204401"
        g_sql = g_sql & ",tb1.J204402 as tb1_J204402"
        g_sql = g_sql & ",tb1.J204403 as tb1_J204403"
        g_sql = g_sql & ",tb1.J204404 as tb1_J204404"
        g_sql = g_sql & ",tb1.J204405 as tb1_J204405"
        g_sql = g_sql & ",tb1.J204406 as tb1_J204406"
        g_sql = g_sql & ",tb1.J204407 as tb1_J204407"
        g_sql = g_sql & ",tb1.J204408 as tb1_J204408"
        g_sql = g_sql & ",tb1.J204409 as tb1_J204409"
        g_sql = g_sql & ",tb1.J204501 as tb1_J204501"
        g_sql = g_sql & ",tb1.J204502 as tb1_J204502"
        g_sql = g_sql & ",tb1.J204503 as tb1_J204503"
        g_sql = g_sql & ",tb1.J204504 as tb1_J204504"
        g_sql = g_sql & ",tb1.J204505 as tb1_J204505"
        g_sql = g_sql & ",tb1.J204506 as tb1_J204506"
        g_sql = g_sql & ",tb1.J204507 as tb1_J204507"
        g_sql = g_sql & ",tb1.J204508 as tb1_J204508"
        g_sql = g_sql & ",tb1.J204509 as tb1_J204509"
        g_sql = g_sql & " from JISY07011 as tb1"
        ' gikbn1 selects the insurer filter inside the SQL. With 0, only rows whose HCD equals
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match; with 1, any HCD whose 保険者マスタ row for the same TCD has SEL = 1
        ' matches. Any other value satisfies neither branch, so no rows are selected and the
        ' method still returns True. A missing 保険者マスタ row makes the subquery NULL, which never
        ' equals 1, so that HCD is excluded.
        g_sql = g_sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD) " _
                & " = 1 " _
                & " and   " & gikbn1.ToString & "= 1)) " _
                & " and  tb1.DIV = 02 "

        '***************************************************************************************
        'ＤＢ作成処理
        '***************************************************************************************
        Try

            ' The result is consumed as an OdbcDataReader, and the UPDATEs below are issued
            ' through db.ExecuteSql while this reader is still open.
            reader = db.ExecuteSql2(g_sql)

            Dim settei As String
            ' With no matching rows the loop is skipped and the method reports success without
            ' changing anything.
            If reader.HasRows Then
                Do Until reader.Read = False
                    settei = "UPDATE JISY07011 SET "

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so the row keeps its identifying fields. Text values have single quotes
                    ' doubled so they remain valid SQL literals.
                    settei = settei & " NENDO =  '" & Replace(reader("tb1_NENDO") & "", "'", "''") & "'"
                    settei = settei & ",TCD =  " & reader("tb1_TCD")
                    settei = settei & ",HCD =  " & reader("tb1_HCD")
                    settei = settei & ",DIV =  " & reader("tb1_DIV")
                    settei = settei & ",CHKKEY =  '" & Replace(reader("tb1_CHKKEY") & "", "'", "''") & "'"
                    ' Text columns J2001xx to J2004xx and J2040xx, for xx 01 to 09, are cleared to
                    ' empty strings; these are the same names J06011Z更23 fills from the text
                    ' fields of JISY07WK.
                    settei = settei & ",J200101 =  ''"
                    settei = settei & ",J200102 =  ''"
                    settei = settei & ",J200103 =  ''"
                    settei = settei & ",J200104 =  ''"
                    settei = settei & ",J200105 =  ''"
                    settei = settei & ",J200106 =  ''"
                    settei = settei & ",J200107 =  ''"
                    settei = settei & ",J200108 =  ''"
                    settei = settei & ",J200109 =  ''"
                    settei = settei & ",J200201 =  ''"
                    settei = settei & ",J200202 =  ''"
                    settei = settei & ",J200203 =  ''"
                    settei = settei & ",J200204 =  ''"
                    settei = settei & ",J200205 =  ''"
                    settei = settei & ",J200206 =  ''"
                    settei = settei & ",J200207 =  ''"
                    settei = settei & ",J200208 =  ''"
                    settei = settei & ",J200209 =  ''"
                    settei = settei & ",J200301 =  ''"
                    settei = settei & ",J200302 =  ''"
                    settei = settei & ",J200303 =  ''"
                    settei = settei & ",J200304 =  ''"
                    settei = settei & ",J200305 =  ''"
                    settei = settei & ",J200306 =  ''"
                    settei = settei & ",J200307 =  ''"
                    settei = settei & ",J200308 =  ''"
                    settei = settei & ",J200309 =  ''"
                    settei = settei & ",J200401 =  ''"
                    settei = settei & ",J200402 =  ''"
                    settei = settei & ",J200403 =  ''"
                    settei = settei & ",J200404 =  ''"
                    settei = settei & ",J200405 =  ''"
                    settei = settei & ",J200406 =  ''"
                    settei = settei & ",J200407 =  ''"
                    settei = settei & ",J200408 =  ''"
                    settei = settei & ",J200409 =  ''"
                    settei = settei & ",J204001 =  ''"
                    settei = settei & ",J204002 =  ''"
                    settei = settei & ",J204003 =  ''"
                    settei = settei & ",J204004 =  ''"
                    settei = settei & ",J204005 =  ''"
                    settei = settei & ",J204006 =  ''"
                    settei = settei & ",J204007 =  ''"
                    settei = settei & ",J204008 =  ''"
                    settei = settei & ",J204009 =  ''"
                    ' Numeric columns J2041xx, J2044xx and J2045xx are set to 0 rather than
                    ' blanked, because J06011Z更23 writes the amount, the unit price and their
                    ' product into them as unquoted numbers.
                    settei = settei & ",J204101 =  " & 0
                    settei = settei & ",J204102 =  " & 0
                    settei = settei & ",J204103 =  " & 0
                    settei = settei & ",J204104 =  " & 0
                    settei = settei & ",J204105 =  " & 0
                    settei = settei & ",J204106 =  " & 0
                    settei = settei & ",J204107 =  " & 0
                    settei = settei & ",J204108 =  " & 0
                    settei = settei & ",J204109 =  " & 0
                    settei = settei & ",J204401 =  " & 0
                    settei = settei & ",J204402 =  " & 0
                    settei = settei & ",J204403 =  " & 0
                    settei = settei & ",J204404 =  " & 0
                    settei = settei & ",J204405 =  " & 0
                    settei = settei & ",J204406 =  " & 0
                    settei = settei & ",J204407 =  " & 0
                    settei = settei & ",J204408 =  " & 0
                    settei = settei & ",J204409 =  " & 0
                    settei = settei & ",J204501 =  " & 0
                    settei = settei & ",J204502 =  " & 0
                    settei = settei & ",J204503 =  " & 0
                    settei = settei & ",J204504 =  " & 0
                    settei = settei & ",J204505 =  " & 0
                    settei = settei & ",J204506 =  " & 0
                    settei = settei & ",J204507 =  " & 0
                    settei = settei & ",J204508 =  " & 0
                    settei = settei & ",J204509 =  " & 0
                    ' The UPDATE targets rows carrying the PKSEQ just read, one statement per
                    ' reader row.
                    settei = settei & " where PKSEQ = " & reader("tb1_PKSEQ") & ";"

                    db.ExecuteSql(settei)
                Loop
            End If

            '正常終了
            flg_success = True

        Catch ex As Exception
            ' Wraps any failure with the method name prefixed to the message and keeps the
            ' original as the inner exception, so callers can tell which pass failed.
            Throw New Exception("J06011Z更22 " & ex.Message, ex)
        Finally
            ' Runs whether the loop finished or threw, releasing the reader before the method
            ' returns or the wrapped exception propagates.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        Return flg_success

    End Function

    ''' <summary>
    ''' Copies JISY07WK figures into the matching JISY07011 row. Each JISY07WK row with DIV 10 to 18
    ''' fills one column group, so a JISY07011 row joined to several JISY07WK rows receives several
    ''' UPDATEs, each touching its own group.
    ''' </summary>
    Public Function J06011Z更23(ByVal gikbn1 As Integer) As Boolean

        Dim reader As OdbcDataReader = Nothing
        Dim flg_success As Boolean = False

        '***************************************************************************************
        'ＳＱＬ文の作成
        '***************************************************************************************
        Dim g_sql As String = "select "
        g_sql = g_sql & " tb1.PKSEQ as tb1_PKSEQ"
        g_sql = g_sql & ",tb1.NENDO as tb1_NENDO"
        g_sql = g_sql & ",tb1.TUKI as tb1_TUKI"
        g_sql = g_sql & ",tb1.TCD as tb1_TCD"
        g_sql = g_sql & ",tb1.HCD as tb1_HCD"
        g_sql = g_sql & ",tb1.DIV as tb1_DIV"
        g_sql = g_sql & ",tb1.CHKKEY as tb1_CHKKEY"
        g_sql = g_sql & ",tb1.J200101 as tb1_J200101"
        g_sql = g_sql & ",tb1.J200102 as tb1_J200102"
        g_sql = g_sql & ",tb1.J200103 as tb1_J200103"
        g_sql = g_sql & ",tb1.J200104 as tb1_J200104"
        g_sql = g_sql & ",tb1.J200105 as tb1_J200105"
        g_sql = g_sql & ",tb1.J200106 as tb1_J200106"
        g_sql = g_sql & ",tb1.J200107 as tb1_J200107"
        g_sql = g_sql & ",tb1.J200108 as tb1_J200108"
        g_sql = g_sql & ",tb1.J200109 as tb1_J200109"
        g_sql = g_sql & ",tb1.J200201 as tb1_J200201"
        g_sql = g_sql & ",tb1.J200202 as tb1_J200202"
        g_sql = g_sql & ",tb1.J200203 as tb1_J200203"
        g_sql = g_sql & ",tb1.J200204 as tb1_J200204"
        g_sql = g_sql & ",tb1.J200205 as tb1_J200205"
        g_sql = g_sql & ",tb1.J200206 as tb1_J200206"
        g_sql = g_sql & ",tb1.J200207 as tb1_J200207"
        g_sql = g_sql & ",tb1.J200208 as tb1_J200208"
        g_sql = g_sql & ",tb1.J200209 as tb1_J200209"
        g_sql = g_sql & ",tb1.J200301 as tb1_J200301"
        g_sql = g_sql & ",tb1.J200302 as tb1_J200302"
        g_sql = g_sql & ",tb1.J200303 as tb1_J200303"
        g_sql = g_sql & ",tb1.J200304 as tb1_J200304"
        g_sql = g_sql & ",tb1.J200305 as tb1_J200305"
        g_sql = g_sql & ",tb1.J200306 as tb1_J200306"
        g_sql = g_sql & ",tb1.J200307 as tb1_J200307"
        g_sql = g_sql & ",tb1.J200308 as tb1_J200308"
        g_sql = g_sql & ",tb1.J200309 as tb1_J200309"
        g_sql = g_sql & ",tb1.J200401 as tb1_J200401"
        g_sql = g_sql & ",tb1.J200402 as tb1_J200402"
        g_sql = g_sql & ",tb1.J200403 as tb1_J200403"
        g_sql = g_sql & ",tb1.J200404 as tb1_J200404"
        g_sql = g_sql & ",tb1.J200405 as tb1_J200405"
        g_sql = g_sql & ",tb1.J200406 as tb1_J200406"
        g_sql = g_sql & ",tb1.J200407 as tb1_J200407"
        g_sql = g_sql & ",tb1.J200408 as tb1_J200408"
        g_sql = g_sql & ",tb1.J200409 as tb1_J200409"
        g_sql = g_sql & ",tb1.J204001 as tb1_J204001"
        g_sql = g_sql & ",tb1.J204002 as tb1_J204002"
        g_sql = g_sql & ",tb1.J204003 as tb1_J204003"
        g_sql = g_sql & ",tb1.J204004 as tb1_J204004"
        g_sql = g_sql & ",tb1.J204005 as tb1_J204005"
        g_sql = g_sql & ",tb1.J204006 as tb1_J204006"
        g_sql = g_sql & ",tb1.J204007 as tb1_J204007"
        g_sql = g_sql & ",tb1.J204008 as tb1_J204008"
        g_sql = g_sql & ",tb1.J204009 as tb1_J204009"
        g_sql = g_sql & ",tb1.J204101 as tb1_J204101"
        g_sql = g_sql & ",tb1.J204102 as tb1_J204102"
        g_sql = g_sql & ",tb1.J204103 as tb1_J204103"
        g_sql = g_sql & ",tb1.J204104 as tb1_J204104"
        g_sql = g_sql & ",tb1.J204105 as tb1_J204105"
        g_sql = g_sql & ",tb1.J204106 as tb1_J204106"
        g_sql = g_sql & ",tb1.J204107 as tb1_J204107"
        g_sql = g_sql & ",tb1.J204108 as tb1_J204108"
        g_sql = g_sql & ",tb1.J204109 as tb1_J204109"
        g_sql = g_sql & ",tb1.J204401 as tb1_J204401"
        g_sql = g_sql & ",tb1.J204402 as tb1_J204402"
        g_sql = g_sql & ",tb1.J204403 as tb1_J204403"
        g_sql = g_sql & ",tb1.J204404 as tb1_J204404"
        g_sql = g_sql & ",tb1.J204405 as tb1_J204405"
        g_sql = g_sql & ",tb1.J204406 as tb1_J204406"
        g_sql = g_sql & ",tb1.J204407 as tb1_J204407"
        g_sql = g_sql & ",tb1.J204408 as tb1_J204408"
        g_sql = g_sql & ",tb1.J204409 as tb1_J204409"
        g_sql = g_sql & ",tb1.J204501 as tb1_J204501"
        g_sql = g_sql & ",tb1.J204502 as tb1_J204502"
        g_sql = g_sql & ",tb1.J204503 as tb1_J204503"
        g_sql = g_sql & ",tb1.J204504 as tb1_J204504"
        g_sql = g_sql & ",tb1.J204505 as tb1_J204505"
        g_sql = g_sql & ",tb1.J204506 as tb1_J204506"
        g_sql = g_sql & ",tb1.J204507 as tb1_J204507"
        g_sql = g_sql & ",tb1.J204508 as tb1_J204508"
        g_sql = g_sql & ",tb1.J204509 as tb1_J204509"
        ' tb2 supplies the source values. DIV picks the target column group, J0001 to J0004 and
        ' J0040 are copied as text, and J0041 and J0044 feed the numeric columns.
        g_sql = g_sql & ",tb2.DIV as tb2_DIV"
        g_sql = g_sql & ",tb2.J0001 as tb2_J0001"
        g_sql = g_sql & ",tb2.J0002 as tb2_J0002"
        g_sql = g_sql & ",tb2.J0003 as tb2_J0003"
        g_sql = g_sql & ",tb2.J0004 as tb2_J0004"
        g_sql = g_sql & ",tb2.J0040 as tb2_J0040"
        g_sql = g_sql & ",tb2.J0041 as tb2_J0041"
        g_sql = g_sql & ",tb2.J0044 as tb2_J0044"
        g_sql = g_sql & " from JISY07011 as tb1"
        ' The join on NENDO, TCD and HCD pairs a JISY07011 row with every JISY07WK row for the
        ' same year, prefecture and insurer; the where clause repeats these equalities.
        g_sql = g_sql & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Uses the same insurer filter as J06011Z更22, plus a DIV range of 10 to 18 on tb2. That
        ' range keeps the derived index between 1 and 9, so every generated column name is one of
        ' those cleared by J06011Z更22.
        g_sql = g_sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                 & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD) " _
                & " = 1 " _
                & " and   " & gikbn1.ToString & "= 1))" _
                & " and  tb1.NENDO = tb2.NENDO " _
                & " and  tb1.TCD = tb2.TCD " _
                & " and  tb1.HCD = tb2.HCD " _
                & " and  tb2.DIV >= 10 " _
                & " and  tb2.DIV <= 18 " _
                & " and  tb1.DIV = 02"

        '***************************************************************************************
        'ＤＢ作成処理
        '***************************************************************************************
        Try

            reader = db.ExecuteSql2(g_sql)

            Dim settei As String
            If reader.HasRows Then
                ' Each reader row is one tb1/tb2 pair. Rows sharing a PKSEQ update the same
                ' JISY07011 row in turn; if two of them carry the same tb2.DIV, the later one
                ' overwrites the earlier.
                Do Until reader.Read = False

                    '20211018 四捨五入誤差対応 単価少数4桁
                    '要介護度毎の積計算修正
                    '単価を小数点第4位まで
                    '←単価は小数点４位とする
                    '  （修正前）単価:0.3 * 金額:3300 =990 →990
                    '  （修正後）単価:0.3333 * 金額:3300=1099.890→1100
                    Dim t As Decimal = CDec(reader("tb2_J0041")) '金額
                    ' u, not the raw J0044 value, is both stored in J2044xx and multiplied below,
                    ' so the stored unit price and the stored product use the same figure.
                    Dim u As Decimal = cm.Round(CDec(reader("tb2_J0044")), 4, 0) '単価（少数第4位までにする）

                    settei = "UPDATE JISY07011 SET "
                    settei = settei & " NENDO =  '" & Replace(reader("tb1_NENDO") & "", "'", "''") & "'"
                    settei = settei & ",TCD =  " & reader("tb1_TCD")
                    settei = settei & ",HCD =  " & reader("tb1_HCD")
                    settei = settei & ",DIV =  " & reader("tb1_DIV")
                    settei = settei & ",CHKKEY =  '" & Replace(reader("tb1_CHKKEY") & "", "'", "''") & "'"
                    'tb2.DIV 10～18 を列番号 01～09 に対応させる
                    Dim idx As Integer = CInt(reader("tb2_DIV") - 9)
                    ' idx.ToString("d2") zero-pads the index. For example, tb2.DIV 13 gives 13 - 9
                    ' = 4, formatted as "04", so this statement writes J200104, J200204, J200304,
                    ' J200404, J204004, J204104, J204404 and J204504 and leaves the other eight
                    ' groups untouched.
                    settei = settei & ",J2001" & idx.ToString("d2") & "='" & Replace(reader("tb2_J0001") & "", "'", "''") & "'"
                    settei = settei & ",J2002" & idx.ToString("d2") & "='" & Replace(reader("tb2_J0002") & "", "'", "''") & "'"
                    settei = settei & ",J2003" & idx.ToString("d2") & "='" & Replace(reader("tb2_J0003") & "", "'", "''") & "'"
                    settei = settei & ",J2004" & idx.ToString("d2") & "='" & Replace(reader("tb2_J0004") & "", "'", "''") & "'"
                    settei = settei & ",J2040" & idx.ToString("d2") & "='" & Replace(reader("tb2_J0040") & "", "'", "''") & "'"
                    ' t and u are appended without quotes because J2041xx and J2044xx hold
                    ' numbers, matching the unquoted zeros written by J06011Z更22.
                    settei = settei & ",J2041" & idx.ToString("d2") & "=" & t
                    settei = settei & ",J2044" & idx.ToString("d2") & "=" & u
                    ' J2045xx is computed here from t * u rather than read from JISY07WK, so it is
                    ' always derived from the J2041xx and J2044xx values written in the same
                    ' statement.
                    settei = settei & ",J2045" & idx.ToString("d2") & "=" & cm.Round(t * u, 0, 1)

                    ' Only the JISY07011 row with this PKSEQ changes; JISY07WK is read but never
                    ' updated.
                    settei = settei & " where PKSEQ = " & reader("tb1_PKSEQ") & ";"

                    db.ExecuteSql(settei)
                Loop
            End If

            '正常終了
            flg_success = True

        Catch ex As Exception
            ' Uses the same wrapping as J06011Z更22, with this method's name in the message so the
            ' failing pass can be identified.
            Throw New Exception("J06011Z更23 " & ex.Message, ex)
        Finally
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        ' Reached only when every joined row has been written, so the value returned here is
        ' always True.
        Return flg_success

    End Function
End Class
