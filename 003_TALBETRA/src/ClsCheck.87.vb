' Cross-checks one set of summary-table rows against three related tables and appends one result
' record per row to the shared two-dimensional HJERRW array. J08032CHK builds a single SELECT that
' left-joins JISY08F212, JISKT223 and JISY0913 onto JISY08B by NENDO, TCD and HCD. It reads each
' row, copies the joined values into the Chk string array and then into Decimal locals, and writes
' error codes, both compared values and a mark into fixed row indices of the next HJERRW column.
' OUTCNT and HJERRW live outside this method, so records pile up across calls rather than being
' reset here. Marks are ○ for a pass, × for a failed equality and △ for a failed inequality or
' range test.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' Runs the checks for the year, TCD and HCD held in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
    ''' g選択 picks the scope: 0 means the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every HCD whose
    ''' 保険者マスタ row has SEL = 1. The result is set to False first and to True only after the Try
    ''' block completes, and every exception is rethrown, so a caller sees either True or an
    ''' exception.
    ''' </summary>
    Function J08032CHK(ByVal g選択 As Integer) As Boolean

        '============================================================================
        'チェック処理
        '様式第８－３（その２）（受給関係）　所得内訳総括表 
        'Ver.1.0     2009.07.09
        '----------------------------------------------------------------------------
        '機能：所得者総括表データよりエラーチェックを行う
        '　　（県のプログラムとロジックを合わせるためワークテーブル方式)
        '
        '戻り値：True-正常終了、False-異常終了
        '
        '備考：
        '   ※提供データと突合する際のキー項目
        '     ・年度、都道府県コード、市町村番号
        '============================================================================
        Dim RecJISKT As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim NENDO As Date

        ' Holds the joined tb2, tb3 and tb4 values for the current row as strings, indices 0
        ' through 35. Indices 0 to 30 take the tb2 columns, 31, 34 and 35 take the derived tb3
        ' expressions, 32 takes the raw tb3_J0729 and 33 takes the tb4 nine-column sum.
        Dim Chk(35) As String

        ' Written unchanged into HJERRW row 4 of every record this method adds, beside the form
        ' label in row 5.
        Const ERRXLS As Integer = 661                           '<<< エラーリスト №

        Dim SYTERR As String = "様式第８－３（その２）"         '<<< 様式（エラーＸＬＳで表示）

        ' Each ERRCD/ERRC constant goes into one fixed code row of the record, from row 6 onwards.
        ' The number in the name is not the row: ERRC44 lands in row 49 and ERRC61 in row 69, for
        ' example, so check the assignments below before reusing a code.
        Dim ERRCD1 As String = "EJ83201"                        '<<< エラーコード
        Dim ERRCD2 As String = "EJ83202"                        '<<< エラーコード
        Dim ERRCD3 As String = "EJ83203"                        '<<< エラーコード
        Dim ERRCD4 As String = "EJ83204"                        '<<< エラーコード
        Dim ERRCD5 As String = "EJ83205"                        '<<< エラーコード
        Dim ERRCD6 As String = "EJ83206"                        '<<< エラーコード
        Dim ERRCD7 As String = "EJ83207"                        '<<< エラーコード
        Dim ERRCD8 As String = "EJ83208"                        '<<< エラーコード
        Dim ERRCD9 As String = "EJ83209"                        '<<< エラーコード
        Dim ERRC10 As String = "EJ83210"                        '<<< エラーコード
        Dim ERRC11 As String = "EJ83211"                        '<<< エラーコード
        Dim ERRC12 As String = "EJ83212"                        '<<< エラーコード
        Dim ERRC13 As String = "EJ83213"                        '<<< エラーコード
        Dim ERRC14 As String = "EJ83214"                        '<<< エラーコード
        Dim ERRC15 As String = "EJ83215"                        '<<< エラーコード
        Dim ERRC16 As String = "EJ83216"                        '<<< エラーコード
        Dim ERRC17 As String = "EJ83217"                        '<<< エラーコード
        Dim ERRC18 As String = "EJ83218"                        '<<< エラーコード
        Dim ERRC19 As String = "EJ83219"                        '<<< エラーコード
        Dim ERRC20 As String = "EJ83220"                        '<<< エラーコード
        Dim ERRC21 As String = "EJ83221"                        '<<< エラーコード
        Dim ERRC22 As String = "EJ83222"                        '<<< エラーコード
        Dim ERRC23 As String = "EJ83223"                        '<<< エラーコード
        Dim ERRC24 As String = "EJ83224"                        '<<< エラーコード
        Dim ERRC25 As String = "EJ83225"                        '<<< エラーコード
        Dim ERRC26 As String = "EJ83226"                        '<<< エラーコード
        Dim ERRC27 As String = "EJ83227"                        '<<< エラーコード
        Dim ERRC28 As String = "EJ83228"                        '<<< エラーコード
        Dim ERRC29 As String = "EJ83229"                        '<<< エラーコード
        Dim ERRC30 As String = "EJ83230"                        '<<< エラーコード
        Dim ERRC31 As String = "EJ83231"                        '<<< エラーコード
        Dim ERRC32 As String = "EJ83232"                        '<<< エラーコード
        Dim ERRC33 As String = "EJ83233"                        '<<< エラーコード
        Dim ERRC34 As String = "EJ83234"                        '<<< エラーコード
        Dim ERRC35 As String = "EJ83235"                        '<<< エラーコード
        Dim ERRC36 As String = "EJ83236"                        '<<< エラーコード
        Dim ERRC37 As String = "EJ83237"                        '<<< エラーコード
        Dim ERRC38 As String = "EJ83238"                        '<<< エラーコード
        Dim ERRC39 As String = "EJ83239"                        '<<< エラーコード
        Dim ERRC40 As String = "EJ83240"                        '<<< エラーコード
        Dim ERRC41 As String = "EJ83241"                        '<<< エラーコード
        Dim ERRC42 As String = "EJ83242"                        '<<< エラーコード
        Dim ERRC43 As String = "EJ83243"                        '<<< エラーコード
        Dim ERRC44 As String = "EJ83244"                        '<<< エラーコード
        Dim ERRC45 As String = "EJ83245"                        '<<< エラーコード
        Dim ERRC46 As String = "EJ83246"                        '<<< エラーコード
        Dim ERRC47 As String = "EJ83247"                        '<<< エラーコード
        Dim ERRC48 As String = "EJ83248"                        '<<< エラーコード
        Dim ERRC49 As String = "EJ83249"                        '<<< エラーコード
        Dim ERRC50 As String = "EJ83250"                        '<<< エラーコード
        Dim ERRC51 As String = "EJ83251"                        '<<< エラーコード
        Dim ERRC52 As String = "EJ83252"                        '<<< エラーコード
        Dim ERRC53 As String = "EJ83253"                        '<<< エラーコード
        Dim ERRC54 As String = "EJ83254"                        '<<< エラーコード
        Dim ERRC55 As String = "EJ83255"                        '<<< エラーコード
        Dim ERRC56 As String = "EJ83256"                        '<<< エラーコード
        Dim ERRC57 As String = "EJ83257"                        '<<< エラーコード
        Dim ERRC58 As String = "EJ83258"                        '<<< エラーコード
        Dim ERRC59 As String = "EJ83259"                        '<<< エラーコード
        Dim ERRC60 As String = "EJ83260"                        '<<< エラーコード
        Dim ERRC61 As String = "EJ83261"                        '<<< エラーコード
        Dim ERRC62 As String = "EJ83262"                        '<<< エラーコード
        Dim ERRC63 As String = "EJ83263"                        '<<< エラーコード
        Dim ERRC64 As String = "EJ83264"                        '<<< エラーコード
        Dim ERRC65 As String = "EJ83265"                        '<<< エラーコード
        Dim ERRC66 As String = "EJ83266"                        '<<< エラーコード
        Dim ERRC67 As String = "EJ83267"                        '<<< エラーコード
        Dim ERRC68 As String = "EJ83268"                        '<<< エラーコード
        Dim ERRC69 As String = "EJ83269"                        '<<< エラーコード
        Dim ERRC70 As String = "EJ83270"                        '<<< エラーコード
        Dim ERRC71 As String = "EJ83271"                        '<<< エラーコード



        '    ''****************************************************************************************
        '    '* 帳票データ作成用SELECT文                                                             *
        '    ''****************************************************************************************
        '                                       [JISYT223]             [JISKT313]
        '                                  国保財政状況報告書（Ｔ２－３） 国保保険税調書（Ｔ１３）
        '                                                                              [JISY0913]
        '                                                                           国民健康保険事業年報
        '                                                        JISY08B      Ｆ２１２8-3-1総括表集計用（その２）  Ｋ１７３様式第８－３-3（その２）6
        '                                                       様式第８－３（その２）
        '   年度,月,都道府県コード,市町村番号,J0001,J0011,J0012,J0013,J0017,J0021,J0022,J0023,J0025,J0026,
        '   J0027,J0028,J0029,J0031,J0032,J0033,J0037,J0041,J0042,J0043,J0045,J0046,J0047,J0048,J0049,J0051,
        '   J0052,J0053,J0057,J0061,J0062,J0071,J0072,J0081,J0082,J0083,J0085,J0086,J0088,J0089,J0091,J0092,
        '   J0101,J0102,J0103,J0105,J0106,J0108,J0109,J0111,J0112,J0121,J0122,J0131,J0132,J0133,J0137,J0141,
        '   J0142,J0143,J0147,J0151,J0152,J0161,J0162,J0163,J0167,J0171,J0172,J0173,J0177,J0181,J0182,J0191,
        strSQL = "SELECT "
        ' The tb1_ prefix on every alias keeps JISY08B columns apart from same-named columns in
        ' the joined tables. For example, tb1.J0151 and tb2.J0151 are both selected and are read
        ' back through these distinct aliases.
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TUKI As tb1_TUKI"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        ' Every tb1 column is read later by alias through a late-bound Item lookup. A column added
        ' here is only checked once an HJERRW block reads it, and removing one that is still read
        ' makes the Item call throw at run time.
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0021 As tb1_J0021"
        strSQL &= ", tb1.J0022 As tb1_J0022"
        strSQL &= ", tb1.J0023 As tb1_J0023"
        strSQL &= ", tb1.J0025 As tb1_J0025"
        strSQL &= ", tb1.J0026 As tb1_J0026"
        strSQL &= ", tb1.J0027 As tb1_J0027"
        strSQL &= ", tb1.J0028 As tb1_J0028"
        strSQL &= ", tb1.J0029 As tb1_J0029"
        strSQL &= ", tb1.J0031 As tb1_J0031"
        strSQL &= ", tb1.J0032 As tb1_J0032"
        strSQL &= ", tb1.J0033 As tb1_J0033"
        strSQL &= ", tb1.J0037 As tb1_J0037"
        strSQL &= ", tb1.J0041 As tb1_J0041"
        strSQL &= ", tb1.J0042 As tb1_J0042"
        strSQL &= ", tb1.J0043 As tb1_J0043"
        strSQL &= ", tb1.J0045 As tb1_J0045"
        strSQL &= ", tb1.J0046 As tb1_J0046"
        strSQL &= ", tb1.J0047 As tb1_J0047"
        strSQL &= ", tb1.J0048 As tb1_J0048"
        strSQL &= ", tb1.J0049 As tb1_J0049"
        strSQL &= ", tb1.J0051 As tb1_J0051"
        strSQL &= ", tb1.J0052 As tb1_J0052"
        strSQL &= ", tb1.J0053 As tb1_J0053"
        strSQL &= ", tb1.J0057 As tb1_J0057"
        strSQL &= ", tb1.J0061 As tb1_J0061"
        strSQL &= ", tb1.J0062 As tb1_J0062"
        strSQL &= ", tb1.J0071 As tb1_J0071"
        strSQL &= ", tb1.J0072 As tb1_J0072"
        strSQL &= ", tb1.J0081 As tb1_J0081"
        strSQL &= ", tb1.J0082 As tb1_J0082"
        strSQL &= ", tb1.J0083 As tb1_J0083"
        strSQL &= ", tb1.J0085 As tb1_J0085"
        strSQL &= ", tb1.J0086 As tb1_J0086"
        strSQL &= ", tb1.J0088 As tb1_J0088"
        strSQL &= ", tb1.J0089 As tb1_J0089"
        strSQL &= ", tb1.J0091 As tb1_J0091"
        strSQL &= ", tb1.J0092 As tb1_J0092"
        strSQL &= ", tb1.J0101 As tb1_J0101"
        strSQL &= ", tb1.J0102 As tb1_J0102"
        strSQL &= ", tb1.J0103 As tb1_J0103"
        strSQL &= ", tb1.J0105 As tb1_J0105"
        strSQL &= ", tb1.J0106 As tb1_J0106"
        strSQL &= ", tb1.J0108 As tb1_J0108"
        strSQL &= ", tb1.J0109 As tb1_J0109"
        strSQL &= ", tb1.J0111 As tb1_J0111"
        strSQL &= ", tb1.J0112 As tb1_J0112"
        strSQL &= ", tb1.J0121 As tb1_J0121"
        strSQL &= ", tb1.J0122 As tb1_J0122"
        strSQL &= ", tb1.J0131 As tb1_J0131"
        strSQL &= ", tb1.J0132 As tb1_J0132"
        strSQL &= ", tb1.J0133 As tb1_J0133"
        strSQL &= ", tb1.J0137 As tb1_J0137"
        strSQL &= ", tb1.J0141 As tb1_J0141"
        strSQL &= ", tb1.J0142 As tb1_J0142"
        strSQL &= ", tb1.J0143 As tb1_J0143"
        strSQL &= ", tb1.J0147 As tb1_J0147"
        strSQL &= ", tb1.J0151 As tb1_J0151"
        strSQL &= ", tb1.J0152 As tb1_J0152"
        strSQL &= ", tb1.J0161 As tb1_J0161"
        strSQL &= ", tb1.J0162 As tb1_J0162"
        strSQL &= ", tb1.J0163 As tb1_J0163"
        strSQL &= ", tb1.J0167 As tb1_J0167"
        strSQL &= ", tb1.J0171 As tb1_J0171"
        strSQL &= ", tb1.J0172 As tb1_J0172"
        strSQL &= ", tb1.J0173 As tb1_J0173"
        strSQL &= ", tb1.J0177 As tb1_J0177"
        strSQL &= ", tb1.J0181 As tb1_J0181"
        strSQL &= ", tb1.J0182 As tb1_J0182"
        strSQL &= ", tb1.J0191 As tb1_J0191"
        strSQL &= ", tb1.J0192 As tb1_J0192"

        ' Each tb2 alias is copied into one fixed Chk index, from tb2_J0151 into Chk(0) through
        ' tb2_J4509 into Chk(30). The reader finds columns by alias, so their order in the SELECT
        ' does not matter, but the index mapping in the copy block does.
        strSQL &= ", tb2.J0151 As tb2_J0151"
        strSQL &= ", tb2.J1501 As tb2_J1501"
        strSQL &= ", tb2.J1502 As tb2_J1502"
        strSQL &= ", tb2.J1503 As tb2_J1503"
        strSQL &= ", tb2.J1504 As tb2_J1504"
        strSQL &= ", tb2.J1505 As tb2_J1505"
        strSQL &= ", tb2.J1506 As tb2_J1506"
        strSQL &= ", tb2.J1508 As tb2_J1508"
        strSQL &= ", tb2.J1509 As tb2_J1509"
        strSQL &= ", tb2.J2501 As tb2_J2501"
        strSQL &= ", tb2.J2502 As tb2_J2502"
        strSQL &= ", tb2.J2503 As tb2_J2503"
        strSQL &= ", tb2.J2504 As tb2_J2504"
        strSQL &= ", tb2.J2505 As tb2_J2505"
        strSQL &= ", tb2.J2506 As tb2_J2506"
        strSQL &= ", tb2.J2508 As tb2_J2508"
        strSQL &= ", tb2.J2509 As tb2_J2509"
        strSQL &= ", tb2.J3501 As tb2_J3501"
        strSQL &= ", tb2.J3502 As tb2_J3502"
        strSQL &= ", tb2.J3503 As tb2_J3503"
        strSQL &= ", tb2.J3504 As tb2_J3504"
        strSQL &= ", tb2.J3505 As tb2_J3505"

        strSQL &= ", tb2.J3508 As tb2_J3508"
        strSQL &= ", tb2.J3509 As tb2_J3509"
        strSQL &= ", tb2.J4501 As tb2_J4501"
        strSQL &= ", tb2.J4502 As tb2_J4502"
        strSQL &= ", tb2.J4503 As tb2_J4503"
        strSQL &= ", tb2.J4504 As tb2_J4504"
        strSQL &= ", tb2.J4505 As tb2_J4505"
        strSQL &= ", tb2.J4508 As tb2_J4508"
        strSQL &= ", tb2.J4509 As tb2_J4509"

        ' Derived in SQL rather than in VB. If either operand is NULL, or no JISKT223 row matches,
        ' SQL returns NULL and the copy loop leaves Chk(31) at "0". For example, J1003 = 5,000 and
        ' J1013 = 1,200 give 3,800, which is later compared with the seven-column tb1 sum in
        ' HJERRW row 224.
        strSQL &= ", tb3.J1003-tb3.J1013 As tb3_J1003W"
        ' tb3_J1013W, the sum J1013 + J1023, feeds Chk(34) and the five-column sum check in HJERRW
        ' rows 69, 149, 229 and 309.
        strSQL &= ", tb3.J1013+tb3.J1023 As tb3_J1013W"
        ' tb3_J1053W, the sum J1053 + J1073, feeds Chk(35) and the two-column sum check in HJERRW
        ' rows 70, 150, 230 and 310.
        strSQL &= ", tb3.J1053+tb3.J1073 As tb3_J1053W"
        ' Read as is into Chk(32), the lower bound for the row 305 check.
        strSQL &= ", tb3.J0729 As tb3_J0729"

        ' Sums nine JISY0913 columns in SQL into one value, which becomes Chk(33) and is added to
        ' the nine matching tb1 columns in the row 305 comparison. A NULL in any of the nine makes
        ' the whole sum NULL, and the copy loop then leaves "0".
        strSQL &= ", tb4.J0017+tb4.J0027+tb4.J0037+tb4.J0047+tb4.J0057+tb4.J0137+tb4.J0147+tb4.J0167+tb4.J0177 As tb4_J0017W"

        ' JISY08B drives the query, and each row the reader returns yields one HJERRW record. The
        ' LEFT JOINs keep a tb1 row even when a joined table has no match on NENDO, TCD and HCD,
        ' returning NULL for that table's columns. A joined table holding two rows for the same
        ' key would repeat the tb1 row and add two records.
        strSQL &= " FROM JISY08B As tb1 "
        strSQL &= " LEFT JOIN JISY08F212 As tb2"
        strSQL &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        strSQL &= " LEFT JOIN JISKT223 As tb3"
        strSQL &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        strSQL &= " LEFT JOIN JISY0913 As tb4"
        strSQL &= " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"


        ' Filters by year (compared as a quoted string), TCD and scope. SQL evaluates AND before
        ' OR, so the inner test reads (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択 = 0) OR (SEL = 1 AND g選択 = 1).
        ' With g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301 the text becomes "tb1.HCD=301 AND 0=0 OR ... AND
        ' 0=1", so only HCD 301 passes. Any other g選択 value makes both branches false and returns
        ' no rows. HCD is further limited to 300 through 887 inclusive.
        strSQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
               " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 " & _
               "OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) " & _
               "AND tb1.HCD between 300 AND 887 "
        J08032CHK = False

        Try

            ' dbj.ExecuteSql2 hands back the reader, and everything below walks forward through it
            ' once, row by row.
            RecJISKT = dbj.ExecuteSql2(strSQL)

            ' With no rows nothing is appended and OUTCNT stays unchanged, yet the method still
            ' returns True.
            If RecJISKT.HasRows = True Then

                ' Read returns False after the last row, which ends the loop; each pass adds
                ' exactly one HJERRW column.
                Do Until RecJISKT.Read = False

                    NENDO = RecJISKT.Item("tb1_NENDO")

                    ' Resets every slot to "0" for each row, so a NULL or unmatched joined value
                    ' in this row cannot inherit the value copied from the previous row.
                    For i As Integer = 0 To 35
                        Chk(i) = "0"
                    Next
                    With RecJISKT
                        If RecJISKT.HasRows = True Then
                            ' IsDBNull guards each copy, so a LEFT JOIN miss or a NULL column
                            ' keeps "0". Under Option Strict Off the Object from Item is converted
                            ' to String implicitly on assignment.
                            If IsDBNull(.Item("tb2_J0151")) = False Then Chk(0) = .Item("tb2_J0151")
                            If IsDBNull(.Item("tb2_J1501")) = False Then Chk(1) = .Item("tb2_J1501")
                            If IsDBNull(.Item("tb2_J1502")) = False Then Chk(2) = .Item("tb2_J1502")
                            If IsDBNull(.Item("tb2_J1503")) = False Then Chk(3) = .Item("tb2_J1503")
                            If IsDBNull(.Item("tb2_J1504")) = False Then Chk(4) = .Item("tb2_J1504")
                            If IsDBNull(.Item("tb2_J1505")) = False Then Chk(5) = .Item("tb2_J1505")
                            If IsDBNull(.Item("tb2_J1506")) = False Then Chk(6) = .Item("tb2_J1506")
                            If IsDBNull(.Item("tb2_J1508")) = False Then Chk(7) = .Item("tb2_J1508")
                            If IsDBNull(.Item("tb2_J1509")) = False Then Chk(8) = .Item("tb2_J1509")
                            If IsDBNull(.Item("tb2_J2501")) = False Then Chk(9) = .Item("tb2_J2501")
                            If IsDBNull(.Item("tb2_J2502")) = False Then Chk(10) = .Item("tb2_J2502")
                            If IsDBNull(.Item("tb2_J2503")) = False Then Chk(11) = .Item("tb2_J2503")
                            If IsDBNull(.Item("tb2_J2504")) = False Then Chk(12) = .Item("tb2_J2504")
                            If IsDBNull(.Item("tb2_J2505")) = False Then Chk(13) = .Item("tb2_J2505")
                            If IsDBNull(.Item("tb2_J2506")) = False Then Chk(14) = .Item("tb2_J2506")
                            If IsDBNull(.Item("tb2_J2508")) = False Then Chk(15) = .Item("tb2_J2508")
                            If IsDBNull(.Item("tb2_J2509")) = False Then Chk(16) = .Item("tb2_J2509")
                            If IsDBNull(.Item("tb2_J3501")) = False Then Chk(17) = .Item("tb2_J3501")
                            If IsDBNull(.Item("tb2_J3502")) = False Then Chk(18) = .Item("tb2_J3502")
                            If IsDBNull(.Item("tb2_J3503")) = False Then Chk(19) = .Item("tb2_J3503")
                            If IsDBNull(.Item("tb2_J3504")) = False Then Chk(20) = .Item("tb2_J3504")
                            If IsDBNull(.Item("tb2_J3505")) = False Then Chk(21) = .Item("tb2_J3505")
                            If IsDBNull(.Item("tb2_J3508")) = False Then Chk(22) = .Item("tb2_J3508")
                            If IsDBNull(.Item("tb2_J3509")) = False Then Chk(23) = .Item("tb2_J3509")
                            If IsDBNull(.Item("tb2_J4501")) = False Then Chk(24) = .Item("tb2_J4501")
                            If IsDBNull(.Item("tb2_J4502")) = False Then Chk(25) = .Item("tb2_J4502")
                            If IsDBNull(.Item("tb2_J4503")) = False Then Chk(26) = .Item("tb2_J4503")
                            If IsDBNull(.Item("tb2_J4504")) = False Then Chk(27) = .Item("tb2_J4504")
                            If IsDBNull(.Item("tb2_J4505")) = False Then Chk(28) = .Item("tb2_J4505")
                            If IsDBNull(.Item("tb2_J4508")) = False Then Chk(29) = .Item("tb2_J4508")
                            If IsDBNull(.Item("tb2_J4509")) = False Then Chk(30) = .Item("tb2_J4509")
                            ' The tb3 and tb4 indices are not in alias order (31 is J1003W, 34 is
                            ' J1013W, 35 is J1053W), so match by alias when changing them.
                            If IsDBNull(.Item("tb3_J1003W")) = False Then Chk(31) = .Item("tb3_J1003W")
                            If IsDBNull(.Item("tb3_J0729")) = False Then Chk(32) = .Item("tb3_J0729")
                            If IsDBNull(.Item("tb4_J0017W")) = False Then Chk(33) = .Item("tb4_J0017W")
                            If IsDBNull(.Item("tb3_J1013W")) = False Then Chk(34) = .Item("tb3_J1013W")
                            If IsDBNull(.Item("tb3_J1053W")) = False Then Chk(35) = .Item("tb3_J1053W")
                        End If

                    End With

                    ' Ratios of pairs of tb1 columns, each rounded to two decimals and then tested
                    ' against the 0.70 to 0.89 band in HJERRW rows 71 to 79.
                    Dim Chk14A As Decimal
                    Dim Chk15 As Decimal
                    Dim Chk26 As Decimal
                    Dim Chk27 As Decimal
                    Dim Chk36 As Decimal
                    Dim Chk37 As Decimal

                    Dim Chk46 As Decimal
                    Dim Chk47 As Decimal
                    Dim Chk56 As Decimal


                    ' Item returns Object, and Option Strict Off lets <>, / and + on those values
                    ' be resolved at run time from the actual column types. The If operator
                    ' evaluates only the branch it picks, so a zero J0011 gives 0 without any
                    ' division. Otherwise, J0012 = 850 and J0011 = 1,000 give 0.85.
                    Chk14A = If(RecJISKT.Item("tb1_J0011") <> 0, Round(RecJISKT.Item("tb1_J0012") / RecJISKT.Item("tb1_J0011"), 2, 0), 0)
                    Chk15 = If(RecJISKT.Item("tb1_J0021") <> 0, Round(RecJISKT.Item("tb1_J0022") / RecJISKT.Item("tb1_J0021"), 2, 0), 0)
                    Chk26 = If(RecJISKT.Item("tb1_J0031") <> 0, Round(RecJISKT.Item("tb1_J0032") / RecJISKT.Item("tb1_J0031"), 2, 0), 0)
                    Chk27 = If(RecJISKT.Item("tb1_J0041") <> 0, Round(RecJISKT.Item("tb1_J0042") / RecJISKT.Item("tb1_J0041"), 2, 0), 0)
                    Chk36 = If(RecJISKT.Item("tb1_J0051") <> 0, Round(RecJISKT.Item("tb1_J0052") / RecJISKT.Item("tb1_J0051"), 2, 0), 0)
                    ' Chk37, Chk46, Chk47 and Chk56 follow the same pattern for J0132/J0131,
                    ' J0142/J0141, J0162/J0161 and J0172/J0171.
                    Chk37 = If(RecJISKT.Item("tb1_J0131") <> 0, Round(RecJISKT.Item("tb1_J0132") / RecJISKT.Item("tb1_J0131"), 2, 0), 0)

                    Chk46 = If(RecJISKT.Item("tb1_J0141") <> 0, Round(RecJISKT.Item("tb1_J0142") / RecJISKT.Item("tb1_J0141"), 2, 0), 0)
                    Chk47 = If(RecJISKT.Item("tb1_J0161") <> 0, Round(RecJISKT.Item("tb1_J0162") / RecJISKT.Item("tb1_J0161"), 2, 0), 0)
                    Chk56 = If(RecJISKT.Item("tb1_J0171") <> 0, Round(RecJISKT.Item("tb1_J0172") / RecJISKT.Item("tb1_J0171"), 2, 0), 0)


                    ' Val parses each Chk string into a number, giving 0 for the "0" default, and
                    ' the result is converted to Decimal. These c values are the tb2 and tb3 sides
                    ' of the equality and sum checks; the tb4 sum is used straight from Chk(33) in
                    ' row 145.
                    Dim c0 As Decimal = Val(Chk(0))
                    Dim c1 As Decimal = Val(Chk(1))
                    Dim c2 As Decimal = Val(Chk(2))
                    Dim c3 As Decimal = Val(Chk(3))
                    Dim c4 As Decimal = Val(Chk(4))
                    Dim c5 As Decimal = Val(Chk(5))
                    Dim c6 As Decimal = Val(Chk(6))
                    Dim c7 As Decimal = Val(Chk(7))
                    Dim c8 As Decimal = Val(Chk(8))
                    Dim c9 As Decimal = Val(Chk(9))
                    Dim c10 As Decimal = Val(Chk(10))
                    Dim c11 As Decimal = Val(Chk(11))
                    Dim c12 As Decimal = Val(Chk(12))
                    Dim c13 As Decimal = Val(Chk(13))
                    Dim c14 As Decimal = Val(Chk(14))
                    Dim c15 As Decimal = Val(Chk(15))
                    Dim c16 As Decimal = Val(Chk(16))
                    Dim c17 As Decimal = Val(Chk(17))
                    Dim c18 As Decimal = Val(Chk(18))
                    Dim c19 As Decimal = Val(Chk(19))
                    Dim c20 As Decimal = Val(Chk(20))
                    Dim c21 As Decimal = Val(Chk(21))
                    Dim c22 As Decimal = Val(Chk(22))
                    Dim c23 As Decimal = Val(Chk(23))
                    Dim c24 As Decimal = Val(Chk(24))
                    Dim c25 As Decimal = Val(Chk(25))
                    Dim c26 As Decimal = Val(Chk(26))
                    Dim c27 As Decimal = Val(Chk(27))
                    Dim c28 As Decimal = Val(Chk(28))
                    Dim c29 As Decimal = Val(Chk(29))
                    Dim c30 As Decimal = Val(Chk(30))
                    Dim c31 As Decimal = Val(Chk(31))
                    Dim c32 As Decimal = Val(Chk(32))
                    Dim c34 As Decimal = Val(Chk(34))
                    Dim c35 As Decimal = Val(Chk(35))



                    ' OUTCNT is advanced before use, so each record is written at the new value.
                    ' ReDim Preserve can only grow the last dimension, which is why records are
                    ' columns and the fixed rows 0 to 400 form the first dimension. Existing
                    ' columns, including those from earlier calls, are kept.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)


                    ' Rows 0 to 5 identify the record: year, month, TCD, HCD, list number and form
                    ' label. A NULL TUKI becomes an empty string, while the year, TCD and HCD are
                    ' copied without a NULL check.
                    HJERRW(0, OUTCNT) = RecJISKT.Item("tb1_NENDO")
                    If IsDBNull(RecJISKT.Item("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = RecJISKT.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = RecJISKT.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = RecJISKT.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = ERRXLS
                    HJERRW(5, OUTCNT) = SYTERR

                    ' From here each check at position k fills four rows at a stride of 80: the
                    ' code in 6+k, the tb1 value in 86+k, the comparison value in 166+k and the
                    ' mark in 246+k. This block uses rows 6, 86, 166 and 246. Keep the stride when
                    ' adding checks, because rows are addressed only by these fixed numbers.
                    HJERRW(6, OUTCNT) = ERRCD1
                    ' The only check shown with eight decimal places. J0001 = 12 with tb2_J0151 =
                    ' 12 displays "12.00000000" on both sides and marks ○, and any difference
                    ' marks ×.
                    HJERRW(86, OUTCNT) = Val(RecJISKT.Item("tb1_J0001") + 0).ToString("#,0.00000000")         '    所得者数(被用者保険の被保険者等)
                    HJERRW(166, OUTCNT) = Val(c0).ToString("#,0.00000000")            '    所得者数(被用者保険の被保険者等)
                    ' The comparison is a late-bound test of the Object value against the Decimal
                    ' c0. It works on the raw numbers, not on the formatted strings above it.
                    HJERRW(246, OUTCNT) = If(RecJISKT.Item("tb1_J0001") + 0 = c0, "○", "×")            '    所得者数(被用者保険の被保険者等)

                    ' Rows 7 to 9, 11 to 18 and 20 to 24 repeat this equality pattern, pairing
                    ' single tb1 columns with c1 to c16 and formatting with "#,0". Formatting is
                    ' display only: 1,234,567.4 against 1,234,567 shows "1,234,567" on both sides
                    ' yet marks ×.
                    HJERRW(7, OUTCNT) = ERRCD2
                    HJERRW(87, OUTCNT) = Val(RecJISKT.Item("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(c1).ToString("#,0")         '所得のある者数 総所得1000万以上
                    HJERRW(247, OUTCNT) = If(RecJISKT.Item("tb1_J0021") + 0 = c1, "○", "×")           '所得のある者数 総所得1000万以上

                    ' Row 8 pairs J0022 with c2, the JISY08F212 column J1502.
                    HJERRW(8, OUTCNT) = ERRCD3
                    HJERRW(88, OUTCNT) = Val(RecJISKT.Item("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(c2).ToString("#,0")        '所得のある者数 左記のうち長期譲渡所得・一時所得のある者
                    HJERRW(248, OUTCNT) = If(RecJISKT.Item("tb1_J0022") + 0 = c2, "○", "×")           '所得のある者数 左記のうち長期譲渡所得・一時所得のある者


                    ' Row 9 pairs J0023 with c3, the JISY08F212 column J1503.
                    HJERRW(9, OUTCNT) = ERRCD4
                    HJERRW(89, OUTCNT) = Val(RecJISKT.Item("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(c3).ToString("#,0")         '所得のある者数 左記のうち分離課税の土地・建物を譲渡した者
                    HJERRW(249, OUTCNT) = If(RecJISKT.Item("tb1_J0023") + 0 = c3, "○", "×")           '所得のある者数 左記のうち分離課税の土地・建物を譲渡した者

                    ' Row 10 and its value, comparison and mark rows are set to empty strings, so
                    ' the record carries no check at that position. Row 19 below is handled the
                    ' same way.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    ' Rows 11 to 13 pair J0025, J0026 and J0027 with c4 to c6, the JISY08F212
                    ' columns J1504, J1505 and J1506.
                    HJERRW(11, OUTCNT) = ERRCD6
                    HJERRW(91, OUTCNT) = Val(RecJISKT.Item("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(c4).ToString("#,0")         '合計所得金額(分離課税以外の合計所得) 総所得1000万以上
                    HJERRW(251, OUTCNT) = If(RecJISKT.Item("tb1_J0025") + 0 = c4, "○", "×")            '合計所得金額(分離課税以外の合計所得) 総所得1000万以上

                    HJERRW(12, OUTCNT) = ERRCD7
                    HJERRW(92, OUTCNT) = Val(RecJISKT.Item("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(c5).ToString("#,0")         '合計所得金額(分離課税以外の合計所得) 左記のうち長期譲渡所得・一時所得のある者
                    HJERRW(252, OUTCNT) = If(RecJISKT.Item("tb1_J0026") + 0 = c5, "○", "×")            '合計所得金額(分離課税以外の合計所得) 左記のうち長期譲渡所得・一時所得のある者


                    HJERRW(13, OUTCNT) = ERRCD8
                    HJERRW(93, OUTCNT) = Val(RecJISKT.Item("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(c6).ToString("#,0")         '合計所得金額(分離課税以外の合計所得) 分離課税の土地・建物を譲渡した者
                    HJERRW(253, OUTCNT) = If(RecJISKT.Item("tb1_J0027") + 0 = c6, "○", "×")            '合計所得金額(分離課税以外の合計所得) 分離課税の土地・建物を譲渡した者


                    ' Rows 14 and 15 pair J0028 and J0029 with c7 and c8, the JISY08F212 columns
                    ' J1508 and J1509.
                    HJERRW(14, OUTCNT) = ERRCD9
                    HJERRW(94, OUTCNT) = Val(RecJISKT.Item("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(c7).ToString("#,0")         '合計所得金額(分離課税の土地・建物の譲渡所得) 総所得100万以上
                    HJERRW(254, OUTCNT) = If(RecJISKT.Item("tb1_J0028") + 0 = c7, "○", "×")            '合計所得金額(分離課税の土地・建物の譲渡所得) 総所得100万以上

                    HJERRW(15, OUTCNT) = ERRC10
                    HJERRW(95, OUTCNT) = Val(RecJISKT.Item("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(c8).ToString("#,0")        '合計所得金額(分離課税の土地・建物の譲渡所得) 左記のうち長期譲渡所得・一時所得のある者
                    HJERRW(255, OUTCNT) = If(RecJISKT.Item("tb1_J0029") + 0 = c8, "○", "×")            '合計所得金額(分離課税の土地・建物の譲渡所得) 左記のうち長期譲渡所得・一時所得のある者


                    ' Rows 16 to 18 pair J0041, J0042 and J0043 with c9 to c11, the JISY08F212
                    ' columns J2501 to J2503.
                    HJERRW(16, OUTCNT) = ERRC11
                    HJERRW(96, OUTCNT) = Val(RecJISKT.Item("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(c9).ToString("#,0")          '課税所得金額 総所得1000万以上
                    HJERRW(256, OUTCNT) = If(RecJISKT.Item("tb1_J0041") + 0 = c9, "○", "×")            '課税所得金額 総所得1000万以上


                    HJERRW(17, OUTCNT) = ERRC12
                    HJERRW(97, OUTCNT) = Val(RecJISKT.Item("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(c10).ToString("#,0")        '課税所得金額 左記のうち長期譲渡所得・一時所得のある者
                    HJERRW(257, OUTCNT) = If(RecJISKT.Item("tb1_J0042") + 0 = c10, "○", "×")            '課税所得金額 左記のうち長期譲渡所得・一時所得のある者


                    HJERRW(18, OUTCNT) = ERRC13
                    HJERRW(98, OUTCNT) = Val(RecJISKT.Item("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(c11).ToString("#,0")        '課税所得金額 分離課税の土地・建物を譲渡した者
                    HJERRW(258, OUTCNT) = If(RecJISKT.Item("tb1_J0043") + 0 = c11, "○", "×")            '課税所得金額 分離課税の土地・建物を譲渡した者

                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    ' Rows 20 to 24 pair J0045 to J0049 with c12 to c16, the JISY08F212 columns
                    ' J2504, J2505, J2506, J2508 and J2509.
                    HJERRW(20, OUTCNT) = ERRC15
                    HJERRW(100, OUTCNT) = Val(RecJISKT.Item("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(c12).ToString("#,0")      '課 減額対象所得金額 総所得1000万以上
                    HJERRW(260, OUTCNT) = If(RecJISKT.Item("tb1_J0045") + 0 = c12, "○", "×")            '課 減額対象所得金額 総所得1000万以上

                    HJERRW(21, OUTCNT) = ERRC16
                    HJERRW(101, OUTCNT) = Val(RecJISKT.Item("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(c13).ToString("#,0")     '課 減額対象所得金額 左記のうち長期譲渡所得・一時所得のある者
                    HJERRW(261, OUTCNT) = If(RecJISKT.Item("tb1_J0046") + 0 = c13, "○", "×")            '課 減額対象所得金額 左記のうち長期譲渡所得・一時所得のある者


                    HJERRW(22, OUTCNT) = ERRC17
                    HJERRW(102, OUTCNT) = Val(RecJISKT.Item("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(c14).ToString("#,0")     '課 減額対象所得金額 分離課税の土地・建物を譲渡した者
                    HJERRW(262, OUTCNT) = If(RecJISKT.Item("tb1_J0047") + 0 = c14, "○", "×")            '課 減額対象所得金額 分離課税の土地・建物を譲渡した者

                    HJERRW(23, OUTCNT) = ERRC18
                    HJERRW(103, OUTCNT) = Val(RecJISKT.Item("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(c15).ToString("#,0")      '課 減額対象所得金額 再掲(長期分離課税相当額) 総所得1000万以上
                    HJERRW(263, OUTCNT) = If(RecJISKT.Item("tb1_J0048") + 0 = c15, "○", "×")            '課 減額対象所得金額 再掲(長期分離課税相当額) 総所得1000万以上

                    HJERRW(24, OUTCNT) = ERRC19
                    HJERRW(104, OUTCNT) = Val(RecJISKT.Item("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(c16).ToString("#,0")      '課 減額対象所得金額 再掲(短期分離課税相当額) 総所得1000万以上
                    HJERRW(264, OUTCNT) = If(RecJISKT.Item("tb1_J0049") + 0 = c16, "○", "×")            '課 減額対象所得金額 再掲(短期分離課税相当額) 総所得1000万以上

                    ' Rows 25 to 29 only test that a tb1 column is not negative. The comparison
                    ' row is fixed at 0, and a value of -1 marks △ while 0 or more marks ○.
                    HJERRW(25, OUTCNT) = ERRC20
                    HJERRW(105, OUTCNT) = Val(RecJISKT.Item("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")          '被保険者数 介護2号該当者数
                    HJERRW(265, OUTCNT) = If(RecJISKT.Item("tb1_J0013") + 0 >= 0, "○", "△")            '被保険者数 介護2号該当者数

                    HJERRW(26, OUTCNT) = ERRC21
                    HJERRW(106, OUTCNT) = Val(RecJISKT.Item("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")                                           '再掲(国民健康保険料の軽減適用数) 5割軽減
                    HJERRW(266, OUTCNT) = If(RecJISKT.Item("tb1_J0023") + 0 >= 0, "○", "△")            '再掲(国民健康保険料の軽減適用数) 5割軽減

                    HJERRW(27, OUTCNT) = ERRC22
                    HJERRW(107, OUTCNT) = Val(RecJISKT.Item("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")                                           '再掲(国民健康保険料の軽減適用数) 2割軽減
                    HJERRW(267, OUTCNT) = If(RecJISKT.Item("tb1_J0033") + 0 >= 0, "○", "△")                        '再掲(国民健康保険料の軽減適用数) 2割軽減


                    HJERRW(28, OUTCNT) = ERRC23
                    HJERRW(108, OUTCNT) = Val(RecJISKT.Item("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")                                             '再掲（９割）
                    HJERRW(268, OUTCNT) = If(RecJISKT.Item("tb1_J0043") + 0 >= 0, "○", "△")                        '再掲（９割）

                    HJERRW(29, OUTCNT) = ERRC24
                    HJERRW(109, OUTCNT) = Val(RecJISKT.Item("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")               '被扶養者数 介護2号該当者数
                    HJERRW(269, OUTCNT) = If(RecJISKT.Item("tb1_J0053") + 0 >= 0, "○", "△")               '被扶養者数 介護2号該当者数

                    ' Rows 30 to 34 check that a tb1 total is at least its subset: J0011/J0017,
                    ' J0021/J0027, J0031/J0037, J0041/J0047 and J0051/J0057. J0011 = 100 with
                    ' J0017 = 40 marks ○, J0017 = 120 marks △, and equal values pass.
                    HJERRW(30, OUTCNT) = ERRC25
                    HJERRW(110, OUTCNT) = Val(RecJISKT.Item("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(RecJISKT.Item("tb1_J0017") + 0).ToString("#,0")                '国民健康保険税の負担者数
                    HJERRW(270, OUTCNT) = If((RecJISKT.Item("tb1_J0011") + 0) >= (RecJISKT.Item("tb1_J0017") + 0), "○", "△")           '国民健康保険税の負担者数

                    HJERRW(31, OUTCNT) = ERRC26
                    HJERRW(111, OUTCNT) = Val(RecJISKT.Item("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(RecJISKT.Item("tb1_J0027") + 0).ToString("#,0")                '　　４割軽減
                    HJERRW(271, OUTCNT) = If((RecJISKT.Item("tb1_J0021") + 0) >= (RecJISKT.Item("tb1_J0027") + 0), "○", "△")            '　　４割軽減

                    HJERRW(32, OUTCNT) = ERRC27
                    HJERRW(112, OUTCNT) = Val(RecJISKT.Item("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(RecJISKT.Item("tb1_J0037") + 0).ToString("#,0")                '　　９割軽減（給与所得者等）
                    HJERRW(272, OUTCNT) = If((RecJISKT.Item("tb1_J0031") + 0) >= (RecJISKT.Item("tb1_J0037") + 0), "○", "△")           '　　９割軽減（給与所得者等）

                    HJERRW(33, OUTCNT) = ERRC28
                    HJERRW(113, OUTCNT) = Val(RecJISKT.Item("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(RecJISKT.Item("tb1_J0047") + 0).ToString("#,0")                '　　７割軽減（給与所得者等）
                    HJERRW(273, OUTCNT) = If((RecJISKT.Item("tb1_J0041") + 0) >= (RecJISKT.Item("tb1_J0047") + 0), "○", "△")           '　　７割軽減（給与所得者等）

                    HJERRW(34, OUTCNT) = ERRC29
                    HJERRW(114, OUTCNT) = Val(RecJISKT.Item("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(RecJISKT.Item("tb1_J0057") + 0).ToString("#,0")                '　　７割軽減（給与所得者等）
                    HJERRW(274, OUTCNT) = If((RecJISKT.Item("tb1_J0051") + 0) >= (RecJISKT.Item("tb1_J0057") + 0), "○", "△")           '　　７割軽減（給与所得者等）

                    ' Rows 35 to 48 return to equality checks of tb1 columns against c17 to c30,
                    ' the JISY08F212 columns from J3501 to J4509, and mark × on any difference.
                    HJERRW(35, OUTCNT) = ERRC30
                    HJERRW(115, OUTCNT) = Val(RecJISKT.Item("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(c17).ToString("#,0")     '課　　５割軽減 ａのうち介護２号該当者数
                    HJERRW(275, OUTCNT) = If(RecJISKT.Item("tb1_J0081") + 0 = c17, "○", "×")            '課　　５割軽減 ａのうち介護２号該当者数


                    HJERRW(36, OUTCNT) = ERRC31
                    HJERRW(116, OUTCNT) = Val(RecJISKT.Item("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(c18).ToString("#,0")       '課　　２割軽減 ａのうち介護２号該当者数
                    HJERRW(276, OUTCNT) = If(RecJISKT.Item("tb1_J0082") + 0 = c18, "○", "×")            '課　　２割軽減 ａのうち介護２号該当者数


                    HJERRW(37, OUTCNT) = ERRC32
                    HJERRW(117, OUTCNT) = Val(RecJISKT.Item("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(c19).ToString("#,0")     '課　　９割軽減 ａのうち介護２号該当者数
                    HJERRW(277, OUTCNT) = If(RecJISKT.Item("tb1_J0083") + 0 = c19, "○", "×")            '課　　９割軽減 ａのうち介護２号該当者数


                    ' Rows 38 to 41 pair J0085, J0086, J0088 and J0089 with c20 to c23, the
                    ' JISY08F212 columns J3504, J3505, J3508 and J3509.
                    HJERRW(38, OUTCNT) = ERRC33
                    HJERRW(118, OUTCNT) = Val(RecJISKT.Item("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(c20).ToString("#,0")     '課　　７割軽減 ａのうち介護２号該当者数
                    HJERRW(278, OUTCNT) = If(RecJISKT.Item("tb1_J0085") + 0 = c20, "○", "×")            '課　　７割軽減 ａのうち介護２号該当者数


                    HJERRW(39, OUTCNT) = ERRC34
                    HJERRW(119, OUTCNT) = Val(RecJISKT.Item("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(c21).ToString("#,0")     '課　　７割軽減 ａのうち介護２号該当者数
                    HJERRW(279, OUTCNT) = If(RecJISKT.Item("tb1_J0086") + 0 = c21, "○", "×")            '課　　７割軽減 ａのうち介護２号該当者数


                    HJERRW(40, OUTCNT) = ERRC35
                    HJERRW(120, OUTCNT) = Val(RecJISKT.Item("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(c22).ToString("#,0")     '課　　５割軽減 ｂのうち介護２号該当者数
                    HJERRW(280, OUTCNT) = If(RecJISKT.Item("tb1_J0088") + 0 = c22, "○", "×")            '課　　５割軽減 ｂのうち介護２号該当者数


                    HJERRW(41, OUTCNT) = ERRC36
                    HJERRW(121, OUTCNT) = Val(RecJISKT.Item("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(c23).ToString("#,0")     '課　　２割軽減 ｂのうち介護２号該当者数
                    HJERRW(281, OUTCNT) = If(RecJISKT.Item("tb1_J0089") + 0 = c23, "○", "×")            '課　　２割軽減 ｂのうち介護２号該当者数


                    ' Rows 42 to 48 pair J0101, J0102, J0103, J0105, J0106, J0108 and J0109 with
                    ' c24 to c30, the JISY08F212 columns J4501 to J4509.
                    HJERRW(42, OUTCNT) = ERRC37
                    HJERRW(122, OUTCNT) = Val(RecJISKT.Item("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(c24).ToString("#,0")     '課　　９割軽減 ｂのうち介護２号該当者数
                    HJERRW(282, OUTCNT) = If(RecJISKT.Item("tb1_J0101") + 0 = c24, "○", "×")            '課　　９割軽減 ｂのうち介護２号該当者数


                    HJERRW(43, OUTCNT) = ERRC38
                    HJERRW(123, OUTCNT) = Val(RecJISKT.Item("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(c25).ToString("#,0")     '課　　９割軽減 ｂのうち介護２号該当者数
                    HJERRW(283, OUTCNT) = If(RecJISKT.Item("tb1_J0102") + 0 = c25, "○", "×")            '課　　９割軽減 ｂのうち介護２号該当者数


                    HJERRW(44, OUTCNT) = ERRC39
                    HJERRW(124, OUTCNT) = Val(RecJISKT.Item("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(c26).ToString("#,0")     '課　　７割軽減 ｂのうち介護２号該当者数
                    HJERRW(284, OUTCNT) = If(RecJISKT.Item("tb1_J0103") + 0 = c26, "○", "×")            '課　　７割軽減 ｂのうち介護２号該当者数


                    HJERRW(45, OUTCNT) = ERRC40
                    HJERRW(125, OUTCNT) = Val(RecJISKT.Item("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(c27).ToString("#,0")     '課　　７割軽減 ｂのうち介護２号該当者数
                    HJERRW(285, OUTCNT) = If(RecJISKT.Item("tb1_J0105") + 0 = c27, "○", "×")            '課　　７割軽減 ｂのうち介護２号該当者数


                    HJERRW(46, OUTCNT) = ERRC41
                    HJERRW(126, OUTCNT) = Val(RecJISKT.Item("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(c28).ToString("#,0")     '課　　７割軽減 ｂのうち介護２号該当者数
                    HJERRW(286, OUTCNT) = If(RecJISKT.Item("tb1_J0106") + 0 = c28, "○", "×")            '課　　７割軽減 ｂのうち介護２号該当者数


                    HJERRW(47, OUTCNT) = ERRC42
                    HJERRW(127, OUTCNT) = Val(RecJISKT.Item("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(c29).ToString("#,0")     '（再掲）７割軽減（給与所得者等） ｂのうち介護２号該当者数
                    HJERRW(287, OUTCNT) = If(RecJISKT.Item("tb1_J0108") + 0 = c29, "○", "×")            '（再掲）７割軽減（給与所得者等） ｂのうち介護２号該当者数


                    HJERRW(48, OUTCNT) = ERRC43
                    HJERRW(128, OUTCNT) = Val(RecJISKT.Item("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(c30).ToString("#,0")     '（再掲）７割軽減（給与所得者等） ｂのうち介護２号該当者数
                    HJERRW(288, OUTCNT) = If(RecJISKT.Item("tb1_J0109") + 0 = c30, "○", "×")            '（再掲）７割軽減（給与所得者等） ｂのうち介護２号該当者数


                    ' Rows 49 to 53 compare pairs within tb1. The code is set only when both
                    ' values are nonzero, but the mark is computed regardless. J0071 = 5 with
                    ' J0072 = 3 gives code ERRC44 and ○, while 0 and 0 give an empty code and △
                    ' because 0 > 0 is false. Unlike rows 30 to 34, equal values fail here.
                    HJERRW(49, OUTCNT) = If((RecJISKT.Item("tb1_J0071") + 0 <> 0 And RecJISKT.Item("tb1_J0072") + 0 <> 0), ERRC44, "")
                    HJERRW(129, OUTCNT) = Val(RecJISKT.Item("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(RecJISKT.Item("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If((RecJISKT.Item("tb1_J0071") + 0 > RecJISKT.Item("tb1_J0072") + 0), "○", "△")

                    HJERRW(50, OUTCNT) = If((RecJISKT.Item("tb1_J0081") + 0 <> 0 And RecJISKT.Item("tb1_J0082") + 0 <> 0), ERRC45, "")
                    HJERRW(130, OUTCNT) = Val(RecJISKT.Item("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(RecJISKT.Item("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If((RecJISKT.Item("tb1_J0081") + 0 > RecJISKT.Item("tb1_J0082") + 0), "○", "△")

                    HJERRW(51, OUTCNT) = If((RecJISKT.Item("tb1_J0091") + 0 <> 0 And RecJISKT.Item("tb1_J0092") + 0 <> 0), ERRC46, "")
                    HJERRW(131, OUTCNT) = Val(RecJISKT.Item("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(RecJISKT.Item("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If((RecJISKT.Item("tb1_J0091") + 0 > RecJISKT.Item("tb1_J0092") + 0), "○", "△")

                    HJERRW(52, OUTCNT) = If((RecJISKT.Item("tb1_J0101") + 0 <> 0 And RecJISKT.Item("tb1_J0102") + 0 <> 0), ERRC47, "")
                    HJERRW(132, OUTCNT) = Val(RecJISKT.Item("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(RecJISKT.Item("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If((RecJISKT.Item("tb1_J0101") + 0 > RecJISKT.Item("tb1_J0102") + 0), "○", "△")

                    HJERRW(53, OUTCNT) = If((RecJISKT.Item("tb1_J0111") + 0 <> 0 And RecJISKT.Item("tb1_J0112") + 0 <> 0), ERRC48, "")
                    HJERRW(133, OUTCNT) = Val(RecJISKT.Item("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(RecJISKT.Item("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If((RecJISKT.Item("tb1_J0111") + 0 > RecJISKT.Item("tb1_J0112") + 0), "○", "△")

                    ' Rows 54 and 55 check that a tb1 total equals the sum of four tb1 parts.
                    ' J0191 = 100 with J0061, J0121, J0151 and J0181 = 10, 20, 30 and 40 marks ○.
                    ' The displayed sum and the compared sum are the same expression written
                    ' twice, so both must change together.
                    HJERRW(54, OUTCNT) = ERRC49
                    HJERRW(134, OUTCNT) = Val(RecJISKT.Item("tb1_J0191") + 0).ToString("#,0")
                    HJERRW(214, OUTCNT) = Val(RecJISKT.Item("tb1_J0061") + RecJISKT.Item("tb1_J0121") + RecJISKT.Item("tb1_J0151") + RecJISKT.Item("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(294, OUTCNT) = If((RecJISKT.Item("tb1_J0191") + 0 = RecJISKT.Item("tb1_J0061") + RecJISKT.Item("tb1_J0121") + RecJISKT.Item("tb1_J0151") + RecJISKT.Item("tb1_J0181") + 0), "○", "×")

                    HJERRW(55, OUTCNT) = ERRC50
                    HJERRW(135, OUTCNT) = Val(RecJISKT.Item("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(RecJISKT.Item("tb1_J0062") + RecJISKT.Item("tb1_J0122") + RecJISKT.Item("tb1_J0152") + RecJISKT.Item("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If((RecJISKT.Item("tb1_J0192") + 0 = RecJISKT.Item("tb1_J0062") + RecJISKT.Item("tb1_J0122") + RecJISKT.Item("tb1_J0152") + RecJISKT.Item("tb1_J0182") + 0), "○", "×")

                    ' Rows 56 to 59 repeat the not-negative check of rows 25 to 29 for J0133,
                    ' J0143, J0163 and J0173, again with a fixed comparison value of 0.
                    HJERRW(56, OUTCNT) = ERRC51
                    HJERRW(136, OUTCNT) = Val(RecJISKT.Item("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")                                 'b　うち減額適用者数 再掲５割軽減
                    HJERRW(296, OUTCNT) = If(RecJISKT.Item("tb1_J0133") + 0 >= 0, "○", "△")                        'b　うち減額適用者数 再掲５割軽減

                    HJERRW(57, OUTCNT) = ERRC52
                    HJERRW(137, OUTCNT) = Val(RecJISKT.Item("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(RecJISKT.Item("tb1_J0143") + 0 >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = ERRC53
                    HJERRW(138, OUTCNT) = Val(RecJISKT.Item("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(RecJISKT.Item("tb1_J0163") + 0 >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = ERRC54
                    HJERRW(139, OUTCNT) = Val(RecJISKT.Item("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")                                'c　被扶養者数 再掲７割軽減
                    HJERRW(299, OUTCNT) = If(RecJISKT.Item("tb1_J0173") + 0 >= 0, "○", "△")          'c　被扶養者数 再掲７割軽減

                    ' Rows 60 to 63 repeat the total-at-least-subset check for J0131/J0137,
                    ' J0141/J0147, J0161/J0167 and J0171/J0177, where equal values pass.
                    HJERRW(60, OUTCNT) = ERRC55
                    HJERRW(140, OUTCNT) = Val(RecJISKT.Item("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(RecJISKT.Item("tb1_J0137") + 0).ToString("#,0")                   'c　うち減額適用者数 再掲（３）①５割軽減
                    HJERRW(300, OUTCNT) = If((RecJISKT.Item("tb1_J0131") + 0 >= RecJISKT.Item("tb1_J0137") + 0), "○", "△")           'c　うち減額適用者数 再掲（３）①５割軽減


                    HJERRW(61, OUTCNT) = ERRC56
                    HJERRW(141, OUTCNT) = Val(RecJISKT.Item("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(RecJISKT.Item("tb1_J0147") + 0).ToString("#,0")

                    HJERRW(301, OUTCNT) = If((RecJISKT.Item("tb1_J0141") + 0 >= RecJISKT.Item("tb1_J0147") + 0), "○", "△")
                    HJERRW(62, OUTCNT) = ERRC57
                    HJERRW(142, OUTCNT) = Val(RecJISKT.Item("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(RecJISKT.Item("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If((RecJISKT.Item("tb1_J0161") + 0 >= RecJISKT.Item("tb1_J0167") + 0), "○", "△")

                    HJERRW(63, OUTCNT) = ERRC58
                    HJERRW(143, OUTCNT) = Val(RecJISKT.Item("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(RecJISKT.Item("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If((RecJISKT.Item("tb1_J0171") + 0 >= RecJISKT.Item("tb1_J0177") + 0), "○", "△")

                    ' Row 64 sums seven tb1 columns and requires the total to equal c31, the
                    ' JISKT223 difference J1003 - J1013. With no JISKT223 match c31 is 0, so any
                    ' nonzero sum marks ×. The display and the comparison repeat the same
                    ' expression.
                    HJERRW(64, OUTCNT) = ERRC59
                    HJERRW(144, OUTCNT) = Val(RecJISKT.Item("tb1_J0012") + RecJISKT.Item("tb1_J0022") + RecJISKT.Item("tb1_J0032") + RecJISKT.Item("tb1_J0042") +
                                              RecJISKT.Item("tb1_J0052") + RecJISKT.Item("tb1_J0162") + RecJISKT.Item("tb1_J0172") + 0).ToString("#,0")         '合計所得金額(合計)
                    HJERRW(224, OUTCNT) = Val(c31 + 0).ToString("#,0")
                    HJERRW(304, OUTCNT) = If(RecJISKT.Item("tb1_J0012") + RecJISKT.Item("tb1_J0022") + RecJISKT.Item("tb1_J0032") + RecJISKT.Item("tb1_J0042") +
                                             RecJISKT.Item("tb1_J0052") + RecJISKT.Item("tb1_J0162") + RecJISKT.Item("tb1_J0172") + 0 = c31 + 0, "○", "×")

                    ' Row 65 adds the nine tb1 columns to the tb4 sum held as the string Chk(33).
                    ' Under Option Strict Off the late-bound + converts that numeric string to a
                    ' number rather than concatenating it. The total passes when it is at least
                    ' c32: 900 + 100 = 1,000 against 950 marks ○.
                    HJERRW(65, OUTCNT) = ERRC60
                    HJERRW(145, OUTCNT) = Val(RecJISKT.Item("tb1_J0017") + RecJISKT.Item("tb1_J0027") + RecJISKT.Item("tb1_J0037") + RecJISKT.Item("tb1_J0047") +
                                              RecJISKT.Item("tb1_J0057") + RecJISKT.Item("tb1_J0137") + RecJISKT.Item("tb1_J0147") + RecJISKT.Item("tb1_J0167") + RecJISKT.Item("tb1_J0177") + Chk(33) + 0).ToString("#,0")       '被保険者数(合計)
                    HJERRW(225, OUTCNT) = Val(c32 + 0).ToString("#,0")
                    HJERRW(305, OUTCNT) = If(RecJISKT.Item("tb1_J0017") + RecJISKT.Item("tb1_J0027") + RecJISKT.Item("tb1_J0037") + RecJISKT.Item("tb1_J0047") +
                                          RecJISKT.Item("tb1_J0057") + RecJISKT.Item("tb1_J0137") + RecJISKT.Item("tb1_J0147") + RecJISKT.Item("tb1_J0167") + RecJISKT.Item("tb1_J0177") + Chk(33) + 0 >= c32 + 0, "○", "×")            '被保険者数(合計)


                    ' Row 69 requires the five tb1 columns J0072, J0082, J0092, J0102 and J0112 to
                    ' sum exactly to c34, the JISKT223 value J1013 + J1023.
                    HJERRW(69, OUTCNT) = ERRC61
                    HJERRW(149, OUTCNT) = Val(RecJISKT.Item("tb1_J0072") + RecJISKT.Item("tb1_J0082") + RecJISKT.Item("tb1_J0092") + RecJISKT.Item("tb1_J0102") +
                                              RecJISKT.Item("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(229, OUTCNT) = Val(c34 + 0).ToString("#,0")

                    HJERRW(309, OUTCNT) = If(RecJISKT.Item("tb1_J0072") + RecJISKT.Item("tb1_J0082") + RecJISKT.Item("tb1_J0092") + RecJISKT.Item("tb1_J0102") +
                                          RecJISKT.Item("tb1_J0112") + 0 = c34 + 0, "○", "×")

                    ' Row 70 requires J0132 + J0142 to equal c35, the JISKT223 value J1053 +
                    ' J1073; without a JISKT223 match c35 is 0.
                    HJERRW(70, OUTCNT) = ERRC62
                    HJERRW(150, OUTCNT) = Val(RecJISKT.Item("tb1_J0132") + RecJISKT.Item("tb1_J0142") + 0).ToString("#,0")
                    HJERRW(230, OUTCNT) = Val(c35 + 0).ToString("#,0")

                    HJERRW(310, OUTCNT) = If(RecJISKT.Item("tb1_J0132") + RecJISKT.Item("tb1_J0142") + 0 = c35 + 0, "○", "×")
                    'b）2割軽減を適用した場合の①の控除後所得の合計額 ／ 総所得金額等の合計額

                    HJERRW(71, OUTCNT) = If(RecJISKT.Item("tb1_J0011") <> 0, ERRC63, "")
                    ' Rows 71 to 79 report the rounded ratios computed earlier. The code row is
                    ' set only when the divisor is nonzero, but the mark is still computed, so a
                    ' zero divisor yields ratio 0, an empty code and △. Because each ratio is
                    ' rounded to two places, the test < 0.9 admits at most 0.89, matching the band
                    ' text in row 231: 0.85 marks ○, while 0.69 and 0.90 mark △.
                    HJERRW(151, OUTCNT) = Val(Chk14A + 0).ToString("#,0.00")
                    HJERRW(231, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(311, OUTCNT) = If(Chk14A + 0 >= 0.7 And Chk14A + 0 < 0.9, "○", "△")


                    ' Row 72 applies the same band to Chk15, the ratio J0022 / J0021, keyed on
                    ' J0021 being nonzero.
                    HJERRW(72, OUTCNT) = If(RecJISKT.Item("tb1_J0021") <> 0, ERRC64, "")
                    HJERRW(152, OUTCNT) = Val(Chk15 + 0).ToString("#,0.00")
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(312, OUTCNT) = If(Chk15 + 0 >= 0.7 And Chk15 + 0 < 0.9, "○", "△")

                    ' Row 73 applies the band to Chk26, the ratio J0032 / J0031.
                    HJERRW(73, OUTCNT) = If(RecJISKT.Item("tb1_J0031") <> 0, ERRC65, "")
                    HJERRW(153, OUTCNT) = Val(Chk26 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(313, OUTCNT) = If(Chk26 + 0 >= 0.7 And Chk26 + 0 < 0.9, "○", "△")

                    ' Row 74 applies the band to Chk27, the ratio J0042 / J0041.
                    HJERRW(74, OUTCNT) = If(RecJISKT.Item("tb1_J0041") <> 0, ERRC66, "")
                    HJERRW(154, OUTCNT) = Val(Chk27 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(314, OUTCNT) = If(Chk27 + 0 >= 0.7 And Chk27 + 0 < 0.9, "○", "△")

                    ' Row 75 applies the band to Chk36, the ratio J0052 / J0051.
                    HJERRW(75, OUTCNT) = If(RecJISKT.Item("tb1_J0051") <> 0, ERRC67, "")
                    HJERRW(155, OUTCNT) = Val(Chk36 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(315, OUTCNT) = If(Chk36 + 0 >= 0.7 And Chk36 + 0 < 0.9, "○", "△")

                    ' Row 76 applies the band to Chk37, the ratio J0132 / J0131.
                    HJERRW(76, OUTCNT) = If(RecJISKT.Item("tb1_J0131") <> 0, ERRC68, "")
                    HJERRW(156, OUTCNT) = Val(Chk37 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(316, OUTCNT) = If(Chk37 + 0 >= 0.7 And Chk37 + 0 < 0.9, "○", "△")

                    ' Row 77 applies the band to Chk46, the ratio J0142 / J0141.
                    HJERRW(77, OUTCNT) = If(RecJISKT.Item("tb1_J0141") <> 0, ERRC69, "")
                    HJERRW(157, OUTCNT) = Val(Chk46 + 0).ToString("#,0.00")
                    HJERRW(237, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(317, OUTCNT) = If(Chk46 + 0 >= 0.7 And Chk46 + 0 < 0.9, "○", "△")

                    ' Row 78 applies the band to Chk47, the ratio J0162 / J0161.
                    HJERRW(78, OUTCNT) = If(RecJISKT.Item("tb1_J0161") <> 0, ERRC70, "")
                    HJERRW(158, OUTCNT) = Val(Chk47 + 0).ToString("#,0.00")
                    HJERRW(238, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(318, OUTCNT) = If(Chk47 + 0 >= 0.7 And Chk47 + 0 < 0.9, "○", "△")

                    ' Row 79, the last check, applies the band to Chk56, the ratio J0172 / J0171,
                    ' and fills rows 79, 159, 239 and 319.
                    HJERRW(79, OUTCNT) = If(RecJISKT.Item("tb1_J0171") <> 0, ERRC71, "")
                    HJERRW(159, OUTCNT) = Val(Chk56 + 0).ToString("#,0.00")
                    HJERRW(239, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(319, OUTCNT) = If(Chk56 + 0 >= 0.7 And Chk56 + 0 < 0.9, "○", "△")

                Loop

            End If

            ' On the normal path the reader is disposed and cleared here, so the Finally block
            ' finds Nothing and does no further work.
            RecJISKT.Dispose()
            RecJISKT = Nothing

            '-----------------------------
            Exit Try
            '-----------------------------

        Catch ex As Exception
            ' Wraps any failure, such as an unknown alias or a failed late-bound conversion, with
            ' the method name as a prefix and the original as InnerException. HJERRW columns
            ' already filled for earlier rows, and the advanced OUTCNT, stay in place.
            Throw New Exception("J08032CHK" & " " & ex.Message, ex)

        Finally

            ' Disposes the reader only when an exception skipped the disposal at the end of the
            ' Try block.
            If RecJISKT Is Nothing = False Then
                RecJISKT.Dispose()
                RecJISKT = Nothing
            End If

        End Try

        ' Reached only when the Try block ended without an exception.
        J08032CHK = True

    End Function

End Class
