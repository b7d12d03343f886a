' Copies records of one kind from the shared two-dimensional work array JISYFDW2 into table
' JISKT225, for a range of years and one prefecture value, writing one table row per matching
' record. For each qualifying column of the array it builds a check key from year, prefecture and
' insurer code, and reads two related records through ワーク参照1. It then tries an UPDATE keyed on
' that key, and sends an INSERT with the same values only when the update reports no rows.
' JISYFDW2 must be filled before the call and is only read here. The result is False when the
' array is missing, an error is rethrown with the method name in front, and a completed scan
' returns True.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 bound the year text inclusively at both ends. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is used in the
    ''' insurer filter and in the key as text, and in TCD through Val.
    ''' </summary>
    Public Function DJIYB02025(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as False so that an early exit reports failure; only the final assignment after
        ' the loop sets True.
        DJIYB02025 = False

        Try

            '初期処理
            If JISYFDW2 Is Nothing Then
                ' Without the array there is nothing to copy, and the caller gets False rather
                ' than an exception.
                DJIYB02025 = False
                Exit Function
            End If

            '抽出処理
            Dim SQL As String = ""
            Dim i As Integer

            ' The second index runs over records and GetLength(1) counts them, while fields are
            ' read along the first index. Field 0 is the year, field 1 goes into the TCD filter,
            ' field 2 is the insurer code HCD, fields 3 and 7 select the kind, and fields 8 to 36
            ' are values.
            For i = 0 To JISYFDW2.GetLength(1) - 1

                ' The first column with a missing or empty year ends the scan, so records after a
                ' gap are never read, and the method still returns True.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' The year field is an offset from 2000: "18" gives 2018 and the base date
                ' "20180101". Val reads only leading digits, so a non-numeric field gives 2000.
                Dim 年度基準日 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed date is assigned to a String, which Option Strict Off allows by
                ' converting it to text in the current culture's date format. That text is
                ' compared with the range and written to NENDO.
                Dim 年度 As String = DateTime.Parse(年度基準日.Substring(0, 4) + "/" + 年度基準日.Substring(4, 2) + "/" + 年度基準日.Substring(6, 2))

                ' Only records with "B02021" in field 7 and "04" in field 3 are copied. Both sides
                ' of the range test are strings, so it is a text comparison, and the bounds must
                ' be in the same date text form as 年度 for the order to hold.
                If JISYFDW2(7, i) = "B02021" And JISYFDW2(3, i) = "04" And 年度 >= g開始年度 And 年度 <= g終了年度 Then

                    ' The prefecture comes from the parameter rather than from field 1, and the
                    ' last part of the key is fixed at "00".
                    Dim 市町村番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim 局 As String = "00"
                    ' For example, 2018 with "13" and "001" gives "20180000001300100". Existing rows
                    ' are found only if this layout stays the same between runs. The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    Dim CHKKEY As String = (DateTime.Parse(年度).ToString("yyyy")) & "000000" & 市町村番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(局).ToString("00")
                    ' The record is written only when ワーク有 returns True for this insurer code
                    ' against 保険者マスタ column HCD, with the prefecture and SEL=1 filter. Otherwise
                    ' it is skipped without any notice.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        ' Reads the B02022 record with REC=01 for the same year, TCD and HCD. Its
                        ' elements 54 to 69 are used below, so the returned array needs at least
                        ' 70 entries, or the indexing throws and the whole call fails.
                        Dim B02022() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02022 AND REC=01 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' Likewise, the B02023 record with REC=06 supplies elements 0 to 23 and
                        ' needs at least 24 entries.
                        Dim B02023() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02023 AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' SQL is shared across iterations, so it is cleared before each record's
                        ' statement is built.
                        SQL = ""

                        SQL += "UPDATE JISKT225"

                        SQL += "   SET "

                        SQL += "NENDO = '" & 年度 & "'"

                        ' TUKI is written as null on both the update and the insert path.
                        SQL += ",TUKI = null"

                        ' TCD gets the numeric value of the prefecture text, so "13" and "013"
                        ' both write 13, while the key keeps the text as given.
                        SQL += ",TCD = " & (Val(市町村番号))
                        ' HCD is formatted to three digits but sent unquoted, so the database sees
                        ' a numeric literal such as 005.
                        SQL += ",HCD = " & (Val(JISYFDW2(2, i)).ToString("000"))
                        SQL += ",DIV = " & "00"

                        ' Single quotes are doubled so the key stays one SQL literal, and the same
                        ' escaped key forms the WHERE condition below.
                        SQL += ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"

                        ' Fields 8 to 36 map in order to J2001 through J2087, 29 columns in all.
                        ' Val turns blank or non-numeric text into 0 rather than failing.
                        SQL += ",J2001 = " & (Val(JISYFDW2(8, i)))
                        SQL += ",J2002 = " & (Val(JISYFDW2(9, i)))
                        SQL += ",J2003 = " & (Val(JISYFDW2(10, i)))
                        SQL += ",J2004 = " & (Val(JISYFDW2(11, i)))
                        SQL += ",J2007 = " & (Val(JISYFDW2(12, i)))
                        SQL += ",J2011 = " & (Val(JISYFDW2(13, i)))
                        SQL += ",J2012 = " & (Val(JISYFDW2(14, i)))
                        SQL += ",J2013 = " & (Val(JISYFDW2(15, i)))
                        SQL += ",J2014 = " & (Val(JISYFDW2(16, i)))
                        SQL += ",J2017 = " & (Val(JISYFDW2(17, i)))
                        SQL += ",J2021 = " & (Val(JISYFDW2(18, i)))
                        SQL += ",J2023 = " & (Val(JISYFDW2(19, i)))
                        SQL += ",J2024 = " & (Val(JISYFDW2(20, i)))
                        SQL += ",J2027 = " & (Val(JISYFDW2(21, i)))
                        SQL += ",J2051 = " & (Val(JISYFDW2(22, i)))
                        SQL += ",J2052 = " & (Val(JISYFDW2(23, i)))
                        SQL += ",J2053 = " & (Val(JISYFDW2(24, i)))
                        SQL += ",J2054 = " & (Val(JISYFDW2(25, i)))
                        SQL += ",J2057 = " & (Val(JISYFDW2(26, i)))
                        SQL += ",J2071 = " & (Val(JISYFDW2(27, i)))
                        SQL += ",J2072 = " & (Val(JISYFDW2(28, i)))
                        SQL += ",J2073 = " & (Val(JISYFDW2(29, i)))
                        SQL += ",J2074 = " & (Val(JISYFDW2(30, i)))
                        SQL += ",J2077 = " & (Val(JISYFDW2(31, i)))
                        SQL += ",J2081 = " & (Val(JISYFDW2(32, i)))
                        SQL += ",J2082 = " & (Val(JISYFDW2(33, i)))
                        SQL += ",J2083 = " & (Val(JISYFDW2(34, i)))
                        SQL += ",J2084 = " & (Val(JISYFDW2(35, i)))
                        SQL += ",J2087 = " & (Val(JISYFDW2(36, i)))
                        ' B02022 elements 54 to 69 fill J4081 to J4088 and then J4091 to J4098,
                        ' sixteen columns in all.
                        SQL += ",J4081 = " & (Val(B02022(54)))
                        SQL += ",J4082 = " & (Val(B02022(55)))
                        SQL += ",J4083 = " & (Val(B02022(56)))
                        SQL += ",J4084 = " & (Val(B02022(57)))
                        SQL += ",J4085 = " & (Val(B02022(58)))
                        SQL += ",J4086 = " & (Val(B02022(59)))
                        SQL += ",J4087 = " & (Val(B02022(60)))
                        SQL += ",J4088 = " & (Val(B02022(61)))
                        SQL += ",J4091 = " & (Val(B02022(62)))
                        SQL += ",J4092 = " & (Val(B02022(63)))
                        SQL += ",J4093 = " & (Val(B02022(64)))
                        SQL += ",J4094 = " & (Val(B02022(65)))
                        SQL += ",J4095 = " & (Val(B02022(66)))
                        SQL += ",J4096 = " & (Val(B02022(67)))
                        SQL += ",J4097 = " & (Val(B02022(68)))
                        SQL += ",J4098 = " & (Val(B02022(69)))
                        ' B02023 elements 0 to 23 go three at a time to J2091 to J2093, and so on
                        ' up to J2161 to J2163.
                        SQL += ",J2091 = " & (Val(B02023(0)))
                        SQL += ",J2092 = " & (Val(B02023(1)))
                        SQL += ",J2093 = " & (Val(B02023(2)))
                        SQL += ",J2101 = " & (Val(B02023(3)))
                        SQL += ",J2102 = " & (Val(B02023(4)))
                        SQL += ",J2103 = " & (Val(B02023(5)))
                        SQL += ",J2111 = " & (Val(B02023(6)))
                        SQL += ",J2112 = " & (Val(B02023(7)))
                        SQL += ",J2113 = " & (Val(B02023(8)))
                        SQL += ",J2121 = " & (Val(B02023(9)))
                        SQL += ",J2122 = " & (Val(B02023(10)))
                        SQL += ",J2123 = " & (Val(B02023(11)))
                        SQL += ",J2131 = " & (Val(B02023(12)))
                        SQL += ",J2132 = " & (Val(B02023(13)))
                        SQL += ",J2133 = " & (Val(B02023(14)))
                        SQL += ",J2141 = " & (Val(B02023(15)))
                        SQL += ",J2142 = " & (Val(B02023(16)))
                        SQL += ",J2143 = " & (Val(B02023(17)))
                        SQL += ",J2151 = " & (Val(B02023(18)))
                        SQL += ",J2152 = " & (Val(B02023(19)))
                        SQL += ",J2153 = " & (Val(B02023(20)))
                        SQL += ",J2161 = " & (Val(B02023(21)))
                        SQL += ",J2162 = " & (Val(B02023(22)))
                        SQL += ",J2163 = " & (Val(B02023(23)))
                        ' Each write resets SEL to 0 and stamps CDATE with today's date, quoted as
                        ' text in the current culture's format.
                        SQL += ",SEL = " & ("0")
                        SQL += ",CDATE = '" & DateTime.Today & "'"
                        ' The key is the only match condition, so every row with this year,
                        ' prefecture and insurer key is overwritten.
                        SQL += " WHERE "
                        SQL += "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                        ' A result of zero or less is taken to mean that no row matched, and only
                        ' then is the INSERT built.
                        If dbj.ExecuteSql5(SQL) <= 0 Then

                            SQL = ""
                            ' This column list must stay in step with the Values list below,
                            ' column for column. A column added to the UPDATE has to be added in
                            ' both places here.
                            SQL += "Insert Into JISKT225"
                            SQL += "  ("
                            SQL += "NENDO"
                            SQL += ",TUKI"
                            SQL += ",TCD"
                            SQL += ",HCD"
                            SQL += ",DIV"
                            SQL += ",CHKKEY"
                            SQL += ",J2001"
                            SQL += ",J2002"
                            SQL += ",J2003"
                            SQL += ",J2004"
                            SQL += ",J2007"
                            SQL += ",J2011"
                            SQL += ",J2012"
                            SQL += ",J2013"
                            SQL += ",J2014"
                            SQL += ",J2017"
                            SQL += ",J2021"
                            SQL += ",J2023"
                            SQL += ",J2024"
                            SQL += ",J2027"
                            SQL += ",J2051"
                            SQL += ",J2052"
                            SQL += ",J2053"
                            SQL += ",J2054"
                            SQL += ",J2057"
                            SQL += ",J2071"
                            SQL += ",J2072"
                            SQL += ",J2073"
                            SQL += ",J2074"
                            SQL += ",J2077"
                            SQL += ",J2081"
                            SQL += ",J2082"
                            SQL += ",J2083"
                            SQL += ",J2084"
                            SQL += ",J2087"
                            SQL += ",J4081"
                            SQL += ",J4082"
                            SQL += ",J4083"
                            SQL += ",J4084"
                            SQL += ",J4085"
                            SQL += ",J4086"
                            SQL += ",J4087"
                            SQL += ",J4088"
                            SQL += ",J4091"
                            SQL += ",J4092"
                            SQL += ",J4093"
                            SQL += ",J4094"
                            SQL += ",J4095"
                            SQL += ",J4096"
                            SQL += ",J4097"
                            SQL += ",J4098"
                            SQL += ",J2091"
                            SQL += ",J2092"
                            SQL += ",J2093"
                            SQL += ",J2101"
                            SQL += ",J2102"
                            SQL += ",J2103"
                            SQL += ",J2111"
                            SQL += ",J2112"
                            SQL += ",J2113"
                            SQL += ",J2121"
                            SQL += ",J2122"
                            SQL += ",J2123"
                            SQL += ",J2131"
                            SQL += ",J2132"
                            SQL += ",J2133"
                            SQL += ",J2141"
                            SQL += ",J2142"
                            SQL += ",J2143"
                            SQL += ",J2151"
                            SQL += ",J2152"
                            SQL += ",J2153"
                            SQL += ",J2161"
                            SQL += ",J2162"
                            SQL += ",J2163"
                            SQL += ",SEL"
                            SQL += ",CDATE"

                            SQL += ") Values  ("

                            ' The leading values repeat the UPDATE's expressions in the same
                            ' order: year text, null month, TCD, HCD, DIV and the escaped key.
                            SQL += " '" & 年度 & "'"
                            SQL += ", null"
                            SQL += "," & (Val(市町村番号))
                            SQL += "," & (Val(JISYFDW2(2, i)).ToString("000"))
                            SQL += "," & "00"

                            SQL += ",'" & CHKKEY.Replace("'", "''") & "'"

                            ' The 69 value columns follow the SET order above: fields 8 to 36,
                            ' then B02022 elements 54 to 69, then B02023 elements 0 to 23, ending
                            ' with SEL and CDATE.
                            SQL += "," & (Val(JISYFDW2(8, i)))
                            SQL += "," & (Val(JISYFDW2(9, i)))
                            SQL += "," & (Val(JISYFDW2(10, i)))
                            SQL += "," & (Val(JISYFDW2(11, i)))
                            SQL += "," & (Val(JISYFDW2(12, i)))
                            SQL += "," & (Val(JISYFDW2(13, i)))
                            SQL += "," & (Val(JISYFDW2(14, i)))
                            SQL += "," & (Val(JISYFDW2(15, i)))
                            SQL += "," & (Val(JISYFDW2(16, i)))
                            SQL += "," & (Val(JISYFDW2(17, i)))
                            SQL += "," & (Val(JISYFDW2(18, i)))
                            SQL += "," & (Val(JISYFDW2(19, i)))
                            SQL += "," & (Val(JISYFDW2(20, i)))
                            SQL += "," & (Val(JISYFDW2(21, i)))
                            SQL += "," & (Val(JISYFDW2(22, i)))
                            SQL += "," & (Val(JISYFDW2(23, i)))
                            SQL += "," & (Val(JISYFDW2(24, i)))
                            SQL += "," & (Val(JISYFDW2(25, i)))
                            SQL += "," & (Val(JISYFDW2(26, i)))
                            SQL += "," & (Val(JISYFDW2(27, i)))
                            SQL += "," & (Val(JISYFDW2(28, i)))
                            SQL += "," & (Val(JISYFDW2(29, i)))
                            SQL += "," & (Val(JISYFDW2(30, i)))
                            SQL += "," & (Val(JISYFDW2(31, i)))
                            SQL += "," & (Val(JISYFDW2(32, i)))
                            SQL += "," & (Val(JISYFDW2(33, i)))
                            SQL += "," & (Val(JISYFDW2(34, i)))
                            SQL += "," & (Val(JISYFDW2(35, i)))
                            SQL += "," & (Val(JISYFDW2(36, i)))
                            SQL += "," & (Val(B02022(54)))
                            SQL += "," & (Val(B02022(55)))
                            SQL += "," & (Val(B02022(56)))
                            SQL += "," & (Val(B02022(57)))
                            SQL += "," & (Val(B02022(58)))
                            SQL += "," & (Val(B02022(59)))
                            SQL += "," & (Val(B02022(60)))
                            SQL += "," & (Val(B02022(61)))
                            SQL += "," & (Val(B02022(62)))
                            SQL += "," & (Val(B02022(63)))
                            SQL += "," & (Val(B02022(64)))
                            SQL += "," & (Val(B02022(65)))
                            SQL += "," & (Val(B02022(66)))
                            SQL += "," & (Val(B02022(67)))
                            SQL += "," & (Val(B02022(68)))
                            SQL += "," & (Val(B02022(69)))
                            SQL += "," & (Val(B02023(0)))
                            SQL += "," & (Val(B02023(1)))
                            SQL += "," & (Val(B02023(2)))
                            SQL += "," & (Val(B02023(3)))
                            SQL += "," & (Val(B02023(4)))
                            SQL += "," & (Val(B02023(5)))
                            SQL += "," & (Val(B02023(6)))
                            SQL += "," & (Val(B02023(7)))
                            SQL += "," & (Val(B02023(8)))
                            SQL += "," & (Val(B02023(9)))
                            SQL += "," & (Val(B02023(10)))
                            SQL += "," & (Val(B02023(11)))
                            SQL += "," & (Val(B02023(12)))
                            SQL += "," & (Val(B02023(13)))
                            SQL += "," & (Val(B02023(14)))
                            SQL += "," & (Val(B02023(15)))
                            SQL += "," & (Val(B02023(16)))
                            SQL += "," & (Val(B02023(17)))
                            SQL += "," & (Val(B02023(18)))
                            SQL += "," & (Val(B02023(19)))
                            SQL += "," & (Val(B02023(20)))
                            SQL += "," & (Val(B02023(21)))
                            SQL += "," & (Val(B02023(22)))
                            SQL += "," & (Val(B02023(23)))
                            SQL += "," & ("0")
                            SQL += ", '" & DateTime.Today & "'"

                            SQL += ")"

                            ' The INSERT's result is not checked here; only a failure that throws
                            ' reaches the Catch.
                            dbj.ExecuteSql5(SQL)

                        End If

                    End If

                End If

            Next


        Catch ex As Exception
            ' Any exception, including an index error from a short B02022 or B02023 array, ends
            ' the whole loop. The message gets the method name as a prefix, and the original is
            ' kept as the inner exception.
            Throw New Exception("DJIYB02025 " & ex.Message, ex)
        End Try

        ' Reached only when the scan ends normally, either after the last column or at the first
        ' empty year.
        DJIYB02025 = True

    End Function
End Class
