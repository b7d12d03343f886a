' Builds output records from the JISY08F21E, JISY08F22E and master tables and adds one row per
' matching summary record to the class-level array JISYFDW, whose last index OUTCNT grows as rows
' are added. The function first selects summary rows (DIV=8) for a year range and prefecture, and
' optionally for one insurer. For each of those rows it runs two follow-up queries on the same
' year, prefecture and insurer: a DIV=9 row of the same table and a row of JISY08F22E. It then
' writes fixed header fields, the summary amounts, and the two sets of follow-up amounts into
' fixed column positions of the new row. Because OUTCNT is not reset here, repeated calls keep
' appending after rows already in JISYFDW.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '概  要    : FPD差異情報（かんたん新表番号２１）
    '戻り値  True-成功
    Public Function DJOY07024F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' jReader walks the outer result set for the whole loop, while uReader is reused for each
        ' follow-up query and disposed before each reuse and in Finally.
        Dim jReader As OdbcDataReader = Nothing
        Dim uReader As OdbcDataReader = Nothing
        Dim sReader As OdbcDataReader = Nothing
        Dim objCommand As OdbcCommand
        Dim sSQL As String = ""
        Dim sSQLs As String = ""
        Dim i As Integer
        Dim j As Integer
        Dim cnt As Integer
        Dim TmpUpDate As Date           '取込 YMD HMS
        Dim TmpDate As Date             '取込 YMD

        ' The select list repeats NENDO, TCD and HCD under the same aliases, so named lookups such
        ' as Item("tb1_TCD") still resolve to one of those columns.
        sSQL = "Select "
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ", tb1.TCD As tb1_TCD"
        sSQL = sSQL & ", tb1.HCD As tb1_HCD"
        sSQL = sSQL & ", tb1.J0001 As tb1_J0001"
        sSQL = sSQL & ", tb1.J0011 As tb1_J0011"
        sSQL = sSQL & ", tb1.J0012 As tb1_J0012"
        sSQL = sSQL & ", tb1.J0013 As tb1_J0013"
        sSQL = sSQL & ", tb1.J0014 As tb1_J0014"
        sSQL = sSQL & ", tb1.J0015 As tb1_J0015"
        sSQL = sSQL & ", tb1.J0016 As tb1_J0016"
        sSQL = sSQL & ", tb1.J0017 As tb1_J0017"
        sSQL = sSQL & ", tb1.J0018 As tb1_J0018"
        sSQL = sSQL & ", tb1.J0019 As tb1_J0019"
        sSQL = sSQL & ", tb1.NENDO  As tb1_NENDO "
        sSQL = sSQL & ", tb1.TCD  As tb1_TCD "
        sSQL = sSQL & ", tb1.HCD  As tb1_HCD "
        sSQL = sSQL & " from JISY08F21E As tb1 "
        ' The two branches differ only in the HCD filter: an empty insurer argument selects every
        ' insurer of the prefecture, and any other value restricts the query to one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sSQL = sSQL & " where "
            ' Single quotes in the year bounds are doubled so the values stay inside the SQL
            ' string literals; BETWEEN includes both bounds.
            sSQL = sSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            sSQL = sSQL & "  and  "
            ' Val keeps only the leading numeric part, so "13" and "13abc" both give 13, and an
            ' empty or non-numeric argument gives 0, which matches no row unless TCD 0 exists.
            sSQL = sSQL & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            sSQL = sSQL & "  and  "
            sSQL = sSQL & " tb1.DIV=8"
            sSQL = sSQL & " and  "
            '自県他保険者のみ取込
            sSQL = sSQL & " EXISTS"
            ' Keeps only rows whose insurer/prefecture pair is present in the insurer master.
            sSQL = sSQL & "(SELECT HCD FROM 保険者マスタ WHERE HCD = "
            sSQL = sSQL & " tb1.HCD"
            sSQL = sSQL & " and TCD=tb1.TCD"
            sSQL = sSQL & ")"
            sSQL = sSQL & "  and  "
            'FPD対象のみ取込
            sSQL = sSQL & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            sSQL = sSQL & " and  "
            sSQL = sSQL & " HCD=tb1.HCD)=1"
            sSQL = sSQL & " and "
            ' Insurer codes 901 through 914 are excluded by string comparison in both branches.
            sSQL = sSQL & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            sSQL = sSQL & " where "
            sSQL = sSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            sSQL = sSQL & "  and  "
            sSQL = sSQL & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            sSQL = sSQL & "  and  "
            ' HCD goes through Val, so a leading-zero argument such as "0101" is compared as the
            ' number 101.
            sSQL = sSQL & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " "
            sSQL = sSQL & "  and  "
            sSQL = sSQL & " tb1.DIV=8"
            sSQL = sSQL & " and  "
            '自県他保険者のみ取込
            sSQL = sSQL & " EXISTS"
            sSQL = sSQL & "(SELECT HCD FROM 保険者マスタ WHERE HCD = "
            sSQL = sSQL & " tb1.HCD"
            sSQL = sSQL & " and TCD=tb1.TCD)"
            sSQL = sSQL & "  and  "
            'FPD対象のみ取込
            sSQL = sSQL & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
            sSQL = sSQL & " and  "
            sSQL = sSQL & " HCD=tb1.HCD)=1"
            sSQL = sSQL & " and "
            sSQL = sSQL & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Every path either reaches the final True assignment or leaves through the rethrow in
        ' Catch, so callers see failures as exceptions rather than as a False result.
        DJOY07024F02 = False

        Try
            jReader = dbj.ExecuteSql2(sSQL)

            If jReader.HasRows Then
                While jReader.Read
                    ' NENDO is turned into a Date so the follow-up queries can match it with one
                    ' fixed yyyy/MM/dd text form.
                    TmpDate = CDate(jReader.Item("tb1_NENDO"))
                    sSQLs = ""
                    sSQLs = sSQLs & "SELECT"
                    sSQLs = sSQLs & " t1.J0001 As t1_J0001,"
                    sSQLs = sSQLs & "t1.J0011 As t1_J0011,"
                    sSQLs = sSQLs & "t1.J0012 As t1_J0012,"
                    sSQLs = sSQLs & "t1.J0013 As t1_J0013,"
                    sSQLs = sSQLs & "t1.J0014 As t1_J0014,"
                    sSQLs = sSQLs & "t1.J0015 As t1_J0015,"
                    sSQLs = sSQLs & "t1.J0016 As t1_J0016,"
                    sSQLs = sSQLs & "t1.J0017 As t1_J0017,"
                    sSQLs = sSQLs & "t1.J0018 As t1_J0018,"
                    sSQLs = sSQLs & "t1.J0019 As t1_J0019"
                    sSQLs = sSQLs & " FROM"
                    sSQLs = sSQLs & " JISY08F21E As t1"
                    sSQLs = sSQLs & " WHERE "
                    sSQLs = sSQLs & " t1.NENDO='" & TmpDate.ToString("yyyy/MM/dd") & "'"
                    sSQLs = sSQLs & " AND "
                    sSQLs = sSQLs & "t1.TCD=" & jReader.Item("tb1_TCD")
                    sSQLs = sSQLs & " AND "
                    sSQLs = sSQLs & "t1.HCD=" & jReader.Item("tb1_HCD")
                    sSQLs = sSQLs & " AND "
                    ' The database evaluates 1+8 as 9, so this reads the DIV 9 row that goes with
                    ' the DIV 8 summary row being processed.
                    sSQLs = sSQLs & "t1.DIV=1+8"
                    ' The previous follow-up reader is released before a new one is opened on the
                    ' same connection object.
                    If uReader IsNot Nothing Then uReader.Dispose()
                    uReader = dbj.ExecuteSql2(sSQLs) '実行
                    ' Slots 0 to 9 map to J0001 and J0011 to J0019, in select order; slot 10 is
                    ' never written.
                    Dim jyfdw1(10) As String
                    ' The amount slots 1 to 6, 8 and 9 are preset to "0"; slots 0 and 7 are not
                    ' preset.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        jyfdw1(k0) = "0"
                    Next
                    If uReader.HasRows Then
                        ' Only the first matching row is read. Slots keep their start values ("0"
                        ' for the amounts) when no row exists or a column is null.
                        uReader.Read()
                        If IsDBNull(uReader.Item("t1_J0001")) = False Then
                            jyfdw1(0) = uReader.Item("t1_J0001")
                        End If
                        If IsDBNull(uReader.Item("t1_J0011")) = False Then
                            jyfdw1(1) = uReader.Item("t1_J0011")
                        End If
                        If IsDBNull(uReader.Item("t1_J0012")) = False Then
                            jyfdw1(2) = uReader.Item("t1_J0012")
                        End If
                        If IsDBNull(uReader.Item("t1_J0013")) = False Then
                            jyfdw1(3) = uReader.Item("t1_J0013")
                        End If
                        If IsDBNull(uReader.Item("t1_J0014")) = False Then
                            jyfdw1(4) = uReader.Item("t1_J0014")
                        End If
                        If IsDBNull(uReader.Item("t1_J0015")) = False Then
                            jyfdw1(5) = uReader.Item("t1_J0015")
                        End If
                        If IsDBNull(uReader.Item("t1_J0016")) = False Then
                            jyfdw1(6) = uReader.Item("t1_J0016")
                        End If
                        If IsDBNull(uReader.Item("t1_J0017")) = False Then
                            jyfdw1(7) = uReader.Item("t1_J0017")
                        End If
                        If IsDBNull(uReader.Item("t1_J0018")) = False Then
                            jyfdw1(8) = uReader.Item("t1_J0018")
                        End If
                        If IsDBNull(uReader.Item("t1_J0019")) = False Then
                            jyfdw1(9) = uReader.Item("t1_J0019")
                        End If
                    End If
                    sSQLs = ""
                    sSQLs = sSQLs & "SELECT"
                    sSQLs = sSQLs & " t1.J1501 As t1_J1501,"
                    sSQLs = sSQLs & "t1.J1502 As t1_J1502,"
                    sSQLs = sSQLs & "t1.J1503 As t1_J1503,"
                    sSQLs = sSQLs & "t1.J1504 As t1_J1504,"
                    sSQLs = sSQLs & "t1.J1505 As t1_J1505,"
                    sSQLs = sSQLs & "t1.J1506 As t1_J1506,"
                    sSQLs = sSQLs & "t1.J1508 As t1_J1508,"
                    sSQLs = sSQLs & "t1.J1509 As t1_J1509"
                    sSQLs = sSQLs & " FROM"
                    ' The second follow-up reads the amounts from JISY08F22E, keyed only on year,
                    ' prefecture and insurer, with no DIV filter; column J1507 is not selected.
                    sSQLs = sSQLs & " JISY08F22E As t1"
                    sSQLs = sSQLs & " WHERE "
                    sSQLs = sSQLs & " t1.NENDO='" & TmpDate.ToString("yyyy/MM/dd") & "'"
                    sSQLs = sSQLs & " AND "
                    sSQLs = sSQLs & "t1.TCD=" & jReader.Item("tb1_TCD")
                    sSQLs = sSQLs & " AND "
                    sSQLs = sSQLs & "t1.HCD=" & jReader.Item("tb1_HCD")
                    If uReader IsNot Nothing Then uReader.Dispose()
                    uReader = dbj.ExecuteSql2(sSQLs) '実行
                    ' Slots 0 to 7 hold J1501 to J1506, J1508 and J1509, in that order, and all of
                    ' them start as "0".
                    Dim jyfdw2(8) As String
                    For k0 As Integer = 0 To 7
                        jyfdw2(k0) = "0"
                    Next
                    If uReader.HasRows Then
                        uReader.Read()
                        If IsDBNull(uReader.Item("t1_J1501")) = False Then
                            jyfdw2(0) = uReader.Item("t1_J1501")
                        End If
                        If IsDBNull(uReader.Item("t1_J1502")) = False Then
                            jyfdw2(1) = uReader.Item("t1_J1502")
                        End If
                        If IsDBNull(uReader.Item("t1_J1503")) = False Then
                            jyfdw2(2) = uReader.Item("t1_J1503")
                        End If
                        If IsDBNull(uReader.Item("t1_J1504")) = False Then
                            jyfdw2(3) = uReader.Item("t1_J1504")
                        End If
                        If IsDBNull(uReader.Item("t1_J1505")) = False Then
                            jyfdw2(4) = uReader.Item("t1_J1505")
                        End If
                        If IsDBNull(uReader.Item("t1_J1506")) = False Then
                            jyfdw2(5) = uReader.Item("t1_J1506")
                        End If
                        If IsDBNull(uReader.Item("t1_J1508")) = False Then
                            jyfdw2(6) = uReader.Item("t1_J1508")
                        End If
                        If IsDBNull(uReader.Item("t1_J1509")) = False Then
                            jyfdw2(7) = uReader.Item("t1_J1509")
                        End If
                    End If
                    '変数へジャーナル展開
                    Dim a As String = jyfdw1(0) '一般
                    Dim b As String = jyfdw1(1)
                    Dim c As String = jyfdw1(2)
                    Dim d As String = jyfdw1(3)
                    Dim e As String = jyfdw1(4)
                    Dim f As String = jyfdw1(5)
                    Dim g As String = jyfdw1(6)
                    Dim h As String = jyfdw1(7)
                    Dim i1 As String = jyfdw1(8)
                    Dim j1 As String = jyfdw1(9)
                    Dim k As String = jyfdw2(0) '療養
                    Dim l As String = jyfdw2(1)
                    Dim m As String = jyfdw2(2)
                    Dim n As String = jyfdw2(3)
                    Dim o As String = jyfdw2(4)
                    Dim p As String = jyfdw2(5)
                    Dim q As String = jyfdw2(6)
                    Dim r As String = jyfdw2(7)

                    ' The counter is incremented before the resize, so the row written in this
                    ' pass sits at index OUTCNT.
                    OUTCNT += 1
                    ' ReDim Preserve may change only the last dimension, so every row keeps 201
                    ' field slots (0 to 200) and only the row count grows.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '固定項目
                    JISYFDW(0, OUTCNT) = Date.Parse(jReader.Item("tb1_NENDO")).ToString("yy") '1.年度
                    ' Writes the prefecture as two digits and the insurer as three: TCD 1 gives
                    ' "01", and HCD 5 gives "005".
                    JISYFDW(1, OUTCNT) = Val(jReader.Item("tb1_TCD")).ToString("00") '2.都道府県
                    JISYFDW(2, OUTCNT) = Val(jReader.Item("tb1_HCD")).ToString("000") '3.保険者
                    JISYFDW(3, OUTCNT) = "02"       '4.条番号
                    ' The creation date is the current system date in yyMMdd form, so re-running
                    ' on another day changes this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")  '5.作成日
                    ' This lookup is keyed on HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jReader.Item("tb1_HCD") & " and TCD=" & jReader.Item("tb1_TCD"))).ToString("0")    '6.データ種別
                    ' Slot 6 is a fixed run of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Slot 47 holds J0001, right-padded with spaces up to 10 units measured by
                    ' LenB; longer values are written unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(jReader.Item("tb1_J0001")) < 10, jReader.Item("tb1_J0001") & Space(10 - LenB(jReader.Item("tb1_J0001"))), jReader.Item("tb1_J0001"))
                    ' Each amount becomes 13 characters: "0" for a non-negative value or "-" for a
                    ' negative one, followed by the absolute value padded to 12 digits. For
                    ' example, 1234 gives "0000000001234", and -56 gives "-000000000056".
                    JISYFDW(77, OUTCNT) = If(jReader.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(jReader.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(jReader.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(jReader.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(jReader.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(jReader.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so a ratio of 0.12345 is
                    ' written as "0000000012345".
                    JISYFDW(83, OUTCNT) = If(jReader.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(jReader.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(jReader.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jReader.Item("tb1_J0019"))).ToString("000000000000"))

                    ' Slots 48 and 86 to 94 take the same layout from the DIV 9 row as slots 47
                    ' and 77 to 85 take from the summary row.
                    JISYFDW(48, OUTCNT) = If(LenB(a) < 10, a & Space(10 - LenB(a)), a)
                    ' Under Option Strict Off a string compared with 0 is converted to a number.
                    ' An entry not filled because of a missing detail row or a null column is
                    ' still "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(b >= 0, "0" & Math.Abs(Decimal.Parse(b)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(c >= 0, "0" & Math.Abs(Decimal.Parse(c)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(d >= 0, "0" & Math.Abs(Decimal.Parse(d)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(e >= 0, "0" & Math.Abs(Decimal.Parse(e)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(f >= 0, "0" & Math.Abs(Decimal.Parse(f)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(f)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(g >= 0, "0" & Math.Abs(Decimal.Parse(g)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g)).ToString("000000000000"))
                    ' Slot 92 carries the DIV 9 counterpart of J0017 and is scaled by 100000 in
                    ' the same way as slot 83.
                    JISYFDW(92, OUTCNT) = If(h >= 0, "0" & Math.Abs(Decimal.Parse(h * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(i1 >= 0, "0" & Math.Abs(Decimal.Parse(i1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(i1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(j1 >= 0, "0" & Math.Abs(Decimal.Parse(j1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j1)).ToString("000000000000"))

                    ' Slots 95 to 102 hold the eight JISY08F22E amounts in select order, all in
                    ' the same signed 13-character layout.
                    JISYFDW(95, OUTCNT) = If(k >= 0, "0" & Math.Abs(Decimal.Parse(k)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(k)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(l >= 0, "0" & Math.Abs(Decimal.Parse(l)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(l)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(m >= 0, "0" & Math.Abs(Decimal.Parse(m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(m)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(n >= 0, "0" & Math.Abs(Decimal.Parse(n)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(n)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(o >= 0, "0" & Math.Abs(Decimal.Parse(o)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(o)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(p >= 0, "0" & Math.Abs(Decimal.Parse(p)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(p)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(q >= 0, "0" & Math.Abs(Decimal.Parse(q)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(q)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(r >= 0, "0" & Math.Abs(Decimal.Parse(r)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' The function name is put before the message and the original exception is kept as
            ' the inner exception, so callers can see which routine failed.
            Throw New Exception("DJOY07024F02 " & ex.Message, ex)
        Finally
            ' Only the last follow-up reader can still be open here, because earlier ones were
            ' disposed before each reuse.
            If uReader IsNot Nothing Then uReader.Dispose()
            If Not jReader Is Nothing Then
                jReader.Dispose()
            End If
        End Try

        DJOY07024F02 = True

    End Function



End Class
