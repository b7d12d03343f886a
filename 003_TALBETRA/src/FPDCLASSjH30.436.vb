' Builds fixed-layout form 12 records from two report tables. It reads each JISY08F121 row that
' matches the year range, the prefecture and an optional insurer. For each of those rows it looks
' up the JISY08F122 row with the same NENDO, TCD and HCD, then formats both rows into a new column
' of the shared JISYFDW array. OUTCNT and JISYFDW are class state that this method never resets,
' so every call appends after earlier records. The inner reader cmd2 is reopened for each outer
' row, and the Finally block closes it along with the outer reader cmd.
Partial Public Class FPDCLASSjH30

  Public Function DJOY07011F12(g開始年度 As [String], g終了年度 As [String], gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As [String], gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As [String]) As Boolean
    '************************************************************
    '*  機能  :  '国保保険者別事業状況（後期高齢者支援金算定関係調）　　様式第７－１－1（２）（医療給付費分に係るもの）　　－市町村－５
    '*  戻り値:  True=正常終了 , False=異常終了
    '*  注意  :
    '* JISY08F121 国保保険者別事業状況（後期高齢者支援金算定関係調）　　様式第７－１－1（医療給付費分に係るもの）　　－市町村
    '* JISY08F122 国保保険者別事業状況（後期高齢者支援金算定関係調）　　様式第７－１－1－２（医療給付費分に係るもの）　　－市町村
    '*  備考  :
    '************************************************************
    Dim cmd As Odbc.OdbcDataReader = Nothing
    ' Declared outside the loop so that Finally can still dispose the last inner reader after an
    ' exception part way through.
    Dim cmd2 As Odbc.OdbcDataReader = Nothing
    Dim wSt As String = ""
    Dim SORT As String = ""
    ' Refreshed for every outer row from a fresh array, so no value from one insurer carries over
    ' to the next.
    Dim J4501, J4502, J4503, J4504, J4505, J4508, J4509 As String

    ' Each column is aliased with a tb1_ prefix, and the loop reads the fields by these aliases,
    ' so a renamed alias must also change there.
    wSt = "Select "
    wSt += " tb1.NENDO As tb1_NENDO"
    wSt += ", tb1.TCD As tb1_TCD"
    wSt += ", tb1.HCD As tb1_HCD"
    wSt += ", tb1.J0001 As tb1_J0001"
    wSt += ", tb1.J0011 As tb1_J0011"
    wSt += ", tb1.J0012 As tb1_J0012"
    wSt += ", tb1.J0013 As tb1_J0013"
    wSt += ", tb1.J0014 As tb1_J0014"
    wSt += ", tb1.J0015 As tb1_J0015"
    wSt += ", tb1.J0017 As tb1_J0017"
    wSt += ", tb1.J0018 As tb1_J0018"
    wSt += ", tb1.J0019 As tb1_J0019"
    wSt += ", tb1.NENDO  As tb1_NENDO "
    wSt += ", tb1.TCD  As tb1_TCD "
    wSt += " from JISY08F121 As tb1 "
    ' An empty insurer number selects every insurer in the prefecture. Otherwise only that
    ' insurer is selected. Both branches must keep the same remaining filters.
    If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
      ' Single quotes in the year bounds are doubled, so a quote cannot end the literal. A row
      ' must also have DIV 60, have a 保険者マスタ row with the same HCD and TCD, have J_FPD equal to 1
      ' in 報告マスタ, and have an HCD outside the listed values.
      wSt &= " where " _
        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
        & "  and " _
        & "  tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
        & "  and " _
        & "  tb1.DIV=60 " _
        & "and " _
        & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
        & " and  " _
        & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
        & " and  " _
        & " HCD=tb1.HCD)=1 " _
        & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
    Else

      ' Identical to the branch above except for the extra HCD condition, which is placed between
      ' the prefecture and DIV filters.
      wSt &= " where " _
        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
        & "  and " _
        & "  tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
        & "   and " _
        & "  tb1.HCD=" & ToSqlInteger(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
        & "   and " _
        & "  tb1.DIV=60 " _
        & "and " _
        & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
        & " and  " _
        & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
        & " and  " _
        & " HCD=tb1.HCD)=1 " _
        & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
    End If

    DJOY07011F12 = False
    Try
      ' If the result is empty, HasRows skips the loop and control falls straight through to the
      ' True return.
      cmd = dbj.ExecuteSql2(wSt)
      If cmd.HasRows Then

        Do While cmd.Read()
          ' NENDO is read as a DateTime so that it can be rewritten as a yyyy/MM/dd literal for
          ' the second query.
          Dim s保険者番号 As DateTime = cmd("tb1_NENDO")

          SORT = ""
          SORT += "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
          SORT += " FROM JISY08F122 As t1"
          ' TCD and HCD are copied unquoted from the current outer row, so the lookup targets the
          ' same prefecture and insurer.
          SORT += " WHERE " _
              & " t1.NENDO='" & s保険者番号.ToString("yyyy/MM/dd") _
              & "' AND " _
              & "t1.TCD=" & cmd("tb1_TCD") _
              & " AND " _
              & "t1.HCD=" & cmd("tb1_HCD")

          ' Closes the previous row's reader before the next query, so at most one inner reader is
          ' open at any time.
          If cmd2 IsNot Nothing Then cmd2.Dispose()
          cmd2 = dbj.ExecuteSql2(SORT)

          ' Entries left unfilled keep their start value when the second table has no row or the column is
          ' null.
          Dim a(7) As String
          ' Only indexes 0 to 6 are used, one per J45xx column in the order of the inner select
          ' list.
          For k As Integer = 0 To 6
              a(k) = "0"
          Next
          ' AndAlso stops Read from running on an empty result, and only the first matching row is
          ' read even if several match.
          If cmd2.HasRows AndAlso cmd2.Read() Then
            If Not (IsDBNull(cmd2("t1_J4501"))) Then a(0) = cmd2("t1_J4501")
            If Not (IsDBNull(cmd2("t1_J4502"))) Then a(1) = cmd2("t1_J4502")
            If Not (IsDBNull(cmd2("t1_J4503"))) Then a(2) = cmd2("t1_J4503")
            If Not (IsDBNull(cmd2("t1_J4504"))) Then a(3) = cmd2("t1_J4504")
            If Not (IsDBNull(cmd2("t1_J4505"))) Then a(4) = cmd2("t1_J4505")
            If Not (IsDBNull(cmd2("t1_J4508"))) Then a(5) = cmd2("t1_J4508")
            If Not (IsDBNull(cmd2("t1_J4509"))) Then a(6) = cmd2("t1_J4509")
          End If
          ' Maps a(0) through a(6) onto J4501 to J4505, then J4508 and J4509, which is the order
          ' of the inner select list.
          J4501 = a(0)
          J4502 = a(1)
          J4503 = a(2)
          J4504 = a(3)
          J4505 = a(4)
          J4508 = a(5)
          J4509 = a(6)


          ' OUTCNT is incremented before the ReDim, so the new record has a column. For example,
          ' an OUTCNT of 3 becomes 4 and the array grows to columns 0 through 4.
          OUTCNT = OUTCNT + 1

          ' ReDim Preserve can grow only the last dimension, so fields run along the first index
          ' and records along the second. OUTCNT is not reset here, so records are appended
          ' after those already stored. Slot 0 is never written by this loop.
          ReDim Preserve JISYFDW(200, OUTCNT)

          ' ********************************************************
          ' * レコード種別  1          （1桁  1）
          ' ********************************************************
          JISYFDW(0, OUTCNT) = DateTime.Parse(cmd("tb1_NENDO")).ToString("yy") '年度 
          ' Zero-padded, e.g. 1 gives "01"; the insurer number 5 gives "005".
          JISYFDW(1, OUTCNT) = Val(cmd("tb1_TCD")).ToString("00") '都道府県番号
          ' HCD passes through Val before formatting, so a value of 12 is written as "012".
          JISYFDW(2, OUTCNT) = Val(cmd("tb1_HCD")).ToString("000") '保険者番号
          JISYFDW(3, OUTCNT) = "12" '様式番号
          ' Depends on the run date, so reruns give different output.
          JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd") '作成年月日
          ' Refer2 is given the table, the column, and a condition built from this row's HCD and
          ' TCD. The "0" format adds no padding, so a result of 2 is written as "2".
          JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cmd("tb1_HCD") & " and TCD=" & cmd("tb1_TCD"))).ToString("0") '状態識別
          ' Below, J0001 is padded with spaces to width 10 when LenB reports less than 10. Each
          ' amount is written as one sign character, "0" for zero or more and "-" for negative,
          ' followed by its absolute value in 12 digits, so -45 becomes "-000000000045". J0017 is
          ' first multiplied by 100000, so 1.5 becomes "0000000150000". A J45xx value that kept
          ' its default "0" becomes thirteen zeros.
          JISYFDW(6, OUTCNT) = Space(84) '空白

          ' ********************************************************
          ' * レコード種別2（市町村）  （1桁  2）
          ' ********************************************************
          '-----------------------------------------------------------------------
          JISYFDW(47, OUTCNT) = If(LenB(cmd("tb1_J0001")) < 10, cmd("tb1_J0001") & Space(10 - LenB(cmd("tb1_J0001"))), cmd("tb1_J0001"))
          '○（１）事業実施市町村数
          JISYFDW(77, OUTCNT) = If(cmd("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0011"))).ToString("000000000000"))
          '○（２）当初算定におおける若健健診データによる見込被保険者数
          JISYFDW(78, OUTCNT) = If(cmd("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0012"))).ToString("000000000000"))
          '○（３）追加分の若健診データによる見込被保険者数
          JISYFDW(79, OUTCNT) = If(cmd("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0013"))).ToString("000000000000"))
          '○（４）歯科健診データの活用による見込費用額の増（Ａ）
          JISYFDW(80, OUTCNT) = If(cmd("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0014"))).ToString("000000000000"))
          '○（５）当該増加があるとした場合の医療費適正化係数（B）
          JISYFDW(81, OUTCNT) = If(cmd("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0015"))).ToString("000000000000"))
          '○（６）歯科健診を実施した保険者の保険者平均一人あたり国民健康保険医療給付費（Ｃ）
          JISYFDW(82, OUTCNT) = If(cmd("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0017") * 100000)).ToString("000000000000"))
          '○（７）歯科健診を実施した保険者の保険者平均一人あたりの平均被保険者数
          JISYFDW(83, OUTCNT) = If(cmd("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0018"))).ToString("000000000000"))
          '○（８）歯科健診を実施した保険者の１人あたり期末高齢者医療被保険者数
          JISYFDW(84, OUTCNT) = If(cmd("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(cmd("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cmd("tb1_J0019"))).ToString("000000000000"))
          '○（９）適正化前の額　
          JISYFDW(85, OUTCNT) = If(J4501 >= 0, "0" & Math.Abs(Decimal.Parse(J4501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4501)).ToString("000000000000"))
          '（１０）適正化後の額　
          JISYFDW(86, OUTCNT) = If(J4502 >= 0, "0" & Math.Abs(Decimal.Parse(J4502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4502)).ToString("000000000000"))
          '（１１）うち生活習慣病対策（適正化前）　
          JISYFDW(87, OUTCNT) = If(J4503 >= 0, "0" & Math.Abs(Decimal.Parse(J4503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4503)).ToString("000000000000"))
          '（１２）うち生活習慣病対策（適正化後）　
          JISYFDW(88, OUTCNT) = If(J4504 >= 0, "0" & Math.Abs(Decimal.Parse(J4504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4504)).ToString("000000000000"))
          '（１３）後発医薬品使用促進（適正化前）：12月分まで　
          JISYFDW(89, OUTCNT) = If(J4505 >= 0, "0" & Math.Abs(Decimal.Parse(J4505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4505)).ToString("000000000000"))
          '（１４）後発医薬品使用促進（適正化前）：１月分以降　
          JISYFDW(90, OUTCNT) = If(J4508 >= 0, "0" & Math.Abs(Decimal.Parse(J4508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4508)).ToString("000000000000"))
          '（１５）後発医薬品使用促進（適正化後）　
          JISYFDW(91, OUTCNT) = If(J4509 >= 0, "0" & Math.Abs(Decimal.Parse(J4509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J4509)).ToString("000000000000"))

        Loop
      End If

    Catch ex As Exception
      ' The function name is prefixed and the cause kept as the inner exception.
      Throw New Exception("DJOY07011F12 " & ex.Message, ex)
    Finally
        ' Runs on both success and failure, closing the inner reader first and then the outer one,
        ' in the reverse order of opening.
        If cmd2 IsNot Nothing Then cmd2.Dispose()
      If cmd IsNot Nothing Then
        cmd.Dispose()
      End If
    End Try

    ' Every failure leaves by exception, so a return always reports True, even when no rows
    ' matched.
    DJOY07011F12 = True
  End Function

End Class
