' Exports one year's coefficient rows from table JISY0832 to a Shift_JIS CSV file for one
' prefecture, either for a single insurer or for every insurer flagged in 保険者マスタ. JY07026CV builds
' the SELECT text, opens the file, writes a quoted header row, then reads rows through
' DBJ.ExecuteSql2 and writes one CSV line per row. Each line gets the insurer's name from Refer
' and passes through CNM_CUT before it is written. Rows written are counted: a run that writes no
' data row deletes the file, and otherwise the count is added to JISCNT. Failures are rethrown
' with the method name as a prefix, and the Finally block closes the writer if it is still open
' and disposes the reader.
Imports TALBETRA.CmnCalendar
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports System.Web

Partial Public Class FPDCLASSjcsv


    '**
    '**********************************************************************
    '*
    '*　機能　：JY07026CV国保年度係数データ（全項目）
    '* 
    '**********************************************************************
    Public Function JY07026CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False until the very end. A failure inside the Try leaves through the
        ' rethrown exception, not through a False return, so a caller sees False only if it
        ' ignores that exception.
        JY07026CV = False

        ' Stays Nothing until the query runs, and the Finally block relies on that to skip
        ' disposal when a failure comes first.
        Dim rsRecept As OdbcDataReader = Nothing

        Dim sql As String = ""
        ' Holds CSV text, not SQL, despite its name. It is reused for the header line and then for
        ' each data line.
        Dim sqlCsv As String = ""
        Dim WriterObj As StreamWriter
        ' Tracks whether WriterObj still needs closing. Finally closes it only when the normal
        ' Close inside the Try was not reached.
        Dim bWriterObjFlg As Boolean = False
        ' Counts the data rows written. Zero makes the Finally block delete the output file, and a
        ' nonzero value is added to JISCNT.
        Dim CN_CSV As Integer = 0

        '**********************************************************************
        '*　ＳＱＬ
        '**********************************************************************
        '試算結果
        sql = "SELECT "
        ' Each column is aliased with a tb1_ prefix, and the row loop reads values by those
        ' aliases, so renaming a column here means changing the matching rsRecept lookup as well.
        ' TCD is selected only for the insurer-name lookup and is not written as its own CSV
        ' field.
        sql &= " tb1.TCD As tb1_TCD"
        sql &= ",tb1.NENDO As tb1_NENDO"
        sql &= ",tb1.HCD As tb1_HCD"
        sql &= ",tb1.J0001 As tb1_J0001"
        sql &= ",tb1.J0011 As tb1_J0011"
        sql &= ",tb1.J0012 As tb1_J0012"
        sql &= ",tb1.J0013 As tb1_J0013"
        sql &= ",tb1.J0015 As tb1_J0015"
        sql &= ",tb1.J0016 As tb1_J0016"
        sql &= ",tb1.J0017 As tb1_J0017"
        sql &= ",tb1.J0018 As tb1_J0018"
        sql &= ",tb1.J0019 As tb1_J0019"
        sql &= ",tb1.J0021 As tb1_J0021"
        sql &= ",tb1.J0022 As tb1_J0022"
        sql &= ",tb1.J0023 As tb1_J0023"
        sql &= ",tb1.J0025 As tb1_J0025"
        sql &= ",tb1.J0026 As tb1_J0026"
        sql &= ",tb1.J0027 As tb1_J0027"
        sql &= ",tb1.J0028 As tb1_J0028"
        sql &= ",tb1.J0029 As tb1_J0029"
        sql &= ",tb1.J0031 As tb1_J0031"
        sql &= ",tb1.J0032 As tb1_J0032"
        sql &= ",tb1.J0033 As tb1_J0033"
        sql &= ",tb1.J0035 As tb1_J0035"
        sql &= ",tb1.J0036 As tb1_J0036"
        sql &= ",tb1.J0037 As tb1_J0037"
        sql &= ",tb1.J0038 As tb1_J0038"
        sql &= ",tb1.J0039 As tb1_J0039"
        sql &= ",tb1.J0041 As tb1_J0041"
        sql &= ",tb1.J0042 As tb1_J0042"
        sql &= ",tb1.J0043 As tb1_J0043"
        sql &= ",tb1.J0045 As tb1_J0045"
        sql &= ",tb1.J0046 As tb1_J0046"
        sql &= ",tb1.J0047 As tb1_J0047"
        sql &= ",tb1.J0048 As tb1_J0048"
        sql &= ",tb1.J0049 As tb1_J0049"
        sql &= ",tb1.J0051 As tb1_J0051"
        sql &= ",tb1.J0052 As tb1_J0052"
        sql &= ",tb1.J0053 As tb1_J0053"
        sql &= ",tb1.J0055 As tb1_J0055"
        sql &= ",tb1.J0056 As tb1_J0056"
        sql &= ",tb1.J0057 As tb1_J0057"
        sql &= ",tb1.J0058 As tb1_J0058"
        sql &= ",tb1.J0059 As tb1_J0059"
        sql &= ",tb1.J0061 As tb1_J0061"
        sql &= ",tb1.J0062 As tb1_J0062"
        sql &= ",tb1.J0071 As tb1_J0071"
        sql &= ",tb1.J0072 As tb1_J0072"
        sql &= ",tb1.J0073 As tb1_J0073"
        sql &= ",tb1.J0075 As tb1_J0075"
        sql &= ",tb1.J0076 As tb1_J0076"
        sql &= ",tb1.J0078 As tb1_J0078"
        sql &= ",tb1.J0079 As tb1_J0079"
        sql &= ",tb1.J0081 As tb1_J0081"
        sql &= ",tb1.J0082 As tb1_J0082"
        sql &= ",tb1.J0083 As tb1_J0083"
        sql &= ",tb1.J0085 As tb1_J0085"
        sql &= ",tb1.J0086 As tb1_J0086"
        sql &= ",tb1.J0088 As tb1_J0088"
        sql &= ",tb1.J0089 As tb1_J0089"
        sql &= ",tb1.J0091 As tb1_J0091"
        sql &= ",tb1.J0092 As tb1_J0092"
        sql &= ",tb1.J0093 As tb1_J0093"
        sql &= ",tb1.J0095 As tb1_J0095"
        sql &= ",tb1.J0096 As tb1_J0096"
        sql &= ",tb1.J0098 As tb1_J0098"
        sql &= ",tb1.J0099 As tb1_J0099"
        sql &= ",tb1.J0101 As tb1_J0101"
        sql &= ",tb1.J0102 As tb1_J0102"
        sql &= ",tb1.J0103 As tb1_J0103"
        sql &= ",tb1.J0105 As tb1_J0105"
        sql &= ",tb1.J0106 As tb1_J0106"
        sql &= ",tb1.J0108 As tb1_J0108"
        sql &= ",tb1.J0109 As tb1_J0109"
        sql &= ",tb1.J0111 As tb1_J0111"
        sql &= ",tb1.J0112 As tb1_J0112"
        sql &= ",tb1.J0113 As tb1_J0113"
        sql &= ",tb1.J0115 As tb1_J0115"
        sql &= ",tb1.J0116 As tb1_J0116"
        sql &= ",tb1.J0118 As tb1_J0118"
        sql &= ",tb1.J0119 As tb1_J0119"
        sql &= ",tb1.J0121 As tb1_J0121"
        sql &= ",tb1.J0122 As tb1_J0122"
        sql &= ",tb1.J0131 As tb1_J0131"
        sql &= ",tb1.J0132 As tb1_J0132"
        sql &= ",tb1.J0133 As tb1_J0133"
        sql &= ",tb1.J0135 As tb1_J0135"
        sql &= ",tb1.J0136 As tb1_J0136"
        sql &= ",tb1.J0137 As tb1_J0137"
        sql &= ",tb1.J0138 As tb1_J0138"
        sql &= ",tb1.J0139 As tb1_J0139"
        sql &= ",tb1.J0141 As tb1_J0141"
        sql &= ",tb1.J0142 As tb1_J0142"
        sql &= ",tb1.J0143 As tb1_J0143"
        sql &= ",tb1.J0145 As tb1_J0145"
        sql &= ",tb1.J0146 As tb1_J0146"
        sql &= ",tb1.J0147 As tb1_J0147"
        sql &= ",tb1.J0148 As tb1_J0148"
        sql &= ",tb1.J0149 As tb1_J0149"
        sql &= ",tb1.J0151 As tb1_J0151"
        sql &= ",tb1.J0152 As tb1_J0152"
        sql &= ",tb1.J0161 As tb1_J0161"
        sql &= ",tb1.J0162 As tb1_J0162"
        sql &= ",tb1.J0163 As tb1_J0163"
        sql &= ",tb1.J0165 As tb1_J0165"
        sql &= ",tb1.J0166 As tb1_J0166"
        sql &= ",tb1.J0167 As tb1_J0167"
        sql &= ",tb1.J0168 As tb1_J0168"
        sql &= ",tb1.J0169 As tb1_J0169"
        sql &= ",tb1.J0171 As tb1_J0171"
        sql &= ",tb1.J0172 As tb1_J0172"
        sql &= ",tb1.J0173 As tb1_J0173"
        sql &= ",tb1.J0175 As tb1_J0175"
        sql &= ",tb1.J0176 As tb1_J0176"
        sql &= ",tb1.J0177 As tb1_J0177"
        sql &= ",tb1.J0178 As tb1_J0178"
        sql &= ",tb1.J0179 As tb1_J0179"
        sql &= ",tb1.J0181 As tb1_J0181"
        sql &= ",tb1.J0182 As tb1_J0182"
        sql &= ",tb1.J0191 As tb1_J0191"
        sql &= ",tb1.J0192 As tb1_J0192"
        sql &= ",tb1.J0193 As tb1_J0193"
        ' Rows come only from JISY0832. The insurer master is consulted through a correlated
        ' subquery in the WHERE clause rather than a join, so the master does not multiply the
        ' exported rows.
        sql &= " from JISY0832 As tb1 "

        '年度
        '都道府県
        '保険者
        '2020/05/13 保険者マスタ追加
        sql &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        '2020/11/11　東京都長寿医療対応
        sql &= " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' The year is inserted as quoted text with single quotes doubled. The prefecture and
        ' insurer numbers go through Val, which keeps only a leading number: "13" gives 13, and
        ' text that does not start with a digit gives 0, matching no real code.
        sql &= " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "
        ' g選択 is written into the SQL as a literal, so the text reads 0=0, 1=0 and so on. Because
        ' AND binds tighter than OR, the filter is (HCD equals the given insurer AND g選択=0) OR
        ' (master SEL=1 AND g選択=1). A value of 0 exports the one insurer. A value of 1 ignores
        ' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and exports every insurer of the prefecture whose master row has SEL=1. Any
        ' other value matches no row.
        sql &= " and  " & g選択 & "=0"
        sql &= " or "
        ' The subquery is correlated on both TCD and HCD. A JISY0832 row without a master row
        ' yields NULL here, which is not equal to 1, so that row is left out in mode 1.
        sql &= " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 "
        '2020/11/11　東京都長寿医療対応
        sql &= " and  " & g選択 & "=1)) and tb1.HCD between 001 and 299 "

        '並び
        sql &= " ORDER BY"
        ' Both modes are also limited to insurer numbers 1 through 299, because the literal 001 is
        ' just 1. The output is sorted by year and then by insurer number. Since only one year
        ' passes the filter, this is in effect insurer order.
        sql &= " tb1.NENDO ASC"
        sql &= " , tb1.HCD ASC "

        '**********************************************************************
        '*　ＣＳＶファイルオープン(テキストファイル作成するのより）
        '**********************************************************************
        JY07026CV = False
        'SJIS（半角カタカナ）
        Dim sjisEnc As Encoding = System.Text.Encoding.GetEncoding(932)
        ' Code page 932 is Shift_JIS, so half-width katakana and kanji are written in that
        ' encoding. False overwrites any existing file at pPATH. This line runs before the Try, so
        ' a failure to open the file propagates without the method-name prefix and skips the
        ' Finally cleanup.
        WriterObj = New StreamWriter(pPATH, False, sjisEnc)
        ' Set right after opening, so Finally knows the writer is open if anything below fails.
        bWriterObjFlg = True

        ' Anything thrown from here on is rewrapped with the method name and still reaches the
        ' cleanup in Finally.
        Try

            '**********************************************************************
            '*　項目行作成
            '**********************************************************************
            sqlCsv = ""
            ' The header lists the output columns in the order the row loop appends values: year,
            ' insurer number, insurer name, then the J columns. Adding or removing a column needs
            ' the same change here, in the SELECT list and in the loop, or the headers and values
            ' shift against each other.
            sqlCsv &= """年度"""
            sqlCsv &= ",""保険者番号"""
            sqlCsv &= ",""保険者名"""
            sqlCsv &= ",""J0001"""
            sqlCsv &= ",""J0011"""
            sqlCsv &= ",""J0012"""
            sqlCsv &= ",""J0013"""
            sqlCsv &= ",""J0015"""
            sqlCsv &= ",""J0016"""
            sqlCsv &= ",""J0017"""
            sqlCsv &= ",""J0018"""
            sqlCsv &= ",""J0019"""
            sqlCsv &= ",""J0021"""
            sqlCsv &= ",""J0022"""
            sqlCsv &= ",""J0023"""
            sqlCsv &= ",""J0025"""
            sqlCsv &= ",""J0026"""
            sqlCsv &= ",""J0027"""
            sqlCsv &= ",""J0028"""
            sqlCsv &= ",""J0029"""
            sqlCsv &= ",""J0031"""
            sqlCsv &= ",""J0032"""
            sqlCsv &= ",""J0033"""
            sqlCsv &= ",""J0035"""
            sqlCsv &= ",""J0036"""
            sqlCsv &= ",""J0037"""
            sqlCsv &= ",""J0038"""
            sqlCsv &= ",""J0039"""
            sqlCsv &= ",""J0041"""
            sqlCsv &= ",""J0042"""
            sqlCsv &= ",""J0043"""
            sqlCsv &= ",""J0045"""
            sqlCsv &= ",""J0046"""
            sqlCsv &= ",""J0047"""
            sqlCsv &= ",""J0048"""
            sqlCsv &= ",""J0049"""
            sqlCsv &= ",""J0051"""
            sqlCsv &= ",""J0052"""
            sqlCsv &= ",""J0053"""
            sqlCsv &= ",""J0055"""
            sqlCsv &= ",""J0056"""
            sqlCsv &= ",""J0057"""
            sqlCsv &= ",""J0058"""
            sqlCsv &= ",""J0059"""
            sqlCsv &= ",""J0061"""
            sqlCsv &= ",""J0062"""
            sqlCsv &= ",""J0071"""
            sqlCsv &= ",""J0072"""
            sqlCsv &= ",""J0073"""
            sqlCsv &= ",""J0075"""
            sqlCsv &= ",""J0076"""
            sqlCsv &= ",""J0078"""
            sqlCsv &= ",""J0079"""
            sqlCsv &= ",""J0081"""
            sqlCsv &= ",""J0082"""
            sqlCsv &= ",""J0083"""
            sqlCsv &= ",""J0085"""
            sqlCsv &= ",""J0086"""
            sqlCsv &= ",""J0088"""
            sqlCsv &= ",""J0089"""
            sqlCsv &= ",""J0091"""
            sqlCsv &= ",""J0092"""
            sqlCsv &= ",""J0093"""
            sqlCsv &= ",""J0095"""
            sqlCsv &= ",""J0096"""
            sqlCsv &= ",""J0098"""
            sqlCsv &= ",""J0099"""
            sqlCsv &= ",""J0101"""
            sqlCsv &= ",""J0102"""
            sqlCsv &= ",""J0103"""
            sqlCsv &= ",""J0105"""
            sqlCsv &= ",""J0106"""
            sqlCsv &= ",""J0108"""
            sqlCsv &= ",""J0109"""
            sqlCsv &= ",""J0111"""
            sqlCsv &= ",""J0112"""
            sqlCsv &= ",""J0113"""
            sqlCsv &= ",""J0115"""
            sqlCsv &= ",""J0116"""
            sqlCsv &= ",""J0118"""
            sqlCsv &= ",""J0119"""
            sqlCsv &= ",""J0121"""
            sqlCsv &= ",""J0122"""
            sqlCsv &= ",""J0131"""
            sqlCsv &= ",""J0132"""
            sqlCsv &= ",""J0133"""
            sqlCsv &= ",""J0135"""
            sqlCsv &= ",""J0136"""
            sqlCsv &= ",""J0137"""
            sqlCsv &= ",""J0138"""
            sqlCsv &= ",""J0139"""
            sqlCsv &= ",""J0141"""
            sqlCsv &= ",""J0142"""
            sqlCsv &= ",""J0143"""
            sqlCsv &= ",""J0145"""
            sqlCsv &= ",""J0146"""
            sqlCsv &= ",""J0147"""
            sqlCsv &= ",""J0148"""
            sqlCsv &= ",""J0149"""
            sqlCsv &= ",""J0151"""
            sqlCsv &= ",""J0152"""
            sqlCsv &= ",""J0161"""
            sqlCsv &= ",""J0162"""
            sqlCsv &= ",""J0163"""
            sqlCsv &= ",""J0165"""
            sqlCsv &= ",""J0166"""
            sqlCsv &= ",""J0167"""
            sqlCsv &= ",""J0168"""
            sqlCsv &= ",""J0169"""
            sqlCsv &= ",""J0171"""
            sqlCsv &= ",""J0172"""
            sqlCsv &= ",""J0173"""
            sqlCsv &= ",""J0175"""
            sqlCsv &= ",""J0176"""
            sqlCsv &= ",""J0177"""
            sqlCsv &= ",""J0178"""
            sqlCsv &= ",""J0179"""
            sqlCsv &= ",""J0181"""
            sqlCsv &= ",""J0182"""
            sqlCsv &= ",""J0191"""
            sqlCsv &= ",""J0192"""
            sqlCsv &= ",""J0193"""

            ' Written before the query executes. If the query fails or returns nothing, the file
            ' holds only this header until Finally removes it because CN_CSV is still 0.
            WriterObj.WriteLine(sqlCsv)

            '**********************************************************************
            'データ取得
            '**********************************************************************
            rsRecept = DBJ.ExecuteSql2(sql, -1)

            ' An empty result skips the loop and leaves CN_CSV at 0, so the file is deleted and
            ' JISCNT effectively gains nothing.
            If rsRecept.HasRows Then

                'データ有の間
                Do While rsRecept.Read()
                    ' Each line starts empty, and fields are appended with leading commas. The
                    ' year is converted by GetWareki2 with the format ggJJ年度 and quoted. The
                    ' insurer number is forced to three digits, so an HCD of 7 is written as 007.
                    ' The name comes from 保険者マスタ through Refer on TCD and HCD, and Refer runs
                    ' twice with identical arguments. Embedded double quotes are doubled and the
                    ' name is quoted, while an empty result leaves the field empty and unquoted.
                    ' The J columns are appended unquoted, as read.
                    sqlCsv = ""
                    'CSV項目(年度)
                    sqlCsv &= """" & GetWareki2(rsRecept("tb1_NENDO"), "ggJJ年度") & """"
                    'CSV項目(保険者番号)
                    sqlCsv &= "," & CDbl(Val(rsRecept("tb1_HCD"))).ToString("000")
                    'CSV項目(保険者名)
                    sqlCsv &= "," &
                        If(Refer("保険者マスタ", "HNM", "TCD=" & rsRecept("tb1_TCD") & " AND " & "HCD" & "=" & rsRecept("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & rsRecept("tb1_TCD") & " AND " & "HCD" & "=" & rsRecept("tb1_HCD")), """", """""") & """", "")
                    'CSV項目(J0001)
                    sqlCsv &= "," & (CDec(Fix(Decimal.Parse(rsRecept("tb1_J0001")) * 100000000) / 100000000)).ToString("0.00000000")
                    'CSV項目(J0011)
                    sqlCsv &= "," & rsRecept("tb1_J0011")
                    'CSV項目(J0012)
                    sqlCsv &= "," & rsRecept("tb1_J0012")
                    'CSV項目(J0013)
                    sqlCsv &= "," & rsRecept("tb1_J0013")
                    'CSV項目(J0015)
                    sqlCsv &= "," & rsRecept("tb1_J0015")
                    'CSV項目(J0016)
                    sqlCsv &= "," & rsRecept("tb1_J0016")
                    'CSV項目(J0017)
                    sqlCsv &= "," & rsRecept("tb1_J0017")
                    'CSV項目(J0018)
                    sqlCsv &= "," & rsRecept("tb1_J0018")
                    'CSV項目(J0019)
                    sqlCsv &= "," & rsRecept("tb1_J0019")
                    'CSV項目(J0021)
                    sqlCsv &= "," & rsRecept("tb1_J0021")
                    'CSV項目(J0022)
                    sqlCsv &= "," & rsRecept("tb1_J0022")
                    'CSV項目(J0023)
                    sqlCsv &= "," & rsRecept("tb1_J0023")
                    'CSV項目(J0025)
                    sqlCsv &= "," & rsRecept("tb1_J0025")
                    'CSV項目(J0026)
                    sqlCsv &= "," & rsRecept("tb1_J0026")
                    'CSV項目(J0027)
                    sqlCsv &= "," & rsRecept("tb1_J0027")
                    'CSV項目(J0028)
                    sqlCsv &= "," & rsRecept("tb1_J0028")
                    'CSV項目(J0029)
                    sqlCsv &= "," & rsRecept("tb1_J0029")
                    'CSV項目(J0031)
                    sqlCsv &= "," & rsRecept("tb1_J0031")
                    'CSV項目(J0032)
                    sqlCsv &= "," & rsRecept("tb1_J0032")
                    'CSV項目(J0033)
                    sqlCsv &= "," & rsRecept("tb1_J0033")
                    'CSV項目(J0035)
                    sqlCsv &= "," & rsRecept("tb1_J0035")
                    'CSV項目(J0036)
                    sqlCsv &= "," & rsRecept("tb1_J0036")
                    'CSV項目(J0037)
                    sqlCsv &= "," & rsRecept("tb1_J0037")
                    'CSV項目(J0038)
                    sqlCsv &= "," & rsRecept("tb1_J0038")
                    'CSV項目(J0039)
                    sqlCsv &= "," & rsRecept("tb1_J0039")
                    'CSV項目(J0041)
                    sqlCsv &= "," & rsRecept("tb1_J0041")
                    'CSV項目(J0042)
                    sqlCsv &= "," & rsRecept("tb1_J0042")
                    'CSV項目(J0043)
                    sqlCsv &= "," & rsRecept("tb1_J0043")
                    'CSV項目(J0045)
                    sqlCsv &= "," & rsRecept("tb1_J0045")
                    'CSV項目(J0046)
                    sqlCsv &= "," & rsRecept("tb1_J0046")
                    'CSV項目(J0047)
                    sqlCsv &= "," & rsRecept("tb1_J0047")
                    'CSV項目(J0048)
                    sqlCsv &= "," & rsRecept("tb1_J0048")
                    'CSV項目(J0049)
                    sqlCsv &= "," & rsRecept("tb1_J0049")
                    'CSV項目(J0051)
                    sqlCsv &= "," & rsRecept("tb1_J0051")
                    'CSV項目(J0052)
                    sqlCsv &= "," & rsRecept("tb1_J0052")
                    'CSV項目(J0053)
                    sqlCsv &= "," & rsRecept("tb1_J0053")
                    'CSV項目(J0055)
                    sqlCsv &= "," & rsRecept("tb1_J0055")
                    'CSV項目(J0056)
                    sqlCsv &= "," & rsRecept("tb1_J0056")
                    'CSV項目(J0057)
                    sqlCsv &= "," & rsRecept("tb1_J0057")
                    'CSV項目(J0058)
                    sqlCsv &= "," & rsRecept("tb1_J0058")
                    'CSV項目(J0059)
                    sqlCsv &= "," & rsRecept("tb1_J0059")
                    'CSV項目(J0061)
                    sqlCsv &= "," & rsRecept("tb1_J0061")
                    'CSV項目(J0062)
                    sqlCsv &= "," & rsRecept("tb1_J0062")
                    'CSV項目(J0071)
                    sqlCsv &= "," & rsRecept("tb1_J0071")
                    'CSV項目(J0072)
                    sqlCsv &= "," & rsRecept("tb1_J0072")
                    'CSV項目(J0073)
                    sqlCsv &= "," & Fix(rsRecept("tb1_J0073"))
                    'CSV項目(J0075)
                    sqlCsv &= "," & rsRecept("tb1_J0075")
                    'CSV項目(J0076)
                    sqlCsv &= "," & rsRecept("tb1_J0076")
                    'CSV項目(J0078)
                    sqlCsv &= "," & rsRecept("tb1_J0078")
                    'CSV項目(J0079)
                    sqlCsv &= "," & rsRecept("tb1_J0079")
                    'CSV項目(J0081)
                    sqlCsv &= "," & rsRecept("tb1_J0081")
                    'CSV項目(J0082)
                    sqlCsv &= "," & rsRecept("tb1_J0082")
                    'CSV項目(J0083)
                    sqlCsv &= "," & rsRecept("tb1_J0083")
                    'CSV項目(J0085)
                    sqlCsv &= "," & rsRecept("tb1_J0085")
                    'CSV項目(J0086)
                    sqlCsv &= "," & rsRecept("tb1_J0086")
                    'CSV項目(J0088)
                    sqlCsv &= "," & rsRecept("tb1_J0088")
                    'CSV項目(J0089)
                    sqlCsv &= "," & rsRecept("tb1_J0089")
                    'CSV項目(J0091)
                    sqlCsv &= "," & rsRecept("tb1_J0091")
                    'CSV項目(J0092)
                    sqlCsv &= "," & rsRecept("tb1_J0092")
                    'CSV項目(J0093)
                    sqlCsv &= "," & rsRecept("tb1_J0093")
                    'CSV項目(J0095)
                    sqlCsv &= "," & rsRecept("tb1_J0095")
                    'CSV項目(J0096)
                    sqlCsv &= "," & rsRecept("tb1_J0096")
                    'CSV項目(J0098)
                    sqlCsv &= "," & rsRecept("tb1_J0098")
                    'CSV項目(J0099)
                    sqlCsv &= "," & rsRecept("tb1_J0099")
                    'CSV項目(J0101)
                    sqlCsv &= "," & rsRecept("tb1_J0101")
                    'CSV項目(J0102)
                    sqlCsv &= "," & rsRecept("tb1_J0102")
                    'CSV項目(J0103)
                    sqlCsv &= "," & rsRecept("tb1_J0103")
                    'CSV項目(J0105)
                    sqlCsv &= "," & rsRecept("tb1_J0105")
                    'CSV項目(J0106)
                    sqlCsv &= "," & rsRecept("tb1_J0106")
                    'CSV項目(J0108)
                    sqlCsv &= "," & rsRecept("tb1_J0108")
                    'CSV項目(J0109)
                    sqlCsv &= "," & rsRecept("tb1_J0109")
                    'CSV項目(J0111)
                    sqlCsv &= "," & rsRecept("tb1_J0111")
                    'CSV項目(J0112)
                    sqlCsv &= "," & rsRecept("tb1_J0112")
                    'CSV項目(J0113)
                    sqlCsv &= "," & rsRecept("tb1_J0113")
                    'CSV項目(J0115)
                    sqlCsv &= "," & rsRecept("tb1_J0115")
                    'CSV項目(J0116)
                    sqlCsv &= "," & rsRecept("tb1_J0116")
                    'CSV項目(J0118)
                    sqlCsv &= "," & rsRecept("tb1_J0118")
                    'CSV項目(J0119)
                    sqlCsv &= "," & rsRecept("tb1_J0119")
                    'CSV項目(J0121)
                    sqlCsv &= "," & rsRecept("tb1_J0121")
                    'CSV項目(J0122)
                    sqlCsv &= "," & rsRecept("tb1_J0122")
                    'CSV項目(J0131)
                    sqlCsv &= "," & rsRecept("tb1_J0131")
                    'CSV項目(J0132)
                    sqlCsv &= "," & rsRecept("tb1_J0132")
                    'CSV項目(J0133)
                    sqlCsv &= "," & rsRecept("tb1_J0133")
                    'CSV項目(J0135)
                    sqlCsv &= "," & rsRecept("tb1_J0135")
                    'CSV項目(J0136)
                    sqlCsv &= "," & rsRecept("tb1_J0136")
                    'CSV項目(J0137)
                    sqlCsv &= "," & rsRecept("tb1_J0137")
                    'CSV項目(J0138)
                    sqlCsv &= "," & rsRecept("tb1_J0138")
                    'CSV項目(J0139)
                    sqlCsv &= "," & rsRecept("tb1_J0139")
                    'CSV項目(J0141)
                    sqlCsv &= "," & rsRecept("tb1_J0141")
                    'CSV項目(J0142)
                    sqlCsv &= "," & rsRecept("tb1_J0142")
                    'CSV項目(J0143)
                    sqlCsv &= "," & rsRecept("tb1_J0143")
                    'CSV項目(J0145)
                    sqlCsv &= "," & rsRecept("tb1_J0145")
                    'CSV項目(J0146)
                    sqlCsv &= "," & rsRecept("tb1_J0146")
                    'CSV項目(J0147)
                    sqlCsv &= "," & rsRecept("tb1_J0147")
                    'CSV項目(J0148)
                    sqlCsv &= "," & rsRecept("tb1_J0148")
                    'CSV項目(J0149)
                    sqlCsv &= "," & rsRecept("tb1_J0149")
                    'CSV項目(J0151)
                    sqlCsv &= "," & rsRecept("tb1_J0151")
                    'CSV項目(J0152)
                    sqlCsv &= "," & rsRecept("tb1_J0152")
                    'CSV項目(J0161)
                    sqlCsv &= "," & rsRecept("tb1_J0161")
                    'CSV項目(J0162)
                    sqlCsv &= "," & rsRecept("tb1_J0162")
                    'CSV項目(J0163)
                    sqlCsv &= "," & rsRecept("tb1_J0163")
                    'CSV項目(J0165)
                    sqlCsv &= "," & rsRecept("tb1_J0165")
                    'CSV項目(J0166)
                    sqlCsv &= "," & rsRecept("tb1_J0166")
                    'CSV項目(J0167)
                    sqlCsv &= "," & rsRecept("tb1_J0167")
                    'CSV項目(J0168)
                    sqlCsv &= "," & rsRecept("tb1_J0168")
                    'CSV項目(J0169)
                    sqlCsv &= "," & rsRecept("tb1_J0169")
                    'CSV項目(J0171)
                    sqlCsv &= "," & rsRecept("tb1_J0171")
                    'CSV項目(J0172)
                    sqlCsv &= "," & rsRecept("tb1_J0172")
                    'CSV項目(J0173)
                    sqlCsv &= "," & rsRecept("tb1_J0173")
                    'CSV項目(J0175)
                    sqlCsv &= "," & rsRecept("tb1_J0175")
                    'CSV項目(J0176)
                    sqlCsv &= "," & rsRecept("tb1_J0176")
                    'CSV項目(J0177)
                    sqlCsv &= "," & rsRecept("tb1_J0177")
                    'CSV項目(J0178)
                    sqlCsv &= "," & rsRecept("tb1_J0178")
                    'CSV項目(J0179)
                    sqlCsv &= "," & rsRecept("tb1_J0179")
                    'CSV項目(J0181)
                    sqlCsv &= "," & rsRecept("tb1_J0181")
                    'CSV項目(J0182)
                    sqlCsv &= "," & rsRecept("tb1_J0182")
                    'CSV項目(J0191)
                    sqlCsv &= "," & rsRecept("tb1_J0191")
                    'CSV項目(J0192)
                    sqlCsv &= "," & rsRecept("tb1_J0192")
                    'CSV項目(J0193)
                    sqlCsv &= "," & (CDec(Fix(Decimal.Parse(rsRecept("tb1_J0193")) * 100000000) / 100000000)).ToString("0.00000000")

                    ' J0001 and J0193 are cut to eight decimals, not rounded. For 1.234567899,
                    ' multiplying by 100000000 gives 123456789.9, Fix drops the .9, and dividing
                    ' gives 1.23456789. The format pads to eight places, so 0.5 becomes
                    ' 0.50000000. Fix truncates toward zero, so negative values lose their tail
                    ' the same way. J0073 is also truncated, to a whole number, so 12.7 becomes
                    ' 12. The complete line then passes through CNM_CUT before it is written.
                    WriterObj.WriteLine(CNM_CUT(sqlCsv))
                    'CSVレコード書込み

                    '件数In
                    CN_CSV = CN_CSV + 1

                Loop

            End If

            ' Closed here on the normal path, so the data is flushed before Finally checks the
            ' file. Clearing the flag on the next line stops Finally from closing the writer a
            ' second time.
            WriterObj.Close()
            bWriterObjFlg = False

        Catch ex As System.Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the method name. The final True assignment is never reached on this path.
            Throw New Exception("JY07026CV " + ex.Message, ex)
        Finally
            'Ｆ・Ｏ・
            If bWriterObjFlg = True Then
                ' Reached only when an exception skipped the normal Close. The file handle is
                ' released here, before the delete below tries to remove the file.
                WriterObj.Close()
            End If
            ' A run that wrote no data row leaves no file, whether the query returned nothing or
            ' failed before the first row. If a failure comes after some rows, the partial file is
            ' kept and those rows are still counted.
            If CN_CSV = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates rows across calls. This branch also runs when CN_CSV is 0 but
                ' the file no longer exists, which adds 0.
                JISCNT = JISCNT + CN_CSV
            End If
            If Not rsRecept Is Nothing Then
                ' Disposed last, after the file handling. The reader is still Nothing if
                ' ExecuteSql2 was never reached or threw, and this check skips that case.
                rsRecept.Dispose()
            End If
        End Try

        '正常復帰
        JY07026CV = True

    End Function


End Class
