' Exports the JISY05 rows of one year and one prefecture to a Shift-JIS CSV file, either for a
' single insurer or for every insurer flagged in 保険者マスタ. JY04CV builds one SELECT string and opens
' the writer. It then writes a fixed header, runs the query through DBJ.ExecuteSql2 and turns each
' row into one line that goes through CNM_CUT. Every column is matched by position only, so the
' SELECT list, the header cells and the row cells must stay in the same order. The Finally block
' closes the writer, then either deletes a file that has no data rows or adds the row count to the
' shared JISCNT total, and finally disposes the reader.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv

    '-------------------------------------------------------------------------------
    '　標準報酬マスタ　CSV作成
    '
    '　引数　：g選択（0=個別,1=共同処理）,出力ﾊﾟｽ,年度（西暦）,都道府県番号,保険者番号
    '　戻値　：True=正常終了、False=異常終了
    '
    '-------------------------------------------------------------------------------
    Public Function JY04CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String _
                          , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes one CSV file: a header line, then one line per matching JISY05 row for the given
        ' year and prefecture. g選択 0 selects the insurer in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 selects every
        ' insurer flagged with SEL = 1. When no data row is written, the file is deleted. Errors
        ' are raised as exceptions rather than returned.
        Dim myReader2 As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds the complete statement as one string. The filter values are concatenated into the
        ' text further down, so the finished string is exactly what DBJ.ExecuteSql2 receives.
        Dim SQLcmd As String = ""
        ' Shared buffer for the header line and then for each data line. It is reset to an empty
        ' string before each use, so no text carries over from one line to the next.
        Dim wstr As String = ""
        Dim Wrec As Boolean = False
        ' Counts data rows and starts at 0. The Finally reads it whatever happened, which is why
        ' it is declared and set before the writer is opened and before the Try begins.
        Dim iCnt As Integer = 0
        '------------------------------------------------------------------------------
        SQLcmd = "SELECT "
        ' Every column is aliased with a tb1_ prefix, and the row loop reads values by alias. A
        ' column added or renamed here needs the same alias in the loop and a header cell at the
        ' matching position.
        SQLcmd &= " tb1.TCD As tb1_TCD"
        ' NENDO is both filtered on and read back for every row, where it is converted for the
        ' first CSV cell.
        SQLcmd &= ",tb1.NENDO As tb1_NENDO"
        ' HCD supplies the three-digit insurer number cell, and together with TCD it drives the
        ' per-row name lookup in 保険者マスタ.
        SQLcmd &= ",tb1.HCD As tb1_HCD"
        ' The 200 columns J001001 to J001920 are ordered by their last two digits first and by the
        ' digit after J001 second. In that order they map onto the header cells J0010 to J0209.
        ' Header number = 10 + (suffix - 1) * 10 + digit. For J001203 the suffix is 03 and the
        ' digit is 2, giving 10 + 20 + 2, so the value lands under J0032.
        SQLcmd &= ",tb1.J001001 As tb1_J001001"
        ' Columns whose digit after J001 is 1, such as this one, are written unquoted in the row
        ' loop. In the header they sit at J0011, J0021 and so on, because the last digit of the
        ' label equals that digit.
        SQLcmd &= ",tb1.J001101 As tb1_J001101"
        SQLcmd &= ",tb1.J001201 As tb1_J001201"
        SQLcmd &= ",tb1.J001301 As tb1_J001301"
        SQLcmd &= ",tb1.J001401 As tb1_J001401"
        SQLcmd &= ",tb1.J001501 As tb1_J001501"
        SQLcmd &= ",tb1.J001601 As tb1_J001601"
        SQLcmd &= ",tb1.J001701 As tb1_J001701"
        SQLcmd &= ",tb1.J001801 As tb1_J001801"
        SQLcmd &= ",tb1.J001901 As tb1_J001901"
        ' Suffix 02 block. The header number simplifies to 10 × suffix + digit, so these ten
        ' columns fill J0020 to J0029, and J001002 gives 20 + 0 = J0020.
        SQLcmd &= ",tb1.J001002 As tb1_J001002"
        SQLcmd &= ",tb1.J001102 As tb1_J001102"
        SQLcmd &= ",tb1.J001202 As tb1_J001202"
        SQLcmd &= ",tb1.J001302 As tb1_J001302"
        SQLcmd &= ",tb1.J001402 As tb1_J001402"
        SQLcmd &= ",tb1.J001502 As tb1_J001502"
        SQLcmd &= ",tb1.J001602 As tb1_J001602"
        SQLcmd &= ",tb1.J001702 As tb1_J001702"
        SQLcmd &= ",tb1.J001802 As tb1_J001802"
        SQLcmd &= ",tb1.J001902 As tb1_J001902"
        ' Suffix 03 block, J0030 to J0039. J001303 lands at 30 + 3 = J0033 and is quoted in the
        ' row because its digit is 3.
        SQLcmd &= ",tb1.J001003 As tb1_J001003"
        SQLcmd &= ",tb1.J001103 As tb1_J001103"
        SQLcmd &= ",tb1.J001203 As tb1_J001203"
        SQLcmd &= ",tb1.J001303 As tb1_J001303"
        SQLcmd &= ",tb1.J001403 As tb1_J001403"
        SQLcmd &= ",tb1.J001503 As tb1_J001503"
        SQLcmd &= ",tb1.J001603 As tb1_J001603"
        SQLcmd &= ",tb1.J001703 As tb1_J001703"
        SQLcmd &= ",tb1.J001803 As tb1_J001803"
        SQLcmd &= ",tb1.J001903 As tb1_J001903"
        ' Suffix 04 block, J0040 to J0049. J001404 gives 40 + 4 = J0044, which is a bare cell.
        SQLcmd &= ",tb1.J001004 As tb1_J001004"
        SQLcmd &= ",tb1.J001104 As tb1_J001104"
        SQLcmd &= ",tb1.J001204 As tb1_J001204"
        SQLcmd &= ",tb1.J001304 As tb1_J001304"
        SQLcmd &= ",tb1.J001404 As tb1_J001404"
        SQLcmd &= ",tb1.J001504 As tb1_J001504"
        SQLcmd &= ",tb1.J001604 As tb1_J001604"
        SQLcmd &= ",tb1.J001704 As tb1_J001704"
        SQLcmd &= ",tb1.J001804 As tb1_J001804"
        SQLcmd &= ",tb1.J001904 As tb1_J001904"
        ' Suffix 05 block, J0050 to J0059. J001505 goes to J0055 as a quoted cell.
        SQLcmd &= ",tb1.J001005 As tb1_J001005"
        SQLcmd &= ",tb1.J001105 As tb1_J001105"
        SQLcmd &= ",tb1.J001205 As tb1_J001205"
        SQLcmd &= ",tb1.J001305 As tb1_J001305"
        SQLcmd &= ",tb1.J001405 As tb1_J001405"
        SQLcmd &= ",tb1.J001505 As tb1_J001505"
        SQLcmd &= ",tb1.J001605 As tb1_J001605"
        SQLcmd &= ",tb1.J001705 As tb1_J001705"
        SQLcmd &= ",tb1.J001805 As tb1_J001805"
        SQLcmd &= ",tb1.J001905 As tb1_J001905"
        ' Suffix 06 block, J0060 to J0069. J001906 gives 60 + 9 = J0069, the last cell of the
        ' block.
        SQLcmd &= ",tb1.J001006 As tb1_J001006"
        SQLcmd &= ",tb1.J001106 As tb1_J001106"
        SQLcmd &= ",tb1.J001206 As tb1_J001206"
        SQLcmd &= ",tb1.J001306 As tb1_J001306"
        SQLcmd &= ",tb1.J001406 As tb1_J001406"
        SQLcmd &= ",tb1.J001506 As tb1_J001506"
        SQLcmd &= ",tb1.J001606 As tb1_J001606"
        SQLcmd &= ",tb1.J001706 As tb1_J001706"
        SQLcmd &= ",tb1.J001806 As tb1_J001806"
        SQLcmd &= ",tb1.J001906 As tb1_J001906"
        ' Suffix 07 block, J0070 to J0079. J001207 maps to J0072.
        SQLcmd &= ",tb1.J001007 As tb1_J001007"
        SQLcmd &= ",tb1.J001107 As tb1_J001107"
        SQLcmd &= ",tb1.J001207 As tb1_J001207"
        SQLcmd &= ",tb1.J001307 As tb1_J001307"
        SQLcmd &= ",tb1.J001407 As tb1_J001407"
        SQLcmd &= ",tb1.J001507 As tb1_J001507"
        SQLcmd &= ",tb1.J001607 As tb1_J001607"
        SQLcmd &= ",tb1.J001707 As tb1_J001707"
        SQLcmd &= ",tb1.J001807 As tb1_J001807"
        SQLcmd &= ",tb1.J001907 As tb1_J001907"
        ' Suffix 08 block, J0080 to J0089. J001608 maps to J0086 and is written bare.
        SQLcmd &= ",tb1.J001008 As tb1_J001008"
        SQLcmd &= ",tb1.J001108 As tb1_J001108"
        SQLcmd &= ",tb1.J001208 As tb1_J001208"
        SQLcmd &= ",tb1.J001308 As tb1_J001308"
        SQLcmd &= ",tb1.J001408 As tb1_J001408"
        SQLcmd &= ",tb1.J001508 As tb1_J001508"
        SQLcmd &= ",tb1.J001608 As tb1_J001608"
        SQLcmd &= ",tb1.J001708 As tb1_J001708"
        SQLcmd &= ",tb1.J001808 As tb1_J001808"
        SQLcmd &= ",tb1.J001908 As tb1_J001908"
        ' Suffix 09 block, J0090 to J0099. Its last column, J001909, fills J0099, the final header
        ' number below 100.
        SQLcmd &= ",tb1.J001009 As tb1_J001009"
        SQLcmd &= ",tb1.J001109 As tb1_J001109"
        SQLcmd &= ",tb1.J001209 As tb1_J001209"
        SQLcmd &= ",tb1.J001309 As tb1_J001309"
        SQLcmd &= ",tb1.J001409 As tb1_J001409"
        SQLcmd &= ",tb1.J001509 As tb1_J001509"
        SQLcmd &= ",tb1.J001609 As tb1_J001609"
        SQLcmd &= ",tb1.J001709 As tb1_J001709"
        SQLcmd &= ",tb1.J001809 As tb1_J001809"
        SQLcmd &= ",tb1.J001909 As tb1_J001909"
        ' Suffix 10 block. 10 × 10 + digit gives J0100 to J0109, the first labels that need three
        ' significant digits inside the four-digit form.
        SQLcmd &= ",tb1.J001010 As tb1_J001010"
        SQLcmd &= ",tb1.J001110 As tb1_J001110"
        SQLcmd &= ",tb1.J001210 As tb1_J001210"
        SQLcmd &= ",tb1.J001310 As tb1_J001310"
        SQLcmd &= ",tb1.J001410 As tb1_J001410"
        SQLcmd &= ",tb1.J001510 As tb1_J001510"
        SQLcmd &= ",tb1.J001610 As tb1_J001610"
        SQLcmd &= ",tb1.J001710 As tb1_J001710"
        SQLcmd &= ",tb1.J001810 As tb1_J001810"
        SQLcmd &= ",tb1.J001910 As tb1_J001910"
        ' Suffix 11 block, J0110 to J0119. J001311 gives 110 + 3 = J0113.
        SQLcmd &= ",tb1.J001011 As tb1_J001011"
        SQLcmd &= ",tb1.J001111 As tb1_J001111"
        SQLcmd &= ",tb1.J001211 As tb1_J001211"
        SQLcmd &= ",tb1.J001311 As tb1_J001311"
        SQLcmd &= ",tb1.J001411 As tb1_J001411"
        SQLcmd &= ",tb1.J001511 As tb1_J001511"
        SQLcmd &= ",tb1.J001611 As tb1_J001611"
        SQLcmd &= ",tb1.J001711 As tb1_J001711"
        SQLcmd &= ",tb1.J001811 As tb1_J001811"
        SQLcmd &= ",tb1.J001911 As tb1_J001911"
        ' Suffix 12 block, J0120 to J0129. J001012 sits at J0120.
        SQLcmd &= ",tb1.J001012 As tb1_J001012"
        SQLcmd &= ",tb1.J001112 As tb1_J001112"
        SQLcmd &= ",tb1.J001212 As tb1_J001212"
        SQLcmd &= ",tb1.J001312 As tb1_J001312"
        SQLcmd &= ",tb1.J001412 As tb1_J001412"
        SQLcmd &= ",tb1.J001512 As tb1_J001512"
        SQLcmd &= ",tb1.J001612 As tb1_J001612"
        SQLcmd &= ",tb1.J001712 As tb1_J001712"
        SQLcmd &= ",tb1.J001812 As tb1_J001812"
        SQLcmd &= ",tb1.J001912 As tb1_J001912"
        ' Suffix 13 block, J0130 to J0139. J001813 gives 130 + 8 = J0138.
        SQLcmd &= ",tb1.J001013 As tb1_J001013"
        SQLcmd &= ",tb1.J001113 As tb1_J001113"
        SQLcmd &= ",tb1.J001213 As tb1_J001213"
        SQLcmd &= ",tb1.J001313 As tb1_J001313"
        SQLcmd &= ",tb1.J001413 As tb1_J001413"
        SQLcmd &= ",tb1.J001513 As tb1_J001513"
        SQLcmd &= ",tb1.J001613 As tb1_J001613"
        SQLcmd &= ",tb1.J001713 As tb1_J001713"
        SQLcmd &= ",tb1.J001813 As tb1_J001813"
        SQLcmd &= ",tb1.J001913 As tb1_J001913"
        ' Suffix 14 block, J0140 to J0149. J001514 maps to J0145 and is quoted in the row.
        SQLcmd &= ",tb1.J001014 As tb1_J001014"
        SQLcmd &= ",tb1.J001114 As tb1_J001114"
        SQLcmd &= ",tb1.J001214 As tb1_J001214"
        SQLcmd &= ",tb1.J001314 As tb1_J001314"
        SQLcmd &= ",tb1.J001414 As tb1_J001414"
        SQLcmd &= ",tb1.J001514 As tb1_J001514"
        SQLcmd &= ",tb1.J001614 As tb1_J001614"
        SQLcmd &= ",tb1.J001714 As tb1_J001714"
        SQLcmd &= ",tb1.J001814 As tb1_J001814"
        SQLcmd &= ",tb1.J001914 As tb1_J001914"
        ' Suffix 15 block, J0150 to J0159. J001115 maps to J0151 and is bare.
        SQLcmd &= ",tb1.J001015 As tb1_J001015"
        SQLcmd &= ",tb1.J001115 As tb1_J001115"
        SQLcmd &= ",tb1.J001215 As tb1_J001215"
        SQLcmd &= ",tb1.J001315 As tb1_J001315"
        SQLcmd &= ",tb1.J001415 As tb1_J001415"
        SQLcmd &= ",tb1.J001515 As tb1_J001515"
        SQLcmd &= ",tb1.J001615 As tb1_J001615"
        SQLcmd &= ",tb1.J001715 As tb1_J001715"
        SQLcmd &= ",tb1.J001815 As tb1_J001815"
        SQLcmd &= ",tb1.J001915 As tb1_J001915"
        ' Suffix 16 block, J0160 to J0169. J001716 gives J0167.
        SQLcmd &= ",tb1.J001016 As tb1_J001016"
        SQLcmd &= ",tb1.J001116 As tb1_J001116"
        SQLcmd &= ",tb1.J001216 As tb1_J001216"
        SQLcmd &= ",tb1.J001316 As tb1_J001316"
        SQLcmd &= ",tb1.J001416 As tb1_J001416"
        SQLcmd &= ",tb1.J001516 As tb1_J001516"
        SQLcmd &= ",tb1.J001616 As tb1_J001616"
        SQLcmd &= ",tb1.J001716 As tb1_J001716"
        SQLcmd &= ",tb1.J001816 As tb1_J001816"
        SQLcmd &= ",tb1.J001916 As tb1_J001916"
        ' Suffix 17 block, J0170 to J0179. J001417 gives J0174.
        SQLcmd &= ",tb1.J001017 As tb1_J001017"
        SQLcmd &= ",tb1.J001117 As tb1_J001117"
        SQLcmd &= ",tb1.J001217 As tb1_J001217"
        SQLcmd &= ",tb1.J001317 As tb1_J001317"
        SQLcmd &= ",tb1.J001417 As tb1_J001417"
        SQLcmd &= ",tb1.J001517 As tb1_J001517"
        SQLcmd &= ",tb1.J001617 As tb1_J001617"
        SQLcmd &= ",tb1.J001717 As tb1_J001717"
        SQLcmd &= ",tb1.J001817 As tb1_J001817"
        SQLcmd &= ",tb1.J001917 As tb1_J001917"
        ' Suffix 18 block, J0180 to J0189. J001218 gives J0182.
        SQLcmd &= ",tb1.J001018 As tb1_J001018"
        SQLcmd &= ",tb1.J001118 As tb1_J001118"
        SQLcmd &= ",tb1.J001218 As tb1_J001218"
        SQLcmd &= ",tb1.J001318 As tb1_J001318"
        SQLcmd &= ",tb1.J001418 As tb1_J001418"
        SQLcmd &= ",tb1.J001518 As tb1_J001518"
        SQLcmd &= ",tb1.J001618 As tb1_J001618"
        SQLcmd &= ",tb1.J001718 As tb1_J001718"
        SQLcmd &= ",tb1.J001818 As tb1_J001818"
        SQLcmd &= ",tb1.J001918 As tb1_J001918"
        ' Suffix 19 block, J0190 to J0199. J001919 gives 190 + 9 = J0199.
        SQLcmd &= ",tb1.J001019 As tb1_J001019"
        SQLcmd &= ",tb1.J001119 As tb1_J001119"
        SQLcmd &= ",tb1.J001219 As tb1_J001219"
        SQLcmd &= ",tb1.J001319 As tb1_J001319"
        SQLcmd &= ",tb1.J001419 As tb1_J001419"
        SQLcmd &= ",tb1.J001519 As tb1_J001519"
        SQLcmd &= ",tb1.J001619 As tb1_J001619"
        SQLcmd &= ",tb1.J001719 As tb1_J001719"
        SQLcmd &= ",tb1.J001819 As tb1_J001819"
        SQLcmd &= ",tb1.J001919 As tb1_J001919"
        ' Suffix 20, the last block. J001020 maps to J0200 and J001920 maps to 200 + 9 = J0209,
        ' the final cell before the trailing five.
        SQLcmd &= ",tb1.J001020 As tb1_J001020"
        SQLcmd &= ",tb1.J001120 As tb1_J001120"
        SQLcmd &= ",tb1.J001220 As tb1_J001220"
        SQLcmd &= ",tb1.J001320 As tb1_J001320"
        SQLcmd &= ",tb1.J001420 As tb1_J001420"
        SQLcmd &= ",tb1.J001520 As tb1_J001520"
        SQLcmd &= ",tb1.J001620 As tb1_J001620"
        SQLcmd &= ",tb1.J001720 As tb1_J001720"
        SQLcmd &= ",tb1.J001820 As tb1_J001820"
        SQLcmd &= ",tb1.J001920 As tb1_J001920"
        ' These five columns follow the 200-column block in the same order as the last five header
        ' cells, J0210 through J0220. Their header labels are the column names themselves.
        SQLcmd &= ",tb1.J0210 As tb1_J0210"
        ' The trailing names are not consecutive: J0212 to J0216 and J0218 are absent. The header
        ' skips exactly the same numbers, so only the listed names take cells.
        SQLcmd &= ",tb1.J0211 As tb1_J0211"
        SQLcmd &= ",tb1.J0217 As tb1_J0217"
        SQLcmd &= ",tb1.J0219 As tb1_J0219"
        SQLcmd &= ",tb1.J0220 As tb1_J0220"
        ' The tb1 alias is what the correlated subquery in the WHERE clause refers to through
        ' tb1.TCD and tb1.HCD, so renaming it here means renaming it there too.
        SQLcmd &= " from JISY05 As tb1 "
        ' The year is inlined as a quoted literal with single quotes doubled. The prefecture and
        ' insurer numbers pass through Val, so only a number reaches the SQL: "13" becomes 13, and
        ' text that does not start with digits becomes 0. g選択 is written as a literal, which turns
        ' each branch into a test such as "0=0" or "1=0". Mode 0 keeps only the requested HCD.
        ' Mode 1 ignores pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and keeps every insurer whose SEL in 保険者マスタ is 1. Any other
        ' g選択 value matches no row. In mode 1 the subquery must return at most one row per TCD and
        ' HCD, and an insurer with no master row is left out. The HCD range of 300 to 887 applies
        ' in both modes, so a single insurer outside it also yields no rows.
        SQLcmd &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                & " and " & g選択 & "=0) or " _
                & " ((select SEL from 保険者マスタ" _
                & " where TCD=tb1.TCD " _
                & " and  HCD=tb1.HCD)=1 " _
                & " and " & g選択 & "=1)) " _
                & "and tb1.HCD between 300 and 887 "

        ' NENDO is fixed by the filter, so rows effectively come out in ascending HCD order.
        SQLcmd &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        Wrec = False
        ' Declared without a value and assigned just below, before the Try, so the Finally always
        ' refers to an opened writer.
        Dim sw As System.IO.StreamWriter
        ' Code page 932 is Shift-JIS, so whatever reads this file must decode it with that
        ' encoding.
        Dim myEncoding As Encoding = Encoding.GetEncoding(932)
        ' Opening with append set to False overwrites any existing file at pPATH. The open happens
        ' before the Try, so if it fails, the exception leaves unwrapped and the Finally cleanup
        ' never runs.
        sw = New System.IO.StreamWriter(pPATH, False, myEncoding)
        ' S1 stays True until the Try reaches its own Close. The Finally closes the writer only
        ' when that point was not reached.
        Dim S1 As Boolean = True
        ' Everything from the header to the last data row runs inside this Try. Any failure there
        ' is rewrapped by the Catch and still passes through the Finally cleanup.
        Try

            'タイトル部---------------------------------------------------------
            wstr = ""
            ' The first three header cells line up with the year, the three-digit insurer number
            ' and the insurer name that each data row writes first.
            wstr &= """年度"""
            ' Header cells are literal labels. The doubled quotes in the VB strings produce a
            ' single pair of quotes around each label in the file.
            wstr &= ",""保険者番号"""
            wstr &= ",""保険者名"""
            ' J0010 to J0019 take the suffix 01 columns. To read a label back, the digits before
            ' the last one give the suffix and the last digit gives the digit after J001, so J0017
            ' is J001701.
            wstr &= ",""J0010"""
            wstr &= ",""J0011"""
            wstr &= ",""J0012"""
            wstr &= ",""J0013"""
            wstr &= ",""J0014"""
            wstr &= ",""J0015"""
            wstr &= ",""J0016"""
            wstr &= ",""J0017"""
            wstr &= ",""J0018"""
            wstr &= ",""J0019"""
            ' J0020 to J0029 take J001002 through J001902. In this group, J0020, J0022, J0023 and
            ' J0025 are the cells whose values are quoted.
            wstr &= ",""J0020"""
            wstr &= ",""J0021"""
            wstr &= ",""J0022"""
            wstr &= ",""J0023"""
            wstr &= ",""J0024"""
            wstr &= ",""J0025"""
            wstr &= ",""J0026"""
            wstr &= ",""J0027"""
            wstr &= ",""J0028"""
            wstr &= ",""J0029"""
            ' J0030 to J0039 take the suffix 03 columns. For example, J0036 is 3 × 10 + 6, the
            ' J001603 column.
            wstr &= ",""J0030"""
            wstr &= ",""J0031"""
            wstr &= ",""J0032"""
            wstr &= ",""J0033"""
            wstr &= ",""J0034"""
            wstr &= ",""J0035"""
            wstr &= ",""J0036"""
            wstr &= ",""J0037"""
            wstr &= ",""J0038"""
            wstr &= ",""J0039"""
            ' J0040 to J0049 take the suffix 04 columns, so J0041 is J001104, which is written
            ' bare.
            wstr &= ",""J0040"""
            wstr &= ",""J0041"""
            wstr &= ",""J0042"""
            wstr &= ",""J0043"""
            wstr &= ",""J0044"""
            wstr &= ",""J0045"""
            wstr &= ",""J0046"""
            wstr &= ",""J0047"""
            wstr &= ",""J0048"""
            wstr &= ",""J0049"""
            ' J0050 to J0059 take the suffix 05 columns. J0053 corresponds to J001305.
            wstr &= ",""J0050"""
            wstr &= ",""J0051"""
            wstr &= ",""J0052"""
            wstr &= ",""J0053"""
            wstr &= ",""J0054"""
            wstr &= ",""J0055"""
            wstr &= ",""J0056"""
            wstr &= ",""J0057"""
            wstr &= ",""J0058"""
            wstr &= ",""J0059"""
            ' J0060 to J0069 follow the suffix 06 columns in the same order. J0068 corresponds to
            ' J001806.
            wstr &= ",""J0060"""
            wstr &= ",""J0061"""
            wstr &= ",""J0062"""
            wstr &= ",""J0063"""
            wstr &= ",""J0064"""
            wstr &= ",""J0065"""
            wstr &= ",""J0066"""
            wstr &= ",""J0067"""
            wstr &= ",""J0068"""
            wstr &= ",""J0069"""
            ' J0070 to J0079 take the suffix 07 columns. J0070 holds J001007, which is quoted when
            ' it is non-empty.
            wstr &= ",""J0070"""
            wstr &= ",""J0071"""
            wstr &= ",""J0072"""
            wstr &= ",""J0073"""
            wstr &= ",""J0074"""
            wstr &= ",""J0075"""
            wstr &= ",""J0076"""
            wstr &= ",""J0077"""
            wstr &= ",""J0078"""
            wstr &= ",""J0079"""
            ' J0080 to J0089 take the suffix 08 columns. J0084 holds J001408.
            wstr &= ",""J0080"""
            wstr &= ",""J0081"""
            wstr &= ",""J0082"""
            wstr &= ",""J0083"""
            wstr &= ",""J0084"""
            wstr &= ",""J0085"""
            wstr &= ",""J0086"""
            wstr &= ",""J0087"""
            wstr &= ",""J0088"""
            wstr &= ",""J0089"""
            ' J0090 to J0099 take the suffix 09 columns. J0092 holds J001209.
            wstr &= ",""J0090"""
            wstr &= ",""J0091"""
            wstr &= ",""J0092"""
            wstr &= ",""J0093"""
            wstr &= ",""J0094"""
            wstr &= ",""J0095"""
            wstr &= ",""J0096"""
            wstr &= ",""J0097"""
            wstr &= ",""J0098"""
            wstr &= ",""J0099"""
            ' From here the labels reach three digits. J0105 is 10 × 10 + 5, the J001510 column.
            wstr &= ",""J0100"""
            wstr &= ",""J0101"""
            wstr &= ",""J0102"""
            wstr &= ",""J0103"""
            wstr &= ",""J0104"""
            wstr &= ",""J0105"""
            wstr &= ",""J0106"""
            wstr &= ",""J0107"""
            wstr &= ",""J0108"""
            wstr &= ",""J0109"""
            ' J0110 to J0119 take the suffix 11 columns. J0119 holds J001911.
            wstr &= ",""J0110"""
            wstr &= ",""J0111"""
            wstr &= ",""J0112"""
            wstr &= ",""J0113"""
            wstr &= ",""J0114"""
            wstr &= ",""J0115"""
            wstr &= ",""J0116"""
            wstr &= ",""J0117"""
            wstr &= ",""J0118"""
            wstr &= ",""J0119"""
            ' J0120 to J0129 take the suffix 12 columns. J0123 holds J001312.
            wstr &= ",""J0120"""
            wstr &= ",""J0121"""
            wstr &= ",""J0122"""
            wstr &= ",""J0123"""
            wstr &= ",""J0124"""
            wstr &= ",""J0125"""
            wstr &= ",""J0126"""
            wstr &= ",""J0127"""
            wstr &= ",""J0128"""
            wstr &= ",""J0129"""
            ' J0130 to J0139 take the suffix 13 columns. J0130 holds J001013.
            wstr &= ",""J0130"""
            wstr &= ",""J0131"""
            wstr &= ",""J0132"""
            wstr &= ",""J0133"""
            wstr &= ",""J0134"""
            wstr &= ",""J0135"""
            wstr &= ",""J0136"""
            wstr &= ",""J0137"""
            wstr &= ",""J0138"""
            wstr &= ",""J0139"""
            ' J0140 to J0149 take the suffix 14 columns. J0147 holds J001714.
            wstr &= ",""J0140"""
            wstr &= ",""J0141"""
            wstr &= ",""J0142"""
            wstr &= ",""J0143"""
            wstr &= ",""J0144"""
            wstr &= ",""J0145"""
            wstr &= ",""J0146"""
            wstr &= ",""J0147"""
            wstr &= ",""J0148"""
            wstr &= ",""J0149"""
            ' J0150 to J0159 take the suffix 15 columns. J0155 holds J001515.
            wstr &= ",""J0150"""
            wstr &= ",""J0151"""
            wstr &= ",""J0152"""
            wstr &= ",""J0153"""
            wstr &= ",""J0154"""
            wstr &= ",""J0155"""
            wstr &= ",""J0156"""
            wstr &= ",""J0157"""
            wstr &= ",""J0158"""
            wstr &= ",""J0159"""
            ' J0160 to J0169 take the suffix 16 columns. J0161 holds J001116.
            wstr &= ",""J0160"""
            wstr &= ",""J0161"""
            wstr &= ",""J0162"""
            wstr &= ",""J0163"""
            wstr &= ",""J0164"""
            wstr &= ",""J0165"""
            wstr &= ",""J0166"""
            wstr &= ",""J0167"""
            wstr &= ",""J0168"""
            wstr &= ",""J0169"""
            ' J0170 to J0179 take the suffix 17 columns. J0178 holds J001817.
            wstr &= ",""J0170"""
            wstr &= ",""J0171"""
            wstr &= ",""J0172"""
            wstr &= ",""J0173"""
            wstr &= ",""J0174"""
            wstr &= ",""J0175"""
            wstr &= ",""J0176"""
            wstr &= ",""J0177"""
            wstr &= ",""J0178"""
            wstr &= ",""J0179"""
            ' J0180 to J0189 take the suffix 18 columns. J0185 holds J001518.
            wstr &= ",""J0180"""
            wstr &= ",""J0181"""
            wstr &= ",""J0182"""
            wstr &= ",""J0183"""
            wstr &= ",""J0184"""
            wstr &= ",""J0185"""
            wstr &= ",""J0186"""
            wstr &= ",""J0187"""
            wstr &= ",""J0188"""
            wstr &= ",""J0189"""
            ' J0190 to J0199 take the suffix 19 columns. J0196 holds J001619.
            wstr &= ",""J0190"""
            wstr &= ",""J0191"""
            wstr &= ",""J0192"""
            wstr &= ",""J0193"""
            wstr &= ",""J0194"""
            wstr &= ",""J0195"""
            wstr &= ",""J0196"""
            wstr &= ",""J0197"""
            wstr &= ",""J0198"""
            wstr &= ",""J0199"""
            ' J0200 to J0209 take the suffix 20 columns and end the positional run of 200 cells at
            ' J0209.
            wstr &= ",""J0200"""
            wstr &= ",""J0201"""
            wstr &= ",""J0202"""
            wstr &= ",""J0203"""
            wstr &= ",""J0204"""
            wstr &= ",""J0205"""
            wstr &= ",""J0206"""
            wstr &= ",""J0207"""
            wstr &= ",""J0208"""
            wstr &= ",""J0209"""
            ' These five labels repeat the column names J0210, J0211, J0217, J0219 and J0220 and
            ' match the last five SELECT aliases and row cells.
            wstr &= ",""J0210"""
            wstr &= ",""J0211"""
            wstr &= ",""J0217"""
            wstr &= ",""J0219"""
            wstr &= ",""J0220"""
            ' The finished header has 3 + 200 + 5 = 208 cells, and every data line must produce
            ' the same count. It ends with the writer's line terminator.
            sw.WriteLine(wstr)


            ' The query runs only after the header is written, so a failing query leaves a
            ' header-only file. The Finally then deletes it, because no data row was counted.
            myReader2 = DBJ.ExecuteSql2(SQLcmd, -1)       'SQL実行

            ' With no rows the loop is skipped and iCnt stays 0, which triggers the delete in the
            ' Finally.
            If myReader2.HasRows Then
                ' Read advances one row per call and returns False after the last row, which ends
                ' the loop. Rows arrive in the ORDER BY sequence.
                Do While myReader2.Read()
                    ' Cleared here so each data line starts empty instead of appending to the
                    ' header or the previous row.
                    wstr = ""
                    'データレコード出力
                    wstr &= """" & GetWareki2(myReader2("tb1_NENDO"), "ggJJ年度") & """"
                    ' HCD is limited to 300 through 887, so the "000" pattern always gives exactly
                    ' three digits here; for example, 305 gives "305". The pattern would only pad
                    ' if that range were widened below 100.
                    wstr &= "," & (Val(myReader2("tb1_HCD")).ToString("000"))
                    ' The name comes from 保険者マスタ using this row's TCD and HCD. A non-empty name is
                    ' quoted, and an empty result leaves the cell blank with no quotes.
                    wstr &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myReader2("tb1_TCD") & " AND " & "HCD" & "=" & myReader2("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myReader2("tb1_TCD") & " AND " & "HCD" & "=" & myReader2("tb1_HCD")), """", """""") & """", "")
                    ' Each block of ten values shares one two-digit suffix. Within a block, the
                    ' values whose digit after J001 is 0, 2, 3 or 5 are quoted when non-empty and
                    ' left blank without quotes when empty. The values with digits 1, 4, 6, 7, 8
                    ' and 9 are always written bare. A new block must keep this pattern and its
                    ' place in the order, because the header labels columns by position only.
                    wstr &= "," & If(myReader2("tb1_J001001") <> "", """" & Replace(myReader2("tb1_J001001"), """", """""") & """", "")
                    ' This value is emitted bare, with no surrounding quotes and no quote
                    ' doubling, so its text appears in the file exactly as it converts to a
                    ' string.
                    wstr &= "," & myReader2("tb1_J001101")
                    ' Quoted cells double any embedded quote. A value ab"c is written as "ab""c",
                    ' which keeps the cell boundary intact for a CSV reader.
                    wstr &= "," & If(myReader2("tb1_J001201") <> "", """" & Replace(myReader2("tb1_J001201"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001301") <> "", """" & Replace(myReader2("tb1_J001301"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001401")
                    wstr &= "," & If(myReader2("tb1_J001501") <> "", """" & Replace(myReader2("tb1_J001501"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001601")
                    wstr &= "," & myReader2("tb1_J001701")
                    wstr &= "," & myReader2("tb1_J001801")
                    wstr &= "," & myReader2("tb1_J001901")
                    ' Suffix 02 values go under J0020 to J0029. The positions of quoted and bare
                    ' cells repeat the suffix 01 block exactly.
                    wstr &= "," & If(myReader2("tb1_J001002") <> "", """" & Replace(myReader2("tb1_J001002"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001102")
                    wstr &= "," & If(myReader2("tb1_J001202") <> "", """" & Replace(myReader2("tb1_J001202"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001302") <> "", """" & Replace(myReader2("tb1_J001302"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001402")
                    wstr &= "," & If(myReader2("tb1_J001502") <> "", """" & Replace(myReader2("tb1_J001502"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001602")
                    wstr &= "," & myReader2("tb1_J001702")
                    wstr &= "," & myReader2("tb1_J001802")
                    wstr &= "," & myReader2("tb1_J001902")
                    ' Suffix 03 values go under J0030 to J0039. An empty J001003 leaves J0030
                    ' blank, so the line shows two adjacent commas there.
                    wstr &= "," & If(myReader2("tb1_J001003") <> "", """" & Replace(myReader2("tb1_J001003"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001103")
                    wstr &= "," & If(myReader2("tb1_J001203") <> "", """" & Replace(myReader2("tb1_J001203"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001303") <> "", """" & Replace(myReader2("tb1_J001303"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001403")
                    wstr &= "," & If(myReader2("tb1_J001503") <> "", """" & Replace(myReader2("tb1_J001503"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001603")
                    wstr &= "," & myReader2("tb1_J001703")
                    wstr &= "," & myReader2("tb1_J001803")
                    wstr &= "," & myReader2("tb1_J001903")
                    ' Suffix 04 values go under J0040 to J0049. The quoted cells land at J0040,
                    ' J0042, J0043 and J0045.
                    wstr &= "," & If(myReader2("tb1_J001004") <> "", """" & Replace(myReader2("tb1_J001004"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001104")
                    wstr &= "," & If(myReader2("tb1_J001204") <> "", """" & Replace(myReader2("tb1_J001204"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001304") <> "", """" & Replace(myReader2("tb1_J001304"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001404")
                    wstr &= "," & If(myReader2("tb1_J001504") <> "", """" & Replace(myReader2("tb1_J001504"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001604")
                    wstr &= "," & myReader2("tb1_J001704")
                    wstr &= "," & myReader2("tb1_J001804")
                    wstr &= "," & myReader2("tb1_J001904")
                    ' Suffix 05 values go under J0050 to J0059. A value 12"A in J001505 would
                    ' appear under J0055 as "12""A".
                    wstr &= "," & If(myReader2("tb1_J001005") <> "", """" & Replace(myReader2("tb1_J001005"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001105")
                    wstr &= "," & If(myReader2("tb1_J001205") <> "", """" & Replace(myReader2("tb1_J001205"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001305") <> "", """" & Replace(myReader2("tb1_J001305"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001405")
                    wstr &= "," & If(myReader2("tb1_J001505") <> "", """" & Replace(myReader2("tb1_J001505"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001605")
                    wstr &= "," & myReader2("tb1_J001705")
                    wstr &= "," & myReader2("tb1_J001805")
                    wstr &= "," & myReader2("tb1_J001905")
                    ' Suffix 06 values go under J0060 to J0069. The four bare values J001606 to
                    ' J001906 fill J0066 to J0069 one after another.
                    wstr &= "," & If(myReader2("tb1_J001006") <> "", """" & Replace(myReader2("tb1_J001006"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001106")
                    wstr &= "," & If(myReader2("tb1_J001206") <> "", """" & Replace(myReader2("tb1_J001206"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001306") <> "", """" & Replace(myReader2("tb1_J001306"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001406")
                    wstr &= "," & If(myReader2("tb1_J001506") <> "", """" & Replace(myReader2("tb1_J001506"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001606")
                    wstr &= "," & myReader2("tb1_J001706")
                    wstr &= "," & myReader2("tb1_J001806")
                    wstr &= "," & myReader2("tb1_J001906")
                    ' Suffix 07 values go under J0070 to J0079. J001107 is the bare cell at J0071.
                    wstr &= "," & If(myReader2("tb1_J001007") <> "", """" & Replace(myReader2("tb1_J001007"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001107")
                    wstr &= "," & If(myReader2("tb1_J001207") <> "", """" & Replace(myReader2("tb1_J001207"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001307") <> "", """" & Replace(myReader2("tb1_J001307"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001407")
                    wstr &= "," & If(myReader2("tb1_J001507") <> "", """" & Replace(myReader2("tb1_J001507"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001607")
                    wstr &= "," & myReader2("tb1_J001707")
                    wstr &= "," & myReader2("tb1_J001807")
                    wstr &= "," & myReader2("tb1_J001907")
                    ' Suffix 08 values go under J0080 to J0089. J001508 is the last quoted cell of
                    ' this block, at J0085.
                    wstr &= "," & If(myReader2("tb1_J001008") <> "", """" & Replace(myReader2("tb1_J001008"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001108")
                    wstr &= "," & If(myReader2("tb1_J001208") <> "", """" & Replace(myReader2("tb1_J001208"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001308") <> "", """" & Replace(myReader2("tb1_J001308"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001408")
                    wstr &= "," & If(myReader2("tb1_J001508") <> "", """" & Replace(myReader2("tb1_J001508"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001608")
                    wstr &= "," & myReader2("tb1_J001708")
                    wstr &= "," & myReader2("tb1_J001808")
                    wstr &= "," & myReader2("tb1_J001908")
                    ' Suffix 09 values go under J0090 to J0099.
                    wstr &= "," & If(myReader2("tb1_J001009") <> "", """" & Replace(myReader2("tb1_J001009"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001109")
                    wstr &= "," & If(myReader2("tb1_J001209") <> "", """" & Replace(myReader2("tb1_J001209"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001309") <> "", """" & Replace(myReader2("tb1_J001309"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001409")
                    wstr &= "," & If(myReader2("tb1_J001509") <> "", """" & Replace(myReader2("tb1_J001509"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001609")
                    wstr &= "," & myReader2("tb1_J001709")
                    wstr &= "," & myReader2("tb1_J001809")
                    wstr &= "," & myReader2("tb1_J001909")
                    ' Suffix 10 values go under J0100 to J0109. The position in the line is 3 + 90
                    ' + 1 = the 94th cell for J001010.
                    wstr &= "," & If(myReader2("tb1_J001010") <> "", """" & Replace(myReader2("tb1_J001010"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001110")
                    wstr &= "," & If(myReader2("tb1_J001210") <> "", """" & Replace(myReader2("tb1_J001210"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001310") <> "", """" & Replace(myReader2("tb1_J001310"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001410")
                    wstr &= "," & If(myReader2("tb1_J001510") <> "", """" & Replace(myReader2("tb1_J001510"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001610")
                    wstr &= "," & myReader2("tb1_J001710")
                    wstr &= "," & myReader2("tb1_J001810")
                    wstr &= "," & myReader2("tb1_J001910")
                    ' Suffix 11 values go under J0110 to J0119.
                    wstr &= "," & If(myReader2("tb1_J001011") <> "", """" & Replace(myReader2("tb1_J001011"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001111")
                    wstr &= "," & If(myReader2("tb1_J001211") <> "", """" & Replace(myReader2("tb1_J001211"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001311") <> "", """" & Replace(myReader2("tb1_J001311"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001411")
                    wstr &= "," & If(myReader2("tb1_J001511") <> "", """" & Replace(myReader2("tb1_J001511"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001611")
                    wstr &= "," & myReader2("tb1_J001711")
                    wstr &= "," & myReader2("tb1_J001811")
                    wstr &= "," & myReader2("tb1_J001911")
                    ' Suffix 12 values go under J0120 to J0129. J001312 is quoted at J0123.
                    wstr &= "," & If(myReader2("tb1_J001012") <> "", """" & Replace(myReader2("tb1_J001012"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001112")
                    wstr &= "," & If(myReader2("tb1_J001212") <> "", """" & Replace(myReader2("tb1_J001212"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001312") <> "", """" & Replace(myReader2("tb1_J001312"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001412")
                    wstr &= "," & If(myReader2("tb1_J001512") <> "", """" & Replace(myReader2("tb1_J001512"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001612")
                    wstr &= "," & myReader2("tb1_J001712")
                    wstr &= "," & myReader2("tb1_J001812")
                    wstr &= "," & myReader2("tb1_J001912")
                    ' Suffix 13 values go under J0130 to J0139.
                    wstr &= "," & If(myReader2("tb1_J001013") <> "", """" & Replace(myReader2("tb1_J001013"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001113")
                    wstr &= "," & If(myReader2("tb1_J001213") <> "", """" & Replace(myReader2("tb1_J001213"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001313") <> "", """" & Replace(myReader2("tb1_J001313"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001413")
                    wstr &= "," & If(myReader2("tb1_J001513") <> "", """" & Replace(myReader2("tb1_J001513"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001613")
                    wstr &= "," & myReader2("tb1_J001713")
                    wstr &= "," & myReader2("tb1_J001813")
                    wstr &= "," & myReader2("tb1_J001913")
                    ' Suffix 14 values go under J0140 to J0149. J001414 is bare at J0144.
                    wstr &= "," & If(myReader2("tb1_J001014") <> "", """" & Replace(myReader2("tb1_J001014"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001114")
                    wstr &= "," & If(myReader2("tb1_J001214") <> "", """" & Replace(myReader2("tb1_J001214"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001314") <> "", """" & Replace(myReader2("tb1_J001314"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001414")
                    wstr &= "," & If(myReader2("tb1_J001514") <> "", """" & Replace(myReader2("tb1_J001514"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001614")
                    wstr &= "," & myReader2("tb1_J001714")
                    wstr &= "," & myReader2("tb1_J001814")
                    wstr &= "," & myReader2("tb1_J001914")
                    ' Suffix 15 values go under J0150 to J0159.
                    wstr &= "," & If(myReader2("tb1_J001015") <> "", """" & Replace(myReader2("tb1_J001015"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001115")
                    wstr &= "," & If(myReader2("tb1_J001215") <> "", """" & Replace(myReader2("tb1_J001215"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001315") <> "", """" & Replace(myReader2("tb1_J001315"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001415")
                    wstr &= "," & If(myReader2("tb1_J001515") <> "", """" & Replace(myReader2("tb1_J001515"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001615")
                    wstr &= "," & myReader2("tb1_J001715")
                    wstr &= "," & myReader2("tb1_J001815")
                    wstr &= "," & myReader2("tb1_J001915")
                    ' Suffix 16 values go under J0160 to J0169.
                    wstr &= "," & If(myReader2("tb1_J001016") <> "", """" & Replace(myReader2("tb1_J001016"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001116")
                    wstr &= "," & If(myReader2("tb1_J001216") <> "", """" & Replace(myReader2("tb1_J001216"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001316") <> "", """" & Replace(myReader2("tb1_J001316"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001416")
                    wstr &= "," & If(myReader2("tb1_J001516") <> "", """" & Replace(myReader2("tb1_J001516"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001616")
                    wstr &= "," & myReader2("tb1_J001716")
                    wstr &= "," & myReader2("tb1_J001816")
                    wstr &= "," & myReader2("tb1_J001916")
                    ' Suffix 17 values go under J0170 to J0179. J001217 is quoted at J0172.
                    wstr &= "," & If(myReader2("tb1_J001017") <> "", """" & Replace(myReader2("tb1_J001017"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001117")
                    wstr &= "," & If(myReader2("tb1_J001217") <> "", """" & Replace(myReader2("tb1_J001217"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001317") <> "", """" & Replace(myReader2("tb1_J001317"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001417")
                    wstr &= "," & If(myReader2("tb1_J001517") <> "", """" & Replace(myReader2("tb1_J001517"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001617")
                    wstr &= "," & myReader2("tb1_J001717")
                    wstr &= "," & myReader2("tb1_J001817")
                    wstr &= "," & myReader2("tb1_J001917")
                    ' Suffix 18 values go under J0180 to J0189.
                    wstr &= "," & If(myReader2("tb1_J001018") <> "", """" & Replace(myReader2("tb1_J001018"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001118")
                    wstr &= "," & If(myReader2("tb1_J001218") <> "", """" & Replace(myReader2("tb1_J001218"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001318") <> "", """" & Replace(myReader2("tb1_J001318"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001418")
                    wstr &= "," & If(myReader2("tb1_J001518") <> "", """" & Replace(myReader2("tb1_J001518"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001618")
                    wstr &= "," & myReader2("tb1_J001718")
                    wstr &= "," & myReader2("tb1_J001818")
                    wstr &= "," & myReader2("tb1_J001918")
                    ' Suffix 19 values go under J0190 to J0199.
                    wstr &= "," & If(myReader2("tb1_J001019") <> "", """" & Replace(myReader2("tb1_J001019"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001119")
                    wstr &= "," & If(myReader2("tb1_J001219") <> "", """" & Replace(myReader2("tb1_J001219"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001319") <> "", """" & Replace(myReader2("tb1_J001319"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001419")
                    wstr &= "," & If(myReader2("tb1_J001519") <> "", """" & Replace(myReader2("tb1_J001519"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001619")
                    wstr &= "," & myReader2("tb1_J001719")
                    wstr &= "," & myReader2("tb1_J001819")
                    wstr &= "," & myReader2("tb1_J001919")
                    ' Suffix 20 values go under J0200 to J0209. J001920 below is the 3 + 200 =
                    ' 203rd cell and lands in J0209.
                    wstr &= "," & If(myReader2("tb1_J001020") <> "", """" & Replace(myReader2("tb1_J001020"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001120")
                    wstr &= "," & If(myReader2("tb1_J001220") <> "", """" & Replace(myReader2("tb1_J001220"), """", """""") & """", "")
                    wstr &= "," & If(myReader2("tb1_J001320") <> "", """" & Replace(myReader2("tb1_J001320"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001420")
                    wstr &= "," & If(myReader2("tb1_J001520") <> "", """" & Replace(myReader2("tb1_J001520"), """", """""") & """", "")
                    wstr &= "," & myReader2("tb1_J001620")
                    wstr &= "," & myReader2("tb1_J001720")
                    wstr &= "," & myReader2("tb1_J001820")
                    wstr &= "," & myReader2("tb1_J001920")
                    ' The five trailing values are all written bare under J0210, J0211, J0217,
                    ' J0219 and J0220. They close the line at 208 cells.
                    wstr &= "," & myReader2("tb1_J0210")
                    wstr &= "," & myReader2("tb1_J0211")
                    wstr &= "," & myReader2("tb1_J0217")
                    wstr &= "," & myReader2("tb1_J0219")
                    wstr &= "," & myReader2("tb1_J0220")
                    ' Only data rows go through CNM_CUT; the header line is written exactly as
                    ' built.
                    sw.WriteLine(CNM_CUT(wstr))
                    ' iCnt counts written data rows only. It drives both the delete and the JISCNT
                    ' update in the Finally.
                    iCnt += 1
                Loop
            End If
            ' Closing flushes the buffered text to pPATH and releases the file. It must come
            ' before S1 is cleared.
            sw.Close()
            ' Cleared only after a successful Close, so on the normal path the Finally does not
            ' close the writer a second time.
            S1 = False

        Catch ex As Exception

            ' Every failure inside the Try leaves as an exception whose message is prefixed with
            ' "JY04CV ", with the original exception kept as its inner exception. Because of this
            ' the shown code never hands False back to a caller.
            Throw New Exception("JY04CV " & ex.Message, ex)

        Finally

            ' The writer must be closed before the delete below, because an open StreamWriter
            ' holds the file and File.Delete would fail on it.
            If S1 = True Then
                ' Reached only when an exception left the Try before its own Close, for example
                ' when the query or a row conversion threw.
                sw.Close()
            End If

            ' This runs on success and on failure alike. With zero data rows the header-only file
            ' is removed, so a missing file means nothing matched. A failure after some rows keeps
            ' the partial file and still adds those rows to JISCNT.
            If iCnt = 0 And File.Exists(pPATH) = True Then
                ' When iCnt is 0, the file holds at most the header line, so this delete removes
                ' the whole output.
                File.Delete(pPATH)
            Else
                ' JISCNT is a running total across calls. Each call adds only its own data rows,
                ' and the header line never counts.
                JISCNT = JISCNT + iCnt
            End If

            ' myReader2 is still Nothing if the query was never executed, hence the check before
            ' Dispose.
            If myReader2 IsNot Nothing Then
                ' Runs on success and on failure, so the reader is released even when a row throws
                ' midway through the loop.
                myReader2.Dispose()
            End If


        End Try
        ' This is reached only when nothing was thrown. True is returned even when no row matched
        ' and the file was deleted.
        Return True

        '------------------------------------------------------------------------------
    End Function


End Class
