' Exports one CSV file that joins the JISY07001 and JISY07002 records for one fiscal year and one
' prefecture code, for either a single insurer or every insurer whose 保険者マスタ SEL flag is 1. The
' single function builds the SELECT by string concatenation and writes a fixed quoted header. It
' then reads rows through DBJ.ExecuteSql2 and fills in each insurer name with Refer and each year
' with GetWareki2. Each data line passes through CNM_CUT before it is written in code page 932.
' When no data row is written the file is deleted; otherwise the row count is added to the shared
' JISCNT counter.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' g選択 picks the filter: 0 keeps only the HCD given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD
    ''' flagged SEL=1 for the prefecture. With any other value neither branch of the WHERE matches,
    ''' so no rows are written and the file is removed. The function returns True, or it throws; the
    ''' earlier False assignment is never what a caller sees.
    ''' </summary>
    Public Function JY06004CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String,
                              pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Held outside the Try so that Finally can dispose the reader on both the success path and
        ' the failure path.
        Dim dbRD As Odbc.OdbcDataReader = Nothing
        Dim s返 As String = ""
        Dim swork As String = ""
        ' Stays True while the writer is open and still needs closing; Finally reads it to avoid
        ' closing twice.
        Dim sw返 As Boolean = False
        ' Number of data rows written, not counting the header. Finally uses it both to decide
        ' whether the file is deleted and to add to JISCNT.
        Dim ioCnt As Integer = 0
        s返 = "SELECT "

        ' Every column is aliased with its table prefix, so the reader can address tb1 and tb2
        ' fields by unique names even where both tables carry the same base name.
        s返 = s返 & " tb1." & "TCD As tb1_TCD"
        s返 = s返 & ",tb1." & "NENDO As tb1_NENDO"
        s返 = s返 & ",tb1." & "HCD As tb1_HCD"
        s返 = s返 & ",tb1." & "J2021 As tb1_J2021"
        s返 = s返 & ",tb1." & "J2031 As tb1_J2031"
        ' The tb1 block repeats a four-column group (J2040nn, J2041nn, J2044nn, J2045nn) for nn =
        ' 01 to 09, giving 36 columns. In the header these become J2040 to J2125 in steps of ten;
        ' for example, J204003 is written under J2060 to J2065.
        s返 = s返 & ",tb1." & "J204001 As tb1_J204001"
        s返 = s返 & ",tb1." & "J204101 As tb1_J204101"
        s返 = s返 & ",tb1." & "J204401 As tb1_J204401"
        s返 = s返 & ",tb1." & "J204501 As tb1_J204501"
        s返 = s返 & ",tb1." & "J204002 As tb1_J204002"
        s返 = s返 & ",tb1." & "J204102 As tb1_J204102"
        s返 = s返 & ",tb1." & "J204402 As tb1_J204402"
        s返 = s返 & ",tb1." & "J204502 As tb1_J204502"
        s返 = s返 & ",tb1." & "J204003 As tb1_J204003"
        s返 = s返 & ",tb1." & "J204103 As tb1_J204103"
        s返 = s返 & ",tb1." & "J204403 As tb1_J204403"
        s返 = s返 & ",tb1." & "J204503 As tb1_J204503"
        s返 = s返 & ",tb1." & "J204004 As tb1_J204004"
        s返 = s返 & ",tb1." & "J204104 As tb1_J204104"
        s返 = s返 & ",tb1." & "J204404 As tb1_J204404"
        s返 = s返 & ",tb1." & "J204504 As tb1_J204504"
        s返 = s返 & ",tb1." & "J204005 As tb1_J204005"
        s返 = s返 & ",tb1." & "J204105 As tb1_J204105"
        s返 = s返 & ",tb1." & "J204405 As tb1_J204405"
        s返 = s返 & ",tb1." & "J204505 As tb1_J204505"
        s返 = s返 & ",tb1." & "J204006 As tb1_J204006"
        s返 = s返 & ",tb1." & "J204106 As tb1_J204106"
        s返 = s返 & ",tb1." & "J204406 As tb1_J204406"
        s返 = s返 & ",tb1." & "J204506 As tb1_J204506"
        s返 = s返 & ",tb1." & "J204007 As tb1_J204007"
        s返 = s返 & ",tb1." & "J204107 As tb1_J204107"
        s返 = s返 & ",tb1." & "J204407 As tb1_J204407"
        s返 = s返 & ",tb1." & "J204507 As tb1_J204507"
        s返 = s返 & ",tb1." & "J204008 As tb1_J204008"
        s返 = s返 & ",tb1." & "J204108 As tb1_J204108"
        s返 = s返 & ",tb1." & "J204408 As tb1_J204408"
        s返 = s返 & ",tb1." & "J204508 As tb1_J204508"
        s返 = s返 & ",tb1." & "J204009 As tb1_J204009"
        s返 = s返 & ",tb1." & "J204109 As tb1_J204109"
        s返 = s返 & ",tb1." & "J204409 As tb1_J204409"
        s返 = s返 & ",tb1." & "J204509 As tb1_J204509"
        s返 = s返 & ",tb1." & "J2201 As tb1_J2201"
        s返 = s返 & ",tb1." & "J2205 As tb1_J2205"
        s返 = s返 & ",tb1." & "J2211 As tb1_J2211"
        s返 = s返 & ",tb1." & "J2215 As tb1_J2215"

        ' tb2 repeats the tb1 layout with a J30/J304 prefix, in the same order, so the second half
        ' of each CSV line lines up with the second half of the header.
        s返 = s返 & ",tb2." & "J3021 As tb2_J3021"
        s返 = s返 & ",tb2." & "J3031 As tb2_J3031"
        s返 = s返 & ",tb2." & "J304001 As tb2_J304001"
        s返 = s返 & ",tb2." & "J304101 As tb2_J304101"
        s返 = s返 & ",tb2." & "J304401 As tb2_J304401"
        s返 = s返 & ",tb2." & "J304501 As tb2_J304501"
        s返 = s返 & ",tb2." & "J304002 As tb2_J304002"
        s返 = s返 & ",tb2." & "J304102 As tb2_J304102"
        s返 = s返 & ",tb2." & "J304402 As tb2_J304402"
        s返 = s返 & ",tb2." & "J304502 As tb2_J304502"
        s返 = s返 & ",tb2." & "J304003 As tb2_J304003"
        s返 = s返 & ",tb2." & "J304103 As tb2_J304103"
        s返 = s返 & ",tb2." & "J304403 As tb2_J304403"
        s返 = s返 & ",tb2." & "J304503 As tb2_J304503"
        s返 = s返 & ",tb2." & "J304004 As tb2_J304004"
        s返 = s返 & ",tb2." & "J304104 As tb2_J304104"
        s返 = s返 & ",tb2." & "J304404 As tb2_J304404"
        s返 = s返 & ",tb2." & "J304504 As tb2_J304504"
        s返 = s返 & ",tb2." & "J304005 As tb2_J304005"
        s返 = s返 & ",tb2." & "J304105 As tb2_J304105"
        s返 = s返 & ",tb2." & "J304405 As tb2_J304405"
        s返 = s返 & ",tb2." & "J304505 As tb2_J304505"
        s返 = s返 & ",tb2." & "J304006 As tb2_J304006"
        s返 = s返 & ",tb2." & "J304106 As tb2_J304106"
        s返 = s返 & ",tb2." & "J304406 As tb2_J304406"
        s返 = s返 & ",tb2." & "J304506 As tb2_J304506"
        s返 = s返 & ",tb2." & "J304007 As tb2_J304007"
        s返 = s返 & ",tb2." & "J304107 As tb2_J304107"
        s返 = s返 & ",tb2." & "J304407 As tb2_J304407"
        s返 = s返 & ",tb2." & "J304507 As tb2_J304507"
        s返 = s返 & ",tb2." & "J304008 As tb2_J304008"
        s返 = s返 & ",tb2." & "J304108 As tb2_J304108"
        s返 = s返 & ",tb2." & "J304408 As tb2_J304408"
        s返 = s返 & ",tb2." & "J304508 As tb2_J304508"
        s返 = s返 & ",tb2." & "J304009 As tb2_J304009"
        s返 = s返 & ",tb2." & "J304109 As tb2_J304109"
        s返 = s返 & ",tb2." & "J304409 As tb2_J304409"
        s返 = s返 & ",tb2." & "J304509 As tb2_J304509"
        s返 = s返 & ",tb2." & "J3201 As tb2_J3201"
        s返 = s返 & ",tb2." & "J3205 As tb2_J3205"
        s返 = s返 & ",tb2." & "J3211 As tb2_J3211"
        s返 = s返 & ",tb2." & "J3215 As tb2_J3215"

        ' These five columns are all read from tb2, including J2191, even though their names
        ' follow the J2/J3/J5 families.
        s返 = s返 & ",tb2." & "J5211 As tb2_J5211"
        s返 = s返 & ",tb2." & "J5215 As tb2_J5215"

        s返 = s返 & ",tb2." & "J2191 As tb2_J2191"
        s返 = s返 & ",tb2." & "J3191 As tb2_J3191"
        s返 = s返 & ",tb2." & "J5191 As tb2_J5191"

        ' An inner join on year, prefecture and insurer, so a tb1 row without a matching tb2 row
        ' (or the reverse) produces no output line at all.
        s返 = s返 & " from JISY07001 As tb1 " &
            $" inner join JISY07002 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"

        ' Val reads the leading numeric part and formats it invariantly, so only digits go into
        ' the SQL: "013" becomes "13", "12abc" becomes "12", and text with no leading number
        ' becomes "0".
        Dim sTCD As String = Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Dim sHCD As String = Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)

        ' The year is the only quoted value, with single quotes doubled. Because AND binds tighter
        ' than OR, the insurer test reads (HCD = given AND g選択 = 0) OR (SEL = 1 AND g選択 = 1). HCD
        ' is further limited to 1 to 299, and both tables must have DIV 3.
        s返 = s返 & $" where tb1.NENDO='{Replace(pﾈﾝﾄﾞ, "'", "''")}' " &
            $" and  tb1.TCD={sTCD}" &
            $" and  ((tb1.HCD={sHCD} and  {g選択}=0 or " &
            $" (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 " &
            $" and  {g選択}=1)) and tb1.HCD between 001 and 299 " &
            $" and  tb1.DIV=03 " &
            $" and  tb2.DIV=03 "

        ' Rows come out by year and then by insurer number, so the CSV is grouped by year with
        ' insurers in ascending order.
        s返 = s返 & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY06004CV = False
        ' Opened with append False, so an existing file at pPATH is overwritten. This sits outside
        ' the Try, so a failure here propagates unwrapped and Finally does not run.
        Dim sw As New System.IO.StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))

        sw返 = True
        Try
            swork = ""
            ' The header has 92 quoted fields: year, insurer number, insurer name, 42 tb1 fields,
            ' 42 tb2 fields, J5211/J5215 and the three x191 fields. Each data line must keep this
            ' same order and count.
            swork &= """年度"""
            swork &= ",""保険者番号"""
            swork &= ",""保険者名"""
            swork &= ",""J2021"""
            swork &= ",""J2031"""
            swork &= ",""J2040"""
            swork &= ",""J2041"""
            swork &= ",""J2044"""
            swork &= ",""J2045"""
            swork &= ",""J2050"""
            swork &= ",""J2051"""
            swork &= ",""J2054"""
            swork &= ",""J2055"""
            swork &= ",""J2060"""
            swork &= ",""J2061"""
            swork &= ",""J2064"""
            swork &= ",""J2065"""
            swork &= ",""J2070"""
            swork &= ",""J2071"""
            swork &= ",""J2074"""
            swork &= ",""J2075"""
            swork &= ",""J2080"""
            swork &= ",""J2081"""
            swork &= ",""J2084"""
            swork &= ",""J2085"""
            swork &= ",""J2090"""
            swork &= ",""J2091"""
            swork &= ",""J2094"""
            swork &= ",""J2095"""
            swork &= ",""J2100"""
            swork &= ",""J2101"""
            swork &= ",""J2104"""
            swork &= ",""J2105"""
            swork &= ",""J2110"""
            swork &= ",""J2111"""
            swork &= ",""J2114"""
            swork &= ",""J2115"""
            swork &= ",""J2120"""
            swork &= ",""J2121"""
            swork &= ",""J2124"""
            swork &= ",""J2125"""
            swork &= ",""J2201"""
            swork &= ",""J2205"""
            swork &= ",""J2211"""
            swork &= ",""J2215"""

            swork &= ",""J3021"""
            swork &= ",""J3031"""
            swork &= ",""J3040"""
            swork &= ",""J3041"""
            swork &= ",""J3044"""
            swork &= ",""J3045"""
            swork &= ",""J3050"""
            swork &= ",""J3051"""
            swork &= ",""J3054"""
            swork &= ",""J3055"""
            swork &= ",""J3060"""
            swork &= ",""J3061"""
            swork &= ",""J3064"""
            swork &= ",""J3065"""
            swork &= ",""J3070"""
            swork &= ",""J3071"""
            swork &= ",""J3074"""
            swork &= ",""J3075"""
            swork &= ",""J3080"""
            swork &= ",""J3081"""
            swork &= ",""J3084"""
            swork &= ",""J3085"""
            swork &= ",""J3090"""
            swork &= ",""J3091"""
            swork &= ",""J3094"""
            swork &= ",""J3095"""
            swork &= ",""J3100"""
            swork &= ",""J3101"""
            swork &= ",""J3104"""
            swork &= ",""J3105"""
            swork &= ",""J3110"""
            swork &= ",""J3111"""
            swork &= ",""J3114"""
            swork &= ",""J3115"""
            swork &= ",""J3120"""
            swork &= ",""J3121"""
            swork &= ",""J3124"""
            swork &= ",""J3125"""
            swork &= ",""J3201"""
            swork &= ",""J3205"""
            swork &= ",""J3211"""
            swork &= ",""J3215"""

            swork &= ",""J5211"""
            swork &= ",""J5215"""

            swork &= ",""J2191"""
            swork &= ",""J3191"""
            swork &= ",""J5191"""

            ' The header is written as-is; unlike data lines, it does not go through CNM_CUT.
            sw.WriteLine(swork)

            dbRD = DBJ.ExecuteSql2(s返, -1)

            ' With no rows the loop is skipped, ioCnt stays 0, and Finally deletes the header-only
            ' file.
            If dbRD.HasRows Then
                Do While dbRD.Read()
                    swork = ""
                    ' The year is converted by GetWareki2 with the pattern "ggJJ年度" and always
                    ' written in double quotes.
                    swork &= """" & GetWareki2(dbRD("tb1_NENDO"), "ggJJ年度") & """" '年度
                    ' The insurer number is zero-padded to three digits and left unquoted; for
                    ' example, HCD 7 is written as 007.
                    swork &= "," & Val(dbRD("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same TCD/HCD condition. An empty result
                    ' leaves an empty, unquoted field. Otherwise the name is quoted with inner
                    ' quotes doubled, so a"b is written as "a""b".
                    swork &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dbRD("tb1_TCD") & " AND " & "HCD" & "=" & dbRD("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dbRD("tb1_TCD") & " AND " & "HCD" & "=" & dbRD("tb1_HCD")), """", """""") & """", "")

                    ' Plain columns rely on Option Strict Off to convert the reader value to text
                    ' implicitly, and are written without quotes or reformatting.
                    swork &= "," & dbRD("tb1_J2021")
                    swork &= "," & dbRD("tb1_J2031")
                    ' Text fields are quoted only when non-empty, with embedded double quotes
                    ' doubled; an empty value stays a bare empty field between commas.
                    swork &= "," & If(dbRD("tb1_J204001") <> "", """" & Replace(dbRD("tb1_J204001"), """", """""") & """", "") 'J2040
                    swork &= "," & dbRD("tb1_J204101") 'J2041
                    ' The value is truncated, not rounded, to four decimals: 1.23456 × 10000 =
                    ' 12345.6, Fix gives 12345, and ÷ 10000 prints "1.2345"; -1.23456 likewise
                    ' gives "-1.2345". Decimal.Parse follows the current culture, and text it
                    ' cannot parse raises an exception that the Catch rewraps.
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb1_J204401")) * 10000) / 10000).ToString("0.0000") 'J2044
                    swork &= "," & dbRD("tb1_J204501") 'J2045
                    swork &= "," & If(dbRD("tb1_J204002") <> "", """" & Replace(dbRD("tb1_J204002"), """", """""") & """", "") 'J2050
                    swork &= "," & dbRD("tb1_J204102") 'J2051
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb1_J204402")) * 10000) / 10000).ToString("0.0000") 'J2054
                    swork &= "," & dbRD("tb1_J204502") 'J2055
                    swork &= "," & If(dbRD("tb1_J204003") <> "", """" & Replace(dbRD("tb1_J204003"), """", """""") & """", "") 'J2060
                    swork &= "," & dbRD("tb1_J204103") 'J2061
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb1_J204403")) * 10000) / 10000).ToString("0.0000") 'J2064
                    swork &= "," & dbRD("tb1_J204503") 'J2065
                    swork &= "," & If(dbRD("tb1_J204004") <> "", """" & Replace(dbRD("tb1_J204004"), """", """""") & """", "") 'J2070
                    swork &= "," & dbRD("tb1_J204104") 'J2071
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb1_J204404")) * 10000) / 10000).ToString("0.0000") 'J2074
                    swork &= "," & dbRD("tb1_J204504") 'J2075
                    swork &= "," & If(dbRD("tb1_J204005") <> "", """" & Replace(dbRD("tb1_J204005"), """", """""") & """", "") 'J2080
                    swork &= "," & dbRD("tb1_J204105") 'J2081
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb1_J204405")) * 10000) / 10000).ToString("0.0000") 'J2084
                    swork &= "," & dbRD("tb1_J204505") 'J2085
                    swork &= "," & If(dbRD("tb1_J204006") <> "", """" & Replace(dbRD("tb1_J204006"), """", """""") & """", "") 'J2090
                    swork &= "," & dbRD("tb1_J204106") 'J2091
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb1_J204406")) * 10000) / 10000).ToString("0.0000") 'J2094
                    swork &= "," & dbRD("tb1_J204506") 'J2095
                    swork &= "," & If(dbRD("tb1_J204007") <> "", """" & Replace(dbRD("tb1_J204007"), """", """""") & """", "") 'J2100
                    swork &= "," & dbRD("tb1_J204107") 'J2101
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb1_J204407")) * 10000) / 10000).ToString("0.0000") 'J2104
                    swork &= "," & dbRD("tb1_J204507") 'J2105
                    swork &= "," & If(dbRD("tb1_J204008") <> "", """" & Replace(dbRD("tb1_J204008"), """", """""") & """", "") 'J2110
                    swork &= "," & dbRD("tb1_J204108") 'J2111
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb1_J204408")) * 10000) / 10000).ToString("0.0000") 'J2114
                    swork &= "," & dbRD("tb1_J204508") 'J2115
                    swork &= "," & If(dbRD("tb1_J204009") <> "", """" & Replace(dbRD("tb1_J204009"), """", """""") & """", "") 'J2120
                    swork &= "," & dbRD("tb1_J204109") 'J2121
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb1_J204409")) * 10000) / 10000).ToString("0.0000") 'J2124
                    swork &= "," & dbRD("tb1_J204509") 'J2125

                    ' Four single tb1 columns close the first half and match header fields J2201
                    ' to J2215.
                    swork &= "," & dbRD("tb1_J2201")
                    swork &= "," & dbRD("tb1_J2205")
                    swork &= "," & dbRD("tb1_J2211")
                    swork &= "," & dbRD("tb1_J2215")
                    '国保系
                    swork &= "," & dbRD("tb2_J3021")
                    swork &= "," & dbRD("tb2_J3031")
                    ' tb2 uses the same per-group rules as tb1: quoted text, raw value, value
                    ' truncated to four decimals, raw value.
                    swork &= "," & If(dbRD("tb2_J304001") <> "", """" & Replace(dbRD("tb2_J304001"), """", """""") & """", "") 'J3040
                    swork &= "," & dbRD("tb2_J304101") 'J3041
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb2_J304401")) * 10000) / 10000).ToString("0.0000") 'J3044
                    swork &= "," & dbRD("tb2_J304501") 'J3045
                    swork &= "," & If(dbRD("tb2_J304002") <> "", """" & Replace(dbRD("tb2_J304002"), """", """""") & """", "") 'J3050
                    swork &= "," & dbRD("tb2_J304102") 'J3051
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb2_J304402")) * 10000) / 10000).ToString("0.0000") 'J3054
                    swork &= "," & dbRD("tb2_J304502") 'J3055
                    swork &= "," & If(dbRD("tb2_J304003") <> "", """" & Replace(dbRD("tb2_J304003"), """", """""") & """", "") 'J3060
                    swork &= "," & dbRD("tb2_J304103") 'J3061
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb2_J304403")) * 10000) / 10000).ToString("0.0000") 'J3064
                    swork &= "," & dbRD("tb2_J304503") 'J3065
                    swork &= "," & If(dbRD("tb2_J304004") <> "", """" & Replace(dbRD("tb2_J304004"), """", """""") & """", "") 'J3070
                    swork &= "," & dbRD("tb2_J304104") 'J3071
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb2_J304404")) * 10000) / 10000).ToString("0.0000") 'J3074
                    swork &= "," & dbRD("tb2_J304504") 'J3075
                    swork &= "," & If(dbRD("tb2_J304005") <> "", """" & Replace(dbRD("tb2_J304005"), """", """""") & """", "") 'J3080
                    swork &= "," & dbRD("tb2_J304105") 'J3081
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb2_J304405")) * 10000) / 10000).ToString("0.0000") 'J3084
                    swork &= "," & dbRD("tb2_J304505") 'J3085
                    swork &= "," & If(dbRD("tb2_J304006") <> "", """" & Replace(dbRD("tb2_J304006"), """", """""") & """", "") 'J3090
                    swork &= "," & dbRD("tb2_J304106") 'J3091
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb2_J304406")) * 10000) / 10000).ToString("0.0000") 'J3094
                    swork &= "," & dbRD("tb2_J304506") 'J3095
                    swork &= "," & If(dbRD("tb2_J304007") <> "", """" & Replace(dbRD("tb2_J304007"), """", """""") & """", "") 'J3100
                    swork &= "," & dbRD("tb2_J304107") 'J3101
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb2_J304407")) * 10000) / 10000).ToString("0.0000") 'J3104
                    swork &= "," & dbRD("tb2_J304507") 'J3105
                    swork &= "," & If(dbRD("tb2_J304008") <> "", """" & Replace(dbRD("tb2_J304008"), """", """""") & """", "") 'J3110
                    swork &= "," & dbRD("tb2_J304108") 'J3111
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb2_J304408")) * 10000) / 10000).ToString("0.0000") 'J3114
                    swork &= "," & dbRD("tb2_J304508") 'J3115
                    swork &= "," & If(dbRD("tb2_J304009") <> "", """" & Replace(dbRD("tb2_J304009"), """", """""") & """", "") 'J3120
                    swork &= "," & dbRD("tb2_J304109") 'J3121
                    swork &= "," & (Fix(Decimal.Parse(dbRD("tb2_J304409")) * 10000) / 10000).ToString("0.0000") 'J3124
                    swork &= "," & dbRD("tb2_J304509") 'J3125
                    ' These tb2 columns match header fields J3201 to J3215, followed by the J5 and
                    ' x191 groups in header order.
                    swork &= "," & dbRD("tb2_J3201")
                    swork &= "," & dbRD("tb2_J3205")
                    swork &= "," & dbRD("tb2_J3211")
                    swork &= "," & dbRD("tb2_J3215")

                    swork &= "," & dbRD("tb2_J5211")
                    swork &= "," & dbRD("tb2_J5215")

                    swork &= "," & dbRD("tb2_J2191")
                    swork &= "," & dbRD("tb2_J3191")
                    swork &= "," & dbRD("tb2_J5191")

                    ' Only data lines pass through CNM_CUT before being written.
                    sw.WriteLine(CNM_CUT(swork))

                    ' Counted only after a successful write, so a failure partway through leaves
                    ' ioCnt at the number of lines already written.
                    ioCnt += 1
                Loop
            End If

            ' Closing here flushes the file; clearing the flag stops Finally from closing it a
            ' second time.
            sw.Close()
            sw返 = False
        Catch ex As Exception
            ' Rethrown with the function name prefixed and the original kept as the inner
            ' exception, so the True below is never reached on failure.
            Throw New Exception("JY06004CV " & ex.Message, ex)

        Finally
            ' Reached only when an exception cut the Try short before the normal Close; the writer
            ' must be closed before the file can be deleted below.
            If sw返 Then
                sw.Close()
            End If
            ' A run with zero data rows deletes the file, even when it failed. A run that wrote
            ' rows keeps its file, even a partial one after an exception, and adds the rows to
            ' JISCNT.
            If (ioCnt = 0) And (System.IO.File.Exists(pPATH) = True) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + ioCnt
            End If
            ' The reader is disposed after the file work. If nothing was queried, it stays Nothing
            ' and is skipped.
            If dbRD IsNot Nothing Then dbRD.Dispose()
        End Try

        ' Success is reported even when no rows matched and the file was deleted, so callers must
        ' check the file or JISCNT to tell the two cases apart.
        JY06004CV = True
    End Function

End Class
