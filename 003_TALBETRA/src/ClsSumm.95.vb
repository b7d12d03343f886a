' Adds amounts from JISY0814 rows with HCD 1 to 299 into the single JB06011 row that has HCD 999
' for the current NENDO and TCD, then rewrites that row's subtotal and total columns. A JISY0814
' row is included only when 報告マスタ has J_ADD = 1 for its TCD and HCD. The outer query returns one
' row per matching JISY0814 row, and each one carries the same target PKSEQ. For each of these
' rows, the loop re-reads the target row and builds an UPDATE from the re-read values plus that
' row's amounts, then runs the UPDATE before moving to the next row. J0021 decides which group of
' columns receives the amounts.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    '決算報告書
    Public Function JB61集5() As Boolean

        ' rRs walks the joined source rows, and W2rRs holds a fresh copy of the target row on each
        ' pass; both are declared outside the Try so the Finally block can dispose them.
        Dim rRs As OdbcDataReader = Nothing
        Dim W2rRs As OdbcDataReader = Nothing

        ' The result becomes True only after every row is processed; any failure leaves through
        ' the rethrow in the Catch block, so False is never returned normally.
        JB61集5 = False
        Dim SQL As String = ""

        ' Only the target's PKSEQ and the JISY0814 amount columns are read here; the target's own
        ' amounts are read again inside the loop.
        SQL = "select "
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb2.J0021 as tb2_J0021"
        SQL += ",tb2.J0018 as tb2_J0018"
        SQL += ",tb2.J0019 as tb2_J0019"
        SQL += ",tb2.J0017 as tb2_J0017"
        SQL += ",tb2.J0025 as tb2_J0025"
        SQL += ",tb2.J0028 as tb2_J0028"
        SQL += ",tb2.J0038 as tb2_J0038"
        SQL += ",tb2.J0048 as tb2_J0048"
        SQL += ",tb2.J0049 as tb2_J0049"
        SQL += ",tb2.J0047 as tb2_J0047"
        SQL += ",tb2.J0058 as tb2_J0058"
        SQL += ",tb2.J0059 as tb2_J0059"
        SQL += ",tb2.J0057 as tb2_J0057"
        SQL += ",tb2.J0039 as tb2_J0039"
        SQL += ",tb2.J0037 as tb2_J0037"
        SQL += " from JB06011 as tb1"
        ' The join pairs the 999 row with every JISY0814 row of the same year and TCD, so the same
        ' PKSEQ appears once per contributing HCD.
        SQL += " inner join JISY0814 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        ' The year is quoted with embedded single quotes doubled, while the TCD value is inserted
        ' unquoted as a number; the correlated subquery keeps only HCDs whose 報告マスタ row has J_ADD
        ' equal to 1.
        SQL += " " & _
        " where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " & _
        " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
        " and  tb1.HCD = 999" & _
        " and  tb1.NENDO = tb2.NENDO " & _
        " and  tb1.TCD = tb2.TCD " & _
        " and  tb2.HCD between 001 and 299 " & _
        " and   (select J_ADD from 報告マスタ where " & _
        " TCD = tb2.TCD " & _
        " and  HCD = tb2.HCD)  = 1"

        Try
            ' With no matching rows the loop is skipped and the method still returns True without
            ' changing anything.
            rRs = db.ExecuteSql2(SQL)

            If rRs.HasRows Then
                While rRs.Read
                    ' Selects every column of the target row by its key, including columns that
                    ' only get overwritten by the totals below.
                    Dim w2SQL As String = ""
                    w2SQL = "select "
                    w2SQL += " tb1.NENDO as tb1_NENDO"
                    w2SQL += ",tb1.TCD as tb1_TCD"
                    w2SQL += ",tb1.HCD as tb1_HCD"
                    w2SQL += ",tb1.DIV as tb1_DIV"
                    w2SQL += ",tb1.CHKKEY as tb1_CHKKEY"
                    w2SQL += ",tb1.JB0011 as tb1_JB0011"
                    w2SQL += ",tb1.JB0012 as tb1_JB0012"
                    w2SQL += ",tb1.JB0013 as tb1_JB0013"
                    w2SQL += ",tb1.JB0021 as tb1_JB0021"
                    w2SQL += ",tb1.JB0022 as tb1_JB0022"
                    w2SQL += ",tb1.JB0023 as tb1_JB0023"
                    w2SQL += ",tb1.JB0024 as tb1_JB0024"
                    w2SQL += ",tb1.JB0025 as tb1_JB0025"
                    w2SQL += ",tb1.JB0026 as tb1_JB0026"
                    w2SQL += ",tb1.JB0028 as tb1_JB0028"
                    w2SQL += ",tb1.JB0031 as tb1_JB0031"
                    w2SQL += ",tb1.JB0032 as tb1_JB0032"
                    w2SQL += ",tb1.JB0033 as tb1_JB0033"
                    w2SQL += ",tb1.JB0034 as tb1_JB0034"
                    w2SQL += ",tb1.JB0035 as tb1_JB0035"
                    w2SQL += ",tb1.JB0036 as tb1_JB0036"
                    w2SQL += ",tb1.JB0038 as tb1_JB0038"
                    w2SQL += ",tb1.JB0043 as tb1_JB0043"
                    w2SQL += ",tb1.JB0044 as tb1_JB0044"
                    w2SQL += ",tb1.JB0045 as tb1_JB0045"
                    w2SQL += ",tb1.JB0046 as tb1_JB0046"
                    w2SQL += ",tb1.JB0047 as tb1_JB0047"
                    w2SQL += ",tb1.JB0048 as tb1_JB0048"
                    w2SQL += ",tb1.JB0051 as tb1_JB0051"
                    w2SQL += ",tb1.JB0052 as tb1_JB0052"
                    w2SQL += ",tb1.JB0053 as tb1_JB0053"
                    w2SQL += ",tb1.JB0054 as tb1_JB0054"
                    w2SQL += ",tb1.JB0055 as tb1_JB0055"
                    w2SQL += ",tb1.JB0056 as tb1_JB0056"
                    w2SQL += ",tb1.JB0057 as tb1_JB0057"
                    w2SQL += ",tb1.JB0058 as tb1_JB0058"
                    w2SQL += ",tb1.JB0061 as tb1_JB0061"
                    w2SQL += ",tb1.JB0062 as tb1_JB0062"
                    w2SQL += ",tb1.JB0063 as tb1_JB0063"
                    w2SQL += ",tb1.JB0064 as tb1_JB0064"
                    w2SQL += ",tb1.JB0065 as tb1_JB0065"
                    w2SQL += ",tb1.JB0066 as tb1_JB0066"
                    w2SQL += ",tb1.JB0067 as tb1_JB0067"
                    w2SQL += ",tb1.JB0068 as tb1_JB0068"
                    w2SQL += ",tb1.JB0071 as tb1_JB0071"
                    w2SQL += ",tb1.JB0072 as tb1_JB0072"
                    w2SQL += ",tb1.JB0073 as tb1_JB0073"
                    w2SQL += ",tb1.JB0081 as tb1_JB0081"
                    w2SQL += ",tb1.JB0082 as tb1_JB0082"
                    w2SQL += ",tb1.JB0083 as tb1_JB0083"
                    w2SQL += ",tb1.JB0091 as tb1_JB0091"
                    w2SQL += ",tb1.JB0092 as tb1_JB0092"
                    w2SQL += ",tb1.JB0093 as tb1_JB0093"
                    w2SQL += " from JB06011 as tb1"
                    ' PKSEQ comes from the outer reader, so each pass reads the same 999 row.
                    w2SQL += " where PKSEQ = " & rRs("tb1_PKSEQ") & ";"

                    ' The row is read again on every pass instead of taking amounts from the outer
                    ' query, so each addition builds on the values saved by the previous pass's
                    ' UPDATE; with one static read, only the last source row would remain.
                    W2rRs = db.ExecuteSql2(w2SQL)
                    ' In the locals that follow, J0021 (訂正後金額1) works as a switch: when it is
                    ' zero, J0018/J0019/J0017 go into JB0011-13 and J0048/49/47 and J0058/59/57 go
                    ' into JB0043-48; when it is nonzero, the same amounts go into JB0021-23 and
                    ' JB0053-58, and JB0024, JB0026, JB0028, JB0051 and JB0052 also receive
                    ' additions.
                    W2rRs.Read()

                    '訂正後金額(保険者)
                    Dim 訂正後金額1 As Decimal = CDec(rRs("tb2_J0021"))
                    '一般　1面1段
                    Dim 一般1_00311 As Decimal = CDec(IIf(訂正後金額1 = 0, W2rRs("tb1_JB0011") + rRs("tb2_J0018"), W2rRs("tb1_JB0011")))
                    '一般　1面2段
                    Dim 一般1_00312 As Decimal = CDec(IIf(訂正後金額1 = 0, W2rRs("tb1_JB0012") + rRs("tb2_J0019"), W2rRs("tb1_JB0012")))
                    '一般　1面3段
                    Dim 一般1_00313 As Decimal = CDec(IIf(訂正後金額1 = 0, W2rRs("tb1_JB0013") + rRs("tb2_J0017"), W2rRs("tb1_JB0013")))
                    '一般　2面1段
                    Dim 一般1_00321 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0021") + rRs("tb2_J0018"), W2rRs("tb1_JB0021")))
                    '一般　2面2段
                    Dim 一般1_00322 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0022") + rRs("tb2_J0019"), W2rRs("tb1_JB0022")))
                    '一般　2面3段
                    Dim 一般1_00323 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0023") + rRs("tb2_J0017"), W2rRs("tb1_JB0023")))
                    '医療　2面4段
                    Dim 医療1_00324 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0024") + (rRs("tb2_J0021") - rRs("tb2_J0025")), W2rRs("tb1_JB0024")))
                    '保険者に代わって納める一部負担金　2面5段
                    Dim 保険者に代わり3_00325 As Decimal = CDec(W2rRs("tb1_JB0025"))
                    '介護　2面6段
                    Dim 介護1_00326 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0026") + rRs("tb2_J0028"), W2rRs("tb1_JB0026")))
                    '一般　3面2段
                    Dim 一般1_00328 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0028") + rRs("tb2_J0038"), W2rRs("tb1_JB0028")))
                    '一般　5面1段
                    Dim 一般2_00511 As Decimal = CDec(IIf(訂正後金額1 = 0, W2rRs("tb1_JB0043") + rRs("tb2_J0048"), W2rRs("tb1_JB0043")))
                    '一般　5面2段
                    Dim 一般2_00512 As Decimal = CDec(IIf(訂正後金額1 = 0, W2rRs("tb1_JB0044") + rRs("tb2_J0049"), W2rRs("tb1_JB0044")))
                    '一般　5面3段
                    Dim 一般2_00513 As Decimal = CDec(IIf(訂正後金額1 = 0, W2rRs("tb1_JB0045") + rRs("tb2_J0047"), W2rRs("tb1_JB0045")))
                    '一般　6面1段
                    Dim 一般2_00611 As Decimal = CDec(IIf(訂正後金額1 = 0, W2rRs("tb1_JB0046") + rRs("tb2_J0058"), W2rRs("tb1_JB0046")))
                    '一般　6面2段
                    Dim 一般2_00612 As Decimal = CDec(IIf(訂正後金額1 = 0, W2rRs("tb1_JB0047") + rRs("tb2_J0059"), W2rRs("tb1_JB0047")))
                    '一般　6面3段
                    Dim 一般2_00613 As Decimal = CDec(IIf(訂正後金額1 = 0, W2rRs("tb1_JB0048") + rRs("tb2_J0057"), W2rRs("tb1_JB0048")))
                    '一般　7面2段
                    Dim 一般3_00721 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0051") + rRs("tb2_J0039"), W2rRs("tb1_JB0051")))
                    '未収２段
                    Dim 未収2_00822 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0052") + rRs("tb2_J0037"), W2rRs("tb1_JB0052")))
                    '一般　8面1段
                    Dim 一般2_00811 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0053") + rRs("tb2_J0048"), W2rRs("tb1_JB0053")))
                    '一般　8面2段
                    Dim 一般2_00812 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0054") + rRs("tb2_J0049"), W2rRs("tb1_JB0054")))
                    '一般　8面3段
                    Dim 一般2_00813 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0055") + rRs("tb2_J0047"), W2rRs("tb1_JB0055")))
                    '一般　8面4段
                    Dim 一般2_00814 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0056") + rRs("tb2_J0058"), W2rRs("tb1_JB0056")))
                    '一般　8面5段
                    Dim 一般2_00815 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0057") + rRs("tb2_J0059"), W2rRs("tb1_JB0057")))
                    '一般　8面6段
                    Dim 一般2_00816 As Decimal = CDec(IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0058") + rRs("tb2_J0057"), W2rRs("tb1_JB0058")))

                    ' 未収2_00911 to 00913 total the zero-J0021 side (1面, 5面, 6面), and 未収2_00921 to
                    ' 00923 total the nonzero side (2面, 介護, 3面, 7面, 未収, 8面).
                    Dim 未収2_00911 As Decimal = 一般1_00311 + 一般2_00511 + 一般2_00611
                    Dim 未収2_00912 As Decimal = 一般1_00312 + 一般2_00512 + 一般2_00612
                    Dim 未収2_00913 As Decimal = 一般1_00313 + 一般2_00513 + 一般2_00613
                    Dim 未収2_00921 As Decimal = 一般1_00321 + 介護1_00326 + 一般1_00328 + 一般2_00811 + 一般2_00814
                    Dim 未収2_00922 As Decimal = 一般1_00322 + 一般3_00721 + 一般2_00812 + 一般2_00815
                    Dim 未収2_00923 As Decimal = 一般1_00323 + 未収2_00822 + 一般2_00813 + 一般2_00816
                    Dim SQL_訂正JB As String = ""

                    ' The SET values repeat the IIf expressions instead of using the Decimal
                    ' locals, but they evaluate to the same numbers; IIf computes both arguments,
                    ' so both sums are always evaluated whichever one is chosen.
                    SQL_訂正JB = "UPDATE JB06011 SET "
                    SQL_訂正JB += " JB0011 =  " & IIf(訂正後金額1 = 0, W2rRs("tb1_JB0011") + rRs("tb2_J0018"), W2rRs("tb1_JB0011"))
                    SQL_訂正JB += ",JB0012 =  " & IIf(訂正後金額1 = 0, W2rRs("tb1_JB0012") + rRs("tb2_J0019"), W2rRs("tb1_JB0012"))
                    SQL_訂正JB += ",JB0013 =  " & IIf(訂正後金額1 = 0, W2rRs("tb1_JB0013") + rRs("tb2_J0017"), W2rRs("tb1_JB0013"))
                    SQL_訂正JB += ",JB0021 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0021") + rRs("tb2_J0018"), W2rRs("tb1_JB0021"))
                    SQL_訂正JB += ",JB0022 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0022") + rRs("tb2_J0019"), W2rRs("tb1_JB0022"))
                    SQL_訂正JB += ",JB0023 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0023") + rRs("tb2_J0017"), W2rRs("tb1_JB0023"))
                    ' Example: with JB0024 = 1000, J0021 = 500 and J0025 = 300, JB0024 becomes
                    ' 1000 + (500 - 300) = 1200; when J0021 is zero, it stays 1000.
                    SQL_訂正JB += ",JB0024 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0024") + (rRs("tb2_J0021") - rRs("tb2_J0025")), W2rRs("tb1_JB0024"))
                    SQL_訂正JB += ",JB0026 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0026") + rRs("tb2_J0028"), W2rRs("tb1_JB0026"))
                    SQL_訂正JB += ",JB0028 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0028") + rRs("tb2_J0038"), W2rRs("tb1_JB0028"))
                    ' Each JB003x subtotal adds the 1面 and 2面 figures. Example: with J0021 zero,
                    ' JB0011 = 100, J0018 = 20 and JB0021 = 50, JB0011 becomes 120 and JB0031
                    ' becomes 170.
                    SQL_訂正JB += ",JB0031 =  " & 一般1_00311 + 一般1_00321
                    SQL_訂正JB += ",JB0032 =  " & 一般1_00312 + 一般1_00322
                    SQL_訂正JB += ",JB0033 =  " & 一般1_00313 + 一般1_00323
                    SQL_訂正JB += ",JB0034 =  " & 医療1_00324
                    ' JB0025 is never added to, so JB0035 simply mirrors it.
                    SQL_訂正JB += ",JB0035 =  " & 保険者に代わり3_00325
                    SQL_訂正JB += ",JB0036 =  " & 介護1_00326
                    SQL_訂正JB += ",JB0038 =  " & 一般1_00328
                    SQL_訂正JB += ",JB0043 =  " & IIf(訂正後金額1 = 0, W2rRs("tb1_JB0043") + rRs("tb2_J0048"), W2rRs("tb1_JB0043"))
                    SQL_訂正JB += ",JB0044 =  " & IIf(訂正後金額1 = 0, W2rRs("tb1_JB0044") + rRs("tb2_J0049"), W2rRs("tb1_JB0044"))
                    SQL_訂正JB += ",JB0045 =  " & IIf(訂正後金額1 = 0, W2rRs("tb1_JB0045") + rRs("tb2_J0047"), W2rRs("tb1_JB0045"))
                    SQL_訂正JB += ",JB0046 =  " & IIf(訂正後金額1 = 0, W2rRs("tb1_JB0046") + rRs("tb2_J0058"), W2rRs("tb1_JB0046"))
                    SQL_訂正JB += ",JB0047 =  " & IIf(訂正後金額1 = 0, W2rRs("tb1_JB0047") + rRs("tb2_J0059"), W2rRs("tb1_JB0047"))
                    SQL_訂正JB += ",JB0048 =  " & IIf(訂正後金額1 = 0, W2rRs("tb1_JB0048") + rRs("tb2_J0057"), W2rRs("tb1_JB0048"))
                    SQL_訂正JB += ",JB0051 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0051") + rRs("tb2_J0039"), W2rRs("tb1_JB0051"))
                    SQL_訂正JB += ",JB0052 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0052") + rRs("tb2_J0037"), W2rRs("tb1_JB0052"))
                    SQL_訂正JB += ",JB0053 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0053") + rRs("tb2_J0048"), W2rRs("tb1_JB0053"))
                    SQL_訂正JB += ",JB0054 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0054") + rRs("tb2_J0049"), W2rRs("tb1_JB0054"))
                    SQL_訂正JB += ",JB0055 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0055") + rRs("tb2_J0047"), W2rRs("tb1_JB0055"))
                    SQL_訂正JB += ",JB0056 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0056") + rRs("tb2_J0058"), W2rRs("tb1_JB0056"))
                    SQL_訂正JB += ",JB0057 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0057") + rRs("tb2_J0059"), W2rRs("tb1_JB0057"))
                    SQL_訂正JB += ",JB0058 =  " & IIf(訂正後金額1 <> 0, W2rRs("tb1_JB0058") + rRs("tb2_J0057"), W2rRs("tb1_JB0058"))

                    ' JB0061 and JB0062 copy the updated JB0051 and JB0052.
                    SQL_訂正JB += ",JB0061 =  " & 一般3_00721
                    SQL_訂正JB += ",JB0062 =  " & 未収2_00822
                    ' JB0063 to JB0068 each pair a 5面 or 6面 figure with the matching 8面 figure, so
                    ' every amount counts once whichever branch received it.
                    SQL_訂正JB += ",JB0063 =  " & 一般2_00511 + 一般2_00811
                    SQL_訂正JB += ",JB0064 =  " & 一般2_00512 + 一般2_00812
                    SQL_訂正JB += ",JB0065 =  " & 一般2_00513 + 一般2_00813
                    SQL_訂正JB += ",JB0066 =  " & 一般2_00611 + 一般2_00814
                    SQL_訂正JB += ",JB0067 =  " & 一般2_00612 + 一般2_00815
                    SQL_訂正JB += ",JB0068 =  " & 一般2_00613 + 一般2_00816

                    ' These expressions equal 未収2_00911 to 00913.
                    SQL_訂正JB += ",JB0071 =  " & 一般1_00311 + 一般2_00511 + 一般2_00611
                    SQL_訂正JB += ",JB0072 =  " & 一般1_00312 + 一般2_00512 + 一般2_00612
                    SQL_訂正JB += ",JB0073 =  " & 一般1_00313 + 一般2_00513 + 一般2_00613
                    ' These expressions equal 未収2_00921 to 00923.
                    SQL_訂正JB += ",JB0081 =  " & 一般1_00321 + 介護1_00326 + 一般1_00328 + 一般2_00811 + 一般2_00814
                    SQL_訂正JB += ",JB0082 =  " & 一般1_00322 + 一般3_00721 + 一般2_00812 + 一般2_00815
                    SQL_訂正JB += ",JB0083 =  " & 一般1_00323 + 未収2_00822 + 一般2_00813 + 一般2_00816
                    ' JB0091 to JB0093 are the grand totals of both sides, and they are recomputed
                    ' in full on every pass.
                    SQL_訂正JB += ",JB0091 =  " & 未収2_00911 + 未収2_00921
                    SQL_訂正JB += ",JB0092 =  " & 未収2_00912 + 未収2_00922
                    SQL_訂正JB += ",JB0093 =  " & 未収2_00913 + 未収2_00923

                    ' The update targets only the 999 row that was re-read above.
                    SQL_訂正JB += " where PKSEQ = " & rRs("tb1_PKSEQ") & ";"
                    ' The update must finish before the next Read on rRs, because the next pass's
                    ' re-read depends on it.
                    db.ExecuteSql(SQL_訂正JB)
                    ' The reader from each pass is released here; the Finally block covers the
                    ' last one or one left open when an exception occurs.
                    W2rRs.Dispose()
                End While
            End If

            JB61集5 = True

            ' Exit Function inside Try still runs the Finally block.
            Exit Function

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("JB61集5 " + ex.Message, ex)
        Finally
            ' W2rRs may already have been disposed at the end of the last pass; the check only
            ' guards against it never having been opened.
            If W2rRs IsNot Nothing Then W2rRs.Dispose()
            If rRs IsNot Nothing Then rRs.Dispose()
        End Try
    End Function


End Class
