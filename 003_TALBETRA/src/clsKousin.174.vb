' Reads the JISY08F31 rows chosen for the current year, prefecture and insurer scope, then derives
' each row's office code parts, office name, adjustment rate and burden amounts. It writes them
' back with one UPDATE per row, keyed on PKSEQ. Rates come from the 基礎率 and 附表事業名 tables through
' Refer2 and Refer. Each rounded amount goes through cm.Round and a digit-grouped format before
' CDec reads it back as a Decimal. The reader stays open while the per-row updates run through db.
Option Strict Off
Imports System.Data.Odbc
Imports System.Math
Partial Public Class ClsKousin

    ''' <summary>
    ''' J07031F更1 JISY08F31 の事業所記号・事業所名称・負担額の更新
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Public Function J07031F更1(ByVal gikbn1 As Integer) As Boolean

        ' The reader is disposed in Finally, so it is released whether the loop ends or throws.
        Dim rs As OdbcDataReader = Nothing
        Dim ret As Boolean = False

        Dim str As String

        str = "select "

        str += " tb1.PKSEQ as tb1_PKSEQ"
        str += ",tb1.NENDO as tb1_NENDO"
        str += ",tb1.TUKI as tb1_TUKI"
        str += ",tb1.TCD as tb1_TCD"
        str += ",tb1.HCD as tb1_HCD"
        str += ",tb1.DIV as tb1_DIV"
        str += ",tb1.CHKKEY as tb1_CHKKEY"
        str += ",tb1.J0001 as tb1_J0001"
        str += ",tb1.J0002 as tb1_J0002"
        str += ",tb1.J0003 as tb1_J0003"
        str += ",tb1.J0004 as tb1_J0004"
        str += ",tb1.J0010 as tb1_J0010"
        str += ",tb1.J0011 as tb1_J0011"
        str += ",tb1.J0012 as tb1_J0012"
        str += ",tb1.J0013 as tb1_J0013"
        str += ",tb1.J0014 as tb1_J0014"
        str += ",tb1.J0015 as tb1_J0015"
        str += ",tb1.J0016 as tb1_J0016"
        str += ",tb1.J0017 as tb1_J0017"
        str += ",tb1.J0018 as tb1_J0018"
        str += ",tb1.J0019 as tb1_J0019"
        str += " from JISY08F31 as tb1"
        ' gikbn1 picks the insurer filter: 0 keeps only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every
        ' insurer whose 保険者マスタ row has SEL = 1. Any other value matches neither branch, so no rows
        ' are read and the method still returns True.
        str += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" & " " _
       & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
       & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " _
       & "  " & gikbn1.ToString & " = 0) " _
       & "or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " _
       & " HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1)) " _
       & " and " & " tb1.HCD between 001 and 887 "

        Try
            rs = db.ExecuteSql2(str)

            If rs.HasRows = True Then
                Do Until rs.Read() = False
                    Dim S1_nendo As Date
                    Dim S1_hcd As Decimal
                    Dim S1_j0001 As String


                    S1_nendo = CDate(rs("tb1_NENDO"))
                    S1_hcd = CDec(rs("tb1_HCD"))
                    ' A null office code becomes an empty string, which later blanks J0002 to
                    ' J0004.
                    If IsDBNull(rs("tb1_J0001")) Then
                        S1_j0001 = ""
                    Else
                        S1_j0001 = CStr(rs("tb1_J0001"))
                    End If

                    '【J0001】 事業所記号(保険者記号+整理番号+検認証のチェックディジット)
                    '【J0002】 事業所記号(保険者記号)
                    '【J0003】 事業所記号(整理番号)
                    '【J0004】 事業所記号(検認証のチェックディジット)
                    '【J0010】 事業所名称
                    '【J0011】 総医療費本人及び家族総額(a)
                    '【J0012】 高額療養費対象額総額(b)

                    Dim S1_a As Decimal     'rs.Item("J0011")
                    Dim S1_b As Decimal     'rs.Item("J0012")
                    Dim S1_d As Decimal     'rs.Item("J0014")
                    Dim S1_f As Decimal     'rs.Item("J0015")
                    Dim S1_g As Decimal     'rs.Item("J0016")

                    S1_a = CDec(rs("tb1_J0011"))
                    S1_b = CDec(rs("tb1_J0012"))
                    S1_d = CDec(rs("tb1_J0014"))
                    S1_f = CDec(rs("tb1_J0015"))
                    S1_g = CDec(rs("tb1_J0016"))

                    Dim S1_Hh As Decimal

                    Dim S1_Hk As Decimal    '【J0018】
                    Dim S1_Kk As Decimal

                    Dim S1_K As Decimal

                    Dim S1_Hhi As Decimal   '【J0017】

                    Dim S1_Hhf As Decimal

                    ' The base rate depends on the insurer range: HCD 1 to 299 uses 区分コード 09, and
                    ' 300 to 887 uses 13.
                    If S1_hcd >= 1 And S1_hcd <= 299 Then       '保険者番号が01から299までの場合
                        S1_Hhf = Refer2("基礎率", "率", "年度 = '" & S1_nendo & "' And 区分コード = 09", "")
                    ElseIf S1_hcd >= 300 And S1_hcd <= 887 Then '300から887まで
                        S1_Hhf = Refer2("基礎率", "率", "年度 = '" & S1_nendo & "' And 区分コード = 13", "")
                    Else
                        S1_Hhf = 0
                    End If

                    ' The adjustment rate is looked up by year and the full office code (区分 = 2).
                    ' It is stored as J0017 and scales both S1_Hk and S1_Hx.
                    S1_Hhi = Refer2("附表事業名", "調整率", "NENDO = '" & S1_nendo & "' And 区分 = 2 And CD = '" & Replace(S1_j0001, "'", "''") & "'", "")

                    ' For example, a = 1000, d = 200 and rate 0.5 give (1000 - 200) × 0.5 = 400.
                    S1_Hk = CDec(String.Format("{0:###,###,###,##0}", cm.Round((S1_a - S1_d) * S1_Hhi, 0, 1)))

                    ' Seven tenths of S1_Hk: 400 gives 280. It is then added to the base-rate
                    ' share S1_Kk to form S1_Kz.
                    S1_Hh = CDec(String.Format("{0:###,###,###,##0}", cm.Round(S1_Hk * 7 / 10, 0, 1)))

                    S1_Kk = CDec(String.Format("{0:###,###,###,##0}", cm.Round(S1_Hk * S1_Hhf, 0, 1)))

                    Dim S1_Kz As Decimal
                    S1_Kz = S1_Hh + S1_Kk


                    Dim S1_J0013a As Decimal
                    ' With a = 1000, d = 200 and g = 40, this gives 800 × 7 / 10 + 40 = 600.
                    S1_J0013a = CDec(String.Format("{0:###,###,###,##0}", cm.Round(((S1_a - S1_d) * 7 / 10), 0, 1) + S1_g))
                    Dim J0020 As Decimal

                    ' The ratio is kept to 8 decimals and forced to 0 when a - d is zero, which
                    ' avoids division by zero. Continuing the example, 600 / 800 = 0.75.
                    J0020 = CDec(If((S1_a - S1_d) = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(S1_J0013a / (S1_a - S1_d), 8, 0))))

                    ' 0.75 × 400 gives 300.
                    S1_K = CDec(String.Format("{0:###,###,###,##0}", cm.Round(J0020 * S1_Hk, 0, 1)))

                    Dim S1_Hx As Decimal
                    S1_Hx = CDec(String.Format("{0:###,###,###,##0}", cm.Round(S1_b * S1_Hhi, 0, 1)))

                    Dim kotei As Decimal

                    ' DIV 1 to 9 stores S1_Kz, DIV 10 to 18 stores S1_K, and any other DIV stores
                    ' S1_Hx. With Option Strict Off these comparisons are late-bound on the reader
                    ' value.
                    kotei = If((rs("tb1_DIV") >= 1 And rs("tb1_DIV") <= 9), S1_Kz, _
                                    If((rs("tb1_DIV") >= 10 And rs("tb1_DIV") <= 18), S1_K, S1_Hx))

                    str = "UPDATE JISY08F31 SET "
                    str += " J0001 = " & " '" & Replace(S1_j0001, "'", "''") & "'"
                    ' The code is split into three 2-character parts at offsets 0, 2 and 4. A
                    ' non-empty code shorter than 6 characters makes Substring throw, and that
                    ' exception leaves through the Catch.
                    If S1_j0001 = "" Then
                        str += ",J0002 = " & " ''"
                        str += ",J0003 = " & " ''"
                        str += ",J0004 = " & " ''"
                    Else
                        str += ",J0002 = " & " '" & Replace(S1_j0001.Substring(0, 2), "'", "''") & "'"
                        str += ",J0003 = " & " '" & Replace(S1_j0001.Substring(2, 2), "'", "''") & "'"
                        str += ",J0004 = " & " '" & Replace(S1_j0001.Substring(4, 2), "'", "''") & "'"
                    End If
                    ' The office name is taken from the same 附表事業名 row as the adjustment rate, and
                    ' its quotes are doubled for the SQL literal.
                    str += ",J0010 = " & " '" & Replace(Refer("附表事業名", "中名称", "NENDO = '" & S1_nendo & "' And 区分 = 2 And CD = '" & Replace(S1_j0001, "'", "''") & "'", ""), "'", "''") & "'"
                    ' J0013 is a - b - d - f, without rounding.
                    str += ",J0013 = " & " " & (S1_a - S1_b - S1_d - S1_f)
                    str += ",J0017 = " & " " & S1_Hhi
                    str += ",J0018 = " & " " & S1_Hk
                    str += ",J0019 = " & " " & kotei
                    ' Each update targets only the row just read, through its PKSEQ.
                    str += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    db.ExecuteSql(str)

                Loop
            End If
            ret = True

        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed and the original kept as the
            ' inner exception, so callers never receive False.
            Throw New Exception("J07031F更1 " & ex.Message, ex)

        Finally
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        Return ret

    End Function


End Class
