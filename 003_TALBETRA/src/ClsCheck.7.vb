' Validates hospital inpatient-day figures for the current year and prefecture, one JISY01 row at
' a time, and appends a result row to the shared HJERRW grid for each. J01CHK4 reads the rows
' through an OdbcDataReader, runs thirteen equality checks (EJ01K01 to EJ01K13) on each, and
' writes the reported value, the computed value and a pass mark for every check. It relies on
' state kept elsewhere in the partial class: the OUTCNT row counter, the HJERRW array, the gﾈﾝﾄﾞ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ filters and the dbj connection wrapper. Every failure is rethrown as an
' exception rather than reported through the return value.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    '2009(H21)年4月1日～  J01 病院 入院患者延日数等の妥当性チェック
    Public Function J01CHK4() As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened, for
        ' example when ExecuteSql2 itself throws.
        Dim dr As OdbcDataReader = Nothing
        Dim sql As String = ""

        ' Every column gets a tb1_ alias, and the loop below reads the fields by those alias
        ' names, so renaming a column means changing both the alias here and the dr(...) lookup.
        sql = "SELECT "
        sql &= " tb1.NENDO As tb1_NENDO"
        sql &= ", tb1.TUKI As tb1_TUKI"
        sql &= ", tb1.TCD As tb1_TCD"
        sql &= ", tb1.HCD As tb1_HCD"
        sql &= ", tb1.J0021 As tb1_J0021"
        sql &= ", tb1.J0031 As tb1_J0031"
        sql &= ", tb1.J0036_A As tb1_J0036_A"
        sql &= ", tb1.J0022 As tb1_J0022"
        sql &= ", tb1.J0024 As tb1_J0024"
        sql &= ", tb1.J0032_A As tb1_J0032_A"
        sql &= ", tb1.J0035_A As tb1_J0035_A"
        sql &= ", tb1.J0043 As tb1_J0043"
        sql &= ", tb1.J0041_A As tb1_J0041_A"
        sql &= ", tb1.J0042_A As tb1_J0042_A"
        sql &= ", tb1.J0051 As tb1_J0051"
        sql &= ", tb1.J0052 As tb1_J0052"
        sql &= ", tb1.J0053 As tb1_J0053"
        sql &= ", tb1.J0054 As tb1_J0054"
        sql &= ", tb1.J0071 As tb1_J0071"
        sql &= ", tb1.J0072 As tb1_J0072"
        sql &= ", tb1.J0073 As tb1_J0073"
        sql &= ", tb1.J0074 As tb1_J0074"
        sql &= ", tb1.J0081 As tb1_J0081"
        sql &= ", tb1.J0091 As tb1_J0091"
        sql &= ", tb1.J0121 As tb1_J0121"
        sql &= ", tb1.J0141 As tb1_J0141"
        sql &= ", tb1.J0082 As tb1_J0082"
        sql &= ", tb1.J0092 As tb1_J0092"
        sql &= ", tb1.J0122 As tb1_J0122"
        sql &= ", tb1.J0142 As tb1_J0142"
        sql &= ", tb1.J0083 As tb1_J0083"
        sql &= ", tb1.J0084 As tb1_J0084"
        sql &= ", tb1.J0093 As tb1_J0093"
        sql &= ", tb1.J0094 As tb1_J0094"
        sql &= ", tb1.J0123 As tb1_J0123"
        sql &= ", tb1.J0124 As tb1_J0124"
        sql &= ", tb1.J0101 As tb1_J0101"
        sql &= ", tb1.J0111 As tb1_J0111"
        sql &= ", tb1.J0138 As tb1_J0138"
        sql &= ", tb1.J0131 As tb1_J0131"
        sql &= ", tb1.J0133 As tb1_J0133"
        sql &= ", tb1.J0134 As tb1_J0134"
        sql &= ", tb1.J0137 As tb1_J0137"
        sql &= ", tb1.J0143 As tb1_J0143"
        sql &= ", tb1.J0144 As tb1_J0144"
        sql &= ", tb1.J0171 As tb1_J0171"
        sql &= ", tb1.J0172 As tb1_J0172"
        sql &= ", tb1.J0173 As tb1_J0173"
        sql &= ", tb1.J0174 As tb1_J0174"
        sql &= " FROM JISY01 As tb1 "
        ' Only table codes 300 to 887 are checked, and only where the report master's J_ADD+J_FPD
        ' is nonzero. The subquery must yield a single row per TCD/HCD.
        sql &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND tb1.HCD between 300 AND 887 AND (select J_ADD+J_FPD from 報告マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)<>0 "

        ' The False set here is replaced by Return True at the end, so a call that returns at all
        ' returns True, and any error reaches the caller as an exception.
        J01CHK4 = False
        Try
            ' CType throws if ExecuteSql2 returns anything other than an OdbcDataReader, and that
            ' error is rewrapped by the Catch like any other.
            dr = CType(dbj.ExecuteSql2(sql), OdbcDataReader)
            ' When no rows match, nothing is appended and OUTCNT keeps its previous value.
            If dr.HasRows Then
                Do Until dr.Read = False
                    Dim tb1_NENDO As Date = dr("tb1_NENDO")
                    '入院患者延日数
                    Dim hoge_J0021 As Decimal = Math.Truncate(dr("tb1_J0021") / 12)
                    '実在院日数
                    Dim hoge_J0101 As Decimal = Math.Truncate(dr("tb1_J0101") / 12)

                    ' OUTCNT is not reset here, so rows are appended after those already in the
                    ' list. Slot 0 of the row index stays unused when the count starts at 0.
                    OUTCNT += 1
                    ' Only the last dimension may change under Preserve, so the 401 columns stay
                    ' fixed.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' The year is stored as read from the reader, not as the Date converted just
                    ' above.
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO") '年度
                    ' A missing month is stored as an empty string.
                    If IsDBNull(dr("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI") '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr("tb1_TCD") '団体コード
                    HJERRW(3, OUTCNT) = dr("tb1_HCD") '表コード
                    ' Columns 0 to 5 form the row header. Column 4 holds the fixed value 98 and
                    ' column 5 holds the form name.
                    HJERRW(4, OUTCNT) = 98
                    HJERRW(5, OUTCNT) = "様式第１"
                    ' Each check k from 0 to 12 fills four columns, each 80 apart: 6+k for the
                    ' check code, 86+k for the reported value, 166+k for the computed value and
                    ' 246+k for the mark. A new check therefore needs a free column in all four
                    ' blocks.
                    HJERRW(6, OUTCNT) = "EJ01K01"
                    ' Val converts the value to a Double, and "#,0" formats it with group
                    ' separators and no decimals, for example 1234567 becomes "1,234,567". The
                    ' pass mark compares the raw values, not these strings.
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0031") + 0).ToString("#,0")
                    ' The expected value is J0021 divided by 12 with the fraction dropped. For
                    ' example, J0021 = 3650 gives 304.17, which becomes 304, so the check passes
                    ' only if J0031 is 304.
                    HJERRW(166, OUTCNT) = Val(hoge_J0021).ToString("#,0")
                    ' ○ marks a pass and × a failure. The same marks are used for every check
                    ' below.
                    HJERRW(246, OUTCNT) = If(dr("tb1_J0031") + 0 = hoge_J0021, "○", "×")

                    HJERRW(7, OUTCNT) = "EJ01K02"
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0036_A") + 0).ToString("#,0")
                    ' J0036_A must equal the sum of its four component columns.
                    HJERRW(167, OUTCNT) = Val(dr("tb1_J0022") + dr("tb1_J0024") + dr("tb1_J0032_A") + dr("tb1_J0035_A") + 0).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0036_A") + 0 = dr("tb1_J0022") + dr("tb1_J0024") + dr("tb1_J0032_A") + dr("tb1_J0035_A") + 0, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ01K03"
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0043") + 0).ToString("#,0")
                    ' J0043 must equal J0041_A plus J0042_A.
                    HJERRW(168, OUTCNT) = Val(dr("tb1_J0041_A") + dr("tb1_J0042_A") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0043") + 0 = dr("tb1_J0041_A") + dr("tb1_J0042_A") + 0, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ01K04"
                    HJERRW(89, OUTCNT) = Val(dr("tb1_J0051") + 0).ToString("#,0")
                    ' Balance check: J0051 must equal J0052 + J0053 − J0054. EJ01K05, K08, K09,
                    ' K10 and K13 follow the same pattern.
                    HJERRW(169, OUTCNT) = Val(dr("tb1_J0052") + dr("tb1_J0053") - dr("tb1_J0054") + 0).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(dr("tb1_J0051") + 0 = dr("tb1_J0052") + dr("tb1_J0053") - dr("tb1_J0054") + 0, "○", "×")

                    HJERRW(10, OUTCNT) = "EJ01K05"
                    HJERRW(90, OUTCNT) = Val(dr("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(dr("tb1_J0072") + dr("tb1_J0073") - dr("tb1_J0074") + 0).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(dr("tb1_J0071") + 0 = dr("tb1_J0072") + dr("tb1_J0073") - dr("tb1_J0074") + 0, "○", "×")

                    ' J0071 is also checked as a total, in EJ01K05 and here, so it can fail either
                    ' check independently.
                    HJERRW(11, OUTCNT) = "EJ01K06"
                    ' J0071 must equal the sum of J0081, J0091, J0121, J0141 and J0171. Four of
                    ' those five parts are themselves balance-checked in EJ01K08, K09, K10 and
                    ' K13.
                    HJERRW(91, OUTCNT) = Val(dr("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(dr("tb1_J0081") + dr("tb1_J0091") + dr("tb1_J0121") + dr("tb1_J0141") + dr("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(dr("tb1_J0071") + 0 = dr("tb1_J0081") + dr("tb1_J0091") + dr("tb1_J0121") + dr("tb1_J0141") + dr("tb1_J0171") + 0, "○", "×")

                    HJERRW(12, OUTCNT) = "EJ01K07"
                    ' This repeats EJ01K06 with the columns ending in 2: J0072 against J0082,
                    ' J0092, J0122, J0142 and J0172.
                    HJERRW(92, OUTCNT) = Val(dr("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(dr("tb1_J0082") + dr("tb1_J0092") + dr("tb1_J0122") + dr("tb1_J0142") + dr("tb1_J0172") + 0).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(dr("tb1_J0072") + 0 = dr("tb1_J0082") + dr("tb1_J0092") + dr("tb1_J0122") + dr("tb1_J0142") + dr("tb1_J0172") + 0, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ01K08"
                    HJERRW(93, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(dr("tb1_J0082") + dr("tb1_J0083") - dr("tb1_J0084") + 0).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(dr("tb1_J0081") + 0 = dr("tb1_J0082") + dr("tb1_J0083") - dr("tb1_J0084") + 0, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ01K09"
                    HJERRW(94, OUTCNT) = Val(dr("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(dr("tb1_J0092") + dr("tb1_J0093") - dr("tb1_J0094") + 0).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(dr("tb1_J0091") + 0 = dr("tb1_J0092") + dr("tb1_J0093") - dr("tb1_J0094") + 0, "○", "×")

                    HJERRW(15, OUTCNT) = "EJ01K10"
                    HJERRW(95, OUTCNT) = Val(dr("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(dr("tb1_J0122") + dr("tb1_J0123") - dr("tb1_J0124") + 0).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(dr("tb1_J0121") + 0 = dr("tb1_J0122") + dr("tb1_J0123") - dr("tb1_J0124") + 0, "○", "×")

                    HJERRW(16, OUTCNT) = "EJ01K11"
                    ' This uses the same divide-by-12-and-truncate rule as EJ01K01, applied to
                    ' J0101 and compared with J0111.
                    HJERRW(96, OUTCNT) = Val(dr("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(hoge_J0101).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(dr("tb1_J0111") + 0 = hoge_J0101, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ01K12"
                    ' J0138 must equal J0131 + J0133 + J0134 + J0137.
                    HJERRW(97, OUTCNT) = Val(dr("tb1_J0138") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(dr("tb1_J0131") + dr("tb1_J0133") + dr("tb1_J0134") + dr("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(dr("tb1_J0138") + 0 = dr("tb1_J0131") + dr("tb1_J0133") + dr("tb1_J0134") + dr("tb1_J0137") + 0, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ01K13"
                    HJERRW(98, OUTCNT) = Val(dr("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(dr("tb1_J0142") + dr("tb1_J0143") - dr("tb1_J0144") + 0).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(dr("tb1_J0141") + 0 = dr("tb1_J0142") + dr("tb1_J0143") - dr("tb1_J0144") + 0, "○", "×")


                Loop

            End If

            ' Set to Nothing after disposing so the Finally block does not dispose it a second
            ' time.
            dr.Dispose()
            dr = Nothing

        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as the inner exception.
            Throw New Exception("J01CHK4 " & ex.Message, ex)
        Finally
            ' This runs on both paths. After success, dr is already Nothing and nothing happens.
            ' If the Try body threw before the explicit Dispose, the open reader is disposed here
            ' before the wrapped exception propagates.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Reached only after every row has been appended, so the caller can read the new HJERRW
        ' rows up to OUTCNT.
        Return True

    End Function


End Class
