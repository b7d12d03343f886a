' Exports rows of table JISY08K7 for one prefecture, a NENDO range, a KBN value and optionally one
' insurer into a fixed-width Shift-JIS text file, writing four 1024-character lines per row, typed
' 01 to 04. DJOY070112 first assembles the SELECT text, using DJOY070112SqlNumber to turn the
' prefecture and insurer codes into bare numeric literals. It then creates the output file, runs
' the query through dbj.ExecuteSql2 and formats each row in reader order. For every row, Refer and
' Refer2 are called against 保険者マスタ and 基礎率 to get the insurer number to print, a one-digit DIV
' value and a rate scaled by 10^8. Two counters kept outside the method tie the steps together:
' OUTCNT is reset per call and decides in the Finally block whether the file is deleted, while
' JISCNT accumulates across calls.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '地域医療（元データ）情報 DJOY070112
    Public Function DJOY070112(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so the Finally block can dispose it on every path.
        Dim dbReader As OdbcDataReader = Nothing

        ' Collects the complete query: the column list, one of two WHERE clauses and the ORDER BY
        ' are appended in that order. The finished text is sent once, to dbj.ExecuteSql2, and only
        ' after the output file has been created.
        Dim strSELECT As String = ""        'データ抽出用ｾﾚｸﾄｽﾄｫ∬ｸ
        ' Rebuilt for each source row. It gathers all four lines of that row, CRLFs included, so
        ' that a single Write call puts them in the file together. It is cleared at the start of
        ' every loop pass, before record 01 is begun, so nothing from the previous row can leak
        ' into the next.
        Dim strRec As String = ""

        ' Fields are read back by alias, so the order of this list does not affect the output.
        ' Output order is fixed by the formatting code below.
        strSELECT = "select "
        ' NENDO is used three ways per row below: converted to a Date for nendo, parsed by
        ' DateTime.Parse and Date.Parse for the two-digit year in the headers, and inserted as its
        ' text form into the quoted 年度 condition of the 基礎率 lookup. The first two need a value
        ' that reads as a date.
        strSELECT = strSELECT & " tb1.NENDO as tb1_NENDO"
        ' TCD and HCD are used twice per row: once as header digits, and once as unquoted values
        ' inside the condition text passed to Refer and Refer2, where they pick the 保険者マスタ row for
        ' the insurer.
        strSELECT = strSELECT & ",tb1.TCD as tb1_TCD"
        ' HCD drives every master lookup of the row; only the printed insurer digits may come from
        ' OLDHCD instead.
        strSELECT = strSELECT & ",tb1.HCD as tb1_HCD"
        strSELECT = strSELECT & ",tb1.NENDO  as tb1_NENDO "
        ' The 120 J columns from here to J0193 are exactly the amounts the three amount records
        ' write: 43 for record 01, 38 for record 02 and 39 for record 03. The 44th field of record
        ' 01, K0811, is not a column of this table and comes from 基礎率.
        strSELECT = strSELECT & ",tb1.J0011 as tb1_J0011"
        strSELECT = strSELECT & ",tb1.J0012 as tb1_J0012"
        strSELECT = strSELECT & ",tb1.J0013 as tb1_J0013"
        strSELECT = strSELECT & ",tb1.J0015 as tb1_J0015"
        strSELECT = strSELECT & ",tb1.J0016 as tb1_J0016"
        strSELECT = strSELECT & ",tb1.J0017 as tb1_J0017"
        strSELECT = strSELECT & ",tb1.J0018 as tb1_J0018"
        strSELECT = strSELECT & ",tb1.J0019 as tb1_J0019"
        strSELECT = strSELECT & ",tb1.J0021 as tb1_J0021"
        strSELECT = strSELECT & ",tb1.J0022 as tb1_J0022"
        strSELECT = strSELECT & ",tb1.J0023 as tb1_J0023"
        strSELECT = strSELECT & ",tb1.J0025 as tb1_J0025"
        strSELECT = strSELECT & ",tb1.J0026 as tb1_J0026"
        strSELECT = strSELECT & ",tb1.J0027 as tb1_J0027"
        strSELECT = strSELECT & ",tb1.J0028 as tb1_J0028"
        strSELECT = strSELECT & ",tb1.J0029 as tb1_J0029"
        strSELECT = strSELECT & ",tb1.J0031 as tb1_J0031"
        strSELECT = strSELECT & ",tb1.J0032 as tb1_J0032"
        strSELECT = strSELECT & ",tb1.J0033 as tb1_J0033"
        strSELECT = strSELECT & ",tb1.J0035 as tb1_J0035"
        strSELECT = strSELECT & ",tb1.J0036 as tb1_J0036"
        strSELECT = strSELECT & ",tb1.J0037 as tb1_J0037"
        strSELECT = strSELECT & ",tb1.J0038 as tb1_J0038"
        strSELECT = strSELECT & ",tb1.J0039 as tb1_J0039"
        strSELECT = strSELECT & ",tb1.J0041 as tb1_J0041"
        strSELECT = strSELECT & ",tb1.J0042 as tb1_J0042"
        strSELECT = strSELECT & ",tb1.J0043 as tb1_J0043"
        strSELECT = strSELECT & ",tb1.J0045 as tb1_J0045"
        strSELECT = strSELECT & ",tb1.J0046 as tb1_J0046"
        strSELECT = strSELECT & ",tb1.J0047 as tb1_J0047"
        strSELECT = strSELECT & ",tb1.J0048 as tb1_J0048"
        strSELECT = strSELECT & ",tb1.J0049 as tb1_J0049"
        strSELECT = strSELECT & ",tb1.J0051 as tb1_J0051"
        strSELECT = strSELECT & ",tb1.J0052 as tb1_J0052"
        strSELECT = strSELECT & ",tb1.J0053 as tb1_J0053"
        strSELECT = strSELECT & ",tb1.J0055 as tb1_J0055"
        strSELECT = strSELECT & ",tb1.J0056 as tb1_J0056"
        strSELECT = strSELECT & ",tb1.J0057 as tb1_J0057"
        strSELECT = strSELECT & ",tb1.J0058 as tb1_J0058"
        strSELECT = strSELECT & ",tb1.J0059 as tb1_J0059"
        strSELECT = strSELECT & ",tb1.J0061 as tb1_J0061"
        strSELECT = strSELECT & ",tb1.J0062 as tb1_J0062"
        strSELECT = strSELECT & ",tb1.J0063 as tb1_J0063"
        ' J0071 to J0123, 38 columns, are written into record 02 in the same order as they are
        ' listed here.
        strSELECT = strSELECT & ",tb1.J0071 as tb1_J0071"
        strSELECT = strSELECT & ",tb1.J0072 as tb1_J0072"
        strSELECT = strSELECT & ",tb1.J0073 as tb1_J0073"
        strSELECT = strSELECT & ",tb1.J0075 as tb1_J0075"
        strSELECT = strSELECT & ",tb1.J0076 as tb1_J0076"
        strSELECT = strSELECT & ",tb1.J0078 as tb1_J0078"
        strSELECT = strSELECT & ",tb1.J0079 as tb1_J0079"
        strSELECT = strSELECT & ",tb1.J0081 as tb1_J0081"
        strSELECT = strSELECT & ",tb1.J0082 as tb1_J0082"
        strSELECT = strSELECT & ",tb1.J0083 as tb1_J0083"
        strSELECT = strSELECT & ",tb1.J0085 as tb1_J0085"
        strSELECT = strSELECT & ",tb1.J0086 as tb1_J0086"
        strSELECT = strSELECT & ",tb1.J0088 as tb1_J0088"
        strSELECT = strSELECT & ",tb1.J0089 as tb1_J0089"
        strSELECT = strSELECT & ",tb1.J0091 as tb1_J0091"
        strSELECT = strSELECT & ",tb1.J0092 as tb1_J0092"
        strSELECT = strSELECT & ",tb1.J0093 as tb1_J0093"
        strSELECT = strSELECT & ",tb1.J0095 as tb1_J0095"
        strSELECT = strSELECT & ",tb1.J0096 as tb1_J0096"
        strSELECT = strSELECT & ",tb1.J0098 as tb1_J0098"
        strSELECT = strSELECT & ",tb1.J0099 as tb1_J0099"
        strSELECT = strSELECT & ",tb1.J0101 as tb1_J0101"
        strSELECT = strSELECT & ",tb1.J0102 as tb1_J0102"
        strSELECT = strSELECT & ",tb1.J0103 as tb1_J0103"
        strSELECT = strSELECT & ",tb1.J0105 as tb1_J0105"
        strSELECT = strSELECT & ",tb1.J0106 as tb1_J0106"
        strSELECT = strSELECT & ",tb1.J0108 as tb1_J0108"
        strSELECT = strSELECT & ",tb1.J0109 as tb1_J0109"
        strSELECT = strSELECT & ",tb1.J0111 as tb1_J0111"
        strSELECT = strSELECT & ",tb1.J0112 as tb1_J0112"
        strSELECT = strSELECT & ",tb1.J0113 as tb1_J0113"
        strSELECT = strSELECT & ",tb1.J0115 as tb1_J0115"
        strSELECT = strSELECT & ",tb1.J0116 as tb1_J0116"
        strSELECT = strSELECT & ",tb1.J0118 as tb1_J0118"
        strSELECT = strSELECT & ",tb1.J0119 as tb1_J0119"
        strSELECT = strSELECT & ",tb1.J0121 as tb1_J0121"
        strSELECT = strSELECT & ",tb1.J0122 as tb1_J0122"
        strSELECT = strSELECT & ",tb1.J0123 as tb1_J0123"
        ' J0131 to J0193, 39 columns, feed record 03 in this order; the last of them, J0193, is
        ' scaled when it is written.
        strSELECT = strSELECT & ",tb1.J0131 as tb1_J0131"
        strSELECT = strSELECT & ",tb1.J0132 as tb1_J0132"
        strSELECT = strSELECT & ",tb1.J0133 as tb1_J0133"
        strSELECT = strSELECT & ",tb1.J0135 as tb1_J0135"
        strSELECT = strSELECT & ",tb1.J0136 as tb1_J0136"
        strSELECT = strSELECT & ",tb1.J0137 as tb1_J0137"
        strSELECT = strSELECT & ",tb1.J0138 as tb1_J0138"
        strSELECT = strSELECT & ",tb1.J0139 as tb1_J0139"
        strSELECT = strSELECT & ",tb1.J0141 as tb1_J0141"
        strSELECT = strSELECT & ",tb1.J0142 as tb1_J0142"
        strSELECT = strSELECT & ",tb1.J0143 as tb1_J0143"
        strSELECT = strSELECT & ",tb1.J0145 as tb1_J0145"
        strSELECT = strSELECT & ",tb1.J0146 as tb1_J0146"
        strSELECT = strSELECT & ",tb1.J0147 as tb1_J0147"
        strSELECT = strSELECT & ",tb1.J0148 as tb1_J0148"
        strSELECT = strSELECT & ",tb1.J0149 as tb1_J0149"
        strSELECT = strSELECT & ",tb1.J0151 as tb1_J0151"
        strSELECT = strSELECT & ",tb1.J0152 as tb1_J0152"
        strSELECT = strSELECT & ",tb1.J0161 as tb1_J0161"
        strSELECT = strSELECT & ",tb1.J0162 as tb1_J0162"
        strSELECT = strSELECT & ",tb1.J0163 as tb1_J0163"
        strSELECT = strSELECT & ",tb1.J0165 as tb1_J0165"
        strSELECT = strSELECT & ",tb1.J0166 as tb1_J0166"
        strSELECT = strSELECT & ",tb1.J0167 as tb1_J0167"
        strSELECT = strSELECT & ",tb1.J0168 as tb1_J0168"
        strSELECT = strSELECT & ",tb1.J0169 as tb1_J0169"
        strSELECT = strSELECT & ",tb1.J0171 as tb1_J0171"
        strSELECT = strSELECT & ",tb1.J0172 as tb1_J0172"
        strSELECT = strSELECT & ",tb1.J0173 as tb1_J0173"
        strSELECT = strSELECT & ",tb1.J0175 as tb1_J0175"
        strSELECT = strSELECT & ",tb1.J0176 as tb1_J0176"
        strSELECT = strSELECT & ",tb1.J0177 as tb1_J0177"
        strSELECT = strSELECT & ",tb1.J0178 as tb1_J0178"
        strSELECT = strSELECT & ",tb1.J0179 as tb1_J0179"
        strSELECT = strSELECT & ",tb1.J0181 as tb1_J0181"
        strSELECT = strSELECT & ",tb1.J0182 as tb1_J0182"
        strSELECT = strSELECT & ",tb1.J0191 as tb1_J0191"
        strSELECT = strSELECT & ",tb1.J0192 as tb1_J0192"
        strSELECT = strSELECT & ",tb1.J0193 as tb1_J0193"
        ' The ten input flags go only into record 04, one after another from flag 01 to flag 10,
        ' directly after its 100-character header.
        strSELECT = strSELECT & ",tb1.入力フラグ01 AS tb1_入力フラグ01"
        strSELECT = strSELECT & ",tb1.入力フラグ02 AS tb1_入力フラグ02"
        strSELECT = strSELECT & ",tb1.入力フラグ03 AS tb1_入力フラグ03"
        strSELECT = strSELECT & ",tb1.入力フラグ04 AS tb1_入力フラグ04"
        strSELECT = strSELECT & ",tb1.入力フラグ05 AS tb1_入力フラグ05"
        strSELECT = strSELECT & ",tb1.入力フラグ06 AS tb1_入力フラグ06"
        strSELECT = strSELECT & ",tb1.入力フラグ07 AS tb1_入力フラグ07"
        strSELECT = strSELECT & ",tb1.入力フラグ08 AS tb1_入力フラグ08"
        strSELECT = strSELECT & ",tb1.入力フラグ09 AS tb1_入力フラグ09"
        strSELECT = strSELECT & ",tb1.入力フラグ10 AS tb1_入力フラグ10"
        ' Both WHERE branches below keep a row only when its NENDO lies between the two year
        ' values, passed as quoted literals with single quotes doubled. Its TCD must equal the
        ' prefecture code, a 保険者マスタ row must exist for the same TCD and HCD, and the 報告マスタ row for
        ' that pair must have J_FPD equal to 1. Its HCD must be none of the fourteen codes 901 to
        ' 914, and its KBN must equal gKBN. A pair with no 報告マスタ row makes the subquery NULL, so
        ' the row is dropped. In VB a Nothing insurer number also equals "", so it takes the
        ' all-insurers branch.
        strSELECT = strSELECT & " from JISY08K7 as tb1 "
        ' An empty insurer number selects every insurer of the prefecture. Any other value is
        ' parsed as a number and limits the export to that insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Filters shared by both branches:
            strSELECT = strSELECT & " where " & _
                                                       " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                                                       "  " & _
                                                       " and " & _
                                                       "  tb1.TCD=" & DJOY070112SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                                                       " and " & _
                                                       "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                                                       " " & _
                                                       " and " & _
                                                       "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                                                       " and   HCD=tb1.HCD)=1" & _
                                                       " and " & _
                                                       " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                                                       "  " & _
                                                       " and " & _
                                                       "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Limits the export to one insurer by adding HCD as a numeric literal. The master and
            ' J_FPD checks still apply, so an insurer that fails them yields no rows and its file
            ' is deleted.
            strSELECT = strSELECT & " where " & _
                                                         " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                                                         "  " & _
                                                         " and " & _
                                                         "  tb1.TCD=" & DJOY070112SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                                                         "  " & _
                                                         " and " & _
                                                         "  tb1.HCD=" & DJOY070112SqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & _
                                                         " and " & _
                                                         "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                                                         " " & _
                                                         " and " & _
                                                         "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                                                         " and   HCD=tb1.HCD)=1" & _
                                                         " and " & _
                                                         " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                                                         "  " & _
                                                         " and " & _
                                                         "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If
        ' Rows are grouped by prefecture, then by insurer. NENDO is not part of the sort, so the
        ' order of years within one insurer is whatever the database returns.
        strSELECT = strSELECT & " ORDER BY TCD ASC , HCD ASC "

        ' A normal return always ends at True below, because every failure leaves through the
        ' rethrow.
        DJOY070112 = False
        ' Starts as Nothing so the Finally block can tell whether the StreamWriter was ever
        ' created. If the constructor throws, for example on a path that cannot be opened, there
        ' is nothing to dispose and the null check skips it.
        Dim Fileout As System.IO.StreamWriter = Nothing
        ' Opening the file, running the query and writing every row all happen inside this block.
        ' Each of their failures therefore passes through the Catch and then the Finally cleanup,
        ' in that order, before it reaches the caller.
        Try
            ' Code page 932 is Shift-JIS. The widths here count characters; digits, signs and
            ' spaces are one byte each in this encoding, so those fields are the same width in
            ' bytes.
            Dim w_svjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            ' Reset on every call. The Finally block reads it to decide whether the file is kept.
            OUTCNT = 0

            ' Opened with append set to False, so an existing file at gPATH is overwritten. The
            ' file is created before the query runs, which is why the Finally block may have to
            ' delete it.
            Fileout = New System.IO.StreamWriter(gPATH, False, w_svjis)

            ' The query runs only after the output file exists. If it throws, OUTCNT is still 0,
            ' and the Finally block removes the newly created empty file. The returned reader is
            ' kept in dbReader, declared before the Try, so the Finally block can dispose it as
            ' well.
            dbReader = dbj.ExecuteSql2(strSELECT)
            ' With no rows the loop is skipped, OUTCNT stays 0, and the Finally block deletes the
            ' file.
            If dbReader.HasRows = True Then
                ' Each pass reads one filtered JISY08K7 row, meaning one insurer and one year, and
                ' writes four lines for it. Rows come in ascending TCD and then HCD, as set by the
                ' ORDER BY, so all years of one insurer are adjacent in the file, though not in a
                ' fixed year order.
                Do Until dbReader.Read() = False

                    ' NENDO must convert to a date. A row whose value does not convert aborts the
                    ' whole export through the Catch below.
                    Dim nendo As Date = dbReader("tb1_NENDO")
                    ' The two-digit year is taken from the NENDO date, so a NENDO of 2018-04-01
                    ' gives "18".
                    Dim nendoYY As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yy")          '年度下２桁

                    ' The prefecture is written as two digits, so 1 gives "01". Val reads only the
                    ' leading numeric part of the value.
                    Dim nen As String = Val(dbReader("tb1_TCD")).ToString("00")                          '都道府県番号
                    ' An insurer whose master row has an old number is written under that old
                    ' number. An OLDHCD of "0" counts as none, and the current HCD is used. The
                    ' lookup itself filters on the current HCD.
                    Dim oldhcd As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))
                    ' The test is on the exact text "0". Any other non-empty OLDHCD is printed as
                    ' the insurer number. A value Val cannot read as digits, such as letters,
                    ' would then be printed as "000".
                    If oldhcd = "0" Then
                        ' Clearing it lets the single empty-text test below choose between the
                        ' current and the old number.
                        oldhcd = ""
                    End If
                    ' hcd feeds the insurer digits of all four lines. Record 01 formats it with
                    ' its own Val call, and records 02 to 04 use hcd3, computed from it. The
                    ' choice made here therefore decides characters 5 to 7 of the whole row group.
                    Dim hcd As String
                    ' Empty here means either that the master gave no old number or that an OLDHCD
                    ' of "0" was cleared above.
                    If oldhcd = "" Then
                        ' The reader value is turned into text here. An HCD of 5 becomes "5" and
                        ' is padded to "005" by hcd3 below.
                        hcd = dbReader("tb1_HCD")
                    Else
                        ' The old number replaces only the printed value. The DIV and OLDHCD
                        ' lookups and the query filter still go by the row's current HCD.
                        hcd = oldhcd
                    End If
                    ' Pads to at least three digits, so 5 gives "005". A number above 999 is
                    ' written in full rather than reduced to its last three digits, and it widens
                    ' the header.
                    Dim hcd3 As String = Val(hcd).ToString("000")                                        '保険者番号（下３桁）

                    ' The run date is read once per row, so an export that runs across midnight
                    ' can carry two dates, but every record of one row, 01 included, uses this
                    ' value.
                    Dim shoridate = Date.Today.ToString("yyMMdd")                                                                                 '処理年月日

                    ' One digit taken from the insurer master's DIV. Val turns non-numeric text
                    ' into 0.
                    Dim kanji As String = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")                    '漢字区分（1:JIS漢字 2：その他）

                    ' The rate for the row's own year with 区分コード 13 is scaled by 10^8 and kept as
                    ' text, which gives it eight implied decimal places: a rate of 0.0123 becomes
                    ' 1230000. It is looked up once per row, so different years in the range can
                    ' carry different rates.
                    Dim K0811 As String = CDec(Refer2("基礎率", "率", "年度='" & dbReader("tb1_NENDO") & "'" & " AND " & "区分コード" & "=" & "13") * 100000000)
                    ' Every record is exactly 1024 characters plus CRLF. It starts with a
                    ' 100-character header: year 2, prefecture 2, insurer 3, record type 2, run
                    ' date 6, kanji flag 1, then 84 spaces. The record's fields follow, then a
                    ' space pad sized to reach 1024. Adding or removing an amount means changing
                    ' that record's pad by 13.
                    strRec = ""


                'レコード区分01：基本項目２
                strRec = strRec & Date.Parse(dbReader("tb1_NENDO")).ToString("yy")
                ' Characters 3 and 4 of the line, computed the same way as nen, so 13 gives "13"
                ' and 7 gives "07". Characters 1 and 2, the two-digit year, were appended just
                ' before.
                strRec = strRec & Val(dbReader("tb1_TCD")).ToString("00")                                                                  '都道府県番号
                ' Characters 5 to 7, formatted from hcd. These are the same digits as hcd3,
                ' including the old insurer number when OLDHCD is set.
                strRec = strRec & Val(hcd).ToString("000")
                ' Characters 8 and 9 carry the record type. The other three records put 02, 03 and
                ' 04 in the same place, so these two characters are what tells the four lines of
                ' one row apart.
                strRec = strRec & "01"
                ' Characters 10 to 15 hold the run date as two-digit year, month and day, taken
                ' from the local clock.
                strRec = strRec & shoridate                                                                                 '処理年月日
                ' Character 16. This is a second DIV lookup for the same row, separate from the
                ' one stored in kanji. Record 01 therefore matches the later records only if that
                ' master value is the same on both reads. A DIV of 10 or more prints two digits
                ' and pushes every later column of this line one place right.
                strRec = strRec & Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")                        '漢字区分（1:JIS漢字 2：その他）
                ' Characters 17 to 100 are blank. The amounts start at character 101 only when
                ' each header part above kept its width.
                strRec = strRec & Space(84)                                                                         '予備
                ' The K0811 text is compared and parsed as a number. Zero takes the "0" sign, like
                ' any positive value.
                If (K0811 >= 0) Then
                    ' K0811 fills characters 101 to 113. A rate stored as 0.0123 gives K0811
                    ' "1230000", and this branch writes "0" followed by "000001230000". The lookup
                    ' condition depends only on the row's NENDO and 区分コード 13, so every insurer of
                    ' the same year carries the same K0811.
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(K0811)).ToString("000000000000")
                Else
                    ' A rate of -0.0123 gives "-1230000" and is written as "-000001230000".
                    ' Math.Abs removes the sign from the digits, so the minus appears only once,
                    ' in the first character.
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(K0811)).ToString("000000000000")
                End If
                ' Each amount is 13 characters: a sign character, then the absolute value
                ' zero-padded to 12 digits. The sign is "0" for zero or positive and "-" for
                ' negative, so 1234 gives "0000000001234" and -1234 gives "-000000001234". The
                ' value passes through its string form and Decimal.Parse in the current culture.
                ' The format rounds any fraction to a whole number. It does not cut digits, so a
                ' magnitude of 10^12 or more widens the field and shifts every later column.
                If dbReader("tb1_J0011") >= 0 Then
                    ' J0011 is field 2 of record 01, characters 114 to 126. In all three amount
                    ' records, field k starts at character 88 + 13k, which puts K0811 at 101 and
                    ' J0063, field 44, at 660. Positions count from 1 within the line and equal
                    ' byte positions, because only digits, signs and spaces occupy them.
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000")
                Else
                    ' The sign test reads the raw value, but the digits come from its rounded
                    ' absolute value. A small negative amount such as -0.4 therefore goes here and
                    ' is written as "-000000000000", a minus sign over zero digits.
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000")
                End If
                ' A value of exactly 0 passes the test and is written as thirteen zeros, the same
                ' as a positive value that rounds to 0, such as 0.4.
                If dbReader("tb1_J0012") >= 0 Then
                    ' Decimal.Parse sees the text of the reader value. Text that is not a plain
                    ' number, such as exponent notation, throws here and aborts the export through
                    ' the Catch.
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0013") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000")
                End If
                ' J0015 is field 5, characters 153 to 165.
                If dbReader("tb1_J0015") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0016") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000")
                End If
                ' J0017 is field 6, characters 166 to 178.
                If dbReader("tb1_J0017") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0018") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0019") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000")
                End If
                ' J0021 is field 10, characters 218 to 230.
                If dbReader("tb1_J0021") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0021"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0021"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0022") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0022"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0022"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0023") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0023"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0023"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0025") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0025"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0025"))).ToString("000000000000")
                End If
                ' J0026 is field 14, characters 270 to 282.
                If dbReader("tb1_J0026") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0026"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0026"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0027") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0027"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0027"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0028") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0028"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0028"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0029") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0029"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0029"))).ToString("000000000000")
                End If
                ' J0031 is field 18, characters 322 to 334.
                If dbReader("tb1_J0031") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0031"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0031"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0032") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0032"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0032"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0033") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0033"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0033"))).ToString("000000000000")
                End If
                ' J0035 is field 21, characters 361 to 373.
                If dbReader("tb1_J0035") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0035"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0035"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0036") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0036"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0036"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0037") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0037"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0037"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0038") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0038"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0038"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0039") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0039"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0039"))).ToString("000000000000")
                End If
                ' J0041 is field 26, characters 426 to 438.
                If dbReader("tb1_J0041") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0041"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0041"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0042") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0042"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0042"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0043") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0043"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0043"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0045") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0045"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0045"))).ToString("000000000000")
                End If
                ' J0046 is field 30, characters 478 to 490.
                If dbReader("tb1_J0046") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0046"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0046"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0047") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0047"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0047"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0048") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0048"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0048"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0049") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0049"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0049"))).ToString("000000000000")
                End If
                ' J0051 is field 34, characters 530 to 542.
                If dbReader("tb1_J0051") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0051"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0051"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0052") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0052"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0052"))).ToString("000000000000")
                End If
                ' J0053 is field 36, characters 556 to 568.
                If dbReader("tb1_J0053") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0053"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0053"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0055") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0055"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0055"))).ToString("000000000000")
                End If
                ' J0056 is field 38, characters 582 to 594.
                If dbReader("tb1_J0056") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0056"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0056"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0057") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0057"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0057"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0058") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0058"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0058"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0059") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0059"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0059"))).ToString("000000000000")
                End If
                ' J0061 is field 42, characters 634 to 646. J0062 and J0063 follow, and the amount
                ' area ends at character 672.
                If dbReader("tb1_J0061") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0061"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0061"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0062") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0062"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0062"))).ToString("000000000000")
                End If
                ' J0063 closes record 01. Adding one more amount after it would move the end of
                ' data to 685, leaving 339 spaces of filler to reach 1024.
                If dbReader("tb1_J0063") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0063"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0063"))).ToString("000000000000")
                End If
                    ' 100 header characters plus 44 fields of 13 make 672, so 352 spaces bring the
                    ' record to 1024.
                    strRec = strRec & Space(352)                                                      '予備
                    ' Ends record 01. With the CRLF each line takes 1026 bytes. When every line
                    ' keeps its width, the 01 line of row n starts at byte offset (n - 1) times
                    ' 4104, for example at 4104 for the second row.
                    strRec = strRec & vbCrLf

                'レコード区分02：その他１
                strRec = strRec & nendoYY
                ' Records 02 to 04 reuse the key values computed once for the row, so their year,
                ' prefecture, insurer and kanji flag match one another. Record 01 builds the same
                ' fields through its own lookups, and only the record type code differs between
                ' lines.
                strRec = strRec & nen
                ' These are the same digits as record 01's characters 5 to 7, so the old insurer
                ' number appears here too when one is set.
                strRec = strRec & hcd3
                    ' Record type 02 goes in characters 8 and 9.
                    strRec = strRec & "02"
                    strRec = strRec & shoridate
                    strRec = strRec & kanji
                    ' Pads the 16 header characters to 100, so J0071 begins at character 101.
                    strRec = strRec & Space(84)

                ' A field's position comes only from its place in this sequence. The J numbers
                ' skip values, so a column's offset is its count in the list, not its number.
                If dbReader("tb1_J0071") >= 0 Then
                    ' Record 02 has no leading rate, so its first J column takes the first amount
                    ' slot, characters 101 to 113.
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0071"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0071"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0072") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0072"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0072"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0073") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0073"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0073"))).ToString("000000000000")
                End If
                ' J0075 is field 4 of record 02, characters 140 to 152.
                If dbReader("tb1_J0075") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0075"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0075"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0076") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0076"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0076"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0078") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0078"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0078"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0079") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0079"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0079"))).ToString("000000000000")
                End If
                ' J0081 is field 8, characters 192 to 204.
                If dbReader("tb1_J0081") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0081"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0081"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0082") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0082"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0082"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0083") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0083"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0083"))).ToString("000000000000")
                End If
                ' J0085 is field 11, characters 231 to 243.
                If dbReader("tb1_J0085") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0085"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0085"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0086") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0086"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0086"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0088") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0088"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0088"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0089") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0089"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0089"))).ToString("000000000000")
                End If
                ' J0091 is field 15, characters 283 to 295.
                If dbReader("tb1_J0091") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0091"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0091"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0092") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0092"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0092"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0093") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0093"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0093"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0095") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0095"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0095"))).ToString("000000000000")
                End If
                ' J0096 is field 19, characters 335 to 347.
                If dbReader("tb1_J0096") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0096"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0096"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0098") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0098"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0098"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0099") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0099"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0099"))).ToString("000000000000")
                End If
                ' J0101 is field 22, characters 374 to 386.
                If dbReader("tb1_J0101") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0101"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0101"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0102") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0102"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0102"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0103") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0103"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0103"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0105") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0105"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0105"))).ToString("000000000000")
                End If
                ' J0106 is field 26, characters 426 to 438.
                If dbReader("tb1_J0106") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0106"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0106"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0108") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0108"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0108"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0109") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0109"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0109"))).ToString("000000000000")
                End If
                ' J0111 is field 29, characters 465 to 477.
                If dbReader("tb1_J0111") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0111"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0111"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0112") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0112"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0112"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0113") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0113"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0113"))).ToString("000000000000")
                End If
                ' J0115 is field 32, characters 504 to 516.
                If dbReader("tb1_J0115") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0115"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0115"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0116") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0116"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0116"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0118") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0118"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0118"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0119") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0119"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0119"))).ToString("000000000000")
                End If
                ' J0121 is field 36, characters 556 to 568. J0122 and J0123 complete the 38 fields
                ' at character 594.
                If dbReader("tb1_J0121") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0121"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0121"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0122") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0122"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0122"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0123") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0123"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0123"))).ToString("000000000000")
                End If

                    ' 100 header characters plus 38 fields of 13 make 594, so 430 spaces bring the
                    ' record to 1024.
                    strRec = strRec & Space(430)                                                      '予備
                    ' Ends record 02, which begins 1026 bytes after the row's 01 line when record
                    ' 01 kept its width.
                    strRec = strRec & vbCrLf

                'レコード区分03：その他２
                strRec = strRec & nendoYY
                strRec = strRec & nen
                strRec = strRec & hcd3
                    ' Record type 03. The four lines of a row always follow one another as 01, 02,
                    ' 03, 04, because they are concatenated before the single Write.
                    strRec = strRec & "03"
                    strRec = strRec & shoridate
                    strRec = strRec & kanji
                    ' All four record types keep this 100-character header, so every line's data
                    ' starts at character 101.
                    strRec = strRec & Space(84)

                ' J0131 is field 1 of record 03, characters 101 to 113.
                If dbReader("tb1_J0131") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0131"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0131"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0132") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0132"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0132"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0133") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0133"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0133"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0135") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0135"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0135"))).ToString("000000000000")
                End If
                ' J0136 is field 5, characters 153 to 165.
                If dbReader("tb1_J0136") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0136"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0136"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0137") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0137"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0137"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0138") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0138"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0138"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0139") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0139"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0139"))).ToString("000000000000")
                End If
                ' J0141 is field 9, characters 205 to 217.
                If dbReader("tb1_J0141") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0141"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0141"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0142") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0142"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0142"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0143") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0143"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0143"))).ToString("000000000000")
                End If
                ' J0145 is field 12, characters 244 to 256.
                If dbReader("tb1_J0145") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0145"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0145"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0146") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0146"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0146"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0147") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0147"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0147"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0148") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0148"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0148"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0149") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0149"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0149"))).ToString("000000000000")
                End If
                ' J0151 is field 17, characters 309 to 321, and J0152 follows at 322.
                If dbReader("tb1_J0151") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0151"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0151"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0152") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0152"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0152"))).ToString("000000000000")
                End If
                ' J0161 is field 19, characters 335 to 347.
                If dbReader("tb1_J0161") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0161"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0161"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0162") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0162"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0162"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0163") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0163"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0163"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0165") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0165"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0165"))).ToString("000000000000")
                End If
                ' J0166 is field 23, characters 387 to 399.
                If dbReader("tb1_J0166") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0166"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0166"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0167") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0167"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0167"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0168") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0168"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0168"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0169") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0169"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0169"))).ToString("000000000000")
                End If
                ' J0171 is field 27, characters 439 to 451.
                If dbReader("tb1_J0171") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0171"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0171"))).ToString("000000000000")
                End If
                ' J0172 is field 28, characters 452 to 464.
                If dbReader("tb1_J0172") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0172"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0172"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0173") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0173"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0173"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0175") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0175"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0175"))).ToString("000000000000")
                End If
                ' J0176 is field 31, characters 491 to 503.
                If dbReader("tb1_J0176") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0176"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0176"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0177") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0177"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0177"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0178") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0178"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0178"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0179") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0179"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0179"))).ToString("000000000000")
                End If
                ' J0181 is field 35, characters 543 to 555.
                If dbReader("tb1_J0181") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0181"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0181"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0182") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0182"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0182"))).ToString("000000000000")
                End If
                ' J0191 is field 37, characters 569 to 581, and J0192 follows at 582.
                If dbReader("tb1_J0191") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0191"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0191"))).ToString("000000000000")
                End If
                If dbReader("tb1_J0192") >= 0 Then
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0192"))).ToString("000000000000")
                Else
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0192"))).ToString("000000000000")
                End If
                ' J0193 is field 39, the last of record 03, characters 595 to 607. The sign test
                ' runs on the unscaled value, which has the same sign as the product written
                ' below.
                If dbReader("tb1_J0193") >= 0 Then
                    ' J0193 is scaled by 10^8 before formatting, the same way as K0811, so 0.5 is
                    ' written as "0000050000000". Every other amount in the file is written
                    ' unscaled.
                    strRec = strRec & "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0193") * 100000000)).ToString("000000000000")
                Else
                    ' A negative J0193 scales the same way: -0.5 becomes -50000000 and is written
                    ' as "-000050000000". The product is formed from the reader value before its
                    ' text reaches Decimal.Parse, so the factor applies to the stored number, and
                    ' rounding happens only in the final format.
                    strRec = strRec & "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0193") * 100000000)).ToString("000000000000")
                End If

                    ' 100 header characters plus 39 fields of 13 make 607, so 417 spaces bring the
                    ' record to 1024.
                    strRec = strRec & Space(417)                                                      '予備
                    ' Ends record 03, which begins 2052 bytes after the row's 01 line when the
                    ' earlier lines kept their widths.
                    strRec = strRec & vbCrLf

                'レコード区分04：その他３
                strRec = strRec & nendoYY
                ' Record 04 carries no amounts, only the ten input flags after the header.
                strRec = strRec & nen
                ' Uses hcd3, like records 02 and 03, so all four lines share characters 5 to 7.
                strRec = strRec & hcd3
                    ' Type 04 is the last line of each row's group.
                    strRec = strRec & "04"
                    strRec = strRec & shoridate
                    strRec = strRec & kanji
                    ' The flags begin at character 101, the slot where the other records put their
                    ' first amount.
                    strRec = strRec & Space(84)


                ' The flags are appended as stored, with no padding or trimming. A flag of any
                ' length other than one character changes the record width.
                strRec = strRec & dbReader("tb1_入力フラグ01")
                ' With one-character flags, flag 01 sits at character 101, flag 02 at 102, and so
                ' on up to flag 10 at 110.
                strRec = strRec & dbReader("tb1_入力フラグ02")
                strRec = strRec & dbReader("tb1_入力フラグ03")
                strRec = strRec & dbReader("tb1_入力フラグ04")
                strRec = strRec & dbReader("tb1_入力フラグ05")
                strRec = strRec & dbReader("tb1_入力フラグ06")
                strRec = strRec & dbReader("tb1_入力フラグ07")
                strRec = strRec & dbReader("tb1_入力フラグ08")
                strRec = strRec & dbReader("tb1_入力フラグ09")
                ' Flag 10 is the last data of the row. The filler and CRLF below finish the 04
                ' line.
                strRec = strRec & dbReader("tb1_入力フラグ10")
                    ' 100 header characters plus 10 flag characters make 110. The 914 spaces reach
                    ' 1024 only when every flag renders as exactly one character.
                    strRec = strRec & Space(914)                                                      '予備
                    ' Ends record 04 and the row's group of four. This line begins 3078 bytes
                    ' after the 01 line, and the next row's 01 line follows directly after it.
                    strRec = strRec & vbCrLf


                ' All four records of a row are built in one string and written together. A row
                ' that fails while being formatted therefore adds none of its lines.
                Fileout.Write(strRec)
                ' OUTCNT counts source rows, one per insurer and year, not lines. The file holds
                ' four lines for each count.
                OUTCNT = OUTCNT + 1
            Loop
            End If

            ' Close flushes the writer's buffered text inside the Try, so an error while writing
            ' the last of it is still wrapped by the Catch. The Dispose in the Finally block then
            ' meets a writer that is already closed.
            Fileout.Close()
        Catch ex As Exception
            ' Adds the method name to the message and keeps the original as the inner exception.
            ' Failures reach the caller as exceptions, never as a False result.
            Throw New Exception("DJOY070112 " & ex.Message, ex)
        Finally
            ' This comes before the delete check below so that, on a failure path, the file at
            ' gPATH is no longer held open by the writer when it is removed.
            If Fileout IsNot Nothing Then Fileout.Dispose()
            ' This runs on success and failure alike. With no row written, the file is removed, so
            ' an empty year range or an insurer filtered out by the query leaves no file.
            ' Otherwise the row count is added to JISCNT. JISCNT is never reset in this method, so
            ' it totals rows across calls.
            If OUTCNT = 0 And IO.File.Exists(gPATH) = True Then
                ' Deletes only when not a single row was written. After a failure part-way
                ' through, the rows written before it remain in the file, and the other branch
                ' adds their count to JISCNT.
                IO.File.Delete(gPATH)
            Else
                ' Also taken when OUTCNT is 0 but no file exists at gPATH, for example when the
                ' StreamWriter could not be created. JISCNT then grows by 0.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is released last, after the file decision. It is still Nothing when the
            ' failure came before ExecuteSql2 returned, for example when the output file could not
            ' be opened.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        DJOY070112 = True
    End Function

    ''' <summary>
    ''' Turns a prefecture or insurer code into a bare numeric SQL literal. The text is parsed with
    ''' invariant-culture number rules and written back, so " 1,234 " becomes 1234 and "013" becomes
    ''' 13. Empty or non-numeric input throws FormatException while the query text is built. That
    ''' happens before the Try, so the exception is not wrapped and no file is opened.
    ''' </summary>
    Private Function DJOY070112SqlNumber(ByVal value As String) As String
        ' NumberStyles.Number also accepts a leading or trailing sign and a decimal point, and
        ' Decimal keeps trailing zeros, so "-3" is written as -3 and "1.50" as 1.50. Exponent
        ' notation such as "1E3" is not accepted and throws.
        Return Decimal.Parse(value, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
