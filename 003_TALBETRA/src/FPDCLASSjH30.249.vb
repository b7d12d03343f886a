' Copies Y0804 records for a range of years from the in-memory table JISYFDW2 into the database
' table JISY0914, writing one row per year and insurer code under the given prefecture. DJIY0804
' walks the records, keeps those whose form code is Y0804, whose record type is 01 and whose year
' falls in the range, and fetches their companion 02 and 03 records through ワーク参照1. Each kept
' record is written under the key CHKKEY. An UPDATE is tried first, and an INSERT follows only
' when ExecuteSql5 reports nothing changed. JISYFDW2 must be filled before the call, and this
' method only reads it.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two year bounds are compared as text against NENDO, so they must use the same text form
    ''' that NENDO takes. The prefecture number goes into CHKKEY as given and into the TCD column as
    ''' a number. The method returns False only when JISYFDW2 is Nothing. It returns True whenever
    ''' the loop finishes, even if no record matched, and any error is thrown instead of being
    ''' returned as False.
    ''' </summary>
    Public Function DJIY0804(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' False is the default, so the early exit below returns it without assigning again.
        DJIY0804 = False

        Try

            ' With no table loaded, nothing is read or written and the caller gets False.
            If JISYFDW2 Is Nothing Then
                DJIY0804 = False
                Exit Function
            End If

            ' SQL is shared by the UPDATE and INSERT of each record and is rebuilt from empty
            ' before each use.
            Dim SQL As String = ""

            ' The second dimension holds records and the first holds fields, so GetLength(1) is
            ' the number of record slots and JISYFDW2(f, X) is field f of record X.
            For X As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record whose field 0 is Nothing or empty ends the scan, and any filled
                ' slots after it are ignored. This makes field 0, the year, the marker for the end
                ' of the used records.
                If JISYFDW2(0, X) Is Nothing OrElse JISYFDW2(0, X) = "" Then Exit For

                ' DATA(0) is field 8 and DATA(79) is field 87, so the first dimension must have at
                ' least 88 entries or the indexing throws into the Catch. Only DATA(0) through
                ' DATA(42) are written below.
                Dim DATA() As String = {JISYFDW2(8, X), JISYFDW2(9, X), JISYFDW2(10, X), JISYFDW2(11, X), JISYFDW2(12, X), JISYFDW2(13, X), JISYFDW2(14, X), JISYFDW2(15, X), JISYFDW2(16, X), JISYFDW2(17, X), JISYFDW2(18, X), JISYFDW2(19, X), JISYFDW2(20, X), JISYFDW2(21, X), JISYFDW2(22, X), JISYFDW2(23, X), JISYFDW2(24, X), JISYFDW2(25, X), JISYFDW2(26, X), JISYFDW2(27, X), JISYFDW2(28, X), JISYFDW2(29, X), JISYFDW2(30, X), JISYFDW2(31, X), JISYFDW2(32, X), JISYFDW2(33, X), JISYFDW2(34, X), JISYFDW2(35, X), JISYFDW2(36, X), JISYFDW2(37, X), JISYFDW2(38, X), JISYFDW2(39, X), JISYFDW2(40, X), JISYFDW2(41, X), JISYFDW2(42, X), JISYFDW2(43, X), JISYFDW2(44, X), JISYFDW2(45, X), JISYFDW2(46, X), JISYFDW2(47, X), JISYFDW2(48, X), JISYFDW2(49, X), JISYFDW2(50, X), JISYFDW2(51, X), JISYFDW2(52, X), JISYFDW2(53, X), JISYFDW2(54, X), JISYFDW2(55, X), JISYFDW2(56, X), JISYFDW2(57, X), JISYFDW2(58, X), JISYFDW2(59, X), JISYFDW2(60, X), JISYFDW2(61, X), JISYFDW2(62, X), JISYFDW2(63, X), JISYFDW2(64, X), JISYFDW2(65, X), JISYFDW2(66, X), JISYFDW2(67, X), JISYFDW2(68, X), JISYFDW2(69, X), JISYFDW2(70, X), JISYFDW2(71, X), JISYFDW2(72, X), JISYFDW2(73, X), JISYFDW2(74, X), JISYFDW2(75, X), JISYFDW2(76, X), JISYFDW2(77, X), JISYFDW2(78, X), JISYFDW2(79, X), JISYFDW2(80, X), JISYFDW2(81, X), JISYFDW2(82, X), JISYFDW2(83, X), JISYFDW2(84, X), JISYFDW2(85, X), JISYFDW2(86, X), JISYFDW2(87, X)}

                ' Field 0 is a year counted from 2000. For example, "18" gives 2018 and then
                ' "20180101". Val reads only the leading digits, so text that is not a number
                ' gives 0 and then "20000101".
                Dim D年度 As String = (Val(JISYFDW2(0, X)) + 2000).ToString("0000") & "0101"
                ' The parsed date is assigned to a String, so NENDO holds the current culture's
                ' text for 1 January of that year, for example "2018/01/01" under a yyyy/MM/dd
                ' short date pattern, not a DateTime value.
                Dim NENDO As String = DateTime.Parse(D年度.Substring(0, 4) & "/" & D年度.Substring(4, 2) & "/" & D年度.Substring(6, 2))

                ' Only type 01 records of form Y0804 start a row. The year checks are string
                ' comparisons and include both bounds, so with NENDO "2018/01/01" the bounds
                ' "2018/01/01" and "2019/01/01" keep the record. Bounds written in another date
                ' format can compare wrongly.
                If JISYFDW2(7, X) = "Y0804" And JISYFDW2(3, X) = "01" And NENDO >= g開始年度 And NENDO <= g終了年度 Then
                    ' The key uses the caller's prefecture number, not field 1 of the record.
                    ' Field 1 is used only to find the 02 and 03 records below.
                    Dim TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' DIV is fixed, and Integer.Parse("00") followed by ToString("00") puts "00"
                    ' back into the key.
                    Dim DIV As String = "00"

                    ' For year 2018, prefecture "13" and insurer "001" the key is
                    ' "20180000001300100". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    Dim CHKKEY As String = DateTime.Parse(NENDO).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, X)).ToString("000") & Integer.Parse(DIV).ToString("00")
                    ' The record is written only when ワーク有 returns True for its insurer code
                    ' (field 2) against 保険者マスタ with SEL=1. Otherwise it is skipped and nothing is
                    ' sent to the database.
                    If ワーク有(JISYFDW2(2, X), "保険者マスタ", "HCD", "SEL=1") Then
                        ' DESC comes from the REC=02 record with the same year code, prefecture
                        ' field and insurer code, and X + 1, the slot after the current record, is
                        ' passed as the last argument. Indexes 0 to 36 are read below, so a
                        ' shorter array throws and ends the whole run through the Catch.
                        Dim DESC() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0804 AND REC=02 AND NENDO=" & JISYFDW2(0, X) & " AND TCD=" & JISYFDW2(1, X) & " AND HCD=" & JISYFDW2(2, X), X + 1)
                        ' DESC2 is fetched the same way for REC=03, and indexes 0 to 38 are read
                        ' below.
                        Dim DESC2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y0804 AND REC=03 AND NENDO=" & JISYFDW2(0, X) & " AND TCD=" & JISYFDW2(1, X) & " AND HCD=" & JISYFDW2(2, X), X + 1)

                        ' Clearing SQL here keeps text from the previous record's statements out
                        ' of this one.
                        SQL = ""
                        SQL &= "UPDATE JISY0914"
                        SQL &= "   SET "

                        ' The year column receives NENDO's culture-formatted text in quotes, and
                        ' TUKI is null because the row holds a whole year.
                        SQL &= "NENDO = '" & NENDO & "'"                              '年度
                        SQL &= ",TUKI = null"                                         '月
                        ' Val drops leading zeros, so "01" is stored as 1, while CHKKEY keeps "01"
                        ' as given. Calls made with "1" and "01" therefore set the same TCD but
                        ' build different keys.
                        SQL &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)                      '都道府県番号
                        ' The insurer code is padded to three digits, so "7" becomes "007", as in
                        ' the key.
                        SQL &= ",HCD = " & Val(JISYFDW2(2, X)).ToString("000")        '保険者番号
                        ' The literal 00 matches the "00" that DIV adds to the end of CHKKEY.
                        SQL &= ",DIV = 00"                                            '識別番号
                        ' Doubling any single quote keeps the literal closed. Only the caller's
                        ' prefecture text can bring a quote into the key, because the other parts
                        ' come from formatted numbers.
                        SQL &= ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"        'キー
                        ' The amount is divided by 100,000,000, so "250000000" is stored as 2.5.
                        ' The quotient's text form is what goes into the statement.
                        SQL &= ",J0001 = " & Val(DATA(0)) / 100000000                 '金額（億単位）
                        ' DATA(1) to DATA(42) go to J0011 through J0062 by position. The column
                        ' numbers skip values such as J0014, J0020 and J0024, which this method
                        ' never writes, so the mapping cannot be derived by arithmetic on the
                        ' index.
                        SQL &= ",J0011 = " & Val(DATA(1))                             '人数Ａ
                        SQL &= ",J0012 = " & Val(DATA(2))                             '人数ｂ
                        SQL &= ",J0013 = " & Val(DATA(3))                             '人数ｃ
                        SQL &= ",J0015 = " & Val(DATA(4))                             '人数Ａ
                        SQL &= ",J0016 = " & Val(DATA(5))                             '人数ｂ
                        SQL &= ",J0017 = " & Val(DATA(6))                             '人数ｃ
                        SQL &= ",J0018 = " & Val(DATA(7))                             '人数Ａ
                        SQL &= ",J0019 = " & Val(DATA(8))                             '人数ｂ
                        SQL &= ",J0021 = " & Val(DATA(9))                             '人数ｃ
                        SQL &= ",J0022 = " & Val(DATA(10))                            '人数Ａ
                        SQL &= ",J0023 = " & Val(DATA(11))                            '人数ｂ
                        SQL &= ",J0025 = " & Val(DATA(12))                            '人数ｃ
                        SQL &= ",J0026 = " & Val(DATA(13))                            '人数Ａ
                        SQL &= ",J0027 = " & Val(DATA(14))                            '人数ｂ
                        SQL &= ",J0028 = " & Val(DATA(15))                            '人数ｃ
                        SQL &= ",J0029 = " & Val(DATA(16))                            '人数Ａ
                        SQL &= ",J0031 = " & Val(DATA(17))                            '人数ｂ
                        SQL &= ",J0032 = " & Val(DATA(18))                            '人数ｃ
                        SQL &= ",J0033 = " & Val(DATA(19))                            '人数Ａ
                        SQL &= ",J0035 = " & Val(DATA(20))                            '人数ｂ
                        SQL &= ",J0036 = " & Val(DATA(21))                            '人数ｃ
                        SQL &= ",J0037 = " & Val(DATA(22))                            '人数Ａ
                        SQL &= ",J0038 = " & Val(DATA(23))                            '人数ｂ
                        SQL &= ",J0039 = " & Val(DATA(24))                            '人数ｃ
                        SQL &= ",J0041 = " & Val(DATA(25))                            '人数Ａ
                        SQL &= ",J0042 = " & Val(DATA(26))                            '人数ｂ
                        SQL &= ",J0043 = " & Val(DATA(27))                            '人数ｃ
                        SQL &= ",J0045 = " & Val(DATA(28))                            '人数Ａ
                        SQL &= ",J0046 = " & Val(DATA(29))                            '人数ｂ
                        SQL &= ",J0047 = " & Val(DATA(30))                            '人数ｃ
                        SQL &= ",J0048 = " & Val(DATA(31))                            '人数Ａ
                        SQL &= ",J0049 = " & Val(DATA(32))                            '人数ｂ
                        SQL &= ",J0051 = " & Val(DATA(33))                            '人数ｃ
                        SQL &= ",J0052 = " & Val(DATA(34))                            '人数Ａ
                        SQL &= ",J0053 = " & Val(DATA(35))                            '人数ｂ
                        SQL &= ",J0055 = " & Val(DATA(36))                            '人数ｃ
                        SQL &= ",J0056 = " & Val(DATA(37))                            '人数Ａ
                        SQL &= ",J0057 = " & Val(DATA(38))                            '人数ｂ
                        SQL &= ",J0058 = " & Val(DATA(39))                            '人数ｃ
                        SQL &= ",J0059 = " & Val(DATA(40))                            '人数Ａ
                        SQL &= ",J0061 = " & Val(DATA(41))                            '人数ｂ
                        SQL &= ",J0062 = " & Val(DATA(42))                            '人数ｃ
                        ' The 02 record supplies J0071 through J0122 from DESC(0) to DESC(36),
                        ' again with gaps in the column numbers.
                        SQL &= ",J0071 = " & Val(DESC(0))                             '人数Ａ
                        SQL &= ",J0072 = " & Val(DESC(1))                             '人数ｂ
                        SQL &= ",J0073 = " & Val(DESC(2))                             '人数ｃ
                        SQL &= ",J0075 = " & Val(DESC(3))                             '人数Ａ
                        SQL &= ",J0076 = " & Val(DESC(4))                             '人数ｂ
                        SQL &= ",J0078 = " & Val(DESC(5))                             '人数Ａ
                        SQL &= ",J0079 = " & Val(DESC(6))                             '人数ｂ
                        SQL &= ",J0081 = " & Val(DESC(7))                             '人数Ａ
                        SQL &= ",J0082 = " & Val(DESC(8))                             '人数ｂ
                        SQL &= ",J0083 = " & Val(DESC(9))                             '人数Ａ
                        SQL &= ",J0085 = " & Val(DESC(10))                            '人数ｂ
                        SQL &= ",J0086 = " & Val(DESC(11))                            '人数Ａ
                        SQL &= ",J0088 = " & Val(DESC(12))                            '人数ｂ
                        SQL &= ",J0089 = " & Val(DESC(13))                            '人数Ａ
                        SQL &= ",J0091 = " & Val(DESC(14))                            '人数ｂ
                        SQL &= ",J0092 = " & Val(DESC(15))                            '人数Ａ
                        SQL &= ",J0093 = " & Val(DESC(16))                            '人数ｂ
                        SQL &= ",J0095 = " & Val(DESC(17))                            '人数Ａ
                        SQL &= ",J0096 = " & Val(DESC(18))                            '人数ｂ
                        SQL &= ",J0098 = " & Val(DESC(19))                            '人数Ａ
                        SQL &= ",J0099 = " & Val(DESC(20))                            '人数ｂ
                        SQL &= ",J0101 = " & Val(DESC(21))                            '人数Ａ
                        SQL &= ",J0102 = " & Val(DESC(22))                            '人数ｂ
                        SQL &= ",J0103 = " & Val(DESC(23))                            '人数Ａ
                        SQL &= ",J0105 = " & Val(DESC(24))                            '人数ｂ
                        SQL &= ",J0106 = " & Val(DESC(25))                            '人数Ａ
                        SQL &= ",J0108 = " & Val(DESC(26))                            '人数ｂ
                        SQL &= ",J0109 = " & Val(DESC(27))                            '人数Ａ
                        SQL &= ",J0111 = " & Val(DESC(28))                            '人数ｂ
                        SQL &= ",J0112 = " & Val(DESC(29))                            '人数Ａ
                        SQL &= ",J0113 = " & Val(DESC(30))                            '人数ｂ
                        SQL &= ",J0115 = " & Val(DESC(31))                            '人数Ａ
                        SQL &= ",J0116 = " & Val(DESC(32))                            '人数ｂ
                        SQL &= ",J0118 = " & Val(DESC(33))                            '人数Ａ
                        SQL &= ",J0119 = " & Val(DESC(34))                            '人数ｂ
                        SQL &= ",J0121 = " & Val(DESC(35))                            '人数Ａ
                        SQL &= ",J0122 = " & Val(DESC(36))                            '人数ｂ
                        ' The 03 record supplies J0131 through J0192 from DESC2(0) to DESC2(37),
                        ' and DESC2(38) is the final amount.
                        SQL &= ",J0131 = " & Val(DESC2(0))                            '人数Ａ
                        SQL &= ",J0132 = " & Val(DESC2(1))                            '人数ｂ
                        SQL &= ",J0133 = " & Val(DESC2(2))                            '人数ｃ
                        SQL &= ",J0135 = " & Val(DESC2(3))                            '人数Ａ
                        SQL &= ",J0136 = " & Val(DESC2(4))                            '人数ｂ
                        SQL &= ",J0137 = " & Val(DESC2(5))                            '人数ｃ
                        SQL &= ",J0138 = " & Val(DESC2(6))                            '人数Ａ
                        SQL &= ",J0139 = " & Val(DESC2(7))                            '人数ｂ
                        SQL &= ",J0141 = " & Val(DESC2(8))                            '人数ｃ
                        SQL &= ",J0142 = " & Val(DESC2(9))                            '人数Ａ
                        SQL &= ",J0143 = " & Val(DESC2(10))                           '人数ｂ
                        SQL &= ",J0145 = " & Val(DESC2(11))                           '人数ｃ
                        SQL &= ",J0146 = " & Val(DESC2(12))                           '人数Ａ
                        SQL &= ",J0147 = " & Val(DESC2(13))                           '人数ｂ
                        SQL &= ",J0148 = " & Val(DESC2(14))                           '人数ｃ
                        SQL &= ",J0149 = " & Val(DESC2(15))                           '人数Ａ
                        SQL &= ",J0151 = " & Val(DESC2(16))                           '人数ｂ
                        SQL &= ",J0152 = " & Val(DESC2(17))                           '人数ｃ
                        SQL &= ",J0161 = " & Val(DESC2(18))                           '人数Ａ
                        SQL &= ",J0162 = " & Val(DESC2(19))                           '人数ｂ
                        SQL &= ",J0163 = " & Val(DESC2(20))                           '人数ｃ
                        SQL &= ",J0165 = " & Val(DESC2(21))                           '人数Ａ
                        SQL &= ",J0166 = " & Val(DESC2(22))                           '人数ｂ
                        SQL &= ",J0167 = " & Val(DESC2(23))                           '人数ｃ
                        SQL &= ",J0168 = " & Val(DESC2(24))                           '人数Ａ
                        SQL &= ",J0169 = " & Val(DESC2(25))                           '人数ｂ
                        SQL &= ",J0171 = " & Val(DESC2(26))                           '人数ｃ
                        SQL &= ",J0172 = " & Val(DESC2(27))                           '人数Ａ
                        SQL &= ",J0173 = " & Val(DESC2(28))                           '人数ｂ
                        SQL &= ",J0175 = " & Val(DESC2(29))                           '人数ｃ
                        SQL &= ",J0176 = " & Val(DESC2(30))                           '人数Ａ
                        SQL &= ",J0177 = " & Val(DESC2(31))                           '人数ｂ
                        SQL &= ",J0178 = " & Val(DESC2(32))                           '人数ｃ
                        SQL &= ",J0179 = " & Val(DESC2(33))                           '人数Ａ
                        SQL &= ",J0181 = " & Val(DESC2(34))                           '人数ｂ
                        SQL &= ",J0182 = " & Val(DESC2(35))                           '人数ｃ
                        SQL &= ",J0191 = " & Val(DESC2(36))                           '人数Ａ
                        SQL &= ",J0192 = " & Val(DESC2(37))                           '人数ｂ
                        ' The last amount uses the same scaling as J0001, so 100000000 becomes 1.
                        SQL &= ",J0193 = " & Val(DESC2(38)) / 100000000               '金額（億単位）

                        ' SEL is reset to 0 on every write, whether the row is updated here or
                        ' inserted below.
                        SQL &= ",SEL = 0"
                        ' Today's date goes in as quoted text in the current culture's format.
                        SQL &= ",CDATE = '" & DateTime.Today & "'"
                        SQL &= " WHERE "
                        ' The row is matched only on CHKKEY, so the key alone decides which
                        ' existing rows are overwritten, and all rows sharing it are updated.
                        SQL &= "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"

                        ' The INSERT runs only when the UPDATE call returns zero or less. A
                        ' positive return skips it, so rerunning over the same records rewrites
                        ' the matching rows in place instead of adding new ones.
                        If dbj.ExecuteSql5(SQL) <= 0 Then
                            SQL = ""
                            ' The column list and the Values list are paired by position. Adding
                            ' or removing a column means changing both lists and the UPDATE above
                            ' in step, or values land in the wrong columns.
                            SQL &= "Insert Into JISY0914"
                            SQL &= "  ("
                            ' The column order here follows the order of the SET clause above,
                            ' which makes the two statements easy to compare.
                            SQL &= "NENDO"
                            SQL &= ",TUKI"
                            SQL &= ",TCD"
                            SQL &= ",HCD"
                            SQL &= ",DIV"
                            SQL &= ",CHKKEY"
                            SQL &= ",J0001"
                            SQL &= ",J0011"
                            SQL &= ",J0012"
                            SQL &= ",J0013"
                            SQL &= ",J0015"
                            SQL &= ",J0016"
                            SQL &= ",J0017"
                            SQL &= ",J0018"
                            SQL &= ",J0019"
                            SQL &= ",J0021"
                            SQL &= ",J0022"
                            SQL &= ",J0023"
                            SQL &= ",J0025"
                            SQL &= ",J0026"
                            SQL &= ",J0027"
                            SQL &= ",J0028"
                            SQL &= ",J0029"
                            SQL &= ",J0031"
                            SQL &= ",J0032"
                            SQL &= ",J0033"
                            SQL &= ",J0035"
                            SQL &= ",J0036"
                            SQL &= ",J0037"
                            SQL &= ",J0038"
                            SQL &= ",J0039"
                            SQL &= ",J0041"
                            SQL &= ",J0042"
                            SQL &= ",J0043"
                            SQL &= ",J0045"
                            SQL &= ",J0046"
                            SQL &= ",J0047"
                            SQL &= ",J0048"
                            SQL &= ",J0049"
                            SQL &= ",J0051"
                            SQL &= ",J0052"
                            SQL &= ",J0053"
                            SQL &= ",J0055"
                            SQL &= ",J0056"
                            SQL &= ",J0057"
                            SQL &= ",J0058"
                            SQL &= ",J0059"
                            SQL &= ",J0061"
                            SQL &= ",J0062"
                            SQL &= ",J0071"
                            SQL &= ",J0072"
                            SQL &= ",J0073"
                            SQL &= ",J0075"
                            SQL &= ",J0076"
                            SQL &= ",J0078"
                            SQL &= ",J0079"
                            SQL &= ",J0081"
                            SQL &= ",J0082"
                            SQL &= ",J0083"
                            SQL &= ",J0085"
                            SQL &= ",J0086"
                            SQL &= ",J0088"
                            SQL &= ",J0089"
                            SQL &= ",J0091"
                            SQL &= ",J0092"
                            SQL &= ",J0093"
                            SQL &= ",J0095"
                            SQL &= ",J0096"
                            SQL &= ",J0098"
                            SQL &= ",J0099"
                            SQL &= ",J0101"
                            SQL &= ",J0102"
                            SQL &= ",J0103"
                            SQL &= ",J0105"
                            SQL &= ",J0106"
                            SQL &= ",J0108"
                            SQL &= ",J0109"
                            SQL &= ",J0111"
                            SQL &= ",J0112"
                            SQL &= ",J0113"
                            SQL &= ",J0115"
                            SQL &= ",J0116"
                            SQL &= ",J0118"
                            SQL &= ",J0119"
                            SQL &= ",J0121"
                            SQL &= ",J0122"
                            SQL &= ",J0131"
                            SQL &= ",J0132"
                            SQL &= ",J0133"
                            SQL &= ",J0135"
                            SQL &= ",J0136"
                            SQL &= ",J0137"
                            SQL &= ",J0138"
                            SQL &= ",J0139"
                            SQL &= ",J0141"
                            SQL &= ",J0142"
                            SQL &= ",J0143"
                            SQL &= ",J0145"
                            SQL &= ",J0146"
                            SQL &= ",J0147"
                            SQL &= ",J0148"
                            SQL &= ",J0149"
                            SQL &= ",J0151"
                            SQL &= ",J0152"
                            SQL &= ",J0161"
                            SQL &= ",J0162"
                            SQL &= ",J0163"
                            SQL &= ",J0165"
                            SQL &= ",J0166"
                            SQL &= ",J0167"
                            SQL &= ",J0168"
                            SQL &= ",J0169"
                            SQL &= ",J0171"
                            SQL &= ",J0172"
                            SQL &= ",J0173"
                            SQL &= ",J0175"
                            SQL &= ",J0176"
                            SQL &= ",J0177"
                            SQL &= ",J0178"
                            SQL &= ",J0179"
                            SQL &= ",J0181"
                            SQL &= ",J0182"
                            SQL &= ",J0191"
                            SQL &= ",J0192"
                            SQL &= ",J0193"
                            SQL &= ",SEL"
                            SQL &= ",CDATE"
                            ' From here the values repeat the UPDATE's conversions one for one, so
                            ' an inserted row holds what an UPDATE would have written.
                            SQL &= ") Values  ("
                            ' NENDO goes in quoted and TUKI is null, as in the UPDATE.
                            SQL &= " '" & NENDO & "'"
                            SQL &= ", null"
                            ' The prefecture is again reduced by Val, so "13" is stored as 13.
                            SQL &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' The insurer code is formatted to three digits, as in the UPDATE and
                            ' the key.
                            SQL &= "," & Val(JISYFDW2(2, X)).ToString("000")
                            SQL &= "," & "00"
                            ' The quote-doubled key here is the same one the UPDATE matched on, so
                            ' a later run finds this row.
                            SQL &= ",'" & CHKKEY.Replace("'", "''") & "'"
                            ' The same division by 100,000,000 as in the UPDATE applies here.
                            SQL &= "," & Val(DATA(0)) / 100000000                         '金額（億単位）
                            SQL &= "," & Val(DATA(1))                                     '人数Ａ
                            SQL &= "," & Val(DATA(2))                                     '人数ｂ
                            SQL &= "," & Val(DATA(3))                                     '人数ｃ
                            SQL &= "," & Val(DATA(4))                                     '人数Ａ
                            SQL &= "," & Val(DATA(5))                                     '人数ｂ
                            SQL &= "," & Val(DATA(6))                                     '人数ｃ
                            SQL &= "," & Val(DATA(7))                                     '人数Ａ
                            SQL &= "," & Val(DATA(8))                                     '人数ｂ
                            SQL &= "," & Val(DATA(9))                                     '人数ｃ
                            SQL &= "," & Val(DATA(10))                                    '人数Ａ
                            SQL &= "," & Val(DATA(11))                                    '人数ｂ
                            SQL &= "," & Val(DATA(12))                                    '人数ｃ
                            SQL &= "," & Val(DATA(13))                                    '人数Ａ
                            SQL &= "," & Val(DATA(14))                                    '人数ｂ
                            SQL &= "," & Val(DATA(15))                                    '人数ｃ
                            SQL &= "," & Val(DATA(16))                                    '人数Ａ
                            SQL &= "," & Val(DATA(17))                                    '人数ｂ
                            SQL &= "," & Val(DATA(18))                                    '人数ｃ
                            SQL &= "," & Val(DATA(19))                                    '人数Ａ
                            SQL &= "," & Val(DATA(20))                                    '人数ｂ
                            SQL &= "," & Val(DATA(21))                                    '人数ｃ
                            SQL &= "," & Val(DATA(22))                                    '人数Ａ
                            SQL &= "," & Val(DATA(23))                                    '人数ｂ
                            SQL &= "," & Val(DATA(24))                                    '人数ｃ
                            SQL &= "," & Val(DATA(25))                                    '人数Ａ
                            SQL &= "," & Val(DATA(26))                                    '人数ｂ
                            SQL &= "," & Val(DATA(27))                                    '人数ｃ
                            SQL &= "," & Val(DATA(28))                                    '人数Ａ
                            SQL &= "," & Val(DATA(29))                                    '人数ｂ
                            SQL &= "," & Val(DATA(30))                                    '人数ｃ
                            SQL &= "," & Val(DATA(31))                                    '人数Ａ
                            SQL &= "," & Val(DATA(32))                                    '人数ｂ
                            SQL &= "," & Val(DATA(33))                                    '人数ｃ
                            SQL &= "," & Val(DATA(34))                                    '人数Ａ
                            SQL &= "," & Val(DATA(35))                                    '人数ｂ
                            SQL &= "," & Val(DATA(36))                                    '人数ｃ
                            SQL &= "," & Val(DATA(37))                                    '人数Ａ
                            SQL &= "," & Val(DATA(38))                                    '人数ｂ
                            SQL &= "," & Val(DATA(39))                                    '人数ｃ
                            SQL &= "," & Val(DATA(40))                                    '人数Ａ
                            SQL &= "," & Val(DATA(41))                                    '人数ｂ
                            SQL &= "," & Val(DATA(42))                                    '人数ｃ
                            ' DESC values start here in the order of J0071 onward in the column
                            ' list.
                            SQL &= "," & Val(DESC(0))                                     '人数Ａ
                            SQL &= "," & Val(DESC(1))                                     '人数ｂ
                            SQL &= "," & Val(DESC(2))                                     '人数ｃ
                            SQL &= "," & Val(DESC(3))                                     '人数Ａ
                            SQL &= "," & Val(DESC(4))                                     '人数ｂ
                            SQL &= "," & Val(DESC(5))                                     '人数Ａ
                            SQL &= "," & Val(DESC(6))                                     '人数ｂ
                            SQL &= "," & Val(DESC(7))                                     '人数Ａ
                            SQL &= "," & Val(DESC(8))                                     '人数ｂ
                            SQL &= "," & Val(DESC(9))                                     '人数Ａ
                            SQL &= "," & Val(DESC(10))                                    '人数ｂ
                            SQL &= "," & Val(DESC(11))                                    '人数Ａ
                            SQL &= "," & Val(DESC(12))                                    '人数ｂ
                            SQL &= "," & Val(DESC(13))                                    '人数Ａ
                            SQL &= "," & Val(DESC(14))                                    '人数ｂ
                            SQL &= "," & Val(DESC(15))                                    '人数Ａ
                            SQL &= "," & Val(DESC(16))                                    '人数ｂ
                            SQL &= "," & Val(DESC(17))                                    '人数Ａ
                            SQL &= "," & Val(DESC(18))                                    '人数ｂ
                            SQL &= "," & Val(DESC(19))                                    '人数Ａ
                            SQL &= "," & Val(DESC(20))                                    '人数ｂ
                            SQL &= "," & Val(DESC(21))                                    '人数Ａ
                            SQL &= "," & Val(DESC(22))                                    '人数ｂ
                            SQL &= "," & Val(DESC(23))                                    '人数Ａ
                            SQL &= "," & Val(DESC(24))                                    '人数ｂ
                            SQL &= "," & Val(DESC(25))                                    '人数Ａ
                            SQL &= "," & Val(DESC(26))                                    '人数ｂ
                            SQL &= "," & Val(DESC(27))                                    '人数Ａ
                            SQL &= "," & Val(DESC(28))                                    '人数ｂ
                            SQL &= "," & Val(DESC(29))                                    '人数Ａ
                            SQL &= "," & Val(DESC(30))                                    '人数ｂ
                            SQL &= "," & Val(DESC(31))                                    '人数Ａ
                            SQL &= "," & Val(DESC(32))                                    '人数ｂ
                            SQL &= "," & Val(DESC(33))                                    '人数Ａ
                            SQL &= "," & Val(DESC(34))                                    '人数ｂ
                            SQL &= "," & Val(DESC(35))                                    '人数Ａ
                            SQL &= "," & Val(DESC(36))                                    '人数ｂ
                            ' DESC2 values start here in the order of J0131 onward in the column
                            ' list.
                            SQL &= "," & Val(DESC2(0))                                    '人数Ａ
                            SQL &= "," & Val(DESC2(1))                                    '人数ｂ
                            SQL &= "," & Val(DESC2(2))                                    '人数ｃ
                            SQL &= "," & Val(DESC2(3))                                    '人数Ａ
                            SQL &= "," & Val(DESC2(4))                                    '人数ｂ
                            SQL &= "," & Val(DESC2(5))                                    '人数ｃ
                            SQL &= "," & Val(DESC2(6))                                    '人数Ａ
                            SQL &= "," & Val(DESC2(7))                                    '人数ｂ
                            SQL &= "," & Val(DESC2(8))                                    '人数ｃ
                            SQL &= "," & Val(DESC2(9))                                    '人数Ａ
                            SQL &= "," & Val(DESC2(10))                                   '人数ｂ
                            SQL &= "," & Val(DESC2(11))                                   '人数ｃ
                            SQL &= "," & Val(DESC2(12))                                   '人数Ａ
                            SQL &= "," & Val(DESC2(13))                                   '人数ｂ
                            SQL &= "," & Val(DESC2(14))                                   '人数ｃ
                            SQL &= "," & Val(DESC2(15))                                   '人数Ａ
                            SQL &= "," & Val(DESC2(16))                                   '人数ｂ
                            SQL &= "," & Val(DESC2(17))                                   '人数ｃ
                            SQL &= "," & Val(DESC2(18))                                   '人数Ａ
                            SQL &= "," & Val(DESC2(19))                                   '人数ｂ
                            SQL &= "," & Val(DESC2(20))                                   '人数ｃ
                            SQL &= "," & Val(DESC2(21))                                   '人数Ａ
                            SQL &= "," & Val(DESC2(22))                                   '人数ｂ
                            SQL &= "," & Val(DESC2(23))                                   '人数ｃ
                            SQL &= "," & Val(DESC2(24))                                   '人数Ａ
                            SQL &= "," & Val(DESC2(25))                                   '人数ｂ
                            SQL &= "," & Val(DESC2(26))                                   '人数ｃ
                            SQL &= "," & Val(DESC2(27))                                   '人数Ａ
                            SQL &= "," & Val(DESC2(28))                                   '人数ｂ
                            SQL &= "," & Val(DESC2(29))                                   '人数ｃ
                            SQL &= "," & Val(DESC2(30))                                   '人数Ａ
                            SQL &= "," & Val(DESC2(31))                                   '人数ｂ
                            SQL &= "," & Val(DESC2(32))                                   '人数ｃ
                            SQL &= "," & Val(DESC2(33))                                   '人数Ａ
                            SQL &= "," & Val(DESC2(34))                                   '人数ｂ
                            SQL &= "," & Val(DESC2(35))                                   '人数ｃ
                            SQL &= "," & Val(DESC2(36))                                   '人数Ａ
                            SQL &= "," & Val(DESC2(37))                                   '人数ｂ
                            ' The last amount is divided by 100,000,000 as in the UPDATE.
                            SQL &= "," & Val(DESC2(38)) / 100000000                       '金額（億単位）
                            ' SEL starts at 0 for a new row, matching the UPDATE.
                            SQL &= "," & "0"
                            ' The creation date is today's date as quoted culture-formatted text,
                            ' the same form the UPDATE writes.
                            SQL &= ", '" & DateTime.Today & "'"
                            SQL &= ")"
                            ' The return value of the INSERT is not checked, so the loop moves on
                            ' to the next record whatever count comes back.
                            dbj.ExecuteSql5(SQL)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure, such as a short DESC array, an index beyond the table or a date that
            ' will not parse, is rethrown with the method name in front and the original as the
            ' inner exception. Records handled before the failure keep their writes, since nothing
            ' here rolls them back.
            Throw New Exception("DJIY0804 " & ex.Message, ex)
        End Try

        ' This is reached only after the loop ends normally, so True means every matching record
        ' was processed, including the case where none matched.
        DJIY0804 = True

    End Function

End Class
