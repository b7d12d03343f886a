' Appends one fixed-field record of type "04" to the shared JISYFDW table for each DIV 17 row of
' JISY08F21A that passes the insurer filters, and raises the shared OUTCNT counter once per
' record. For each such row, two follow-up queries run on the same year, prefecture and insurer:
' one reads the DIV 18 row of JISY08F21A and one reads the JISY08F22A row. The amounts from all
' three rows become 13-character signed strings in fixed slots. Fields 77 to 85 take J0011 to
' J0019 of DIV 17, fields 86 to 94 take the same columns of DIV 18, and fields 95 to 102 take
' J2501 to J2509 of JISY08F22A. Option Strict Off lets the code compare Object and String values
' with numbers and multiply them, with the conversion done at run time.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    '========================= FPD07025F04 ============================================================
    '   機能      : モード１．２ データオープン　データオープン　国保連送信用データレコードＦ
    '=================================================================================================
    Public Function DJOY07025F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Writes one record per main division row (DIV 17) for each insurer and fiscal year. The
        ' return value is True on every normal exit. Any failure is rethrown with the function
        ' name in front of the message, so the caller never receives False.
        Dim rs As OdbcDataReader = Nothing
        ' rsY is reused for both follow-up queries of every outer row. It is disposed before each
        ' new query and once more in Finally.
        Dim rsY As OdbcDataReader = Nothing
        Dim sql As String = ""
        ' sqlY is cleared and rebuilt for each follow-up query, so no text carries over from the
        ' previous outer row.
        Dim sqlY As String = ""

        '抽出処理 
        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.J0001 As tb1_J0001"
        sql += ", tb1.J0011 As tb1_J0011"
        sql += ", tb1.J0012 As tb1_J0012"
        sql += ", tb1.J0013 As tb1_J0013"
        sql += ", tb1.J0014 As tb1_J0014"
        sql += ", tb1.J0015 As tb1_J0015"
        sql += ", tb1.J0016 As tb1_J0016"
        sql += ", tb1.J0017 As tb1_J0017"
        sql += ", tb1.J0018 As tb1_J0018"
        sql += ", tb1.J0019 As tb1_J0019"
        sql += ", tb1.NENDO  As tb1_NENDO "
        sql += ", tb1.TCD  As tb1_TCD "
        sql += ", tb1.HCD  As tb1_HCD "
        ' The WHERE clause below keeps only division 17 rows, so rows of other divisions in this
        ' table never start a record.
        sql += " from JISY08F21A As tb1 "
        ' An empty insurer number selects every eligible insurer in the prefecture. A non-empty
        ' one selects just that insurer. Keep the other filters in both branches identical.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with single quotes doubled. The prefecture code goes
            ' through Val, so text that is not numeric becomes 0 and the filter reads TCD=0. A row
            ' is kept only when its insurer exists in 保険者マスタ and 報告マスタ holds J_FPD=1 for it. If
            ' that subquery finds no row, the comparison is not true and the row is dropped. Codes
            ' 901 to 914 are always excluded.
            sql += " where " &
               " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
               "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
               "  and   tb1.DIV=17" &
               " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
               " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
               " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" &
               " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val also drops leading zeros from the insurer number, so "012" is sent as HCD=12.
            sql += " where " &
               " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
               "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
               "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
               "   and   tb1.DIV=17" &
               " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
               " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
               " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" &
               " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07025F04 = False

        ' The Try also covers the main query, so a failing SQL text is reported with the function
        ' name in front as well.
        Try
            ' The reader is read forward once by the While loop. The follow-up queries below run
            ' while it is still open.
            rs = dbj.ExecuteSql2(sql)
            ' With no matching rows, nothing is appended, OUTCNT is unchanged and the function
            ' still returns True.
            If rs.HasRows Then
                While rs.Read() = True
                    Dim 国診年度 As Date
                    国診年度 = rs("tb1_NENDO")
                    sqlY = ""
                    sqlY += "SELECT " &
                       "t1.J0001 As t1_J0001" &
                       ",t1.J0011 As t1_J0011" &
                       ",t1.J0012 As t1_J0012" &
                       ",t1.J0013 As t1_J0013" &
                       ",t1.J0014 As t1_J0014" &
                       ",t1.J0015 As t1_J0015" &
                       ",t1.J0016 As t1_J0016" &
                       ",t1.J0017 As t1_J0017" &
                       ",t1.J0018 As t1_J0018" &
                       ",t1.J0019 As t1_J0019"
                    sqlY += " FROM JISY08F21A As t1"
                    ' TCD and HCD are taken from the current outer row and appended without
                    ' quotes, as numbers.
                    sqlY += " WHERE " &
                       " t1.NENDO='" & 国診年度.ToString("yyyy/MM/dd") & "'" &
                       " AND t1.TCD=" & rs("tb1_TCD") &
                       " AND t1.HCD=" & rs("tb1_HCD")
                    ' The text reaches the database as DIV=1+17, so the related division is read
                    ' as DIV 18.
                    sqlY += " AND t1.DIV=1" & "+17"
                    ' The reader from the previous query is closed before a new one is assigned to
                    ' the same variable.
                    If rsY IsNot Nothing Then rsY.Dispose()
                    rsY = dbj.ExecuteSql2(sqlY)

                    ' J0001 and J0017 start as Nothing, while the other amounts start as "0". They
                    ' keep these start values when no DIV 18 row exists.
                    Dim t1_J0001 As String = Nothing
                    Dim t1_J0011 As String = "0"
                    Dim t1_J0012 As String = "0"
                    Dim t1_J0013 As String = "0"
                    Dim t1_J0014 As String = "0"
                    Dim t1_J0015 As String = "0"
                    Dim t1_J0016 As String = "0"
                    Dim t1_J0017 As String = Nothing
                    Dim t1_J0018 As String = "0"
                    Dim t1_J0019 As String = "0"

                    ' Only the first matching row is read, and any further rows are ignored. With
                    ' no row, or with a NULL column, the value keeps its start value.
                    If rsY.HasRows Then
                        ' The Read result is not checked, because HasRows has already shown that
                        ' at least one row exists.
                        rsY.Read()
                        If IsDBNull(rsY("t1_J0001")) = False Then
                            ' Assigning to a String converts the database value to text at run
                            ' time, so a numeric 1234.5 is held as its string form.
                            t1_J0001 = rsY("t1_J0001")
                        End If
                        If IsDBNull(rsY("t1_J0011")) = False Then
                            t1_J0011 = rsY("t1_J0011")
                        End If
                        If IsDBNull(rsY("t1_J0012")) = False Then
                            t1_J0012 = rsY("t1_J0012")
                        End If
                        If IsDBNull(rsY("t1_J0013")) = False Then
                            t1_J0013 = rsY("t1_J0013")
                        End If
                        If IsDBNull(rsY("t1_J0014")) = False Then
                            t1_J0014 = rsY("t1_J0014")
                        End If
                        If IsDBNull(rsY("t1_J0015")) = False Then
                            t1_J0015 = rsY("t1_J0015")
                        End If
                        If IsDBNull(rsY("t1_J0016")) = False Then
                            t1_J0016 = rsY("t1_J0016")
                        End If
                        If IsDBNull(rsY("t1_J0017")) = False Then
                            t1_J0017 = rsY("t1_J0017")
                        End If
                        If IsDBNull(rsY("t1_J0018")) = False Then
                            t1_J0018 = rsY("t1_J0018")
                        End If
                        If IsDBNull(rsY("t1_J0019")) = False Then
                            t1_J0019 = rsY("t1_J0019")
                        End If
                    End If

                    ' The second follow-up query reads JISY08F22A. It has no DIV filter, so the
                    ' first row returned for that year, prefecture and insurer is used.
                    sqlY = ""
                    sqlY += "SELECT " &
                       "t1.J2501 As t1_J2501" &
                       ",t1.J2502 As t1_J2502" &
                       ",t1.J2503 As t1_J2503" &
                       ",t1.J2504 As t1_J2504" &
                       ",t1.J2505 As t1_J2505" &
                       ",t1.J2506 As t1_J2506" &
                       ",t1.J2508 As t1_J2508" &
                       ",t1.J2509 As t1_J2509"
                    sqlY += " FROM JISY08F22A As t1"
                    sqlY += " WHERE " &
                       " t1.NENDO='" & 国診年度.ToString("yyyy/MM/dd") & "'" &
                       " AND t1.TCD=" & rs("tb1_TCD") &
                       " AND t1.HCD=" & rs("tb1_HCD")
                    If rsY IsNot Nothing Then rsY.Dispose()
                    rsY = dbj.ExecuteSql2(sqlY)

                    ' All eight values start as "0", so a missing row writes eight zero amounts.
                    Dim t1_J2501 As String = "0"
                    Dim t1_J2502 As String = "0"
                    Dim t1_J2503 As String = "0"
                    Dim t1_J2504 As String = "0"
                    Dim t1_J2505 As String = "0"
                    Dim t1_J2506 As String = "0"
                    Dim t1_J2508 As String = "0"
                    Dim t1_J2509 As String = "0"

                    If rsY.HasRows Then
                        rsY.Read()
                        If IsDBNull(rsY("t1_J2501")) = False Then
                            t1_J2501 = rsY("t1_J2501")
                        End If
                        If IsDBNull(rsY("t1_J2502")) = False Then
                            t1_J2502 = rsY("t1_J2502")
                        End If
                        If IsDBNull(rsY("t1_J2503")) = False Then
                            t1_J2503 = rsY("t1_J2503")
                        End If
                        If IsDBNull(rsY("t1_J2504")) = False Then
                            t1_J2504 = rsY("t1_J2504")
                        End If
                        If IsDBNull(rsY("t1_J2505")) = False Then
                            t1_J2505 = rsY("t1_J2505")
                        End If
                        If IsDBNull(rsY("t1_J2506")) = False Then
                            t1_J2506 = rsY("t1_J2506")
                        End If
                        If IsDBNull(rsY("t1_J2508")) = False Then
                            t1_J2508 = rsY("t1_J2508")
                        End If
                        If IsDBNull(rsY("t1_J2509")) = False Then
                            t1_J2509 = rsY("t1_J2509")
                        End If
                    End If

                    ' The _1 and _2 names hold the same strings as the values read above. The
                    ' field assignments below read only these names.
                    Dim t1_J0001_1 As String = t1_J0001
                    Dim t1_J0011_1 As String = t1_J0011
                    Dim t1_J0012_1 As String = t1_J0012
                    Dim t1_J0013_1 As String = t1_J0013
                    Dim t1_J0014_1 As String = t1_J0014
                    Dim t1_J0015_1 As String = t1_J0015
                    Dim t1_J0016_1 As String = t1_J0016
                    Dim t1_J0017_1 As String = t1_J0017
                    Dim t1_J0018_1 As String = t1_J0018
                    Dim t1_J0019_1 As String = t1_J0019

                    Dim t1_J2501_2 As String = t1_J2501
                    Dim t1_J2502_2 As String = t1_J2502
                    Dim t1_J2503_2 As String = t1_J2503
                    Dim t1_J2504_2 As String = t1_J2504
                    Dim t1_J2505_2 As String = t1_J2505
                    Dim t1_J2506_2 As String = t1_J2506
                    Dim t1_J2508_2 As String = t1_J2508
                    Dim t1_J2509_2 As String = t1_J2509

                    ''レコード件数
                    OUTCNT += 1
                    ' ReDim Preserve may only change the last dimension, so the field dimension
                    ' must stay at 200. Only the record dimension grows, by one per row.
                    ReDim Preserve JISYFDW(200, 0 To OUTCNT)
                    ' Two-digit year. For example, a NENDO of 2018/04/01 becomes "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy") '国保年度
                    ' Zero-padded to two digits, so 7 becomes "07".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00") '都道府県コード
                    ' Zero-padded to three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000") '保険者番号
                    ' OUTCNT is raised before the ReDim, so each record goes to the new last
                    ' index. If OUTCNT starts at 0, the first record sits at index 1 and this
                    ' function never writes index 0. Every record written here carries the literal
                    ' record type "04".
                    JISYFDW(3, OUTCNT) = "04"                       'レコード種別
                    ' This is the date of the run, not the fiscal year being reported.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")  '集計年月データ
                    ' The lookup condition is built from the outer row's HCD and TCD. Val and the
                    ' "0" format turn an empty or non-numeric result into "0" and a 2 into "2".
                    ' This function writes slots 0 to 6, 47, 48 and 77 to 102 only.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")  '保険区分
                    ' Field 6 is a block of 84 spaces that holds the place of the unused fields.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) ' 空き（加入者数～合計費用額(至急)後期分）

                    '事業所コード
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & New String(" ", 10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))
                    ' Every amount is a sign character followed by 12 digits of the absolute
                    ' value. The sign is "0" for zero and positives and "-" for negatives. For
                    ' example, -1234 becomes "-000000001234" and 56 becomes "0000000000056". The
                    ' format rounds to a whole number. A value above 12 digits produces a longer
                    ' field rather than being cut.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    ' Field 78 takes J0012 and uses the same sign-and-twelve-digit rule as field
                    ' 77. Math.Abs drops the sign before formatting, and the prefix puts it back,
                    ' so -5 becomes "-000000000005".
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    ' Field 79 takes J0013 of the DIV 17 row.
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    ' Field 80 takes J0014 of the DIV 17 row.
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    ' Field 81 takes J0015 of the DIV 17 row.
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    ' Field 82 takes J0016, the last whole-number amount before the scaled J0017
                    ' in field 83.
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, keeping five decimal places as
                    ' implied digits. For example, 0.12345 becomes 12345, giving "0000000012345".
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 returns to plain whole-number formatting, with no 100000 scaling.
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    ' Field 85 takes J0019 and is the last field filled from the DIV 17 row.
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))

                    ' Field 48 uses the same padding rule as field 47, applied to the DIV 18 code.
                    ' A code whose LenB is 7 gets 3 trailing spaces, and a code of 10 or more
                    ' passes unchanged.
                    JISYFDW(48, OUTCNT) = If(LenB(t1_J0001_1) < 10, t1_J0001_1 & New String(" ", 10 - LenB(t1_J0001_1)), t1_J0001_1)
                    ' These fields come from the DIV 18 row. A missing row or a NULL amount is
                    ' written as zero.
                    JISYFDW(86, OUTCNT) = If(t1_J0011_1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0011_1)).ToString("000000000000"))
                    ' The string is compared with 0 after conversion to a number, so "-12" takes
                    ' the "-" branch and "0" takes the "0" branch.
                    JISYFDW(87, OUTCNT) = If(t1_J0012_1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0012_1)).ToString("000000000000"))
                    ' Field 88 takes J0013 of the DIV 18 row.
                    JISYFDW(88, OUTCNT) = If(t1_J0013_1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0013_1)).ToString("000000000000"))
                    ' Field 89 takes J0014 of the DIV 18 row.
                    JISYFDW(89, OUTCNT) = If(t1_J0014_1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0014_1)).ToString("000000000000"))
                    ' Field 90 takes J0015 of the DIV 18 row.
                    JISYFDW(90, OUTCNT) = If(t1_J0015_1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0015_1)).ToString("000000000000"))
                    ' Field 91 takes J0016 of the DIV 18 row.
                    JISYFDW(91, OUTCNT) = If(t1_J0016_1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0016_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0016_1)).ToString("000000000000"))
                    ' Uses the same 100000 scaling as field 83, so both divisions carry five
                    ' implied decimals.
                    JISYFDW(92, OUTCNT) = If(t1_J0017_1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0017_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0017_1 * 100000)).ToString("000000000000"))
                    ' Field 93 takes J0018 of the DIV 18 row as a whole number.
                    JISYFDW(93, OUTCNT) = If(t1_J0018_1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0018_1)).ToString("000000000000"))
                    ' Field 94 takes J0019 and is the last field filled from the DIV 18 row.
                    JISYFDW(94, OUTCNT) = If(t1_J0019_1 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0019_1)).ToString("000000000000"))

                    ' These fields come from the JISY08F22A row for the same year and insurer. A
                    ' missing row or a NULL amount is likewise written as zero; J2507 is not carried.
                    JISYFDW(95, OUTCNT) = If(t1_J2501_2 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J2501_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J2501_2)).ToString("000000000000"))
                    ' Fields 95 to 100 take J2501 to J2506 in order, with the same
                    ' sign-and-twelve-digit format.
                    JISYFDW(96, OUTCNT) = If(t1_J2502_2 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J2502_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J2502_2)).ToString("000000000000"))
                    ' Field 97 takes J2503.
                    JISYFDW(97, OUTCNT) = If(t1_J2503_2 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J2503_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J2503_2)).ToString("000000000000"))
                    ' Field 98 takes J2504.
                    JISYFDW(98, OUTCNT) = If(t1_J2504_2 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J2504_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J2504_2)).ToString("000000000000"))
                    ' Field 99 takes J2505.
                    JISYFDW(99, OUTCNT) = If(t1_J2505_2 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J2505_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J2505_2)).ToString("000000000000"))
                    ' Field 100 takes J2506.
                    JISYFDW(100, OUTCNT) = If(t1_J2506_2 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J2506_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J2506_2)).ToString("000000000000"))
                    ' J2508 follows directly in field 101 after J2506 in field 100, so there is no
                    ' gap in the field numbers.
                    JISYFDW(101, OUTCNT) = If(t1_J2508_2 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J2508_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J2508_2)).ToString("000000000000"))
                    ' Field 102 takes J2509 and is the highest slot this function writes.
                    JISYFDW(102, OUTCNT) = If(t1_J2509_2 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J2509_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J2509_2)).ToString("000000000000"))
                End While
            End If

        Catch e As Exception
            ' The original exception is kept as InnerException for its stack trace.
            Throw New Exception("DJOY07025F04 " & e.Message, e)
        Finally
            ' Finally runs after both success and the rethrow. The follow-up reader is closed
            ' first, then the main reader.
            If rsY IsNot Nothing Then rsY.Dispose()
            ' The readers are disposed here.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' This line runs only when no exception was thrown, and it replaces the False set before
        ' the Try.
        DJOY07025F04 = True

    End Function

End Class
