' Recalculates the totals of JISY07031 rows with DIV 01 and HCD 300 to 887 for the current year,
' prefecture and insurer choice. For each row it sums the seven detail columns 01 to 07 of five
' column groups read from the row itself. It also adds the J2021 and J2031 amounts found in
' JISY07011 and JISY07021 for the same insurer. The results go back in one UPDATE per PKSEQ.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '--------------------------------------------------------------------------------------------------
    ' 様式６－３（２）の再計算（JISY07031 DIV = 01、HCD 300～887）
    '   J06031更51（DIV = 00）と同じ計算を様式６－３（２）の項目（J2 欄、明細 01～07）について行う。
    '   J2021・J2031 は様式６－１（２）（JISY07011）と様式６－２（２）（JISY07021）の合計。
    '   gikbn1 : 0=指定保険者のみ、1=保険者マスタ.SEL = 1 の保険者
    '--------------------------------------------------------------------------------------------------
    Public Function J06032更51(ByVal gikbn1 As Integer) As Boolean
        Dim OdbcDr As OdbcDataReader = Nothing
        Dim s_ret As Boolean = False
        Dim strsql As String = ""
        Dim strsql2 As String = ""
        ' The order of this array fixes the wGoukei index: 0 is J2041, 1 J2042, 2 J2047, 3 J2048
        ' and 4 J2045, and the UPDATE relies on that mapping.
        Dim wRetu() As String = {"J2041", "J2042", "J2047", "J2048", "J2045"}
        Dim i As Integer

        strsql = "select tb1.PKSEQ as tb1_PKSEQ,tb1.NENDO as tb1_NENDO,tb1.TCD as tb1_TCD,tb1.HCD as tb1_HCD"
        For Each wKoumoku As String In wRetu
            For i = 1 To 7
                strsql &= ",tb1." & wKoumoku & i.ToString("00") & " as tb1_" & wKoumoku & i.ToString("00")
            Next
        Next
        strsql &= " from JISY07031 as tb1"
        strsql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" & "(tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " " & gikbn1.ToString & "" & " = 0) or ( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)" & " " & " = 1 " & " and " & " " & gikbn1.ToString & "= 1))" & " " & " and " & " tb1.HCD between 300 and 887" & " " & " and " & " tb1.DIV = " & "01" & " "

        Try
            OdbcDr = CType(db.ExecuteSql2(strsql), OdbcDataReader)
            If OdbcDr.HasRows Then
                Do While OdbcDr.Read

                    ' Unlike the JISY061 lookup, this condition includes DIV = 01, so only the DIV
                    ' 01 rows of the two source tables are summed.
                    Dim wCond As String = "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 01"
                    ' J2021 and J2031 are each the sum of the same column in JISY07011 and
                    ' JISY07021.
                    Dim J2021 As Decimal = Refer2("JISY07011", "J2021", wCond, "") + Refer2("JISY07021", "J2021", wCond, "")
                    Dim J2031 As Decimal = Refer2("JISY07011", "J2031", wCond, "") + Refer2("JISY07021", "J2031", wCond, "")

                    '明細の合計（J2201=J2041xx、J2202=J2042xx、J2207=J2047xx、J2208=J2048xx、J2205=J2045xx）
                    Dim wGoukei(4) As Decimal
                    ' The array is recreated for every row, so each row's totals start at zero.
                    For k As Integer = 0 To 4
                        For i = 1 To 7
                            ' A NULL detail column cannot be cast to Decimal and ends the run
                            ' through the Catch.
                            wGoukei(k) += CType(OdbcDr("tb1_" & wRetu(k) & i.ToString("00")), Decimal)
                        Next
                    Next

                    strsql2 = "UPDATE " & "JISY07031" & " SET "
                    strsql2 &= " J2021 = " & " " & J2021
                    strsql2 &= ",J2031 = " & " " & J2031
                    strsql2 &= ",J2201 = " & " " & wGoukei(0)
                    strsql2 &= ",J2202 = " & " " & wGoukei(1)
                    strsql2 &= ",J2207 = " & " " & wGoukei(2)
                    strsql2 &= ",J2208 = " & " " & wGoukei(3)
                    strsql2 &= ",J2205 = " & " " & wGoukei(4)
                    ' Worked example: J2021 = 100, J2031 = 50 and J204101 to J204107 summing to 30
                    ' give J2211 = 180; the addition runs before & appends it.
                    strsql2 &= ",J2211 = " & " " & J2021 + J2031 + wGoukei(0)
                    strsql2 &= ",J2215 = " & " " & J2021 + J2031 + wGoukei(4)
                    strsql2 &= " where PKSEQ = " & OdbcDr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strsql2)

                Loop
            End If

            s_ret = True
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J06032更51" & " " & ex.Message, ex)
        Finally
            If OdbcDr IsNot Nothing Then
                OdbcDr.Dispose()
            End If
        End Try

        Return (s_ret)

    End Function

End Class
