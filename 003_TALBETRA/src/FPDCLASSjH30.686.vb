' Exports rows of table JISY093 for a range of years and one prefecture, and optionally one
' insurer, into a fixed-width text file at gPATH in Shift_JIS. For each source row it writes three
' records of types 01, 02 and 03, each ending in CRLF and each 1024 characters long when every
' field fits its width. DJOY07043 builds the SQL and reads the rows through dbj.ExecuteSql2. It
' fills in each record key from lookups in 保険者マスタ and the year's class-09 rate from 基礎率, using
' Refer and Refer2. Every number becomes a 13-character field: "0" or "-", then twelve zero-padded
' digits. The shared counters OUTCNT and JISCNT carry the outcome, and a run that writes no row
' deletes the output file.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '機能:      適用009移動基礎率外ファイル(JISY093)より、 国保連データ(ファイル) を取り出す
    '
    '返り値:    True=正常終了、False=エラー終了
    '
    '機能説明:
    '
    '引数:      	g開始年度    ：開始年度
    '			g終了年度    ：終了年度
    '			gPATH      ：出力パス
    '			gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ	：処理対象の都道府県番号　
    '           gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ      : 処理対象の保険者番号
    '
    '備考:      
    '
    Public Function DJOY07043(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader is declared outside the Try so the Finally block can dispose it, whether the
        ' loop ends normally or by an exception.
        Dim RS As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        ' Holds all three records for one source row, joined by CRLF, so each row reaches the file
        ' in a single Write.
        Dim stOUTrec As String = ""
        ' This is a String under Option Strict Off, and it holds the year's rate already
        ' multiplied by 100000000. Field 277 compares it numerically and parses it back to
        ' Decimal.
        Dim w基礎率 As String

        ' Every column gets an alias with the tb1_ prefix, and the read loop fetches values by
        ' those alias names. Renaming an alias here means changing every RS("...") lookup below
        ' that uses it.
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO as tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD as tb1_TCD"
        SQLtxt = SQLtxt & ",tb1.HCD as tb1_HCD"
        SQLtxt = SQLtxt & ",tb1.NENDO  as tb1_NENDO "
        ' Columns J0011 through J0062 are the 42 value fields of record 01. They are read in this
        ' same order after the rate field.
        SQLtxt = SQLtxt & ",tb1.J0011 as tb1_J0011"
        SQLtxt = SQLtxt & ",tb1.J0012 as tb1_J0012"
        SQLtxt = SQLtxt & ",tb1.J0013 as tb1_J0013"
        SQLtxt = SQLtxt & ",tb1.J0015 as tb1_J0015"
        SQLtxt = SQLtxt & ",tb1.J0016 as tb1_J0016"
        SQLtxt = SQLtxt & ",tb1.J0017 as tb1_J0017"
        SQLtxt = SQLtxt & ",tb1.J0018 as tb1_J0018"
        SQLtxt = SQLtxt & ",tb1.J0019 as tb1_J0019"
        SQLtxt = SQLtxt & ",tb1.J0021 as tb1_J0021"
        SQLtxt = SQLtxt & ",tb1.J0022 as tb1_J0022"
        SQLtxt = SQLtxt & ",tb1.J0023 as tb1_J0023"
        SQLtxt = SQLtxt & ",tb1.J0025 as tb1_J0025"
        SQLtxt = SQLtxt & ",tb1.J0026 as tb1_J0026"
        SQLtxt = SQLtxt & ",tb1.J0027 as tb1_J0027"
        SQLtxt = SQLtxt & ",tb1.J0028 as tb1_J0028"
        SQLtxt = SQLtxt & ",tb1.J0029 as tb1_J0029"
        SQLtxt = SQLtxt & ",tb1.J0031 as tb1_J0031"
        SQLtxt = SQLtxt & ",tb1.J0032 as tb1_J0032"
        SQLtxt = SQLtxt & ",tb1.J0033 as tb1_J0033"
        SQLtxt = SQLtxt & ",tb1.J0035 as tb1_J0035"
        SQLtxt = SQLtxt & ",tb1.J0036 as tb1_J0036"
        SQLtxt = SQLtxt & ",tb1.J0037 as tb1_J0037"
        SQLtxt = SQLtxt & ",tb1.J0038 as tb1_J0038"
        SQLtxt = SQLtxt & ",tb1.J0039 as tb1_J0039"
        SQLtxt = SQLtxt & ",tb1.J0041 as tb1_J0041"
        SQLtxt = SQLtxt & ",tb1.J0042 as tb1_J0042"
        SQLtxt = SQLtxt & ",tb1.J0043 as tb1_J0043"
        SQLtxt = SQLtxt & ",tb1.J0045 as tb1_J0045"
        SQLtxt = SQLtxt & ",tb1.J0046 as tb1_J0046"
        SQLtxt = SQLtxt & ",tb1.J0047 as tb1_J0047"
        SQLtxt = SQLtxt & ",tb1.J0048 as tb1_J0048"
        SQLtxt = SQLtxt & ",tb1.J0049 as tb1_J0049"
        SQLtxt = SQLtxt & ",tb1.J0051 as tb1_J0051"
        SQLtxt = SQLtxt & ",tb1.J0052 as tb1_J0052"
        SQLtxt = SQLtxt & ",tb1.J0053 as tb1_J0053"
        SQLtxt = SQLtxt & ",tb1.J0055 as tb1_J0055"
        SQLtxt = SQLtxt & ",tb1.J0056 as tb1_J0056"
        SQLtxt = SQLtxt & ",tb1.J0057 as tb1_J0057"
        SQLtxt = SQLtxt & ",tb1.J0058 as tb1_J0058"
        SQLtxt = SQLtxt & ",tb1.J0059 as tb1_J0059"
        SQLtxt = SQLtxt & ",tb1.J0061 as tb1_J0061"
        SQLtxt = SQLtxt & ",tb1.J0062 as tb1_J0062"
        ' Columns J0071 through J0122 are the 37 value fields of record 02.
        SQLtxt = SQLtxt & ",tb1.J0071 as tb1_J0071"
        SQLtxt = SQLtxt & ",tb1.J0072 as tb1_J0072"
        SQLtxt = SQLtxt & ",tb1.J0073 as tb1_J0073"
        SQLtxt = SQLtxt & ",tb1.J0075 as tb1_J0075"
        SQLtxt = SQLtxt & ",tb1.J0076 as tb1_J0076"
        SQLtxt = SQLtxt & ",tb1.J0078 as tb1_J0078"
        SQLtxt = SQLtxt & ",tb1.J0079 as tb1_J0079"
        SQLtxt = SQLtxt & ",tb1.J0081 as tb1_J0081"
        SQLtxt = SQLtxt & ",tb1.J0082 as tb1_J0082"
        SQLtxt = SQLtxt & ",tb1.J0083 as tb1_J0083"
        SQLtxt = SQLtxt & ",tb1.J0085 as tb1_J0085"
        SQLtxt = SQLtxt & ",tb1.J0086 as tb1_J0086"
        SQLtxt = SQLtxt & ",tb1.J0088 as tb1_J0088"
        SQLtxt = SQLtxt & ",tb1.J0089 as tb1_J0089"
        SQLtxt = SQLtxt & ",tb1.J0091 as tb1_J0091"
        SQLtxt = SQLtxt & ",tb1.J0092 as tb1_J0092"
        SQLtxt = SQLtxt & ",tb1.J0093 as tb1_J0093"
        SQLtxt = SQLtxt & ",tb1.J0095 as tb1_J0095"
        SQLtxt = SQLtxt & ",tb1.J0096 as tb1_J0096"
        SQLtxt = SQLtxt & ",tb1.J0098 as tb1_J0098"
        SQLtxt = SQLtxt & ",tb1.J0099 as tb1_J0099"
        SQLtxt = SQLtxt & ",tb1.J0101 as tb1_J0101"
        SQLtxt = SQLtxt & ",tb1.J0102 as tb1_J0102"
        SQLtxt = SQLtxt & ",tb1.J0103 as tb1_J0103"
        SQLtxt = SQLtxt & ",tb1.J0105 as tb1_J0105"
        SQLtxt = SQLtxt & ",tb1.J0106 as tb1_J0106"
        SQLtxt = SQLtxt & ",tb1.J0108 as tb1_J0108"
        SQLtxt = SQLtxt & ",tb1.J0109 as tb1_J0109"
        SQLtxt = SQLtxt & ",tb1.J0111 as tb1_J0111"
        SQLtxt = SQLtxt & ",tb1.J0112 as tb1_J0112"
        SQLtxt = SQLtxt & ",tb1.J0113 as tb1_J0113"
        SQLtxt = SQLtxt & ",tb1.J0115 as tb1_J0115"
        SQLtxt = SQLtxt & ",tb1.J0116 as tb1_J0116"
        SQLtxt = SQLtxt & ",tb1.J0118 as tb1_J0118"
        SQLtxt = SQLtxt & ",tb1.J0119 as tb1_J0119"
        SQLtxt = SQLtxt & ",tb1.J0121 as tb1_J0121"
        SQLtxt = SQLtxt & ",tb1.J0122 as tb1_J0122"
        ' Columns J0131 through J0193 are the 39 value fields of record 03. J0193 is scaled by
        ' 100000000 before it is formatted.
        SQLtxt = SQLtxt & ",tb1.J0131 as tb1_J0131"
        SQLtxt = SQLtxt & ",tb1.J0132 as tb1_J0132"
        SQLtxt = SQLtxt & ",tb1.J0133 as tb1_J0133"
        SQLtxt = SQLtxt & ",tb1.J0135 as tb1_J0135"
        SQLtxt = SQLtxt & ",tb1.J0136 as tb1_J0136"
        SQLtxt = SQLtxt & ",tb1.J0137 as tb1_J0137"
        SQLtxt = SQLtxt & ",tb1.J0138 as tb1_J0138"
        SQLtxt = SQLtxt & ",tb1.J0139 as tb1_J0139"
        SQLtxt = SQLtxt & ",tb1.J0141 as tb1_J0141"
        SQLtxt = SQLtxt & ",tb1.J0142 as tb1_J0142"
        SQLtxt = SQLtxt & ",tb1.J0143 as tb1_J0143"
        SQLtxt = SQLtxt & ",tb1.J0145 as tb1_J0145"
        SQLtxt = SQLtxt & ",tb1.J0146 as tb1_J0146"
        SQLtxt = SQLtxt & ",tb1.J0147 as tb1_J0147"
        SQLtxt = SQLtxt & ",tb1.J0148 as tb1_J0148"
        SQLtxt = SQLtxt & ",tb1.J0149 as tb1_J0149"
        SQLtxt = SQLtxt & ",tb1.J0151 as tb1_J0151"
        SQLtxt = SQLtxt & ",tb1.J0152 as tb1_J0152"
        SQLtxt = SQLtxt & ",tb1.J0161 as tb1_J0161"
        SQLtxt = SQLtxt & ",tb1.J0162 as tb1_J0162"
        SQLtxt = SQLtxt & ",tb1.J0163 as tb1_J0163"
        SQLtxt = SQLtxt & ",tb1.J0165 as tb1_J0165"
        SQLtxt = SQLtxt & ",tb1.J0166 as tb1_J0166"
        SQLtxt = SQLtxt & ",tb1.J0167 as tb1_J0167"
        SQLtxt = SQLtxt & ",tb1.J0168 as tb1_J0168"
        SQLtxt = SQLtxt & ",tb1.J0169 as tb1_J0169"
        SQLtxt = SQLtxt & ",tb1.J0171 as tb1_J0171"
        SQLtxt = SQLtxt & ",tb1.J0172 as tb1_J0172"
        SQLtxt = SQLtxt & ",tb1.J0173 as tb1_J0173"
        SQLtxt = SQLtxt & ",tb1.J0175 as tb1_J0175"
        SQLtxt = SQLtxt & ",tb1.J0176 as tb1_J0176"
        SQLtxt = SQLtxt & ",tb1.J0177 as tb1_J0177"
        SQLtxt = SQLtxt & ",tb1.J0178 as tb1_J0178"
        SQLtxt = SQLtxt & ",tb1.J0179 as tb1_J0179"
        SQLtxt = SQLtxt & ",tb1.J0181 as tb1_J0181"
        SQLtxt = SQLtxt & ",tb1.J0182 as tb1_J0182"
        SQLtxt = SQLtxt & ",tb1.J0191 as tb1_J0191"
        SQLtxt = SQLtxt & ",tb1.J0192 as tb1_J0192"
        SQLtxt = SQLtxt & ",tb1.J0193 as tb1_J0193"
        ' A row must pass every filter to be exported. Its year must fall in the inclusive BETWEEN
        ' range. Its insurer must exist in 保険者マスタ under the same prefecture. Its 報告マスタ row must
        ' have J_FPD = 1. Its insurer code must not be one of 901 through 914.
        SQLtxt = SQLtxt & " from JISY093 as tb1 "
        ' An empty insurer number exports every qualifying insurer in the prefecture, and any
        ' other value restricts the export to that one insurer. Both branches share the rest of
        ' the filter text, so a change to one branch must be copied to the other.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled before they go inside the literals. The
            ' prefecture number keeps only its digits, so "13a" becomes 13, and it is compared
            ' unquoted.
            SQLtxt = SQLtxt & " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and " &
                "  tb1.TCD=" & New String(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString.Where(Function(c) c >= "0"c AndAlso c <= "9"c).ToArray()) & " " &
                "and " &
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and " &
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                "  and " &
                "  HCD=tb1.HCD)=1 " &
                "and " &
                " (tb1.HCD<>'901' " &
                "and tb1.HCD<>'902' " &
                "and tb1.HCD<>'903' " &
                "and tb1.HCD<>'904' " &
                "and tb1.HCD<>'905' " &
                "and tb1.HCD<>'906' " &
                "and tb1.HCD<>'907' " &
                "and tb1.HCD<>'908' " &
                "and tb1.HCD<>'909' " &
                "and tb1.HCD<>'910' " &
                "and tb1.HCD<>'911' " &
                "and tb1.HCD<>'912' " &
                "and tb1.HCD<>'913' " &
                "and tb1.HCD<>'914')"
        Else
            ' Here the insurer number is also reduced to its digits and compared unquoted. For
            ' example, an input of "012" gives tb1.HCD=012.
            SQLtxt = SQLtxt & " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and " &
                "  tb1.TCD=" & New String(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString.Where(Function(c) c >= "0"c AndAlso c <= "9"c).ToArray()) & " " &
                "  and " &
                "  tb1.HCD=" & New String(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString.Where(Function(c) c >= "0"c AndAlso c <= "9"c).ToArray()) & " " &
                "and " &
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and " &
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                "  and " &
                "  HCD=tb1.HCD)=1 " &
                "and " &
                " (tb1.HCD<>'901' " &
                "and tb1.HCD<>'902' " &
                "and tb1.HCD<>'903' " &
                "and tb1.HCD<>'904' " &
                "and tb1.HCD<>'905' " &
                "and tb1.HCD<>'906' " &
                "and tb1.HCD<>'907' " &
                "and tb1.HCD<>'908' " &
                "and tb1.HCD<>'909' " &
                "and tb1.HCD<>'910' " &
                "and tb1.HCD<>'911' " &
                "and tb1.HCD<>'912' " &
                "and tb1.HCD<>'913' " &
                "and tb1.HCD<>'914') "
        End If

        ' Output is grouped by prefecture and then by insurer. Year is not part of the sort, so
        ' several years of one insurer come out next to each other in no set year order.
        SQLtxt = SQLtxt & " ORDER BY TCD ASC , HCD ASC "

        ' The return value starts as False. It becomes True only when the Try block finishes
        ' without an exception. A failure leaves the function through the wrapped exception thrown
        ' in the Catch block.
        DJOY07043 = False

        Dim writer As System.IO.StreamWriter = Nothing
        Try

            Dim Encode As System.Text.Encoding
            ' Code page 932 is Shift_JIS. Every character this code writes is ASCII digits, signs
            ' and spaces, so each character takes one byte.
            Encode = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is shared state, reset here before the file opens. Any failure before the
            ' first row is written therefore leaves it at 0, and the Finally block then deletes
            ' whatever file is at gPATH.
            OUTCNT = 0
            ' The second argument is False, so an existing file at gPATH is overwritten rather
            ' than appended to.
            writer = New System.IO.StreamWriter(gPATH, False, Encode)

            RS = dbj.ExecuteSql2(SQLtxt)

            ' When the query returns no rows, nothing is written and OUTCNT stays 0. The Finally
            ' block then removes the empty file, and the function still returns True.
            If RS.HasRows Then
                ' Each pass turns one JISY093 row into the three records 01, 02 and 03.
                Do Until RS.Read = False

                    ' Under Option Strict Off the year column converts to Date implicitly. A year
                    ' value that cannot become a date raises an error here, and that error ends
                    ' the export through the Catch block.
                    Dim w基礎率_年度 As Date = RS("tb1_NENDO")

                    '出力レコードの作成
                    Dim p1_NENDO As String
                    ' The prefecture number goes through Val and format "00", so a TCD of 1
                    ' becomes "01".
                    Dim p1_TCD As String
                    ' The insurer number goes through Val and format "000", so 12 becomes "012".
                    ' Val keeps only the leading numeric part of the text.
                    Dim p1_HCD As String
                    ' The processing date is taken from the current date on every row in yyMMdd
                    ' form.
                    Dim p1_処理年月日 As String
                    ' The insurer class comes from the DIV column of 保険者マスタ for this HCD and TCD,
                    ' run through Val and format "0".
                    Dim p1_保険者区分 As String

                    'no-1 年度
                    p1_NENDO = Date.Parse(RS("tb1_NENDO")).ToString("yy")

                    'no-2 都道府県番号
                    p1_TCD = Val(RS("tb1_TCD")).ToString("00")

                    '旧保険者番号　保険者マスタの旧保険者番号があればそちらを優先して出力
                    Dim w旧保険者番号 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))
                    ' A looked-up old insurer number of "0" counts as having none. In that case
                    ' the record uses the row's own HCD. For example, OLDHCD "0" with HCD 12 gives
                    ' "012", while an OLDHCD of 34 gives "034".
                    If w旧保険者番号 = "0" Then w旧保険者番号 = ""

                    '旧保険者コードがゼロ、ショートなため保険者コードで補填
                    Dim w保険者番号 As String = If(w旧保険者番号 = "", RS("tb1_HCD"), w旧保険者番号)

                    'no-3 保険者番号
                    p1_HCD = Val(w保険者番号).ToString("000")

                    'no-4 処理年月日
                    p1_処理年月日 = Date.Today.ToString("yyMMdd")             '報告書作成日 

                    '保険者区分
                    p1_保険者区分 = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")

                    '基礎率
                    w基礎率 = Refer2("基礎率", "率", "年度='" & RS("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "09") * 100000000 + 0

                    ' The buffer is cleared for each row, so the text built for one row never
                    ' carries into the next.
                    stOUTrec = ""
                    ' The key part is year (2), prefecture (2), insurer (3), record type (2),
                    ' processing date yyMMdd (6) and insurer class (1), 16 characters in all,
                    ' padded by 84 spaces to 100. The year column must parse as a date, and only
                    ' its two-digit year is kept. Record 01 builds these values inline, except
                    ' the date, which is p1_処理年月日, and they must stay equal to the p1_ values
                    ' used by records 02 and 03. The class uses format "0", so a class of 10 or
                    ' more takes two characters and widens the line.
                    stOUTrec = stOUTrec & Date.Parse(RS("tb1_NENDO")).ToString("yy")
                    ' The prefecture number is built inline in the same way as p1_TCD; for
                    ' example, 13 becomes "13".
                    stOUTrec = stOUTrec & Val(RS("tb1_TCD")).ToString("00")
                    ' This uses the same insurer number chosen at the old-number step, so record
                    ' 01 shows the old number whenever one exists.
                    stOUTrec = stOUTrec & Val(w保険者番号).ToString("000")
                    ' Record type 01 marks the first of the three lines written for each source
                    ' row.
                    stOUTrec = stOUTrec & "01"
                    stOUTrec = stOUTrec & p1_処理年月日
                    ' This repeats the 保険者マスタ DIV lookup instead of reusing p1_保険者区分. Both must
                    ' give the same single character for records 01 to 03 to share a key.
                    stOUTrec = stOUTrec & Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")

                    stOUTrec = stOUTrec & Space(84)

                    ' The rate is the first value of record 01. Its sign character is "0" when the
                    ' value is zero or more and "-" when it is negative, and twelve digits of the
                    ' absolute value follow. For example, a rate of 0.5 scaled to 50000000 is
                    ' written as "0000050000000". Any fraction is rounded away by the format.
                    stOUTrec = stOUTrec & If(w基礎率 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w基礎率)).ToString("000000000000")

                    '-1
                    stOUTrec = stOUTrec & If(RS("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000")

                    '-2
                    stOUTrec = stOUTrec & If(RS("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000")

                    '-3
                    stOUTrec = stOUTrec & If(RS("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000")

                    '-4
                    stOUTrec = stOUTrec & If(RS("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000")

                    '-5
                    stOUTrec = stOUTrec & If(RS("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0016"))).ToString("000000000000")

                    '-6
                    stOUTrec = stOUTrec & If(RS("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0017"))).ToString("000000000000")

                    '-7
                    stOUTrec = stOUTrec & If(RS("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000")

                    '-8
                    stOUTrec = stOUTrec & If(RS("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000")

                    '-9
                    stOUTrec = stOUTrec & If(RS("tb1_J0021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0021"))).ToString("000000000000")

                    '-10
                    stOUTrec = stOUTrec & If(RS("tb1_J0022") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0022"))).ToString("000000000000")

                    '-11
                    stOUTrec = stOUTrec & If(RS("tb1_J0023") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0023"))).ToString("000000000000")

                    '-12
                    stOUTrec = stOUTrec & If(RS("tb1_J0025") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0025"))).ToString("000000000000")

                    '-13
                    stOUTrec = stOUTrec & If(RS("tb1_J0026") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0026"))).ToString("000000000000")

                    '-14
                    stOUTrec = stOUTrec & If(RS("tb1_J0027") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0027"))).ToString("000000000000")

                    '-15
                    stOUTrec = stOUTrec & If(RS("tb1_J0028") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0028"))).ToString("000000000000")

                    '-16
                    stOUTrec = stOUTrec & If(RS("tb1_J0029") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0029"))).ToString("000000000000")

                    '-17
                    stOUTrec = stOUTrec & If(RS("tb1_J0031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0031"))).ToString("000000000000")

                    '-18
                    stOUTrec = stOUTrec & If(RS("tb1_J0032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0032"))).ToString("000000000000")

                    '-19
                    stOUTrec = stOUTrec & If(RS("tb1_J0033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0033"))).ToString("000000000000")

                    '-20
                    stOUTrec = stOUTrec & If(RS("tb1_J0035") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0035"))).ToString("000000000000")

                    '-21
                    stOUTrec = stOUTrec & If(RS("tb1_J0036") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0036"))).ToString("000000000000")

                    '-22
                    stOUTrec = stOUTrec & If(RS("tb1_J0037") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0037"))).ToString("000000000000")

                    '-23
                    stOUTrec = stOUTrec & If(RS("tb1_J0038") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0038"))).ToString("000000000000")

                    '-24
                    stOUTrec = stOUTrec & If(RS("tb1_J0039") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0039"))).ToString("000000000000")

                    '-25
                    stOUTrec = stOUTrec & If(RS("tb1_J0041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0041"))).ToString("000000000000")

                    '-26
                    stOUTrec = stOUTrec & If(RS("tb1_J0042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0042"))).ToString("000000000000")

                    '-27
                    stOUTrec = stOUTrec & If(RS("tb1_J0043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0043"))).ToString("000000000000")

                    '-28
                    stOUTrec = stOUTrec & If(RS("tb1_J0045") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0045"))).ToString("000000000000")

                    '-29
                    stOUTrec = stOUTrec & If(RS("tb1_J0046") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0046"))).ToString("000000000000")

                    '-30
                    stOUTrec = stOUTrec & If(RS("tb1_J0047") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0047"))).ToString("000000000000")

                    '-31
                    stOUTrec = stOUTrec & If(RS("tb1_J0048") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0048"))).ToString("000000000000")

                    '-32
                    stOUTrec = stOUTrec & If(RS("tb1_J0049") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0049"))).ToString("000000000000")

                    '-33
                    stOUTrec = stOUTrec & If(RS("tb1_J0051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0051"))).ToString("000000000000")

                    '-34
                    stOUTrec = stOUTrec & If(RS("tb1_J0052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0052"))).ToString("000000000000")

                    '-35
                    stOUTrec = stOUTrec & If(RS("tb1_J0053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0053"))).ToString("000000000000")

                    '-36
                    stOUTrec = stOUTrec & If(RS("tb1_J0055") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0055"))).ToString("000000000000")

                    '-37
                    stOUTrec = stOUTrec & If(RS("tb1_J0056") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0056"))).ToString("000000000000")

                    '-38
                    stOUTrec = stOUTrec & If(RS("tb1_J0057") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0057"))).ToString("000000000000")

                    '-39
                    stOUTrec = stOUTrec & If(RS("tb1_J0058") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0058"))).ToString("000000000000")

                    '-40
                    stOUTrec = stOUTrec & If(RS("tb1_J0059") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0059"))).ToString("000000000000")

                    '-41
                    stOUTrec = stOUTrec & If(RS("tb1_J0061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0061"))).ToString("000000000000")

                    '-42
                    stOUTrec = stOUTrec & If(RS("tb1_J0062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0062"))).ToString("000000000000")

                    '-【追加】
                    stOUTrec = stOUTrec & Space(365)

                    '-44
                    stOUTrec = stOUTrec & vbCrLf
                    ' Record 02 begins after the CRLF and repeats the same 16-character key, with
                    ' only the type changed to "02".
                    stOUTrec = stOUTrec & p1_NENDO                              'no-1 年度
                    stOUTrec = stOUTrec & p1_TCD                                'no-2 都道府県番号
                    stOUTrec = stOUTrec & p1_HCD                                'no-3 保険者番号
                    stOUTrec = stOUTrec & "02"                                  'no-4 レコード種別
                    stOUTrec = stOUTrec & p1_処理年月日                          'no-5 処理年月日
                    stOUTrec = stOUTrec & p1_保険者区分                          'no-6 保険者区分
                    stOUTrec = stOUTrec & Space(84)                             'no-7 予備
                    ' This is the first of 37 value fields in record 02, each in the same
                    ' sign-plus-twelve-digit form as record 01.
                    stOUTrec = stOUTrec & If(RS("tb1_J0071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0071"))).ToString("000000000000")

                    '-1
                    stOUTrec = stOUTrec & If(RS("tb1_J0072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0072"))).ToString("000000000000")

                    '-2
                    stOUTrec = stOUTrec & If(RS("tb1_J0073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0073"))).ToString("000000000000")

                    '-3
                    stOUTrec = stOUTrec & If(RS("tb1_J0075") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0075"))).ToString("000000000000")

                    '-4
                    stOUTrec = stOUTrec & If(RS("tb1_J0076") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0076"))).ToString("000000000000")

                    '-5
                    stOUTrec = stOUTrec & If(RS("tb1_J0078") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0078"))).ToString("000000000000")

                    '-6
                    stOUTrec = stOUTrec & If(RS("tb1_J0079") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0079"))).ToString("000000000000")

                    '-7
                    stOUTrec = stOUTrec & If(RS("tb1_J0081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0081"))).ToString("000000000000")

                    '-8
                    stOUTrec = stOUTrec & If(RS("tb1_J0082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0082"))).ToString("000000000000")

                    '-9
                    stOUTrec = stOUTrec & If(RS("tb1_J0083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0083"))).ToString("000000000000")

                    '-10
                    stOUTrec = stOUTrec & If(RS("tb1_J0085") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0085"))).ToString("000000000000")

                    '-11
                    stOUTrec = stOUTrec & If(RS("tb1_J0086") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0086"))).ToString("000000000000")

                    '-12
                    stOUTrec = stOUTrec & If(RS("tb1_J0088") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0088"))).ToString("000000000000")

                    '-13
                    stOUTrec = stOUTrec & If(RS("tb1_J0089") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0089"))).ToString("000000000000")

                    '-14
                    stOUTrec = stOUTrec & If(RS("tb1_J0091") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0091"))).ToString("000000000000")

                    '-15
                    stOUTrec = stOUTrec & If(RS("tb1_J0092") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0092"))).ToString("000000000000")

                    '-16
                    stOUTrec = stOUTrec & If(RS("tb1_J0093") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0093"))).ToString("000000000000")

                    '-17
                    stOUTrec = stOUTrec & If(RS("tb1_J0095") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0095"))).ToString("000000000000")

                    '-18
                    stOUTrec = stOUTrec & If(RS("tb1_J0096") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0096"))).ToString("000000000000")

                    '-19
                    stOUTrec = stOUTrec & If(RS("tb1_J0098") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0098"))).ToString("000000000000")

                    '-20
                    stOUTrec = stOUTrec & If(RS("tb1_J0099") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0099"))).ToString("000000000000")

                    '-21
                    stOUTrec = stOUTrec & If(RS("tb1_J0101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0101"))).ToString("000000000000")

                    '-22
                    stOUTrec = stOUTrec & If(RS("tb1_J0102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0102"))).ToString("000000000000")

                    '-23
                    stOUTrec = stOUTrec & If(RS("tb1_J0103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0103"))).ToString("000000000000")

                    '-24
                    stOUTrec = stOUTrec & If(RS("tb1_J0105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0105"))).ToString("000000000000")

                    '-25
                    stOUTrec = stOUTrec & If(RS("tb1_J0106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0106"))).ToString("000000000000")

                    '-26
                    stOUTrec = stOUTrec & If(RS("tb1_J0108") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0108"))).ToString("000000000000")

                    '-27
                    stOUTrec = stOUTrec & If(RS("tb1_J0109") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0109"))).ToString("000000000000")

                    '-28
                    stOUTrec = stOUTrec & If(RS("tb1_J0111") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0111"))).ToString("000000000000")

                    '-29
                    stOUTrec = stOUTrec & If(RS("tb1_J0112") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0112"))).ToString("000000000000")

                    '-30
                    stOUTrec = stOUTrec & If(RS("tb1_J0113") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0113"))).ToString("000000000000")

                    '-31
                    stOUTrec = stOUTrec & If(RS("tb1_J0115") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0115"))).ToString("000000000000")

                    '-32
                    stOUTrec = stOUTrec & If(RS("tb1_J0116") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0116"))).ToString("000000000000")

                    '-33
                    stOUTrec = stOUTrec & If(RS("tb1_J0118") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0118"))).ToString("000000000000")

                    '-34
                    stOUTrec = stOUTrec & If(RS("tb1_J0119") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0119"))).ToString("000000000000")

                    '-35
                    stOUTrec = stOUTrec & If(RS("tb1_J0121") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0121"))).ToString("000000000000")

                    '-36
                    stOUTrec = stOUTrec & If(RS("tb1_J0122") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0122"))).ToString("000000000000")

                    '-37
                    stOUTrec = stOUTrec & Space(443)                             '37．予備
                    ' The CRLF ends record 02. Its length is 100 + 37 × 13 = 581, and the 443
                    ' spaces before this bring it to 1024.
                    stOUTrec = stOUTrec & vbCrLf
                    ' Record 03 opens with the same p1_ key values, with type "03".
                    stOUTrec = stOUTrec & p1_NENDO                              'no-1 年度
                    stOUTrec = stOUTrec & p1_TCD                                'no-2 都道府県番号
                    stOUTrec = stOUTrec & p1_HCD                                'no-3 保険者番号
                    stOUTrec = stOUTrec & "03"                                  'no-4 レコード種別
                    stOUTrec = stOUTrec & p1_処理年月日                          'no-5 処理年月日
                    stOUTrec = stOUTrec & p1_保険者区分                          'no-6 保険者区分
                    stOUTrec = stOUTrec & Space(84)                             'no-7 予備
                    ' This is the first of 39 value fields in record 03. The numbered markers in
                    ' this record start at -2, so each marker runs one ahead of its field's
                    ' position.
                    stOUTrec = stOUTrec & If(RS("tb1_J0131") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0131"))).ToString("000000000000")

                    '-2
                    stOUTrec = stOUTrec & If(RS("tb1_J0132") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0132"))).ToString("000000000000")

                    '-3
                    stOUTrec = stOUTrec & If(RS("tb1_J0133") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0133"))).ToString("000000000000")

                    '-4
                    stOUTrec = stOUTrec & If(RS("tb1_J0135") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0135"))).ToString("000000000000")

                    '-5
                    stOUTrec = stOUTrec & If(RS("tb1_J0136") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0136"))).ToString("000000000000")

                    '-6
                    stOUTrec = stOUTrec & If(RS("tb1_J0137") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0137"))).ToString("000000000000")

                    '-7
                    stOUTrec = stOUTrec & If(RS("tb1_J0138") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0138"))).ToString("000000000000")

                    '-8
                    stOUTrec = stOUTrec & If(RS("tb1_J0139") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0139"))).ToString("000000000000")

                    '-9
                    stOUTrec = stOUTrec & If(RS("tb1_J0141") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0141"))).ToString("000000000000")

                    '-10
                    stOUTrec = stOUTrec & If(RS("tb1_J0142") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0142"))).ToString("000000000000")

                    '-11
                    stOUTrec = stOUTrec & If(RS("tb1_J0143") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0143"))).ToString("000000000000")

                    '-12
                    stOUTrec = stOUTrec & If(RS("tb1_J0145") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0145"))).ToString("000000000000")

                    '-13
                    stOUTrec = stOUTrec & If(RS("tb1_J0146") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0146"))).ToString("000000000000")

                    '-14
                    stOUTrec = stOUTrec & If(RS("tb1_J0147") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0147"))).ToString("000000000000")

                    '-15
                    stOUTrec = stOUTrec & If(RS("tb1_J0148") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0148"))).ToString("000000000000")

                    '-16
                    stOUTrec = stOUTrec & If(RS("tb1_J0149") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0149"))).ToString("000000000000")

                    '-17
                    stOUTrec = stOUTrec & If(RS("tb1_J0151") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0151"))).ToString("000000000000")

                    '-18
                    stOUTrec = stOUTrec & If(RS("tb1_J0152") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0152"))).ToString("000000000000")

                    '-19
                    stOUTrec = stOUTrec & If(RS("tb1_J0161") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0161"))).ToString("000000000000")

                    '-20
                    stOUTrec = stOUTrec & If(RS("tb1_J0162") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0162"))).ToString("000000000000")

                    '-21
                    stOUTrec = stOUTrec & If(RS("tb1_J0163") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0163"))).ToString("000000000000")

                    '-22
                    stOUTrec = stOUTrec & If(RS("tb1_J0165") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0165"))).ToString("000000000000")

                    '-23
                    stOUTrec = stOUTrec & If(RS("tb1_J0166") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0166"))).ToString("000000000000")

                    '-24
                    stOUTrec = stOUTrec & If(RS("tb1_J0167") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0167"))).ToString("000000000000")

                    '-25
                    stOUTrec = stOUTrec & If(RS("tb1_J0168") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0168"))).ToString("000000000000")

                    '-26
                    stOUTrec = stOUTrec & If(RS("tb1_J0169") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0169"))).ToString("000000000000")

                    '-27
                    stOUTrec = stOUTrec & If(RS("tb1_J0171") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0171"))).ToString("000000000000")

                    '-28
                    stOUTrec = stOUTrec & If(RS("tb1_J0172") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0172"))).ToString("000000000000")

                    '-29
                    stOUTrec = stOUTrec & If(RS("tb1_J0173") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0173"))).ToString("000000000000")

                    '-30
                    stOUTrec = stOUTrec & If(RS("tb1_J0175") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0175"))).ToString("000000000000")

                    '-31
                    stOUTrec = stOUTrec & If(RS("tb1_J0176") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0176"))).ToString("000000000000")

                    '-32
                    stOUTrec = stOUTrec & If(RS("tb1_J0177") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0177"))).ToString("000000000000")

                    '-33
                    stOUTrec = stOUTrec & If(RS("tb1_J0178") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0178"))).ToString("000000000000")

                    '-34
                    stOUTrec = stOUTrec & If(RS("tb1_J0179") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0179"))).ToString("000000000000")

                    '-35
                    stOUTrec = stOUTrec & If(RS("tb1_J0181") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0181"))).ToString("000000000000")

                    '-36
                    stOUTrec = stOUTrec & If(RS("tb1_J0182") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0182"))).ToString("000000000000")

                    '-37
                    stOUTrec = stOUTrec & If(RS("tb1_J0191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0191"))).ToString("000000000000")

                    '-38
                    stOUTrec = stOUTrec & If(RS("tb1_J0192") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0192"))).ToString("000000000000")

                    '-39
                    stOUTrec = stOUTrec & If(RS("tb1_J0193") >= 0, "0", "-") & Math.Abs(Decimal.Parse(RS("tb1_J0193") * 100000000)).ToString("000000000000")

                    '-40
                    stOUTrec = stOUTrec & Space(417)                             '40．予備
                    ' The CRLF ends record 03. Its length is 100 + 39 × 13 = 507, and 417 spaces
                    ' bring it to 1024, matching records 01 and 02.
                    stOUTrec = stOUTrec & vbCrLf

                    ' All three records for the row go to the file in one call. A failure partway
                    ' through building the text therefore writes none of that row's records.
                    writer.Write(stOUTrec)

                    ' OUTCNT counts source rows, not lines: three rows give OUTCNT = 3 and nine
                    ' lines in the file.
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Closing flushes the buffered text to disk before the Finally block checks the count.
            writer.Close()

        Catch ex As Exception
            ' The function name is added in front of the message, and the original exception is
            ' kept as InnerException for the caller.
            Throw New Exception("DJOY07043 " & ex.Message, ex)
        Finally
            ' The writer is disposed here in case the Close call above was skipped by an
            ' exception.
            If writer IsNot Nothing Then writer.Dispose()
            ' A file with no rows is deleted. Otherwise this call's row count is added to the
            ' shared JISCNT. If an error occurs after some rows were written, the partial file
            ' stays and its rows are still counted.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then System.IO.File.Delete(gPATH) Else JISCNT = JISCNT + OUTCNT

            ' The reader is released on both the success path and the error path.
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        ' The function reaches this point only when nothing was thrown, including the case of an
        ' empty result.
        DJOY07043 = True
    End Function

End Class
