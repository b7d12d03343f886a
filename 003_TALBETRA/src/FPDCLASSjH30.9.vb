' Copies qualifying rows of the working table JISYFDW2 into the database table JISNC13, one
' database row per kept main row. DJIN0C03 scans JISYFDW2 in row order and keeps rows that pass
' the form, record, year-range and insurer-master checks. For each kept row it gathers six detail
' arrays through ワーク参照1, builds one UPDATE keyed on CHKKEY and sends it through dbj.ExecuteSql5.
' Only when that reports no changed row does it build and send the matching INSERT. JISYFDW2 must
' be filled before the call and is only read here, never changed.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the yearly record of each selected insurer for one prefecture and a range of years
    ''' into JISNC13, one row per year and insurer. It returns False only when there is no working
    ''' table and True once the scan ends. Any failure is rethrown with the method name prefixed to
    ''' the message.
    ''' </summary>
    Public Function DJIN0C03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' FC1 is the return value. It starts False and stays False on the early exit for a missing
        ' table. It is set True only after the loop ends normally. When an exception is rethrown,
        ' no value is returned at all.
        Dim FC1 As Boolean = False
        ' SQLtext is cleared before each statement is built, so the INSERT text never starts with
        ' leftovers of the UPDATE text for the same row.
        Dim SQLtext As String = ""
        ' sNENDOYMD first holds eight digits such as "20180101" and is then overwritten with the
        ' formatted date text. That text is compared with the start and end arguments as strings,
        ' not as dates, so the arguments must be passed in the same formatted shape. For example,
        ' if the culture formats the date as "2018/01/01", a start of "2017/01/01" and an end of
        ' "2018/01/01" keep years 2017 and 2018 and drop 2019.
        Dim sNENDOYMD As String = ""
        ' sCHKKEY is built once per kept row and used three times: in the UPDATE SET list, in the
        ' UPDATE WHERE clause and in the INSERT values. All three therefore always agree.
        Dim sCHKKEY As String = ""
        ' sTCD is the prefecture argument's raw text and feeds only CHKKEY, while the TCD column
        ' gets Val of the same argument. So "1" and "01" both write TCD 1 but build different
        ' keys, "2018000000100100" and "20180000000100100".
        Dim sTCD As String = ""
        Dim sHCD As String = ""
        ' iRecCount holds the count returned by dbj.ExecuteSql5. Only the value returned for the
        ' UPDATE decides the next step.
        Dim iRecCount As Integer = 0

        ' Each array holds one detail record (REC 02 to 07) of the current main record, 24 values
        ' per record.
        Dim s第02集計() As String
        ' Each array is reassigned for every kept row before any of its values is read, so no
        ' values from an earlier row can reach the SQL of a later one.
        Dim s第03集計() As String
        Dim s第04集計() As String
        Dim s第05集計() As String
        Dim s第06集計() As String
        Dim s第07集計() As String

        ' The Try covers the whole scan, including the lookups and both statements, so a failure
        ' in any row leaves through the Catch below and ends the method.
        Try
            ' Without a working table nothing is written and False is returned, not an exception.
            If JISYFDW2 Is Nothing Then
                FC1 = False
                ' GoTo jumps out of the Try straight to the return, so this path involves neither
                ' the loop nor the Catch.
                GoTo PROC_EXIT
            End If

            SQLtext = ""
            ' The working table is indexed (field, row), so the second dimension is the row count
            ' and the first holds each row's fields.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first row with an empty year ends the whole scan. Filled rows after it are
                ' never read, so the table must keep its rows together from index 0.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    ' Exit For ends only the loop, so the method still reaches FC1 = True and
                    ' returns True after a partial scan that stopped at an empty year.
                    Exit For
                End If

                ' Column 0 holds the year as an offset from 2000, so "18" becomes "20180101". Val
                ' turns non-numeric text into 0, so such a row is dated 2000 and then filtered by
                ' the range check like any other.
                sNENDOYMD = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"

                ' The parsed date is assigned back to a String, so sNENDOYMD holds the date in the
                ' current culture's format, not "yyyyMMdd". The range check, NENDO and the
                ' re-parse for CHKKEY all use that formatted text.
                sNENDOYMD = DateTime.Parse(sNENDOYMD.Substring(0, 4) + "/" + sNENDOYMD.Substring(4, 2) + "/" + sNENDOYMD.Substring(6, 2))

                '更新処理
                If JISYFDW2(7, i) = "NC13" And JISYFDW2(3, i) = "01" And sNENDOYMD >= g開始年度 And sNENDOYMD <= g終了年度 Then

                    ' The prefecture always comes from the argument, not from the row. Every row
                    ' written therefore carries that prefecture in TCD and CHKKEY.
                    sTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' sHCD is not the HCD column. It is the fixed "00" that ends every key, and
                    ' Integer.Parse of this constant cannot fail. The insurer code goes into the
                    ' HCD column and into the middle of the key.
                    sHCD = "00"

                    ' CHKKEY is the row key for both update and insert. Example: year 2018,
                    ' prefecture "13", insurer "001" gives "20180000001300100". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    sCHKKEY = DateTime.Parse(sNENDOYMD).ToString("yyyy") & "000000" & sTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(sHCD).ToString("00")

                    ' An insurer is written only when it is found in 保険者マスタ for this prefecture
                    ' with SEL=1. Other insurers' rows are passed over without error and without
                    ' touching JISNC13.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then

                        ' Each lookup must return at least 24 values, because indexes 0 to 23 are
                        ' read below. A shorter array raises an exception that ends the whole run.
                        ' Detail records are matched on the row's own TCD in column 1, while the
                        ' written TCD and CHKKEY use the prefecture argument, so the two must
                        ' agree for the right details to be found.
                        s第02集計 = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC13 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The six lookups differ only in the REC number. For a row with year "18",
                        ' TCD "13" and insurer "001", this condition reads 様式=NC13 AND REC=03 AND
                        ' NENDO=18 AND TCD=13 AND HCD=001. The values are the row's raw column
                        ' text, inserted without quotes, so NENDO here is the two-digit value from
                        ' column 0, not the expanded date.
                        s第03集計 = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC13 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        s第04集計 = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC13 AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        s第05集計 = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC13 AND REC=05 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        s第06集計 = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC13 AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' All six lookups finish before any SQL is built, so a failing lookup
                        ' leaves JISNC13 unchanged for this row.
                        s第07集計 = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC13 AND REC=07 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The update runs first, matched only on CHKKEY. When no row has the key,
                        ' the insert below creates it. If several rows share the key, every one of
                        ' them is overwritten.
                        SQLtext = ""
                        ' Every value is placed into the statement text itself rather than passed
                        ' as a parameter. Numbers appear bare and text appears inside single
                        ' quotes.
                        SQLtext += "UPDATE JISNC13"
                        ' SET is followed directly by the first assignment, and every later one
                        ' starts with a comma. The NENDO assignment must therefore stay first and
                        ' keep no comma of its own.
                        SQLtext += "   SET "
                        ' NENDO receives the formatted date text. Column 0 must hold the two-digit
                        ' offset: "2018" there gives year 4018. A value of 8000 or more gives a
                        ' five-digit year such as 10000, so the substrings read "1000", "00" and
                        ' "01", DateTime.Parse throws, and the whole run ends.
                        SQLtext += "NENDO = '" + sNENDOYMD + "'"
                        ' TUKI is written as null on every write, so an update clears any value
                        ' the row held there.
                        SQLtext += ",TUKI = null"
                        ' TCD is written from the argument as a number, so leading zeros are
                        ' dropped ("01" is written as 1).
                        SQLtext += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is padded to three digits but written without quotes, so the server
                        ' receives a numeric literal.
                        SQLtext += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is the bare literal 00, which the server reads as the number 0, on
                        ' update and insert alike.
                        SQLtext += ",DIV = 00"
                        ' The key is also written into its own column. Since the WHERE matches
                        ' that same value, an update leaves the key as it was.
                        SQLtext += ",CHKKEY = '" & sCHKKEY.Replace("'", "''") & "'"
                        ' Columns are named J + record number + item 01 to 08 + part 1 to 3,
                        ' giving 24 values per record. For the main record, field = 8 + (item - 1)
                        ' * 3 + (part - 1), so J1011 takes field 8 and J1083 takes field 31. Val
                        ' writes 0 for empty or non-numeric text.
                        SQLtext += ",J1011 = " & Val(JISYFDW2(8, i))
                        SQLtext += ",J1012 = " & Val(JISYFDW2(9, i))
                        SQLtext += ",J1013 = " & Val(JISYFDW2(10, i))
                        SQLtext += ",J1021 = " & Val(JISYFDW2(11, i))
                        SQLtext += ",J1022 = " & Val(JISYFDW2(12, i))
                        SQLtext += ",J1023 = " & Val(JISYFDW2(13, i))
                        SQLtext += ",J1031 = " & Val(JISYFDW2(14, i))
                        SQLtext += ",J1032 = " & Val(JISYFDW2(15, i))
                        SQLtext += ",J1033 = " & Val(JISYFDW2(16, i))
                        SQLtext += ",J1041 = " & Val(JISYFDW2(17, i))
                        SQLtext += ",J1042 = " & Val(JISYFDW2(18, i))
                        SQLtext += ",J1043 = " & Val(JISYFDW2(19, i))
                        SQLtext += ",J1051 = " & Val(JISYFDW2(20, i))
                        SQLtext += ",J1052 = " & Val(JISYFDW2(21, i))
                        SQLtext += ",J1053 = " & Val(JISYFDW2(22, i))
                        SQLtext += ",J1061 = " & Val(JISYFDW2(23, i))
                        SQLtext += ",J1062 = " & Val(JISYFDW2(24, i))
                        SQLtext += ",J1063 = " & Val(JISYFDW2(25, i))
                        SQLtext += ",J1071 = " & Val(JISYFDW2(26, i))
                        SQLtext += ",J1072 = " & Val(JISYFDW2(27, i))
                        SQLtext += ",J1073 = " & Val(JISYFDW2(28, i))
                        SQLtext += ",J1081 = " & Val(JISYFDW2(29, i))
                        SQLtext += ",J1082 = " & Val(JISYFDW2(30, i))
                        ' J1083 is the last main-record value. Fields 4, 5 and 6 of the row are
                        ' not read by this method. The fields used are 0 for the year, 1 for the
                        ' lookups' TCD, 2 for the insurer, 3 and 7 for the filters, and 8 to 31
                        ' for the values.
                        SQLtext += ",J1083 = " & Val(JISYFDW2(31, i))

                        ' Detail records use the same layout starting at index 0: index = (item -
                        ' 1) * 3 + (part - 1). So J2011 takes s第02集計(0) and J2083 takes
                        ' s第02集計(23).
                        SQLtext += ",J2011 = " & Val(s第02集計(0))
                        SQLtext += ",J2012 = " & Val(s第02集計(1))
                        SQLtext += ",J2013 = " & Val(s第02集計(2))
                        SQLtext += ",J2021 = " & Val(s第02集計(3))
                        SQLtext += ",J2022 = " & Val(s第02集計(4))
                        SQLtext += ",J2023 = " & Val(s第02集計(5))
                        SQLtext += ",J2031 = " & Val(s第02集計(6))
                        SQLtext += ",J2032 = " & Val(s第02集計(7))
                        SQLtext += ",J2033 = " & Val(s第02集計(8))
                        SQLtext += ",J2041 = " & Val(s第02集計(9))
                        SQLtext += ",J2042 = " & Val(s第02集計(10))
                        SQLtext += ",J2043 = " & Val(s第02集計(11))
                        SQLtext += ",J2051 = " & Val(s第02集計(12))
                        SQLtext += ",J2052 = " & Val(s第02集計(13))
                        SQLtext += ",J2053 = " & Val(s第02集計(14))
                        SQLtext += ",J2061 = " & Val(s第02集計(15))
                        SQLtext += ",J2062 = " & Val(s第02集計(16))
                        SQLtext += ",J2063 = " & Val(s第02集計(17))
                        SQLtext += ",J2071 = " & Val(s第02集計(18))
                        SQLtext += ",J2072 = " & Val(s第02集計(19))
                        SQLtext += ",J2073 = " & Val(s第02集計(20))
                        SQLtext += ",J2081 = " & Val(s第02集計(21))
                        SQLtext += ",J2082 = " & Val(s第02集計(22))
                        ' J2083 takes the last of the 24 values. If s第02集計 holds more than 24
                        ' entries, those beyond index 23 are ignored.
                        SQLtext += ",J2083 = " & Val(s第02集計(23))

                        ' Each following block repeats the layout for its record: array s第0n集計
                        ' fills columns Jn011 to Jn083. So record 03 goes to J3011 through J3083,
                        ' and record 07 goes to J7011 through J7083.
                        SQLtext += ",J3011 = " & Val(s第03集計(0))
                        SQLtext += ",J3012 = " & Val(s第03集計(1))
                        SQLtext += ",J3013 = " & Val(s第03集計(2))
                        SQLtext += ",J3021 = " & Val(s第03集計(3))
                        SQLtext += ",J3022 = " & Val(s第03集計(4))
                        SQLtext += ",J3023 = " & Val(s第03集計(5))
                        SQLtext += ",J3031 = " & Val(s第03集計(6))
                        SQLtext += ",J3032 = " & Val(s第03集計(7))
                        SQLtext += ",J3033 = " & Val(s第03集計(8))
                        SQLtext += ",J3041 = " & Val(s第03集計(9))
                        SQLtext += ",J3042 = " & Val(s第03集計(10))
                        SQLtext += ",J3043 = " & Val(s第03集計(11))
                        SQLtext += ",J3051 = " & Val(s第03集計(12))
                        SQLtext += ",J3052 = " & Val(s第03集計(13))
                        SQLtext += ",J3053 = " & Val(s第03集計(14))
                        SQLtext += ",J3061 = " & Val(s第03集計(15))
                        SQLtext += ",J3062 = " & Val(s第03集計(16))
                        SQLtext += ",J3063 = " & Val(s第03集計(17))
                        SQLtext += ",J3071 = " & Val(s第03集計(18))
                        SQLtext += ",J3072 = " & Val(s第03集計(19))
                        SQLtext += ",J3073 = " & Val(s第03集計(20))
                        SQLtext += ",J3081 = " & Val(s第03集計(21))
                        SQLtext += ",J3082 = " & Val(s第03集計(22))
                        SQLtext += ",J3083 = " & Val(s第03集計(23))

                        ' Val reads a number up to the first character it cannot use and skips
                        ' spaces. So "12,345" is written as 12 and "1 234" as 1234.
                        SQLtext += ",J4011 = " & Val(s第04集計(0))
                        SQLtext += ",J4012 = " & Val(s第04集計(1))
                        SQLtext += ",J4013 = " & Val(s第04集計(2))
                        SQLtext += ",J4021 = " & Val(s第04集計(3))
                        SQLtext += ",J4022 = " & Val(s第04集計(4))
                        SQLtext += ",J4023 = " & Val(s第04集計(5))
                        SQLtext += ",J4031 = " & Val(s第04集計(6))
                        SQLtext += ",J4032 = " & Val(s第04集計(7))
                        SQLtext += ",J4033 = " & Val(s第04集計(8))
                        SQLtext += ",J4041 = " & Val(s第04集計(9))
                        SQLtext += ",J4042 = " & Val(s第04集計(10))
                        SQLtext += ",J4043 = " & Val(s第04集計(11))
                        SQLtext += ",J4051 = " & Val(s第04集計(12))
                        SQLtext += ",J4052 = " & Val(s第04集計(13))
                        SQLtext += ",J4053 = " & Val(s第04集計(14))
                        SQLtext += ",J4061 = " & Val(s第04集計(15))
                        SQLtext += ",J4062 = " & Val(s第04集計(16))
                        SQLtext += ",J4063 = " & Val(s第04集計(17))
                        SQLtext += ",J4071 = " & Val(s第04集計(18))
                        SQLtext += ",J4072 = " & Val(s第04集計(19))
                        SQLtext += ",J4073 = " & Val(s第04集計(20))
                        SQLtext += ",J4081 = " & Val(s第04集計(21))
                        SQLtext += ",J4082 = " & Val(s第04集計(22))
                        SQLtext += ",J4083 = " & Val(s第04集計(23))

                        ' Val of an empty or Nothing element gives 0. A lookup that returns 24
                        ' empty strings therefore writes zeros for the whole record rather than
                        ' failing.
                        SQLtext += ",J5011 = " & Val(s第05集計(0))
                        SQLtext += ",J5012 = " & Val(s第05集計(1))
                        SQLtext += ",J5013 = " & Val(s第05集計(2))
                        SQLtext += ",J5021 = " & Val(s第05集計(3))
                        SQLtext += ",J5022 = " & Val(s第05集計(4))
                        SQLtext += ",J5023 = " & Val(s第05集計(5))
                        SQLtext += ",J5031 = " & Val(s第05集計(6))
                        SQLtext += ",J5032 = " & Val(s第05集計(7))
                        SQLtext += ",J5033 = " & Val(s第05集計(8))
                        SQLtext += ",J5041 = " & Val(s第05集計(9))
                        SQLtext += ",J5042 = " & Val(s第05集計(10))
                        SQLtext += ",J5043 = " & Val(s第05集計(11))
                        SQLtext += ",J5051 = " & Val(s第05集計(12))
                        SQLtext += ",J5052 = " & Val(s第05集計(13))
                        SQLtext += ",J5053 = " & Val(s第05集計(14))
                        SQLtext += ",J5061 = " & Val(s第05集計(15))
                        SQLtext += ",J5062 = " & Val(s第05集計(16))
                        SQLtext += ",J5063 = " & Val(s第05集計(17))
                        SQLtext += ",J5071 = " & Val(s第05集計(18))
                        SQLtext += ",J5072 = " & Val(s第05集計(19))
                        SQLtext += ",J5073 = " & Val(s第05集計(20))
                        SQLtext += ",J5081 = " & Val(s第05集計(21))
                        SQLtext += ",J5082 = " & Val(s第05集計(22))
                        SQLtext += ",J5083 = " & Val(s第05集計(23))

                        ' Record 06 follows the same mapping: s第06集計(5) goes to J6023, since (2 -
                        ' 1) * 3 + (3 - 1) = 5.
                        SQLtext += ",J6011 = " & Val(s第06集計(0))
                        SQLtext += ",J6012 = " & Val(s第06集計(1))
                        SQLtext += ",J6013 = " & Val(s第06集計(2))
                        SQLtext += ",J6021 = " & Val(s第06集計(3))
                        SQLtext += ",J6022 = " & Val(s第06集計(4))
                        SQLtext += ",J6023 = " & Val(s第06集計(5))
                        SQLtext += ",J6031 = " & Val(s第06集計(6))
                        SQLtext += ",J6032 = " & Val(s第06集計(7))
                        SQLtext += ",J6033 = " & Val(s第06集計(8))
                        SQLtext += ",J6041 = " & Val(s第06集計(9))
                        SQLtext += ",J6042 = " & Val(s第06集計(10))
                        SQLtext += ",J6043 = " & Val(s第06集計(11))
                        SQLtext += ",J6051 = " & Val(s第06集計(12))
                        SQLtext += ",J6052 = " & Val(s第06集計(13))
                        SQLtext += ",J6053 = " & Val(s第06集計(14))
                        SQLtext += ",J6061 = " & Val(s第06集計(15))
                        SQLtext += ",J6062 = " & Val(s第06集計(16))
                        SQLtext += ",J6063 = " & Val(s第06集計(17))
                        SQLtext += ",J6071 = " & Val(s第06集計(18))
                        SQLtext += ",J6072 = " & Val(s第06集計(19))
                        SQLtext += ",J6073 = " & Val(s第06集計(20))
                        SQLtext += ",J6081 = " & Val(s第06集計(21))
                        SQLtext += ",J6082 = " & Val(s第06集計(22))
                        SQLtext += ",J6083 = " & Val(s第06集計(23))

                        ' Record 07 is the last detail block. For it, J7042 takes s第07集計(10),
                        ' since (4 - 1) * 3 + (2 - 1) = 10.
                        SQLtext += ",J7011 = " & Val(s第07集計(0))
                        SQLtext += ",J7012 = " & Val(s第07集計(1))
                        SQLtext += ",J7013 = " & Val(s第07集計(2))
                        SQLtext += ",J7021 = " & Val(s第07集計(3))
                        SQLtext += ",J7022 = " & Val(s第07集計(4))
                        SQLtext += ",J7023 = " & Val(s第07集計(5))
                        SQLtext += ",J7031 = " & Val(s第07集計(6))
                        SQLtext += ",J7032 = " & Val(s第07集計(7))
                        SQLtext += ",J7033 = " & Val(s第07集計(8))
                        SQLtext += ",J7041 = " & Val(s第07集計(9))
                        SQLtext += ",J7042 = " & Val(s第07集計(10))
                        SQLtext += ",J7043 = " & Val(s第07集計(11))
                        SQLtext += ",J7051 = " & Val(s第07集計(12))
                        SQLtext += ",J7052 = " & Val(s第07集計(13))
                        SQLtext += ",J7053 = " & Val(s第07集計(14))
                        SQLtext += ",J7061 = " & Val(s第07集計(15))
                        SQLtext += ",J7062 = " & Val(s第07集計(16))
                        SQLtext += ",J7063 = " & Val(s第07集計(17))
                        SQLtext += ",J7071 = " & Val(s第07集計(18))
                        SQLtext += ",J7072 = " & Val(s第07集計(19))
                        SQLtext += ",J7073 = " & Val(s第07集計(20))
                        SQLtext += ",J7081 = " & Val(s第07集計(21))
                        SQLtext += ",J7082 = " & Val(s第07集計(22))
                        SQLtext += ",J7083 = " & Val(s第07集計(23))

                        ' SEL is reset to 0 on every write, for updated and inserted rows alike.
                        SQLtext += ",SEL = 0"
                        ' The date is concatenated as text in the current culture's format and
                        ' left to the server to convert.
                        SQLtext += ",CDATE = '" & Date.Today & "'"
                        ' WHERE starts with its own space, because the CDATE value ends in a quote
                        ' and nothing else separates the two parts.
                        SQLtext += " WHERE "
                        ' The WHERE uses the same escaped key as the SET list, so the rows matched
                        ' are exactly those that already carry this key.
                        SQLtext += "CHKKEY = '" & sCHKKEY.Replace("'", "''") & "'"

                        ' The returned value is read as the number of rows changed. Zero or less
                        ' means no row had this key and an insert follows.
                        iRecCount = dbj.ExecuteSql5(SQLtext)

                        ' When the update reports at least one changed row, the insert is skipped
                        ' and the loop moves on to the next row.
                        If iRecCount <= 0 Then

                            'INSERT処理
                            SQLtext = ""
                            ' The column list here and the value list after VALUES must keep the
                            ' same order and length. Adding a column means editing the SET list
                            ' above, this list and the values.
                            SQLtext += "Insert Into JISNC13"
                            SQLtext += "  ("
                            ' NENDO opens the list, matching the first value after VALUES.
                            SQLtext += "NENDO"
                            SQLtext += ",TUKI"
                            SQLtext += ",TCD"
                            SQLtext += ",HCD"
                            SQLtext += ",DIV"
                            SQLtext += ",CHKKEY"
                            ' Main-record columns J1011 to J1083 follow in item-then-part order:
                            ' J1011, J1012, J1013, J1021 and so on up to J1083, the same order as
                            ' the SET list.
                            SQLtext += ",J1011"
                            SQLtext += ",J1012"
                            SQLtext += ",J1013"
                            SQLtext += ",J1021"
                            SQLtext += ",J1022"
                            SQLtext += ",J1023"
                            SQLtext += ",J1031"
                            SQLtext += ",J1032"
                            SQLtext += ",J1033"
                            SQLtext += ",J1041"
                            SQLtext += ",J1042"
                            SQLtext += ",J1043"
                            SQLtext += ",J1051"
                            SQLtext += ",J1052"
                            SQLtext += ",J1053"
                            SQLtext += ",J1061"
                            SQLtext += ",J1062"
                            SQLtext += ",J1063"
                            SQLtext += ",J1071"
                            SQLtext += ",J1072"
                            SQLtext += ",J1073"
                            SQLtext += ",J1081"
                            SQLtext += ",J1082"
                            SQLtext += ",J1083"

                            ' These are the record 02 columns, 24 names in all. Their values come
                            ' from s第02集計 in index order 0 to 23.
                            SQLtext += ",J2011"
                            SQLtext += ",J2012"
                            SQLtext += ",J2013"
                            SQLtext += ",J2021"
                            SQLtext += ",J2022"
                            SQLtext += ",J2023"
                            SQLtext += ",J2031"
                            SQLtext += ",J2032"
                            SQLtext += ",J2033"
                            SQLtext += ",J2041"
                            SQLtext += ",J2042"
                            SQLtext += ",J2043"
                            SQLtext += ",J2051"
                            SQLtext += ",J2052"
                            SQLtext += ",J2053"
                            SQLtext += ",J2061"
                            SQLtext += ",J2062"
                            SQLtext += ",J2063"
                            SQLtext += ",J2071"
                            SQLtext += ",J2072"
                            SQLtext += ",J2073"
                            SQLtext += ",J2081"
                            SQLtext += ",J2082"
                            SQLtext += ",J2083"

                            ' The blocks for records 03 to 07 repeat the record 02 pattern, with
                            ' the record number as the second character of each name.
                            SQLtext += ",J3011"
                            SQLtext += ",J3012"
                            SQLtext += ",J3013"
                            SQLtext += ",J3021"
                            SQLtext += ",J3022"
                            SQLtext += ",J3023"
                            SQLtext += ",J3031"
                            SQLtext += ",J3032"
                            SQLtext += ",J3033"
                            SQLtext += ",J3041"
                            SQLtext += ",J3042"
                            SQLtext += ",J3043"
                            SQLtext += ",J3051"
                            SQLtext += ",J3052"
                            SQLtext += ",J3053"
                            SQLtext += ",J3061"
                            SQLtext += ",J3062"
                            SQLtext += ",J3063"
                            SQLtext += ",J3071"
                            SQLtext += ",J3072"
                            SQLtext += ",J3073"
                            SQLtext += ",J3081"
                            SQLtext += ",J3082"
                            SQLtext += ",J3083"

                            SQLtext += ",J4011"
                            SQLtext += ",J4012"
                            SQLtext += ",J4013"
                            SQLtext += ",J4021"
                            SQLtext += ",J4022"
                            SQLtext += ",J4023"
                            SQLtext += ",J4031"
                            SQLtext += ",J4032"
                            SQLtext += ",J4033"
                            SQLtext += ",J4041"
                            SQLtext += ",J4042"
                            SQLtext += ",J4043"
                            SQLtext += ",J4051"
                            SQLtext += ",J4052"
                            SQLtext += ",J4053"
                            SQLtext += ",J4061"
                            SQLtext += ",J4062"
                            SQLtext += ",J4063"
                            SQLtext += ",J4071"
                            SQLtext += ",J4072"
                            SQLtext += ",J4073"
                            SQLtext += ",J4081"
                            SQLtext += ",J4082"
                            SQLtext += ",J4083"

                            SQLtext += ",J5011"
                            SQLtext += ",J5012"
                            SQLtext += ",J5013"
                            SQLtext += ",J5021"
                            SQLtext += ",J5022"
                            SQLtext += ",J5023"
                            SQLtext += ",J5031"
                            SQLtext += ",J5032"
                            SQLtext += ",J5033"
                            SQLtext += ",J5041"
                            SQLtext += ",J5042"
                            SQLtext += ",J5043"
                            SQLtext += ",J5051"
                            SQLtext += ",J5052"
                            SQLtext += ",J5053"
                            SQLtext += ",J5061"
                            SQLtext += ",J5062"
                            SQLtext += ",J5063"
                            SQLtext += ",J5071"
                            SQLtext += ",J5072"
                            SQLtext += ",J5073"
                            SQLtext += ",J5081"
                            SQLtext += ",J5082"
                            SQLtext += ",J5083"

                            SQLtext += ",J6011"
                            SQLtext += ",J6012"
                            SQLtext += ",J6013"
                            SQLtext += ",J6021"
                            SQLtext += ",J6022"
                            SQLtext += ",J6023"
                            SQLtext += ",J6031"
                            SQLtext += ",J6032"
                            SQLtext += ",J6033"
                            SQLtext += ",J6041"
                            SQLtext += ",J6042"
                            SQLtext += ",J6043"
                            SQLtext += ",J6051"
                            SQLtext += ",J6052"
                            SQLtext += ",J6053"
                            SQLtext += ",J6061"
                            SQLtext += ",J6062"
                            SQLtext += ",J6063"
                            SQLtext += ",J6071"
                            SQLtext += ",J6072"
                            SQLtext += ",J6073"
                            SQLtext += ",J6081"
                            SQLtext += ",J6082"
                            SQLtext += ",J6083"

                            ' The J7 names fill columns 151 to 174 of the list, leaving 175 and
                            ' 176 for SEL and CDATE.
                            SQLtext += ",J7011"
                            SQLtext += ",J7012"
                            SQLtext += ",J7013"
                            SQLtext += ",J7021"
                            SQLtext += ",J7022"
                            SQLtext += ",J7023"
                            SQLtext += ",J7031"
                            SQLtext += ",J7032"
                            SQLtext += ",J7033"
                            SQLtext += ",J7041"
                            SQLtext += ",J7042"
                            SQLtext += ",J7043"
                            SQLtext += ",J7051"
                            SQLtext += ",J7052"
                            SQLtext += ",J7053"
                            SQLtext += ",J7061"
                            SQLtext += ",J7062"
                            SQLtext += ",J7063"
                            SQLtext += ",J7071"
                            SQLtext += ",J7072"
                            SQLtext += ",J7073"
                            SQLtext += ",J7081"
                            SQLtext += ",J7082"
                            SQLtext += ",J7083"

                            ' SEL and CDATE close the list, making 176 columns in all: the 6 key
                            ' columns, 7 records of 24 values, and these 2.
                            SQLtext += ",SEL"
                            SQLtext += ",CDATE"
                            ' The value list after this point must also have 176 entries in the
                            ' same order. A different count makes the server reject the statement,
                            ' and the exception then ends the run through the Catch.
                            SQLtext += ") Values  ("

                            ' These values mirror the UPDATE assignments one for one: the same
                            ' NENDO text, null TUKI, numeric TCD, padded HCD, DIV 00 and escaped
                            ' CHKKEY.
                            SQLtext += " '" + sNENDOYMD + "'"
                            ' TUKI gets null, the same as on update.
                            SQLtext += ", null"
                            ' A non-numeric prefecture argument is written as 0 here, while CHKKEY
                            ' keeps the argument's raw text.
                            SQLtext += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' Formatting rounds a fractional code, so insurer "12.7" is written as
                            ' 013. The key uses the same 013, since it is built with the same
                            ' formatting.
                            SQLtext += "," & Val(JISYFDW2(2, i)).ToString("000")
                            SQLtext += "," & "00"
                            ' The escaped key appears again, so the inserted row carries the key
                            ' that the next update will look for.
                            SQLtext += ",'" & sCHKKEY.Replace("'", "''") & "'"

                            ' These are fields 8 to 31 of the row, in the order of the J1 column
                            ' names, at value positions 7 to 30.
                            SQLtext += "," & Val(JISYFDW2(8, i))
                            SQLtext += "," & Val(JISYFDW2(9, i))
                            SQLtext += "," & Val(JISYFDW2(10, i))
                            SQLtext += "," & Val(JISYFDW2(11, i))
                            SQLtext += "," & Val(JISYFDW2(12, i))
                            SQLtext += "," & Val(JISYFDW2(13, i))
                            SQLtext += "," & Val(JISYFDW2(14, i))
                            SQLtext += "," & Val(JISYFDW2(15, i))
                            SQLtext += "," & Val(JISYFDW2(16, i))
                            SQLtext += "," & Val(JISYFDW2(17, i))
                            SQLtext += "," & Val(JISYFDW2(18, i))
                            SQLtext += "," & Val(JISYFDW2(19, i))
                            SQLtext += "," & Val(JISYFDW2(20, i))
                            SQLtext += "," & Val(JISYFDW2(21, i))
                            SQLtext += "," & Val(JISYFDW2(22, i))
                            SQLtext += "," & Val(JISYFDW2(23, i))
                            SQLtext += "," & Val(JISYFDW2(24, i))
                            SQLtext += "," & Val(JISYFDW2(25, i))
                            SQLtext += "," & Val(JISYFDW2(26, i))
                            SQLtext += "," & Val(JISYFDW2(27, i))
                            SQLtext += "," & Val(JISYFDW2(28, i))
                            SQLtext += "," & Val(JISYFDW2(29, i))
                            SQLtext += "," & Val(JISYFDW2(30, i))
                            SQLtext += "," & Val(JISYFDW2(31, i))

                            ' s第02集計(0) to (23) fill value positions 31 to 54, lining up with
                            ' J2011 to J2083.
                            SQLtext += "," & Val(s第02集計(0))
                            SQLtext += "," & Val(s第02集計(1))
                            SQLtext += "," & Val(s第02集計(2))
                            SQLtext += "," & Val(s第02集計(3))
                            SQLtext += "," & Val(s第02集計(4))
                            SQLtext += "," & Val(s第02集計(5))
                            SQLtext += "," & Val(s第02集計(6))
                            SQLtext += "," & Val(s第02集計(7))
                            SQLtext += "," & Val(s第02集計(8))
                            SQLtext += "," & Val(s第02集計(9))
                            SQLtext += "," & Val(s第02集計(10))
                            SQLtext += "," & Val(s第02集計(11))
                            SQLtext += "," & Val(s第02集計(12))
                            SQLtext += "," & Val(s第02集計(13))
                            SQLtext += "," & Val(s第02集計(14))
                            SQLtext += "," & Val(s第02集計(15))
                            SQLtext += "," & Val(s第02集計(16))
                            SQLtext += "," & Val(s第02集計(17))
                            SQLtext += "," & Val(s第02集計(18))
                            SQLtext += "," & Val(s第02集計(19))
                            SQLtext += "," & Val(s第02集計(20))
                            SQLtext += "," & Val(s第02集計(21))
                            SQLtext += "," & Val(s第02集計(22))
                            SQLtext += "," & Val(s第02集計(23))

                            ' s第03集計 values occupy positions 55 to 78 of the 176 values, lining up
                            ' with J3011 to J3083.
                            SQLtext += "," & Val(s第03集計(0))
                            SQLtext += "," & Val(s第03集計(1))
                            SQLtext += "," & Val(s第03集計(2))
                            SQLtext += "," & Val(s第03集計(3))
                            SQLtext += "," & Val(s第03集計(4))
                            SQLtext += "," & Val(s第03集計(5))
                            SQLtext += "," & Val(s第03集計(6))
                            SQLtext += "," & Val(s第03集計(7))
                            SQLtext += "," & Val(s第03集計(8))
                            SQLtext += "," & Val(s第03集計(9))
                            SQLtext += "," & Val(s第03集計(10))
                            SQLtext += "," & Val(s第03集計(11))
                            SQLtext += "," & Val(s第03集計(12))
                            SQLtext += "," & Val(s第03集計(13))
                            SQLtext += "," & Val(s第03集計(14))
                            SQLtext += "," & Val(s第03集計(15))
                            SQLtext += "," & Val(s第03集計(16))
                            SQLtext += "," & Val(s第03集計(17))
                            SQLtext += "," & Val(s第03集計(18))
                            SQLtext += "," & Val(s第03集計(19))
                            SQLtext += "," & Val(s第03集計(20))
                            SQLtext += "," & Val(s第03集計(21))
                            SQLtext += "," & Val(s第03集計(22))
                            SQLtext += "," & Val(s第03集計(23))

                            ' s第04集計 values occupy positions 79 to 102, lining up with J4011 to
                            ' J4083.
                            SQLtext += "," & Val(s第04集計(0))
                            SQLtext += "," & Val(s第04集計(1))
                            SQLtext += "," & Val(s第04集計(2))
                            SQLtext += "," & Val(s第04集計(3))
                            SQLtext += "," & Val(s第04集計(4))
                            SQLtext += "," & Val(s第04集計(5))
                            SQLtext += "," & Val(s第04集計(6))
                            SQLtext += "," & Val(s第04集計(7))
                            SQLtext += "," & Val(s第04集計(8))
                            SQLtext += "," & Val(s第04集計(9))
                            SQLtext += "," & Val(s第04集計(10))
                            SQLtext += "," & Val(s第04集計(11))
                            SQLtext += "," & Val(s第04集計(12))
                            SQLtext += "," & Val(s第04集計(13))
                            SQLtext += "," & Val(s第04集計(14))
                            SQLtext += "," & Val(s第04集計(15))
                            SQLtext += "," & Val(s第04集計(16))
                            SQLtext += "," & Val(s第04集計(17))
                            SQLtext += "," & Val(s第04集計(18))
                            SQLtext += "," & Val(s第04集計(19))
                            SQLtext += "," & Val(s第04集計(20))
                            SQLtext += "," & Val(s第04集計(21))
                            SQLtext += "," & Val(s第04集計(22))
                            SQLtext += "," & Val(s第04集計(23))

                            ' s第05集計 values occupy positions 103 to 126, lining up with J5011 to
                            ' J5083.
                            SQLtext += "," & Val(s第05集計(0))
                            SQLtext += "," & Val(s第05集計(1))
                            SQLtext += "," & Val(s第05集計(2))
                            SQLtext += "," & Val(s第05集計(3))
                            SQLtext += "," & Val(s第05集計(4))
                            SQLtext += "," & Val(s第05集計(5))
                            SQLtext += "," & Val(s第05集計(6))
                            SQLtext += "," & Val(s第05集計(7))
                            SQLtext += "," & Val(s第05集計(8))
                            SQLtext += "," & Val(s第05集計(9))
                            SQLtext += "," & Val(s第05集計(10))
                            SQLtext += "," & Val(s第05集計(11))
                            SQLtext += "," & Val(s第05集計(12))
                            SQLtext += "," & Val(s第05集計(13))
                            SQLtext += "," & Val(s第05集計(14))
                            SQLtext += "," & Val(s第05集計(15))
                            SQLtext += "," & Val(s第05集計(16))
                            SQLtext += "," & Val(s第05集計(17))
                            SQLtext += "," & Val(s第05集計(18))
                            SQLtext += "," & Val(s第05集計(19))
                            SQLtext += "," & Val(s第05集計(20))
                            SQLtext += "," & Val(s第05集計(21))
                            SQLtext += "," & Val(s第05集計(22))
                            SQLtext += "," & Val(s第05集計(23))

                            ' s第06集計 values occupy positions 127 to 150, lining up with J6011 to
                            ' J6083.
                            SQLtext += "," & Val(s第06集計(0))
                            SQLtext += "," & Val(s第06集計(1))
                            SQLtext += "," & Val(s第06集計(2))
                            SQLtext += "," & Val(s第06集計(3))
                            SQLtext += "," & Val(s第06集計(4))
                            SQLtext += "," & Val(s第06集計(5))
                            SQLtext += "," & Val(s第06集計(6))
                            SQLtext += "," & Val(s第06集計(7))
                            SQLtext += "," & Val(s第06集計(8))
                            SQLtext += "," & Val(s第06集計(9))
                            SQLtext += "," & Val(s第06集計(10))
                            SQLtext += "," & Val(s第06集計(11))
                            SQLtext += "," & Val(s第06集計(12))
                            SQLtext += "," & Val(s第06集計(13))
                            SQLtext += "," & Val(s第06集計(14))
                            SQLtext += "," & Val(s第06集計(15))
                            SQLtext += "," & Val(s第06集計(16))
                            SQLtext += "," & Val(s第06集計(17))
                            SQLtext += "," & Val(s第06集計(18))
                            SQLtext += "," & Val(s第06集計(19))
                            SQLtext += "," & Val(s第06集計(20))
                            SQLtext += "," & Val(s第06集計(21))
                            SQLtext += "," & Val(s第06集計(22))
                            SQLtext += "," & Val(s第06集計(23))

                            ' The last 24 record values come from s第07集計 at positions 151 to 174.
                            ' Only SEL and CDATE follow them.
                            SQLtext += "," & Val(s第07集計(0))
                            SQLtext += "," & Val(s第07集計(1))
                            SQLtext += "," & Val(s第07集計(2))
                            SQLtext += "," & Val(s第07集計(3))
                            SQLtext += "," & Val(s第07集計(4))
                            SQLtext += "," & Val(s第07集計(5))
                            SQLtext += "," & Val(s第07集計(6))
                            SQLtext += "," & Val(s第07集計(7))
                            SQLtext += "," & Val(s第07集計(8))
                            SQLtext += "," & Val(s第07集計(9))
                            SQLtext += "," & Val(s第07集計(10))
                            SQLtext += "," & Val(s第07集計(11))
                            SQLtext += "," & Val(s第07集計(12))
                            SQLtext += "," & Val(s第07集計(13))
                            SQLtext += "," & Val(s第07集計(14))
                            SQLtext += "," & Val(s第07集計(15))
                            SQLtext += "," & Val(s第07集計(16))
                            SQLtext += "," & Val(s第07集計(17))
                            SQLtext += "," & Val(s第07集計(18))
                            SQLtext += "," & Val(s第07集計(19))
                            SQLtext += "," & Val(s第07集計(20))
                            SQLtext += "," & Val(s第07集計(21))
                            SQLtext += "," & Val(s第07集計(22))
                            SQLtext += "," & Val(s第07集計(23))

                            ' SEL starts at 0 on insert, matching the value the update writes.
                            SQLtext += "," & "0"
                            ' CDATE gets today's date on insert as on update, so it holds the date
                            ' of the most recent write in either path.
                            SQLtext += ", '" & Date.Today & "'"
                            SQLtext += ")"

                            ' After the insert, the loop goes on with the next row. A later main
                            ' row that builds the same CHKKEY, such as a repeated row for the same
                            ' year and insurer, then finds this new row and updates it instead of
                            ' inserting another.
                            iRecCount = dbj.ExecuteSql5(SQLtext)

                        End If

                    End If

                End If

            Next

        Catch ex As Exception
            ' The failing row and all later rows are not written. Nothing in this method undoes
            ' rows already written for earlier records.
            Throw New Exception("DJIN0C03 " & ex.Message, ex)
        End Try

        ' Reached only when the loop completes without an exception.
        FC1 = True

PROC_EXIT:
        ' FC1 is False only after the early jump and True after a completed scan. It is True even
        ' when no row passed the filters and nothing was written.
        Return FC1
    End Function

End Class
