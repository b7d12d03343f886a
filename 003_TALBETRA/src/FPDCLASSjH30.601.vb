' Turns insurer rows of JISY08F31 into fixed-width output records for a range of years and one
' prefecture, optionally narrowed to one insurer. For each qualifying DIV 8 row it fetches the DIV
' 9 row of the same table and the row of JISY08F32 that share its NENDO, TCD and HCD, then formats
' all three into one record. Records are appended to the class-level two-dimensional array
' JISYFDW, and the class-level counter OUTCNT gives the record index, so successive calls add to
' the same set of records. Queries run through dbj.ExecuteSql2, and Refer2 supplies one master
' lookup per record.
Option Explicit On
Option Strict Off

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
	
    ''' <summary>
    ''' The start and end years are compared as quoted text in a BETWEEN, and the prefecture and
    ''' insurer numbers pass through Val. An empty insurer number selects every qualifying insurer
    ''' of the prefecture. A caller sees either True or an exception, because every failure inside
    ''' the Try is rethrown.
    ''' </summary>
    Public Function DJOY07031F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' EDBINF1 walks the outer DIV 8 rows for the whole run, while EDBINF2 is reused for both
        ' inner queries of every outer row.
        Dim EDBINF1 As OdbcDataReader = Nothing
        Dim EDBINF2 As OdbcDataReader = Nothing
        Dim EDBSQL1 As String = ""
        Dim EDBSQL2 As String = ""
        EDBSQL1 = "Select "
        ' The tb1_* aliases are the names that the reads further down use to reach these columns.
        EDBSQL1 = EDBSQL1 & " tb1.NENDO As tb1_NENDO"
        EDBSQL1 = EDBSQL1 & ", tb1.TCD As tb1_TCD"
        EDBSQL1 = EDBSQL1 & ", tb1.HCD As tb1_HCD"
        EDBSQL1 = EDBSQL1 & ", tb1.J0001 As tb1_J0001"
        EDBSQL1 = EDBSQL1 & ", tb1.J0011 As tb1_J0011"
        EDBSQL1 = EDBSQL1 & ", tb1.J0012 As tb1_J0012"
        EDBSQL1 = EDBSQL1 & ", tb1.J0013 As tb1_J0013"
        EDBSQL1 = EDBSQL1 & ", tb1.J0014 As tb1_J0014"
        EDBSQL1 = EDBSQL1 & ", tb1.J0015 As tb1_J0015"
        EDBSQL1 = EDBSQL1 & ", tb1.J0016 As tb1_J0016"
        EDBSQL1 = EDBSQL1 & ", tb1.J0017 As tb1_J0017"
        EDBSQL1 = EDBSQL1 & ", tb1.J0018 As tb1_J0018"
        EDBSQL1 = EDBSQL1 & ", tb1.J0019 As tb1_J0019"
        EDBSQL1 = EDBSQL1 & ", tb1.NENDO  As tb1_NENDO "
        EDBSQL1 = EDBSQL1 & ", tb1.TCD  As tb1_TCD "
        EDBSQL1 = EDBSQL1 & ", tb1.HCD  As tb1_HCD "
        EDBSQL1 = EDBSQL1 & " from JISY08F31 As tb1 "
        ' Both branches apply the same filters; the only difference is the extra tb1.HCD equality
        ' when an insurer number is given.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            EDBSQL1 = EDBSQL1 & " where "
            ' Apostrophes in the year strings are doubled so each value stays inside its SQL
            ' literal.
            EDBSQL1 = EDBSQL1 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            EDBSQL1 = EDBSQL1 & "  and  "
            ' Val keeps only the leading number of the text, so "13" and "013" both produce
            ' TCD=13, and text that starts with no digit produces TCD=0.
            EDBSQL1 = EDBSQL1 & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            EDBSQL1 = EDBSQL1 & " " & " and " & " "
            ' Only DIV 8 rows drive the output; the DIV 9 row is read per outer row inside the
            ' loop.
            EDBSQL1 = EDBSQL1 & " tb1.DIV=8"
            EDBSQL1 = EDBSQL1 & " and " & " "
            ' The insurer must exist in 保険者マスタ for the same prefecture, and the 報告マスタ row for the
            ' same pair must have J_FPD equal to 1.
            EDBSQL1 = EDBSQL1 & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            EDBSQL1 = EDBSQL1 & " and " & " "
            EDBSQL1 = EDBSQL1 & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1"
            ' Insurer codes 901 through 914 are excluded by text comparison, and both branches
            ' apply this exclusion.
            EDBSQL1 = EDBSQL1 & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            EDBSQL1 = EDBSQL1 & " where "
            EDBSQL1 = EDBSQL1 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            EDBSQL1 = EDBSQL1 & "  and  "
            EDBSQL1 = EDBSQL1 & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            EDBSQL1 = EDBSQL1 & "   and  "
            ' The insurer number goes through Val as well, so "005" becomes HCD=5.
            EDBSQL1 = EDBSQL1 & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            EDBSQL1 = EDBSQL1 & "  " & " and " & " "
            EDBSQL1 = EDBSQL1 & " tb1.DIV=8"
            EDBSQL1 = EDBSQL1 & " and " & " "
            EDBSQL1 = EDBSQL1 & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            EDBSQL1 = EDBSQL1 & " and " & " "
            EDBSQL1 = EDBSQL1 & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1"
            EDBSQL1 = EDBSQL1 & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If



        DJOY07031F02 = False

        Try

            ' dbj.ExecuteSql2 supplies the reader for the outer rows; it stays open while the
            ' inner queries run.
            EDBINF1 = dbj.ExecuteSql2(EDBSQL1)

            ' With no matching rows nothing is appended, OUTCNT is unchanged and the function
            ' still returns True.
            If EDBINF1.HasRows = True Then

                While EDBINF1.Read

                    ' NENDO is converted to Date so it can be written back as yyyy/MM/dd in both
                    ' inner queries; a value that cannot convert raises and ends the run through
                    ' the Catch.
                    Dim t1_NENDO As Date = EDBINF1("tb1_NENDO")
                    EDBSQL2 = ""
                    EDBSQL2 = EDBSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    EDBSQL2 = EDBSQL2 & " FROM JISY08F31 As t1"
                    EDBSQL2 = EDBSQL2 & " WHERE " _
                     & " t1.NENDO='" & t1_NENDO.ToString("yyyy/MM/dd") & "'" _
                     & " AND t1.TCD=" & EDBINF1("tb1_TCD") _
                     & " AND t1.HCD=" & EDBINF1("tb1_HCD")
                    ' 1+8 evaluates to 9 in SQL, so this reads the DIV 9 companion row of the same
                    ' year, prefecture and insurer.
                    EDBSQL2 = EDBSQL2 & " AND t1.DIV=1+8"

                    ' Disposing before reassigning closes the previous inner reader, so only one
                    ' inner reader is open at a time.
                    If EDBINF2 IsNot Nothing Then EDBINF2.Dispose()
                    EDBINF2 = dbj.ExecuteSql2(EDBSQL2)
                    ' Amount entries that get no column value keep "0".
                    Dim wFieldName(10) As String
                    ' Because 0 Mod 10 is 0, index 0 (the name) is left Nothing by this loop,
                    ' while indexes 1 to 9 become "0"; index 10 is never used.
                    For k As Integer = 0 To 9
                        If k Mod 10 <> 0 Then wFieldName(k) = "0"
                    Next

                    ' Only the first inner row is read, so other rows with the same key are
                    ' ignored; a NULL column keeps the default set above.
                    If EDBINF2.HasRows = True AndAlso EDBINF2.Read() Then

                        If IsDBNull(EDBINF2("t1_J0001")) = False Then wFieldName(0) = EDBINF2("t1_J0001")
                        If IsDBNull(EDBINF2("t1_J0011")) = False Then wFieldName(1) = EDBINF2("t1_J0011")
                        If IsDBNull(EDBINF2("t1_J0012")) = False Then wFieldName(2) = EDBINF2("t1_J0012")
                        If IsDBNull(EDBINF2("t1_J0013")) = False Then wFieldName(3) = EDBINF2("t1_J0013")
                        If IsDBNull(EDBINF2("t1_J0014")) = False Then wFieldName(4) = EDBINF2("t1_J0014")
                        If IsDBNull(EDBINF2("t1_J0015")) = False Then wFieldName(5) = EDBINF2("t1_J0015")
                        If IsDBNull(EDBINF2("t1_J0016")) = False Then wFieldName(6) = EDBINF2("t1_J0016")
                        If IsDBNull(EDBINF2("t1_J0017")) = False Then wFieldName(7) = EDBINF2("t1_J0017")
                        If IsDBNull(EDBINF2("t1_J0018")) = False Then wFieldName(8) = EDBINF2("t1_J0018")
                        If IsDBNull(EDBINF2("t1_J0019")) = False Then wFieldName(9) = EDBINF2("t1_J0019")

                    End If

                    EDBSQL2 = ""
                    ' J1507 is not selected, so J1501 to J1506 land in indexes 0 to 5, J1508 in 6
                    ' and J1509 in 7; this table is filtered by key only, with no DIV condition.
                    EDBSQL2 = EDBSQL2 & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    EDBSQL2 = EDBSQL2 & " FROM JISY08F32 As t1"
                    EDBSQL2 = EDBSQL2 & " WHERE " _
                     & " t1.NENDO='" & t1_NENDO.ToString("yyyy/MM/dd") & "'" _
                     & " AND t1.TCD=" & EDBINF1("tb1_TCD") _
                     & " AND t1.HCD=" & EDBINF1("tb1_HCD")

                    If EDBINF2 IsNot Nothing Then EDBINF2.Dispose()
                    EDBINF2 = dbj.ExecuteSql2(EDBSQL2)
                    ' All eight slots hold "0" until a non-null column overwrites them; index 8 is
                    ' not used.
                    Dim wFieldName2(8) As String
                    For k As Integer = 0 To 7
                        wFieldName2(k) = "0"
                    Next

                    If EDBINF2.HasRows = True AndAlso EDBINF2.Read() Then

                        If IsDBNull(EDBINF2("t1_J1501")) = False Then wFieldName2(0) = EDBINF2("t1_J1501")
                        If IsDBNull(EDBINF2("t1_J1502")) = False Then wFieldName2(1) = EDBINF2("t1_J1502")
                        If IsDBNull(EDBINF2("t1_J1503")) = False Then wFieldName2(2) = EDBINF2("t1_J1503")
                        If IsDBNull(EDBINF2("t1_J1504")) = False Then wFieldName2(3) = EDBINF2("t1_J1504")
                        If IsDBNull(EDBINF2("t1_J1505")) = False Then wFieldName2(4) = EDBINF2("t1_J1505")
                        If IsDBNull(EDBINF2("t1_J1506")) = False Then wFieldName2(5) = EDBINF2("t1_J1506")
                        If IsDBNull(EDBINF2("t1_J1508")) = False Then wFieldName2(6) = EDBINF2("t1_J1508")
                        If IsDBNull(EDBINF2("t1_J1509")) = False Then wFieldName2(7) = EDBINF2("t1_J1509")

                    End If

                    ' V1 to V10 come from the DIV 9 row and V11 to V18 from JISY08F32. Each amount
                    ' is written as 13 characters: "0" for zero or positive, "-" for negative,
                    ' then the absolute value as 12 zero-padded digits. For example, 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056". Under Option Strict Off the
                    ' >= 0 test converts the string to a number before comparing.
                    Dim V1 As String = wFieldName(0)
                    Dim V2 As String = wFieldName(1)
                    Dim V3 As String = wFieldName(2)
                    Dim V4 As String = wFieldName(3)
                    Dim V5 As String = wFieldName(4)
                    Dim V6 As String = wFieldName(5)
                    Dim V7 As String = wFieldName(6)
                    Dim V8 As String = wFieldName(7)
                    Dim V9 As String = wFieldName(8)
                    Dim V10 As String = wFieldName(9)

                    ' J0017 from the outer row and V8 are multiplied by 100000 before formatting,
                    ' so 0.12345 becomes 12345 and is written "0000000012345". The 12-digit format
                    ' has no decimal point, so any fraction that remains is rounded to a whole
                    ' number. The outer-row amounts tb1_J0011 to tb1_J0019 are read directly from
                    ' EDBINF1, without the DBNull defaults that the V values get.
                    Dim V11 As String = wFieldName2(0)
                    Dim V12 As String = wFieldName2(1)
                    Dim V13 As String = wFieldName2(2)
                    Dim V14 As String = wFieldName2(3)
                    Dim V15 As String = wFieldName2(4)
                    Dim V16 As String = wFieldName2(5)
                    Dim V17 As String = wFieldName2(6)
                    Dim V18 As String = wFieldName2(7)

                    ' Record slots: 0 is the two-digit year of NENDO; 1 is the prefecture as 2
                    ' digits (7 gives "07"); 2 is the insurer as 3 digits (5 gives "005"); 3 is
                    ' the constant "02"; 4 is today's date as yyMMdd; 5 is the insurer's DIV from
                    ' 保険者マスタ via Refer2; 6 is 84 spaces; 47 and 48 are the names from the DIV 8
                    ' and DIV 9 rows; 77 to 85 are the DIV 8 amounts; 86 to 94 are the DIV 9
                    ' amounts; 95 to 102 are the JISY08F32 amounts.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, which is why the record
                    ' number is the second index; each pass adds one record of 201 string slots at
                    ' the new OUTCNT.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The two names in slots 47 and 48 are padded with spaces up to a LenB of 10,
                    ' so a LenB of 6 gets four spaces, and a name with a LenB of 10 or more is
                    ' stored unchanged.
                    JISYFDW(0, OUTCNT) = Date.Parse(EDBINF1("tb1_NENDO")).ToString("yy")
                    '都道府県番号 
                    JISYFDW(1, OUTCNT) = Val(EDBINF1("tb1_TCD")).ToString("00")
                    '保険者番号 
                    JISYFDW(2, OUTCNT) = Val(EDBINF1("tb1_HCD")).ToString("000")
                    'レコード種別 
                    JISYFDW(3, OUTCNT) = "02"
                    '作成年月日 
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '保険分類 
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & EDBINF1("tb1_HCD") & " and TCD=" & EDBINF1("tb1_TCD"))).ToString("0")
                    '項目03～38 
                    JISYFDW(6, OUTCNT) = Space(84)

                    '項目02 保険者名称
                    JISYFDW(47, OUTCNT) = If(LenB(EDBINF1("tb1_J0001")) < 10, EDBINF1("tb1_J0001") & Space(10 - LenB(EDBINF1("tb1_J0001"))), EDBINF1("tb1_J0001"))

                    '項目07 実人員
                    JISYFDW(77, OUTCNT) = If(EDBINF1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0011"))).ToString("000000000000"))

                    '項目08 件数
                    JISYFDW(78, OUTCNT) = If(EDBINF1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0012"))).ToString("000000000000"))

                    '項目09 日数
                    JISYFDW(79, OUTCNT) = If(EDBINF1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0013"))).ToString("000000000000"))

                    '項目10 費用額
                    JISYFDW(80, OUTCNT) = If(EDBINF1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0014"))).ToString("000000000000"))
                    '項目20 総点
                    JISYFDW(81, OUTCNT) = If(EDBINF1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0015"))).ToString("000000000000"))

                    '項目21 1件当り数
                    JISYFDW(82, OUTCNT) = If(EDBINF1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0016"))).ToString("000000000000"))
                    '項目22 
                    JISYFDW(83, OUTCNT) = If(EDBINF1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0017") * 100000)).ToString("000000000000"))
                    '項目15 実人員
                    JISYFDW(84, OUTCNT) = If(EDBINF1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0018"))).ToString("000000000000"))

                    '項目16 件数
                    JISYFDW(85, OUTCNT) = If(EDBINF1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(EDBINF1("tb1_J0019"))).ToString("000000000000"))

                    '項目02 
                    JISYFDW(48, OUTCNT) = If(LenB(V1) < 10, V1 & Space(10 - LenB(V1)), V1)

                    '項目07 
                    JISYFDW(86, OUTCNT) = If(V2 >= 0, "0" & Math.Abs(Decimal.Parse(V2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V2)).ToString("000000000000"))
                    '項目08 
                    JISYFDW(87, OUTCNT) = If(V3 >= 0, "0" & Math.Abs(Decimal.Parse(V3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V3)).ToString("000000000000"))
                    '項目09 
                    JISYFDW(88, OUTCNT) = If(V4 >= 0, "0" & Math.Abs(Decimal.Parse(V4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V4)).ToString("000000000000"))
                    '項目10 
                    JISYFDW(89, OUTCNT) = If(V5 >= 0, "0" & Math.Abs(Decimal.Parse(V5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V5)).ToString("000000000000"))
                    '項目20 
                    JISYFDW(90, OUTCNT) = If(V6 >= 0, "0" & Math.Abs(Decimal.Parse(V6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V6)).ToString("000000000000"))
                    '項目21 
                    JISYFDW(91, OUTCNT) = If(V7 >= 0, "0" & Math.Abs(Decimal.Parse(V7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V7)).ToString("000000000000"))
                    '項目22 
                    JISYFDW(92, OUTCNT) = If(V8 >= 0, "0" & Math.Abs(Decimal.Parse(V8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V8 * 100000)).ToString("000000000000"))
                    '項目15 
                    JISYFDW(93, OUTCNT) = If(V9 >= 0, "0" & Math.Abs(Decimal.Parse(V9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V9)).ToString("000000000000"))
                    '項目16 
                    JISYFDW(94, OUTCNT) = If(V10 >= 0, "0" & Math.Abs(Decimal.Parse(V10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V10)).ToString("000000000000"))
                    '項目07 
                    JISYFDW(95, OUTCNT) = If(V11 >= 0, "0" & Math.Abs(Decimal.Parse(V11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V11)).ToString("000000000000"))
                    '項目08 
                    JISYFDW(96, OUTCNT) = If(V12 >= 0, "0" & Math.Abs(Decimal.Parse(V12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V12)).ToString("000000000000"))
                    '項目09 
                    JISYFDW(97, OUTCNT) = If(V13 >= 0, "0" & Math.Abs(Decimal.Parse(V13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V13)).ToString("000000000000"))
                    '項目10 
                    JISYFDW(98, OUTCNT) = If(V14 >= 0, "0" & Math.Abs(Decimal.Parse(V14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V14)).ToString("000000000000"))
                    '項目20 
                    JISYFDW(99, OUTCNT) = If(V15 >= 0, "0" & Math.Abs(Decimal.Parse(V15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V15)).ToString("000000000000"))
                    '項目21 
                    JISYFDW(100, OUTCNT) = If(V16 >= 0, "0" & Math.Abs(Decimal.Parse(V16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V16)).ToString("000000000000"))
                    '項目22 
                    JISYFDW(101, OUTCNT) = If(V17 >= 0, "0" & Math.Abs(Decimal.Parse(V17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V17)).ToString("000000000000"))
                    '項目15 
                    JISYFDW(102, OUTCNT) = If(V18 >= 0, "0" & Math.Abs(Decimal.Parse(V18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V18)).ToString("000000000000"))

                End While

            End If


        Catch ex As Exception
            ' The original exception is kept as InnerException under a message prefixed with the
            ' method name; any records appended before the failure stay in JISYFDW and OUTCNT.
            Throw New Exception("DJOY07031F02 " & ex.Message, ex)
        Finally
            ' The Finally block closes both readers whether the loop completed or threw.
            If EDBINF2 IsNot Nothing Then EDBINF2.Dispose()
            If EDBINF1 IsNot Nothing Then EDBINF1.Dispose()
        End Try

        ' This line is reached only after the loop finishes without an exception.
        DJOY07031F02 = True


    End Function

End Class
