' Recomputes derived ratio and split columns of JISY07041 for the current gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J0604更 selects the matching rows and reads base amounts from each. It derives
' four ratios from numerator and denominator column pairs, splits several amounts by those ratios,
' and writes the results back with one UPDATE per row keyed by PKSEQ. Only a row with TCD 13 and
' HCD 303 gets computed J5531–J5534 values; every other row has them written as 0. Option Strict
' Off lets the reader's Object values be assigned to Decimal and compared to integers without
' explicit casts.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks which HCD rows are processed. With 0, only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is used.
    ''' With 1, every HCD whose 保険者マスタ entry for the same TCD and HCD has SEL = 1 is used. Any other
    ''' value matches no rows, so nothing is updated and True is still returned.
    ''' </summary>
    Public Function J0604更(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        ' The function returns True once the loop finishes, even with zero matching rows; every
        ' failure is rethrown, so False is never handed back.
        J0604更 = False
        Dim sql As String = ""

        sql = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J5251 as tb1_J5251"
        sql &= ",tb1.J5252 as tb1_J5252"
        sql &= ",tb1.J5253 as tb1_J5253"
        sql &= ",tb1.J5291 as tb1_J5291"
        sql &= ",tb1.J5292 as tb1_J5292"
        sql &= ",tb1.J5293 as tb1_J5293"
        sql &= ",tb1.J5331 as tb1_J5331"
        sql &= ",tb1.J5332 as tb1_J5332"
        sql &= ",tb1.J5333 as tb1_J5333"
        sql &= ",tb1.J5441 as tb1_J5441"
        sql &= ",tb1.J5442 as tb1_J5442"
        sql &= ",tb1.J5443 as tb1_J5443"
        sql &= ",tb1.J5222 as tb1_J5222"
        sql &= ",tb1.J5232 as tb1_J5232"
        sql &= ",tb1.J5242 as tb1_J5242"
        sql &= ",tb1.J5301 as tb1_J5301"
        sql &= ",tb1.J5302 as tb1_J5302"
        sql &= ",tb1.J5303 as tb1_J5303"
        sql &= ",tb1.J5451 as tb1_J5451"
        sql &= ",tb1.J5452 as tb1_J5452"
        sql &= ",tb1.J5453 as tb1_J5453"
        sql &= ",tb1.J5321 as tb1_J5321"
        sql &= ",tb1.J5322 as tb1_J5322"
        sql &= ",tb1.J5323 as tb1_J5323"
        sql &= ",tb1.J5261 as tb1_J5261"
        sql &= ",tb1.J5262 as tb1_J5262"
        sql &= ",tb1.J5263 as tb1_J5263"
        sql &= ",tb1.J5471 as tb1_J5471"
        sql &= ",tb1.J5472 as tb1_J5472"
        sql &= ",tb1.J5473 as tb1_J5473"
        sql &= ",tb1.J5281 as tb1_J5281"
        sql &= ",tb1.J5282 as tb1_J5282"
        sql &= ",tb1.J5283 as tb1_J5283"
        sql &= ",tb1.J5371 as tb1_J5371"
        sql &= ",tb1.J5372 as tb1_J5372"
        sql &= ",tb1.J5373 as tb1_J5373"
        sql &= ",tb1.J5381 as tb1_J5381"
        sql &= ",tb1.J5382 as tb1_J5382"
        sql &= ",tb1.J5383 as tb1_J5383"
        sql &= ",tb1.J5391 as tb1_J5391"
        sql &= ",tb1.J5392 as tb1_J5392"
        sql &= ",tb1.J5393 as tb1_J5393"
        sql &= ",tb1.J5401 as tb1_J5401"
        sql &= ",tb1.J5402 as tb1_J5402"
        sql &= ",tb1.J5403 as tb1_J5403"
        sql &= ",tb1.J5411 as tb1_J5411"
        sql &= ",tb1.J5412 as tb1_J5412"
        sql &= ",tb1.J5413 as tb1_J5413"
        sql &= ",tb1.J5421 as tb1_J5421"
        sql &= ",tb1.J5422 as tb1_J5422"
        sql &= ",tb1.J5423 as tb1_J5423"
        sql &= ",tb1.J5431 as tb1_J5431"
        sql &= ",tb1.J5432 as tb1_J5432"
        sql &= ",tb1.J5433 as tb1_J5433"
        sql &= ",tb1.J5434 as tb1_J5434"
        sql &= ",tb1.J5501 as tb1_J5501"
        sql &= ",tb1.J5511 as tb1_J5511"
        sql &= ",tb1.J5521 as tb1_J5521"
        sql &= ",tb1.J5531 as tb1_J5531"
        sql &= ",tb1.J5532 as tb1_J5532"
        sql &= ",tb1.J5533 as tb1_J5533"
        sql &= ",tb1.J5534 as tb1_J5534"
        sql &= ",tb1.J5541 as tb1_J5541"
        sql &= ",tb1.J5551 as tb1_J5551"
        sql &= ",tb1.J5561 as tb1_J5561"

        ' Selected columns carry a tb1_ prefix, and the reader is read by those aliases below.
        sql &= " from JISY07041 as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        ' The between limits are inclusive, so HCD 300 and 887 are both processed and anything
        ' outside that range is skipped whatever gikbn1 is.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                                          & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                                          & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " _
                                          & " and  tb1.HCD between 300 and 887 "

        Try
            ' Each UPDATE below is issued through db.ExecuteSql while this reader is still open on
            ' the select.
            dr = db.ExecuteSql2(sql)
            If dr.HasRows Then
                While dr.Read
                    ' Both comparisons are evaluated (And, not AndAlso); only TCD 13 with HCD 303
                    ' sets the flag that enables the J5531–J5534 calculation.
                    Dim is国保 As Boolean = (dr("tb1_TCD") = 13 And dr("tb1_HCD") = 303)

                    Dim axj5251 As Decimal = dr("tb1_J5251")
                    Dim axj5252 As Decimal = dr("tb1_J5252")
                    Dim axj5291 As Decimal = dr("tb1_J5291")
                    Dim axj5292 As Decimal = dr("tb1_J5292")
                    Dim axj5331 As Decimal = dr("tb1_J5331")
                    Dim axj5332 As Decimal = dr("tb1_J5332")
                    Dim axj5441 As Decimal = dr("tb1_J5441")
                    Dim axj5442 As Decimal = dr("tb1_J5442")
                    Dim axj5242 As Decimal = dr("tb1_J5242")
                    Dim axj5321 As Decimal = dr("tb1_J5321")
                    Dim axj5322 As Decimal = dr("tb1_J5322")
                    Dim axj5281 As Decimal = dr("tb1_J5281")
                    Dim axj5282 As Decimal = dr("tb1_J5282")
                    Dim axj5391 As Decimal = dr("tb1_J5391")
                    Dim axj5392 As Decimal = dr("tb1_J5392")
                    Dim axj5421 As Decimal = dr("tb1_J5421")
                    Dim axj5422 As Decimal = dr("tb1_J5422")
                    Dim axj5431 As Decimal = dr("tb1_J5431")
                    Dim axj5432 As Decimal = dr("tb1_J5432")
                    Dim axj5521 As Decimal = dr("tb1_J5521")
                    Dim axj5561 As Decimal = dr("tb1_J5561")

                    ' Each ratio is the second column of a pair divided by the first, passed to
                    ' cm.Round with 12 and 1; a zero denominator yields 0 instead of a
                    ' divide-by-zero error.
                    Dim A0741 As Decimal = If(axj5251 = 0, 0, cm.Round(axj5252 / axj5251, 12, 1))
                    Dim A0742 As Decimal = If(axj5291 = 0, 0, cm.Round(axj5292 / axj5291, 12, 1))
                    Dim A0743 As Decimal = If(axj5331 = 0, 0, cm.Round(axj5332 / axj5331, 12, 1))
                    Dim A0744 As Decimal = If(axj5441 = 0, 0, cm.Round(axj5442 / axj5441, 12, 1))

                    ' Each split takes one share as amount times ratio through cm.Round(…, 0, 1)
                    ' and the other as the remainder, so the two written parts always add back to
                    ' the source amount. For example, if J5242 is 1000 and A0521 comes out 333,
                    ' J5232 gets 333 and J5222 gets 667.
                    Dim A0521 As Decimal = cm.Round(axj5242 * A0741, 0, 1)
                    Dim A0522 As Decimal = cm.Round(axj5321 * A0743, 0, 1)
                    Dim A0523 As Decimal = axj5321 - A0522
                    Dim A0524 As Decimal = cm.Round(axj5322 * A0743, 0, 1)
                    Dim A0525 As Decimal = axj5322 - A0524
                    Dim A0526 As Decimal = cm.Round(axj5281 * A0742, 0, 1)
                    Dim A0527 As Decimal = cm.Round(axj5282 * A0742, 0, 1)
                    Dim A0528 As Decimal = axj5281 - A0526
                    Dim A0529 As Decimal = axj5282 - A0527
                    Dim A0530 As Decimal = cm.Round(axj5391 * A0744, 0, 1)
                    Dim A0531 As Decimal = axj5391 - A0530
                    Dim A0532 As Decimal = cm.Round(axj5392 * A0744, 0, 1)
                    Dim A0533 As Decimal = axj5392 - A0532
                    Dim A0534 As Decimal = cm.Round(axj5421 * A0744, 0, 1)  '2022/04/13 サーバーエクスプロ－ジョン修正
                    Dim A0535 As Decimal = axj5421 - A0534
                    Dim A0536 As Decimal = cm.Round(axj5422 * A0744, 0, 1)  '2022/04/13 サーバーエクスプロ－ジョン修正
                    Dim A0537 As Decimal = axj5422 - A0536
                    ' A0538 is J5431's share of J5431 + J5432, and J5434 is written as 1 - A0538.
                    ' With values 3 and 1 the division is 3/4 = 0.75, leaving 0.25; with both 0
                    ' the share is 0 and J5434 becomes 1.
                    Dim A0538 As Decimal = If(axj5431 + axj5432 = 0, 0, cm.Round(axj5431 / (axj5431 + axj5432), 12, 1))
                    Dim A0602 As Decimal = cm.Round(axj5521 * A0744, 0, 1)
                    Dim A0603 As Decimal = axj5521 - A0602

                    ' TD, TDA and TDH are read only for the flagged row. For all other rows they
                    ' are 0 and overwrite whatever J5531–J5533 held.
                    Dim TD As Decimal = If(is国保, dr("tb1_J5531"), 0)
                    Dim TDA As Decimal = If(is国保, dr("tb1_J5532"), 0)
                    Dim TDH As Decimal = If(is国保, dr("tb1_J5533"), 0)

                    ' For example, J5431 = 30 and TDH = 4 gives 30 × 3 × 2 / 3 = 60 before
                    ' cm.Round.
                    Dim A0544 As Decimal = If(is国保, cm.Round((axj5431 * (TDH - 1) * 2) / 3, 0, 1), 0)
                    ' With TD = 100 and J5431 + J5432 = 40, this is (60 × 2) / 3 = 40 before
                    ' cm.Round; A0546 uses TDA the same way, with a factor of 1/3.
                    Dim A0545 As Decimal = If(is国保, cm.Round(((TD - (axj5431 + axj5432)) * 2) / 3, 0, 1), 0)
                    Dim A0546 As Decimal = If(is国保, cm.Round(((TDA - (axj5431 + axj5432)) * 1) / 3, 0, 1), 0)
                    ' The result is 0 when A0545 + A0546 is 0, which avoids dividing by zero; the
                    ' value is written to J5534.
                    Dim A0547 As Decimal = If(is国保, If(A0545 + A0546 <> 0, cm.Round(A0544 / (A0545 + A0546), 12, 1), 0), 0)
                    ' J5561 is split by A0743: the rounded share goes to J5551 and the remainder
                    ' to J5541.
                    Dim A0548 As Decimal = cm.Round(axj5561 * A0743, 0, 1)
                    Dim A0549 As Decimal = axj5561 - A0548

                    ' The UPDATE text is rebuilt into the same sql variable for every row, with
                    ' computed values concatenated directly into it.
                    sql = "UPDATE JISY07041 SET "

                    sql &= " " & "J5253 =  " & A0741 & ""
                    sql &= "," & "J5293 =  " & A0742 & ""
                    sql &= "," & "J5333 =  " & A0743 & ""
                    sql &= "," & "J5443 =  " & A0744 & ""
                    sql &= "," & "J5222 =  " & axj5242 - A0521 & ""
                    sql &= "," & "J5232 =  " & A0521 & ""
                    ' J5301 and J5302 take the remainders of J5321 and J5322, J5451 and J5452 take
                    ' the ratio shares, and J5323 holds the source total, so J5303 + J5453 =
                    ' J5323.
                    sql &= "," & "J5301 =  " & A0523 & ""
                    sql &= "," & "J5302 =  " & A0525 & ""
                    sql &= "," & "J5303 =  " & A0523 + A0525 & ""
                    sql &= "," & "J5451 =  " & A0522 & ""
                    sql &= "," & "J5452 =  " & A0524 & ""
                    sql &= "," & "J5453 =  " & A0522 + A0524 & ""
                    sql &= "," & "J5323 =  " & axj5321 + axj5322 & ""
                    ' J5281 and J5282 are split by A0742: remainders go to J5261–J5263, shares to
                    ' J5471–J5473, and the source total to J5283.
                    sql &= "," & "J5261 =  " & A0528 & ""
                    sql &= "," & "J5262 =  " & A0529 & ""
                    sql &= "," & "J5263 =  " & A0528 + A0529 & ""
                    sql &= "," & "J5471 =  " & A0526 & ""
                    sql &= "," & "J5472 =  " & A0527 & ""
                    sql &= "," & "J5473 =  " & A0526 + A0527 & ""
                    sql &= "," & "J5283 =  " & axj5281 + axj5282 & ""
                    ' J5391 and J5392 are split by A0744: remainders go to J5371–J5373, shares to
                    ' J5381–J5383, and the source total to J5393.
                    sql &= "," & "J5371 =  " & A0531 & ""
                    sql &= "," & "J5372 =  " & A0533 & ""
                    sql &= "," & "J5373 =  " & A0531 + A0533 & ""
                    sql &= "," & "J5381 =  " & A0530 & ""
                    sql &= "," & "J5382 =  " & A0532 & ""
                    sql &= "," & "J5383 =  " & A0530 + A0532 & ""
                    sql &= "," & "J5393 =  " & axj5391 + axj5392 & ""
                    ' J5421 and J5422 are split by A0744 as well: remainders go to J5401–J5403,
                    ' shares to J5411–J5413, and the source total to J5423.
                    sql &= "," & "J5401 =  " & A0535 & ""
                    sql &= "," & "J5402 =  " & A0537 & ""
                    sql &= "," & "J5403 =  " & A0535 + A0537 & ""
                    sql &= "," & "J5411 =  " & A0534 & ""
                    sql &= "," & "J5412 =  " & A0536 & ""
                    sql &= "," & "J5413 =  " & A0534 + A0536 & ""
                    sql &= "," & "J5423 =  " & axj5421 + axj5422 & ""
                    sql &= "," & "J5433 =  " & A0538 & ""
                    sql &= "," & "J5434 =  " & 1 - A0538 & ""
                    ' J5521 is also split by A0744, with the remainder going to J5501 and the
                    ' share to J5511.
                    sql &= "," & "J5501 =  " & A0603 & ""
                    sql &= "," & "J5511 =  " & A0602 & ""
                    sql &= "," & "J5531 =  " & TD & ""
                    sql &= "," & "J5532 =  " & TDA & ""
                    sql &= "," & "J5533 =  " & TDH & ""
                    sql &= "," & "J5534 =  " & A0547 & ""
                    sql &= "," & "J5541 =  " & A0549 & ""
                    sql &= "," & "J5551 =  " & A0548 & ""

                    ' PKSEQ comes from the row just read, so each statement targets only rows
                    ' carrying that key.
                    sql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    Call db.ExecuteSql(sql)
                End While
            End If
            J0604更 = True
        Catch ex As Exception
            ' The message is prefixed with the function name and the original exception is kept as
            ' InnerException.
            Throw New Exception("J0604更 " & ex.Message, ex)
        Finally
            ' Dispose runs on success and failure alike; dr is still Nothing if ExecuteSql2 itself
            ' threw, which is why it is checked first.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

End Class
