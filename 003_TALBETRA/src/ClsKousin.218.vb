' Recalculates subsidy amounts on selected JISY08KF731 rows and writes them back. J070311F更1 reads
' the matching rows with one query. For each row it pulls J0017 and several text columns from the
' JISY08F31 row with the same NENDO, TCD, HCD and DIV, and a rate from 基礎率. It then derives the
' amounts in memory and issues one UPDATE per row, keyed by PKSEQ. The row selection depends on
' the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ being set before the call.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI


Partial Public Class ClsKousin

    ''' <summary>
    ''' J070311F更1(FORM35F) 一旦外注
    ''' </summary>
    Public Function J070311F更1(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean
        ' Declared outside Try so Finally can reach it; it stays Nothing if ExecuteSql2 throws,
        ' which the Finally check allows for.
        Dim drSub As OdbcDataReader = Nothing

        J070311F更1 = False
        Dim sqlstr As String
        Dim sqlstr2 As String

        'データ読込:JISY08KF731 
        sqlstr = "select "
        sqlstr &= " tb1.PKSEQ as tb1_PKSEQ"
        sqlstr &= ",tb1.NENDO as tb1_NENDO"
        sqlstr &= ",tb1.TUKI as tb1_TUKI"
        sqlstr &= ",tb1.TCD as tb1_TCD"
        sqlstr &= ",tb1.HCD as tb1_HCD"
        sqlstr &= ",tb1.DIV as tb1_DIV"
        sqlstr &= ",tb1.KBN as tb1_KBN"
        sqlstr &= ",tb1.CHKKEY as tb1_CHKKEY"
        sqlstr &= ",tb1.J0001 as tb1_J0001"
        sqlstr &= ",tb1.J0002 as tb1_J0002"
        sqlstr &= ",tb1.J0003 as tb1_J0003"
        sqlstr &= ",tb1.J0004 as tb1_J0004"
        sqlstr &= ",tb1.J0010 as tb1_J0010"
        sqlstr &= ",tb1.J0011 as tb1_J0011"
        sqlstr &= ",tb1.J0012 as tb1_J0012"
        sqlstr &= ",tb1.J0013 as tb1_J0013"
        sqlstr &= ",tb1.J0014 as tb1_J0014"
        sqlstr &= ",tb1.J0015 as tb1_J0015"
        sqlstr &= ",tb1.J0016 as tb1_J0016"
        sqlstr &= ",tb1.J0017 as tb1_J0017"
        sqlstr &= ",tb1.J0018 as tb1_J0018"
        sqlstr &= ",tb1.J0019 as tb1_J0019"
        sqlstr &= " from " & "JISY08KF731" & " as tb1"
        ' gikbn1 chooses the scope inside the SQL: 0 keeps only HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes
        ' every HCD whose 保険者マスタ row has SEL = 1. Any other value matches no row, so nothing is
        ' updated and True is still returned.
        sqlstr &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and " & " tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and " & " (" & "(" & "tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and " & " " & gikbn1.ToString & " = 0" & ")" & " or " _
            & "(" & "(select SEL from 保険者マスタ where" _
            & " " & " TCD = tb1.TCD" _
            & " and " & " HCD = tb1.HCD" _
            & ")" _
            & " = 1 " _
            & " and " _
            & " " & gikbn1.ToString & "= 1" & ")" _
            & ") "
        sqlstr &= " and " & "tb1.HCD between 300 and 887" & " "

        ' Single quotes in g区分 are doubled so the value stays one SQL string literal.
        sqlstr &= " and " & "tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        Try
            drSub = db.ExecuteSql2(sqlstr)

            If drSub.HasRows = True Then
                Do While drSub.Read
                    Dim wk基準日 As Date = CDate(drSub("tb1_NENDO"))
                    Dim w給付額 As Decimal = CDec(drSub("tb1_J0011"))
                    Dim w一部負担金 As Decimal = CDec(drSub("tb1_J0012"))
                    Dim w繰入額 As Decimal = CDec(drSub("tb1_J0014"))
                    Dim w一般国費 As Decimal = CDec(drSub("tb1_J0015"))
                    Dim w基調収納率補正係数 As Decimal = CDec(drSub("tb1_J0016"))
                    ' J0017 comes from the matching JISY08F31 row, rounded half-to-even to 4
                    ' decimals. It is the multiplier for both 繰入率 and the limit amount below.
                    Dim wJ0017 As Decimal = cm.Round(Refer2("JISY08F31", "J0017", "NENDO = '" & drSub("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drSub("tb1_TCD") & " And " & "HCD" & " = " & drSub("tb1_HCD") & " And " & "DIV" & " = " & drSub("tb1_DIV"), ""), 4, MidpointRounding.ToEven)
                    Dim w繰入率 As Decimal = cm.Round((w給付額 - w繰入額) * wJ0017, 0, MidpointRounding.AwayFromZero)
                    Dim w繰入基準超過要因 As Decimal
                    ' Guards the division below: when J0011 equals J0014, the excess factor is
                    ' forced to 0.
                    If (w給付額 - w繰入額) = 0 Then
                        w繰入基準超過要因 = 0
                    Else
                        ' Takes 70% of the net amount plus J0016, divides by the net amount, keeps
                        ' 8 decimals, then applies the ratio to 繰入率. Example: J0011 1000, J0014 0,
                        ' J0016 0 and J0017 0.5 give 繰入率 500, ratio 0.7 and factor 350.
                        w繰入基準超過要因 = cm.Round(cm.Round((cm.Round((w給付額 - w繰入額) * 7 / 10, 0, MidpointRounding.AwayFromZero) + w基調収納率補正係数) / (w給付額 - w繰入額), 8, MidpointRounding.ToEven) * w繰入率, 0, MidpointRounding.AwayFromZero)
                    End If
                    Dim w一般国保分補助限度額 As Decimal = cm.Round(w一部負担金 * wJ0017, 0, MidpointRounding.AwayFromZero)
                    ' Rate with 区分コード 13 for the row's year, kept to 8 decimals with half-to-even
                    ' rounding.
                    Dim w基調収納率補正額 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & wk基準日 & "' And 区分コード = 13", ""), 8, MidpointRounding.ToEven)
                    ' Each part is rounded on its own before adding, so the sum can differ by 1
                    ' from rounding the total. Example: 繰入率 500 and rate 0.05 give 350 + 25 = 375.
                    Dim w収納率補正枠 As Decimal = cm.Round(w繰入率 * 7 / 10, 0, MidpointRounding.AwayFromZero) + cm.Round(w繰入率 * w基調収納率補正額, 0, MidpointRounding.AwayFromZero)
                    ' DIV is compared as text. "01" to "09" store the 収納率 frame, "10" to "18"
                    ' store the excess factor, and any other DIV stores the limit amount.
                    Dim wJ0019 As Decimal = If(drSub("tb1_DIV") >= "01" And drSub("tb1_DIV") <= "09", w収納率補正枠, If(drSub("tb1_DIV") >= "10" And drSub("tb1_DIV") <= "18", w繰入基準超過要因, w一般国保分補助限度額))

                    sqlstr2 = "UPDATE JISY08KF731 SET "
                    ' J0001 to J0004 and J0010 are copied from the matching JISY08F31 row, with
                    ' quotes doubled for the literal.
                    sqlstr2 &= " J0001 = " & " '" & Replace(Refer("JISY08F31", "J0001", "NENDO = '" & drSub("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drSub("tb1_TCD") & " And " & "HCD" & " = " & drSub("tb1_HCD") & " And " & "DIV" & " = " & drSub("tb1_DIV"), ""), "'", "''") & "'"
                    sqlstr2 &= ",J0002 = " & " '" & Replace(Refer("JISY08F31", "J0002", "NENDO = '" & drSub("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drSub("tb1_TCD") & " And " & "HCD" & " = " & drSub("tb1_HCD") & " And " & "DIV" & " = " & drSub("tb1_DIV"), ""), "'", "''") & "'"
                    sqlstr2 &= ",J0003 = " & " '" & Replace(Refer("JISY08F31", "J0003", "NENDO = '" & drSub("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drSub("tb1_TCD") & " And " & "HCD" & " = " & drSub("tb1_HCD") & " And " & "DIV" & " = " & drSub("tb1_DIV"), ""), "'", "''") & "'"
                    sqlstr2 &= ",J0004 = " & " '" & Replace(Refer("JISY08F31", "J0004", "NENDO = '" & drSub("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drSub("tb1_TCD") & " And " & "HCD" & " = " & drSub("tb1_HCD") & " And " & "DIV" & " = " & drSub("tb1_DIV"), ""), "'", "''") & "'"
                    sqlstr2 &= ",J0010 = " & " '" & Replace(Refer("JISY08F31", "J0010", "NENDO = '" & drSub("tb1_NENDO") & "'" & " And " & "TCD" & " = " & drSub("tb1_TCD") & " And " & "HCD" & " = " & drSub("tb1_HCD") & " And " & "DIV" & " = " & drSub("tb1_DIV"), ""), "'", "''") & "'"
                    ' J0013 is the net amount: J0011 minus J0012, J0014 and J0015.
                    sqlstr2 &= ",J0013 = " & " " & (w給付額 - w一部負担金 - w繰入額 - w一般国費)
                    sqlstr2 &= ",J0017 = " & " " & wJ0017
                    sqlstr2 &= ",J0018 = " & " " & w繰入率
                    sqlstr2 &= ",J0019 = " & " " & wJ0019

                    ' PKSEQ from the reader ties the update to the row just read.
                    sqlstr2 += " where PKSEQ = " & drSub("tb1_PKSEQ") & ";"

                    Call db.ExecuteSql(sqlstr2)
                Loop

            End If

            ' Reached whether or not any row matched.
            Return True

        Catch ex As Exception
            ' Any failure is rethrown with the method name and g区分 prefixed, and the original
            ' exception is kept as InnerException.
            Throw New Exception("J070311F更1(" & g区分 & ") " & ex.Message, ex)
        Finally
            If drSub IsNot Nothing Then
                drSub.Dispose()
            End If

        End Try
    End Function


End Class
