' Recalculates derived columns of JISY09F41 rows for the current year and prefecture, limited to
' insurer codes 300–887, and writes them back one row at a time. Rows come either from the single
' insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (gikbn1 = 0) or from every insurer whose 保険者マスタ SEL is 1 (gikbn1 = 1).
' For each row, a share ratio and text columns are read from the JISY08F41 row with the same
' NENDO/TCD/HCD/DIV key, and amounts are derived with cm.Round. An UPDATE is issued while the
' reader is still open. The method returns True once every selected row is processed, and any
' failure is rethrown with the method name in front.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin


    ' @@@20220329↓
    Public Function J0804F更1(gikbn1 As Integer) As Boolean
        Dim rs As Odbc.OdbcDataReader
        rs = Nothing
        J0804F更1 = False
        Dim msg As String
        msg = "select "
        msg += " tb1.PKSEQ as tb1_PKSEQ"
        msg += ",tb1.NENDO as tb1_NENDO"
        msg += ",tb1.TUKI as tb1_TUKI"
        msg += ",tb1.TCD as tb1_TCD"
        msg += ",tb1.HCD as tb1_HCD"
        msg += ",tb1.DIV as tb1_DIV"
        msg += ",tb1.CHKKEY as tb1_CHKKEY"
        msg += ",tb1.J0001 as tb1_J0001"
        msg += ",tb1.J0002 as tb1_J0002"
        msg += ",tb1.J0003 as tb1_J0003"
        msg += ",tb1.J0004 as tb1_J0004"
        msg += ",tb1.J0010 as tb1_J0010"
        msg += ",tb1.J0011 as tb1_J0011"
        msg += ",tb1.J0012 as tb1_J0012"
        msg += ",tb1.J0013 as tb1_J0013"
        msg += ",tb1.J0014 as tb1_J0014"
        msg += ",tb1.J0015 as tb1_J0015"
        msg += ",tb1.J0016 as tb1_J0016"
        msg += ",tb1.J0017 as tb1_J0017"
        msg += ",tb1.J0018 as tb1_J0018"
        msg += ",tb1.J0019 as tb1_J0019"

        msg += " from JISY09F41 as tb1"
        msg += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        msg += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is put into the SQL as a literal, so only one of the two OR branches can match;
        ' any value other than 0 or 1 selects no rows.
        msg += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        msg += " and  tb1.HCD between 300 and 887 "
        Try

            rs = db.ExecuteSql2(msg)
            Dim sqlw As String
            If rs.HasRows = True Then
                While rs.Read
                    Dim nen_nen As Date
                    Dim tb1_J0011, tb1_J0012, tb1_J0014, tb1_J0015, tb1_J0016 As Decimal

                    nen_nen = rs.Item("tb1_NENDO")
                    tb1_J0011 = rs.Item("tb1_J0011")
                    tb1_J0012 = rs.Item("tb1_J0012")
                    tb1_J0014 = rs.Item("tb1_J0014")
                    tb1_J0015 = rs.Item("tb1_J0015")
                    tb1_J0016 = rs.Item("tb1_J0016")

                    ' ｼｪｱ is JISY08F41.J0017 for this row's key, rounded to 4 decimals.
                    Dim ｼｪｱ As Decimal
                    Dim 既納付額, 納期内特例納付 As Decimal
                    Dim 滞調納付額, 時効消滅額 As Decimal
                    Dim 均等額 As Decimal
                    ' 既納付額 is (J0011 − J0014) × ｼｪｱ; for example, 1000 − 0 with a share of 0.5
                    ' gives 500. 納期内特例納付 scales that by (80% of the base + J0016) / base and is 0
                    ' when the base is 0, which avoids dividing by zero. 徴収対象額 is 80% of 既納付額 plus
                    ' 既納付額 × the 基礎率 rate for 区分コード 13, so 500 gives 400 + 500 × rate.
                    Dim 徴収対象額 As Decimal

                    ｼｪｱ = cm.Round(Refer2("JISY08F41", "J0017", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "DIV" & " = " & rs.Item("tb1_DIV"), ""), 4, 0)


                    ' 既納付額
                    既納付額 = cm.Round((tb1_J0011 - tb1_J0014) * ｼｪｱ, 0, 1)

                    ' 納期内特例納付
                    納期内特例納付 = If(tb1_J0011 - tb1_J0014 = 0, 0, cm.Round(cm.Round((cm.Round((tb1_J0011 - tb1_J0014) * 8 / 10, 0, 1) + tb1_J0016) / (tb1_J0011 - tb1_J0014), 8, 0) * 既納付額, 0, 1))
                    ' 滞調納付額←介護分は掛けない。
                    滞調納付額 = cm.Round(tb1_J0012 * ｼｪｱ, 0, 1)

                    均等額 = cm.Round(Refer2("基礎率", "率", "年度 = '" & nen_nen & "' And 区分コード = 13", ""), 8, 0)
                    徴収対象額 = cm.Round(既納付額 * 8 / 10, 0, 1) + cm.Round(既納付額 * 均等額, 0, 1)


                    時効消滅額 = If(rs.Item("tb1_DIV") >= "01" And rs.Item("tb1_DIV") <= "09", 徴収対象額, If(rs.Item("tb1_DIV") >= "10" And rs.Item("tb1_DIV") <= "18", 納期内特例納付, 滞調納付額))

                    ' 時効消滅額 was picked by comparing DIV as a string: "01"–"09" takes 徴収対象額,
                    ' "10"–"18" takes 納期内特例納付, and anything else takes 滞調納付額. For example, DIV
                    ' "12" gives 納期内特例納付.
                    sqlw = "UPDATE JISY09F41 SET "
                    ' クエリー更新パラメータ設定

                    sqlw += " J0001 =  '" & Refer("JISY08F41", "J0001", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "DIV" & " = " & rs.Item("tb1_DIV"), "").Replace("'", "''") & "'"
                    ' J0001–J0004 and J0010 are copied as text from the matching JISY08F41 row,
                    ' with single quotes doubled so the value stays inside the SQL literal.
                    sqlw += ",J0002 =  '" & Refer("JISY08F41", "J0002", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "DIV" & " = " & rs.Item("tb1_DIV"), "").Replace("'", "''") & "'"
                    sqlw += ",J0003 =  '" & Refer("JISY08F41", "J0003", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "DIV" & " = " & rs.Item("tb1_DIV"), "").Replace("'", "''") & "'"
                    sqlw += ",J0004 =  '" & Refer("JISY08F41", "J0004", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "DIV" & " = " & rs.Item("tb1_DIV"), "").Replace("'", "''") & "'"
                    sqlw += ",J0010 =  '" & Refer("JISY08F41", "J0010", "NENDO = '" & rs.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs.Item("tb1_TCD") & " And " & "HCD" & " = " & rs.Item("tb1_HCD") & " And " & "DIV" & " = " & rs.Item("tb1_DIV"), "").Replace("'", "''") & "'"


                    ' J0013 is the remainder J0011 − J0012 − J0014 − J0015; for example, 1000 −
                    ' 100 − 50 − 0 = 850.
                    sqlw += ",J0013 =  " & (tb1_J0011 - tb1_J0012 - tb1_J0014 - tb1_J0015)

                    sqlw += ",J0017 =  " & ｼｪｱ
                    sqlw += ",J0018 =  " & 既納付額
                    sqlw += ",J0019 =  " & 時効消滅額

                    ' Each row gets its own UPDATE keyed by PKSEQ, run on db while rs is still
                    ' reading.
                    sqlw += " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sqlw)


                End While
            End If

            J0804F更1 = True

            Exit Function

        Catch ex As Exception
            ' Keeps the original exception as the inner exception and prefixes the method name to
            ' its message.
            Throw New Exception("J0804F更1 " + ex.Message, ex)
        Finally
            ' Runs on both the success and the error path, so the reader is disposed whether or
            ' not the loop finished.
            If rs IsNot Nothing Then rs.Dispose()

        End Try

    End Function
    ' @@@20220329↑

End Class
