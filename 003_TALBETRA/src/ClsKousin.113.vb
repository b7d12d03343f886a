' Two routines act on the JISY07001 rows chosen by the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plus a mode flag. J06003更22 blanks every slot column of the selected DIV 02 rows.
' J06003更23 copies values from matching JISY07WK rows into the slot whose two-digit suffix equals
' the work row's DIV. Each routine builds its select by string concatenation, reads it through
' db.ExecuteSql2, and issues one UPDATE per row through db.ExecuteSql, keyed by PKSEQ. Running 22
' before 23 resets the slots that 23 then fills; the reverse order would erase what 23 wrote.
Option Strict Off
Imports System.Data.Odbc


Partial Public Class ClsKousin
    '20140106
    '共通処理用

    '20150112返戻突合処理追加ST
    '20150112返戻突合処理追加ED

    'J06003更22 ClsKousin
    Public Function J06003更22(ByVal gikbn1 As Integer) As Boolean

        ' Returns True once every matching row has been blanked. Any failure is rethrown, so False
        ' is never actually returned to a caller. With no matching rows the loop is skipped and
        ' the result is still True.
        Dim OdrR As OdbcDataReader = Nothing            'OdbcDataReaderクラス
        Dim strSQL2 As String                           'SQL２格納用
        Dim strSQL3 As String                           'SQL３格納用
        Dim strWhere As String
        J06003更22 = False

        ' The select lists the key columns and the slot groups J2001, J2002, J2003, J2004, J2040,
        ' J2041, J2044 and J2045, each with suffixes 01 to 15. The loop below reads back only
        ' tb1_PKSEQ.
        strSQL2 = "select "
        strSQL2 &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL2 &= ",tb1.NENDO as tb1_NENDO"
        strSQL2 &= ",tb1.TUKI as tb1_TUKI"
        strSQL2 &= ",tb1.TCD as tb1_TCD"
        strSQL2 &= ",tb1.HCD as tb1_HCD"
        strSQL2 &= ",tb1.DIV as tb1_DIV"
        strSQL2 &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL2 &= ",tb1.J200101 as tb1_J200101"
        strSQL2 &= ",tb1.J200102 as tb1_J200102"
        strSQL2 &= ",tb1.J200103 as tb1_J200103"
        strSQL2 &= ",tb1.J200104 as tb1_J200104"
        strSQL2 &= ",tb1.J200105 as tb1_J200105"
        strSQL2 &= ",tb1.J200106 as tb1_J200106"
        strSQL2 &= ",tb1.J200107 as tb1_J200107"
        strSQL2 &= ",tb1.J200108 as tb1_J200108"
        strSQL2 &= ",tb1.J200109 as tb1_J200109"
        strSQL2 &= ",tb1.J200110 as tb1_J200110"
        strSQL2 &= ",tb1.J200111 as tb1_J200111"
        strSQL2 &= ",tb1.J200112 as tb1_J200112"
        strSQL2 &= ",tb1.J200113 as tb1_J200113"
        strSQL2 &= ",tb1.J200114 as tb1_J200114"
        strSQL2 &= ",tb1.J200115 as tb1_J200115"
        strSQL2 &= ",tb1.J200201 as tb1_J200201"
        strSQL2 &= ",tb1.J200202 as tb1_J200202"
        strSQL2 &= ",tb1.J200203 as tb1_J200203"
        strSQL2 &= ",tb1.J200204 as tb1_J200204"
        strSQL2 &= ",tb1.J200205 as tb1_J200205"
        strSQL2 &= ",tb1.J200206 as tb1_J200206"
        strSQL2 &= ",tb1.J200207 as tb1_J200207"
        strSQL2 &= ",tb1.J200208 as tb1_J200208"
        strSQL2 &= ",tb1.J200209 as tb1_J200209"
        strSQL2 &= ",tb1.J200210 as tb1_J200210"
        strSQL2 &= ",tb1.J200211 as tb1_J200211"
        strSQL2 &= ",tb1.J200212 as tb1_J200212"
        strSQL2 &= ",tb1.J200213 as tb1_J200213"
        strSQL2 &= ",tb1.J200214 as tb1_J200214"
        strSQL2 &= ",tb1.J200215 as tb1_J200215"
        strSQL2 &= ",tb1.J200301 as tb1_J200301"
        strSQL2 &= ",tb1.J200302 as tb1_J200302"
        strSQL2 &= ",tb1.J200303 as tb1_J200303"
        strSQL2 &= ",tb1.J200304 as tb1_J200304"
        strSQL2 &= ",tb1.J200305 as tb1_J200305"
        strSQL2 &= ",tb1.J200306 as tb1_J200306"
        strSQL2 &= ",tb1.J200307 as tb1_J200307"
        strSQL2 &= ",tb1.J200308 as tb1_J200308"
        strSQL2 &= ",tb1.J200309 as tb1_J200309"
        strSQL2 &= ",tb1.J200310 as tb1_J200310"
        strSQL2 &= ",tb1.J200311 as tb1_J200311"
        strSQL2 &= ",tb1.J200312 as tb1_J200312"
        strSQL2 &= ",tb1.J200313 as tb1_J200313"
        strSQL2 &= ",tb1.J200314 as tb1_J200314"
        strSQL2 &= ",tb1.J200315 as tb1_J200315"
        strSQL2 &= ",tb1.J200401 as tb1_J200401"
        strSQL2 &= ",tb1.J200402 as tb1_J200402"
        strSQL2 &= ",tb1.J200403 as tb1_J200403"
        strSQL2 &= ",tb1.J200404 as tb1_J200404"
        strSQL2 &= ",tb1.J200405 as tb1_J200405"
        strSQL2 &= ",tb1.J200406 as tb1_J200406"
        strSQL2 &= ",tb1.J200407 as tb1_J200407"
        strSQL2 &= ",tb1.J200408 as tb1_J200408"
        strSQL2 &= ",tb1.J200409 as tb1_J200409"
        strSQL2 &= ",tb1.J200410 as tb1_J200410"
        strSQL2 &= ",tb1.J200411 as tb1_J200411"
        strSQL2 &= ",tb1.J200412 as tb1_J200412"
        strSQL2 &= ",tb1.J200413 as tb1_J200413"
        strSQL2 &= ",tb1.J200414 as tb1_J200414"
        strSQL2 &= ",tb1.J200415 as tb1_J200415"
        strSQL2 &= ",tb1.J204001 as tb1_J204001"
        strSQL2 &= ",tb1.J204002 as tb1_J204002"
        strSQL2 &= ",tb1.J204003 as tb1_J204003"
        strSQL2 &= ",tb1.J204004 as tb1_J204004"
        strSQL2 &= ",tb1.J204005 as tb1_J204005"
        strSQL2 &= ",tb1.J204006 as tb1_J204006"
        strSQL2 &= ",tb1.J204007 as tb1_J204007"
        strSQL2 &= ",tb1.J204008 as tb1_J204008"
        strSQL2 &= ",tb1.J204009 as tb1_J204009"
        strSQL2 &= ",tb1.J204010 as tb1_J204010"
        strSQL2 &= ",tb1.J204011 as tb1_J204011"
        strSQL2 &= ",tb1.J204012 as tb1_J204012"
        strSQL2 &= ",tb1.J204013 as tb1_J204013"
        strSQL2 &= ",tb1.J204014 as tb1_J204014"
        strSQL2 &= ",tb1.J204015 as tb1_J204015"
        strSQL2 &= ",tb1.J204101 as tb1_J204101"
        strSQL2 &= ",tb1.J204102 as tb1_J204102"
        strSQL2 &= ",tb1.J204103 as tb1_J204103"
        strSQL2 &= ",tb1.J204104 as tb1_J204104"
        strSQL2 &= ",tb1.J204105 as tb1_J204105"
        strSQL2 &= ",tb1.J204106 as tb1_J204106"
        strSQL2 &= ",tb1.J204107 as tb1_J204107"
        strSQL2 &= ",tb1.J204108 as tb1_J204108"
        strSQL2 &= ",tb1.J204109 as tb1_J204109"
        strSQL2 &= ",tb1.J204110 as tb1_J204110"
        strSQL2 &= ",tb1.J204111 as tb1_J204111"
        strSQL2 &= ",tb1.J204112 as tb1_J204112"
        strSQL2 &= ",tb1.J204113 as tb1_J204113"
        strSQL2 &= ",tb1.J204114 as tb1_J204114"
        strSQL2 &= ",tb1.J204115 as tb1_J204115"
        strSQL2 &= ",tb1.J204401 as tb1_J204401"
        strSQL2 &= ",tb1.J204402 as tb1_J204402"
        strSQL2 &= ",tb1.J204403 as tb1_J204403"
        strSQL2 &= ",tb1.J204404 as tb1_J204404"
        strSQL2 &= ",tb1.J204405 as tb1_J204405"
        strSQL2 &= ",tb1.J204406 as tb1_J204406"
        strSQL2 &= ",tb1.J204407 as tb1_J204407"
        strSQL2 &= ",tb1.J204408 as tb1_J204408"
        strSQL2 &= ",tb1.J204409 as tb1_J204409"
        strSQL2 &= ",tb1.J204410 as tb1_J204410"
        strSQL2 &= ",tb1.J204411 as tb1_J204411"
        strSQL2 &= ",tb1.J204412 as tb1_J204412"
        strSQL2 &= ",tb1.J204413 as tb1_J204413"
        strSQL2 &= ",tb1.J204414 as tb1_J204414"
        strSQL2 &= ",tb1.J204415 as tb1_J204415"
        strSQL2 &= ",tb1.J204501 as tb1_J204501"
        strSQL2 &= ",tb1.J204502 as tb1_J204502"
        strSQL2 &= ",tb1.J204503 as tb1_J204503"
        strSQL2 &= ",tb1.J204504 as tb1_J204504"
        strSQL2 &= ",tb1.J204505 as tb1_J204505"
        strSQL2 &= ",tb1.J204506 as tb1_J204506"
        strSQL2 &= ",tb1.J204507 as tb1_J204507"
        strSQL2 &= ",tb1.J204508 as tb1_J204508"
        strSQL2 &= ",tb1.J204509 as tb1_J204509"
        strSQL2 &= ",tb1.J204510 as tb1_J204510"
        strSQL2 &= ",tb1.J204511 as tb1_J204511"
        strSQL2 &= ",tb1.J204512 as tb1_J204512"
        strSQL2 &= ",tb1.J204513 as tb1_J204513"
        strSQL2 &= ",tb1.J204514 as tb1_J204514"
        strSQL2 &= ",tb1.J204515 as tb1_J204515"
        strSQL2 &= " from JISY07001 as tb1"

        ' gikbn1 is written into the SQL as a literal, so the two OR branches act as a mode switch
        ' that the database evaluates. With gikbn1 = 0 the filter reduces to HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, a
        ' single HCD. With gikbn1 = 1 it keeps every HCD whose 保険者マスタ row for the same TCD and HCD
        ' has SEL = 1. Any other value makes both branches false, so nothing is updated and True
        ' is still returned. An HCD with no master row compares as null and is excluded.
        strWhere = "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                   " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                   " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                   " and   " & gikbn1.ToString & " = 0)" &
                   " or ( (select SEL from 保険者マスタ where " &
                   " TCD = tb1.TCD " &
                   " and " &
                   " HCD = tb1.HCD) " &
                   " = 1 " &
                   " and   " & gikbn1.ToString & "= 1)) " &
                   " and  tb1.DIV = 02 "

        ' The filter is appended after the column list, and the statement is complete only from
        ' this point on.
        strSQL2 &= strWhere

        ' Every database call sits inside Try, so the reader is disposed in Finally even when a
        ' read or an update fails partway through the rows.
        Try

            'データ取得
            OdrR = db.ExecuteSql2(strSQL2)

            ' HasRows guards the loop. Read then advances one row per pass and returns False after
            ' the last row, which ends the loop.
            If OdrR.HasRows Then
                Do Until OdrR.Read = False

                    '更新処理
                    strSQL3 = "UPDATE JISY07001 SET "
                    ' The groups J2001 to J2004 and J2040 take quoted values, so they are reset to
                    ' an empty string for all fifteen suffixes, 01 to 15.
                    strSQL3 &= " J200101 = ''"                'J200101
                    strSQL3 &= ",J200102 = ''"                'J200102
                    strSQL3 &= ",J200103 = ''"                'J200103
                    strSQL3 &= ",J200104 = ''"                'J200104
                    strSQL3 &= ",J200105 = ''"                'J200105
                    strSQL3 &= ",J200106 = ''"                'J200106
                    strSQL3 &= ",J200107 = ''"                'J200107
                    strSQL3 &= ",J200108 = ''"                'J200108
                    strSQL3 &= ",J200109 = ''"                'J200109
                    strSQL3 &= ",J200110 = ''"                'J200110
                    strSQL3 &= ",J200111 = ''"                'J200111
                    strSQL3 &= ",J200112 = ''"                'J200112
                    strSQL3 &= ",J200113 = ''"                'J200113
                    strSQL3 &= ",J200114 = ''"                'J200114
                    strSQL3 &= ",J200115 = ''"                'J200115
                    strSQL3 &= ",J200201 = ''"                'J200201
                    strSQL3 &= ",J200202 = ''"                'J200202
                    strSQL3 &= ",J200203 = ''"                'J200203
                    strSQL3 &= ",J200204 = ''"                'J200204
                    strSQL3 &= ",J200205 = ''"                'J200205
                    strSQL3 &= ",J200206 = ''"                'J200206
                    strSQL3 &= ",J200207 = ''"                'J200207
                    strSQL3 &= ",J200208 = ''"                'J200208
                    strSQL3 &= ",J200209 = ''"                'J200209
                    strSQL3 &= ",J200210 = ''"                'J200210
                    strSQL3 &= ",J200211 = ''"                'J200211
                    strSQL3 &= ",J200212 = ''"                'J200212
                    strSQL3 &= ",J200213 = ''"                'J200213
                    strSQL3 &= ",J200214 = ''"                'J200214
                    strSQL3 &= ",J200215 = ''"                'J200215
                    strSQL3 &= ",J200301 = ''"                'J200301
                    strSQL3 &= ",J200302 = ''"                'J200302
                    strSQL3 &= ",J200303 = ''"                'J200303
                    strSQL3 &= ",J200304 = ''"                'J200304
                    strSQL3 &= ",J200305 = ''"                'J200305
                    strSQL3 &= ",J200306 = ''"                'J200306
                    strSQL3 &= ",J200307 = ''"                'J200307
                    strSQL3 &= ",J200308 = ''"                'J200308
                    strSQL3 &= ",J200309 = ''"                'J200309
                    strSQL3 &= ",J200310 = ''"                'J200310
                    strSQL3 &= ",J200311 = ''"                'J200311
                    strSQL3 &= ",J200312 = ''"                'J200312
                    strSQL3 &= ",J200313 = ''"                'J200313
                    strSQL3 &= ",J200314 = ''"                'J200314
                    strSQL3 &= ",J200315 = ''"                'J200315
                    strSQL3 &= ",J200401 = ''"                'J200401
                    strSQL3 &= ",J200402 = ''"                'J200402
                    strSQL3 &= ",J200403 = ''"                'J200403
                    strSQL3 &= ",J200404 = ''"                'J200404
                    strSQL3 &= ",J200405 = ''"                'J200405
                    strSQL3 &= ",J200406 = ''"                'J200406
                    strSQL3 &= ",J200407 = ''"                'J200407
                    strSQL3 &= ",J200408 = ''"                'J200408
                    strSQL3 &= ",J200409 = ''"                'J200409
                    strSQL3 &= ",J200410 = ''"                'J200410
                    strSQL3 &= ",J200411 = ''"                'J200411
                    strSQL3 &= ",J200412 = ''"                'J200412
                    strSQL3 &= ",J200413 = ''"                'J200413
                    strSQL3 &= ",J200414 = ''"                'J200414
                    strSQL3 &= ",J200415 = ''"                'J200415
                    strSQL3 &= ",J204001 = ''"                'J204001
                    strSQL3 &= ",J204002 = ''"                'J204002
                    strSQL3 &= ",J204003 = ''"                'J204003
                    strSQL3 &= ",J204004 = ''"                'J204004
                    strSQL3 &= ",J204005 = ''"                'J204005
                    strSQL3 &= ",J204006 = ''"                'J204006
                    strSQL3 &= ",J204007 = ''"                'J204007
                    strSQL3 &= ",J204008 = ''"                'J204008
                    strSQL3 &= ",J204009 = ''"                'J204009
                    strSQL3 &= ",J204010 = ''"                'J204010
                    strSQL3 &= ",J204011 = ''"                'J204011
                    strSQL3 &= ",J204012 = ''"                'J204012
                    strSQL3 &= ",J204013 = ''"                'J204013
                    strSQL3 &= ",J204014 = ''"                'J204014
                    strSQL3 &= ",J204015 = ''"                'J204015
                    ' The groups J2041, J2044 and J2045 take unquoted numeric values, so they are
                    ' reset to 0 rather than to an empty string, again for suffixes 01 to 15.
                    strSQL3 &= ",J204101 =  " & 0            'J204101
                    strSQL3 &= ",J204102 =  " & 0            'J204102
                    strSQL3 &= ",J204103 =  " & 0            'J204103
                    strSQL3 &= ",J204104 =  " & 0            'J204104
                    strSQL3 &= ",J204105 =  " & 0            'J204105
                    strSQL3 &= ",J204106 =  " & 0            'J204106
                    strSQL3 &= ",J204107 =  " & 0            'J204107
                    strSQL3 &= ",J204108 =  " & 0            'J204108
                    strSQL3 &= ",J204109 =  " & 0            'J204109
                    strSQL3 &= ",J204110 =  " & 0            'J204110
                    strSQL3 &= ",J204111 =  " & 0            'J204111
                    strSQL3 &= ",J204112 =  " & 0            'J204112
                    strSQL3 &= ",J204113 =  " & 0            'J204113
                    strSQL3 &= ",J204114 =  " & 0            'J204114
                    strSQL3 &= ",J204115 =  " & 0            'J204115
                    strSQL3 &= ",J204401 =  " & 0            'J204401
                    strSQL3 &= ",J204402 =  " & 0            'J204402
                    strSQL3 &= ",J204403 =  " & 0            'J204403
                    strSQL3 &= ",J204404 =  " & 0            'J204404
                    strSQL3 &= ",J204405 =  " & 0            'J204405
                    strSQL3 &= ",J204406 =  " & 0            'J204406
                    strSQL3 &= ",J204407 =  " & 0            'J204407
                    strSQL3 &= ",J204408 =  " & 0            'J204408
                    strSQL3 &= ",J204409 =  " & 0            'J204409
                    strSQL3 &= ",J204410 =  " & 0            'J204410
                    strSQL3 &= ",J204411 =  " & 0            'J204411
                    strSQL3 &= ",J204412 =  " & 0            'J204412
                    strSQL3 &= ",J204413 =  " & 0            'J204413
                    strSQL3 &= ",J204414 =  " & 0            'J204414
                    strSQL3 &= ",J204415 =  " & 0            'J204415
                    strSQL3 &= ",J204501 =  " & 0            'J204501
                    strSQL3 &= ",J204502 =  " & 0            'J204502
                    strSQL3 &= ",J204503 =  " & 0            'J204503
                    strSQL3 &= ",J204504 =  " & 0            'J204504
                    strSQL3 &= ",J204505 =  " & 0            'J204505
                    strSQL3 &= ",J204506 =  " & 0            'J204506
                    strSQL3 &= ",J204507 =  " & 0            'J204507
                    strSQL3 &= ",J204508 =  " & 0            'J204508
                    strSQL3 &= ",J204509 =  " & 0            'J204509
                    strSQL3 &= ",J204510 =  " & 0            'J204510
                    strSQL3 &= ",J204511 =  " & 0            'J204511
                    strSQL3 &= ",J204512 =  " & 0            'J204512
                    strSQL3 &= ",J204513 =  " & 0            'J204513
                    strSQL3 &= ",J204514 =  " & 0            'J204514
                    strSQL3 &= ",J204515 =  " & 0            'J204515

                    ' The UPDATE targets the row just read through its PKSEQ, which is written
                    ' into the SQL as an unquoted number. Rows outside the selection are never
                    ' touched.
                    strSQL3 += " where PKSEQ = " & OdrR("tb1_PKSEQ") & ";"
                    ' The update is issued while the reader is still open on the select, so each
                    ' row is cleared as soon as it is read.
                    db.ExecuteSql(strSQL3)

                Loop
            End If

            ' Reached only when the loop ends without an exception.
            J06003更22 = True

        Catch ex As Exception
            ' Prefixing the method name shows a caller which step failed. The original exception
            ' is kept as the InnerException.
            Throw New Exception("J06003更22 " & ex.Message, ex)

        Finally
            ' OdrR stays Nothing if ExecuteSql2 throws before returning, so it is checked before
            ' Dispose is called.
            If OdrR IsNot Nothing Then
                OdrR.Dispose()
            End If

        End Try

    End Function

    'J06003更23 ClsKousin

    Public Function J06003更23(ByVal gikbn1 As Integer) As Boolean

        ' Returns True after every joined row has been written. Like J06003更22, it rethrows any
        ' failure instead of returning False, and an empty result still gives True.
        Dim OdrR As OdbcDataReader = Nothing            'OdbcDataReaderクラス
        Dim strSQL2 As String                           'SQL２格納用
        Dim strSQL3 As String                           'SQL３格納用
        Dim strWhere As String
        J06003更23 = False

        ' The select lists the tb1 slot groups with suffixes 01 to 09, plus the work-table values.
        ' Only tb1_PKSEQ, tb2_DIV and the seven tb2 value columns are read in the loop.
        strSQL2 = "select "
        strSQL2 &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL2 &= ",tb1.NENDO as tb1_NENDO"
        strSQL2 &= ",tb1.TUKI as tb1_TUKI"
        strSQL2 &= ",tb1.TCD as tb1_TCD"
        strSQL2 &= ",tb1.HCD as tb1_HCD"
        strSQL2 &= ",tb1.DIV as tb1_DIV"
        strSQL2 &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL2 &= ",tb1.J200101 as tb1_J200101"
        strSQL2 &= ",tb1.J200102 as tb1_J200102"
        strSQL2 &= ",tb1.J200103 as tb1_J200103"
        strSQL2 &= ",tb1.J200104 as tb1_J200104"
        strSQL2 &= ",tb1.J200105 as tb1_J200105"
        strSQL2 &= ",tb1.J200106 as tb1_J200106"
        strSQL2 &= ",tb1.J200107 as tb1_J200107"
        strSQL2 &= ",tb1.J200108 as tb1_J200108"
        strSQL2 &= ",tb1.J200109 as tb1_J200109"
        strSQL2 &= ",tb1.J200201 as tb1_J200201"
        strSQL2 &= ",tb1.J200202 as tb1_J200202"
        strSQL2 &= ",tb1.J200203 as tb1_J200203"
        strSQL2 &= ",tb1.J200204 as tb1_J200204"
        strSQL2 &= ",tb1.J200205 as tb1_J200205"
        strSQL2 &= ",tb1.J200206 as tb1_J200206"
        strSQL2 &= ",tb1.J200207 as tb1_J200207"
        strSQL2 &= ",tb1.J200208 as tb1_J200208"
        strSQL2 &= ",tb1.J200209 as tb1_J200209"
        strSQL2 &= ",tb1.J200301 as tb1_J200301"
        strSQL2 &= ",tb1.J200302 as tb1_J200302"
        strSQL2 &= ",tb1.J200303 as tb1_J200303"
        strSQL2 &= ",tb1.J200304 as tb1_J200304"
        strSQL2 &= ",tb1.J200305 as tb1_J200305"
        strSQL2 &= ",tb1.J200306 as tb1_J200306"
        strSQL2 &= ",tb1.J200307 as tb1_J200307"
        strSQL2 &= ",tb1.J200308 as tb1_J200308"
        strSQL2 &= ",tb1.J200309 as tb1_J200309"
        strSQL2 &= ",tb1.J200401 as tb1_J200401"
        strSQL2 &= ",tb1.J200402 as tb1_J200402"
        strSQL2 &= ",tb1.J200403 as tb1_J200403"
        strSQL2 &= ",tb1.J200404 as tb1_J200404"
        strSQL2 &= ",tb1.J200405 as tb1_J200405"
        strSQL2 &= ",tb1.J200406 as tb1_J200406"
        strSQL2 &= ",tb1.J200407 as tb1_J200407"
        strSQL2 &= ",tb1.J200408 as tb1_J200408"
        strSQL2 &= ",tb1.J200409 as tb1_J200409"
        strSQL2 &= ",tb1.J204001 as tb1_J204001"
        strSQL2 &= ",tb1.J204002 as tb1_J204002"
        strSQL2 &= ",tb1.J204003 as tb1_J204003"
        strSQL2 &= ",tb1.J204004 as tb1_J204004"
        strSQL2 &= ",tb1.J204005 as tb1_J204005"
        strSQL2 &= ",tb1.J204006 as tb1_J204006"
        strSQL2 &= ",tb1.J204007 as tb1_J204007"
        strSQL2 &= ",tb1.J204008 as tb1_J204008"
        strSQL2 &= ",tb1.J204009 as tb1_J204009"
        strSQL2 &= ",tb1.J204101 as tb1_J204101"
        strSQL2 &= ",tb1.J204102 as tb1_J204102"
        strSQL2 &= ",tb1.J204103 as tb1_J204103"
        strSQL2 &= ",tb1.J204104 as tb1_J204104"
        strSQL2 &= ",tb1.J204105 as tb1_J204105"
        strSQL2 &= ",tb1.J204106 as tb1_J204106"
        strSQL2 &= ",tb1.J204107 as tb1_J204107"
        strSQL2 &= ",tb1.J204108 as tb1_J204108"
        strSQL2 &= ",tb1.J204109 as tb1_J204109"
        strSQL2 &= ",tb1.J204401 as tb1_J204401"
        strSQL2 &= ",tb1.J204402 as tb1_J204402"
        strSQL2 &= ",tb1.J204403 as tb1_J204403"
        strSQL2 &= ",tb1.J204404 as tb1_J204404"
        strSQL2 &= ",tb1.J204405 as tb1_J204405"
        strSQL2 &= ",tb1.J204406 as tb1_J204406"
        strSQL2 &= ",tb1.J204407 as tb1_J204407"
        strSQL2 &= ",tb1.J204408 as tb1_J204408"
        strSQL2 &= ",tb1.J204409 as tb1_J204409"
        strSQL2 &= ",tb1.J204501 as tb1_J204501"
        strSQL2 &= ",tb1.J204502 as tb1_J204502"
        strSQL2 &= ",tb1.J204503 as tb1_J204503"
        strSQL2 &= ",tb1.J204504 as tb1_J204504"
        strSQL2 &= ",tb1.J204505 as tb1_J204505"
        strSQL2 &= ",tb1.J204506 as tb1_J204506"
        strSQL2 &= ",tb1.J204507 as tb1_J204507"
        strSQL2 &= ",tb1.J204508 as tb1_J204508"
        strSQL2 &= ",tb1.J204509 as tb1_J204509"
        strSQL2 &= ",tb2.DIV as tb2_DIV"
        strSQL2 &= ",tb2.J0001 as tb2_J0001"
        strSQL2 &= ",tb2.J0002 as tb2_J0002"
        strSQL2 &= ",tb2.J0003 as tb2_J0003"
        strSQL2 &= ",tb2.J0004 as tb2_J0004"
        strSQL2 &= ",tb2.J0040 as tb2_J0040"
        strSQL2 &= ",tb2.J0041 as tb2_J0041"
        strSQL2 &= ",tb2.J0044 as tb2_J0044"
        strSQL2 &= " from JISY07001 as tb1"
        ' The inner join pairs each JISY07001 row with every JISY07WK row that shares its NENDO,
        ' TCD and HCD. One tb1 row can therefore come back several times, once per work row, and
        ' each pass updates that same PKSEQ.
        strSQL2 &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' The mode switch on gikbn1 works as in J06003更22. The repeated join keys do not change
        ' what the inner join returns. tb2.DIV <= 9 keeps the slot number to a single digit, so
        ' the d2-formatted suffix goes no higher than 09.
        strWhere = "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                   " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                   " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                   " and   " & gikbn1.ToString & " = 0)" &
                   " or ( (select SEL from 保険者マスタ where " &
                   " TCD = tb1.TCD " &
                   " and " &
                   " HCD = tb1.HCD) " &
                   " = 1 " &
                   " and   " & gikbn1.ToString & "= 1))" &
                   " and  tb1.NENDO = tb2.NENDO " &
                   " and  tb1.TCD = tb2.TCD " &
                   " and  tb1.HCD = tb2.HCD " &
                   " and  tb1.DIV = 02 " &
                   " and  tb2.DIV <= 9"

        strSQL2 &= strWhere

        Try

            'データ取得
            OdrR = db.ExecuteSql2(strSQL2)


            ' If no work row joins to a selected row, that row never appears here and keeps its
            ' current slot values.
            If OdrR.HasRows Then
                ' The query has no ORDER BY, so rows arrive in no defined order. When two work
                ' rows share a DIV for the same tb1 row, the one read last is the one that
                ' remains.
                Do Until OdrR.Read = False

                    Dim Idiv As Integer

                    ' CInt converts the work row's DIV into the slot number. A null DIV would
                    ' throw here and end the method through Catch.
                    Idiv = CInt(OdrR("tb2_DIV"))

                    '更新処理
                    strSQL3 = "UPDATE JISY07001 SET "
                    ' Each column name is the group prefix followed by Idiv formatted with "d2".
                    ' For example, Idiv = 3 gives "03", so this line targets J200103 and the next
                    ' ones target J200203, J200303, J200403 and J204003. Appending "" turns the
                    ' field into a String so that Replace can run. Doubling each single quote
                    ' keeps a value such as ab'c inside the SQL literal as 'ab''c'.
                    strSQL3 &= " J2001" & Idiv.ToString("d2") & "='" & (OdrR("tb2_J0001") & "").Replace("'", "''") & "'"
                    strSQL3 &= ",J2002" & Idiv.ToString("d2") & "='" & (OdrR("tb2_J0002") & "").Replace("'", "''") & "'"
                    strSQL3 &= ",J2003" & Idiv.ToString("d2") & "='" & (OdrR("tb2_J0003") & "").Replace("'", "''") & "'"
                    strSQL3 &= ",J2004" & Idiv.ToString("d2") & "='" & (OdrR("tb2_J0004") & "").Replace("'", "''") & "'"
                    ' J0040 is copied into the J2040 slot with the same quoting as the four text
                    ' values above.
                    strSQL3 &= ",J2040" & Idiv.ToString("d2") & "='" & (OdrR("tb2_J0040") & "").Replace("'", "''") & "'"
                    ' J0041 and J0044 are copied without quotes, as numbers, into the J2041 and
                    ' J2044 slots.
                    strSQL3 += ",J2041" & Idiv.ToString("d2") & "=" & OdrR("tb2_J0041")
                    strSQL3 += ",J2044" & Idiv.ToString("d2") & "=" & OdrR("tb2_J0044")
                    ' J2045 gets the product J0041 × J0044, passed through cm.Round with the
                    ' arguments 0 and 1 and then formatted with ###########0. That format prints a
                    ' plain integer with no group separators and at least one digit. For example,
                    ' J0041 = 3 and J0044 = 150 give 450, so with Idiv = 3 the SQL reads
                    ' J204503=450. Option Strict Off lets the two Object fields be multiplied
                    ' directly.
                    strSQL3 &= ",J2045" & Idiv.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(OdrR("tb2_J0041") * OdrR("tb2_J0044"), 0, 1))
                    ' The update is keyed by the tb1 PKSEQ and sets only the slot chosen by Idiv.
                    ' Columns with other suffixes keep what they held, including anything
                    ' J06003更22 cleared.
                    strSQL3 += " where PKSEQ = " & OdrR("tb1_PKSEQ") & ";"
                    ' The update runs while the reader is open, one statement per joined row, so a
                    ' row with three work rows receives three updates.
                    db.ExecuteSql(strSQL3)


                Loop
            End If


            ' Reached only when every joined row has been written without an exception.
            J06003更23 = True

        Catch ex As Exception
            ' As in J06003更22, the method name is prefixed to the message and the original
            ' exception is kept as the InnerException.
            Throw New Exception("J06003更23 " & ex.Message, ex)

        Finally
            ' The reader is Nothing when ExecuteSql2 fails before returning, so it is checked
            ' before Dispose is called.
            If OdrR IsNot Nothing Then
                OdrR.Dispose()
            End If

        End Try


    End Function

End Class
