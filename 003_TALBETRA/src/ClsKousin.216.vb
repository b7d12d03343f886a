' Recomputes and rewrites rows of JISY08KF721 for the current year and prefecture and for the
' requested KBN. One reader query picks the rows. For each row, several values are looked up
' through Refer and Refer2 from the matching JISY08F21C row and from 基礎率. Counts are then derived
' from those values, and one UPDATE per row is sent through db.ExecuteSql. The selection depends
' on the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "地域の広域保険者マスタの情報を更新する"
    ''' <summary>
    ''' gikbn1 = 0 limits the rows to insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 takes every insurer whose
    ''' 保険者マスタ.SEL is 1; any other value matches no row. The result is True once the loop finishes,
    ''' and errors are rethrown.
    ''' </summary>
    Public Function J070221F更1(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim flg As Boolean = False
        Dim sql As String
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"   '一意
        sql = sql & ",tb1.NENDO as tb1_NENDO"   '年度
        sql = sql & ",tb1.TUKI as tb1_TUKI"     '月
        sql = sql & ",tb1.TCD as tb1_TCD"       '都道府県番号
        sql = sql & ",tb1.HCD as tb1_HCD"       '保険者番号
        sql = sql & ",tb1.DIV as tb1_DIV"       '性
        sql = sql & ",tb1.KBN as tb1_KBN"       '区分
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY" 'チェックキー
        sql = sql & ",tb1.J0001 as tb1_J0001" '調整対象集団の被保険者総数
        sql = sql & ",tb1.J0002 as tb1_J0002" '　うち後期高齢者数
        sql = sql & ",tb1.J0003 as tb1_J0003" '　　65～74歳数
        sql = sql & ",tb1.J0004 as tb1_J0004" '　　75～歳数
        sql = sql & ",tb1.J0010 as tb1_J0010" '対象者数（４０～７４歳）（A’）
        sql = sql & ",tb1.J0011 as tb1_J0011" '調整対象集団の被保険者総数　B
        sql = sql & ",tb1.J0012 as tb1_J0012" '　うち後期高齢者数　C
        sql = sql & ",tb1.J0013 as tb1_J0013" '　　40～64歳数　B-C-E-F
        sql = sql & ",tb1.J0014 as tb1_J0014" '　　65～74歳数　E
        sql = sql & ",tb1.J0015 as tb1_J0015" '　　75～歳数　F
        sql = sql & ",tb1.J0016 as tb1_J0016" '委託による身体計測実施者数
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0018 as tb1_J0018" '委託によるデータとりまとめ
        sql = sql & ",tb1.J0019 as tb1_J0019" 'データとりまとめ除外者数
        sql = sql & " from JISY08KF721 as tb1"
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql = sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal, so each OR branch is switched on or off by
        ' a constant comparison such as "0 = 0".
        sql = sql & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0"
        sql = sql & ") or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & _
        " = 1 " & " and   " & gikbn1.ToString & "= 1)) "
        ' Insurer numbers outside 300 to 887 are never touched, whichever branch is taken.
        sql = sql & " and  tb1.HCD between 300 and 887"
        ' Only g区分 has its quotes doubled; the other values are numeric or shared values put in as
        ' they are.
        sql = sql & "  and  tb1.KBN = '" & g区分.Replace("'", "''") & "'"
        Try
            dr = db.ExecuteSql2(sql)
            ' When no rows match, nothing is updated and the function still returns True.
            If dr.HasRows Then
                Do While dr.Read
                    Dim wNendo As Date = dr("tb1_NENDO")
                    Dim wJ0011 As Decimal = dr("tb1_J0011")
                    Dim wJ0012 As Decimal = dr("tb1_J0012")
                    Dim wJ0014 As Decimal = dr("tb1_J0014")
                    Dim wJ0015 As Decimal = dr("tb1_J0015")
                    Dim wJ0016 As Decimal = dr("tb1_J0016")

                    ' The rate is J0017 of the JISY08F21C row with the same NENDO, TCD, HCD and
                    ' DIV, passed through cm.Round with 4. It is used for J0018, J0026 and the
                    ' J0017 update.
                    Dim w基本情報率 As Decimal = _
                        cm.Round(Refer2("JISY08F21C", "J0017", _
                          "NENDO = '" & dr("tb1_NENDO") & "'" _
                          & " And " & "TCD" _
                          & " = " & dr("tb1_TCD") _
                          & " And " & "HCD" _
                          & " = " & dr("tb1_HCD") _
                          & " And " & "DIV" _
                          & " = " & dr("tb1_DIV") _
                          , "") _
                        , 4, 0)

                    ' J0018 is (B − E) × rate, where B is J0011 and E is J0014. For example, B =
                    ' 1000, E = 200 and rate 0.5 give 400 before cm.Round.
                    Dim wJ0018 As Decimal = cm.Round(((wJ0011 - wJ0014) * w基本情報率), 0, 1)
                    Dim wJ0019 As Decimal
                    ' This check keeps the division below from running when B − E is zero.
                    If ((wJ0011 - wJ0014) = 0) Then
                        wJ0019 = 0
                    Else
                        ' The ratio is (cm.Round of 0.9 × (B − E), plus J0016) divided by (B − E),
                        ' and the ratio is then multiplied by J0018. With B − E = 800, J0016 = 40
                        ' and J0018 = 400, this gives 760 / 800 = 0.95 and 0.95 × 400 = 380.
                        wJ0019 = cm.Round(( _
                                            cm.Round( _
                                                (cm.Round(((wJ0011 - wJ0014) * 9 / 10), 0, 1) + wJ0016) / (wJ0011 - wJ0014) _
                                                , 8, 0) _
                                            * wJ0018) _
                                        , 0, 1)
                    End If
                    ' J0026 is the late-elderly count C (J0012) times the same rate.
                    Dim wJ0026 As Decimal = cm.Round((wJ0012 * w基本情報率), 0, 1)
                    ' The 基礎率 row with 区分コード 13 is found by the year, where the Date wNendo is
                    ' turned into text inside the filter.
                    Dim w基礎率13 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & wNendo & "' And 区分コード = 13", ""), 8, 0)
                    ' The two terms are rounded separately before they are added. J0018 = 400 with
                    ' rate13 = 0.05 gives 360 + 20 = 380.
                    Dim wJ0033 As Decimal = cm.Round((wJ0018 * 9 / 10), 0, 1) + cm.Round((wJ0018 * w基礎率13), 0, 1)
                    ' DIV is compared as text. 01–09 takes J0033, 10–18 takes wJ0019, and every
                    ' other DIV takes J0026.
                    Dim wJ0034 As Decimal = If(dr("tb1_DIV") >= "01" And dr("tb1_DIV") <= "09", wJ0033, If(dr("tb1_DIV") >= "10" And dr("tb1_DIV") <= "18", wJ0019, wJ0026))
                    ' The sql variable is reused for the UPDATE; the reader loop does not depend
                    ' on it after execution.
                    sql = "UPDATE JISY08KF721 SET "
                    ' J0001–J0004 and J0010 are copied from the matching JISY08F21C row as quoted
                    ' text, with embedded quotes doubled.
                    sql = sql & " J0001 =  '" & Refer("JISY08F21C", "J0001", _
                          "NENDO = '" & dr("tb1_NENDO") & "'" _
                          & " And " & "TCD" _
                          & " = " & dr("tb1_TCD") _
                          & " And " & "HCD" _
                          & " = " & dr("tb1_HCD") _
                          & " And " & "DIV" _
                          & " = " & dr("tb1_DIV") _
                          , "").Replace("'", "''") _
                        & "'"
                    sql = sql & ",J0002 =  '" & Refer("JISY08F21C", "J0002", _
                          "NENDO = '" & dr("tb1_NENDO") & "'" _
                          & " And " & "TCD" _
                          & " = " & dr("tb1_TCD") _
                          & " And " & "HCD" _
                          & " = " & dr("tb1_HCD") _
                          & " And " & "DIV" _
                          & " = " & dr("tb1_DIV") _
                          , "").Replace("'", "''") _
                        & "'"
                    sql = sql & ",J0003 =  '" & Refer("JISY08F21C", "J0003", _
                          "NENDO = '" & dr("tb1_NENDO") & "'" _
                          & " And " & "TCD" _
                          & " = " & dr("tb1_TCD") _
                          & " And " & "HCD" _
                          & " = " & dr("tb1_HCD") _
                          & " And " & "DIV" _
                          & " = " & dr("tb1_DIV") _
                          , "").Replace("'", "''") _
                        & "'"
                    sql = sql & ",J0004 =  '" & Refer("JISY08F21C", "J0004", _
                          "NENDO = '" & dr("tb1_NENDO") & "'" _
                          & " And " & "TCD" _
                          & " = " & dr("tb1_TCD") _
                          & " And " & "HCD" _
                          & " = " & dr("tb1_HCD") _
                          & " And " & "DIV" _
                          & " = " & dr("tb1_DIV") _
                          , "").Replace("'", "''") _
                        & "'"
                    sql = sql & ",J0010 =  '" & Refer("JISY08F21C", "J0010", _
                          "NENDO = '" & dr("tb1_NENDO") & "'" _
                          & " And " & "TCD" _
                          & " = " & dr("tb1_TCD") _
                          & " And " & "HCD" _
                          & " = " & dr("tb1_HCD") _
                          & " And " & "DIV" _
                          & " = " & dr("tb1_DIV") _
                          , "").Replace("'", "''") _
                        & "'"
                    ' J0013 is recomputed as B − C − E − F from the values read. For example, 1000
                    ' − 300 − 200 − 250 gives 250.
                    sql = sql & ",J0013 =  " & wJ0011 - wJ0012 - wJ0014 - wJ0015
                    sql = sql & ",J0017 =  " & w基本情報率
                    sql = sql & ",J0018 =  " & wJ0018
                    ' J0019 gets the value chosen by DIV, not wJ0019 directly.
                    sql = sql & ",J0019 =  " & wJ0034
                    ' PKSEQ limits the UPDATE to the row just read.
                    sql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql)
                Loop
            End If
            flg = True
        Catch ex As Exception
            ' The message is prefixed with the function name and g区分, and the original exception
            ' is kept as the inner exception.
            Throw New Exception("J070221F更1(" & g区分 & ") " + ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return flg
    End Function
#End Region

End Class
