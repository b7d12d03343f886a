' Reads rows from JISY07012 for a year range, one prefecture, one DIV value and, optionally, one
' insurer. Each returned row is appended as a fixed-field record to the shared two-dimensional
' array JISYFDW, and OUTCNT counts the records. Rows are returned only for insurers that are
' present in 保険者マスタ for the same prefecture, have J_FPD = 1 in 報告マスタ, and are outside numbers 901
' to 914. Each record holds header fields in slots 0 to 6 and signed 13-character amounts in slots
' 77 to 97. Prefecture and insurer numbers pass through 数字列 before they are placed unquoted in the
' SQL text, and the method also depends on the class members dbj and Refer2.
Option Explicit On
Imports System.Web
Imports System.data.Odbc
Imports System.Net.Mail
Partial Public Class FPDCLASSjH30
    '
    '
    ' --！！！！共通作成コード！！！！！----------
    Public Function DJOY06011107(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal gDIV As Integer) As Boolean
        ' Declared outside the Try and set to Nothing so the Finally block can tell whether a
        ' reader was ever opened.
        Dim R As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' The SQL text is built by concatenation in three parts: the column list, the table, and
        ' then a WHERE clause chosen by whether an insurer number was given.
        SQLSTR = "Select "
        '取得フィールド名称（列挙)
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"                             '年度
        ' Every column gets a tb1_ alias because the read loop fetches values by these alias
        ' names, so renaming one here means changing the matching R! lookup too. TCD and HCD are
        ' later padded through Val, so a TCD of 1 becomes "01" and an HCD of 13 becomes "013".
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"                                '都道府県番号
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"                                '保険者番号
        ' The 21 amount columns from here to J3515 fill record slots 77 to 97 in the order they
        ' are listed. Each becomes a sign character followed by 12 zero-padded digits of the
        ' absolute value, so 1234 gives "0000000001234" and -56 gives "-000000000056".
        SQLSTR = SQLSTR & ", tb1.J3321 As tb1_J3321"                            '保険給付費（月途中利用者分（介護予防通所介護))(短期)
        SQLSTR = SQLSTR & ", tb1.J3331 As tb1_J3331"                            '国保連への請求額（月途中利用者分（介護予防通所介護))(短期)
        ' The seven per-person pairs use suffixes 01 to 07. J3341nn is the benefit and J3345nn the
        ' claim for person nn, and they land in slots 77+2n and 78+2n, so person 3 fills slots 83
        ' and 84.
        SQLSTR = SQLSTR & ", tb1.J334101 As tb1_J334101"                        '保険給付費（月途中利用者分（介護予防通所介護))(一人目)
        SQLSTR = SQLSTR & ", tb1.J334501 As tb1_J334501"                        '国保連への請求額（月途中利用者分（介護予防通所介護))(一人目)
        SQLSTR = SQLSTR & ", tb1.J334102 As tb1_J334102"                        '保険給付費（月途中利用者分（介護予防通所介護))(二人目)
        SQLSTR = SQLSTR & ", tb1.J334502 As tb1_J334502"                        '国保連への請求額（月途中利用者分（介護予防通所介護))(二人目)
        SQLSTR = SQLSTR & ", tb1.J334103 As tb1_J334103"                        '保険給付費（月途中利用者分（介護予防通所介護))(三人目)
        SQLSTR = SQLSTR & ", tb1.J334503 As tb1_J334503"                        '国保連への請求額（月途中利用者分（介護予防通所介護))(三人目)
        SQLSTR = SQLSTR & ", tb1.J334104 As tb1_J334104"                        '保険給付費（月途中利用者分（介護予防通所介護))(四人目)
        SQLSTR = SQLSTR & ", tb1.J334504 As tb1_J334504"                        '国保連への請求額（月途中利用者分（介護予防通所介護))(四人目)
        SQLSTR = SQLSTR & ", tb1.J334105 As tb1_J334105"                        '保険給付費（月途中利用者分（介護予防通所介護))(五人目)
        SQLSTR = SQLSTR & ", tb1.J334505 As tb1_J334505"                        '国保連への請求額（月途中利用者分（介護予防通所介護))(五人目)
        SQLSTR = SQLSTR & ", tb1.J334106 As tb1_J334106"                        '保険給付費（月途中利用者分（介護予防通所介護))(六人目)
        SQLSTR = SQLSTR & ", tb1.J334506 As tb1_J334506"                        '国保連への請求額（月途中利用者分（介護予防通所介護))(六人目)
        SQLSTR = SQLSTR & ", tb1.J334107 As tb1_J334107"                        '保険給付費（月途中利用者分（介護予防通所介護))(七人目)
        SQLSTR = SQLSTR & ", tb1.J334507 As tb1_J334507"                        '国保連への請求額（月途中利用者分（介護予防通所介護))(七人目)
        ' The last five columns take slots 93 to 97 in list order, so J3515, listed last, goes to
        ' slot 97.
        SQLSTR = SQLSTR & ", tb1.J3491 As tb1_J3491"                            '保険給付費(特定・特例分）（月途中利用者分（介護予防通所介護))
        SQLSTR = SQLSTR & ", tb1.J3501 As tb1_J3501"                            '保険給付費(合計）（月途中利用者分（介護予防通所介護))
        SQLSTR = SQLSTR & ", tb1.J3505 As tb1_J3505"                            '国保連への請求額(特定・特例分）（月途中利用者分（介護予防通所介護))
        SQLSTR = SQLSTR & ", tb1.J3511 As tb1_J3511"                            '国保連への請求額(合計）（月途中利用者分（介護予防通所介護))
        SQLSTR = SQLSTR & ", tb1.J3515 As tb1_J3515"                            '保険給付費(再請求分）（月途中利用者分（介護予防通所介護))
        '
        SQLSTR = SQLSTR & " from JISY07012 As tb1 "
        ' The two branches differ only in the extra insurer filter. An empty insurer number
        ' selects every eligible insurer in the prefecture.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years are quoted with single quotes doubled, and the prefecture number goes in
            ' unquoted, which is why it must pass 数字列 first. gDIV is an Integer, so it needs
            ' neither.
            SQLSTR = SQLSTR & " where " _
                   & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & 数字列(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
            ' A row is kept only if the insurer exists in 保険者マスタ for the same prefecture and its
            ' 報告マスタ J_FPD equals 1. Insurer numbers 901 through 914 are always excluded.
            SQLSTR = SQLSTR & " and " _
                   & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                   & " and " _
                   & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                   & "   and " _
                   & "  tb1.DIV=" & gDIV
        Else
            ' This branch repeats the year and prefecture conditions of the branch above, so a
            ' change to either prefix must be made in both.
            SQLSTR = SQLSTR & " where " _
                   & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & 数字列(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
            ' The insurer number is also unquoted, so 数字列 must reject anything but digits.
            SQLSTR = SQLSTR & "   and " _
                   & "  tb1.HCD=" & 数字列(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & ""
            ' This eligibility filter is a copy of the one in the empty-insurer branch and must
            ' stay identical to it. If the requested insurer fails it, the query returns no rows
            ' and nothing is appended.
            SQLSTR = SQLSTR & " and " _
                   & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                   & " and " _
                   & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                   & "   and " _
                   & "  tb1.DIV=" & gDIV
        End If
        ' Every path that completes reaches SUB_EXIT and returns True, including a query with no
        ' rows. Failures leave through the rethrow in the Catch, so callers see exceptions rather
        ' than False.
        DJOY06011107 = False
        Try
            ' The reader comes back from dbj and belongs to this method until the Finally block
            ' disposes it.
            R = dbj.ExecuteSql2(SQLSTR)
            ' With no matching rows the loop is skipped, JISYFDW and OUTCNT stay unchanged, and
            ' the method still returns True.
            If R.HasRows Then
                ' Each row becomes one record at second index OUTCNT after the increment. When
                ' OUTCNT starts at 0, the first record lands at index 1 and index 0 is left empty.
                Do While R.Read = True
                    ' NENDO must convert to a date here, and it is parsed again for slot 0, which
                    ' keeps only its two-digit year; a value that does not convert throws and is
                    ' wrapped by the Catch. Slot 3 is fixed at "07", slot 4 is today's date as
                    ' yyMMdd, and slot 6 is 84 spaces. Slot 5 is the insurer's DIV from 保険者マスタ,
                    ' read through Refer2 and formatted as one digit, with an empty or non-numeric
                    ' result giving "0".
                    Dim DT = CDate(R!tb1_NENDO)
                    ' OUTCNT is not reset here, so repeated calls keep appending after earlier
                    ' rows.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only grow the last dimension. The 200 must stay the same
                    ' as any earlier sizing or the call throws.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '年度
                    JISYFDW(0, OUTCNT) = DateTime.Parse(R!tb1_NENDO).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(R!tb1_TCD).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(R!tb1_HCD).ToString("000")
                    'ＦＤ番号
                    JISYFDW(3, OUTCNT) = "07"
                    '作成年月日
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV",
                                                   "HCD=" & R!tb1_HCD & " and TCD=" & R!tb1_TCD)).ToString("0")
                    'フィラー
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    '保険給付費（月途中利用者分（介護予防通所介護))(短期)77
                    JISYFDW(77, OUTCNT) = If(R!tb1_J3321 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J3321)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J3321)).ToString("000000000000"))
                    '国保連への請求額（月途中利用者分（介護予防通所介護))(短期)78
                    JISYFDW(78, OUTCNT) = If(R!tb1_J3331 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J3331)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J3331)).ToString("000000000000"))
                    '保険給付費（月途中利用者分（介護予防通所介護))(一人目)79
                    JISYFDW(79, OUTCNT) = If(R!tb1_J334101 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334101)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334101)).ToString("000000000000"))
                    '国保連への請求額（月途中利用者分（介護予防通所介護))(一人目)80
                    JISYFDW(80, OUTCNT) = If(R!tb1_J334501 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334501)).ToString("000000000000"))
                    '保険給付費（月途中利用者分（介護予防通所介護))(二人目)81
                    JISYFDW(81, OUTCNT) = If(R!tb1_J334102 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334102)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334102)).ToString("000000000000"))
                    '国保連への請求額（月途中利用者分（介護予防通所介護))(二人目)82
                    JISYFDW(82, OUTCNT) = If(R!tb1_J334502 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334502)).ToString("000000000000"))
                    '保険給付費（月途中利用者分（介護予防通所介護))(三人目)83
                    JISYFDW(83, OUTCNT) = If(R!tb1_J334103 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334103)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334103)).ToString("000000000000"))
                    '国保連への請求額（月途中利用者分（介護予防通所介護))(三人目)84
                    JISYFDW(84, OUTCNT) = If(R!tb1_J334503 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334503)).ToString("000000000000"))
                    '保険給付費（月途中利用者分（介護予防通所介護))(四人目)85
                    JISYFDW(85, OUTCNT) = If(R!tb1_J334104 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334104)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334104)).ToString("000000000000"))
                    '国保連への請求額（月途中利用者分（介護予防通所介護))(四人目)86
                    JISYFDW(86, OUTCNT) = If(R!tb1_J334504 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334504)).ToString("000000000000"))
                    '保険給付費（月途中利用者分（介護予防通所介護))(五人目)87
                    JISYFDW(87, OUTCNT) = If(R!tb1_J334105 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334105)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334105)).ToString("000000000000"))
                    '国保連への請求額（月途中利用者分（介護予防通所介護))(五人目)88
                    JISYFDW(88, OUTCNT) = If(R!tb1_J334505 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334505)).ToString("000000000000"))
                    '保険給付費（月途中利用者分（介護予防通所介護))(六人目)89
                    JISYFDW(89, OUTCNT) = If(R!tb1_J334106 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334106)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334106)).ToString("000000000000"))
                    '国保連への請求額（月途中利用者分（介護予防通所介護))(六人目)90
                    JISYFDW(90, OUTCNT) = If(R!tb1_J334506 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334506)).ToString("000000000000"))
                    '保険給付費（月途中利用者分（介護予防通所介護))(七人目)91
                    JISYFDW(91, OUTCNT) = If(R!tb1_J334107 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334107)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334107)).ToString("000000000000"))
                    '国保連への請求額（月途中利用者分（介護予防通所介護))(七人目)92
                    JISYFDW(92, OUTCNT) = If(R!tb1_J334507 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J334507)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J334507)).ToString("000000000000"))
                    '保険給付費(特定・特例分）（月途中利用者分（介護予防通所介護))93
                    JISYFDW(93, OUTCNT) = If(R!tb1_J3491 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J3491)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J3491)).ToString("000000000000"))
                    '保険給付費(合計）（月途中利用者分（介護予防通所介護))94
                    JISYFDW(94, OUTCNT) = If(R!tb1_J3501 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J3501)).ToString("000000000000"))
                    '国保連への請求額(特定・特例分）（月途中利用者分（介護予防通所介護))95
                    JISYFDW(95, OUTCNT) = If(R!tb1_J3505 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J3505)).ToString("000000000000"))
                    '国保連への請求額(合計）（月途中利用者分（介護予防通所介護))96
                    JISYFDW(96, OUTCNT) = If(R!tb1_J3511 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J3511)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J3511)).ToString("000000000000"))
                    '保険給付費(再請求分）（月途中利用者分（介護予防通所介護))97
                    JISYFDW(97, OUTCNT) = If(R!tb1_J3515 >= 0, "0" & Math.Abs(Decimal.Parse(R!tb1_J3515)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R!tb1_J3515)).ToString("000000000000"))
                Loop
            End If
            ' The Finally block still disposes the reader before the jump to SUB_EXIT.
            GoTo SUB_EXIT
        Catch ex As Exception
            ' The inner exception is kept, so the original cause and stack remain available.
            Throw New Exception("DJOY06011107 " & ex.Message, ex)
        Finally
            ' R is still Nothing when ExecuteSql2 threw before returning, so this check keeps
            ' Finally from raising its own NullReferenceException over the wrapped error.
            If R IsNot Nothing Then
                R.Dispose()
            End If
        End Try
' This label is reached only from the GoTo inside the Try, after Finally has disposed the reader.
SUB_EXIT:
        DJOY06011107 = True
        Exit Function
    End Function
    '
    Private Shared Function 数字列(ByVal value As String) As String
        ' A Nothing value is treated as empty, and surrounding spaces are dropped before checking.
        Dim v As String = If(value, "").Trim()
        ' An empty value is rejected because it would leave the SQL comparison with no operand.
        If v.Length = 0 Then
            ' The message carries the trimmed value so the caller can see which input failed.
            Throw New ArgumentException("数字以外の値です: " & v)
        End If
        ' Each character is checked separately, so a value such as "12a" fails on its third
        ' character.
        For Each c As Char In v
            ' Only ASCII 0 to 9 pass. Signs, decimal points and full-width digits throw.
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("数字以外の値です: " & v)
            End If
        Next
        ' The trimmed digits are returned unchanged, leading zeros included, so " 013 " becomes
        ' "013" and goes into the SQL as tb1.TCD=013 or tb1.HCD=013.
        Return v
    End Function
End Class
