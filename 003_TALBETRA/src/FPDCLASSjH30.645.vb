' Exports per-insurer health-checkup figures into the class's output table JISYFDW, one row for
' each matching insurer and year. The function first reads the DIV=35 rows of JISY08F31D that pass
' the prefecture, insurer-master and report-master filters. For each such row it runs two more
' lookups with the same NENDO, TCD and HCD: the DIV=36 row of JISY08F31D and the row of
' JISY08F32D. All values are then turned into fixed-width text fields and stored at fixed column
' positions of JISYFDW, while the class field OUTCNT counts the rows. This function never resets
' either of them, so each call appends rows after any already present.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System
Imports System.IO.Compression
Imports Microsoft.VisualBasic.DateAndTime

Partial Public Class FPDCLASSjH30

    '人間ドック2004
    '----------------------------
    '機能      : 特定健診-決算ｼｽﾃﾑへの出力関数 (04_特定健診以外_人間ドック)
    '
    '返り値　　: TRUE-取出成功,FALSE-取出失敗
    '
    '引数      : g開始年度       - (INP) 開始年月日 YYYY/MM/DD
    '          : g終了年度       - (INP) 終了年月日 YYYY/MM/DD
    '----------------------------
    Public Function DJOY07034F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SqlstrJU As String = ""
        Dim SqlstrJY As String = ""
        ' readerJU stays open for the whole insurer loop, while readerJY is reused for both detail
        ' queries of every insurer; each earlier readerJY is disposed before it is replaced, and
        ' the Finally block disposes whatever is left.
        Dim readerJU As System.Data.Odbc.OdbcDataReader = Nothing
        Dim readerJY As System.Data.Odbc.OdbcDataReader = Nothing

        SqlstrJU = ""
        ' J0001 through J0019 feed output fields 47 and 77-84, and NENDO, TCD and HCD also serve
        ' as the key for the two detail lookups of each row.
        SqlstrJU = "Select "
        SqlstrJU = SqlstrJU & " tb1.NENDO As tb1_NENDO"             '実施年度
        SqlstrJU = SqlstrJU & ", tb1.TCD As tb1_TCD"                '都道府県番号
        SqlstrJU = SqlstrJU & ", tb1.HCD As tb1_HCD"                '保険者番号
        SqlstrJU = SqlstrJU & ", tb1.J0001 As tb1_J0001"            '被保険者=特健対象者数
        SqlstrJU = SqlstrJU & ", tb1.J0011 As tb1_J0011"            'ア特定健診=特健受診者数
        SqlstrJU = SqlstrJU & ", tb1.J0012 As tb1_J0012"            'ウ利用券等=除外者数
        SqlstrJU = SqlstrJU & ", tb1.J0013 As tb1_J0013"            'エ無料クーポン等=不要
        SqlstrJU = SqlstrJU & ", tb1.J0014 As tb1_J0014"            'オ人間ドック=特定健診実施件数
        SqlstrJU = SqlstrJU & ", tb1.J0015 As tb1_J0015"            'カ企業=不要
        SqlstrJU = SqlstrJU & ", tb1.J0017 As tb1_J0017"            '総     額
        SqlstrJU = SqlstrJU & ", tb1.J0018 As tb1_J0018"            'イ特定健診=特定健診実施件数
        SqlstrJU = SqlstrJU & ", tb1.J0019 As tb1_J0019"            'カ企業=特定健診実施保険者
        SqlstrJU = SqlstrJU & ", tb1.NENDO  As tb1_NENDO "          '実施年度
        SqlstrJU = SqlstrJU & ", tb1.TCD  As tb1_TCD "              '都道府県番号
        SqlstrJU = SqlstrJU & ", tb1.HCD  As tb1_HCD "              '保険者番号
        SqlstrJU = SqlstrJU & " from JISY08F31D As tb1 "

        ' An empty insurer number selects every qualifying insurer of the prefecture; otherwise
        ' only that insurer is selected. Apart from the HCD condition, both branches add the same
        ' conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year strings are embedded as quoted literals with every single quote doubled, so
            ' a quote inside the value stays part of the literal.
            SqlstrJU = SqlstrJU & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' Val keeps only the leading number, so "05" becomes 5 and an empty or non-numeric
            ' code becomes 0, and TCD is compared as a number.
            SqlstrJU = SqlstrJU & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            'DIV=35は2010年度分
            SqlstrJU = SqlstrJU & "  and   tb1.DIV=35"
            ' The insurer must exist in 保険者マスタ under the same prefecture and must have J_FPD=1 in
            ' 報告マスタ; an insurer with no 報告マスタ row yields NULL in that comparison and is left out.
            SqlstrJU = SqlstrJU & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD"
            SqlstrJU = SqlstrJU & " and TCD=tb1.TCD)"
            SqlstrJU = SqlstrJU & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD"
            SqlstrJU = SqlstrJU & "   and   HCD=tb1.HCD)=1"
            ' Insurer numbers 901 through 914 are excluded by listing each one.
            SqlstrJU = SqlstrJU & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SqlstrJU = SqlstrJU & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            SqlstrJU = SqlstrJU & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            ' The insurer number is also passed through Val, so "007" is compared as 7.
            SqlstrJU = SqlstrJU & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString()
            'DIV=35は2010年度分
            SqlstrJU = SqlstrJU & "   and   tb1.DIV=35"
            SqlstrJU = SqlstrJU & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD"
            SqlstrJU = SqlstrJU & " and TCD=tb1.TCD)"

            SqlstrJU = SqlstrJU & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD"
            SqlstrJU = SqlstrJU & "   and   HCD=tb1.HCD)=1"
            SqlstrJU = SqlstrJU & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' False is only the value while running. Any failure inside the Try is rethrown, so a
        ' caller sees either True or an exception.
        DJOY07034F08 = False

        Try
            Dim JUF04 As Object
            ' ExecuteSql2 returns an Object. Assigning it to readerJU is a run-time conversion
            ' allowed by Option Strict Off, and it fails unless the object is an OdbcDataReader.
            JUF04 = dbj.ExecuteSql2(SqlstrJU)
            readerJU = JUF04
            ' With no matching insurer the loop is skipped, nothing is written to JISYFDW, and the
            ' function still returns True.
            If readerJU.HasRows Then
                Do While readerJU.Read
                    ' The arrays are created fresh for each insurer, so a missing detail row
                    ' leaves the start value ("0" for an amount) rather than the previous
                    ' insurer's values.
                    Dim HYF05() As String
                    ' Slots 0 and 6 (J0001 and the total J0017) get no start value here and are
                    ' filled only from the DIV=36 row.
                    ReDim HYF05(9)
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        HYF05(k) = "0"
                    Next
                    Dim TOKF05() As String
                    ReDim TOKF05(7)
                    ' All seven used TOKF05 slots start as "0", so a missing JISY08F32D row writes
                    ' zeros into fields 93-99.
                    For k As Integer = 0 To 6
                        TOKF05(k) = "0"
                    Next

                    ' NENDO is read as a Date and rewritten as yyyy/MM/dd, so the detail queries
                    ' compare it as a literal such as '2010/04/01'.
                    Dim nendo As Date = readerJU.Item("tb1_NENDO")
                    '特定健診年間状況
                    SqlstrJY = ""
                    SqlstrJY = SqlstrJY & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"         '被保険者,ア特定健診,ウ利用券等,エ無料クーポン等,オ人間ドック,カ企業,イ特定健診
                    SqlstrJY = SqlstrJY & " FROM JISY08F31D As t1"
                    ' TCD and HCD are concatenated unquoted from the main row, so they are
                    ' compared as numbers.
                    SqlstrJY = SqlstrJY & " WHERE  t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & readerJU.Item("tb1_TCD") & " AND t1.HCD=" & readerJU.Item("tb1_HCD")
                    ' DIV=1+35 evaluates to 36 in SQL.
                    SqlstrJY = SqlstrJY & " AND t1.DIV=1+35"   '人間ドック
                    'ＳＱＬ文生成
                    If readerJY IsNot Nothing Then readerJY.Dispose()
                    JUF04 = dbj.ExecuteSql2(SqlstrJY)
                    readerJY = JUF04
                    ' Only the first matching row is read and any further rows are ignored; a null
                    ' column keeps its start value.
                    If readerJY.HasRows AndAlso readerJY.Read() Then
                        ' The DIV=36 columns J0001, J0011-J0015, J0017, J0018 and J0019 go to
                        ' slots 0 through 8 in that order, the same order as the main-row fields
                        ' 47 and 77-84, and they feed fields 48 and 85-92.
                        If Not (IsDBNull(readerJY.Item("t1_J0001"))) Then
                            HYF05(0) = CStr(readerJY.Item("t1_J0001"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J0011"))) Then
                            HYF05(1) = CStr(readerJY.Item("t1_J0011"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J0012"))) Then
                            HYF05(2) = CStr(readerJY.Item("t1_J0012"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J0013"))) Then
                            HYF05(3) = CStr(readerJY.Item("t1_J0013"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J0014"))) Then
                            HYF05(4) = CStr(readerJY.Item("t1_J0014"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J0015"))) Then
                            HYF05(5) = CStr(readerJY.Item("t1_J0015"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J0017"))) Then
                            HYF05(6) = CStr(readerJY.Item("t1_J0017"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J0018"))) Then
                            HYF05(7) = CStr(readerJY.Item("t1_J0018"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J0019"))) Then
                            HYF05(8) = CStr(readerJY.Item("t1_J0019"))
                        End If
                    End If
                    '特定健診受診率
                    SqlstrJY = ""
                    SqlstrJY = SqlstrJY & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"         '被保険者数_40-64歳,被保険者数_65-74歳,被保険者数_合計,特定健診受診者数,利用券等による受診者数,特定保健指導実施者数,特定保健指導_積極
                    ' JISY08F32D is read without a DIV condition, so the first row for that year,
                    ' prefecture and insurer is used.
                    SqlstrJY = SqlstrJY & " FROM JISY08F32D As t1"
                    SqlstrJY = SqlstrJY & " WHERE  t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & readerJU.Item("tb1_TCD") & " AND t1.HCD=" & readerJU.Item("tb1_HCD")
                    'ＳＱＬ文生成
                    If readerJY IsNot Nothing Then readerJY.Dispose()
                    JUF04 = dbj.ExecuteSql2(SqlstrJY)
                    readerJY = JUF04
                    If readerJY.HasRows AndAlso readerJY.Read() Then
                        ' J4501 through J4505, J4508 and J4509 fill TOKF05 slots 0 through 6 in
                        ' order.
                        If Not (IsDBNull(readerJY.Item("t1_J4501"))) Then
                            TOKF05(0) = CStr(readerJY.Item("t1_J4501"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J4502"))) Then
                            TOKF05(1) = CStr(readerJY.Item("t1_J4502"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J4503"))) Then
                            TOKF05(2) = CStr(readerJY.Item("t1_J4503"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J4504"))) Then
                            TOKF05(3) = CStr(readerJY.Item("t1_J4504"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J4505"))) Then
                            TOKF05(4) = CStr(readerJY.Item("t1_J4505"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J4508"))) Then
                            TOKF05(5) = CStr(readerJY.Item("t1_J4508"))
                        End If
                        If Not (IsDBNull(readerJY.Item("t1_J4509"))) Then
                            TOKF05(6) = CStr(readerJY.Item("t1_J4509"))
                        End If
                    End If
                    ' 出力--------------------------------------------------------------------------------

                    OUTCNT = OUTCNT + 1        'CSVの行数をカウントしてレコード数とする
                    ' ReDim Preserve can grow only the last dimension, so fields use the first
                    ' subscript, fixed at 0-200, and rows use the second. OUTCNT is incremented
                    ' first, so each new row lands at the new upper bound, and the array is
                    ' reallocated once per insurer.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is parsed again from the reader value and only the two-digit year is
                    ' kept, so 2010/04/01 gives "10".
                    JISYFDW(0, OUTCNT) = System.DateTime.Parse(readerJU.Item("tb1_NENDO")).ToString("yy")              '01.YY     ﾃﾞｰﾀ年度	2(1) YY="20"
                    ' Format "00" pads the prefecture to two digits, so 5 gives "05"; the next
                    ' line pads HCD to three digits, so 7 gives "007".
                    JISYFDW(1, OUTCNT) = Val(readerJU.Item("tb1_TCD")).ToString("00")				                    '02.AA     都道府県番号 AA=01-香川
                    JISYFDW(2, OUTCNT) = Val(readerJU.Item("tb1_HCD")).ToString("000")				                    '03.BBB    保険者番号	3(3)
                    JISYFDW(3, OUTCNT) = "08"					                                                        '04.データ識別	 2
                    ' The creation date is the day of the run as yyMMdd, so the same data exported
                    ' on different days differs in this field.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    '                                                                                                                               10.作成年月日 6 
                    JISYFDW(5, OUTCNT) = Val(Me.Refer2("保険者マスタ", "DIV", "HCD=" & readerJU.Item("tb1_HCD") & " and TCD=" & readerJU.Item("tb1_TCD"))).ToString("0")		                    '06.保険者DIV	1
                    ' Field 6 is filler made of 84 spaces.
                    JISYFDW(6, OUTCNT) = (New String(Chr(&H20), 84))

                    ' The count is left-aligned and padded with spaces up to 10 as measured by
                    ' LenB; a value whose LenB is 10 or more is written unchanged, so the field
                    ' can be longer.
                    JISYFDW(47, OUTCNT) = If(LenB(readerJU.Item("tb1_J0001")) < 10, readerJU.Item("tb1_J0001") & (New String(Chr(&H20), 10 - LenB(readerJU.Item("tb1_J0001")))), readerJU.Item("tb1_J0001"))           '48.特定健診対象者数 10

                    ' Each amount becomes a sign character, "0" for zero or more and "-" for
                    ' negative, followed by the absolute value in at least 12 digits. For example,
                    ' 345 gives "0000000000345" and -12 gives "-000000000012", and a value of more
                    ' than 12 digits is written in full. The comparison with 0 is late-bound under
                    ' Option Strict Off, and unlike the detail values these main-row columns are
                    ' not checked for null.
                    JISYFDW(77, OUTCNT) = If(readerJU.Item("tb1_J0011") >= 0, "0" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0011"))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0011"))).ToString("000000000000")))           '2.ア特定健診=特健受診者数	12
                    JISYFDW(78, OUTCNT) = If(readerJU.Item("tb1_J0012") >= 0, "0" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0012"))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0012"))).ToString("000000000000")))           '2.ウ利用券等=除外者数	12

                    JISYFDW(79, OUTCNT) = If(readerJU.Item("tb1_J0013") >= 0, "0" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0013"))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0013"))).ToString("000000000000")))           '2.エ無料クーポン等=不要	12
                    JISYFDW(80, OUTCNT) = If(readerJU.Item("tb1_J0014") >= 0, "0" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0014"))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0014"))).ToString("000000000000")))           '2.オ人間ドック=特定健診実施件数	12
                    JISYFDW(81, OUTCNT) = If(readerJU.Item("tb1_J0015") >= 0, "0" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0015"))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0015"))).ToString("000000000000")))           '2.カ企業=不要	12
                    ' The total is multiplied by 100000 before formatting, so 1.5 gives 150000,
                    ' written as "0000000150000".
                    JISYFDW(82, OUTCNT) = If(readerJU.Item("tb1_J0017") >= 0, "0" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0017") * 100000)).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0017") * 100000)).ToString("000000000000")))           '2.総額         12 
                    JISYFDW(83, OUTCNT) = If(readerJU.Item("tb1_J0018") >= 0, "0" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0018"))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0018"))).ToString("000000000000")))           '2.イ特定健診=特定健診実施件数	12 
                    JISYFDW(84, OUTCNT) = If(readerJU.Item("tb1_J0019") >= 0, "0" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0019"))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(readerJU.Item("tb1_J0019"))).ToString("000000000000")))           '2.カ企業=特定健診実施保険者	12

                    ' The DIV=36 target count gets the same space padding to 10 as field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(HYF05(0)) < 10, HYF05(0) & (New String(Chr(&H20), 10 - LenB(HYF05(0)))), HYF05(0))           '48.特定健診対象者数 10
                    ' HYF05 amount entries stay "0" when the DIV=36 row is missing or the column
                    ' is null, and are written as zero.
                    JISYFDW(85, OUTCNT) = If(HYF05(1) >= 0, "0" & (System.Math.Abs(Decimal.Parse(HYF05(1))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(HYF05(1))).ToString("000000000000")))           '49.(1)の受診者数 12
                    JISYFDW(86, OUTCNT) = If(HYF05(2) >= 0, "0" & (System.Math.Abs(Decimal.Parse(HYF05(2))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(HYF05(2))).ToString("000000000000")))           '50.(2)の受診者数 12
                    JISYFDW(87, OUTCNT) = If(HYF05(3) >= 0, "0" & (System.Math.Abs(Decimal.Parse(HYF05(3))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(HYF05(3))).ToString("000000000000")))           '51.(3)の受診者数 12
                    JISYFDW(88, OUTCNT) = If(HYF05(4) >= 0, "0" & (System.Math.Abs(Decimal.Parse(HYF05(4))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(HYF05(4))).ToString("000000000000")))           '52.(4)の受診者数 12
                    JISYFDW(89, OUTCNT) = If(HYF05(5) >= 0, "0" & (System.Math.Abs(Decimal.Parse(HYF05(5))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(HYF05(5))).ToString("000000000000")))           '53.(5)の受診者数 12
                    ' The DIV=36 total is scaled by 100000 in the same way as field 82.
                    JISYFDW(90, OUTCNT) = If(HYF05(6) >= 0, "0" & (System.Math.Abs(Decimal.Parse(HYF05(6) * 100000)).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(HYF05(6) * 100000)).ToString("000000000000")))           '54.内　総額 12
                    JISYFDW(91, OUTCNT) = If(HYF05(7) >= 0, "0" & (System.Math.Abs(Decimal.Parse(HYF05(7))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(HYF05(7))).ToString("000000000000")))           '55.内　被扶養者実施数 12
                    JISYFDW(92, OUTCNT) = If(HYF05(8) >= 0, "0" & (System.Math.Abs(Decimal.Parse(HYF05(8))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(HYF05(8))).ToString("000000000000")))           '56.内  保険者(組合)の実施数
                    ' TOKF05 slots 0 through 6 go to fields 93-99 in the same signed 13-character
                    ' format; a slot left at "0" is written as "0000000000000".
                    JISYFDW(93, OUTCNT) = If(TOKF05(0) >= 0, "0" & (System.Math.Abs(Decimal.Parse(TOKF05(0))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(TOKF05(0))).ToString("000000000000")))           '57.40-64 12
                    JISYFDW(94, OUTCNT) = If(TOKF05(1) >= 0, "0" & (System.Math.Abs(Decimal.Parse(TOKF05(1))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(TOKF05(1))).ToString("000000000000")))           '58.65-74 12
                    JISYFDW(95, OUTCNT) = If(TOKF05(2) >= 0, "0" & (System.Math.Abs(Decimal.Parse(TOKF05(2))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(TOKF05(2))).ToString("000000000000")))           '59.内%＿受診者数 12 
                    JISYFDW(96, OUTCNT) = If(TOKF05(3) >= 0, "0" & (System.Math.Abs(Decimal.Parse(TOKF05(3))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(TOKF05(3))).ToString("000000000000")))           '60.総・・・
                    JISYFDW(97, OUTCNT) = If(TOKF05(4) >= 0, "0" & (System.Math.Abs(Decimal.Parse(TOKF05(4))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(TOKF05(4))).ToString("000000000000")))           '61.内　             12
                    JISYFDW(98, OUTCNT) = If(TOKF05(5) >= 0, "0" & (System.Math.Abs(Decimal.Parse(TOKF05(5))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(TOKF05(5))).ToString("000000000000")))           '62.内　対象者数     12
                    JISYFDW(99, OUTCNT) = If(TOKF05(6) >= 0, "0" & (System.Math.Abs(Decimal.Parse(TOKF05(6))).ToString("000000000000")), "-" & (System.Math.Abs(Decimal.Parse(TOKF05(6))).ToString("000000000000")))           '63.                 12

                Loop
            End If

        Catch ex As Exception
            ' The exception is rethrown with the method name in front and the original kept as
            ' InnerException. Rows already added to JISYFDW and the raised OUTCNT are not undone.
            Throw New Exception("DJOY07034F08 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure alike; readerJY is still Nothing when no insurer
            ' matched, which the check allows for.
            If readerJY IsNot Nothing Then readerJY.Dispose()

            If Not (readerJU) Is Nothing Then
                readerJU.Dispose()
            End If
        End Try
        ' This line is reached only when no exception escaped, so True means every selected
        ' insurer was written to JISYFDW.
        DJOY07034F08 = True

    End Function

End Class
