' Rebuilds one summary row in JBNC12 for the year gﾈﾝﾄﾞ and the code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ by summing
' columns of JISNC12 over HCD 1 to 887, counting only HCDs whose 報告マスタ row has J_ADD = 1. The sums
' are read into Decimal locals, and an insert is built that stores them under HCD 0 and DIV 03,
' adding a subtotal column for each of the J1, J2, J3, J4 and J6 groups. The previous row for that
' year, code and HCD 0 is deleted first, and is still deleted, with nothing written back, when the
' query finds no rows. gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must be set, and db must be usable, before JBC12集3
' is called.
Imports System.Drawing.Drawing2D.Matrix
Imports System.Data.Odbc

Partial Public Class ClsSumm

    '指定値
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ%

    'クラス内「db」定義

#Region "JBC12集3"
    ''' <summary>
    ''' JBC12集3
    ''' </summary>
    Public Function JBC12集3() As Boolean
        ' Declared outside the Try so that the Finally block can reach and dispose it.
        Dim tblreader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Set to True only once the statements have succeeded, and every failure is rethrown, so
        ' the method never returns False.
        Dim flg_result As Boolean = False
        Dim sql As String
        Dim ins_sql As String
        Dim upd_sql As String
        Dim div As String
        Dim strKEY As String
        ' In each vGMM local, G is the group (5 holds the J6 columns) and MM follows the select
        ' order: 52 for the ...14 column up to 58 for ...41, and 59 for J1042 in group 1 only; v63
        ' holds J7014.
        Dim v152 As Decimal
        Dim v153 As Decimal
        Dim v154 As Decimal
        Dim v155 As Decimal
        Dim v156 As Decimal
        Dim v157 As Decimal
        Dim v158 As Decimal
        Dim v159 As Decimal
        Dim v252 As Decimal
        Dim v253 As Decimal
        Dim v254 As Decimal
        Dim v255 As Decimal
        Dim v256 As Decimal
        Dim v257 As Decimal
        Dim v258 As Decimal
        Dim v259 As Decimal
        Dim v352 As Decimal
        Dim v353 As Decimal
        Dim v354 As Decimal
        Dim v355 As Decimal
        Dim v356 As Decimal
        Dim v357 As Decimal
        Dim v358 As Decimal
        Dim v359 As Decimal
        Dim v452 As Decimal
        Dim v453 As Decimal
        Dim v454 As Decimal
        Dim v455 As Decimal
        Dim v456 As Decimal
        Dim v457 As Decimal
        Dim v458 As Decimal
        Dim v459 As Decimal
        Dim v552 As Decimal
        Dim v553 As Decimal
        Dim v554 As Decimal
        Dim v555 As Decimal
        Dim v556 As Decimal
        Dim v557 As Decimal
        Dim v558 As Decimal
        Dim v63 As Decimal

        ' The value goes into the insert without quotes, so DIV receives the literal 03.
        div = "03"
        ' For gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 7 the key is the four-digit year followed by 0000000700003, 17
        ' characters in all; d2 only pads, so a three-digit code makes the key one character
        ' longer.
        strKEY = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "00003"

        ' hcd = 000 is compared as the number 0, which is exactly the HCD the insert writes, so a
        ' rerun replaces the total row instead of adding a second one.
        upd_sql = "delete from JBNC12"
        upd_sql = upd_sql & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 000;"
        ' NENDO and TCD are each fixed by the where clause and also grouped on, so the query
        ' returns at most one row.
        sql = "select "
        sql = sql & " NENDO as tb1_NENDO "
        sql = sql & ",TCD   as tb1_TCD "
        sql = sql & ",sum(J1014) as tb1_J1014"
        sql = sql & ",sum(J1015) as tb1_J1015"
        sql = sql & ",sum(J1016) as tb1_J1016"
        sql = sql & ",sum(J1017) as tb1_J1017"
        sql = sql & ",sum(J1018) as tb1_J1018"
        sql = sql & ",sum(J1040) as tb1_J1040"
        sql = sql & ",sum(J1041) as tb1_J1041"
        sql = sql & ",sum(J1042) as tb1_J1042"
        sql = sql & ",sum(J2014) as tb1_J2014"
        sql = sql & ",sum(J2015) as tb1_J2015"
        sql = sql & ",sum(J2016) as tb1_J2016"
        sql = sql & ",sum(J2017) as tb1_J2017"
        sql = sql & ",sum(J2018) as tb1_J2018"
        sql = sql & ",sum(J2040) as tb1_J2040"
        sql = sql & ",sum(J2041) as tb1_J2041"
        sql = sql & ",sum(J3014) as tb1_J3014"
        sql = sql & ",sum(J3015) as tb1_J3015"
        sql = sql & ",sum(J3016) as tb1_J3016"
        sql = sql & ",sum(J3017) as tb1_J3017"
        sql = sql & ",sum(J3018) as tb1_J3018"
        sql = sql & ",sum(J3040) as tb1_J3040"
        sql = sql & ",sum(J3041) as tb1_J3041"
        sql = sql & ",sum(J4014) as tb1_J4014"
        sql = sql & ",sum(J4015) as tb1_J4015"
        sql = sql & ",sum(J4016) as tb1_J4016"
        sql = sql & ",sum(J4017) as tb1_J4017"
        sql = sql & ",sum(J4018) as tb1_J4018"
        sql = sql & ",sum(J4040) as tb1_J4040"
        sql = sql & ",sum(J4041) as tb1_J4041"
        sql = sql & ",sum(J6014) as tb1_J6014"
        sql = sql & ",sum(J6015) as tb1_J6015"
        sql = sql & ",sum(J6016) as tb1_J6016"
        sql = sql & ",sum(J6017) as tb1_J6017"
        sql = sql & ",sum(J6018) as tb1_J6018"
        sql = sql & ",sum(J6040) as tb1_J6040"
        sql = sql & ",sum(J6041) as tb1_J6041"
        sql = sql & ",sum(J7014) as tb1_J7014"
        sql = sql & " from JISNC12 as tb1"
        ' HCD 1 to 887 inclusive are summed. An HCD counts only when its 報告マスタ row for the same
        ' TCD has J_ADD = 1; an HCD with no such row makes the subquery NULL, the comparison is
        ' not true, and it is left out.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            " and  tb1.HCD between 001 and 887 " &
            " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD " &
            " and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"

        Try

            ' ExecuteSql2 returns a reader positioned before the single grouped row, if there is
            ' one.
            tblreader = db.ExecuteSql2(sql)
            If tblreader.HasRows Then
                ' A single Read is enough because the grouping yields at most one row.
                tblreader.Read()
                ' If every value summed in a column is NULL, SUM returns NULL, and converting that
                ' DBNull to Decimal throws, which ends in the wrapped exception below.
                v152 = tblreader("tb1_J1014")
                v153 = tblreader("tb1_J1015")
                v154 = tblreader("tb1_J1016")
                v155 = tblreader("tb1_J1017")
                v156 = tblreader("tb1_J1018")
                v157 = tblreader("tb1_J1040")
                v158 = tblreader("tb1_J1041")
                v159 = tblreader("tb1_J1042")
                v252 = tblreader("tb1_J2014")
                v253 = tblreader("tb1_J2015")
                v254 = tblreader("tb1_J2016")
                v255 = tblreader("tb1_J2017")
                v256 = tblreader("tb1_J2018")
                v257 = tblreader("tb1_J2040")
                v258 = tblreader("tb1_J2041")
                v352 = tblreader("tb1_J3014")
                v353 = tblreader("tb1_J3015")
                v354 = tblreader("tb1_J3016")
                v355 = tblreader("tb1_J3017")
                v356 = tblreader("tb1_J3018")
                v357 = tblreader("tb1_J3040")
                v358 = tblreader("tb1_J3041")
                v452 = tblreader("tb1_J4014")
                v453 = tblreader("tb1_J4015")
                v454 = tblreader("tb1_J4016")
                v455 = tblreader("tb1_J4017")
                v456 = tblreader("tb1_J4018")
                v457 = tblreader("tb1_J4040")
                v458 = tblreader("tb1_J4041")
                v552 = tblreader("tb1_J6014")
                v553 = tblreader("tb1_J6015")
                v554 = tblreader("tb1_J6016")
                v555 = tblreader("tb1_J6017")
                v556 = tblreader("tb1_J6018")
                v557 = tblreader("tb1_J6040")
                v558 = tblreader("tb1_J6041")
                v63 = tblreader("tb1_J7014")

                ' This column list must stay in the same order as the values appended below: each
                ' group's figures, then its JBx019 subtotal, and JB7014 last with no subtotal.
                ins_sql = "insert into JBNC12("
                ins_sql = ins_sql & "  NENDO"
                ins_sql = ins_sql & " ,TUKI"
                ins_sql = ins_sql & " ,TCD"
                ins_sql = ins_sql & " ,HCD"
                ins_sql = ins_sql & " ,DIV"
                ins_sql = ins_sql & " ,CHKKEY"
                ins_sql = ins_sql & " ,JB1014"
                ins_sql = ins_sql & " ,JB1015"
                ins_sql = ins_sql & " ,JB1016"
                ins_sql = ins_sql & " ,JB1017"
                ins_sql = ins_sql & " ,JB1018"
                ins_sql = ins_sql & " ,JB1040"
                ins_sql = ins_sql & " ,JB1041"
                ins_sql = ins_sql & " ,JB1042"
                ins_sql = ins_sql & " ,JB1019"
                ins_sql = ins_sql & " ,JB2014"
                ins_sql = ins_sql & " ,JB2015"
                ins_sql = ins_sql & " ,JB2016"
                ins_sql = ins_sql & " ,JB2017"
                ins_sql = ins_sql & " ,JB2018"
                ins_sql = ins_sql & " ,JB2040"
                ins_sql = ins_sql & " ,JB2041"
                ins_sql = ins_sql & " ,JB2019"
                ins_sql = ins_sql & " ,JB3014"
                ins_sql = ins_sql & " ,JB3015"
                ins_sql = ins_sql & " ,JB3016"
                ins_sql = ins_sql & " ,JB3017"
                ins_sql = ins_sql & " ,JB3018"
                ins_sql = ins_sql & " ,JB3040"
                ins_sql = ins_sql & " ,JB3041"
                ins_sql = ins_sql & " ,JB3019"
                ins_sql = ins_sql & " ,JB4014"
                ins_sql = ins_sql & " ,JB4015"
                ins_sql = ins_sql & " ,JB4016"
                ins_sql = ins_sql & " ,JB4017"
                ins_sql = ins_sql & " ,JB4018"
                ins_sql = ins_sql & " ,JB4040"
                ins_sql = ins_sql & " ,JB4041"
                ins_sql = ins_sql & " ,JB4019"
                ins_sql = ins_sql & " ,JB6014"
                ins_sql = ins_sql & " ,JB6015"
                ins_sql = ins_sql & " ,JB6016"
                ins_sql = ins_sql & " ,JB6017"
                ins_sql = ins_sql & " ,JB6018"
                ins_sql = ins_sql & " ,JB6040"
                ins_sql = ins_sql & " ,JB6041"
                ins_sql = ins_sql & " ,JB6019"
                ins_sql = ins_sql & " ,JB7014"
                ins_sql = ins_sql & ")"
                ins_sql = ins_sql & " values("
                ' NENDO and TCD are copied from the reader, and they equal gﾈﾝﾄﾞ and
                ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ because the where clause fixes both.
                ins_sql = ins_sql & " '" & tblreader("tb1_NENDO") & "'"
                ' TUKI is null and HCD is 0 for the summary row, matching the row the delete
                ' removes.
                ins_sql = ins_sql & ",null"
                ins_sql = ins_sql & "," & tblreader("tb1_TCD")
                ins_sql = ins_sql & "," & CStr(0)
                ins_sql = ins_sql & "," & div
                ins_sql = ins_sql & ",'" & strKEY & "'"

                ins_sql = ins_sql & "," & v152
                ins_sql = ins_sql & "," & v153
                ins_sql = ins_sql & "," & v154
                ins_sql = ins_sql & "," & v155
                ins_sql = ins_sql & "," & v156
                ins_sql = ins_sql & "," & v157
                ins_sql = ins_sql & "," & v158
                ins_sql = ins_sql & "," & v159
                ' + binds tighter than &, so the seven figures are added as Decimals before the
                ' text is appended; with v152 to v158 equal to 1 through 7, ",28" is added. v159
                ' (J1042) is inserted above but not included in JB1019.
                ins_sql = ins_sql & "," & v152 + v153 + v154 + v155 + v156 + v157 + v158

                ins_sql = ins_sql & "," & v252
                ins_sql = ins_sql & "," & v253
                ins_sql = ins_sql & "," & v254
                ins_sql = ins_sql & "," & v255
                ins_sql = ins_sql & "," & v256
                ins_sql = ins_sql & "," & v257
                ins_sql = ins_sql & "," & v258
                ' Group 2 has no ...42 column, so its subtotal covers all seven of its figures.
                ins_sql = ins_sql & "," & v252 + v253 + v254 + v255 + v256 + v257 + v258

                ins_sql = ins_sql & "," & v352
                ins_sql = ins_sql & "," & v353
                ins_sql = ins_sql & "," & v354
                ins_sql = ins_sql & "," & v355
                ins_sql = ins_sql & "," & v356
                ins_sql = ins_sql & "," & v357
                ins_sql = ins_sql & "," & v358
                ' Group 3's subtotal follows the same rule as group 2.
                ins_sql = ins_sql & "," & v352 + v353 + v354 + v355 + v356 + v357 + v358

                ins_sql = ins_sql & "," & v452
                ins_sql = ins_sql & "," & v453
                ins_sql = ins_sql & "," & v454
                ins_sql = ins_sql & "," & v455
                ins_sql = ins_sql & "," & v456
                ins_sql = ins_sql & "," & v457
                ins_sql = ins_sql & "," & v458
                ' Group 4 follows the same rule.
                ins_sql = ins_sql & "," & v452 + v453 + v454 + v455 + v456 + v457 + v458

                ins_sql = ins_sql & "," & v552
                ins_sql = ins_sql & "," & v553
                ins_sql = ins_sql & "," & v554
                ins_sql = ins_sql & "," & v555
                ins_sql = ins_sql & "," & v556
                ins_sql = ins_sql & "," & v557
                ins_sql = ins_sql & "," & v558
                ' The J6 figures, held in the v55x locals, are subtotalled into JB6019.
                ins_sql = ins_sql & "," & v552 + v553 + v554 + v555 + v556 + v557 + v558
                ' J7014 closes the list as a single sum with no subtotal.
                ins_sql = ins_sql & "," & v63

                ins_sql = ins_sql & ");"

                ' The old total is deleted only after every figure has been read and the insert built.
                db.ExecuteSql(upd_sql)
                db.ExecuteSql(ins_sql)

            Else
                ' With no qualifying rows, the old total is still deleted and nothing replaces it,
                ' so no HCD 0 row is left for this year and code.
                db.ExecuteSql(upd_sql)
            End If
            ' Reached on both branches only after the statements have run without throwing.
            flg_result = True

        Catch ex As Exception
            ' Any failure from the query, a conversion, the delete or the insert is rethrown with
            ' the method name in front and the original kept as InnerException.
            Throw New Exception("JBC12集3 " & ex.Message, ex)
        Finally
            ' The reader is disposed on every path, including when the query throws before the
            ' reader is created.
            If tblreader IsNot Nothing Then tblreader.Dispose()
        End Try

        ' Since failures are rethrown, this line is only reached with True.
        Return flg_result

    End Function
#End Region

End Class
