' Exports facility figures from JISY07011, plus one matching figure from JISY07012, into the
' shared two-dimensional JISYFDW array as fixed-width text fields. DJOY0601213 reads the filtered
' parent rows and runs one lookup per row to fetch J2491. It then appends one record at column
' OUTCNT, so repeated calls keep adding records to that shared state. Numeric values built into
' SQL pass through SqlNumber2, which rejects text that is not an integer. Both readers are
' released in the Finally block, and any failure is rethrown with the method name prepended.
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Builds one export record per qualifying JISY07011 row for the year range, prefecture and
    ''' optional insurer; gDIV must match DIV in both the main query and the per-row J2491 lookup.
    ''' </summary>
    Function DJOY0601213(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, gDIV As Integer) As Boolean
        ' Jdr walks the parent rows while Jdr2 is reopened for each parent row's JISY07012 lookup.
        Dim Jdr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Jdr2 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQLx As String = ""
        Dim strSQLx2 As String = ""

        '***ファイル取得
        'CRPファイル情報のSQL
        strSQLx = "Select "

        strSQLx = strSQLx + " tb1.NENDO As tb1_NENDO"                         '年度
        strSQLx = strSQLx + ", tb1.TCD As tb1_TCD"                            '道府県
        strSQLx = strSQLx + ", tb1.HCD As tb1_HCD"                            '保険者
        strSQLx = strSQLx + ", tb1.J2321 As tb1_J2321"                        '救護施設数計
        strSQLx = strSQLx + ", tb1.J2331 As tb1_J2331"                        '救護施設内訳Ａ
        strSQLx = strSQLx + ", tb1.J234101 As tb1_J234101"                    '１）生活保護法
        strSQLx = strSQLx + ", tb1.J234501 As tb1_J234501"                    '委託者数（再掲）
        strSQLx = strSQLx + ", tb1.J234102 As tb1_J234102"                    '２）中国残留邦人等支援
        strSQLx = strSQLx + ", tb1.J234502 As tb1_J234502"                    '委託者数（再掲）
        strSQLx = strSQLx + ", tb1.J234103 As tb1_J234103"                    '３）ＤＶ法
        strSQLx = strSQLx + ", tb1.J234503 As tb1_J234503"                    '委託者数（再掲）
        strSQLx = strSQLx + ", tb1.J234104 As tb1_J234104"                    '４）売春防止法
        strSQLx = strSQLx + ", tb1.J234504 As tb1_J234504"                    '委託者数（再掲）
        strSQLx = strSQLx + ", tb1.J234105 As tb1_J234105"                    '５）児童福祉法
        strSQLx = strSQLx + ", tb1.J234505 As tb1_J234505"                    '委託者数（再掲）
        strSQLx = strSQLx + ", tb1.J234106 As tb1_J234106"                    '６）母子福祉法
        strSQLx = strSQLx + ", tb1.J234506 As tb1_J234506"                    '委託者数（再掲）
        strSQLx = strSQLx + ", tb1.J234107 As tb1_J234107"                    '７）高齢者虐待防止法
        strSQLx = strSQLx + ", tb1.J234507 As tb1_J234507"                    '委託者数（再掲）
        strSQLx = strSQLx + ", tb1.NENDO  As tb1_NENDO "                      '年度
        strSQLx = strSQLx + ", tb1.TCD  As tb1_TCD "                          '道府県
        strSQLx = strSQLx + ", tb1.HCD  As tb1_HCD "                          '保険者
        strSQLx = strSQLx + ", tb1.J2501 As tb1_J2501"                        '生活環境改善施設数計
        strSQLx = strSQLx + ", tb1.J2505 As tb1_J2505"                        '隔離施設
        strSQLx = strSQLx + ", tb1.J2511 As tb1_J2511"                        '更生施設
        strSQLx = strSQLx + ", tb1.J2515 As tb1_J2515"                        '宿所提供施設
        strSQLx = strSQLx + " from JISY07011 As tb1 "


        '該当の指定した都道府県の指定した保険者のデータのみ取得
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer code, every insurer of the prefecture qualifies, provided it exists
            ' in 保険者マスタ, has J_FPD=1 in 報告マスタ and is not one of codes 901 to 914; the empty code
            ' is never passed to SqlNumber2, which would throw on it.
            strSQLx = strSQLx & " where  tb1.NENDO between " & SqlText2(g開始年度) & " and " & SqlText2(g終了年度) & " " & _
                      "  and   tb1.TCD=" & SqlNumber2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                      "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                      "   and   tb1.DIV=" & gDIV
        Else
            ' Same filter as above, narrowed to the single insurer; a non-integer insurer or
            ' prefecture code makes SqlNumber2 throw before any query runs.
            strSQLx = strSQLx & " where  tb1.NENDO between " & SqlText2(g開始年度) & " and " & SqlText2(g終了年度) & " " & _
                      "  and   tb1.TCD=" & SqlNumber2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & _
                      " and   tb1.HCD=" & SqlNumber2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                      "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                      "   and   tb1.DIV=" & gDIV
        End If

        ' If the query returns no rows, nothing is appended and the function still returns True.
        DJOY0601213 = False

        Try
            ' An exception here or anywhere in the loop reaches the Catch below, so a failure
            ' partway through leaves the records already appended to JISYFDW in place.
            Jdr = dbj.ExecuteSql2(strSQLx)

            If Jdr.HasRows Then
                While Jdr.Read

                    ' The year value is reformatted as yyyy/MM/dd for the second query, e.g. 1
                    ' April 2023 becomes '2023/04/01', so it must convert with CDate.
                    Dim vNENDO As Date = CDate(Jdr.Item("tb1_NENDO"))
                    strSQLx2 = ""
                    strSQLx2 = strSQLx2 + "SELECT t1.J2491 As t1_J2491"

                    strSQLx2 = strSQLx2 + " FROM JISY07012 As t1"
                    strSQLx2 = strSQLx2 & " WHERE  t1.NENDO='" & vNENDO.ToString("yyyy/MM/dd") & "'" & _
                                          " AND t1.TCD=" & SqlNumber2(Jdr.Item("tb1_TCD").ToString()) & _
                                          " AND t1.HCD=" & SqlNumber2(Jdr.Item("tb1_HCD").ToString())
                    strSQLx2 = strSQLx2 & " AND t1.DIV=" & gDIV

                    ' The previous row's reader is disposed before a new one is opened, so only
                    ' one inner reader is ever held; the last one is released in Finally.
                    If Jdr2 IsNot Nothing Then Jdr2.Dispose()
                    Jdr2 = dbj.ExecuteSql2(strSQLx2)
                    Dim datC(1) As String
                    ' J2491 defaults to "0" when JISY07012 has no matching row or the column is
                    ' null; only the first matching row is read.
                    datC(0) = "0"
                    '基本情報データ取得
                    If Jdr2.HasRows Then
                        Jdr2.Read()
                        If Not IsDBNull(Jdr2.Item("t1_J2491")) Then
                            datC(0) = Jdr2.Item("t1_J2491")
                        End If
                    End If
                    Dim OUTJ2491 As String = datC(0)
                    ' OUTCNT is incremented before use, so this record goes one column past the
                    ' last record written by any earlier call.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why records are
                    ' indexed by the second subscript; the 201 field slots stay fixed.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Header fields are zero-padded text: a year of 2023-04-01 gives "23", TCD 7
                    ' gives "07", HCD 12 gives "012".
                    JISYFDW(0, OUTCNT) = Date.Parse(Jdr.Item("tb1_NENDO")).ToString("yy")          '年度    F 2 
                    JISYFDW(1, OUTCNT) = Val(Jdr.Item("tb1_TCD")).ToString("00")                  '都道府県コード F 2
                    JISYFDW(2, OUTCNT) = (Val(Jdr.Item("tb1_HCD"))).ToString("000")                  '保険者コード  F 3 
                    JISYFDW(3, OUTCNT) = "03"                                                     '事業年報・第１表関連F 2 
                    ' The 調査年月 field is the machine's current date at export time, e.g. 5 March
                    ' 2024 gives "240305", not a value from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                             '調査年月  F 6 --------
                    ' The data identification digit is the insurer's DIV in 保険者マスタ, looked up by
                    ' HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SqlNumber2(Jdr.Item("tb1_HCD").ToString()) & " and TCD=" & SqlNumber2(Jdr.Item("tb1_TCD").ToString()))).ToString("0")     'データ識別番号  F 1 
                    ' Slot 6 is 84 spaces; this method fills slots 0 to 6 and 77 to 97 of each
                    ' record.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Each count becomes 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value padded to 12
                    ' digits, e.g. 5 gives "0000000000005" and -3 gives "-000000000003".
                    JISYFDW(77, OUTCNT) = If(Jdr.Item("tb1_J2321") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2321"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2321"))).ToString("000000000000"))      '救護施設数計  F 1 2 
                    JISYFDW(78, OUTCNT) = If(Jdr.Item("tb1_J2331") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2331"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2331"))).ToString("000000000000"))   '  救護施設内訳Ａ(1)～(7)か所F 1 2
                    JISYFDW(79, OUTCNT) = If(Jdr.Item("tb1_J234101") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234101"))).ToString("000000000000"))   '  １）生活保護法F 1 2
                    JISYFDW(80, OUTCNT) = If(Jdr.Item("tb1_J234501") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234501"))).ToString("000000000000"))   '委託者数（再掲）F 1 2
                    JISYFDW(81, OUTCNT) = If(Jdr.Item("tb1_J234102") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234102"))).ToString("000000000000"))     '２）中国残留邦人等支援F 1 2
                    JISYFDW(82, OUTCNT) = If(Jdr.Item("tb1_J234502") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234502"))).ToString("000000000000"))    ' 委託者数（再掲）F 1 2
                    JISYFDW(83, OUTCNT) = If(Jdr.Item("tb1_J234103") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234103"))).ToString("000000000000"))                      '３）ＤＶ法F 1 2
                    JISYFDW(84, OUTCNT) = If(Jdr.Item("tb1_J234503") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234503"))).ToString("000000000000"))                      ' 委託者数（再掲）F 1 2
                    JISYFDW(85, OUTCNT) = If(Jdr.Item("tb1_J234104") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234104"))).ToString("000000000000"))                            '４）売春防止法F 1 2
                    JISYFDW(86, OUTCNT) = If(Jdr.Item("tb1_J234504") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234504"))).ToString("000000000000"))                      '委託者数（再掲）F 1 2
                    JISYFDW(87, OUTCNT) = If(Jdr.Item("tb1_J234105") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234105"))).ToString("000000000000"))                                      ' ５）児童福祉法F 1 2
                    JISYFDW(88, OUTCNT) = If(Jdr.Item("tb1_J234505") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234505"))).ToString("000000000000"))       'tb1_J234505 '委託者数（再掲）F 1 2
                    JISYFDW(89, OUTCNT) = If(Jdr.Item("tb1_J234106") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234106"))).ToString("000000000000"))       '６）母子福祉法F 1 2
                    JISYFDW(90, OUTCNT) = If(Jdr.Item("tb1_J234506") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234506"))).ToString("000000000000"))       '委託者数（再掲）F 1 2
                    JISYFDW(91, OUTCNT) = If(Jdr.Item("tb1_J234107") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234107"))).ToString("000000000000"))       '７）高齢者虐待防止法F 1 2
                    JISYFDW(92, OUTCNT) = If(Jdr.Item("tb1_J234507") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J234507"))).ToString("000000000000"))       '委託者数（再掲）F 1 2

                    ' The J2491 text from the inner lookup gets the same 13-character encoding;
                    ' the "0" default gives "0000000000000".
                    JISYFDW(93, OUTCNT) = If(OUTJ2491 >= 0, "0" & Math.Abs(Decimal.Parse(OUTJ2491)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OUTJ2491)).ToString("000000000000"))       '（注）再掲の委託者数はいずれかに重複計上I 1 1 2

                    ' Fields 94 to 97 carry the four living-environment facility counts, in the
                    ' same signed 13-character form.
                    JISYFDW(94, OUTCNT) = If(Jdr.Item("tb1_J2501") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2501"))).ToString("000000000000"))       '生活環境改善施設数計F 1 2
                    JISYFDW(95, OUTCNT) = If(Jdr.Item("tb1_J2505") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2505"))).ToString("000000000000"))       '隔離施設F 1 2
                    JISYFDW(96, OUTCNT) = If(Jdr.Item("tb1_J2511") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2511"))).ToString("000000000000"))       '更生施設F 1 2
                    JISYFDW(97, OUTCNT) = If(Jdr.Item("tb1_J2515") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2515"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr.Item("tb1_J2515"))).ToString("000000000000"))       '宿所提供施設F 1 2

                End While

            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed so
            ' callers can tell which export step failed.
            Throw New Exception("DJOY0601213 " + ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finishes or throws.
            If Jdr2 IsNot Nothing Then Jdr2.Dispose()
            If Not Jdr Is Nothing Then
                Jdr.Dispose()
            End If
        End Try
        '***ファイル取得
        DJOY0601213 = True
        ' The result is True whenever execution gets this far, including when no rows matched.
        Exit Function
    End Function

    ''' <summary>
    ''' Checks that value is a whole number before it is concatenated unquoted into SQL, and returns
    ''' the caller's text unchanged.
    ''' </summary>
    Private Shared Function SqlNumber2(value As String) As String
        ' The parsed Long is discarded; only the exception matters: empty, non-numeric or
        ' out-of-range text throws. Leading or trailing whitespace and a leading sign are
        ' accepted, and "013" passes but is returned as "013".
        Long.Parse(value, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture)
        Return value
    End Function

End Class
