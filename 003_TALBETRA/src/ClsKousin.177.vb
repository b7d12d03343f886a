' J07032更 reads the JISY08A rows for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with gikbn1
' deciding which HCD values qualify, and rewrites each row's derived columns in place. For every
' row it takes stored inputs from the reader, fetches more figures from JISY08F112 through Refer2
' for the same NENDO, TCD and HCD, and picks a rate from 基礎率 by HCD band. From these it builds
' differences, 80% and rate-weighted amounts, group sums, grand totals and a final ratio. It then
' sends one UPDATE per row, keyed by PKSEQ, through db.ExecuteSql while the reader from
' db.ExecuteSql2 is still open. Option Strict Off lets Object values from the reader and from
' Refer2 convert implicitly to Decimal and DateTime.
Option Strict Off
Imports System.Data.Odbc
Imports TALBETRA.MainModule

Partial Public Class ClsKousin

    '2015/10/30 追加ここから
    '現在の標準報酬月額(全国平均)
    Public Function J07032更(gikbn1 As Integer) As Boolean
        ' Assigned only inside the Try, so it can still be Nothing when the Finally block runs.
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after the loop has finished, and the Catch always rethrows, so a
        ' normal return always carries True, including when no row matched.
        Dim ii As Boolean = False

        ' Every selected column is aliased as tb1_<name>, and the loop reads values only through
        ' these aliases, so renaming a column here means renaming its dr(...) lookup as well.
        Dim strSQL As String
        '*** SELECT ***
        strSQL = "select "
        ' PKSEQ is read back at the end to key the UPDATE to the row its values were computed
        ' from.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J0001 as tb1_J0001"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0015 as tb1_J0015"
        strSQL &= ",tb1.J0016 as tb1_J0016"
        strSQL &= ",tb1.J0017 as tb1_J0017"
        strSQL &= ",tb1.J0018 as tb1_J0018"
        strSQL &= ",tb1.J0019 as tb1_J0019"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0023 as tb1_J0023"
        strSQL &= ",tb1.J0025 as tb1_J0025"
        strSQL &= ",tb1.J0026 as tb1_J0026"
        strSQL &= ",tb1.J0027 as tb1_J0027"
        strSQL &= ",tb1.J0028 as tb1_J0028"
        strSQL &= ",tb1.J0029 as tb1_J0029"
        strSQL &= ",tb1.J0031 as tb1_J0031"
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.J0033 as tb1_J0033"
        strSQL &= ",tb1.J0035 as tb1_J0035"
        strSQL &= ",tb1.J0036 as tb1_J0036"
        strSQL &= ",tb1.J0037 as tb1_J0037"
        strSQL &= ",tb1.J0038 as tb1_J0038"
        strSQL &= ",tb1.J0039 as tb1_J0039"
        strSQL &= ",tb1.J0041 as tb1_J0041"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0043 as tb1_J0043"
        strSQL &= ",tb1.J0045 as tb1_J0045"
        strSQL &= ",tb1.J0046 as tb1_J0046"
        strSQL &= ",tb1.J0047 as tb1_J0047"
        strSQL &= ",tb1.J0048 as tb1_J0048"
        strSQL &= ",tb1.J0049 as tb1_J0049"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0053 as tb1_J0053"
        strSQL &= ",tb1.J0055 as tb1_J0055"
        strSQL &= ",tb1.J0056 as tb1_J0056"
        strSQL &= ",tb1.J0057 as tb1_J0057"
        strSQL &= ",tb1.J0058 as tb1_J0058"
        strSQL &= ",tb1.J0059 as tb1_J0059"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0063 as tb1_J0063"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0075 as tb1_J0075"
        strSQL &= ",tb1.J0076 as tb1_J0076"
        strSQL &= ",tb1.J0078 as tb1_J0078"
        strSQL &= ",tb1.J0079 as tb1_J0079"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0085 as tb1_J0085"
        strSQL &= ",tb1.J0086 as tb1_J0086"
        strSQL &= ",tb1.J0088 as tb1_J0088"
        strSQL &= ",tb1.J0089 as tb1_J0089"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0095 as tb1_J0095"
        strSQL &= ",tb1.J0096 as tb1_J0096"
        strSQL &= ",tb1.J0098 as tb1_J0098"
        strSQL &= ",tb1.J0099 as tb1_J0099"
        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0102 as tb1_J0102"
        strSQL &= ",tb1.J0103 as tb1_J0103"
        strSQL &= ",tb1.J0105 as tb1_J0105"
        strSQL &= ",tb1.J0106 as tb1_J0106"
        strSQL &= ",tb1.J0108 as tb1_J0108"
        strSQL &= ",tb1.J0109 as tb1_J0109"
        strSQL &= ",tb1.J0111 as tb1_J0111"
        strSQL &= ",tb1.J0112 as tb1_J0112"
        strSQL &= ",tb1.J0113 as tb1_J0113"
        strSQL &= ",tb1.J0115 as tb1_J0115"
        strSQL &= ",tb1.J0116 as tb1_J0116"
        strSQL &= ",tb1.J0118 as tb1_J0118"
        strSQL &= ",tb1.J0119 as tb1_J0119"
        strSQL &= ",tb1.J0121 as tb1_J0121"
        strSQL &= ",tb1.J0122 as tb1_J0122"
        strSQL &= ",tb1.J0123 as tb1_J0123"
        strSQL &= ",tb1.J0131 as tb1_J0131"
        strSQL &= ",tb1.J0132 as tb1_J0132"
        strSQL &= ",tb1.J0133 as tb1_J0133"
        strSQL &= ",tb1.J0135 as tb1_J0135"
        strSQL &= ",tb1.J0136 as tb1_J0136"
        strSQL &= ",tb1.J0137 as tb1_J0137"
        strSQL &= ",tb1.J0138 as tb1_J0138"
        strSQL &= ",tb1.J0139 as tb1_J0139"
        strSQL &= ",tb1.J0141 as tb1_J0141"
        strSQL &= ",tb1.J0142 as tb1_J0142"
        strSQL &= ",tb1.J0143 as tb1_J0143"
        strSQL &= ",tb1.J0145 as tb1_J0145"
        strSQL &= ",tb1.J0146 as tb1_J0146"
        strSQL &= ",tb1.J0147 as tb1_J0147"
        strSQL &= ",tb1.J0148 as tb1_J0148"
        strSQL &= ",tb1.J0149 as tb1_J0149"
        strSQL &= ",tb1.J0151 as tb1_J0151"
        strSQL &= ",tb1.J0152 as tb1_J0152"
        strSQL &= ",tb1.J0161 as tb1_J0161"
        strSQL &= ",tb1.J0162 as tb1_J0162"
        strSQL &= ",tb1.J0163 as tb1_J0163"
        strSQL &= ",tb1.J0165 as tb1_J0165"
        strSQL &= ",tb1.J0166 as tb1_J0166"
        strSQL &= ",tb1.J0167 as tb1_J0167"
        strSQL &= ",tb1.J0168 as tb1_J0168"
        strSQL &= ",tb1.J0169 as tb1_J0169"
        strSQL &= ",tb1.J0171 as tb1_J0171"
        strSQL &= ",tb1.J0172 as tb1_J0172"
        strSQL &= ",tb1.J0173 as tb1_J0173"
        strSQL &= ",tb1.J0175 as tb1_J0175"
        strSQL &= ",tb1.J0176 as tb1_J0176"
        strSQL &= ",tb1.J0177 as tb1_J0177"
        strSQL &= ",tb1.J0178 as tb1_J0178"
        strSQL &= ",tb1.J0179 as tb1_J0179"
        strSQL &= ",tb1.J0181 as tb1_J0181"
        strSQL &= ",tb1.J0182 as tb1_J0182"
        strSQL &= ",tb1.J0191 as tb1_J0191"
        strSQL &= ",tb1.J0192 as tb1_J0192"
        strSQL &= ",tb1.J0193 as tb1_J0193"
        strSQL &= " from JISY08A as tb1"
        ' gikbn1 picks the rows. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies.
        ' With 1, every HCD qualifies whose 保険者マスタ entry for the same TCD and HCD has SEL = 1.
        ' With any other value neither branch holds, so no row is selected and the method returns
        ' True without writing. In every case HCD must also lie between 1 and 887, which are the
        ' two rate bands used further down. NENDO is compared as quoted text, and TCD and HCD as
        ' bare numbers.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 887 "


        Try

            ' db.ExecuteSql2 runs the SELECT and returns an open reader, which the loop walks row
            ' by row.
            dr = db.ExecuteSql2(strSQL)

            ' With no rows the loop is skipped and nothing is written.
            If (dr.HasRows) Then

                ' Each pass reads one row's inputs, derives its values and writes them back to
                ' that same row before the next Read.
                Do Until (dr.Read() = False)


                    ' NENDO converts implicitly to DateTime here, and its string form later
                    ' becomes the 年度 filter in the 基礎率 lookup.
                    Dim wYYYY As DateTime = dr("tb1_NENDO")
                    ' HCD decides the 基礎率 band and also whether J0063 and J0123 get a value or 0.
                    Dim wHCD As Decimal = dr("tb1_HCD")

                    ' Inputs for the first sub-group. A DBNull in any of these columns makes the
                    ' implicit Decimal conversion throw, and the Catch then rethrows it, ending
                    ' the loop.
                    Dim wJ0011 As Decimal = dr("tb1_J0011")
                    Dim wJ0012 As Decimal = dr("tb1_J0012")
                    Dim wJ0015 As Decimal = dr("tb1_J0015")
                    Dim wJ0016 As Decimal = dr("tb1_J0016")
                    Dim wJ0017 As Decimal = dr("tb1_J0017")


                    ' Figures from JISY08F112 for the same NENDO, TCD and HCD as the current row.
                    ' Refer2 receives the table, the column and a where clause built from the
                    ' reader values, and its result converts to Decimal. Each of these calls
                    ' builds the same filter; only the column name changes.
                    Dim wJ1502 As Decimal = Refer2("JISY08F112", "J1502", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")

                    Dim wJ1506 As Decimal = Refer2("JISY08F112", "J1506", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    ' J1508 and J1509 feed the group sums J0061 and J0062. J1502 and J1506 are
                    ' only written back and used in J0063.
                    Dim wJ1508 As Decimal = Refer2("JISY08F112", "J1508", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    Dim wJ1509 As Decimal = Refer2("JISY08F112", "J1509", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    ' The J003x inputs follow the same pattern as J001x, but their x9 value is
                    ' scaled by 80% below.
                    Dim wJ0031 As Decimal = dr("tb1_J0031")
                    Dim wJ0032 As Decimal = dr("tb1_J0032")
                    Dim wJ0035 As Decimal = dr("tb1_J0035")
                    Dim wJ0036 As Decimal = dr("tb1_J0036")
                    Dim wJ0037 As Decimal = dr("tb1_J0037")


                    ' The 25xx columns play the same role for the J004x columns and for J0061,
                    ' J0062 and J0063 as the 15xx columns do for J002x.
                    Dim wJ2502 As Decimal = Refer2("JISY08F112", "J2502", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    Dim wJ2506 As Decimal = Refer2("JISY08F112", "J2506", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    Dim wJ2508 As Decimal = Refer2("JISY08F112", "J2508", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    Dim wJ2509 As Decimal = Refer2("JISY08F112", "J2509", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    ' The J005x inputs are handled like J003x, with the same 80% rule.
                    Dim wJ0051 As Decimal = dr("tb1_J0051")
                    Dim wJ0052 As Decimal = dr("tb1_J0052")
                    Dim wJ0055 As Decimal = dr("tb1_J0055")
                    Dim wJ0056 As Decimal = dr("tb1_J0056")
                    Dim wJ0057 As Decimal = dr("tb1_J0057")
                    ' The J007x, J009x and J011x groups make up the second total, J0121 and J0122.
                    Dim wJ0071 As Decimal = dr("tb1_J0071")
                    Dim wJ0072 As Decimal = dr("tb1_J0072")
                    Dim wJ0075 As Decimal = dr("tb1_J0075")
                    Dim wJ0076 As Decimal = dr("tb1_J0076")


                    ' wJ3508 and wJ3509 feed J0121 and J0122, and wJ3502 together with wJ3509
                    ' feeds J0123.
                    Dim wJ3502 As Decimal = Refer2("JISY08F112", "J3502", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    Dim wJ3508 As Decimal = Refer2("JISY08F112", "J3508", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    Dim wJ3509 As Decimal = Refer2("JISY08F112", "J3509", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    Dim wJ0091 As Decimal = dr("tb1_J0091")
                    Dim wJ0092 As Decimal = dr("tb1_J0092")
                    Dim wJ0095 As Decimal = dr("tb1_J0095")
                    Dim wJ0096 As Decimal = dr("tb1_J0096")


                    ' The 45xx figures sit beside the 35xx ones in J0121, J0122 and J0123.
                    Dim wJ4502 As Decimal = Refer2("JISY08F112", "J4502", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    Dim wJ4508 As Decimal = Refer2("JISY08F112", "J4508", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    Dim wJ4509 As Decimal = Refer2("JISY08F112", "J4509", _
                                                     "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                     " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                     " And " & "HCD" & " = " & dr("tb1_HCD"), "")


                    ' Inputs for the remaining groups. Of these, only J0138 and J0168 are weighted
                    ' by the 基礎率 rate as well as by 80%.
                    Dim wJ0111 As Decimal = dr("tb1_J0111")
                    Dim wJ0112 As Decimal = dr("tb1_J0112")
                    Dim wJ0115 As Decimal = dr("tb1_J0115")
                    Dim wJ0116 As Decimal = dr("tb1_J0116")
                    Dim wJ0131 As Decimal = dr("tb1_J0131")
                    Dim wJ0132 As Decimal = dr("tb1_J0132")
                    Dim wJ0135 As Decimal = dr("tb1_J0135")
                    Dim wJ0136 As Decimal = dr("tb1_J0136")

                    Dim wJ0141 As Decimal = dr("tb1_J0141")
                    Dim wJ0142 As Decimal = dr("tb1_J0142")

                    Dim wJ0145 As Decimal = dr("tb1_J0145")
                    Dim wJ0146 As Decimal = dr("tb1_J0146")
                    Dim wJ0147 As Decimal = dr("tb1_J0147")


                    Dim wJ0161 As Decimal = dr("tb1_J0161")
                    Dim wJ0162 As Decimal = dr("tb1_J0162")

                    Dim wJ0165 As Decimal = dr("tb1_J0165")
                    Dim wJ0166 As Decimal = dr("tb1_J0166")

                    Dim wJ0171 As Decimal = dr("tb1_J0171")
                    Dim wJ0172 As Decimal = dr("tb1_J0172")
                    Dim wJ0175 As Decimal = dr("tb1_J0175")
                    Dim wJ0176 As Decimal = dr("tb1_J0176")
                    Dim wJ0177 As Decimal = dr("tb1_J0177")


                    ' The rate is chosen by HCD band for the row's year. HCD 1–299 reads 基礎率.率
                    ' with 区分コード 09, and HCD 300–887 reads it with 区分コード 13. The value is written
                    ' to J0001 and weights J0139 and J0169.
                    Dim wJ0001 As Decimal
                    '基準率適用かどうか判定
                    If (wHCD >= 1 And wHCD <= 299) Then
                        wJ0001 = Refer2("基礎率", "率", "年度 = '" & wYYYY & "' And 区分コード = 09", "")

                    ElseIf (wHCD >= 300 And wHCD <= 887) Then
                        wJ0001 = Refer2("基礎率", "率", "年度 = '" & wYYYY & "' And 区分コード = 13", "")

                    Else
                        ' An HCD outside both bands gets a rate of 0. This leaves J0139 as the 80%
                        ' part alone and J0169 as round(0.8 × J0168).
                        wJ0001 = 0

                    End If


                    ' Each x8 value is x1 − x5. For this group the x9 value is x2 + x7 with no
                    ' scaling. Example: J0011 = 500,000 and J0015 = 20,000 give J0018 = 480,000.
                    Dim wJ0018 As Decimal = wJ0011 - wJ0015
                    Dim wJ0019 As Decimal = wJ0012 + wJ0017

                    Dim wJ0038 As Decimal = wJ0031 - wJ0035
                    ' J0039 is 80% of J0038, rounded to a whole number with halves away from zero,
                    ' passed through a grouped format string and parsed back, with J0037 then
                    ' added. Example: J0038 = 17 gives 13.6, which rounds to 14, and with J0037 =
                    ' 6 the result is 20.
                    Dim wJ0039 As Decimal = CDec(CDbl(String.Format("{0:###,###,###,##0}", Math.Round(wJ0038 * 8 / 10, 0, MidpointRounding.AwayFromZero))) + CDbl(wJ0037))

                    Dim wJ0058 As Decimal = wJ0051 - wJ0055
                    ' The same 80% rule applies to the J005x group: J0059 = round(0.8 × (J0051 −
                    ' J0055)) + J0057.
                    Dim wJ0059 As Decimal = CDec(CDbl(String.Format("{0:###,###,###,##0}", Math.Round(wJ0058 * 8 / 10, 0, MidpointRounding.AwayFromZero))) + CDbl(wJ0057))


                    Dim wJ0061 As Decimal ' 計1 <非適用> 
                    ' This sum interleaves the three x8 differences with the 15xx and 25xx x08
                    ' figures. The UPDATE rebuilds the same expression instead of using this
                    ' variable, so any change here must be mirrored there.
                    wJ0061 = wJ0018 + wJ1508 + wJ0038 + wJ2508 + wJ0058

                    Dim wJ0062 As Decimal
                    ' J0039 and J0059 enter this sum already rounded, so J0062 needs no further
                    ' rounding.
                    wJ0062 = wJ0019 + wJ1509 + wJ0039 + wJ2509 + wJ0059


                    Dim wJ0078 As Decimal = wJ0071 - wJ0075
                    ' For the J007x, J009x and J011x groups, the x9 value is the second input
                    ' copied unchanged, with no 80% scaling and no x7 addition.
                    Dim wJ0079 As Decimal = wJ0072

                    Dim wJ0098 As Decimal
                    wJ0098 = wJ0091 - wJ0095

                    Dim wJ0099 As Decimal
                    wJ0099 = wJ0092

                    Dim wJ0118 As Decimal
                    wJ0118 = wJ0111 - wJ0115

                    Dim wJ0119 As Decimal
                    wJ0119 = wJ0112


                    Dim wJ0121 As Decimal
                    ' The second group total is built like J0061, from x8 differences and the 35xx
                    ' and 45xx x08 figures. The UPDATE repeats this expression.
                    wJ0121 = wJ0078 + wJ3508 + wJ0098 + wJ4508 + wJ0118

                    Dim wJ0122 As Decimal
                    wJ0122 = wJ0079 + wJ3509 + wJ0099 + wJ4509 + wJ0119


                    ' J0138 is the base for both parts of J0139 and for J0151.
                    Dim wJ0138 As Decimal
                    wJ0138 = wJ0131 - wJ0135

                    Dim wJ0139a As Decimal
                    ' This is the 80% share of J0138, rounded half away from zero. It and the rate
                    ' share below are each rounded before they are added.
                    wJ0139a = CDec(String.Format("{0:###,###,###,##0}", Math.Round(wJ0138 * 8 / 10, 0, MidpointRounding.AwayFromZero)))

                    Dim wJ0139b As Decimal
                    ' This is the rate share of J0138, using wJ0001. Example: J0138 = 1,000 with a
                    ' rate of 0.05 gives 800 + 50 = 850 for J0139.
                    wJ0139b = CDec(String.Format("{0:###,###,###,##0}", Math.Round(wJ0138 * wJ0001, 0, MidpointRounding.AwayFromZero)))

                    Dim wJ0139 As Decimal
                    ' Because the two parts are rounded separately, the result can differ from the
                    ' single rounding used for J0169. Example: a base of 3 with a rate of 0.15
                    ' gives 2 + 0 = 2 here, while J0169 gives round(2.85) = 3.
                    wJ0139 = wJ0139a + wJ0139b


                    Dim wJ0148 As Decimal
                    ' The J014x group takes a plain difference and x2 + x7 with no scaling, like
                    ' the first group.
                    wJ0148 = wJ0141 - wJ0145

                    Dim wJ0149 As Decimal
                    wJ0149 = wJ0142 + wJ0147


                    Dim wJ0151 As Decimal
                    ' The totals for the J013x and J014x groups feed J0191 and J0192.
                    wJ0151 = wJ0138 + wJ0148

                    Dim wJ0152 As Decimal
                    wJ0152 = wJ0139 + wJ0149


                    ' J0168 is the base for J0169 and for J0181.
                    Dim wJ0168 As Decimal
                    wJ0168 = wJ0161 - wJ0165


                    Dim wJ0169 As Decimal
                    ' The rate is applied in one step here: J0168 × (0.8 + rate), rounded once
                    ' with halves away from zero. Example: J0168 = 1,000 with a rate of 0.05 gives
                    ' 850.
                    wJ0169 = CDec(String.Format("{0:###,###,###,##0}", Math.Round(CDec(wJ0168 * (0.8 + wJ0001)), 0, MidpointRounding.AwayFromZero)))


                    Dim wJ0178 As Decimal
                    ' The J017x group takes a difference and x2 + x7, unscaled.
                    wJ0178 = wJ0171 - wJ0175

                    Dim wJ0179 As Decimal
                    wJ0179 = wJ0172 + wJ0177


                    Dim wJ0181 As Decimal
                    ' These are the group totals for J016x and J017x.
                    wJ0181 = wJ0168 + wJ0178

                    Dim wJ0182 As Decimal
                    wJ0182 = wJ0169 + wJ0179


                    '5.標準報酬総額 
                    Dim wJ0191 As Decimal
                    ' J0191 adds the x8 sides of the four group totals and J0192 adds their
                    ' derived sides. Their ratio becomes J0193.
                    wJ0191 = wJ0061 + wJ0121 + wJ0151 + wJ0181

                    Dim wJ0192 As Decimal
                    wJ0192 = wJ0062 + wJ0122 + wJ0152 + wJ0182


                    '*** UPDATE ***
                    strSQL = "UPDATE JISY08A SET "
                    ' The UPDATE text is built by concatenation. Because & binds more loosely than
                    ' + and −, a term such as wJ0011 − wJ0012 − wJ0015 − wJ0016 is evaluated to a
                    ' single number before it is appended.
                    strSQL &= " J0001 =  " & wJ0001
                    ' J0013 exists only in the UPDATE and is x1 − x2 − x5 − x6. Example: 500,000 −
                    ' 30,000 − 20,000 − 10,000 = 440,000. The same four-term pattern fills J0033,
                    ' J0053, J0073, J0093, J0113, J0133, J0143, J0163 and J0173.
                    strSQL &= ",J0013 =  " & wJ0011 - wJ0012 - wJ0015 - wJ0016
                    ' J0018 and J0019 are recomputed inline rather than taken from wJ0018 and
                    ' wJ0019, but the values are identical.
                    strSQL &= ",J0018 =  " & wJ0011 - wJ0015
                    strSQL &= ",J0019 =  " & wJ0012 + wJ0017
                    ' J0021, J0023, J0025 and J0026 take J1501, J1503, J1504 and J1505, which are
                    ' fetched here only for writing. Each comes from its own Refer2 call with the
                    ' row's NENDO, TCD and HCD.
                    strSQL &= ",J0021 =  " & Refer2("JISY08F112", "J1501", _
                                       "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                       " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                       " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    ' J0022 and J0027 through J0029 reuse the values fetched earlier, so J1502,
                    ' J1506, J1508 and J1509 are not looked up a second time.
                    strSQL &= ",J0022 =  " & wJ1502
                    strSQL &= ",J0023 =  " & Refer2("JISY08F112", "J1503", _
                                       "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                       " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                       " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0025 =  " & Refer2("JISY08F112", "J1504", _
                                       "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                       " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                       " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0026 =  " & Refer2("JISY08F112", "J1505", _
                                       "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                       " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                       " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0027 =  " & wJ1506
                    strSQL &= ",J0028 =  " & wJ1508
                    strSQL &= ",J0029 =  " & wJ1509
                    strSQL &= ",J0033 =  " & wJ0031 - wJ0032 - wJ0035 - wJ0036
                    strSQL &= ",J0038 =  " & wJ0031 - wJ0035
                    strSQL &= ",J0039 =  " & wJ0039

                    ' The J004x columns mirror J002x, using the 25xx columns of JISY08F112.
                    strSQL &= ",J0041 =  " & Refer2("JISY08F112", "J2501", _
                                      "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                      " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                       " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0042 =  " & wJ2502
                    strSQL &= ",J0043 =  " & Refer2("JISY08F112", "J2503", _
                                      "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                       " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                       " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0045 =  " & Refer2("JISY08F112", "J2504", _
                                      "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                       " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                       " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0046 =  " & Refer2("JISY08F112", "J2505", _
                                      "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                       " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                       " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0047 =  " & wJ2506
                    strSQL &= ",J0048 =  " & wJ2508
                    strSQL &= ",J0049 =  " & wJ2509
                    strSQL &= ",J0053 =  " & wJ0051 - wJ0052 - wJ0055 - wJ0056
                    strSQL &= ",J0058 =  " & wJ0051 - wJ0055
                    strSQL &= ",J0059 =  " & wJ0059
                    ' This must equal wJ0061 above; the expression is duplicated rather than
                    ' reused.
                    strSQL &= ",J0061 =  " & wJ0018 + wJ1508 + wJ0038 + wJ2508 + wJ0058
                    ' J0062 mirrors wJ0062. The next column, J0063, is J1502 + J1506 − J1509 +
                    ' (J2502 + J2506 − J2509) for HCD 1–299 and 0 for other HCD values. Example:
                    ' 100 + 50 − 30 + (200 + 0 − 20) = 300.
                    strSQL &= ",J0062 =  " & wJ0019 + wJ1509 + wJ0039 + wJ2509 + wJ0059

                    '計2 <非適用>
                    strSQL &= ",J0063 =  " & If(wHCD >= 1 And wHCD <= 299, wJ1502 + wJ1506 - wJ1509 + (wJ2502 + wJ2506 - wJ2509), 0)

                    ' The J007x group is written as computed above, with J0079 a plain copy of
                    ' J0072.
                    strSQL &= ",J0073 =  " & wJ0071 - wJ0072 - wJ0075 - wJ0076
                    strSQL &= ",J0078 =  " & wJ0071 - wJ0075
                    strSQL &= ",J0079 =  " & wJ0072
                    ' J0081–J0086 and J0101–J0106 get their 35xx and 45xx figures the same way
                    ' J0021–J0026 get theirs: fresh Refer2 calls for columns not read earlier, and
                    ' cached variables for the rest.
                    strSQL &= ",J0081 =  " & Refer2("JISY08F112", "J3501", _
                                        "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                        " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                        " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0082 =  " & wJ3502
                    strSQL &= ",J0083 =  " & Refer2("JISY08F112", "J3503", _
                                        "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                        " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                        " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0085 =  " & Refer2("JISY08F112", "J3504", _
                                        "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                        " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                        " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0086 =  " & Refer2("JISY08F112", "J3505", _
                                        "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                        " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                        " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0088 =  " & wJ3508
                    strSQL &= ",J0089 =  " & wJ3509
                    strSQL &= ",J0093 =  " & wJ0091 - wJ0092 - wJ0095 - wJ0096
                    strSQL &= ",J0098 =  " & wJ0091 - wJ0095
                    strSQL &= ",J0099 =  " & wJ0092
                    strSQL &= ",J0101 =  " & Refer2("JISY08F112", "J4501", _
                                        "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                        " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                        " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0102 =  " & wJ4502
                    strSQL &= ",J0103 =  " & Refer2("JISY08F112", "J4503", _
                                        "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                        " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                        " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0105 =  " & Refer2("JISY08F112", "J4504", _
                                        "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                        " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                        " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0106 =  " & Refer2("JISY08F112", "J4505", _
                                        "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                        " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                        " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    strSQL &= ",J0108 =  " & wJ4508
                    strSQL &= ",J0109 =  " & wJ4509
                    strSQL &= ",J0113 =  " & wJ0111 - wJ0112 - wJ0115 - wJ0116
                    strSQL &= ",J0118 =  " & wJ0111 - wJ0115
                    strSQL &= ",J0119 =  " & wJ0112
                    ' This must match wJ0121 above.
                    strSQL &= ",J0121 =  " & wJ0078 + wJ3508 + wJ0098 + wJ4508 + wJ0118
                    ' J0122 mirrors wJ0122. The next column, J0123, is J3502 − J3509 + (J4502 −
                    ' J4509) for HCD 1–299 and 0 otherwise.
                    strSQL &= ",J0122 =  " & wJ0079 + wJ3509 + wJ0099 + wJ4509 + wJ0119

                    '計3 <非適用>
                    strSQL &= ",J0123 =  " & If(wHCD >= 1 And wHCD <= 299, wJ3502 - wJ3509 + (wJ4502 - wJ4509), 0)

                    ' The J013x to J018x groups take their differences and sums from the values
                    ' computed above, with J0139 and J0169 carrying the rate-weighted amounts.
                    strSQL &= ",J0133 =  " & wJ0131 - wJ0132 - wJ0135 - wJ0136
                    strSQL &= ",J0138 =  " & wJ0131 - wJ0135
                    strSQL &= ",J0139 =  " & wJ0139
                    strSQL &= ",J0143 =  " & wJ0141 - wJ0142 - wJ0145 - wJ0146
                    strSQL &= ",J0148 =  " & wJ0141 - wJ0145
                    strSQL &= ",J0149 =  " & wJ0142 + wJ0147
                    strSQL &= ",J0151 =  " & wJ0138 + wJ0148
                    strSQL &= ",J0152 =  " & wJ0139 + wJ0149
                    strSQL &= ",J0163 =  " & wJ0161 - wJ0162 - wJ0165 - wJ0166
                    strSQL &= ",J0168 =  " & wJ0161 - wJ0165
                    strSQL &= ",J0169 =  " & wJ0169
                    strSQL &= ",J0173 =  " & wJ0171 - wJ0172 - wJ0175 - wJ0176
                    strSQL &= ",J0178 =  " & wJ0171 - wJ0175
                    strSQL &= ",J0179 =  " & wJ0172 + wJ0177
                    strSQL &= ",J0181 =  " & wJ0168 + wJ0178
                    strSQL &= ",J0182 =  " & wJ0169 + wJ0179

                    '5.標準報酬総額 
                    strSQL &= ",J0191 =  " & wJ0061 + wJ0121 + wJ0151 + wJ0181
                    strSQL &= ",J0192 =  " & wJ0062 + wJ0122 + wJ0152 + wJ0182

                    ' J0193 is J0192 ÷ J0191, rounded to 8 decimals with halves to even and
                    ' written with exactly eight decimals. A zero J0191 writes 0 instead, because
                    ' Decimal division by zero would throw. Example: 8,500,000 ÷ 10,000,000 gives
                    ' 0.85000000.
                    strSQL += ",J0193 =  " & If(wJ0191 = 0, 0, String.Format("{0:###########0.00000000}", Math.Round(wJ0192 / wJ0191, 8, MidpointRounding.ToEven)))

                    ' Because the WHERE uses the row's PKSEQ, each UPDATE touches only the row its
                    ' values came from.
                    strSQL += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"

                    ' The UPDATE runs before the next Read. A failure here goes to the Catch and
                    ' stops the remaining rows.
                    db.ExecuteSql(strSQL)

                Loop
            End If
            ' This is reached after the last row, or straight away when no row matched.
            ii = True
        Catch ex As Exception
            ' 例外に元の例外オブジェクトを渡す
            Throw New System.Exception("J07032更 " & ex.Message, ex)
        Finally
            ' Disposal runs whether the loop finished or the Catch rethrew, so the reader is
            ' released before any exception reaches the caller.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Callers can treat True as completion. Errors arrive as exceptions whose message starts
        ' with J07032更, never as a False result.
        Return (ii)

    End Function

    '2015/10/30 追加ここまで


End Class
