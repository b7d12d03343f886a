' Checks one reporting form's figures for a fiscal year. A single query reads JISY092 rows,
' left-joined to JISY08F12C on year, TCD and HCD. J07013CHK turns each returned row into one new
' column of the shared HJERRW grid: the record's key, a fixed row number and title, then up to
' eighty check slots, each made of an error code, the checked figure, the value it is compared
' with and a result mark. The year, TCD and insurer filters come from the shared fields gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before the call. OUTCNT must hold the last
' column already used, so that results appended by earlier checks are kept.
Imports System.Data.Common
Imports Microsoft.Ajax.Utilities
Imports Microsoft.Reporting.WebForms
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports Microsoft.AspNet.Identity

Partial Public Class ClsCheck

    ''' <summary>
    ''' Runs the check and appends one HJERRW column per returned row. A caller sees either True or
    ''' an exception, because every failure is rethrown. g選択 = 0 limits the query to the insurer in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, g選択 = 1 takes every insurer flagged SEL = 1 in 保険者マスタ, and any other value
    ''' makes both branches of the filter false, so no rows are read.
    ''' </summary>
    Public Function J07013CHK(g選択 As Integer) As Boolean


        ' Declared outside the Try so the Finally block can still reach and dispose the reader if
        ' reading fails part way through the rows.
        Dim odrr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wSTRSQL As String = ""

        ' The tb1 columns are the form's own figures; the tb2 columns are the fund values that are
        ' copied into w基金率 and compared against them. Every alias here must match a name used in
        ' the odrr("...") lookups below, because a name the reader does not return makes the
        ' lookup throw at run time.
        wSTRSQL = "SELECT "
        wSTRSQL &= " tb1.NENDO As tb1_NENDO"
        wSTRSQL &= ", tb1.TUKI As tb1_TUKI"
        wSTRSQL &= ", tb1.TCD As tb1_TCD"
        wSTRSQL &= ", tb1.HCD As tb1_HCD"
        wSTRSQL &= ", tb1.J0001 As tb1_J0001"
        wSTRSQL &= ", tb1.J0011 As tb1_J0011"
        wSTRSQL &= ", tb1.J0012 As tb1_J0012"
        wSTRSQL &= ", tb1.J0013 As tb1_J0013"
        wSTRSQL &= ", tb1.J0017 As tb1_J0017"
        wSTRSQL &= ", tb1.J0021 As tb1_J0021"
        wSTRSQL &= ", tb1.J0022 As tb1_J0022"
        wSTRSQL &= ", tb1.J0023 As tb1_J0023"
        wSTRSQL &= ", tb1.J0025 As tb1_J0025"
        wSTRSQL &= ", tb1.J0026 As tb1_J0026"
        wSTRSQL &= ", tb1.J0027 As tb1_J0027"
        wSTRSQL &= ", tb1.J0028 As tb1_J0028"
        wSTRSQL &= ", tb1.J0029 As tb1_J0029"
        wSTRSQL &= ", tb1.J0031 As tb1_J0031"
        wSTRSQL &= ", tb1.J0032 As tb1_J0032"
        wSTRSQL &= ", tb1.J0033 As tb1_J0033"
        wSTRSQL &= ", tb1.J0037 As tb1_J0037"
        wSTRSQL &= ", tb1.J0041 As tb1_J0041"
        wSTRSQL &= ", tb1.J0042 As tb1_J0042"
        wSTRSQL &= ", tb1.J0043 As tb1_J0043"
        wSTRSQL &= ", tb1.J0045 As tb1_J0045"
        wSTRSQL &= ", tb1.J0046 As tb1_J0046"
        wSTRSQL &= ", tb1.J0047 As tb1_J0047"
        wSTRSQL &= ", tb1.J0048 As tb1_J0048"
        wSTRSQL &= ", tb1.J0049 As tb1_J0049"
        wSTRSQL &= ", tb1.J0051 As tb1_J0051"
        wSTRSQL &= ", tb1.J0052 As tb1_J0052"
        wSTRSQL &= ", tb1.J0053 As tb1_J0053"
        wSTRSQL &= ", tb1.J0057 As tb1_J0057"
        wSTRSQL &= ", tb1.J0061 As tb1_J0061"
        wSTRSQL &= ", tb1.J0062 As tb1_J0062"
        wSTRSQL &= ", tb1.J0071 As tb1_J0071"
        wSTRSQL &= ", tb1.J0072 As tb1_J0072"
        wSTRSQL &= ", tb1.J0081 As tb1_J0081"
        wSTRSQL &= ", tb1.J0082 As tb1_J0082"
        wSTRSQL &= ", tb1.J0083 As tb1_J0083"
        wSTRSQL &= ", tb1.J0085 As tb1_J0085"
        wSTRSQL &= ", tb1.J0086 As tb1_J0086"
        wSTRSQL &= ", tb1.J0088 As tb1_J0088"
        wSTRSQL &= ", tb1.J0089 As tb1_J0089"
        wSTRSQL &= ", tb1.J0091 As tb1_J0091"
        wSTRSQL &= ", tb1.J0092 As tb1_J0092"
        wSTRSQL &= ", tb1.J0101 As tb1_J0101"
        wSTRSQL &= ", tb1.J0102 As tb1_J0102"
        wSTRSQL &= ", tb1.J0103 As tb1_J0103"
        wSTRSQL &= ", tb1.J0105 As tb1_J0105"
        wSTRSQL &= ", tb1.J0106 As tb1_J0106"
        wSTRSQL &= ", tb1.J0108 As tb1_J0108"
        wSTRSQL &= ", tb1.J0109 As tb1_J0109"
        wSTRSQL &= ", tb1.J0111 As tb1_J0111"
        wSTRSQL &= ", tb1.J0112 As tb1_J0112"
        wSTRSQL &= ", tb1.J0121 As tb1_J0121"
        wSTRSQL &= ", tb1.J0122 As tb1_J0122"
        wSTRSQL &= ", tb1.J0131 As tb1_J0131"
        wSTRSQL &= ", tb1.J0132 As tb1_J0132"
        wSTRSQL &= ", tb1.J0133 As tb1_J0133"
        wSTRSQL &= ", tb1.J0137 As tb1_J0137"
        wSTRSQL &= ", tb1.J0141 As tb1_J0141"
        wSTRSQL &= ", tb1.J0142 As tb1_J0142"
        wSTRSQL &= ", tb1.J0143 As tb1_J0143"
        wSTRSQL &= ", tb1.J0147 As tb1_J0147"
        wSTRSQL &= ", tb1.J0151 As tb1_J0151"
        wSTRSQL &= ", tb1.J0152 As tb1_J0152"
        wSTRSQL &= ", tb1.J0161 As tb1_J0161"
        wSTRSQL &= ", tb1.J0162 As tb1_J0162"
        wSTRSQL &= ", tb1.J0163 As tb1_J0163"
        wSTRSQL &= ", tb1.J0167 As tb1_J0167"
        wSTRSQL &= ", tb1.J0171 As tb1_J0171"
        wSTRSQL &= ", tb1.J0172 As tb1_J0172"
        wSTRSQL &= ", tb1.J0173 As tb1_J0173"
        wSTRSQL &= ", tb1.J0177 As tb1_J0177"
        wSTRSQL &= ", tb1.J0181 As tb1_J0181"
        wSTRSQL &= ", tb1.J0182 As tb1_J0182"
        wSTRSQL &= ", tb1.J0191 As tb1_J0191"
        wSTRSQL &= ", tb1.J0192 As tb1_J0192"
        wSTRSQL &= ", tb2.J0151 As tb2_J0151"
        wSTRSQL &= ", tb2.J1501 As tb2_J1501"
        wSTRSQL &= ", tb2.J1502 As tb2_J1502"
        wSTRSQL &= ", tb2.J1503 As tb2_J1503"
        wSTRSQL &= ", tb2.J1504 As tb2_J1504"
        wSTRSQL &= ", tb2.J1505 As tb2_J1505"
        wSTRSQL &= ", tb2.J1506 As tb2_J1506"
        wSTRSQL &= ", tb2.J1508 As tb2_J1508"
        wSTRSQL &= ", tb2.J1509 As tb2_J1509"
        wSTRSQL &= ", tb2.J2501 As tb2_J2501"
        wSTRSQL &= ", tb2.J2502 As tb2_J2502"
        wSTRSQL &= ", tb2.J2503 As tb2_J2503"
        wSTRSQL &= ", tb2.J2504 As tb2_J2504"
        wSTRSQL &= ", tb2.J2505 As tb2_J2505"
        wSTRSQL &= ", tb2.J2506 As tb2_J2506"
        wSTRSQL &= ", tb2.J2508 As tb2_J2508"
        wSTRSQL &= ", tb2.J2509 As tb2_J2509"
        wSTRSQL &= ", tb2.J3501 As tb2_J3501"
        wSTRSQL &= ", tb2.J3502 As tb2_J3502"
        wSTRSQL &= ", tb2.J3503 As tb2_J3503"
        wSTRSQL &= ", tb2.J3504 As tb2_J3504"
        wSTRSQL &= ", tb2.J3505 As tb2_J3505"
        wSTRSQL &= ", tb2.J3508 As tb2_J3508"
        wSTRSQL &= ", tb2.J3509 As tb2_J3509"
        wSTRSQL &= ", tb2.J4501 As tb2_J4501"
        wSTRSQL &= ", tb2.J4502 As tb2_J4502"
        wSTRSQL &= ", tb2.J4503 As tb2_J4503"
        wSTRSQL &= ", tb2.J4504 As tb2_J4504"
        wSTRSQL &= ", tb2.J4505 As tb2_J4505"
        wSTRSQL &= ", tb2.J4508 As tb2_J4508"
        wSTRSQL &= ", tb2.J4509 As tb2_J4509"
        wSTRSQL &= " FROM JISY092 As tb1 "
        ' The LEFT JOIN keeps a JISY092 row that has no fund row; that row's tb2 columns then come
        ' back as DBNull, and the matching w基金率 entries keep their default "0". A JISY092 row
        ' matching several JISY08F12C rows comes back once per match and produces one HJERRW
        ' column for each.
        wSTRSQL &= " LEFT JOIN JISY08F12C As tb2"
        wSTRSQL &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"

        ' SQL gives AND precedence over OR, so the inner group reads (HCD = chosen insurer AND
        ' g選択=0) OR (SEL flag = 1 AND g選択=1). With g選択 = 1 the text becomes "... AND 1=0 OR
        ' (select SEL ...)=1 AND 1=1", so the HCD filter drops out and the master flag decides. A
        ' record with no 保険者マスタ row gives a NULL subquery result and is excluded in that mode. The
        ' year is inserted as quoted text while TCD and HCD are inserted as bare numbers. BETWEEN
        ' 001 AND 299 reads as 1 to 299, so insurer codes from 300 up are never checked.
        wSTRSQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        ' Any exception in the Try is rethrown, so this False never reaches the caller; the final
        ' assignment to True decides the result.
        J07013CHK = False

        Try
            ' The reader is forward-only: every value for a row must be taken inside the loop body
            ' before the next Read moves on.
            odrr = dbj.ExecuteSql2(wSTRSQL) '読み込み 

            ' With no matching rows nothing is appended and OUTCNT is left unchanged, yet the
            ' method still returns True.
            If odrr.HasRows = True Then
                Do While odrr.Read = True

                    ' tb1_NENDO must convert to Date; a year value that cannot be converted aborts
                    ' the whole check through the Catch below, after any earlier rows have already
                    ' been appended.
                    Dim w今回年度 As Date = odrr("tb1_NENDO")

                    ' Entries 0 to 33 start as the text "0" so that a fund value missing from the
                    ' join reads as zero after Val. The tb2 columns are placed in SELECT order,
                    ' but index 4 is skipped after J1503 and index 13 after J2503, and index 33 is
                    ' never filled.
                    Dim w基金率(33) As String
                    For ix = 0 To 33
                        w基金率(ix) = "0"
                    Next

                    If odrr.HasRows Then

                        ' Each non-null fund column overwrites its default. The value is kept as
                        ' text here and turned back into a number with Val further down.
                        If IsDBNull(odrr("tb2_J0151")) = False Then w基金率(0) = odrr("tb2_J0151")
                        If IsDBNull(odrr("tb2_J1501")) = False Then w基金率(1) = odrr("tb2_J1501")
                        If IsDBNull(odrr("tb2_J1502")) = False Then w基金率(2) = odrr("tb2_J1502")
                        If IsDBNull(odrr("tb2_J1503")) = False Then w基金率(3) = odrr("tb2_J1503")
                        ' From here the target index runs one ahead of the column's position in
                        ' the list: J1504 goes to index 5, not 4.
                        If IsDBNull(odrr("tb2_J1504")) = False Then w基金率(5) = odrr("tb2_J1504")
                        If IsDBNull(odrr("tb2_J1505")) = False Then w基金率(6) = odrr("tb2_J1505")
                        If IsDBNull(odrr("tb2_J1506")) = False Then w基金率(7) = odrr("tb2_J1506")
                        If IsDBNull(odrr("tb2_J1508")) = False Then w基金率(8) = odrr("tb2_J1508")
                        If IsDBNull(odrr("tb2_J1509")) = False Then w基金率(9) = odrr("tb2_J1509")
                        If IsDBNull(odrr("tb2_J2501")) = False Then w基金率(10) = odrr("tb2_J2501")
                        If IsDBNull(odrr("tb2_J2502")) = False Then w基金率(11) = odrr("tb2_J2502")
                        If IsDBNull(odrr("tb2_J2503")) = False Then w基金率(12) = odrr("tb2_J2503")
                        ' Index 13 is skipped the same way: J2504 goes to index 14.
                        If IsDBNull(odrr("tb2_J2504")) = False Then w基金率(14) = odrr("tb2_J2504")
                        If IsDBNull(odrr("tb2_J2505")) = False Then w基金率(15) = odrr("tb2_J2505")
                        If IsDBNull(odrr("tb2_J2506")) = False Then w基金率(16) = odrr("tb2_J2506")
                        If IsDBNull(odrr("tb2_J2508")) = False Then w基金率(17) = odrr("tb2_J2508")
                        If IsDBNull(odrr("tb2_J2509")) = False Then w基金率(18) = odrr("tb2_J2509")
                        If IsDBNull(odrr("tb2_J3501")) = False Then w基金率(19) = odrr("tb2_J3501")
                        If IsDBNull(odrr("tb2_J3502")) = False Then w基金率(20) = odrr("tb2_J3502")
                        If IsDBNull(odrr("tb2_J3503")) = False Then w基金率(21) = odrr("tb2_J3503")
                        If IsDBNull(odrr("tb2_J3504")) = False Then w基金率(22) = odrr("tb2_J3504")
                        If IsDBNull(odrr("tb2_J3505")) = False Then w基金率(23) = odrr("tb2_J3505")
                        If IsDBNull(odrr("tb2_J3508")) = False Then w基金率(24) = odrr("tb2_J3508")
                        If IsDBNull(odrr("tb2_J3509")) = False Then w基金率(25) = odrr("tb2_J3509")
                        If IsDBNull(odrr("tb2_J4501")) = False Then w基金率(26) = odrr("tb2_J4501")
                        If IsDBNull(odrr("tb2_J4502")) = False Then w基金率(27) = odrr("tb2_J4502")
                        If IsDBNull(odrr("tb2_J4503")) = False Then w基金率(28) = odrr("tb2_J4503")
                        If IsDBNull(odrr("tb2_J4504")) = False Then w基金率(29) = odrr("tb2_J4504")
                        If IsDBNull(odrr("tb2_J4505")) = False Then w基金率(30) = odrr("tb2_J4505")
                        If IsDBNull(odrr("tb2_J4508")) = False Then w基金率(31) = odrr("tb2_J4508")
                        If IsDBNull(odrr("tb2_J4509")) = False Then w基金率(32) = odrr("tb2_J4509")
                    End If

                    ' Each ratio divides the second figure of a group by the first and rounds to
                    ' two decimal places. It falls back to 0 when the first figure is zero, so the
                    ' division never runs on a zero divisor. For example, J0011 = 2,000 and J0012
                    ' = 1,500 gives 0.75. These ratios feed only the range checks EJ71367 to
                    ' EJ71380 further down.
                    Dim w出産扶助費率 As Decimal = If(odrr("tb1_J0011") <> 0, Round(odrr("tb1_J0012") / odrr("tb1_J0011"), 2, 0), 0)
                    Dim w葬祭扶助費率 As Decimal = If(odrr("tb1_J0021") <> 0, Round(odrr("tb1_J0022") / odrr("tb1_J0021"), 2, 0), 0)
                    Dim w医療扶助被保護者費率 As Decimal = If(odrr("tb1_J0031") <> 0, Round(odrr("tb1_J0032") / odrr("tb1_J0031"), 2, 0), 0)
                    Dim w施設事務費国保費率 As Decimal = If(odrr("tb1_J0041") <> 0, Round(odrr("tb1_J0042") / odrr("tb1_J0041"), 2, 0), 0)
                    Dim w住宅の補修その他住宅の維持のための費用費率 As Decimal = If(odrr("tb1_J0051") <> 0, Round(odrr("tb1_J0052") / odrr("tb1_J0051"), 2, 0), 0)
                    Dim w中国残留邦人等支援事業給付費費率 As Decimal = If(odrr("tb1_J0131") <> 0, Round(odrr("tb1_J0132") / odrr("tb1_J0131"), 2, 0), 0)
                    Dim w原爆被爆者一般疾病医療費給付費費率 As Decimal = If(odrr("tb1_J0141") <> 0, Round(odrr("tb1_J0142") / odrr("tb1_J0141"), 2, 0), 0)
                    Dim w児童手当費率 As Decimal = If(odrr("tb1_J0161") <> 0, Round(odrr("tb1_J0162") / odrr("tb1_J0161"), 2, 0), 0)
                    Dim w特例給付費率 As Decimal = If(odrr("tb1_J0171") <> 0, Round(odrr("tb1_J0172") / odrr("tb1_J0171"), 2, 0), 0)


                    ' Val reads the leading number from each text, and the result is converted to
                    ' Decimal; the default "0" becomes 0. The variable names follow the tb2 column
                    ' numbers, not the w基金率 index; for example, w1504 is read from index 5 and
                    ' w2504 from index 14.
                    Dim w0151 As New Decimal : w0151 = Val(w基金率(0))
                    Dim w1501 As New Decimal : w1501 = Val(w基金率(1))
                    Dim w1502 As New Decimal : w1502 = Val(w基金率(2))
                    Dim w1503 As New Decimal : w1503 = Val(w基金率(3))
                    Dim w1504 As New Decimal : w1504 = Val(w基金率(5))
                    Dim w1505 As New Decimal : w1505 = Val(w基金率(6))
                    Dim w1506 As New Decimal : w1506 = Val(w基金率(7))
                    Dim w1508 As New Decimal : w1508 = Val(w基金率(8))
                    Dim w1509 As New Decimal : w1509 = Val(w基金率(9))
                    Dim w2501 As New Decimal : w2501 = Val(w基金率(10))
                    Dim w2502 As New Decimal : w2502 = Val(w基金率(11))
                    Dim w2503 As New Decimal : w2503 = Val(w基金率(12))
                    Dim w2504 As New Decimal : w2504 = Val(w基金率(14))
                    Dim w2505 As New Decimal : w2505 = Val(w基金率(15))
                    Dim w2506 As New Decimal : w2506 = Val(w基金率(16))
                    Dim w2508 As New Decimal : w2508 = Val(w基金率(17))
                    Dim w2509 As New Decimal : w2509 = Val(w基金率(18))
                    Dim w3501 As New Decimal : w3501 = Val(w基金率(19))
                    Dim w3502 As New Decimal : w3502 = Val(w基金率(20))
                    Dim w3503 As New Decimal : w3503 = Val(w基金率(21))
                    Dim w3504 As New Decimal : w3504 = Val(w基金率(22))
                    Dim w3505 As New Decimal : w3505 = Val(w基金率(23))
                    Dim w3508 As New Decimal : w3508 = Val(w基金率(24))
                    Dim w3509 As New Decimal : w3509 = Val(w基金率(25))
                    Dim w4501 As New Decimal : w4501 = Val(w基金率(26))
                    Dim w4502 As New Decimal : w4502 = Val(w基金率(27))
                    Dim w4503 As New Decimal : w4503 = Val(w基金率(28))
                    Dim w4504 As New Decimal : w4504 = Val(w基金率(29))
                    Dim w4505 As New Decimal : w4505 = Val(w基金率(30))
                    Dim w4508 As New Decimal : w4508 = Val(w基金率(31))
                    Dim w4509 As New Decimal : w4509 = Val(w基金率(32))

                    ' OUTCNT is advanced before anything is written, so the new record goes into
                    ' the incremented column and earlier columns, whether from this call or from
                    ' previous checks, stay in place.
                    OUTCNT += 1
                    ' Preserve keeps existing entries, and only the last dimension may change with
                    ' it, so the first bound must stay 400 wherever HJERRW is resized. The grid
                    ' grows by one column per record.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Entries 0 to 5 are written for every record. They tie the check results
                    ' below to a year, month, TCD and HCD, and mark them as coming from this form.
                    HJERRW(0, OUTCNT) = odrr("tb1_NENDO")           '年度"
                    ' The month may be null in JISY092; it is stored as an empty string rather
                    ' than DBNull.
                    If IsDBNull(odrr("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = odrr("tb1_TUKI")       '月
                    Else
                        HJERRW(1, OUTCNT) = ""       '月
                    End If
                    HJERRW(2, OUTCNT) = odrr("tb1_TCD")             '通番
                    HJERRW(3, OUTCNT) = odrr("tb1_HCD")             '保険者コード
                    ' The row number 102 and the title are constants shared by every column this
                    ' method writes.
                    HJERRW(4, OUTCNT) = 102                         '行番号
                    HJERRW(5, OUTCNT) = "様式第７－１（その３）"         'タイトル
                    ' From here each check slot k takes four entries: its error code at 6+k, the
                    ' figure checked at 86+k, the value it is compared with at 166+k, and the
                    ' result mark at 246+k. The first slot therefore uses entries 6, 86, 166 and
                    ' 246.
                    HJERRW(6, OUTCNT) = "EJ71301"                     'エラーコード
                    ' Only this first check is displayed with eight decimal places; every other
                    ' figure uses whole numbers with a thousands separator, so 1234567 prints as
                    ' 1,234,567.
                    HJERRW(86, OUTCNT) = Val(odrr("tb1_J0001") + 0).ToString("#,0.00000000")       'エラー項目"
                    HJERRW(166, OUTCNT) = Val(w0151).ToString("#,0.00000000")       '基金充当率"
                    ' Equality checks compare against the fund value from tb2 and mark a mismatch
                    ' ×. When the join found no fund row that value is 0, so only a zero figure
                    ' passes.
                    HJERRW(246, OUTCNT) = If(odrr("tb1_J0001") + 0 = w0151, "○", "×")    '整合性チェック
                    HJERRW(7, OUTCNT) = "EJ71302"
                    ' The comparison uses the unrounded values, not the displayed text, so a
                    ' figure of 100.4 against a fund value of 100 is marked × even though both
                    ' entries print as 100.
                    HJERRW(87, OUTCNT) = Val(odrr("tb1_J0021") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(167, OUTCNT) = Val(w1501).ToString("#,0")       '基金充当率"
                    HJERRW(247, OUTCNT) = If(odrr("tb1_J0021") + 0 = w1501, "○", "×")    '整合性チェック
                    HJERRW(8, OUTCNT) = "EJ71303"
                    HJERRW(88, OUTCNT) = Val(odrr("tb1_J0022") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(168, OUTCNT) = Val(w1502).ToString("#,0")       '基金充当率"
                    HJERRW(248, OUTCNT) = If(odrr("tb1_J0022") + 0 = w1502, "○", "×")    '整合性チェック
                    HJERRW(9, OUTCNT) = "EJ71304"
                    HJERRW(89, OUTCNT) = Val(odrr("tb1_J0023") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(169, OUTCNT) = Val(w1503).ToString("#,0")       '基金充当率"
                    HJERRW(249, OUTCNT) = If(odrr("tb1_J0023") + 0 = w1503, "○", "×")    '整合性チェック
                    ' This slot is blanked in all four entries, so no check sits between EJ71304
                    ' and EJ71306; fund index 4 is likewise never filled.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""
                    HJERRW(11, OUTCNT) = "EJ71306"
                    HJERRW(91, OUTCNT) = Val(odrr("tb1_J0025") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(171, OUTCNT) = Val(w1504).ToString("#,0")       '基金充当率"
                    HJERRW(251, OUTCNT) = If(odrr("tb1_J0025") + 0 = w1504, "○", "×")    '整合性チェック
                    HJERRW(12, OUTCNT) = "EJ71307"
                    HJERRW(92, OUTCNT) = Val(odrr("tb1_J0026") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(172, OUTCNT) = Val(w1505).ToString("#,0")       '基金充当率"
                    HJERRW(252, OUTCNT) = If(odrr("tb1_J0026") + 0 = w1505, "○", "×")    '整合性チェック
                    HJERRW(13, OUTCNT) = "EJ71308"
                    HJERRW(93, OUTCNT) = Val(odrr("tb1_J0027") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(173, OUTCNT) = Val(w1506).ToString("#,0")       '基金充当率"
                    HJERRW(253, OUTCNT) = If(odrr("tb1_J0027") + 0 = w1506, "○", "×")    '整合性チェック
                    HJERRW(14, OUTCNT) = "EJ71309"
                    HJERRW(94, OUTCNT) = Val(odrr("tb1_J0028") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(174, OUTCNT) = Val(w1508).ToString("#,0")       '基金充当率"
                    HJERRW(254, OUTCNT) = If(odrr("tb1_J0028") + 0 = w1508, "○", "×")    '整合性チェック
                    HJERRW(15, OUTCNT) = "EJ71310"
                    HJERRW(95, OUTCNT) = Val(odrr("tb1_J0029") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(175, OUTCNT) = Val(w1509).ToString("#,0")       '基金充当率"
                    HJERRW(255, OUTCNT) = If(odrr("tb1_J0029") + 0 = w1509, "○", "×")    '整合性チェック
                    HJERRW(16, OUTCNT) = "EJ71311"
                    HJERRW(96, OUTCNT) = Val(odrr("tb1_J0041") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(176, OUTCNT) = Val(w2501).ToString("#,0")       '基金充当率"
                    HJERRW(256, OUTCNT) = If(odrr("tb1_J0041") + 0 = w2501, "○", "×")    '整合性チェック
                    HJERRW(17, OUTCNT) = "EJ71312"
                    HJERRW(97, OUTCNT) = Val(odrr("tb1_J0042") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(177, OUTCNT) = Val(w2502).ToString("#,0")       '基金充当率"
                    HJERRW(257, OUTCNT) = If(odrr("tb1_J0042") + 0 = w2502, "○", "×")    '整合性チェック
                    HJERRW(18, OUTCNT) = "EJ71313"
                    HJERRW(98, OUTCNT) = Val(odrr("tb1_J0043") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(178, OUTCNT) = Val(w2503).ToString("#,0")       '基金充当率"
                    HJERRW(258, OUTCNT) = If(odrr("tb1_J0043") + 0 = w2503, "○", "×")    '整合性チェック
                    ' Blank slot between EJ71313 and EJ71315, matching the fund index 13 that is
                    ' never filled.
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""
                    HJERRW(20, OUTCNT) = "EJ71315"
                    HJERRW(100, OUTCNT) = Val(odrr("tb1_J0045") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(180, OUTCNT) = Val(w2504).ToString("#,0")       '基金充当率"
                    HJERRW(260, OUTCNT) = If(odrr("tb1_J0045") + 0 = w2504, "○", "×")    '整合性チェック
                    HJERRW(21, OUTCNT) = "EJ71316"
                    HJERRW(101, OUTCNT) = Val(odrr("tb1_J0046") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(181, OUTCNT) = Val(w2505).ToString("#,0")       '基金充当率"
                    HJERRW(261, OUTCNT) = If(odrr("tb1_J0046") + 0 = w2505, "○", "×")    '整合性チェック
                    HJERRW(22, OUTCNT) = "EJ71317"
                    HJERRW(102, OUTCNT) = Val(odrr("tb1_J0047") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(182, OUTCNT) = Val(w2506).ToString("#,0")       '基金充当率"
                    HJERRW(262, OUTCNT) = If(odrr("tb1_J0047") + 0 = w2506, "○", "×")    '整合性チェック
                    HJERRW(23, OUTCNT) = "EJ71318"
                    HJERRW(103, OUTCNT) = Val(odrr("tb1_J0048") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(183, OUTCNT) = Val(w2508).ToString("#,0")       '基金充当率"
                    HJERRW(263, OUTCNT) = If(odrr("tb1_J0048") + 0 = w2508, "○", "×")    '整合性チェック
                    HJERRW(24, OUTCNT) = "EJ71319"
                    HJERRW(104, OUTCNT) = Val(odrr("tb1_J0049") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(184, OUTCNT) = Val(w2509).ToString("#,0")       '基金充当率"
                    HJERRW(264, OUTCNT) = If(odrr("tb1_J0049") + 0 = w2509, "○", "×")    '整合性チェック
                    ' EJ71320 to EJ71324 only require the figure to be zero or more. The reference
                    ' entry always shows 0, and a negative figure is marked △ rather than ×.
                    HJERRW(25, OUTCNT) = "EJ71320"
                    HJERRW(105, OUTCNT) = Val(odrr("tb1_J0013") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")       '基金充当率"
                    HJERRW(265, OUTCNT) = If(odrr("tb1_J0013") + 0 >= 0, "○", "△")    '整合性チェック
                    HJERRW(26, OUTCNT) = "EJ71321"
                    HJERRW(106, OUTCNT) = Val(odrr("tb1_J0023") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")       '基金充当率"
                    HJERRW(266, OUTCNT) = If(odrr("tb1_J0023") + 0 >= 0, "○", "△")    '整合性チェック
                    HJERRW(27, OUTCNT) = "EJ71322"
                    HJERRW(107, OUTCNT) = Val(odrr("tb1_J0033") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")       '基金充当率"
                    HJERRW(267, OUTCNT) = If(odrr("tb1_J0033") + 0 >= 0, "○", "△")    '整合性チェック
                    HJERRW(28, OUTCNT) = "EJ71323"
                    HJERRW(108, OUTCNT) = Val(odrr("tb1_J0043") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")       '基金充当率"
                    HJERRW(268, OUTCNT) = If(odrr("tb1_J0043") + 0 >= 0, "○", "△")    '整合性チェック
                    HJERRW(29, OUTCNT) = "EJ71324"
                    HJERRW(109, OUTCNT) = Val(odrr("tb1_J0053") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")       '基金充当率"
                    HJERRW(269, OUTCNT) = If(odrr("tb1_J0053") + 0 >= 0, "○", "△")    '整合性チェック
                    ' EJ71325 to EJ71329 require the first figure of a group to be at least its
                    ' J00x7 counterpart. Equal figures pass, while J0011 = 500 with J0017 = 600 is
                    ' marked △.
                    HJERRW(30, OUTCNT) = "EJ71325"
                    HJERRW(110, OUTCNT) = Val(odrr("tb1_J0011") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(190, OUTCNT) = Val(odrr("tb1_J0017") + 0).ToString("#,0")       '基金充当率"
                    HJERRW(270, OUTCNT) = If(odrr("tb1_J0011") + 0 >= odrr("tb1_J0017") + 0, "○", "△")    '整合性チェック
                    HJERRW(31, OUTCNT) = "EJ71326"
                    HJERRW(111, OUTCNT) = Val(odrr("tb1_J0021") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(191, OUTCNT) = Val(odrr("tb1_J0027") + 0).ToString("#,0")       '基金充当率"
                    HJERRW(271, OUTCNT) = If(odrr("tb1_J0021") + 0 >= odrr("tb1_J0027") + 0, "○", "△")    '整合性チェック
                    HJERRW(32, OUTCNT) = "EJ71327"
                    HJERRW(112, OUTCNT) = Val(odrr("tb1_J0031") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(192, OUTCNT) = Val(odrr("tb1_J0037") + 0).ToString("#,0")       '基金充当率"
                    HJERRW(272, OUTCNT) = If(odrr("tb1_J0031") + 0 >= odrr("tb1_J0037") + 0, "○", "△")    '整合性チェック
                    HJERRW(33, OUTCNT) = "EJ71328"
                    HJERRW(113, OUTCNT) = Val(odrr("tb1_J0041") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(193, OUTCNT) = Val(odrr("tb1_J0047") + 0).ToString("#,0")       '基金充当率"
                    HJERRW(273, OUTCNT) = If(odrr("tb1_J0041") + 0 >= odrr("tb1_J0047") + 0, "○", "△")    '整合性チェック
                    HJERRW(34, OUTCNT) = "EJ71329"
                    HJERRW(114, OUTCNT) = Val(odrr("tb1_J0051") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(194, OUTCNT) = Val(odrr("tb1_J0057") + 0).ToString("#,0")       '基金充当率"
                    HJERRW(274, OUTCNT) = If(odrr("tb1_J0051") + 0 >= odrr("tb1_J0057") + 0, "○", "△")    '整合性チェック
                    ' EJ71330 to EJ71343 return to equality against the tb2 fund values, using
                    ' w3501 through w4509 in order.
                    HJERRW(35, OUTCNT) = "EJ71330"
                    HJERRW(115, OUTCNT) = Val(odrr("tb1_J0081") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(195, OUTCNT) = Val(w3501).ToString("#,0")       '基金充当率"
                    HJERRW(275, OUTCNT) = If(odrr("tb1_J0081") + 0 = w3501, "○", "×")    '整合性チェック
                    HJERRW(36, OUTCNT) = "EJ71331"
                    HJERRW(116, OUTCNT) = Val(odrr("tb1_J0082") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(196, OUTCNT) = Val(w3502).ToString("#,0")       '基金充当率"
                    HJERRW(276, OUTCNT) = If(odrr("tb1_J0082") + 0 = w3502, "○", "×")    '整合性チェック
                    HJERRW(37, OUTCNT) = "EJ71332"
                    HJERRW(117, OUTCNT) = Val(odrr("tb1_J0083") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(197, OUTCNT) = Val(w3503).ToString("#,0")       '基金充当率"
                    HJERRW(277, OUTCNT) = If(odrr("tb1_J0083") + 0 = w3503, "○", "×")    '整合性チェック
                    HJERRW(38, OUTCNT) = "EJ71333"
                    HJERRW(118, OUTCNT) = Val(odrr("tb1_J0085") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(198, OUTCNT) = Val(w3504).ToString("#,0")       '基金充当率"
                    HJERRW(278, OUTCNT) = If(odrr("tb1_J0085") + 0 = w3504, "○", "×")    '整合性チェック
                    HJERRW(39, OUTCNT) = "EJ71334"
                    HJERRW(119, OUTCNT) = Val(odrr("tb1_J0086") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(199, OUTCNT) = Val(w3505).ToString("#,0")       '基金充当率"
                    HJERRW(279, OUTCNT) = If(odrr("tb1_J0086") + 0 = w3505, "○", "×")    '整合性チェック
                    HJERRW(40, OUTCNT) = "EJ71335"
                    HJERRW(120, OUTCNT) = Val(odrr("tb1_J0088") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(200, OUTCNT) = Val(w3508).ToString("#,0")       '基金充当率"
                    HJERRW(280, OUTCNT) = If(odrr("tb1_J0088") + 0 = w3508, "○", "×")    '整合性チェック
                    HJERRW(41, OUTCNT) = "EJ71336"
                    HJERRW(121, OUTCNT) = Val(odrr("tb1_J0089") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(201, OUTCNT) = Val(w3509).ToString("#,0")       '基金充当率"
                    HJERRW(281, OUTCNT) = If(odrr("tb1_J0089") + 0 = w3509, "○", "×")    '整合性チェック
                    HJERRW(42, OUTCNT) = "EJ71337"
                    HJERRW(122, OUTCNT) = Val(odrr("tb1_J0101") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(202, OUTCNT) = Val(w4501).ToString("#,0")       '基金充当率"
                    HJERRW(282, OUTCNT) = If(odrr("tb1_J0101") + 0 = w4501, "○", "×")    '整合性チェック
                    HJERRW(43, OUTCNT) = "EJ71338"
                    HJERRW(123, OUTCNT) = Val(odrr("tb1_J0102") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(203, OUTCNT) = Val(w4502).ToString("#,0")       '基金充当率"
                    HJERRW(283, OUTCNT) = If(odrr("tb1_J0102") + 0 = w4502, "○", "×")    '整合性チェック
                    HJERRW(44, OUTCNT) = "EJ71339"
                    HJERRW(124, OUTCNT) = Val(odrr("tb1_J0103") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(204, OUTCNT) = Val(w4503).ToString("#,0")       '基金充当率"
                    HJERRW(284, OUTCNT) = If(odrr("tb1_J0103") + 0 = w4503, "○", "×")    '整合性チェック
                    HJERRW(45, OUTCNT) = "EJ71340"
                    HJERRW(125, OUTCNT) = Val(odrr("tb1_J0105") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(205, OUTCNT) = Val(w4504).ToString("#,0")       '基金充当率"
                    HJERRW(285, OUTCNT) = If(odrr("tb1_J0105") + 0 = w4504, "○", "×")    '整合性チェック
                    HJERRW(46, OUTCNT) = "EJ71341"
                    HJERRW(126, OUTCNT) = Val(odrr("tb1_J0106") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(206, OUTCNT) = Val(w4505).ToString("#,0")       '基金充当率"
                    HJERRW(286, OUTCNT) = If(odrr("tb1_J0106") + 0 = w4505, "○", "×")    '整合性チェック
                    HJERRW(47, OUTCNT) = "EJ71342"
                    HJERRW(127, OUTCNT) = Val(odrr("tb1_J0108") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(207, OUTCNT) = Val(w4508).ToString("#,0")       '基金充当率"
                    HJERRW(287, OUTCNT) = If(odrr("tb1_J0108") + 0 = w4508, "○", "×")    '整合性チェック
                    HJERRW(48, OUTCNT) = "EJ71343"
                    HJERRW(128, OUTCNT) = Val(odrr("tb1_J0109") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(208, OUTCNT) = Val(w4509).ToString("#,0")       '基金充当率"
                    HJERRW(288, OUTCNT) = If(odrr("tb1_J0109") + 0 = w4509, "○", "×")    '整合性チェック
                    ' EJ71344 to EJ71348 set an error code only when both figures are nonzero;
                    ' otherwise the code entry is empty. The mark is computed either way and needs
                    ' the first figure to be strictly larger. For example, J0071 = 0 and J0072 = 0
                    ' leaves an empty code with a △ mark.
                    HJERRW(49, OUTCNT) = If(odrr("tb1_J0071") + 0 <> 0 And odrr("tb1_J0072") + 0 <> 0, "EJ71344", "")
                    HJERRW(129, OUTCNT) = Val(odrr("tb1_J0071") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(209, OUTCNT) = Val(odrr("tb1_J0072") + 0).ToString("#,0")       '無資格医療扶助給付費"
                    HJERRW(289, OUTCNT) = If(odrr("tb1_J0071") + 0 > odrr("tb1_J0072") + 0, "○", "△")    '整合性チェック
                    HJERRW(50, OUTCNT) = If(odrr("tb1_J0081") + 0 <> 0 And odrr("tb1_J0082") + 0 <> 0, "EJ71345", "")
                    HJERRW(130, OUTCNT) = Val(odrr("tb1_J0081") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(210, OUTCNT) = Val(odrr("tb1_J0082") + 0).ToString("#,0")       '無資格支援給付費"
                    HJERRW(290, OUTCNT) = If(odrr("tb1_J0081") + 0 > odrr("tb1_J0082") + 0, "○", "△")    '整合性チェック
                    HJERRW(51, OUTCNT) = If(odrr("tb1_J0091") + 0 <> 0 And odrr("tb1_J0092") + 0 <> 0, "EJ71346", "")
                    HJERRW(131, OUTCNT) = Val(odrr("tb1_J0091") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(211, OUTCNT) = Val(odrr("tb1_J0092") + 0).ToString("#,0")       '中国残留邦人等支援交付額"
                    HJERRW(291, OUTCNT) = If(odrr("tb1_J0091") + 0 > odrr("tb1_J0092") + 0, "○", "△")    '整合性チェック
                    HJERRW(52, OUTCNT) = If(odrr("tb1_J0101") + 0 <> 0 And odrr("tb1_J0102") + 0 <> 0, "EJ71347", "")
                    HJERRW(132, OUTCNT) = Val(odrr("tb1_J0101") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(212, OUTCNT) = Val(odrr("tb1_J0102") + 0).ToString("#,0")       '原爆被爆者交付額"
                    HJERRW(292, OUTCNT) = If(odrr("tb1_J0101") + 0 > odrr("tb1_J0102") + 0, "○", "△")    '整合性チェック
                    HJERRW(53, OUTCNT) = If(odrr("tb1_J0111") + 0 <> 0 And odrr("tb1_J0112") + 0 <> 0, "EJ71348", "")
                    HJERRW(133, OUTCNT) = Val(odrr("tb1_J0111") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(213, OUTCNT) = Val(odrr("tb1_J0112") + 0).ToString("#,0")       '特定感染症交付額"
                    HJERRW(293, OUTCNT) = If(odrr("tb1_J0111") + 0 > odrr("tb1_J0112") + 0, "○", "△")    '整合性チェック
                    ' EJ71349 and EJ71350 compare a total with the sum of four figures. The sum is
                    ' calculated once for display and again for the test, so 10 + 20 + 30 + 40
                    ' passes only against a total of exactly 100.
                    HJERRW(54, OUTCNT) = "EJ71349"
                    HJERRW(134, OUTCNT) = Val(odrr("tb1_J0191") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(214, OUTCNT) = Val(odrr("tb1_J0061") + odrr("tb1_J0121") + odrr("tb1_J0151") + odrr("tb1_J0181") + 0).ToString("#,0")       '「準備金・給付費」と「一時入院時・手当金等」の合計"
                    HJERRW(294, OUTCNT) = If(odrr("tb1_J0191") + 0 = odrr("tb1_J0061") + odrr("tb1_J0121") + odrr("tb1_J0151") + odrr("tb1_J0181") + 0, "○", "×")    '整合性チェック
                    HJERRW(55, OUTCNT) = "EJ71350"
                    HJERRW(135, OUTCNT) = Val(odrr("tb1_J0192") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(215, OUTCNT) = Val(odrr("tb1_J0062") + odrr("tb1_J0122") + odrr("tb1_J0152") + odrr("tb1_J0182") + 0).ToString("#,0")       '「準備金・給付費」と「一時入院時・手当金等」の合計"
                    HJERRW(295, OUTCNT) = If(odrr("tb1_J0192") + 0 = odrr("tb1_J0062") + odrr("tb1_J0122") + odrr("tb1_J0152") + odrr("tb1_J0182") + 0, "○", "×")    '整合性チェック
                    ' EJ71351 to EJ71354 repeat the zero-or-more rule for J0133, J0143, J0163 and
                    ' J0173.
                    HJERRW(56, OUTCNT) = "EJ71351"
                    HJERRW(136, OUTCNT) = Val(odrr("tb1_J0133") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")       '基金充当率"
                    HJERRW(296, OUTCNT) = If(odrr("tb1_J0133") + 0 >= 0, "○", "△")    '整合性チェック
                    HJERRW(57, OUTCNT) = "EJ71352"
                    HJERRW(137, OUTCNT) = Val(odrr("tb1_J0143") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")       '基金充当率"
                    HJERRW(297, OUTCNT) = If(odrr("tb1_J0143") + 0 >= 0, "○", "△")    '整合性チェック
                    HJERRW(58, OUTCNT) = "EJ71353"
                    HJERRW(138, OUTCNT) = Val(odrr("tb1_J0163") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")       '基金充当率"
                    HJERRW(298, OUTCNT) = If(odrr("tb1_J0163") + 0 >= 0, "○", "△")    '整合性チェック
                    HJERRW(59, OUTCNT) = "EJ71354"
                    HJERRW(139, OUTCNT) = Val(odrr("tb1_J0173") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")       '基金充当率"
                    HJERRW(299, OUTCNT) = If(odrr("tb1_J0173") + 0 >= 0, "○", "△")    '整合性チェック
                    ' EJ71355 to EJ71358 repeat the at-least rule: J0131 against J0137, J0141
                    ' against J0147, J0161 against J0167 and J0171 against J0177.
                    HJERRW(60, OUTCNT) = "EJ71355"
                    HJERRW(140, OUTCNT) = Val(odrr("tb1_J0131") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(220, OUTCNT) = Val(odrr("tb1_J0137") + 0).ToString("#,0")       '基金充当率"
                    HJERRW(300, OUTCNT) = If(odrr("tb1_J0131") + 0 >= odrr("tb1_J0137") + 0, "○", "△")    '整合性チェック
                    HJERRW(61, OUTCNT) = "EJ71356"
                    HJERRW(141, OUTCNT) = Val(odrr("tb1_J0141") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(221, OUTCNT) = Val(odrr("tb1_J0147") + 0).ToString("#,0")       '基金充当率"
                    HJERRW(301, OUTCNT) = If(odrr("tb1_J0141") + 0 >= odrr("tb1_J0147") + 0, "○", "△")    '整合性チェック
                    HJERRW(62, OUTCNT) = "EJ71357"
                    HJERRW(142, OUTCNT) = Val(odrr("tb1_J0161") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(222, OUTCNT) = Val(odrr("tb1_J0167") + 0).ToString("#,0")       '基金充当率"
                    HJERRW(302, OUTCNT) = If(odrr("tb1_J0161") + 0 >= odrr("tb1_J0167") + 0, "○", "△")    '整合性チェック
                    HJERRW(63, OUTCNT) = "EJ71358"
                    HJERRW(143, OUTCNT) = Val(odrr("tb1_J0171") + 0).ToString("#,0")       'エラー項目"
                    HJERRW(223, OUTCNT) = Val(odrr("tb1_J0177") + 0).ToString("#,0")       '基金充当率"
                    HJERRW(303, OUTCNT) = If(odrr("tb1_J0171") + 0 >= odrr("tb1_J0177") + 0, "○", "△")    '整合性チェック
                    ' The range checks use the ratios computed above. The code entry is set only
                    ' when the group's first figure is nonzero. When that figure is zero the ratio
                    ' is 0 and the mark is still △, but no code is reported.
                    HJERRW(72, OUTCNT) = If(odrr("tb1_J0011") <> 0, "EJ71367", "")    '施設事務所・出産扶助費である場合
                    HJERRW(152, OUTCNT) = Val(w出産扶助費率 + 0).ToString("#,0.00")       '基準額
                    ' The label reads 0.60 ～ 0.79 while the test is ratio >= 0.6 and < 0.8. These
                    ' agree because the ratio is already rounded to two decimals: 1,598 / 2,000 =
                    ' 0.799 rounds to 0.80 and is marked △, while 0.79 passes.
                    HJERRW(232, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(312, OUTCNT) = If((w出産扶助費率 + 0 >= 0.6 And w出産扶助費率 + 0 < 0.8), "○", "△")    '整合性チェック
                    HJERRW(73, OUTCNT) = If(odrr("tb1_J0021") <> 0, "EJ71368", "")    '施設事務所・葬祭扶助費である場合
                    HJERRW(153, OUTCNT) = Val(w葬祭扶助費率 + 0).ToString("#,0.00")       '基準額
                    HJERRW(233, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(313, OUTCNT) = If(w葬祭扶助費率 + 0 >= 0.6 And w葬祭扶助費率 + 0 < 0.8, "○", "△")    '整合性チェック
                    HJERRW(74, OUTCNT) = If(odrr("tb1_J0031") <> 0, "EJ71369", "")    '施設事務所・医療扶助費である場合
                    HJERRW(154, OUTCNT) = Val(w医療扶助被保護者費率 + 0).ToString("#,0.00")       '基準額
                    HJERRW(234, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(314, OUTCNT) = If(w医療扶助被保護者費率 + 0 >= 0.6 And w医療扶助被保護者費率 + 0 < 0.8, "○", "△")    '整合性チェック
                    HJERRW(75, OUTCNT) = If(odrr("tb1_J0041") <> 0, "EJ71370", "")    '施設事務所・施設事務費である場合
                    HJERRW(155, OUTCNT) = Val(w施設事務費国保費率 + 0).ToString("#,0.00")       '基準額
                    HJERRW(235, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(315, OUTCNT) = If(w施設事務費国保費率 + 0 >= 0.6 And w施設事務費国保費率 + 0 < 0.8, "○", "△")    '整合性チェック
                    HJERRW(76, OUTCNT) = If(odrr("tb1_J0051") <> 0, "EJ71371", "")    '施設事務所・住宅の補修その他住宅の維持のための費用である場合
                    HJERRW(156, OUTCNT) = Val(w住宅の補修その他住宅の維持のための費用費率 + 0).ToString("#,0.00")       '基準額
                    HJERRW(236, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(316, OUTCNT) = If(w住宅の補修その他住宅の維持のための費用費率 + 0 >= 0.6 And w住宅の補修その他住宅の維持のための費用費率 + 0 < 0.8, "○", "△")    '整合性チェック
                    ' Entries 77 to 81 and their three counterparts are blanked, so no range check
                    ' sits between EJ71371 and EJ71377.
                    HJERRW(77, OUTCNT) = ""
                    HJERRW(157, OUTCNT) = ""
                    HJERRW(237, OUTCNT) = ""
                    HJERRW(317, OUTCNT) = ""
                    HJERRW(78, OUTCNT) = ""
                    HJERRW(158, OUTCNT) = ""
                    HJERRW(238, OUTCNT) = ""
                    HJERRW(318, OUTCNT) = ""
                    HJERRW(79, OUTCNT) = ""
                    HJERRW(159, OUTCNT) = ""
                    HJERRW(239, OUTCNT) = ""
                    HJERRW(319, OUTCNT) = ""
                    HJERRW(80, OUTCNT) = ""
                    HJERRW(160, OUTCNT) = ""
                    HJERRW(240, OUTCNT) = ""
                    HJERRW(320, OUTCNT) = ""
                    HJERRW(81, OUTCNT) = ""
                    HJERRW(161, OUTCNT) = ""
                    HJERRW(241, OUTCNT) = ""
                    HJERRW(321, OUTCNT) = ""
                    ' For the last range checks, note that entries 64 to 71, and 144 to 151, 224
                    ' to 231 and 304 to 311, are not assigned anywhere in this method; each new
                    ' column keeps whatever the resize left there.
                    HJERRW(82, OUTCNT) = If(odrr("tb1_J0131") <> 0, "EJ71377", "")    '施設事務所・中国残留邦人等支援事業給付費である場合
                    HJERRW(162, OUTCNT) = Val(w中国残留邦人等支援事業給付費費率 + 0).ToString("#,0.00")       '基準額
                    HJERRW(242, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(322, OUTCNT) = If(w中国残留邦人等支援事業給付費費率 + 0 >= 0.6 And w中国残留邦人等支援事業給付費費率 + 0 < 0.8, "○", "△")    '整合性チェック
                    HJERRW(83, OUTCNT) = If(odrr("tb1_J0141") <> 0, "EJ71378", "")    '施設事務所・原爆被爆者一般疾病医療費給付費である場合
                    HJERRW(163, OUTCNT) = Val(w原爆被爆者一般疾病医療費給付費費率 + 0).ToString("#,0.00")       '基準額
                    HJERRW(243, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(323, OUTCNT) = If(w原爆被爆者一般疾病医療費給付費費率 + 0 >= 0.6 And w原爆被爆者一般疾病医療費給付費費率 + 0 < 0.8, "○", "△")    '整合性チェック
                    HJERRW(84, OUTCNT) = If(odrr("tb1_J0161") <> 0, "EJ71379", "")    '施設事務所・児童手当である場合
                    HJERRW(164, OUTCNT) = Val(w児童手当費率 + 0).ToString("#,0.00")       '基準額
                    HJERRW(244, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(324, OUTCNT) = If(w児童手当費率 + 0 >= 0.6 And w児童手当費率 + 0 < 0.8, "○", "△")    '整合性チェック
                    HJERRW(85, OUTCNT) = If(odrr("tb1_J0171") <> 0, "EJ71380", "")    '施設事務所・特例給付費である場合
                    HJERRW(165, OUTCNT) = Val(w特例給付費率 + 0).ToString("#,0.00")       '基準額
                    HJERRW(245, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(325, OUTCNT) = If(w特例給付費率 + 0 >= 0.6 And w特例給付費率 + 0 < 0.8, "○", "△")    '整合性チェック

                Loop
            End If
            ' Disposed and cleared on the normal path so the Finally block does not dispose the
            ' reader a second time.
            odrr.Dispose()
            odrr = Nothing

        Catch ex As Exception
            ' Any failure is wrapped with the method name in front of its message, and the
            ' original is kept as the inner exception. Columns already appended to HJERRW and the
            ' advanced OUTCNT are not rolled back.
            Throw New Exception("J07013CHK " & ex.Message, ex)
        Finally
            ' Still set only when the Try body failed after the reader was opened.
            If Not odrr Is Nothing Then
                odrr.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so a normal return is always True.
        J07013CHK = True
    End Function

End Class
