' Checks one summary-table form by reading JISY0922 rows for the current year and prefecture, each
' joined to its matching JISY08F22D row, and writing one result column per row into the
' two-dimensional array HJERRW. The query picks either a single insurer or every insurer flagged
' in 保険者マスタ, depending on g選択. For each row the method copies the joined tb2 values into a string
' array and converts them to numbers. It also derives nine rounded ratios from pairs of tb1
' columns. It then fills numbered check slots with a code, the actual value, the value compared
' against and a mark. OUTCNT and HJERRW are not local to the method, so each call appends columns
' after those already there, and the caller reads them afterwards.
Imports System.Data.Odbc
Imports TALBETRA.ClsComFunc

Partial Public Class ClsCheck
    ''' <summary>
    ''' チェック用関数
    ''' </summary>
    '**************************************************************************************
    '機能：集計表(J）チェック 
    '引数：g選択 
    '戻値：True:正常終了、False:異常終了 
    '**************************************************************************************
    Public Function J07023CHK(ByVal g選択 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader is still open and needs
        ' disposing.
        Dim rrJISY0922 As OdbcDataReader = Nothing    '集計表 (J）
        ' The SELECT text is built piece by piece and run once through dbj.ExecuteSql2.
        Dim w_strSQL As String = ""

        'SELECT文の生成
        w_strSQL = ""
        w_strSQL = "SELECT "
        ' Every column gets a tb1_ or tb2_ alias because both tables supply a J0151 column
        ' (tb1.J0151 and tb2.J0151). The reader looks columns up by these alias names, so renaming
        ' an alias means changing every matching Item call below.
        w_strSQL = w_strSQL & " tb1.NENDO As tb1_NENDO"
        w_strSQL = w_strSQL & ", tb1.TUKI As tb1_TUKI"
        w_strSQL = w_strSQL & ", tb1.TCD As tb1_TCD"
        w_strSQL = w_strSQL & ", tb1.HCD As tb1_HCD"
        w_strSQL = w_strSQL & ", tb1.J0001 As tb1_J0001"
        w_strSQL = w_strSQL & ", tb1.J0011 As tb1_J0011"
        w_strSQL = w_strSQL & ", tb1.J0012 As tb1_J0012"
        w_strSQL = w_strSQL & ", tb1.J0013 As tb1_J0013"
        w_strSQL = w_strSQL & ", tb1.J0017 As tb1_J0017"
        w_strSQL = w_strSQL & ", tb1.J0021 As tb1_J0021"
        w_strSQL = w_strSQL & ", tb1.J0022 As tb1_J0022"
        w_strSQL = w_strSQL & ", tb1.J0023 As tb1_J0023"
        w_strSQL = w_strSQL & ", tb1.J0025 As tb1_J0025"
        w_strSQL = w_strSQL & ", tb1.J0026 As tb1_J0026"
        w_strSQL = w_strSQL & ", tb1.J0027 As tb1_J0027"
        w_strSQL = w_strSQL & ", tb1.J0028 As tb1_J0028"
        w_strSQL = w_strSQL & ", tb1.J0029 As tb1_J0029"
        w_strSQL = w_strSQL & ", tb1.J0031 As tb1_J0031"
        w_strSQL = w_strSQL & ", tb1.J0032 As tb1_J0032"
        w_strSQL = w_strSQL & ", tb1.J0033 As tb1_J0033"
        w_strSQL = w_strSQL & ", tb1.J0037 As tb1_J0037"
        w_strSQL = w_strSQL & ", tb1.J0041 As tb1_J0041"
        w_strSQL = w_strSQL & ", tb1.J0042 As tb1_J0042"
        w_strSQL = w_strSQL & ", tb1.J0043 As tb1_J0043"
        w_strSQL = w_strSQL & ", tb1.J0045 As tb1_J0045"
        w_strSQL = w_strSQL & ", tb1.J0046 As tb1_J0046"
        w_strSQL = w_strSQL & ", tb1.J0047 As tb1_J0047"
        w_strSQL = w_strSQL & ", tb1.J0048 As tb1_J0048"
        w_strSQL = w_strSQL & ", tb1.J0049 As tb1_J0049"
        w_strSQL = w_strSQL & ", tb1.J0051 As tb1_J0051"
        w_strSQL = w_strSQL & ", tb1.J0052 As tb1_J0052"
        w_strSQL = w_strSQL & ", tb1.J0053 As tb1_J0053"
        w_strSQL = w_strSQL & ", tb1.J0057 As tb1_J0057"
        w_strSQL = w_strSQL & ", tb1.J0061 As tb1_J0061"
        w_strSQL = w_strSQL & ", tb1.J0062 As tb1_J0062"
        w_strSQL = w_strSQL & ", tb1.J0071 As tb1_J0071"
        w_strSQL = w_strSQL & ", tb1.J0072 As tb1_J0072"
        w_strSQL = w_strSQL & ", tb1.J0081 As tb1_J0081"
        w_strSQL = w_strSQL & ", tb1.J0082 As tb1_J0082"
        w_strSQL = w_strSQL & ", tb1.J0083 As tb1_J0083"
        w_strSQL = w_strSQL & ", tb1.J0085 As tb1_J0085"
        w_strSQL = w_strSQL & ", tb1.J0086 As tb1_J0086"
        w_strSQL = w_strSQL & ", tb1.J0088 As tb1_J0088"
        w_strSQL = w_strSQL & ", tb1.J0089 As tb1_J0089"
        w_strSQL = w_strSQL & ", tb1.J0091 As tb1_J0091"
        w_strSQL = w_strSQL & ", tb1.J0092 As tb1_J0092"
        w_strSQL = w_strSQL & ", tb1.J0101 As tb1_J0101"
        w_strSQL = w_strSQL & ", tb1.J0102 As tb1_J0102"
        w_strSQL = w_strSQL & ", tb1.J0103 As tb1_J0103"
        w_strSQL = w_strSQL & ", tb1.J0105 As tb1_J0105"
        w_strSQL = w_strSQL & ", tb1.J0106 As tb1_J0106"
        w_strSQL = w_strSQL & ", tb1.J0108 As tb1_J0108"
        w_strSQL = w_strSQL & ", tb1.J0109 As tb1_J0109"
        w_strSQL = w_strSQL & ", tb1.J0111 As tb1_J0111"
        w_strSQL = w_strSQL & ", tb1.J0112 As tb1_J0112"
        w_strSQL = w_strSQL & ", tb1.J0121 As tb1_J0121"
        w_strSQL = w_strSQL & ", tb1.J0122 As tb1_J0122"
        w_strSQL = w_strSQL & ", tb1.J0131 As tb1_J0131"
        w_strSQL = w_strSQL & ", tb1.J0132 As tb1_J0132"
        w_strSQL = w_strSQL & ", tb1.J0133 As tb1_J0133"
        w_strSQL = w_strSQL & ", tb1.J0137 As tb1_J0137"
        w_strSQL = w_strSQL & ", tb1.J0141 As tb1_J0141"
        w_strSQL = w_strSQL & ", tb1.J0142 As tb1_J0142"
        w_strSQL = w_strSQL & ", tb1.J0143 As tb1_J0143"
        w_strSQL = w_strSQL & ", tb1.J0147 As tb1_J0147"
        w_strSQL = w_strSQL & ", tb1.J0151 As tb1_J0151"
        w_strSQL = w_strSQL & ", tb1.J0152 As tb1_J0152"
        w_strSQL = w_strSQL & ", tb1.J0161 As tb1_J0161"
        w_strSQL = w_strSQL & ", tb1.J0162 As tb1_J0162"
        w_strSQL = w_strSQL & ", tb1.J0163 As tb1_J0163"
        w_strSQL = w_strSQL & ", tb1.J0167 As tb1_J0167"
        w_strSQL = w_strSQL & ", tb1.J0171 As tb1_J0171"
        w_strSQL = w_strSQL & ", tb1.J0172 As tb1_J0172"
        w_strSQL = w_strSQL & ", tb1.J0173 As tb1_J0173"
        w_strSQL = w_strSQL & ", tb1.J0177 As tb1_J0177"
        w_strSQL = w_strSQL & ", tb1.J0181 As tb1_J0181"
        w_strSQL = w_strSQL & ", tb1.J0182 As tb1_J0182"
        w_strSQL = w_strSQL & ", tb1.J0191 As tb1_J0191"
        w_strSQL = w_strSQL & ", tb1.J0192 As tb1_J0192"
        ' The tb2 columns come from the LEFT JOIN. When JISY08F22D has no matching row, they all
        ' arrive as DBNull and the copy loop below leaves their defaults of "0".
        w_strSQL = w_strSQL & ", tb2.J0151 As tb2_J0151"
        w_strSQL = w_strSQL & ", tb2.J1501 As tb2_J1501"
        w_strSQL = w_strSQL & ", tb2.J1502 As tb2_J1502"
        w_strSQL = w_strSQL & ", tb2.J1503 As tb2_J1503"
        w_strSQL = w_strSQL & ", tb2.J1504 As tb2_J1504"
        w_strSQL = w_strSQL & ", tb2.J1505 As tb2_J1505"
        w_strSQL = w_strSQL & ", tb2.J1506 As tb2_J1506"
        w_strSQL = w_strSQL & ", tb2.J1508 As tb2_J1508"
        w_strSQL = w_strSQL & ", tb2.J1509 As tb2_J1509"
        w_strSQL = w_strSQL & ", tb2.J2501 As tb2_J2501"
        w_strSQL = w_strSQL & ", tb2.J2502 As tb2_J2502"
        w_strSQL = w_strSQL & ", tb2.J2503 As tb2_J2503"
        w_strSQL = w_strSQL & ", tb2.J2504 As tb2_J2504"
        w_strSQL = w_strSQL & ", tb2.J2505 As tb2_J2505"
        w_strSQL = w_strSQL & ", tb2.J2506 As tb2_J2506"
        w_strSQL = w_strSQL & ", tb2.J2508 As tb2_J2508"
        w_strSQL = w_strSQL & ", tb2.J2509 As tb2_J2509"
        w_strSQL = w_strSQL & ", tb2.J3501 As tb2_J3501"
        w_strSQL = w_strSQL & ", tb2.J3502 As tb2_J3502"
        w_strSQL = w_strSQL & ", tb2.J3503 As tb2_J3503"
        w_strSQL = w_strSQL & ", tb2.J3504 As tb2_J3504"
        w_strSQL = w_strSQL & ", tb2.J3505 As tb2_J3505"
        w_strSQL = w_strSQL & ", tb2.J3508 As tb2_J3508"
        w_strSQL = w_strSQL & ", tb2.J3509 As tb2_J3509"
        w_strSQL = w_strSQL & ", tb2.J4501 As tb2_J4501"
        w_strSQL = w_strSQL & ", tb2.J4502 As tb2_J4502"
        w_strSQL = w_strSQL & ", tb2.J4503 As tb2_J4503"
        w_strSQL = w_strSQL & ", tb2.J4504 As tb2_J4504"
        w_strSQL = w_strSQL & ", tb2.J4505 As tb2_J4505"
        w_strSQL = w_strSQL & ", tb2.J4508 As tb2_J4508"
        w_strSQL = w_strSQL & ", tb2.J4509 As tb2_J4509"
        w_strSQL = w_strSQL & " FROM JISY0922 As tb1 "
        ' The join matches on year, prefecture and insurer but not on month (TUKI). Every tb1 row
        ' of one insurer and year therefore pairs with the same tb2 row.
        w_strSQL = w_strSQL & " LEFT JOIN JISY08F22D As tb2"
        w_strSQL = w_strSQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' AND binds tighter than OR, so the filter reads as (HCD = chosen insurer AND g選択 = 0) OR
        ' (insurer's SEL = 1 AND g選択 = 1). For example, g選択 = 0 with insurer 5 returns only HCD 5
        ' rows. g選択 = 1 returns every flagged insurer in the prefecture. Any other value matches
        ' nothing. In that case the loop never runs and the method still returns True with nothing
        ' appended. An insurer with no 保険者マスタ row makes the subquery NULL, so it is excluded in
        ' mode 1. The HCD range applies in both modes.
        w_strSQL = w_strSQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        ' The result stays False only until the end is reached. Any failure inside the Try leaves
        ' the method as an exception rather than as a False return.
        J07023CHK = False

        Try

            'SELECT実行
            rrJISY0922 = dbj.ExecuteSql2(w_strSQL)

            '取得データの展開
            If rrJISY0922.HasRows Then

                '■データが取得できた場合

                Do While rrJISY0922.Read

                    '■取得データAの編集
                    '年度
                    Dim w_NENDO As Date = rrJISY0922.Item("tb1_NENDO")

                    'JISY08F22D の取得値
                    Dim w_URATE(31) As String

                    ' Seeding every element with "0" makes an absent or null tb2 value compare as
                    ' zero after Val, instead of failing the conversion.
                    For i As Integer = 0 To 31
                        w_URATE(i) = "0"
                    Next

                    If rrJISY0922.HasRows Then
                        ' The index order follows the SELECT list: index 0 is J0151, 1 to 8 are
                        ' J1501 to J1509 without J1507, and 9 to 16 are J2501 to J2509 without
                        ' J2507. Each value is copied only when not DBNull, and the assignment to
                        ' a String relies on late-bound conversion.
                        If IsDBNull(rrJISY0922.Item("tb2_J0151")) = False Then
                            w_URATE(0) = rrJISY0922.Item("tb2_J0151")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J1501")) = False Then
                            w_URATE(1) = rrJISY0922.Item("tb2_J1501")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J1502")) = False Then
                            w_URATE(2) = rrJISY0922.Item("tb2_J1502")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J1503")) = False Then
                            w_URATE(3) = rrJISY0922.Item("tb2_J1503")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J1504")) = False Then
                            w_URATE(4) = rrJISY0922.Item("tb2_J1504")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J1505")) = False Then
                            w_URATE(5) = rrJISY0922.Item("tb2_J1505")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J1506")) = False Then
                            w_URATE(6) = rrJISY0922.Item("tb2_J1506")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J1508")) = False Then
                            w_URATE(7) = rrJISY0922.Item("tb2_J1508")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J1509")) = False Then
                            w_URATE(8) = rrJISY0922.Item("tb2_J1509")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J2501")) = False Then
                            w_URATE(9) = rrJISY0922.Item("tb2_J2501")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J2502")) = False Then
                            w_URATE(10) = rrJISY0922.Item("tb2_J2502")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J2503")) = False Then
                            w_URATE(11) = rrJISY0922.Item("tb2_J2503")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J2504")) = False Then
                            w_URATE(12) = rrJISY0922.Item("tb2_J2504")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J2505")) = False Then
                            w_URATE(13) = rrJISY0922.Item("tb2_J2505")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J2506")) = False Then
                            w_URATE(14) = rrJISY0922.Item("tb2_J2506")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J2508")) = False Then
                            w_URATE(15) = rrJISY0922.Item("tb2_J2508")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J2509")) = False Then
                            w_URATE(16) = rrJISY0922.Item("tb2_J2509")
                        End If
                        ' Indexes 17 to 23 hold J3501 to J3509, which skip J3506 and J3507 as
                        ' well. The J3x and J4x groups therefore have seven entries each, not
                        ' eight.
                        If IsDBNull(rrJISY0922.Item("tb2_J3501")) = False Then
                            w_URATE(17) = rrJISY0922.Item("tb2_J3501")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J3502")) = False Then
                            w_URATE(18) = rrJISY0922.Item("tb2_J3502")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J3503")) = False Then
                            w_URATE(19) = rrJISY0922.Item("tb2_J3503")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J3504")) = False Then
                            w_URATE(20) = rrJISY0922.Item("tb2_J3504")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J3505")) = False Then
                            w_URATE(21) = rrJISY0922.Item("tb2_J3505")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J3508")) = False Then
                            w_URATE(22) = rrJISY0922.Item("tb2_J3508")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J3509")) = False Then
                            w_URATE(23) = rrJISY0922.Item("tb2_J3509")
                        End If
                        ' Indexes 24 to 30 hold J4501 to J4509, again skipping J4506 and J4507.
                        ' Index 30 is the last one filled, and its value later becomes w_RATE31.
                        If IsDBNull(rrJISY0922.Item("tb2_J4501")) = False Then
                            w_URATE(24) = rrJISY0922.Item("tb2_J4501")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J4502")) = False Then
                            w_URATE(25) = rrJISY0922.Item("tb2_J4502")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J4503")) = False Then
                            w_URATE(26) = rrJISY0922.Item("tb2_J4503")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J4504")) = False Then
                            w_URATE(27) = rrJISY0922.Item("tb2_J4504")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J4505")) = False Then
                            w_URATE(28) = rrJISY0922.Item("tb2_J4505")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J4508")) = False Then
                            w_URATE(29) = rrJISY0922.Item("tb2_J4508")
                        End If
                        If IsDBNull(rrJISY0922.Item("tb2_J4509")) = False Then
                            w_URATE(30) = rrJISY0922.Item("tb2_J4509")
                        End If

                    End If

                    '■J1_金額／件数
                    Dim w_JK_URATE1 As Decimal '一　元被保険者（退職を除く)＿総数
                    Dim w_JK_URATE2 As Decimal  '１　元高齢＿　一般＿総数
                    Dim w_JK_URATE3 As Decimal  '２．元高齢＿　一般＿年齢不詳を除く
                    Dim w_JK_URATE4 As Decimal  '３．元高齢＿　退職＿総数
                    Dim w_JK_URATE5 As Decimal  '４．元高齢＿　退職＿年齢不詳を除く
                    Dim w_JK_URATE6 As Decimal  '二　前期高齢者＿　総数
                    Dim w_JK_URATE7 As Decimal '三　70～74歳＿　一般・退職被保険者等
                    Dim w_JK_URATE8 As Decimal
                    Dim w_JK_URATE9 As Decimal

                    '=手続入院件数/入院件数
                    If rrJISY0922.Item("tb1_J0011") <> 0 Then
                        w_JK_URATE1 = Round(rrJISY0922.Item("tb1_J0012") / rrJISY0922.Item("tb1_J0011"), 2, 0)
                    Else
                        w_JK_URATE1 = 0
                    End If

                    '=手続入院件数/入院件数
                    If rrJISY0922.Item("tb1_J0021") <> 0 Then
                        w_JK_URATE2 = Round(rrJISY0922.Item("tb1_J0022") / rrJISY0922.Item("tb1_J0021"), 2, 0)
                    Else
                        w_JK_URATE2 = 0
                    End If

                    '=手続入院件数/入院件数
                    If rrJISY0922.Item("tb1_J0031") <> 0 Then
                        w_JK_URATE3 = Round(rrJISY0922.Item("tb1_J0032") / rrJISY0922.Item("tb1_J0031"), 2, 0)
                    Else
                        w_JK_URATE3 = 0
                    End If

                    '=手続入院件数/入院件数
                    If rrJISY0922.Item("tb1_J0041") <> 0 Then
                        w_JK_URATE4 = Round(rrJISY0922.Item("tb1_J0042") / rrJISY0922.Item("tb1_J0041"), 2, 0)
                    Else
                        w_JK_URATE4 = 0
                    End If

                    '=手続入院件数/入院件数
                    If rrJISY0922.Item("tb1_J0051") <> 0 Then
                        w_JK_URATE5 = Round(rrJISY0922.Item("tb1_J0052") / rrJISY0922.Item("tb1_J0051"), 2, 0)
                    Else
                        w_JK_URATE5 = 0
                    End If


                    '=手続入院件数/入院件数
                    If rrJISY0922.Item("tb1_J0131") <> 0 Then
                        w_JK_URATE6 = Round(rrJISY0922.Item("tb1_J0132") / rrJISY0922.Item("tb1_J0131"), 2, 0)
                    Else
                        w_JK_URATE6 = 0
                    End If

                    '=手続入院件数/入院件数
                    If rrJISY0922.Item("tb1_J0141") <> 0 Then
                        w_JK_URATE7 = Round(rrJISY0922.Item("tb1_J0142") / rrJISY0922.Item("tb1_J0141"), 2, 0)
                    Else
                        w_JK_URATE7 = 0
                    End If

                    '=手続入院件数/入院件数
                    If rrJISY0922.Item("tb1_J0161") <> 0 Then
                        w_JK_URATE8 = Round(rrJISY0922.Item("tb1_J0162") / rrJISY0922.Item("tb1_J0161"), 2, 0)
                    Else
                        w_JK_URATE8 = 0
                    End If

                    '=手続入院件数/入院件数
                    If rrJISY0922.Item("tb1_J0171") <> 0 Then
                        w_JK_URATE9 = Round(rrJISY0922.Item("tb1_J0172") / rrJISY0922.Item("tb1_J0171"), 2, 0)
                    Else
                        w_JK_URATE9 = 0
                    End If

                    ' Val reads the leading numeric part of each string and returns a Double,
                    ' which is stored as Decimal. The seeded "0" gives 0. w_RATE1 is used with
                    ' 8-decimal formatting in slot 6, and w_RATE2 to w_RATE9 feed slots 7 to 15.
                    Dim w_RATE1 As Decimal = Val(w_URATE(0))
                    Dim w_RATE2 As Decimal = Val(w_URATE(1))
                    Dim w_RATE3 As Decimal = Val(w_URATE(2))
                    Dim w_RATE4 As Decimal = Val(w_URATE(3))
                    Dim w_RATE5 As Decimal = Val(w_URATE(4))
                    Dim w_RATE6 As Decimal = Val(w_URATE(5))
                    Dim w_RATE7 As Decimal = Val(w_URATE(6))
                    Dim w_RATE8 As Decimal = Val(w_URATE(7))
                    Dim w_RATE9 As Decimal = Val(w_URATE(8))
                    ' w_RATE10 to w_RATE17 feed slots 16 to 24, and w_RATE18 to w_RATE31 feed
                    ' slots 35 to 48, in the same order as their w_URATE indexes.
                    Dim w_RATE10 As Decimal = Val(w_URATE(9))
                    Dim w_RATE11 As Decimal = Val(w_URATE(10))
                    Dim w_RATE12 As Decimal = Val(w_URATE(11))
                    Dim w_RATE13 As Decimal = Val(w_URATE(12))
                    Dim w_RATE14 As Decimal = Val(w_URATE(13))
                    Dim w_RATE15 As Decimal = Val(w_URATE(14))
                    Dim w_RATE16 As Decimal = Val(w_URATE(15))
                    Dim w_RATE17 As Decimal = Val(w_URATE(16))
                    Dim w_RATE18 As Decimal = Val(w_URATE(17))
                    Dim w_RATE19 As Decimal = Val(w_URATE(18))
                    Dim w_RATE20 As Decimal = Val(w_URATE(19))
                    Dim w_RATE21 As Decimal = Val(w_URATE(20))
                    Dim w_RATE22 As Decimal = Val(w_URATE(21))
                    Dim w_RATE23 As Decimal = Val(w_URATE(22))
                    Dim w_RATE24 As Decimal = Val(w_URATE(23))
                    Dim w_RATE25 As Decimal = Val(w_URATE(24))
                    Dim w_RATE26 As Decimal = Val(w_URATE(25))
                    Dim w_RATE27 As Decimal = Val(w_URATE(26))
                    Dim w_RATE28 As Decimal = Val(w_URATE(27))
                    Dim w_RATE29 As Decimal = Val(w_URATE(28))
                    Dim w_RATE30 As Decimal = Val(w_URATE(29))
                    Dim w_RATE31 As Decimal = Val(w_URATE(30))

                    ' OUTCNT is the column index for this row. It keeps its value between calls,
                    ' so this method's columns follow those written before it.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension. The first dimension must
                    ' therefore already have an upper bound of 400, or the array must be Nothing.
                    ' Rows 326 to 400 are not written by this method.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Rows 0 to 5 identify the column: year, month, prefecture code, insurer code,
                    ' and a fixed number and name for this form.
                    HJERRW(0, OUTCNT) = rrJISY0922.Item("tb1_NENDO")                   '年度
                    If IsDBNull(rrJISY0922.Item("tb1_TUKI")) = False Then
                        ' A null TUKI is stored as an empty string, so later readers of row 1 get
                        ' text rather than DBNull.
                        HJERRW(1, OUTCNT) = rrJISY0922.Item("tb1_TUKI")            '取得月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If

                    HJERRW(2, OUTCNT) = rrJISY0922.Item("tb1_TCD")                                          '都道府県コード
                    HJERRW(3, OUTCNT) = rrJISY0922.Item("tb1_HCD")                                          '保険者コード
                    HJERRW(4, OUTCNT) = 302                                                                 '様式番号
                    HJERRW(5, OUTCNT) = "様式第７－２（その３）"                                            '様式名

                    ' From row 6 onward each check slot k uses four rows. Row k holds the check
                    ' code, k + 80 the tb1 value, k + 160 the value it is compared with, and k +
                    ' 240 the mark. For slot 6 these are rows 6, 86, 166 and 246. Slots run up to
                    ' 85, which uses row 325.
                    HJERRW(6, OUTCNT) = "EJ72301"
                    ' Adding 0 makes the late-bound column value numeric before Val and
                    ' formatting. This slot alone uses eight decimals, so 0.5 shows as
                    ' "0.50000000" and 1234.5 as "1,234.50000000".
                    HJERRW(86, OUTCNT) = Val(rrJISY0922.Item("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(w_RATE1).ToString("#,0.00000000")
                    ' An equality check marks "○" when the tb1 value equals the converted tb2
                    ' value and "×" otherwise. With no matching tb2 row, any nonzero tb1 value
                    ' gets "×".
                    HJERRW(246, OUTCNT) = If(rrJISY0922.Item("tb1_J0001") + 0 = w_RATE1, "○", "×")   '　一致チェック

                    ' Slots 7 to 9 compare J0021, J0022 and J0023 with w_RATE2 to w_RATE4. The
                    ' "#,0" format drops decimals and groups thousands, so 1234567 shows as
                    ' "1,234,567".
                    HJERRW(7, OUTCNT) = "EJ72302"
                    HJERRW(87, OUTCNT) = Val(rrJISY0922.Item("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(w_RATE2).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(rrJISY0922.Item("tb1_J0021") + 0 = w_RATE2, "○", "×")   '　一致チェック

                    HJERRW(8, OUTCNT) = "EJ72303"
                    HJERRW(88, OUTCNT) = Val(rrJISY0922.Item("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(w_RATE3).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(rrJISY0922.Item("tb1_J0022") + 0 = w_RATE3, "○", "×")   '　一致チェック

                    HJERRW(9, OUTCNT) = "EJ72304"
                    HJERRW(89, OUTCNT) = Val(rrJISY0922.Item("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(w_RATE4).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(rrJISY0922.Item("tb1_J0023") + 0 = w_RATE4, "○", "×")   '　一致チェック

                    ' Slot 10 is blanked in all four of its rows, so positions stay aligned with
                    ' the code numbers: EJ72305 is skipped.
                    HJERRW(10, OUTCNT) = ""      '空欄
                    HJERRW(90, OUTCNT) = ""      '空欄
                    HJERRW(170, OUTCNT) = ""   '空欄
                    HJERRW(250, OUTCNT) = ""    '空欄

                    ' Slots 11 to 15 compare J0025 to J0029 with w_RATE5 to w_RATE9.
                    HJERRW(11, OUTCNT) = "EJ72306"
                    HJERRW(91, OUTCNT) = Val(rrJISY0922.Item("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(w_RATE5).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(rrJISY0922.Item("tb1_J0025") + 0 = w_RATE5, "○", "×")   '　一致チェック

                    HJERRW(12, OUTCNT) = "EJ72307"
                    HJERRW(92, OUTCNT) = Val(rrJISY0922.Item("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(w_RATE6).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(rrJISY0922.Item("tb1_J0026") + 0 = w_RATE6, "○", "×")   '　一致チェック

                    HJERRW(13, OUTCNT) = "EJ72308"
                    HJERRW(93, OUTCNT) = Val(rrJISY0922.Item("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(w_RATE7).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(rrJISY0922.Item("tb1_J0027") + 0 = w_RATE7, "○", "×")   '　一致チェック

                    HJERRW(14, OUTCNT) = "EJ72309"
                    HJERRW(94, OUTCNT) = Val(rrJISY0922.Item("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(w_RATE8).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(rrJISY0922.Item("tb1_J0028") + 0 = w_RATE8, "○", "×")   '　一致チェック

                    HJERRW(15, OUTCNT) = "EJ72310"
                    HJERRW(95, OUTCNT) = Val(rrJISY0922.Item("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(w_RATE9).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(rrJISY0922.Item("tb1_J0029") + 0 = w_RATE9, "○", "×")   '　一致チェック

                    ' Slots 16 to 18 compare J0041 to J0043 with w_RATE10 to w_RATE12. This is
                    ' where the tb2 J25xx group starts.
                    HJERRW(16, OUTCNT) = "EJ72311"
                    HJERRW(96, OUTCNT) = Val(rrJISY0922.Item("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(w_RATE10).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(rrJISY0922.Item("tb1_J0041") + 0 = w_RATE10, "○", "×")   '　一致チェック

                    HJERRW(17, OUTCNT) = "EJ72312"
                    HJERRW(97, OUTCNT) = Val(rrJISY0922.Item("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(w_RATE11).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(rrJISY0922.Item("tb1_J0042") + 0 = w_RATE11, "○", "×")   '　一致チェック

                    HJERRW(18, OUTCNT) = "EJ72313"
                    HJERRW(98, OUTCNT) = Val(rrJISY0922.Item("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(w_RATE12).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(rrJISY0922.Item("tb1_J0043") + 0 = w_RATE12, "○", "×")   '　一致チェック

                    ' Slot 19 (EJ72314) is blanked in the same way as slot 10.
                    HJERRW(19, OUTCNT) = ""      ' 空欄
                    HJERRW(99, OUTCNT) = ""      ' 空欄
                    HJERRW(179, OUTCNT) = ""   ' 空欄
                    HJERRW(259, OUTCNT) = ""    ' 空欄

                    ' Slots 20 to 24 compare J0045 to J0049 with w_RATE13 to w_RATE17.
                    HJERRW(20, OUTCNT) = "EJ72315"
                    HJERRW(100, OUTCNT) = Val(rrJISY0922.Item("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(w_RATE13).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(rrJISY0922.Item("tb1_J0045") + 0 = w_RATE13, "○", "×")   '　一致チェック

                    HJERRW(21, OUTCNT) = "EJ72316"
                    HJERRW(101, OUTCNT) = Val(rrJISY0922.Item("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(w_RATE14).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(rrJISY0922.Item("tb1_J0046") + 0 = w_RATE14, "○", "×")   '　一致チェック

                    HJERRW(22, OUTCNT) = "EJ72317"
                    HJERRW(102, OUTCNT) = Val(rrJISY0922.Item("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(w_RATE15).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(rrJISY0922.Item("tb1_J0047") + 0 = w_RATE15, "○", "×")   '　一致チェック

                    HJERRW(23, OUTCNT) = "EJ72318"
                    HJERRW(103, OUTCNT) = Val(rrJISY0922.Item("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(w_RATE16).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(rrJISY0922.Item("tb1_J0048") + 0 = w_RATE16, "○", "×")   '　一致チェック

                    HJERRW(24, OUTCNT) = "EJ72319"
                    HJERRW(104, OUTCNT) = Val(rrJISY0922.Item("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(w_RATE17).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(rrJISY0922.Item("tb1_J0049") + 0 = w_RATE17, "○", "×")   '　一致チェック

                    ' Slots 25 to 29 check that J0013, J0023, J0033, J0043 and J0053 are not
                    ' negative. The expected row shows a constant "0", and a negative value gets
                    ' "△" rather than "×". For example, -3 shows "-3" against "0" and gets "△".
                    HJERRW(25, OUTCNT) = "EJ72320"
                    HJERRW(105, OUTCNT) = Val(rrJISY0922.Item("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(rrJISY0922.Item("tb1_J0013") + 0 >= 0, "○", "△")   '　　チェック

                    HJERRW(26, OUTCNT) = "EJ72321"
                    HJERRW(106, OUTCNT) = Val(rrJISY0922.Item("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(rrJISY0922.Item("tb1_J0023") + 0 >= 0, "○", "△")   '　　チェック

                    HJERRW(27, OUTCNT) = "EJ72322"
                    HJERRW(107, OUTCNT) = Val(rrJISY0922.Item("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(rrJISY0922.Item("tb1_J0033") + 0 >= 0, "○", "△")   '　　チェック

                    HJERRW(28, OUTCNT) = "EJ72323"
                    HJERRW(108, OUTCNT) = Val(rrJISY0922.Item("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(rrJISY0922.Item("tb1_J0043") + 0 >= 0, "○", "△")   '　　チェック

                    HJERRW(29, OUTCNT) = "EJ72324"
                    HJERRW(109, OUTCNT) = Val(rrJISY0922.Item("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(rrJISY0922.Item("tb1_J0053") + 0 >= 0, "○", "△")   '　　チェック

                    ' Slots 30 to 34 require each J00x1 to be at least the matching J00x7, for x
                    ' from 1 to 5. For example, J0011 = 10 and J0017 = 12 gives "△", while equal
                    ' values give "○".
                    HJERRW(30, OUTCNT) = "EJ72325"
                    HJERRW(110, OUTCNT) = Val(rrJISY0922.Item("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(rrJISY0922.Item("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(rrJISY0922.Item("tb1_J0011") + 0 >= rrJISY0922.Item("tb1_J0017") + 0, "○", "△")   '　　チェック

                    HJERRW(31, OUTCNT) = "EJ72326"
                    HJERRW(111, OUTCNT) = Val(rrJISY0922.Item("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(rrJISY0922.Item("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(rrJISY0922.Item("tb1_J0021") + 0 >= rrJISY0922.Item("tb1_J0027") + 0, "○", "△")   '　　チェック

                    HJERRW(32, OUTCNT) = "EJ72327"
                    HJERRW(112, OUTCNT) = Val(rrJISY0922.Item("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(rrJISY0922.Item("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(rrJISY0922.Item("tb1_J0031") + 0 >= rrJISY0922.Item("tb1_J0037") + 0, "○", "△")   '　　チェック

                    HJERRW(33, OUTCNT) = "EJ72328"
                    HJERRW(113, OUTCNT) = Val(rrJISY0922.Item("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(rrJISY0922.Item("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(rrJISY0922.Item("tb1_J0041") + 0 >= rrJISY0922.Item("tb1_J0047") + 0, "○", "△")   '　　チェック

                    HJERRW(34, OUTCNT) = "EJ72329"
                    HJERRW(114, OUTCNT) = Val(rrJISY0922.Item("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(rrJISY0922.Item("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(rrJISY0922.Item("tb1_J0051") + 0 >= rrJISY0922.Item("tb1_J0057") + 0, "○", "△")   '　　チェック

                    ' Slots 35 to 48 compare J0081 to J0109 with w_RATE18 to w_RATE31, which come
                    ' from the J35xx and J45xx tb2 columns.
                    HJERRW(35, OUTCNT) = "EJ72330"
                    HJERRW(115, OUTCNT) = Val(rrJISY0922.Item("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(w_RATE18).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(rrJISY0922.Item("tb1_J0081") + 0 = w_RATE18, "○", "×")   '　一致チェック

                    HJERRW(36, OUTCNT) = "EJ72331"
                    HJERRW(116, OUTCNT) = Val(rrJISY0922.Item("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(w_RATE19).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(rrJISY0922.Item("tb1_J0082") + 0 = w_RATE19, "○", "×")   '　一致チェック

                    HJERRW(37, OUTCNT) = "EJ72332"
                    HJERRW(117, OUTCNT) = Val(rrJISY0922.Item("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(w_RATE20).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(rrJISY0922.Item("tb1_J0083") + 0 = w_RATE20, "○", "×")   '　一致チェック

                    HJERRW(38, OUTCNT) = "EJ72333"
                    HJERRW(118, OUTCNT) = Val(rrJISY0922.Item("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(w_RATE21).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(rrJISY0922.Item("tb1_J0085") + 0 = w_RATE21, "○", "×")   '　一致チェック

                    HJERRW(39, OUTCNT) = "EJ72334"
                    HJERRW(119, OUTCNT) = Val(rrJISY0922.Item("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(w_RATE22).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(rrJISY0922.Item("tb1_J0086") + 0 = w_RATE22, "○", "×")   '　一致チェック

                    HJERRW(40, OUTCNT) = "EJ72335"
                    HJERRW(120, OUTCNT) = Val(rrJISY0922.Item("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(w_RATE23).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(rrJISY0922.Item("tb1_J0088") + 0 = w_RATE23, "○", "×")   '　一致チェック

                    HJERRW(41, OUTCNT) = "EJ72336"
                    HJERRW(121, OUTCNT) = Val(rrJISY0922.Item("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(w_RATE24).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(rrJISY0922.Item("tb1_J0089") + 0 = w_RATE24, "○", "×")   '　一致チェック

                    HJERRW(42, OUTCNT) = "EJ72337"
                    HJERRW(122, OUTCNT) = Val(rrJISY0922.Item("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(w_RATE25).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(rrJISY0922.Item("tb1_J0101") + 0 = w_RATE25, "○", "×")   '　一致チェック

                    HJERRW(43, OUTCNT) = "EJ72338"
                    HJERRW(123, OUTCNT) = Val(rrJISY0922.Item("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(w_RATE26).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(rrJISY0922.Item("tb1_J0102") + 0 = w_RATE26, "○", "×")   '　一致チェック

                    HJERRW(44, OUTCNT) = "EJ72339"
                    HJERRW(124, OUTCNT) = Val(rrJISY0922.Item("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(w_RATE27).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(rrJISY0922.Item("tb1_J0103") + 0 = w_RATE27, "○", "×")   '　一致チェック

                    HJERRW(45, OUTCNT) = "EJ72340"
                    HJERRW(125, OUTCNT) = Val(rrJISY0922.Item("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(w_RATE28).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(rrJISY0922.Item("tb1_J0105") + 0 = w_RATE28, "○", "×")   '　一致チェック

                    HJERRW(46, OUTCNT) = "EJ72341"
                    HJERRW(126, OUTCNT) = Val(rrJISY0922.Item("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(w_RATE29).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(rrJISY0922.Item("tb1_J0106") + 0 = w_RATE29, "○", "×")   '　一致チェック

                    HJERRW(47, OUTCNT) = "EJ72342"
                    HJERRW(127, OUTCNT) = Val(rrJISY0922.Item("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(w_RATE30).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(rrJISY0922.Item("tb1_J0108") + 0 = w_RATE30, "○", "×")   '　一致チェック

                    HJERRW(48, OUTCNT) = "EJ72343"
                    HJERRW(128, OUTCNT) = Val(rrJISY0922.Item("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(w_RATE31).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(rrJISY0922.Item("tb1_J0109") + 0 = w_RATE31, "○", "×")   '　一致チェック

                    ' In slots 49 to 53 the code appears only when both columns are nonzero. The
                    ' mark is still computed either way and uses a strict greater-than. For
                    ' example, J0071 = 0 and J0072 = 0 leave the code empty but give "△". And
                    ' evaluates both operands.
                    HJERRW(49, OUTCNT) = If(rrJISY0922.Item("tb1_J0071") + 0 <> 0 And rrJISY0922.Item("tb1_J0072") + 0 <> 0, "EJ72344", "")
                    HJERRW(129, OUTCNT) = Val(rrJISY0922.Item("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(rrJISY0922.Item("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(rrJISY0922.Item("tb1_J0071") + 0 > rrJISY0922.Item("tb1_J0072") + 0, "○", "△")

                    HJERRW(50, OUTCNT) = If(rrJISY0922.Item("tb1_J0081") + 0 <> 0 And rrJISY0922.Item("tb1_J0082") + 0 <> 0, "EJ72345", "")
                    HJERRW(130, OUTCNT) = Val(rrJISY0922.Item("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(rrJISY0922.Item("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(rrJISY0922.Item("tb1_J0081") + 0 > rrJISY0922.Item("tb1_J0082") + 0, "○", "△")

                    HJERRW(51, OUTCNT) = If(rrJISY0922.Item("tb1_J0091") + 0 <> 0 And rrJISY0922.Item("tb1_J0092") + 0 <> 0, "EJ72346", "")
                    HJERRW(131, OUTCNT) = Val(rrJISY0922.Item("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(rrJISY0922.Item("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(rrJISY0922.Item("tb1_J0091") + 0 > rrJISY0922.Item("tb1_J0092") + 0, "○", "△")

                    HJERRW(52, OUTCNT) = If(rrJISY0922.Item("tb1_J0101") + 0 <> 0 And rrJISY0922.Item("tb1_J0102") + 0 <> 0, "EJ72347", "")
                    HJERRW(132, OUTCNT) = Val(rrJISY0922.Item("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(rrJISY0922.Item("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(rrJISY0922.Item("tb1_J0101") + 0 > rrJISY0922.Item("tb1_J0102") + 0, "○", "△")

                    HJERRW(53, OUTCNT) = If(rrJISY0922.Item("tb1_J0111") + 0 <> 0 And rrJISY0922.Item("tb1_J0112") + 0 <> 0, "EJ72348", "")
                    HJERRW(133, OUTCNT) = Val(rrJISY0922.Item("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(rrJISY0922.Item("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(rrJISY0922.Item("tb1_J0111") + 0 > rrJISY0922.Item("tb1_J0112") + 0, "○", "△")

                    ' Slots 54 and 55 check that J0191 and J0192 equal the sums of four other
                    ' columns. For example, J0061 = 10, J0121 = 20, J0151 = 30 and J0181 = 40 give
                    ' an expected value of 100, so J0191 = 100 gets "○".
                    HJERRW(54, OUTCNT) = "EJ72349"
                    HJERRW(134, OUTCNT) = Val(rrJISY0922.Item("tb1_J0191") + 0).ToString("#,0")
                    HJERRW(214, OUTCNT) = Val(rrJISY0922.Item("tb1_J0061") + rrJISY0922.Item("tb1_J0121") + rrJISY0922.Item("tb1_J0151") + rrJISY0922.Item("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(294, OUTCNT) = If(rrJISY0922.Item("tb1_J0191") + 0 = rrJISY0922.Item("tb1_J0061") + rrJISY0922.Item("tb1_J0121") + rrJISY0922.Item("tb1_J0151") + rrJISY0922.Item("tb1_J0181") + 0, "○", "×")   '　一致チェック

                    HJERRW(55, OUTCNT) = "EJ72350"
                    HJERRW(135, OUTCNT) = Val(rrJISY0922.Item("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(rrJISY0922.Item("tb1_J0062") + rrJISY0922.Item("tb1_J0122") + rrJISY0922.Item("tb1_J0152") + rrJISY0922.Item("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(rrJISY0922.Item("tb1_J0192") + 0 = rrJISY0922.Item("tb1_J0062") + rrJISY0922.Item("tb1_J0122") + rrJISY0922.Item("tb1_J0152") + rrJISY0922.Item("tb1_J0182") + 0, "○", "×")   '　一致チェック

                    ' Slots 56 to 59 repeat the not-negative check for J0133, J0143, J0163 and
                    ' J0173.
                    HJERRW(56, OUTCNT) = "EJ72351"
                    HJERRW(136, OUTCNT) = Val(rrJISY0922.Item("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(rrJISY0922.Item("tb1_J0133") + 0 >= 0, "○", "△")

                    HJERRW(57, OUTCNT) = "EJ72352"
                    HJERRW(137, OUTCNT) = Val(rrJISY0922.Item("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(rrJISY0922.Item("tb1_J0143") + 0 >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = "EJ72353"
                    HJERRW(138, OUTCNT) = Val(rrJISY0922.Item("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(rrJISY0922.Item("tb1_J0163") + 0 >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = "EJ72354"
                    HJERRW(139, OUTCNT) = Val(rrJISY0922.Item("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(rrJISY0922.Item("tb1_J0173") + 0 >= 0, "○", "△")

                    ' Slots 60 to 63 require J0131, J0141, J0161 and J0171 to be at least J0137,
                    ' J0147, J0167 and J0177 respectively.
                    HJERRW(60, OUTCNT) = "EJ72355"
                    HJERRW(140, OUTCNT) = Val(rrJISY0922.Item("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(rrJISY0922.Item("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(rrJISY0922.Item("tb1_J0131") + 0 >= rrJISY0922.Item("tb1_J0137") + 0, "○", "△")

                    HJERRW(61, OUTCNT) = "EJ72356"
                    HJERRW(141, OUTCNT) = Val(rrJISY0922.Item("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(rrJISY0922.Item("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(rrJISY0922.Item("tb1_J0141") + 0 >= rrJISY0922.Item("tb1_J0147") + 0, "○", "△")

                    HJERRW(62, OUTCNT) = "EJ72357"
                    HJERRW(142, OUTCNT) = Val(rrJISY0922.Item("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(rrJISY0922.Item("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(rrJISY0922.Item("tb1_J0161") + 0 >= rrJISY0922.Item("tb1_J0167") + 0, "○", "△")

                    HJERRW(63, OUTCNT) = "EJ72358"
                    HJERRW(143, OUTCNT) = Val(rrJISY0922.Item("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(rrJISY0922.Item("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(rrJISY0922.Item("tb1_J0171") + 0 >= rrJISY0922.Item("tb1_J0177") + 0, "○", "△")

                    ' Slots 64 to 71 are not assigned here, so for a new column they keep whatever
                    ' default the ReDim gave. The ratio slots show a code only when the
                    ' denominator is nonzero.
                    HJERRW(72, OUTCNT) = If(rrJISY0922.Item("tb1_J0011") <> 0, "EJ72367", "")
                    HJERRW(152, OUTCNT) = Val(w_JK_URATE1 + 0).ToString("#,0.00")
                    ' The displayed range is fixed text. The test itself is 0.7 or more and less
                    ' than 0.9, so 0.89 gets "○" and 0.90 gets "△". A zero-denominator ratio of 0
                    ' gets "△" with no code.
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(312, OUTCNT) = If(CDec(w_JK_URATE1 + 0) >= 0.7 And CDec(w_JK_URATE1 + 0) < 0.9, "○", "△")

                    HJERRW(73, OUTCNT) = If(rrJISY0922.Item("tb1_J0021") <> 0, "EJ72368", "")
                    HJERRW(153, OUTCNT) = Val(w_JK_URATE2 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(313, OUTCNT) = If(CDec(w_JK_URATE2 + 0) >= 0.7 And CDec(w_JK_URATE2 + 0) < 0.9, "○", "△")

                    HJERRW(74, OUTCNT) = If(rrJISY0922.Item("tb1_J0031") <> 0, "EJ72369", "")
                    HJERRW(154, OUTCNT) = Val(w_JK_URATE3 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(314, OUTCNT) = If(CDec(w_JK_URATE3 + 0) >= 0.7 And CDec(w_JK_URATE3 + 0) < 0.9, "○", "△")

                    HJERRW(75, OUTCNT) = If(rrJISY0922.Item("tb1_J0041") <> 0, "EJ72370", "")
                    HJERRW(155, OUTCNT) = Val(w_JK_URATE4 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(315, OUTCNT) = If(CDec(w_JK_URATE4 + 0) >= 0.7 And CDec(w_JK_URATE4 + 0) < 0.9, "○", "△")

                    HJERRW(76, OUTCNT) = If(rrJISY0922.Item("tb1_J0051") <> 0, "EJ72371", "")
                    HJERRW(156, OUTCNT) = Val(w_JK_URATE5 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(316, OUTCNT) = If(CDec(w_JK_URATE5 + 0) >= 0.7 And CDec(w_JK_URATE5 + 0) < 0.9, "○", "△")

                    ' Slots 77 to 81 are blanked in all four rows, code numbers EJ72372 to
                    ' EJ72376.
                    HJERRW(77, OUTCNT) = ""      ' 空欄
                    HJERRW(157, OUTCNT) = ""   ' 空欄
                    HJERRW(237, OUTCNT) = ""    ' 空欄
                    HJERRW(317, OUTCNT) = ""

                    HJERRW(78, OUTCNT) = ""      ' 空欄
                    HJERRW(158, OUTCNT) = ""   ' 空欄
                    HJERRW(238, OUTCNT) = ""    ' 空欄
                    HJERRW(318, OUTCNT) = ""

                    HJERRW(79, OUTCNT) = ""      ' 空欄
                    HJERRW(159, OUTCNT) = ""   ' 空欄
                    HJERRW(239, OUTCNT) = ""    ' 空欄
                    HJERRW(319, OUTCNT) = ""

                    HJERRW(80, OUTCNT) = ""      ' 空欄
                    HJERRW(160, OUTCNT) = ""   ' 空欄
                    HJERRW(240, OUTCNT) = ""    ' 空欄
                    HJERRW(320, OUTCNT) = ""

                    HJERRW(81, OUTCNT) = ""      ' 空欄
                    HJERRW(161, OUTCNT) = ""   ' 空欄
                    HJERRW(241, OUTCNT) = ""    ' 空欄
                    HJERRW(321, OUTCNT) = ""

                    ' Slots 82 to 85 apply the same range check to the ratios w_JK_URATE6 to
                    ' w_JK_URATE9.
                    HJERRW(82, OUTCNT) = If(rrJISY0922.Item("tb1_J0131") <> 0, "EJ72377", "")
                    HJERRW(162, OUTCNT) = Val(w_JK_URATE6 + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(322, OUTCNT) = If(CDec(w_JK_URATE6 + 0) >= 0.7 And CDec(w_JK_URATE6 + 0) < 0.9, "○", "△")

                    HJERRW(83, OUTCNT) = If(rrJISY0922.Item("tb1_J0141") <> 0, "EJ72378", "")
                    HJERRW(163, OUTCNT) = Val(w_JK_URATE7 + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(323, OUTCNT) = If(CDec(w_JK_URATE7 + 0) >= 0.7 And CDec(w_JK_URATE7 + 0) < 0.9, "○", "△")

                    HJERRW(84, OUTCNT) = If(rrJISY0922.Item("tb1_J0161") <> 0, "EJ72379", "")
                    HJERRW(164, OUTCNT) = Val(w_JK_URATE8 + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(324, OUTCNT) = If(CDec(w_JK_URATE8 + 0) >= 0.7 And CDec(w_JK_URATE8 + 0) < 0.9, "○", "△")

                    HJERRW(85, OUTCNT) = If(rrJISY0922.Item("tb1_J0171") <> 0, "EJ72380", "")
                    HJERRW(165, OUTCNT) = Val(w_JK_URATE9 + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(325, OUTCNT) = If(CDec(w_JK_URATE9 + 0) >= 0.7 And CDec(w_JK_URATE9 + 0) < 0.9, "○", "△")

                Loop

            End If

            ' The reader is disposed and cleared on the normal path, so the Finally check finds
            ' Nothing and does not dispose it a second time.
            rrJISY0922.Dispose()
            rrJISY0922 = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Columns already appended before the failure stay in HJERRW, and
            ' OUTCNT is not rolled back.
            Throw New Exception("J07023CHK " & ex.Message, ex)
        Finally
            ' This runs when an exception skipped the normal Dispose, so the reader is still
            ' closed on the failure path.
            If Not rrJISY0922 Is Nothing Then
                rrJISY0922.Dispose()
            End If
        End Try

        ' True is reached only after every row has been processed, or when the query returned no
        ' rows at all.
        J07023CHK = True

    End Function

End Class
