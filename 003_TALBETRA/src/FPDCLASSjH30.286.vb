' Reads yearly rows from JISKT223 for a range of years and one prefecture, optionally narrowed to
' a single insurer code. Each row becomes one new record appended to the shared two-dimensional
' buffer JISYFDW, and OUTCNT counts the records. JISYFDW and OUTCNT are declared outside this
' method, so successive calls keep appending after earlier records. Each record holds header
' fields in slots 0–6, then 24 signed, zero-padded numeric fields in slots 77–100. Any failure is
' rethrown with the method name prefixed.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    '-----------------------------------------------------------------------
    '事業年報　職種別被保険者　平均年齢
    '         （縦計）被保険者　男　平均年齢     JISYFDW(77,x)
    '         （縦計）被保険者　女　平均年齢     JISYFDW(78,x)
    '         （縦計）被保険者　計　平均年齢     JISYFDW(79,x)
    '         （縦計）被扶養者　男　平均年齢     JISYFDW(80,x)
    '         （縦計）被扶養者　女　平均年齢     JISYFDW(81,x)
    '         （縦計）被扶養者　計　平均年齢     JISYFDW(82,x)
    '         （縦計）被保険者　計　男　平均年齢 JISYFDW(83,x)
    '         （縦計）被保険者　計　女　平均年齢 JISYFDW(84,x)
    '         （縦計）被保険者　計　計　平均年齢 JISYFDW(85,x)
    '         無職　　　　　　　　　 0122 = JISKT223
    '         （１）　内科系
    '         （２）　外科系
    '         （３）　歯科
    '         （４）　薬学系
    '         （５）　看護
    '         （６）　医療技術
    '-----------------------------------------------------------------------
    Public Function DJOK2235(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it disposes it.
        Dim HIT As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' The loop reads values by these tb1_ aliases, so renaming a column here also means
        ' changing the matching HIT(...) lookup below.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"

        strSQL += ", tb1.J1091 As tb1_J1091"
        strSQL += ", tb1.J1092 As tb1_J1092"
        strSQL += ", tb1.J1093 As tb1_J1093"
        strSQL += ", tb1.J1101 As tb1_J1101"
        strSQL += ", tb1.J1102 As tb1_J1102"
        strSQL += ", tb1.J1103 As tb1_J1103"
        strSQL += ", tb1.J1111 As tb1_J1111"
        strSQL += ", tb1.J1112 As tb1_J1112"
        strSQL += ", tb1.J1113 As tb1_J1113"
        strSQL += ", tb1.J1121 As tb1_J1121"
        strSQL += ", tb1.J1122 As tb1_J1122"
        strSQL += ", tb1.J1123 As tb1_J1123"
        strSQL += ", tb1.J1131 As tb1_J1131"
        strSQL += ", tb1.J1132 As tb1_J1132"
        strSQL += ", tb1.J1133 As tb1_J1133"
        strSQL += ", tb1.J1141 As tb1_J1141"
        strSQL += ", tb1.J1142 As tb1_J1142"
        strSQL += ", tb1.J1143 As tb1_J1143"
        strSQL += ", tb1.J1151 As tb1_J1151"
        strSQL += ", tb1.J1152 As tb1_J1152"
        strSQL += ", tb1.J1153 As tb1_J1153"
        strSQL += ", tb1.J1161 As tb1_J1161"
        strSQL += ", tb1.J1162 As tb1_J1162"
        strSQL += ", tb1.J1163 As tb1_J1163"

        strSQL += " from JISKT223 As tb1 "

        ' An empty insurer code selects every insurer in the prefecture. Both branches still
        ' require the code to exist in 保険者マスタ and exclude codes 901 through 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Each year bound is quoted, with any single quote doubled. The prefecture code goes
            ' through Val, so "013" becomes 13 and non-numeric text becomes 0.
            strSQL += " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and  " _
                   & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()).ToString() _
                   & " and " _
              & "  EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " _
                      & " and " _
                      & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904'" _
                      & " and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" _
                      & " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" _
                      & " and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer code also passes through Val and is compared unquoted, so "0012" matches
            ' as 12. The 901–914 exclusions are compared as quoted strings.
            strSQL += " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and  " _
                   & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()).ToString() _
                   & "  and  " _
                   & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()).ToString() _
                   & " and " _
              & "  EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " _
                      & " and " _
                      & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904'" _
                      & " and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" _
                      & " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" _
                      & " and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' An exception is rethrown rather than returned as False, so a caller only ever receives
        ' True.
        DJOK2235 = False
        Try

            HIT = dbj.ExecuteSql2(strSQL)
            If HIT.HasRows = True Then
                Do Until (Not HIT.Read)

                    Dim s開始年度 As Date

                    s開始年度 = HIT("tb1_NENDO")

                    ' The counter is advanced before the resize, so the new record goes at the new
                    ' index and earlier indexes keep their data.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension. The first dimension
                    ' therefore stays fixed at slots 0 to 200 for every record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO must parse as a date, and only a two-digit year is kept; a value
                    ' parsing to 2018-04-01 yields "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(HIT("tb1_NENDO")).ToString("yy")
                    ' The codes are zero-padded after Val, so prefecture "5" gives "05" and
                    ' insurer "12" gives "012".
                    JISYFDW(1, OUTCNT) = Val(HIT("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(HIT("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "05"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is looked up by the row's raw HCD and TCD values. A non-numeric result
                    ' passes through Val and is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & HIT("tb1_HCD") & " and TCD=" & HIT("tb1_TCD"))).ToString("0")
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Each field is a sign character followed by 12 digits of the absolute value.
                    ' For example, -35 gives "-000000000035" and 42.4 gives "0000000000042". A
                    ' DBNull value makes the comparison or the parse throw, which the Catch
                    ' reports.
                    JISYFDW(77, OUTCNT) = If(HIT("tb1_J1091") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1091"))).ToString("000000000000")
                    JISYFDW(78, OUTCNT) = If(HIT("tb1_J1092") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1092"))).ToString("000000000000")
                    JISYFDW(79, OUTCNT) = If(HIT("tb1_J1093") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1093"))).ToString("000000000000")
                    JISYFDW(80, OUTCNT) = If(HIT("tb1_J1101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1101"))).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = If(HIT("tb1_J1102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1102"))).ToString("000000000000")
                    JISYFDW(82, OUTCNT) = If(HIT("tb1_J1103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1103"))).ToString("000000000000")
                    JISYFDW(83, OUTCNT) = If(HIT("tb1_J1111") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1111"))).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = If(HIT("tb1_J1112") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1112"))).ToString("000000000000")
                    JISYFDW(85, OUTCNT) = If(HIT("tb1_J1113") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1113"))).ToString("000000000000")
                    ' Slots 86–100 follow the same pattern for J1121 through J1163, taking three
                    ' columns per group in the order 1, 2, 3.
                    JISYFDW(86, OUTCNT) = If(HIT("tb1_J1121") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1121"))).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = If(HIT("tb1_J1122") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1122"))).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = If(HIT("tb1_J1123") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1123"))).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = If(HIT("tb1_J1131") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1131"))).ToString("000000000000")
                    JISYFDW(90, OUTCNT) = If(HIT("tb1_J1132") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1132"))).ToString("000000000000")
                    JISYFDW(91, OUTCNT) = If(HIT("tb1_J1133") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1133"))).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = If(HIT("tb1_J1141") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1141"))).ToString("000000000000")
                    JISYFDW(93, OUTCNT) = If(HIT("tb1_J1142") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1142"))).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = If(HIT("tb1_J1143") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1143"))).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = If(HIT("tb1_J1151") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1151"))).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(HIT("tb1_J1152") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1152"))).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = If(HIT("tb1_J1153") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1153"))).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = If(HIT("tb1_J1161") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1161"))).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = If(HIT("tb1_J1162") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1162"))).ToString("000000000000")
                    JISYFDW(100, OUTCNT) = If(HIT("tb1_J1163") >= 0, "0", "-") & Math.Abs(Decimal.Parse(HIT("tb1_J1163"))).ToString("000000000000")


                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message names this
            ' method.
            Throw New Exception("DJOK2235 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure, so the reader is released even when a row
            ' fails to convert.
            If HIT IsNot Nothing Then
                HIT.Dispose()
            End If
        End Try

        ' Reached only when every row was written without an exception.
        DJOK2235 = True

    End Function

End Class
