' Recomputes the derived amount columns of the DIV = 01 rows of JISY12 for the current year and
' prefecture, then writes them back row by row. A single reader walks the selected rows. For each
' row, base amounts come from JISY07041, and percentage rates come from the DIV = 00 row of JISY12
' with the same NENDO, TCD and HCD, all fetched through Refer2. Four column groups share one
' shape: two base/share pairs, their base sum and share sum, and a total that adds the share sum
' to an existing column of the row (J0114, J0184, J0144, J0524), which is read but never written.
' The globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call, and Option
' Strict Off lets the untyped reader values and lookup results be compared and assigned to Decimal
' without explicit conversions.
Option Strict Off

Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

    '---------------------------------------------------------------------
    '//機能      :JISY12更新子
    ' 
    '//戻り値    :True=正常終了、False=異常終了
    '           : integer = 0:　一部負担金　＞　10,000円の計算時のみ更新
    '           :           1:　１割負担措置者の限度額計算時も更新
    '---------------------------------------------------------------------
    Public Function J112更(gikbn1 As Integer) As Boolean
        Dim dw As OdbcDataReader = Nothing
        Dim wst As String
        Dim sql As String


        ' Starts as False, but the Catch block rethrows, so a call either returns True after the
        ' loop or ends with an exception.
        J112更 = False
        '連続データを取得 

        wst = "select "
        ' Each column is aliased with a tb1_ prefix, and the loop reads values only by these
        ' aliases, so renaming one here needs the matching dw.Item key below to change too.
        wst = wst & " tb1.PKSEQ as tb1_PKSEQ"
        wst = wst & ",tb1.NENDO as tb1_NENDO"
        wst = wst & ",tb1.TUKI as tb1_TUKI"
        wst = wst & ",tb1.TCD as tb1_TCD"
        wst = wst & ",tb1.HCD as tb1_HCD"
        wst = wst & ",tb1.DIV as tb1_DIV"
        wst = wst & ",tb1.CHKKEY as tb1_CHKKEY"
        wst = wst & ",tb1.J0091 as tb1_J0091"
        wst = wst & ",tb1.J0092 as tb1_J0092"
        wst = wst & ",tb1.J0101 as tb1_J0101"
        wst = wst & ",tb1.J0102 as tb1_J0102"
        wst = wst & ",tb1.J0111 as tb1_J0111"
        wst = wst & ",tb1.J0112 as tb1_J0112"
        wst = wst & ",tb1.J0114 as tb1_J0114"
        wst = wst & ",tb1.J0115 as tb1_J0115"
        wst = wst & ",tb1.J0161 as tb1_J0161"
        wst = wst & ",tb1.J0162 as tb1_J0162"
        wst = wst & ",tb1.J0221 as tb1_J0221"
        wst = wst & ",tb1.J0222 as tb1_J0222"
        wst = wst & ",tb1.J0181 as tb1_J0181"
        wst = wst & ",tb1.J0182 as tb1_J0182"
        wst = wst & ",tb1.J0184 as tb1_J0184"
        wst = wst & ",tb1.J0185 as tb1_J0185"
        wst = wst & ",tb1.J0121 as tb1_J0121"
        wst = wst & ",tb1.J0122 as tb1_J0122"
        wst = wst & ",tb1.J0301 as tb1_J0301"
        wst = wst & ",tb1.J0302 as tb1_J0302"
        wst = wst & ",tb1.J0141 as tb1_J0141"
        wst = wst & ",tb1.J0142 as tb1_J0142"
        wst = wst & ",tb1.J0144 as tb1_J0144"
        wst = wst & ",tb1.J0145 as tb1_J0145"
        wst = wst & ",tb1.J0501 as tb1_J0501"
        wst = wst & ",tb1.J0502 as tb1_J0502"
        wst = wst & ",tb1.J0511 as tb1_J0511"
        wst = wst & ",tb1.J0512 as tb1_J0512"
        wst = wst & ",tb1.J0521 as tb1_J0521"
        wst = wst & ",tb1.J0522 as tb1_J0522"
        wst = wst & ",tb1.J0524 as tb1_J0524"
        wst = wst & ",tb1.J0525 as tb1_J0525"
        wst = wst & " from JISY12 as tb1"
        ' gikbn1 is spliced in as a literal so that the OR picks the row set. With 0, the first
        ' branch becomes 0 = 0 and only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, the second branch
        ' becomes 1= 1 and every HCD whose 保険者マスタ SEL is 1 for that TCD matches. Any other value
        ' makes both branches false, so no row is updated, yet the call still returns True. Rows
        ' are further limited to HCD 300 to 887 and DIV = 01.
        wst = wst & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " " & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " " & " and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " & " and " & "  " & gikbn1.ToString & "= 1))" & " and " & " tb1.HCD between 300 and 887 and tb1.DIV = 01 "

        Try
            ' The reader stays open for the whole loop while further lookups and updates are
            ' issued for each row, and it is released only in Finally.
            dw = db.ExecuteSql2(wst)

            '対象データあり
            If (dw.HasRows) Then

                While dw.Read()

                    ' flg marks the single key TCD 13 with HCD 303; for it the share columns
                    ' J0162, J0222, J0122 and J0302 are forced to 0 instead of being derived from
                    ' rates.
                    Dim flg As Integer = 0
                    If (dw.Item("tb1_TCD") = 13 And dw.Item("tb1_HCD") = 303) Then
                        flg = 1
                    End If
                    Dim nendo As Date = dw.Item("tb1_NENDO")
                    Dim s As String

                    ' Every lookup below is keyed by the current row's NENDO (quoted as text), TCD
                    ' and HCD, so each row gets its own JISY07041 values, and repeated lookups are
                    ' fetched again for each use rather than kept.
                    Dim j0091 As Decimal = Refer2("JISY07041", "J5222",
                                      "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "")
                    ' Fixed 32 percent share rounded half away from zero, e.g. 1234 * 32 / 100 =
                    ' 394.88 becomes 395.
                    Dim j0092 As Decimal = Round(j0091 * 32 / 100, 0, MidpointRounding.AwayFromZero)

                    Dim j0101 As Decimal = Refer2("JISY07041", "J5232",
                                      "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "")
                    ' 16.4 is a Double, so the product is Double under Option Strict Off, and CDec
                    ' brings it back to Decimal before rounding; with j0101 = 1000 the result is
                    ' 164.
                    Dim j0102 As Decimal = Round(CDec(j0101 * 16.4 / 100), 0, MidpointRounding.AwayFromZero)
                    Dim j0111 As Decimal = j0091 + j0101

                    ' Share sum of the first group; J0111 above holds the matching base sum.
                    Dim j0112 As Decimal = j0092 + j0102

                    Dim j0114 As Decimal = dw.Item("tb1_J0114")

                    ' J0114 is taken from the row as it stands and only added in, because the
                    ' UPDATE never rewrites it, so rerunning with unchanged inputs gives the same
                    ' J0115.
                    Dim j0115 As Decimal = j0112 + j0114

                    Dim j0161 As Decimal = Refer2("JISY07041", "J5303",
                                      "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "")
                    ' J0237 and J0807 are rates read from the DIV = 00 companion of the row being
                    ' updated, and they are divided by 100 wherever they are applied.
                    Dim j0237 As Decimal = Refer2("JISY12", "J0237",
                "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim j0807 As Decimal = Refer2("JISY12", "J0807",
                "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD") & " And DIV = 00", "")

                    ' Two shares are rounded separately and then added: J5301 at rate J0807 plus
                    ' J5302 at rate J0237. E.g. J5301 = 1000 at 30 and J5302 = 500 at 15 give 300
                    ' + 75 = 375. The value is 0 when flg is 1.
                    Dim j0162 As Decimal = If(flg = 1, 0, Round(Refer2("JISY07041", "J5301",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "") * j0807 / 100, 0, MidpointRounding.AwayFromZero) + Round(Refer2("JISY07041", "J5302",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "") * j0237 / 100, 0, MidpointRounding.AwayFromZero))

                    ' Each J5434 product is passed to Refer2 as its column argument and rounded to
                    ' a whole number before being combined into J5453 - J5381*J5434 + J5411*J5434
                    ' - J5382*J5434 + J5412*J5434.
                    Dim j0221 As Decimal = Refer2("JISY07041", "J5453",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "") - Round(Refer2("JISY07041", "J5381*J5434",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD" & " = " & dw.Item("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero) + Round(Refer2("JISY07041", "J5411*J5434",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD" & " = " & dw.Item("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero) - Round(Refer2("JISY07041", "J5382*J5434",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD" & " = " & dw.Item("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero) + Round(Refer2("JISY07041", "J5412*J5434",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD" & " = " & dw.Item("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero)
                    ' J0226 and J0801 are the rates applied to the two halves of J0222 below.
                    Dim j0226 As Decimal = Refer2("JISY12", "J0226",
                "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim j0801 As Decimal = Refer2("JISY12", "J0801",
                "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD") & " And DIV = 00", "")

                    ' Each half is adjusted by the same rounded J5434 products as J0221, then
                    ' scaled by its own rate and rounded again: (J5451 - J5381*J5434 +
                    ' J5411*J5434) at J0226, plus (J5452 - J5382*J5434 + J5412*J5434) at J0801.
                    ' E.g. 1000 - 100 + 40 = 940 at 20 gives 188. The value is 0 when flg is 1.
                    Dim j0222 As Decimal = If(flg = 1, 0, Round((Refer2("JISY07041", "J5451",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "") - Round(Refer2("JISY07041", "J5381*J5434",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero) + Round(Refer2("JISY07041", "J5411*J5434",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero)) * j0226 / 100, 0, MidpointRounding.AwayFromZero) + Round((Refer2("JISY07041", "J5452",
                                         "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "") -
                                         Round(Refer2("JISY07041", "J5382*J5434",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero) +
                                         Round(Refer2("JISY07041", "J5412*J5434",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero)) * j0801 / 100, 0, MidpointRounding.AwayFromZero))

                    ' Second group: base sum, share sum, and a total that carries J0184 from the
                    ' row unchanged.
                    Dim j0181 As Decimal = j0161 + j0221
                    Dim j0182 As Decimal = j0162 + j0222
                    Dim j0184 As Decimal = dw.Item("tb1_J0184")

                    Dim j0185 As Decimal = j0182 + j0184

                    Dim j0121 As Decimal = Refer2("JISY07041", "J5263",
                                      "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "")

                    ' Uses the same rates as J0162, J5261 at J0807 plus J5262 at J0237, each
                    ' rounded before adding; the value is 0 when flg is 1.
                    Dim j0122 As Decimal = If(flg = 1, 0, Round(Refer2("JISY07041", "J5261",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "") * j0807 / 100, 0, MidpointRounding.AwayFromZero) + Round(Refer2("JISY07041", "J5262",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "") * j0237 / 100, 0, MidpointRounding.AwayFromZero))
                    Dim j0301 As Decimal = Refer2("JISY07041", "J5473",
                                      "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "")

                    ' J0228 and J0804 are further DIV = 00 rates, used only for J0302.
                    Dim j0228 As Decimal = Refer2("JISY12", "J0228",
                "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD") & " And DIV = 00", "")
                    Dim j0804 As Decimal = Refer2("JISY12", "J0804",
                "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD") & " And DIV = 00", "")

                    ' J5471 at J0228 plus J5472 at J0804, each rounded before adding; the value is
                    ' 0 when flg is 1.
                    Dim j0302 As Decimal = If(flg = 1, 0, Round(Refer2("JISY07041", "J5471",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "") * j0228 / 100, 0, MidpointRounding.AwayFromZero) + Round(Refer2("JISY07041", "J5472",
                                          "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "") * j0804 / 100, 0, MidpointRounding.AwayFromZero))
                    ' Third group combines J0121/J0122 with J0301/J0302 and carries J0144 into the
                    ' total.
                    Dim j0141 As Decimal = j0121 + j0301
                    Dim j0142 As Decimal = j0122 + j0302
                    Dim j0144 As Decimal = dw.Item("tb1_J0144")
                    Dim j0145 As Decimal = j0142 + j0144

                    Dim j0501 As Decimal = Refer2("JISY07041", "J5541",
                "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "")
                    ' Reuses the J0807 rate from the DIV = 00 row, e.g. 800 at a rate of 25 gives
                    ' 200.
                    Dim j0502 As Decimal = Round(j0501 * j0807 / 100, 0, MidpointRounding.AwayFromZero)

                    Dim j0511 As Decimal = Refer2("JISY07041", "J5551",
                "NENDO = '" & dw.Item("tb1_NENDO") & "' And TCD = " & dw.Item("tb1_TCD") & " And HCD = " & dw.Item("tb1_HCD"), "")
                    ' Fixed 13 percent share: 1000 gives 130, and 1004 gives 130.52, which rounds
                    ' to 131.
                    Dim j0512 As Decimal = Round(j0511 * 13 / 100, 0, MidpointRounding.AwayFromZero)

                    Dim j0521 As Decimal = j0501 + j0511
                    Dim j0522 As Decimal = j0502 + j0512

                    ' Fourth group; J0524 is read from the row and carried into J0525 without
                    ' being written back.
                    Dim j0524 As Decimal = dw.Item("tb1_J0524")
                    Dim j0525 As Decimal = j0522 + j0524

                    'データ更新

                    sql = "UPDATE JISY12 SET "
                    ' Decimal values are appended through default string conversion, so the SET
                    ' list holds bare numbers, and only the derived columns appear, never J0114,
                    ' J0184, J0144 or J0524.
                    sql = sql & " J0091 = " & " " & j0091
                    sql = sql & ",J0092 = " & " " & j0092
                    sql = sql & ",J0101 = " & " " & j0101
                    sql = sql & ",J0102 = " & " " & j0102
                    sql = sql & ",J0111 = " & " " & j0111
                    sql = sql & ",J0112 = " & " " & j0112
                    sql = sql & ",J0115 = " & " " & j0115

                    sql = sql & ",J0161 = " & " " & j0161
                    sql = sql & ",J0162 = " & " " & j0162
                    sql = sql & ",J0221 = " & " " & j0221
                    sql = sql & ",J0222 = " & " " & j0222
                    sql = sql & ",J0181 = " & " " & j0181
                    sql = sql & ",J0182 = " & " " & j0182
                    sql = sql & ",J0185 = " & " " & j0185

                    sql = sql & ",J0121 = " & " " & j0121
                    sql = sql & ",J0122 = " & " " & j0122

                    sql = sql & ",J0301 = " & " " & j0301
                    sql = sql & ",J0302 = " & " " & j0302

                    sql = sql & ",J0141 = " & " " & j0141
                    sql = sql & ",J0142 = " & " " & j0142
                    sql = sql & ",J0145 = " & " " & j0145

                    sql = sql & ",J0501 = " & " " & j0501
                    sql = sql & ",J0502 = " & " " & j0502

                    sql = sql & ",J0511 = " & " " & j0511
                    sql = sql & ",J0512 = " & " " & j0512

                    sql = sql & ",J0521 = " & " " & j0521
                    sql = sql & ",J0522 = " & " " & j0522
                    sql = sql & ",J0525 = " & " " & j0525
                    ' PKSEQ identifies the one DIV = 01 row being processed, so each loop pass
                    ' rewrites exactly that row.
                    sql += " where PKSEQ = " & dw.Item("tb1_PKSEQ") & ";"

                    ' Each row is written immediately as its own statement while the reader is
                    ' still positioned on it.
                    Call db.ExecuteSql(sql)

                End While

            End If

            ' This line is also reached when the select returned no rows, so True does not mean
            ' anything was updated.
            J112更 = True

        Catch ex As Exception

            ' Any failure, whether from the select, a lookup, a conversion or an UPDATE, is
            ' rethrown with this prefix, and the original is kept as InnerException.
            Throw New Exception("J11更2 " & ex.Message, ex)

        Finally
            '後処理
            If dw IsNot Nothing Then
                ' Disposing in Finally closes the reader on success and on the rethrow path alike.
                dw.Dispose()
            End If
        End Try
    End Function

End Class
