' Recomputes a set of derived amount columns in table JISY061, row by row, for the rows chosen by
' the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must be set before the call.
' Option Strict Off lets values from the data reader and from Refer2 convert implicitly to
' Decimal, and lets Decimals be concatenated into SQL text. J0501H更 reads the matching JISY061
' rows and pulls totals for each row from JISNC11, JISNC11A, JISKT223 and JISKT222 through Refer2,
' keyed on NENDO, TCD and HCD. It combines those totals with columns from the same row and writes
' the results back with one UPDATE per row, identified by PKSEQ. The db object supplies the reader
' and also runs each update.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports System.Web


Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every selected row has been updated, including when no row matches; a
    ''' failure is rethrown rather than returned as False. gikbn1 chooses the row filter: 0 limits
    ''' the rows to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 takes every HCD whose 保険者マスタ.SEL is 1, and any
    ''' other value matches no rows.
    ''' </summary>
    Public Function J0501H更(ByVal gikbn1 As Integer) As Boolean
        Dim odrV As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWhere As String = ""
        Dim strSELECT As String = ""
        Dim strFROM As String = ""
        Dim strUPDATE As String = ""
        ' These are working values for each row; despite the str prefix they are Decimals, and
        ' every one is assigned again for each row, so nothing carries over from one row to the
        ' next.
        Dim strJ5011 As Decimal = 0
        Dim strJ7011 As Decimal = 0
        Dim strJ1002 As Decimal = 0
        Dim strJ3002 As Decimal = 0
        Dim strJ5013 As Decimal = 0
        Dim strJ7013 As Decimal = 0
        Dim strJ1004 As Decimal = 0
        Dim strJ3004 As Decimal = 0
        Dim strJ5016 As Decimal = 0
        Dim strJ7016 As Decimal = 0
        Dim strJ1007 As Decimal = 0
        Dim strJ3007 As Decimal = 0
        Dim strJ5021 As Decimal = 0
        Dim strJ7021 As Decimal = 0
        Dim strJ1052 As Decimal = 0
        Dim strJ3052 As Decimal = 0
        Dim strJ5023 As Decimal = 0
        Dim strJ7023 As Decimal = 0
        Dim strJ1054 As Decimal = 0
        Dim strJ3054 As Decimal = 0
        Dim strJ5026 As Decimal = 0
        Dim strJ7026 As Decimal = 0
        Dim strJ1057 As Decimal = 0
        Dim strJ3057 As Decimal = 0
        Dim strJ5032 As Decimal = 0
        Dim strJ5033 As Decimal = 0
        Dim strJ5036 As Decimal = 0
        Dim strJ5042 As Decimal = 0
        Dim strJ5043 As Decimal = 0
        Dim strJ5046 As Decimal = 0
        Dim strJ5051 As Decimal = 0
        Dim strJ5052 As Decimal = 0
        Dim strJ5056 As Decimal = 0
        Dim strJ5061 As Decimal = 0
        Dim strJ5062 As Decimal = 0
        Dim strJ5066 As Decimal = 0
        Dim strJ5111 As Decimal = 0
        Dim strJ5112 As Decimal = 0
        Dim strJ5114 As Decimal = 0
        Dim strJ5115 As Decimal = 0
        Dim strJ5121 As Decimal = 0
        Dim strJ5122 As Decimal = 0
        Dim strJ5124 As Decimal = 0
        Dim strJ5125 As Decimal = 0
        Dim strJ5131 As Decimal = 0
        Dim strJ5132 As Decimal = 0
        Dim strJ5134 As Decimal = 0
        Dim strJ5135 As Decimal = 0
        Dim strJ5141 As Decimal = 0
        Dim strJ5142 As Decimal = 0
        Dim strJ5144 As Decimal = 0
        Dim strJ5145 As Decimal = 0
        ' These hold the values for the current row; j0012 and j0022 are copied straight from the
        ' row, while the other values from j0011 to j0026 are recomputed from the four lookup
        ' tables.
        Dim j0011 As Decimal = 0
        Dim j0012 As Decimal = 0
        Dim j0013 As Decimal = 0
        Dim j0016 As Decimal = 0
        Dim j0021 As Decimal = 0
        Dim j0022 As Decimal = 0
        Dim j0023 As Decimal = 0
        Dim j0026 As Decimal = 0
        Dim j0111 As Decimal = 0
        Dim j0112 As Decimal = 0
        Dim j0113 As Decimal = 0
        Dim j0114 As Decimal = 0
        Dim j0115 As Decimal = 0
        Dim j0121 As Decimal = 0
        Dim j0122 As Decimal = 0
        Dim j0123 As Decimal = 0
        Dim j0124 As Decimal = 0
        Dim j0125 As Decimal = 0
        ' These remainders are each used twice: once written to their own column and once
        ' subtracted to produce a second column.
        Dim J0093updt As Decimal = 0
        Dim J0103updt As Decimal = 0
        Dim J0193updt As Decimal = 0
        Dim J0203updt As Decimal = 0

        ' This False default never reaches a caller, since every path either reaches the True
        ' assignment or rethrows.
        J0501H更 = False

        ' Each column gets a tb1_ alias, and the loop below reads values by those aliases, so
        ' renaming an alias here means changing the matching odrV lookup as well.
        strSELECT = "select "
        strSELECT = strSELECT & " tb1.PKSEQ as tb1_PKSEQ"
        strSELECT = strSELECT & ",tb1.NENDO as tb1_NENDO"
        strSELECT = strSELECT & ",tb1.TUKI as tb1_TUKI"
        strSELECT = strSELECT & ",tb1.TCD as tb1_TCD"
        strSELECT = strSELECT & ",tb1.HCD as tb1_HCD"
        strSELECT = strSELECT & ",tb1.DIV as tb1_DIV"
        strSELECT = strSELECT & ",tb1.CHKKEY as tb1_CHKKEY"
        strSELECT = strSELECT & ",tb1.J0011 as tb1_J0011"
        strSELECT = strSELECT & ",tb1.J0012 as tb1_J0012"
        strSELECT = strSELECT & ",tb1.J0013 as tb1_J0013"
        strSELECT = strSELECT & ",tb1.J0016 as tb1_J0016"
        strSELECT = strSELECT & ",tb1.J0021 as tb1_J0021"
        strSELECT = strSELECT & ",tb1.J0022 as tb1_J0022"
        strSELECT = strSELECT & ",tb1.J0023 as tb1_J0023"
        strSELECT = strSELECT & ",tb1.J0026 as tb1_J0026"
        strSELECT = strSELECT & ",tb1.J0032 as tb1_J0032"
        strSELECT = strSELECT & ",tb1.J0042 as tb1_J0042"
        strSELECT = strSELECT & ",tb1.J0051 as tb1_J0051"
        strSELECT = strSELECT & ",tb1.J0052 as tb1_J0052"
        strSELECT = strSELECT & ",tb1.J0053 as tb1_J0053"
        strSELECT = strSELECT & ",tb1.J0056 as tb1_J0056"
        strSELECT = strSELECT & ",tb1.J0061 as tb1_J0061"
        strSELECT = strSELECT & ",tb1.J0062 as tb1_J0062"
        strSELECT = strSELECT & ",tb1.J0063 as tb1_J0063"
        strSELECT = strSELECT & ",tb1.J0066 as tb1_J0066"
        strSELECT = strSELECT & ",tb1.J0071 as tb1_J0071"
        strSELECT = strSELECT & ",tb1.J0072 as tb1_J0072"
        strSELECT = strSELECT & ",tb1.J0073 as tb1_J0073"
        strSELECT = strSELECT & ",tb1.J0076 as tb1_J0076"
        strSELECT = strSELECT & ",tb1.J0081 as tb1_J0081"
        strSELECT = strSELECT & ",tb1.J0082 as tb1_J0082"
        strSELECT = strSELECT & ",tb1.J0083 as tb1_J0083"
        strSELECT = strSELECT & ",tb1.J0086 as tb1_J0086"
        strSELECT = strSELECT & ",tb1.J0091 as tb1_J0091"
        strSELECT = strSELECT & ",tb1.J0092 as tb1_J0092"
        strSELECT = strSELECT & ",tb1.J0093 as tb1_J0093"
        strSELECT = strSELECT & ",tb1.J0096 as tb1_J0096"
        strSELECT = strSELECT & ",tb1.J0101 as tb1_J0101"
        strSELECT = strSELECT & ",tb1.J0102 as tb1_J0102"
        strSELECT = strSELECT & ",tb1.J0103 as tb1_J0103"
        strSELECT = strSELECT & ",tb1.J0106 as tb1_J0106"
        strSELECT = strSELECT & ",tb1.J0111 as tb1_J0111"
        strSELECT = strSELECT & ",tb1.J0112 as tb1_J0112"
        strSELECT = strSELECT & ",tb1.J0113 as tb1_J0113"
        strSELECT = strSELECT & ",tb1.J0114 as tb1_J0114"
        strSELECT = strSELECT & ",tb1.J0115 as tb1_J0115"
        strSELECT = strSELECT & ",tb1.J0121 as tb1_J0121"
        strSELECT = strSELECT & ",tb1.J0122 as tb1_J0122"
        strSELECT = strSELECT & ",tb1.J0123 as tb1_J0123"
        strSELECT = strSELECT & ",tb1.J0124 as tb1_J0124"
        strSELECT = strSELECT & ",tb1.J0125 as tb1_J0125"
        strSELECT = strSELECT & ",tb1.J0132 as tb1_J0132"
        strSELECT = strSELECT & ",tb1.J0142 as tb1_J0142"
        strSELECT = strSELECT & ",tb1.J0151 as tb1_J0151"
        strSELECT = strSELECT & ",tb1.J0152 as tb1_J0152"
        strSELECT = strSELECT & ",tb1.J0153 as tb1_J0153"
        strSELECT = strSELECT & ",tb1.J0154 as tb1_J0154"
        strSELECT = strSELECT & ",tb1.J0155 as tb1_J0155"
        strSELECT = strSELECT & ",tb1.J0161 as tb1_J0161"
        strSELECT = strSELECT & ",tb1.J0162 as tb1_J0162"
        strSELECT = strSELECT & ",tb1.J0163 as tb1_J0163"
        strSELECT = strSELECT & ",tb1.J0164 as tb1_J0164"
        strSELECT = strSELECT & ",tb1.J0165 as tb1_J0165"
        strSELECT = strSELECT & ",tb1.J0171 as tb1_J0171"
        strSELECT = strSELECT & ",tb1.J0172 as tb1_J0172"
        strSELECT = strSELECT & ",tb1.J0173 as tb1_J0173"
        strSELECT = strSELECT & ",tb1.J0174 as tb1_J0174"
        strSELECT = strSELECT & ",tb1.J0175 as tb1_J0175"
        strSELECT = strSELECT & ",tb1.J0181 as tb1_J0181"
        strSELECT = strSELECT & ",tb1.J0182 as tb1_J0182"
        strSELECT = strSELECT & ",tb1.J0183 as tb1_J0183"
        strSELECT = strSELECT & ",tb1.J0184 as tb1_J0184"
        strSELECT = strSELECT & ",tb1.J0185 as tb1_J0185"
        strSELECT = strSELECT & ",tb1.J0191 as tb1_J0191"
        strSELECT = strSELECT & ",tb1.J0192 as tb1_J0192"
        strSELECT = strSELECT & ",tb1.J0193 as tb1_J0193"
        strSELECT = strSELECT & ",tb1.J0194 as tb1_J0194"
        strSELECT = strSELECT & ",tb1.J0195 as tb1_J0195"
        strSELECT = strSELECT & ",tb1.J0201 as tb1_J0201"
        strSELECT = strSELECT & ",tb1.J0202 as tb1_J0202"
        strSELECT = strSELECT & ",tb1.J0203 as tb1_J0203"
        strSELECT = strSELECT & ",tb1.J0204 as tb1_J0204"
        strSELECT = strSELECT & ",tb1.J0205 as tb1_J0205"

        strFROM = " from JISY061 as tb1"

        ' Values are spliced into the SQL text, with NENDO quoted as text and TCD and HCD compared
        ' as numbers. gikbn1 is inserted as a literal, so the SQL contains "0 = 0" or "1 = 1" and
        ' only one OR branch can be true. The subquery reads SEL for the row's own TCD and HCD.
        ' Rows must also have HCD between 300 and 887 and DIV equal to 01.
        strWhere = "  where " _
         & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
         & " and  " _
         & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
         & " and  ((" _
         & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString() & " = 0" _
         & ") or ( " _
         & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1" _
         & "))" & " " _
         & " and  " _
         & "tb1.HCD between 300 and 887" _
         & "  and  " _
         & "tb1.DIV = 01 "


        Try

            strSQL = strSELECT & strFROM & strWhere
            ' The reader stays open while the UPDATE for each row runs through db.ExecuteSql, so
            ' reads and writes alternate row by row.
            odrV = db.ExecuteSql2(strSQL)

            ' When no row matches, the loop is skipped and the method still returns True.
            If (odrV.HasRows) Then

                While (odrV.Read())

                    ' Refer2 takes a table, a column expression and a WHERE condition built from
                    ' the current row's NENDO, TCD and HCD, and its result is converted to Decimal
                    ' implicitly. The same three-key condition is repeated for all four source
                    ' tables.
                    strJ5011 = Refer2("JISNC11", "J5011", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ7011 = Refer2("JISNC11A", "J7011", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")

                    strJ1002 = Refer2("JISKT223", "J1002", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ3002 = Refer2("JISKT222", "J3002", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")

                    ' Each recomputed amount is the JISNC11 value plus the JISNC11A value, minus
                    ' the JISKT223 value plus the JISKT222 value. For example, 1000 + 200 - (300 +
                    ' 100) gives j0011 = 800.
                    j0011 = strJ5011 + strJ7011 - (strJ1002 + strJ3002)
                    ' j0012 is not recomputed; the column's current value is used, and J0052 is
                    ' derived from it. A NULL here, as in any column read below, makes the Decimal
                    ' conversion fail and ends the run through the Catch.
                    j0012 = odrV("tb1_J0012")
                    ' From here on, the column argument is a sum of two columns, so each fetched
                    ' value already adds a pair, for example J5013+J5033, before the same
                    ' four-table combination is applied.
                    strJ5013 = Refer2("JISNC11", "J5013+J5033", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ7013 = Refer2("JISNC11A", "J7013+J7033", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ1004 = Refer2("JISKT223", "J1004+J1024", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ3004 = Refer2("JISKT222", "J3004+J3024", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")

                    j0013 = strJ5013 + strJ7013 - (strJ1004 + strJ3004)

                    strJ5016 = Refer2("JISNC11", "J5016+J5036", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ7016 = Refer2("JISNC11A", "J7016+J7036", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ1007 = Refer2("JISKT223", "J1007+J1027", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ3007 = Refer2("JISKT222", "J3007+J3027", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")

                    j0016 = strJ5016 + strJ7016 - (strJ1007 + strJ3007)

                    ' This group feeds j0021, j0023 and j0026 from column pairs such as
                    ' J5061+J5081, even though the variables carry names in the 5021 style.
                    strJ5021 = Refer2("JISNC11", "J5061+J5081", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ7021 = Refer2("JISNC11A", "J7061+J7081", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ1052 = Refer2("JISKT223", "J1052+J1072", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ3052 = Refer2("JISKT222", "J3052+J3072", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")

                    j0021 = strJ5021 + strJ7021 - (strJ1052 + strJ3052)
                    ' Like j0012, j0022 is copied from the row and is used only to derive J0062.
                    j0022 = odrV("tb1_J0022")
                    strJ5023 = Refer2("JISNC11", "J5063+J5083", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ7023 = Refer2("JISNC11A", "J7063+J7083", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ1054 = Refer2("JISKT223", "J1054+J1074", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ3054 = Refer2("JISKT222", "J3054+J3074", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")

                    j0023 = strJ5023 + strJ7023 - (strJ1054 + strJ3054)

                    strJ5026 = Refer2("JISNC11", "J5066+J5086", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ7026 = Refer2("JISNC11A", "J7066+J7086", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ1057 = Refer2("JISKT223", "J1057+J1077", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")
                    strJ3057 = Refer2("JISKT222", "J3057+J3077", "NENDO = '" & odrV("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odrV("tb1_TCD") & " And " & "HCD" & " = " & odrV("tb1_HCD"), "")

                    j0026 = strJ5026 + strJ7026 - (strJ1057 + strJ3057)

                    ' These are copies of columns from the same row, used as the amounts
                    ' subtracted below: the strJ50xx variables hold J0071 to J0106, and the j01xx
                    ' variables hold J0111 to J0125.
                    strJ5032 = odrV("tb1_J0071")
                    strJ5033 = odrV("tb1_J0072")
                    strJ5036 = odrV("tb1_J0076")
                    strJ5042 = odrV("tb1_J0081")
                    strJ5043 = odrV("tb1_J0082")
                    strJ5046 = odrV("tb1_J0086")
                    strJ5051 = odrV("tb1_J0091")
                    strJ5052 = odrV("tb1_J0092")
                    strJ5056 = odrV("tb1_J0096")
                    strJ5061 = odrV("tb1_J0101")
                    strJ5062 = odrV("tb1_J0102")
                    strJ5066 = odrV("tb1_J0106")
                    j0111 = odrV("tb1_J0111")
                    j0112 = odrV("tb1_J0112")
                    j0113 = odrV("tb1_J0113")
                    j0114 = odrV("tb1_J0114")
                    j0115 = odrV("tb1_J0115")
                    j0121 = odrV("tb1_J0121")
                    j0122 = odrV("tb1_J0122")
                    j0123 = odrV("tb1_J0123")
                    j0124 = odrV("tb1_J0124")
                    j0125 = odrV("tb1_J0125")
                    ' The strJ51xx variables hold J0171 to J0205, skipping the columns ending in 3
                    ' (J0173, J0183, J0193, J0203), because those are recomputed below.
                    strJ5111 = odrV("tb1_J0171")
                    strJ5112 = odrV("tb1_J0172")
                    strJ5114 = odrV("tb1_J0174")
                    strJ5115 = odrV("tb1_J0175")
                    strJ5121 = odrV("tb1_J0181")
                    strJ5122 = odrV("tb1_J0182")
                    strJ5124 = odrV("tb1_J0184")
                    strJ5125 = odrV("tb1_J0185")
                    strJ5131 = odrV("tb1_J0191")
                    strJ5132 = odrV("tb1_J0192")
                    strJ5134 = odrV("tb1_J0194")
                    strJ5135 = odrV("tb1_J0195")
                    strJ5141 = odrV("tb1_J0201")
                    strJ5142 = odrV("tb1_J0202")
                    strJ5144 = odrV("tb1_J0204")
                    strJ5145 = odrV("tb1_J0205")

                    ' Each remainder is the first column minus the rest of its group; for example,
                    ' J0091 500 - J0092 120 - J0096 30 gives J0093updt = 350. They are computed
                    ' before the UPDATE text because each is used both as a stored value and
                    ' inside another difference.
                    J0093updt = strJ5051 - strJ5052 - strJ5056
                    J0103updt = strJ5061 - strJ5062 - strJ5066
                    ' The 019x and 020x groups subtract three columns instead of two.
                    J0193updt = strJ5131 - strJ5132 - strJ5134 - strJ5135
                    J0203updt = strJ5141 - strJ5142 - strJ5144 - strJ5145


                    ' The SET list is built by concatenation; VB evaluates - before &, so an
                    ' expression such as j0011 - strJ5051 is computed first and only its result is
                    ' appended.
                    strUPDATE = "UPDATE JISY061 SET "
                    strUPDATE = strUPDATE & " J0011 =  " & j0011
                    strUPDATE = strUPDATE & ",J0013 =  " & j0013
                    strUPDATE = strUPDATE & ",J0016 =  " & j0016
                    strUPDATE = strUPDATE & ",J0021 =  " & j0021
                    strUPDATE = strUPDATE & ",J0023 =  " & j0023
                    strUPDATE = strUPDATE & ",J0026 =  " & j0026

                    ' J0051 to J0066 are the new totals minus the same-row J009x and J010x values.
                    ' Because the j00xx values computed above are used, these columns follow the
                    ' recomputed totals rather than the old J0011 to J0026 columns. For example,
                    ' j0011 = 800 minus J0091 = 500 writes J0051 = 300.
                    strUPDATE = strUPDATE & ",J0051 =  " & j0011 - strJ5051
                    strUPDATE = strUPDATE & ",J0052 =  " & j0012 - strJ5052
                    ' The columns ending in 3 subtract a remainder instead of a single column:
                    ' with j0013 = 900 and J0093updt = 350, J0053 becomes 550.
                    strUPDATE = strUPDATE & ",J0053 =  " & j0013 - J0093updt
                    strUPDATE = strUPDATE & ",J0056 =  " & j0016 - strJ5056
                    strUPDATE = strUPDATE & ",J0061 =  " & j0021 - strJ5061
                    strUPDATE = strUPDATE & ",J0062 =  " & j0022 - strJ5062
                    strUPDATE = strUPDATE & ",J0063 =  " & j0023 - J0103updt
                    strUPDATE = strUPDATE & ",J0066 =  " & j0026 - strJ5066

                    ' J0073 and J0083 are recomputed only from columns in the same row, with no
                    ' Refer2 lookup.
                    strUPDATE = strUPDATE & ",J0073 =  " & strJ5032 - strJ5033 - strJ5036
                    strUPDATE = strUPDATE & ",J0083 =  " & strJ5042 - strJ5043 - strJ5046
                    strUPDATE = strUPDATE & ",J0093 =  " & J0093updt
                    strUPDATE = strUPDATE & ",J0103 =  " & J0103updt

                    ' J0151 to J0165 subtract the J019x and J020x values from the row's J011x and
                    ' J012x columns, which this method reads but does not recompute.
                    strUPDATE = strUPDATE & ",J0151 =  " & j0111 - strJ5131
                    strUPDATE = strUPDATE & ",J0152 =  " & j0112 - strJ5132
                    strUPDATE = strUPDATE & ",J0153 =  " & j0113 - J0193updt
                    strUPDATE = strUPDATE & ",J0154 =  " & j0114 - strJ5134
                    strUPDATE = strUPDATE & ",J0155 =  " & j0115 - strJ5135

                    strUPDATE = strUPDATE & ",J0161 =  " & j0121 - strJ5141
                    strUPDATE = strUPDATE & ",J0162 =  " & j0122 - strJ5142
                    strUPDATE = strUPDATE & ",J0163 =  " & j0123 - J0203updt
                    strUPDATE = strUPDATE & ",J0164 =  " & j0124 - strJ5144
                    strUPDATE = strUPDATE & ",J0165 =  " & j0125 - strJ5145

                    ' J0173 and J0183 use the same four-column remainder as J0193 and J0203, but
                    ' their results are not reused in any other column.
                    strUPDATE = strUPDATE & ",J0173 =  " & strJ5111 - strJ5112 - strJ5114 - strJ5115
                    strUPDATE = strUPDATE & ",J0183 =  " & strJ5121 - strJ5122 - strJ5124 - strJ5125
                    strUPDATE = strUPDATE & ",J0193 =  " & J0193updt
                    strUPDATE = strUPDATE & ",J0203 =  " & J0203updt

                    ' PKSEQ identifies the single row being rewritten, and the trailing semicolon
                    ' ends the statement.
                    strUPDATE = strUPDATE & " where " & "PKSEQ" & " = " & odrV("tb1_PKSEQ") & ";"
                    ' Each update runs immediately and on its own, so if a later row fails, this
                    ' method leaves the rows already updated with their new values.
                    db.ExecuteSql(strUPDATE)

                End While

            End If

            ' This is reached only after the reader has been read to the end without error.
            J0501H更 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can see which routine failed.
            Throw New Exception("J0501H更 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure alike; the Nothing check covers a
            ' failure that happens before ExecuteSql2 returns.
            If odrV IsNot Nothing Then odrV.Dispose()
        End Try

    End Function

End Class
