' Copies insurer rows for form Y07021 from the work array JISYFDW2 into table JISY0812, writing
' one record per qualifying row. JISYFDW2 is read with the row as its second index and the field
' as its first: field 0 is a short year, fields 1 and 2 are matched as TCD and HCD when companion
' rows are looked up, field 3 is the record kind, field 7 the form ID, and fields from 8 onward
' carry values. For each kind-01 row in the date range that passes the ワーク有 check, the REC 02 and
' REC 03 rows with the same NENDO, TCD and HCD are fetched through ワーク参照1. Their values are merged
' with the kind-01 values into one JISY0812 record keyed by CHKKEY. That record is updated first
' and inserted only when the update returns zero or less.
Option Strict Off
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class FPDCLASSjH30


    ''' ***************************************************************************************
    ''' <summary>
    ''' 保険者データ設定（保険者マスタ）
    ''' </summary>
    Public Function DJIY07021(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False only on the early exit below. A normal run ends by setting True,
        ' and any failure leaves through the Throw in the Catch, so False is never returned after
        ' database writes have been sent.
        DJIY07021 = False

        ' Exceptions from reading the work array, from the lookups or from running SQL all end in
        ' the single Catch below. That stops the loop at the failing row, and statements already
        ' sent for earlier rows are not undone by this method.
        Try
            ' Without the work array there is nothing to read, so False is returned here before
            ' any SQL is built.
            If JISYFDW2 Is Nothing Then
                DJIY07021 = False
                Exit Function
            End If

            ' Holds the statement text. It is reset to empty before the UPDATE and again before
            ' the INSERT, so no text carries over between rows or statements.
            Dim stlSQL As String = ""

            '****************************************************************************
            '* 'SEQ 順に並んでいる
            '****************************************************************************
            For cnt As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first row whose field 0 is Nothing or empty ends the whole scan. Filled rows
                ' placed after a blank one are never looked at, so the array may be wider than the
                ' rows in use.
                If JISYFDW2(0, cnt) Is Nothing OrElse JISYFDW2(0, cnt) = "" Then Exit For

                ' Fields 8 to 87 of the row are copied so that d42Data(i) is field i+8. The first
                ' dimension of the work array must therefore reach index 87, or the copy throws
                ' and the Catch rethrows.
                Dim d42Data(79) As String
                For i As Integer = 0 To 79

                    d42Data(i) = JISYFDW2(i + 8, cnt)
                Next

                ' Field 0 holds the year as a number added to 2000: "18" gives Val 18, then "2018"
                ' and the text "20180101". Val reads only a leading number, so a non-numeric field
                ' gives 0 and the year 2000.
                Dim stlED_Year As String = (Val(JISYFDW2(0, cnt)) + 2000).ToString("0000") + "0101"
                ' Because Option Strict is Off, the parsed DateTime is turned back into text in
                ' the current culture's format. That text is compared below with g開始年度 and g終了年度
                ' as strings, so the bounds must use the same text form for the order to follow
                ' the dates. Only form Y07021 rows of kind 01 pass; the other kinds are reached
                ' only through the lookups further down.
                Dim stlED_YMD As String = DateTime.Parse(stlED_Year.Substring(0, 4) + "/" + stlED_Year.Substring(4, 2) + "/" + stlED_Year.Substring(6, 2))

                '* 事業年度範囲内
                If (JISYFDW2(7, cnt) = "Y07021" And JISYFDW2(3, cnt) = "01") _
                    And stlED_YMD >= g開始年度 And stlED_YMD <= g終了年度 Then
                    'OK

                Else
                    '処理を行わない
                    Continue For
                End If

                '* 保険者番号の都道府県番号を見る
                Dim _stlHN_TOT_CD_s As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                ' The second part of the key is fixed at "00", and the prefecture part comes from
                ' the parameter, not from field 1. CHKKEY is the year, six zeros, the prefecture
                ' code as given, HCD padded to three digits and then "00". For example, year 2018,
                ' code "13" and HCD "5" give "20180000001300500".
                Dim _stlHN_HON As String = "00"

                'CHKKEY
                Dim stlKEY As String = DateTime.Parse(stlED_YMD).ToString("yyyy") & "000000" & _stlHN_TOT_CD_s _
                              & Val(JISYFDW2(2, cnt)).ToString("000") & Integer.Parse(_stlHN_HON).ToString("00")

                ' Anything is written only when ワーク有 returns True for this row's HCD, called with
                ' "保険者マスタ", "HCD" and "SEL=1". Otherwise the row is passed over without any SQL.
                If ワーク有(JISYFDW2(2, cnt), "保険者マスタ", "HCD", "SEL=1") = True Then

                    ' The kind-01 row supplies J0001 to J0063, and the values from J0071 onward
                    ' come from the REC 02 and REC 03 rows that share its NENDO, TCD and HCD,
                    ' searched from cnt + 1. The code reads obj67(0) to obj67(37) and obj68(0) to
                    ' obj68(38), so the returned arrays must hold at least 38 and 39 elements, or
                    ' the indexing throws into the Catch.
                    Dim obj67() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021 AND REC=02 AND NENDO=" & JISYFDW2(0, cnt) & " AND TCD=" & JISYFDW2(1, cnt) & " AND HCD=" & JISYFDW2(2, cnt), cnt + 1)
                    ' The filter values are inserted as the raw field text without quotes, so they
                    ' take whatever form fields 0, 1 and 2 hold in the work array.
                    Dim obj68() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021 AND REC=03 AND NENDO=" & JISYFDW2(0, cnt) & " AND TCD=" & JISYFDW2(1, cnt) & " AND HCD=" & JISYFDW2(2, cnt), cnt + 1)

                    'ExecuteSql実行
                    stlSQL = ""
                    ' When the UPDATE below returns zero or less, the INSERT branch runs. The same
                    ' CHKKEY is then written with the same values, so both paths leave an
                    ' identical record for the same input.
                    stlSQL &= "UPDATE JISY0812"
                    stlSQL &= "   SET "
                    ' NENDO receives the culture-formatted date text held in stlED_YMD, in quotes,
                    ' rather than the raw year field.
                    stlSQL &= "NENDO = '" & stlED_YMD & "'"
                    ' TUKI is set to null here, and null is also inserted, so this record carries
                    ' no month.
                    stlSQL &= ",TUKI = null"
                    ' Val drops leading zeros, so a prefecture code "01" is written to TCD as 1
                    ' while CHKKEY keeps the text "01". HCD is formatted as "000", as in the
                    ' key, and written unquoted.
                    stlSQL &= ",TCD = " & Val(_stlHN_TOT_CD_s)
                    stlSQL &= ",HCD = " & Val(JISYFDW2(2, cnt)).ToString("000")
                    ' DIV is written as the unquoted literal 00, which SQL reads as the number
                    ' zero.
                    stlSQL &= ",DIV = 00"
                    ' Single quotes in the key are doubled so the literal stays closed. The same
                    ' escaped key is used in the WHERE clause, so the update targets exactly this
                    ' CHKKEY.
                    stlSQL &= ",CHKKEY = '" & stlKEY.Replace("'", "''") & "'"

                    ' The first value field is divided by 100000000 before it is written:
                    ' "250000000" is written as 2.5. Like every Val result here, the Double is
                    ' turned into text in the current culture's number format.
                    stlSQL &= ",J0001 = " & Val(d42Data(0)) / 100000000

                    ' From here to J0063, d42Data(1) to d42Data(43) map one to one onto the
                    ' columns in the order written. Val turns blank or non-numeric text into 0, so
                    ' missing values are stored as zero, not null.
                    stlSQL &= ",J0011 = " & Val(d42Data(1))
                    stlSQL &= ",J0012 = " & Val(d42Data(2))
                    stlSQL &= ",J0013 = " & Val(d42Data(3))
                    stlSQL &= ",J0015 = " & Val(d42Data(4))

                    stlSQL &= ",J0016 = " & Val(d42Data(5))
                    stlSQL &= ",J0017 = " & Val(d42Data(6))

                    stlSQL &= ",J0018 = " & Val(d42Data(7))
                    stlSQL &= ",J0019 = " & Val(d42Data(8))

                    stlSQL &= ",J0021 = " & Val(d42Data(9))
                    stlSQL &= ",J0022 = " & Val(d42Data(10))
                    stlSQL &= ",J0023 = " & Val(d42Data(11))
                    stlSQL &= ",J0025 = " & Val(d42Data(12))

                    stlSQL &= ",J0026 = " & Val(d42Data(13))
                    stlSQL &= ",J0027 = " & Val(d42Data(14))

                    stlSQL &= ",J0028 = " & Val(d42Data(15))
                    stlSQL &= ",J0029 = " & Val(d42Data(16))

                    stlSQL &= ",J0031 = " & Val(d42Data(17))
                    stlSQL &= ",J0032 = " & Val(d42Data(18))
                    stlSQL &= ",J0033 = " & Val(d42Data(19))
                    stlSQL &= ",J0035 = " & Val(d42Data(20))

                    stlSQL &= ",J0036 = " & Val(d42Data(21))
                    stlSQL &= ",J0037 = " & Val(d42Data(22))

                    stlSQL &= ",J0038 = " & Val(d42Data(23))
                    stlSQL &= ",J0039 = " & Val(d42Data(24))

                    stlSQL &= ",J0041 = " & Val(d42Data(25))
                    stlSQL &= ",J0042 = " & Val(d42Data(26))

                    stlSQL &= ",J0043 = " & Val(d42Data(27))
                    stlSQL &= ",J0045 = " & Val(d42Data(28))

                    stlSQL &= ",J0046 = " & Val(d42Data(29))
                    stlSQL &= ",J0047 = " & Val(d42Data(30))

                    stlSQL &= ",J0048 = " & Val(d42Data(31))
                    stlSQL &= ",J0049 = " & Val(d42Data(32))

                    stlSQL &= ",J0051 = " & Val(d42Data(33))
                    stlSQL &= ",J0052 = " & Val(d42Data(34))

                    stlSQL &= ",J0053 = " & Val(d42Data(35))
                    stlSQL &= ",J0055 = " & Val(d42Data(36))

                    stlSQL &= ",J0056 = " & Val(d42Data(37))
                    stlSQL &= ",J0057 = " & Val(d42Data(38))

                    stlSQL &= ",J0058 = " & Val(d42Data(39))
                    stlSQL &= ",J0059 = " & Val(d42Data(40))

                    stlSQL &= ",J0061 = " & Val(d42Data(41))
                    stlSQL &= ",J0062 = " & Val(d42Data(42))
                    stlSQL &= ",J0063 = " & Val(d42Data(43))

                    ' obj67, the REC 02 row, fills J0071 to J0123 in array order. The column
                    ' numbers skip some values, so each index must stay paired with its column
                    ' here and at the same position in the INSERT.
                    stlSQL &= ",J0071 = " & Val(obj67(0))
                    stlSQL &= ",J0072 = " & Val(obj67(1))
                    stlSQL &= ",J0073 = " & Val(obj67(2))
                    stlSQL &= ",J0075 = " & Val(obj67(3))
                    stlSQL &= ",J0076 = " & Val(obj67(4))
                    stlSQL &= ",J0078 = " & Val(obj67(5))
                    stlSQL &= ",J0079 = " & Val(obj67(6))
                    stlSQL &= ",J0081 = " & Val(obj67(7))
                    stlSQL &= ",J0082 = " & Val(obj67(8))
                    stlSQL &= ",J0083 = " & Val(obj67(9))
                    stlSQL &= ",J0085 = " & Val(obj67(10))
                    stlSQL &= ",J0086 = " & Val(obj67(11))
                    stlSQL &= ",J0088 = " & Val(obj67(12))
                    stlSQL &= ",J0089 = " & Val(obj67(13))
                    stlSQL &= ",J0091 = " & Val(obj67(14))
                    stlSQL &= ",J0092 = " & Val(obj67(15))
                    stlSQL &= ",J0093 = " & Val(obj67(16))
                    stlSQL &= ",J0095 = " & Val(obj67(17))
                    stlSQL &= ",J0096 = " & Val(obj67(18))
                    stlSQL &= ",J0098 = " & Val(obj67(19))
                    stlSQL &= ",J0099 = " & Val(obj67(20))
                    stlSQL &= ",J0101 = " & Val(obj67(21))
                    stlSQL &= ",J0102 = " & Val(obj67(22))
                    stlSQL &= ",J0103 = " & Val(obj67(23))
                    stlSQL &= ",J0105 = " & Val(obj67(24))
                    stlSQL &= ",J0106 = " & Val(obj67(25))
                    stlSQL &= ",J0108 = " & Val(obj67(26))
                    stlSQL &= ",J0109 = " & Val(obj67(27))
                    stlSQL &= ",J0111 = " & Val(obj67(28))
                    stlSQL &= ",J0112 = " & Val(obj67(29))
                    stlSQL &= ",J0113 = " & Val(obj67(30))
                    stlSQL &= ",J0115 = " & Val(obj67(31))
                    stlSQL &= ",J0116 = " & Val(obj67(32))
                    stlSQL &= ",J0118 = " & Val(obj67(33))
                    stlSQL &= ",J0119 = " & Val(obj67(34))
                    stlSQL &= ",J0121 = " & Val(obj67(35))
                    stlSQL &= ",J0122 = " & Val(obj67(36))
                    stlSQL &= ",J0123 = " & Val(obj67(37))
                    ' obj68, the REC 03 row, fills J0131 to J0192 from indexes 0 to 37, and index
                    ' 38 goes to J0193 below.
                    stlSQL &= ",J0131 = " & Val(obj68(0))
                    stlSQL &= ",J0132 = " & Val(obj68(1))
                    stlSQL &= ",J0133 = " & Val(obj68(2))
                    stlSQL &= ",J0135 = " & Val(obj68(3))
                    stlSQL &= ",J0136 = " & Val(obj68(4))
                    stlSQL &= ",J0137 = " & Val(obj68(5))
                    stlSQL &= ",J0138 = " & Val(obj68(6))
                    stlSQL &= ",J0139 = " & Val(obj68(7))
                    stlSQL &= ",J0141 = " & Val(obj68(8))
                    stlSQL &= ",J0142 = " & Val(obj68(9))
                    stlSQL &= ",J0143 = " & Val(obj68(10))
                    stlSQL &= ",J0145 = " & Val(obj68(11))
                    stlSQL &= ",J0146 = " & Val(obj68(12))
                    stlSQL &= ",J0147 = " & Val(obj68(13))
                    stlSQL &= ",J0148 = " & Val(obj68(14))
                    stlSQL &= ",J0149 = " & Val(obj68(15))
                    stlSQL &= ",J0151 = " & Val(obj68(16))
                    stlSQL &= ",J0152 = " & Val(obj68(17))
                    stlSQL &= ",J0161 = " & Val(obj68(18))
                    stlSQL &= ",J0162 = " & Val(obj68(19))
                    stlSQL &= ",J0163 = " & Val(obj68(20))
                    stlSQL &= ",J0165 = " & Val(obj68(21))
                    stlSQL &= ",J0166 = " & Val(obj68(22))
                    stlSQL &= ",J0167 = " & Val(obj68(23))
                    stlSQL &= ",J0168 = " & Val(obj68(24))
                    stlSQL &= ",J0169 = " & Val(obj68(25))
                    stlSQL &= ",J0171 = " & Val(obj68(26))
                    stlSQL &= ",J0172 = " & Val(obj68(27))
                    stlSQL &= ",J0173 = " & Val(obj68(28))
                    stlSQL &= ",J0175 = " & Val(obj68(29))
                    stlSQL &= ",J0176 = " & Val(obj68(30))
                    stlSQL &= ",J0177 = " & Val(obj68(31))
                    stlSQL &= ",J0178 = " & Val(obj68(32))
                    stlSQL &= ",J0179 = " & Val(obj68(33))
                    stlSQL &= ",J0181 = " & Val(obj68(34))
                    stlSQL &= ",J0182 = " & Val(obj68(35))
                    stlSQL &= ",J0191 = " & Val(obj68(36))
                    stlSQL &= ",J0192 = " & Val(obj68(37))

                    ' The last REC 03 value is scaled like J0001: 300000000 becomes 3.
                    stlSQL &= ",J0193 = " & Val(obj68(38)) / 100000000

                    ' Each record written by this method gets SEL = 0, whether it is updated or
                    ' inserted.
                    stlSQL &= ",SEL = 0"
                    ' Today's date is joined as text in the current culture's date format and
                    ' quoted, and the INSERT writes the same form.
                    stlSQL &= ",CDATE = '" & CDate(System.DateTime.Today) & "'"
                    stlSQL &= " WHERE "
                    ' The row is matched on CHKKEY alone, so NENDO, TCD, HCD and DIV of an
                    ' existing row are rewritten from the values above.
                    stlSQL &= "CHKKEY = '" & stlKEY.Replace("'", "''") & "'"
                    ' The integer result decides the next step. Zero or less sends the row to the
                    ' INSERT, and any positive value leaves the update as the only write for this
                    ' row.
                    Dim intRtn As Integer = dbj.ExecuteSql5(stlSQL)
                    If intRtn <= 0 Then
                        'Insertへ

                        'ExecuteSql実行
                        stlSQL = ""
                        ' Values are matched to columns by position only. This column list must
                        ' therefore follow the UPDATE's columns, and the Values list below must
                        ' follow this list exactly.
                        stlSQL &= "Insert Into JISY0812"
                        stlSQL &= "  ("
                        ' The key columns come first, before the J columns: NENDO, TUKI, TCD, HCD,
                        ' DIV and CHKKEY.
                        stlSQL &= "NENDO"
                        stlSQL &= ",TUKI"
                        stlSQL &= ",TCD"
                        stlSQL &= ",HCD"
                        stlSQL &= ",DIV"
                        stlSQL &= ",CHKKEY"

                        stlSQL &= ",J0001"
                        stlSQL &= ",J0011"
                        stlSQL &= ",J0012"
                        stlSQL &= ",J0013"
                        stlSQL &= ",J0015"
                        stlSQL &= ",J0016"
                        stlSQL &= ",J0017"
                        stlSQL &= ",J0018"
                        stlSQL &= ",J0019"
                        stlSQL &= ",J0021"
                        stlSQL &= ",J0022"
                        stlSQL &= ",J0023"
                        stlSQL &= ",J0025"
                        stlSQL &= ",J0026"
                        stlSQL &= ",J0027"
                        stlSQL &= ",J0028"
                        stlSQL &= ",J0029"
                        stlSQL &= ",J0031"
                        stlSQL &= ",J0032"
                        stlSQL &= ",J0033"
                        stlSQL &= ",J0035"
                        stlSQL &= ",J0036"
                        stlSQL &= ",J0037"
                        stlSQL &= ",J0038"
                        stlSQL &= ",J0039"
                        stlSQL &= ",J0041"
                        stlSQL &= ",J0042"
                        stlSQL &= ",J0043"
                        stlSQL &= ",J0045"
                        stlSQL &= ",J0046"
                        stlSQL &= ",J0047"
                        stlSQL &= ",J0048"
                        stlSQL &= ",J0049"
                        stlSQL &= ",J0051"
                        stlSQL &= ",J0052"
                        stlSQL &= ",J0053"
                        stlSQL &= ",J0055"
                        stlSQL &= ",J0056"
                        stlSQL &= ",J0057"
                        stlSQL &= ",J0058"
                        stlSQL &= ",J0059"
                        stlSQL &= ",J0061"
                        stlSQL &= ",J0062"
                        stlSQL &= ",J0063"
                        stlSQL &= ",J0071"
                        stlSQL &= ",J0072"
                        stlSQL &= ",J0073"
                        stlSQL &= ",J0075"
                        stlSQL &= ",J0076"
                        stlSQL &= ",J0078"
                        stlSQL &= ",J0079"
                        stlSQL &= ",J0081"
                        stlSQL &= ",J0082"
                        stlSQL &= ",J0083"
                        stlSQL &= ",J0085"
                        stlSQL &= ",J0086"
                        stlSQL &= ",J0088"
                        stlSQL &= ",J0089"
                        stlSQL &= ",J0091"
                        stlSQL &= ",J0092"
                        stlSQL &= ",J0093"
                        stlSQL &= ",J0095"
                        stlSQL &= ",J0096"
                        stlSQL &= ",J0098"
                        stlSQL &= ",J0099"
                        stlSQL &= ",J0101"
                        stlSQL &= ",J0102"
                        stlSQL &= ",J0103"
                        stlSQL &= ",J0105"
                        stlSQL &= ",J0106"
                        stlSQL &= ",J0108"
                        stlSQL &= ",J0109"
                        stlSQL &= ",J0111"
                        stlSQL &= ",J0112"
                        stlSQL &= ",J0113"
                        stlSQL &= ",J0115"
                        stlSQL &= ",J0116"
                        stlSQL &= ",J0118"
                        stlSQL &= ",J0119"
                        stlSQL &= ",J0121"
                        stlSQL &= ",J0122"
                        stlSQL &= ",J0123"
                        stlSQL &= ",J0131"
                        stlSQL &= ",J0132"
                        stlSQL &= ",J0133"
                        stlSQL &= ",J0135"
                        stlSQL &= ",J0136"
                        stlSQL &= ",J0137"
                        stlSQL &= ",J0138"
                        stlSQL &= ",J0139"
                        stlSQL &= ",J0141"
                        stlSQL &= ",J0142"
                        stlSQL &= ",J0143"
                        stlSQL &= ",J0145"
                        stlSQL &= ",J0146"
                        stlSQL &= ",J0147"
                        stlSQL &= ",J0148"
                        stlSQL &= ",J0149"
                        stlSQL &= ",J0151"
                        stlSQL &= ",J0152"
                        stlSQL &= ",J0161"
                        stlSQL &= ",J0162"
                        stlSQL &= ",J0163"
                        stlSQL &= ",J0165"
                        stlSQL &= ",J0166"
                        stlSQL &= ",J0167"
                        stlSQL &= ",J0168"
                        stlSQL &= ",J0169"
                        stlSQL &= ",J0171"
                        stlSQL &= ",J0172"
                        stlSQL &= ",J0173"
                        stlSQL &= ",J0175"
                        stlSQL &= ",J0176"
                        stlSQL &= ",J0177"
                        stlSQL &= ",J0178"
                        stlSQL &= ",J0179"
                        stlSQL &= ",J0181"
                        stlSQL &= ",J0182"
                        stlSQL &= ",J0191"
                        stlSQL &= ",J0192"
                        stlSQL &= ",J0193"

                        ' SEL and CDATE close the column list, matching the last two entries of
                        ' the Values list.
                        stlSQL &= ",SEL"
                        stlSQL &= ",CDATE"

                        stlSQL &= ") Values  ("

                        ' The key values are built exactly as in the UPDATE, so an inserted row is
                        ' found by the same CHKKEY on the next run and updated instead of inserted
                        ' again.
                        stlSQL &= " '" & stlED_YMD & "'"
                        stlSQL &= ", null"
                        ' The same prefecture code is written here as in the UPDATE; Val drops its
                        ' leading zeros in the same way.
                        stlSQL &= "," & Val(_stlHN_TOT_CD_s)
                        stlSQL &= "," & Val(JISYFDW2(2, cnt)).ToString("000")
                        stlSQL &= "," & "00"
                        stlSQL &= ",'" & stlKEY.Replace("'", "''") & "'"

                        ' The d42Data values follow with the same scaling on the first one, then
                        ' obj67 and obj68 in column order.
                        stlSQL &= "," & Val(d42Data(0)) / 100000000
                        stlSQL &= "," & Val(d42Data(1))
                        stlSQL &= "," & Val(d42Data(2))
                        stlSQL &= "," & Val(d42Data(3))
                        stlSQL &= "," & Val(d42Data(4))
                        stlSQL &= "," & Val(d42Data(5))
                        stlSQL &= "," & Val(d42Data(6))
                        stlSQL &= "," & Val(d42Data(7))
                        stlSQL &= "," & Val(d42Data(8))
                        stlSQL &= "," & Val(d42Data(9))
                        stlSQL &= "," & Val(d42Data(10))
                        stlSQL &= "," & Val(d42Data(11))
                        stlSQL &= "," & Val(d42Data(12))
                        stlSQL &= "," & Val(d42Data(13))
                        stlSQL &= "," & Val(d42Data(14))
                        stlSQL &= "," & Val(d42Data(15))
                        stlSQL &= "," & Val(d42Data(16))
                        stlSQL &= "," & Val(d42Data(17))
                        stlSQL &= "," & Val(d42Data(18))
                        stlSQL &= "," & Val(d42Data(19))
                        stlSQL &= "," & Val(d42Data(20))
                        stlSQL &= "," & Val(d42Data(21))
                        stlSQL &= "," & Val(d42Data(22))
                        stlSQL &= "," & Val(d42Data(23))
                        stlSQL &= "," & Val(d42Data(24))
                        stlSQL &= "," & Val(d42Data(25))
                        stlSQL &= "," & Val(d42Data(26))
                        stlSQL &= "," & Val(d42Data(27))
                        stlSQL &= "," & Val(d42Data(28))
                        stlSQL &= "," & Val(d42Data(29))
                        stlSQL &= "," & Val(d42Data(30))
                        stlSQL &= "," & Val(d42Data(31))
                        stlSQL &= "," & Val(d42Data(32))
                        stlSQL &= "," & Val(d42Data(33))
                        stlSQL &= "," & Val(d42Data(34))
                        stlSQL &= "," & Val(d42Data(35))
                        stlSQL &= "," & Val(d42Data(36))
                        stlSQL &= "," & Val(d42Data(37))
                        stlSQL &= "," & Val(d42Data(38))
                        stlSQL &= "," & Val(d42Data(39))
                        stlSQL &= "," & Val(d42Data(40))
                        stlSQL &= "," & Val(d42Data(41))
                        stlSQL &= "," & Val(d42Data(42))
                        stlSQL &= "," & Val(d42Data(43))
                        ' obj67(0) to obj67(37) line up with J0071 to J0123 in the column list
                        ' above.
                        stlSQL &= "," & Val(obj67(0))
                        stlSQL &= "," & Val(obj67(1))
                        stlSQL &= "," & Val(obj67(2))
                        stlSQL &= "," & Val(obj67(3))
                        stlSQL &= "," & Val(obj67(4))
                        stlSQL &= "," & Val(obj67(5))
                        stlSQL &= "," & Val(obj67(6))
                        stlSQL &= "," & Val(obj67(7))
                        stlSQL &= "," & Val(obj67(8))
                        stlSQL &= "," & Val(obj67(9))
                        stlSQL &= "," & Val(obj67(10))
                        stlSQL &= "," & Val(obj67(11))
                        stlSQL &= "," & Val(obj67(12))
                        stlSQL &= "," & Val(obj67(13))
                        stlSQL &= "," & Val(obj67(14))
                        stlSQL &= "," & Val(obj67(15))
                        stlSQL &= "," & Val(obj67(16))
                        stlSQL &= "," & Val(obj67(17))
                        stlSQL &= "," & Val(obj67(18))
                        stlSQL &= "," & Val(obj67(19))
                        stlSQL &= "," & Val(obj67(20))
                        stlSQL &= "," & Val(obj67(21))
                        stlSQL &= "," & Val(obj67(22))
                        stlSQL &= "," & Val(obj67(23))
                        stlSQL &= "," & Val(obj67(24))
                        stlSQL &= "," & Val(obj67(25))
                        stlSQL &= "," & Val(obj67(26))
                        stlSQL &= "," & Val(obj67(27))
                        stlSQL &= "," & Val(obj67(28))
                        stlSQL &= "," & Val(obj67(29))
                        stlSQL &= "," & Val(obj67(30))
                        stlSQL &= "," & Val(obj67(31))
                        stlSQL &= "," & Val(obj67(32))
                        stlSQL &= "," & Val(obj67(33))
                        stlSQL &= "," & Val(obj67(34))
                        stlSQL &= "," & Val(obj67(35))
                        stlSQL &= "," & Val(obj67(36))
                        stlSQL &= "," & Val(obj67(37))
                        ' obj68(0) to obj68(37) line up with J0131 to J0192 in the column list
                        ' above.
                        stlSQL &= "," & Val(obj68(0))
                        stlSQL &= "," & Val(obj68(1))
                        stlSQL &= "," & Val(obj68(2))
                        stlSQL &= "," & Val(obj68(3))
                        stlSQL &= "," & Val(obj68(4))
                        stlSQL &= "," & Val(obj68(5))
                        stlSQL &= "," & Val(obj68(6))
                        stlSQL &= "," & Val(obj68(7))
                        stlSQL &= "," & Val(obj68(8))
                        stlSQL &= "," & Val(obj68(9))

                        stlSQL &= "," & Val(obj68(10))
                        stlSQL &= "," & Val(obj68(11))
                        stlSQL &= "," & Val(obj68(12))
                        stlSQL &= "," & Val(obj68(13))
                        stlSQL &= "," & Val(obj68(14))
                        stlSQL &= "," & Val(obj68(15))
                        stlSQL &= "," & Val(obj68(16))
                        stlSQL &= "," & Val(obj68(17))
                        stlSQL &= "," & Val(obj68(18))
                        stlSQL &= "," & Val(obj68(19))

                        stlSQL &= "," & Val(obj68(20))
                        stlSQL &= "," & Val(obj68(21))
                        stlSQL &= "," & Val(obj68(22))
                        stlSQL &= "," & Val(obj68(23))
                        stlSQL &= "," & Val(obj68(24))
                        stlSQL &= "," & Val(obj68(25))
                        stlSQL &= "," & Val(obj68(26))
                        stlSQL &= "," & Val(obj68(27))
                        stlSQL &= "," & Val(obj68(28))
                        stlSQL &= "," & Val(obj68(29))

                        stlSQL &= "," & Val(obj68(30))
                        stlSQL &= "," & Val(obj68(31))
                        stlSQL &= "," & Val(obj68(32))
                        stlSQL &= "," & Val(obj68(33))
                        stlSQL &= "," & Val(obj68(34))
                        stlSQL &= "," & Val(obj68(35))
                        stlSQL &= "," & Val(obj68(36))
                        stlSQL &= "," & Val(obj68(37))
                        ' J0193 is scaled as in the UPDATE, so both paths store the same number
                        ' for the same input.
                        stlSQL &= "," & Val(obj68(38)) / 100000000

                        ' SEL is inserted as 0, and CDATE is inserted as today's date text,
                        ' matching the values the UPDATE sets.
                        stlSQL &= "," & "0"
                        stlSQL &= ", '" & CDate(System.DateTime.Today) & "'"
                        stlSQL &= ")"

                        ' The loop moves to the next row whatever this INSERT returns.
                        Dim intRtn1 As Integer = dbj.ExecuteSql5(stlSQL)
                    End If
                End If

            Next cnt

        Catch ex As Exception
            ' The message is prefixed with the method name, and the caught exception is kept as
            ' InnerException. Rows after the failing one are not processed.
            Throw New Exception("DJIY07021 " + ex.Message, ex)
        End Try

        ' Reached when the scan ends at a blank row or at the array's end. True is returned even
        ' when no row qualified and nothing was written.
        DJIY07021 = True
    End Function

End Class
