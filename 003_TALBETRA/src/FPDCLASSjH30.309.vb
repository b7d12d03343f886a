' Exports rows of JISY06 for a range of years and one prefecture code, optionally narrowed to one
' insurer code, into a Shift JIS fixed-width text file. Each row becomes two 1024-character
' records. DJOY0500 builds the query text first, passing the numeric codes through
' DJOY0500IntLiteral. It then opens the output file, reads rows through dbj.ExecuteSql2 and looks
' up each row's insurer code and division through Refer and Refer2. It relies on two class
' counters: OUTCNT is reset and counted for each call, JISCNT accumulates totals across calls, and
' an output file left with no rows is deleted.
Imports TALBETRA.LSET
Imports TALBETRA.KSET
Imports System.Data.Odbc
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Web.UI.WebControls

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it returns; a failure inside the Try is rethrown with a "DJOY0500 "
    ''' prefix, so a caller never receives False. The year bounds are compared as quoted text
    ''' against NENDO, while both code arguments must parse as whole numbers. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' exports every qualifying insurer of the prefecture; any other value limits the export to
    ''' that insurer.
    ''' </summary>
    Public Function DJOY0500(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                         ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim myExitCode As Boolean
        ' dr and swriter start as Nothing so the Finally block can tell whether each one was
        ' actually created before a failure.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim OUTWORK As String = ""
        Dim swriter As StreamWriter = Nothing

        ' Selects the key columns plus 76 amount columns; the loop reads every value back by its
        ' tb1_ alias, so a column added here needs the same alias form to be reachable below.
        SQLtxt = "select "
        SQLtxt &= " tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.HCD as tb1_HCD"
        SQLtxt &= ",tb1.J0011 as tb1_J0011"
        SQLtxt &= ",tb1.J0012 as tb1_J0012"
        SQLtxt &= ",tb1.J0013 as tb1_J0013"
        SQLtxt &= ",tb1.J0016 as tb1_J0016"
        SQLtxt &= ",tb1.J0021 as tb1_J0021"
        SQLtxt &= ",tb1.J0022 as tb1_J0022"
        SQLtxt &= ",tb1.J0023 as tb1_J0023"
        SQLtxt &= ",tb1.J0026 as tb1_J0026"
        SQLtxt &= ",tb1.J0032 as tb1_J0032"
        SQLtxt &= ",tb1.J0042 as tb1_J0042"
        SQLtxt &= ",tb1.J0051 as tb1_J0051"
        SQLtxt &= ",tb1.J0052 as tb1_J0052"
        SQLtxt &= ",tb1.J0053 as tb1_J0053"
        SQLtxt &= ",tb1.J0056 as tb1_J0056"
        SQLtxt &= ",tb1.J0061 as tb1_J0061"
        SQLtxt &= ",tb1.J0062 as tb1_J0062"
        SQLtxt &= ",tb1.J0063 as tb1_J0063"
        SQLtxt &= ",tb1.J0066 as tb1_J0066"
        SQLtxt &= ",tb1.J0071 as tb1_J0071"
        SQLtxt &= ",tb1.J0072 as tb1_J0072"
        SQLtxt &= ",tb1.J0073 as tb1_J0073"
        SQLtxt &= ",tb1.J0076 as tb1_J0076"
        SQLtxt &= ",tb1.J0081 as tb1_J0081"
        SQLtxt &= ",tb1.J0082 as tb1_J0082"
        SQLtxt &= ",tb1.J0083 as tb1_J0083"
        SQLtxt &= ",tb1.J0086 as tb1_J0086"
        SQLtxt &= ",tb1.J0091 as tb1_J0091"
        SQLtxt &= ",tb1.J0092 as tb1_J0092"
        SQLtxt &= ",tb1.J0093 as tb1_J0093"
        SQLtxt &= ",tb1.J0096 as tb1_J0096"
        SQLtxt &= ",tb1.J0101 as tb1_J0101"
        SQLtxt &= ",tb1.J0102 as tb1_J0102"
        SQLtxt &= ",tb1.J0103 as tb1_J0103"
        SQLtxt &= ",tb1.J0106 as tb1_J0106"
        SQLtxt &= ",tb1.J0111 as tb1_J0111"
        SQLtxt &= ",tb1.J0112 as tb1_J0112"
        SQLtxt &= ",tb1.J0113 as tb1_J0113"
        SQLtxt &= ",tb1.J0114 as tb1_J0114"
        SQLtxt &= ",tb1.J0115 as tb1_J0115"
        SQLtxt &= ",tb1.J0121 as tb1_J0121"
        SQLtxt &= ",tb1.J0122 as tb1_J0122"
        SQLtxt &= ",tb1.J0123 as tb1_J0123"
        SQLtxt &= ",tb1.J0124 as tb1_J0124"
        SQLtxt &= ",tb1.J0125 as tb1_J0125"
        SQLtxt &= ",tb1.J0132 as tb1_J0132"
        SQLtxt &= ",tb1.J0142 as tb1_J0142"
        SQLtxt &= ",tb1.J0151 as tb1_J0151"
        SQLtxt &= ",tb1.J0152 as tb1_J0152"
        SQLtxt &= ",tb1.J0153 as tb1_J0153"
        SQLtxt &= ",tb1.J0154 as tb1_J0154"
        SQLtxt &= ",tb1.J0155 as tb1_J0155"
        SQLtxt &= ",tb1.J0161 as tb1_J0161"
        SQLtxt &= ",tb1.J0162 as tb1_J0162"
        SQLtxt &= ",tb1.J0163 as tb1_J0163"
        SQLtxt &= ",tb1.J0164 as tb1_J0164"
        SQLtxt &= ",tb1.J0165 as tb1_J0165"
        SQLtxt &= ",tb1.J0171 as tb1_J0171"
        SQLtxt &= ",tb1.J0172 as tb1_J0172"
        SQLtxt &= ",tb1.J0173 as tb1_J0173"
        SQLtxt &= ",tb1.J0174 as tb1_J0174"
        SQLtxt &= ",tb1.J0175 as tb1_J0175"
        SQLtxt &= ",tb1.J0181 as tb1_J0181"
        SQLtxt &= ",tb1.J0182 as tb1_J0182"
        SQLtxt &= ",tb1.J0183 as tb1_J0183"
        SQLtxt &= ",tb1.J0184 as tb1_J0184"
        SQLtxt &= ",tb1.J0185 as tb1_J0185"
        SQLtxt &= ",tb1.J0191 as tb1_J0191"
        SQLtxt &= ",tb1.J0192 as tb1_J0192"
        SQLtxt &= ",tb1.J0193 as tb1_J0193"
        SQLtxt &= ",tb1.J0194 as tb1_J0194"
        SQLtxt &= ",tb1.J0195 as tb1_J0195"
        SQLtxt &= ",tb1.J0201 as tb1_J0201"
        SQLtxt &= ",tb1.J0202 as tb1_J0202"
        SQLtxt &= ",tb1.J0203 as tb1_J0203"
        SQLtxt &= ",tb1.J0204 as tb1_J0204"
        SQLtxt &= ",tb1.J0205 as tb1_J0205"
        SQLtxt &= " from JISY06 as tb1 "
        ' The two WHERE branches differ only by the extra HCD equality. The codes go through
        ' DJOY0500IntLiteral, which throws on non-numeric text while the query is still being
        ' built, before the Try block; that error reaches the caller without the DJOY0500 prefix,
        ' and no file is created.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row qualifies only when its (HCD, TCD) pair exists in 保険者マスタ and its 報告マスタ J_FPD
            ' equals 1. A pair with no 報告マスタ row makes the scalar subquery NULL, so the comparison
            ' is not true and the row is dropped. Insurer codes 901 to 914 and rows whose DIV is
            ' not zero are excluded as well.
            SQLtxt &= " where " &
                                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                                "  and " &
                                "  tb1.TCD=" & DJOY0500IntLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                                "and " &
                                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                " " &
                                "and " &
                                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                                " and " &
                                "  HCD=tb1.HCD)=1" &
                                " and " &
                                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                                "  and " &
                                "  tb1.DIV=00"
        Else
            ' Same filter as the branch above, with tb1.HCD pinned to the given insurer; for
            ' example gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ "07" is written into the SQL as tb1.HCD=7.
            SQLtxt &= " where " &
                                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                                "  and " &
                                "  tb1.TCD=" & DJOY0500IntLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                                "  and " &
                                "  tb1.HCD=" & DJOY0500IntLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "" &
                                " and " &
                                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                " " &
                                "and " &
                                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                                " and " &
                                "  HCD=tb1.HCD)=1" &
                                " and " &
                                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                                "  and " &
                                "  tb1.DIV=00 "
        End If
        ' Output is ordered by prefecture, then insurer; rows of one pair that span several years
        ' follow no stated order among themselves.
        SQLtxt &= " ORDER BY TCD ASC , HCD ASC "

        myExitCode = False

        Try

            'ＣＳＶファイル出力位置
            Dim enc As Encoding = Encoding.GetEncoding(932) 'Shift JISに変換

            ' Reset before the file is opened and before the query, so the Finally block judges
            ' deletion and the JISCNT total by this call's rows alone.
            OUTCNT = 0

            ' Opened with append set to False, so an existing file at gPATH is replaced. The file
            ' exists before the query runs, which is why the Finally block may need to remove it
            ' again.
            swriter = New StreamWriter(gPATH, False, enc)

            ' The reader is disposed in the Finally block on both the success and the failure
            ' path.
            dr = dbj.ExecuteSql2(SQLtxt)

            ' With no rows nothing is written, OUTCNT stays 0, and the Finally block removes the
            ' empty file.
            If dr.HasRows Then

                While dr.Read

                    Dim w年度 As Date = dr("tb1_NENDO")

                    '保険者コード
                    'マスタ変換
                    Dim FC0020 As String = ""
                    ' OLDHCD is looked up by the row's HCD and TCD. A result of "0" is handled
                    ' like no value, and in both cases the row's own HCD is used. For example,
                    ' OLDHCD 123 gives the insurer field "123", while OLDHCD 0 with HCD 45 gives
                    ' "045".
                    FC0020 = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))
                    If FC0020 = "0" Then
                        FC0020 = ""
                    End If
                    '新マスタ優先
                    FC0020 = If(FC0020 <> "", FC0020, dr("tb1_HCD"))

                    ' Each record starts with a 100-character header. Positions 1-2 hold the
                    ' two-digit year of NENDO, 3-4 the prefecture, 5-7 the insurer, 8-9 the record
                    ' kind, 10-15 today's date as yyMMdd and 16 the division digit, followed by 84
                    ' spaces. For example, NENDO 2019-04-01, TCD 13 and insurer 45 begin with
                    ' "1913045".
                    OUTWORK = ""
                    OUTWORK &= Date.Parse(CStr(dr("tb1_NENDO"))).ToString("yy")                                          'ＦＰＤ年度
                    OUTWORK &= Val(dr("tb1_TCD")).ToString("00")                                                      '都道府県コード
                    ' Val reads only the leading numeric part, and the "000" format pads but never
                    ' shortens, so a code above 999 would lengthen the record and shift every
                    ' later field.
                    OUTWORK &= Val(FC0020).ToString("000")                                                                        '保険者コード
                    OUTWORK &= "01"
                    ' Date.Today is read again for every record, so a run that crosses midnight
                    ' can stamp different dates on the two records of one row or on later rows.
                    OUTWORK &= Date.Today.ToString("yyMMdd")
                    ' Refer2 is queried separately for each of the two records. A division above 9
                    ' would take two characters and move all following fields one place right.
                    OUTWORK &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")                  '集団区分
                    OUTWORK &= Space(84)
                    ' Each amount fills 13 characters: a sign character, "0" for zero or positive
                    ' and "-" for negative, then the absolute value padded to 12 digits. For
                    ' example, 1500 becomes "0000000001500" and -1500 becomes "-000000001500". The
                    ' padding never truncates, so the fixed layout holds only while every
                    ' magnitude stays below 10^12.
                    OUTWORK &= If(dr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0021") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0021"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0022") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0022"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0023") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0023"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0026") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0026"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0026"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0032") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0032"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0042"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0051"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0052"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0053"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0056") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0056"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0056"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0061"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0062"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0063") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0063"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0066") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0066"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0066"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0071"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0072") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0072"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0073") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0073"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0076") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0076"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0076"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0081") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0081"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0082") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0082"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0083") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0083"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0086") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0086"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0086"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0091") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0091"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0092") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0092"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0093") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0093"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0096") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0096"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0096"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0101") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0101"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0102") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0102"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0103") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0103"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0106") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0106"))).ToString("000000000000"))
                    ' Record 01 carries 34 amounts of 13 characters, 442 in all; 100 + 442 + 482
                    ' spaces gives 1024 characters before the line break.
                    OUTWORK &= Space(482)
                    ' Each record ends with CRLF, so one database row yields two lines in the
                    ' file.
                    OUTWORK &= vbCrLf

                    ' Record 02 repeats the same header with kind "02", then carries the columns
                    ' J0111 through J0205 in the same sign-and-digits layout.
                    OUTWORK &= Date.Parse(CStr(dr("tb1_NENDO"))).ToString("yy")                                          'ＦＰＤ年度
                    OUTWORK &= Val(dr("tb1_TCD")).ToString("00")                                                      '都道府県コード
                    OUTWORK &= Val(FC0020).ToString("000")                                                                        '保険者コード
                    OUTWORK &= "02"
                    OUTWORK &= Date.Today.ToString("yyMMdd")
                    OUTWORK &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")                  '集団区分
                    OUTWORK &= Space(84)
                    OUTWORK &= If(dr("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0111"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0112"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0113"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0114") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0114"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0114"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0115") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0115"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0121"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0122") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0122"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0123") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0123"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0124") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0124"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0124"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0125") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0125"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0125"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0132"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0142") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0142"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0151") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0151"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0152") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0152"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0153") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0153"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0153"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0154") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0154"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0154"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0155") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0155"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0155"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0161") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0161"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0162") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0162"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0163") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0163"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0164") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0164"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0164"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0165") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0165"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0165"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0171") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0171"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0172") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0172"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0173") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0173"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0174") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0174"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0174"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0175") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0175"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0175"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0181"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0182"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0183") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0183"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0183"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0184") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0184"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0184"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0185") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0185"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0185"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0191"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0192"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0193"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0193"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0194") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0194"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0194"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0195") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0195"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0195"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0201") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0201"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0202") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0202"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0203") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0203"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0204") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0204"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0204"))).ToString("000000000000"))
                    OUTWORK &= If(dr("tb1_J0205") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0205"))).ToString("000000000000"))
                    ' Record 02 carries 42 amounts, 546 characters, so 100 + 546 + 378 spaces also
                    ' gives 1024. A change to either column list needs the matching padding change
                    ' to keep both records the same length.
                    OUTWORK &= Space(378)
                    OUTWORK &= vbCrLf

                    ' Both records of a row are written in one call and counted once, so OUTCNT
                    ' counts database rows while the file holds twice as many lines.
                    swriter.Write(OUTWORK)
                    OUTCNT += 1

                End While

            End If

            ' Closing here flushes the buffered text while still inside the Try; the second Close
            ' in the Finally block has no further effect on a writer that is already closed.
            swriter.Close()

        Catch ex As Exception
            ' The original exception is kept as InnerException. The Finally block settles the file
            ' and the counters before the wrapped exception leaves the method.
            Throw New Exception("DJOY0500 " & ex.Message, ex)

        Finally
            ' Runs on the exception path too, so the file handle is released before the file is
            ' checked for deletion.
            If swriter IsNot Nothing Then
                swriter.Close()
            End If
            ' The file is deleted only when this call wrote no row and the writer had been
            ' created; otherwise OUTCNT is added to JISCNT. After a failure partway through the
            ' loop, the partly written file is kept and its rows still count. If the StreamWriter
            ' constructor itself failed, swriter is Nothing and 0 is added.
            If OUTCNT = 0 And swriter IsNot Nothing AndAlso File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If

            ' dr is still Nothing when the failure came before the query ran, such as a path that
            ' could not be opened.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped the Try block.
        myExitCode = True

        Return myExitCode
    End Function

    ''' <summary>
    ''' Renders a code as a plain integer for the SQL text. Parsing with the invariant culture
    ''' accepts surrounding whitespace and a leading sign, and throws on anything else, including an
    ''' empty string. Leading zeros vanish, so " 013 " becomes "13". A value outside the Long range
    ''' throws an OverflowException.
    ''' </summary>
    Private Shared Function DJOY0500IntLiteral(ByVal value As String) As String
        Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
