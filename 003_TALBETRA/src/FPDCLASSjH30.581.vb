' Builds one fixed-layout output record per matching summary row for a span of years and a
' prefecture, and optionally one insurer. The single function first reads division-8 rows of
' JISY08F21B. For each row it looks up the division-9 row of the same table and the JISY08F22B row
' that share its year, prefecture and insurer. Values from all three rows are formatted into
' fixed-width strings and stored in a new column of the class-level array JISYFDW, and the
' class-level counter OUTCNT grows by one per record, so callers read the results there rather
' than from the return value. Database access goes through dbj.ExecuteSql2 and Refer2, and any
' failure is rethrown with the function name prefixed.
Option Explicit On 

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math

Partial Public Class FPDCLASSjH30


    '総括表Ｆ０２（老人医療経理）
    Public Function DJOY07026F02( _
                    ByVal g開始年度 As String, _
                     ByVal g終了年度 As String, _
                     ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                     ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                    ) As Boolean

        ' The outer reader walks the selected summary rows and stays open while dbReader2 runs the
        ' per-row lookups; the Finally block disposes both.
        Dim dbReader As OdbcDataReader = Nothing '総括テーブル
        Dim dbReader2 As OdbcDataReader = Nothing '集計テーブル

        Dim Sql As String = ""
        Dim Sqlw As String = ""  '2009/02/04

        ' Only the tb1_ aliases are read later: J0001 and J0011 to J0019 feed output fields 47 and
        ' 77 to 85, while NENDO, TCD and HCD key the follow-up queries and the record header.
        Sql = "Select "
        Sql += " tb1.NENDO As tb1_NENDO"
        Sql += ", tb1.TCD As tb1_TCD"
        Sql += ", tb1.HCD As tb1_HCD"
        Sql += ", tb1.J0001 As tb1_J0001"
        Sql += ", tb1.J0011 As tb1_J0011"
        Sql += ", tb1.J0012 As tb1_J0012"
        Sql += ", tb1.J0013 As tb1_J0013"
        Sql += ", tb1.J0014 As tb1_J0014"
        Sql += ", tb1.J0015 As tb1_J0015"
        Sql += ", tb1.J0016 As tb1_J0016"
        Sql += ", tb1.J0017 As tb1_J0017"
        Sql += ", tb1.J0018 As tb1_J0018"
        Sql += ", tb1.J0019 As tb1_J0019"
        Sql += ", tb1.NENDO  As tb1_NENDO "
        Sql += ", tb1.TCD  As tb1_TCD "
        Sql += ", tb1.HCD  As tb1_HCD "
        Sql += " from JISY08F21B As tb1 "

        ' An empty insurer number selects every insurer of the prefecture, and the Else branch
        ' adds an HCD match. Both branches keep division 8, require the insurer to exist in 保険者マスタ
        ' for the same prefecture, require J_FPD = 1 in 報告マスタ, and exclude insurer codes 901
        ' through 914. The year bounds are quoted, with any embedded apostrophe doubled, and the
        ' prefecture number is appended without quotes.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            Sql = Sql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                        " and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                        "  and " & "  tb1.DIV=8" & _
                        " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                        "  and   HCD=tb1.HCD)=1" & _
                        " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" & _
                        " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" & _
                        " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' This is the same filter as the branch above, with tb1.HCD also tied to the given
            ' insurer number, appended without quotes.
            Sql = Sql & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                        " and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                        "   and " & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                        "   and " & "  tb1.DIV=8" & _
                        " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                        "  and   HCD=tb1.HCD)=1" & _
                        " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" & _
                        " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" & _
                        " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The Catch below always rethrows, so callers receive either True at the end or an
        ' exception.
        DJOY07026F02 = False

        Try

            'テーブル検索
            dbReader = dbj.ExecuteSql2(Sql)

            ' When no rows match, nothing is appended to JISYFDW and the function still returns
            ' True.
            If dbReader.HasRows = True Then

                ' Each outer row yields exactly one output record, even when both companion
                ' lookups find nothing.
                Do While dbReader.Read

                    ' NENDO is converted to a date so it can be written again as yyyy/MM/dd in the
                    ' lookup keys; a value that CDate cannot read raises an error that ends the
                    ' run through the Catch.
                    Dim NENDO As DateTime = CDate(dbReader("tb1_NENDO"))

                    Sqlw = ""
                    Sqlw += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    Sqlw += " FROM JISY08F21B As t1"

                    ' The follow-up row is keyed by the outer row's year, prefecture and insurer,
                    ' with TCD and HCD taken straight from dbReader and appended without quotes.
                    Sqlw = Sqlw & " WHERE  t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbReader("tb1_TCD") & " AND t1.HCD=" & dbReader("tb1_HCD")

                    ' The database evaluates 1+8 as 9, so this reads the division-9 row of the
                    ' same table and not the division-8 row already open in dbReader.
                    Sqlw = Sqlw & " AND t1.DIV=1+8"


                    'テーブル検索
                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    ' dbReader2 is reused for every lookup, and disposing the previous instance
                    ' just before keeps only one inner reader open beside dbReader.
                    dbReader2 = dbj.ExecuteSql2(Sqlw)
                    ' TD holds J0001 at index 0 and J0011 to J0019 at indices 1 to 9. The listed
                    ' indices start as "0", so a missing row or a DBNull column still formats as
                    ' zero below.
                    Dim TD As String() = New String(10) {}
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        TD(k) = "0"
                    Next
                    ' Only the first matching row is used; if several rows share the key, the rest
                    ' are ignored.
                    If dbReader2.HasRows = True AndAlso dbReader2.Read() Then
                        ' Each column is copied only when it is not DBNull, so the default set
                        ' above survives a null.
                        If IsDBNull(dbReader2("t1_J0001")) = False Then
                            TD(0) = dbReader2("t1_J0001")
                        End If
                        If IsDBNull(dbReader2("t1_J0011")) = False Then
                            TD(1) = dbReader2("t1_J0011")
                        End If
                        If IsDBNull(dbReader2("t1_J0012")) = False Then
                            TD(2) = dbReader2("t1_J0012")
                        End If
                        If IsDBNull(dbReader2("t1_J0013")) = False Then
                            TD(3) = dbReader2("t1_J0013")
                        End If
                        If IsDBNull(dbReader2("t1_J0014")) = False Then
                            TD(4) = dbReader2("t1_J0014")
                        End If
                        If IsDBNull(dbReader2("t1_J0015")) = False Then
                            TD(5) = dbReader2("t1_J0015")
                        End If
                        If IsDBNull(dbReader2("t1_J0016")) = False Then
                            TD(6) = dbReader2("t1_J0016")
                        End If
                        If IsDBNull(dbReader2("t1_J0017")) = False Then
                            TD(7) = dbReader2("t1_J0017")
                        End If
                        If IsDBNull(dbReader2("t1_J0018")) = False Then
                            TD(8) = dbReader2("t1_J0018")
                        End If
                        If IsDBNull(dbReader2("t1_J0019")) = False Then
                            TD(9) = dbReader2("t1_J0019")
                        End If
                    End If

                    ' The second lookup, in JISY08F22B, uses the same year, prefecture and insurer
                    ' key but has no DIV condition.
                    Sqlw = ""
                    Sqlw += "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    Sqlw += " FROM JISY08F22B As t1"

                    Sqlw = Sqlw & " WHERE  t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbReader("tb1_TCD") & " AND t1.HCD=" & dbReader("tb1_HCD")

                    'テーブル検索
                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    dbReader2 = dbj.ExecuteSql2(Sqlw)
                    ' TD2 receives the eight listed J15xx columns in order, J1507 not among them,
                    ' and every slot from 0 to 7 starts as "0".
                    Dim TD2 As String() = New String(8) {}
                    For k As Integer = 0 To 7
                        TD2(k) = "0"
                    Next
                    ' As above, only the first row counts, and a DBNull column keeps its "0"
                    ' default.
                    If dbReader2.HasRows = True AndAlso dbReader2.Read() Then
                        If IsDBNull(dbReader2("t1_J1501")) = False Then
                            TD2(0) = dbReader2("t1_J1501")
                        End If
                        If IsDBNull(dbReader2("t1_J1502")) = False Then
                            TD2(1) = dbReader2("t1_J1502")
                        End If
                        If IsDBNull(dbReader2("t1_J1503")) = False Then
                            TD2(2) = dbReader2("t1_J1503")
                        End If
                        If IsDBNull(dbReader2("t1_J1504")) = False Then
                            TD2(3) = dbReader2("t1_J1504")
                        End If
                        If IsDBNull(dbReader2("t1_J1505")) = False Then
                            TD2(4) = dbReader2("t1_J1505")
                        End If
                        If IsDBNull(dbReader2("t1_J1506")) = False Then
                            TD2(5) = dbReader2("t1_J1506")
                        End If
                        If IsDBNull(dbReader2("t1_J1508")) = False Then
                            TD2(6) = dbReader2("t1_J1508")
                        End If
                        If IsDBNull(dbReader2("t1_J1509")) = False Then
                            TD2(7) = dbReader2("t1_J1509")
                        End If

                    End If

                    ' x00 to x09 come from the division-9 row and x10 to x17 from JISY08F22B; in
                    ' order they map onto output field 48 and fields 86 to 102.
                    Dim x00 As String = TD(0)                             '01200PC(総受診者数・小計)
                    Dim x01 As String = TD(1)                             '01200PC-F01(新法)
                    Dim x02 As String = TD(2)                             '01200PC-F02(旧法)
                    Dim x03 As String = TD(3)                             '02000CA(　　　・診療実日数)
                    Dim x04 As String = TD(4)                             '05000MN(検査)
                    Dim x05 As String = TD(5)                             '05000MN-F01(　　　・普通（1件あたり）)
                    Dim x06 As String = TD(6)                             '05000MN-F02(　　　・特殊)
                    Dim x07 As String = TD(7)                             '06000GJ-F01(院外処方の場合・処方せん交付件数)
                    Dim x08 As String = TD(8)                             '09000SI(食事)
                    Dim x09 As String = TD(9)                             '09000SI-F02(　　　・生活療養(１件あたり))
                    Dim x10 As String = TD2(0)                            '01200HM(保険者負担)
                    Dim x11 As String = TD2(1)                            '01200HM-F01(　　　・療養給付．・一般)
                    Dim x12 As String = TD2(2)                            '01200HM-F02(　　　・療養給付．・退職者)
                    Dim x13 As String = TD2(3)                            '01200HM-F03(　　　・訪問看護療養費)
                    Dim x14 As String = TD2(4)                            '03000GR(薬剤)
                    Dim x15 As String = TD2(5)                            '03000GR-F01(　　　・投薬するもの)
                    Dim x16 As String = TD2(6)                            '06000GJ(基本診療)-F02(院外処方の場合・診療報酬明細書発行件数)
                    Dim x17 As String = TD2(7)                            '09000SI-F01(食事)(　　　・支給件数)

                    ' OUTCNT and JISYFDW are class-level state shared with the rest of the class,
                    ' and each qualifying row adds one column. ReDim Preserve can grow only the
                    ' last dimension, so the field dimension stays fixed at 0 to 200, OUTCNT
                    ' selects the record, and records already stored are kept.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Fields 0 to 4 form the record header: the two-digit year of NENDO, the
                    ' prefecture as two digits, the insurer as three digits (HCD 7 becomes "007"),
                    ' record type "02", and today's date as yyMMdd.
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")      '処理年度'
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")                '都道府県番号'
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")               '保険者番号'
                    JISYFDW(3, OUTCNT) = "02"                                                             'レコードの種別コード'
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")               '処理年月日'

                    ' The region division comes from the insurer-master row matching HCD and TCD
                    ' through Refer2; Val turns an empty or non-numeric result into 0 before it is
                    ' written as one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")    '地域区分'

                    ' Field 6 is a fixed filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)        '空白'

                    '項目名 = データとキーの値を設定（データとキーのフィールド名が異なる場合は、「データのフィールド名 AS キー名」とする。）

                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J0001")) < 10, dbReader("tb1_J0001") & Space(10 - LenB(dbReader("tb1_J0001"))), dbReader("tb1_J0001"))                         'NENDO'

                    ' Each numeric field is a sign character followed by the absolute value as 12
                    ' zero-padded digits. For example, -1234 becomes "-000000001234" and 56
                    ' becomes "0000000000056", 13 characters either way. The integer format rounds
                    ' away any fractional part.
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000")) 'QS01200PC_F01'
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000")) 'QS01200PC_F02'
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000")) 'QS02000CA'
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000")) 'QS05000MN_F01'
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000")) 'QS05000MN_F02'
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000")) 'QS06000GJ_F01'
                    ' J0017 is scaled by 100000 before formatting, so five decimal places survive
                    ' as integer digits: 1.25 gives 125000, written as "0000000125000".
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000")) 'QS09000SI_F02'
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000")) 'QS09000SI_F02'
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000")) 'QS01200HM'

                    ' Text fields, this one and field 47 from the outer row's J0001, are padded on
                    ' the right with spaces until LenB reaches 10. Values already at 10 or longer
                    ' pass through unchanged and are not truncated.
                    JISYFDW(48, OUTCNT) = If(LenB(x00) < 10, x00 & Space(10 - LenB(x00)), x00)              'QS01200PC'

                    ' x01 to x17 go through the same sign-plus-12-digit format; each is a string,
                    ' so both the >= 0 test and Decimal.Parse rely on it holding a number, which
                    ' the "0" defaults supply when data is absent.
                    JISYFDW(86, OUTCNT) = If(x01 >= 0, "0" & Abs(Decimal.Parse(x01)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x01)).ToString("000000000000")) 'QS04301SM_F01'
                    JISYFDW(87, OUTCNT) = If(x02 >= 0, "0" & Abs(Decimal.Parse(x02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x02)).ToString("000000000000")) 'QS04301SM_F02'
                    JISYFDW(88, OUTCNT) = If(x03 >= 0, "0" & Abs(Decimal.Parse(x03)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x03)).ToString("000000000000")) 'QS04302SM_F01'
                    JISYFDW(89, OUTCNT) = If(x04 >= 0, "0" & Abs(Decimal.Parse(x04)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x04)).ToString("000000000000")) 'QS04302SM_F02'
                    JISYFDW(90, OUTCNT) = If(x05 >= 0, "0" & Abs(Decimal.Parse(x05)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x05)).ToString("000000000000")) 'QS04303SM_F01'
                    JISYFDW(91, OUTCNT) = If(x06 >= 0, "0" & Abs(Decimal.Parse(x06)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x06)).ToString("000000000000")) 'QS04303SM_F02'
                    ' This mirrors field 83: the division-9 J0017 value is scaled by 100000 before
                    ' formatting.
                    JISYFDW(92, OUTCNT) = If(x07 >= 0, "0" & Abs(Decimal.Parse(x07 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x07 * 100000)).ToString("000000000000")) 'QS04307SM_F02'
                    JISYFDW(93, OUTCNT) = If(x08 >= 0, "0" & Abs(Decimal.Parse(x08)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x08)).ToString("000000000000")) 'QS04304SM_F02'
                    JISYFDW(94, OUTCNT) = If(x09 >= 0, "0" & Abs(Decimal.Parse(x09)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x09)).ToString("000000000000")) 'QS04305SM_F02'
                    JISYFDW(95, OUTCNT) = If(x10 >= 0, "0" & Abs(Decimal.Parse(x10)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x10)).ToString("000000000000")) 'QH01200HM_F01'
                    JISYFDW(96, OUTCNT) = If(x11 >= 0, "0" & Abs(Decimal.Parse(x11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x11)).ToString("000000000000")) 'QH01200HM_F02'
                    JISYFDW(97, OUTCNT) = If(x12 >= 0, "0" & Abs(Decimal.Parse(x12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x12)).ToString("000000000000")) 'QH01200HM_F03'
                    JISYFDW(98, OUTCNT) = If(x13 >= 0, "0" & Abs(Decimal.Parse(x13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x13)).ToString("000000000000")) 'QH01200HM_F04'
                    JISYFDW(99, OUTCNT) = If(x14 >= 0, "0" & Abs(Decimal.Parse(x14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x14)).ToString("000000000000")) 'QH03000GR_F01'
                    JISYFDW(100, OUTCNT) = If(x15 >= 0, "0" & Abs(Decimal.Parse(x15)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x15)).ToString("000000000000")) 'QH03000GR_F02'
                    JISYFDW(101, OUTCNT) = If(x16 >= 0, "0" & Abs(Decimal.Parse(x16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x16)).ToString("000000000000")) 'QH06000GJ_F02'
                    JISYFDW(102, OUTCNT) = If(x17 >= 0, "0" & Abs(Decimal.Parse(x17)).ToString("000000000000"), "-" & Abs(Decimal.Parse(x17)).ToString("000000000000")) 'QH09000SI_F01'

                Loop

            End If

        Catch ex As Exception

            ' Any failure, including a conversion error on a single row, ends the whole run.
            ' Records already appended to JISYFDW for earlier rows remain, and the original
            ' exception is kept as InnerException.
            Throw New Exception("DJOY07026F02 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw; dbReader2 is checked
            ' for Nothing because the loop may never have run.
            If dbReader2 IsNot Nothing Then dbReader2.Dispose()
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try

        ' This is reached only when no exception escaped the Try block.
        DJOY07026F02 = True

    End Function

End Class
