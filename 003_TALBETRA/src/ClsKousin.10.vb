' Recomputes the stored amount, charge and total columns of selected DIV 00 rows of JISY12 for the
' year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J11更 reads each matching row and settles sixteen
' rates, each from either the row's own override column or the 組合調整率 table. Through Refer2 it
' gathers amounts from JISY1011, JISY101, JISY102, JISY07041 and the DIV 01 row of JISY12, then
' derives rounded charges and totals. It writes every derived value and resolved rate back to the
' same row by PKSEQ. The shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before
' the call, and all database work goes through db.
Partial Public Class ClsKousin


    ''' <summary>
    ''' gikbn1 picks the rows to process. With 0, only the single HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken.
    ''' With 1, every HCD whose 保険者マスタ row has SEL = 1 is taken. Any other value matches no row, so
    ''' nothing is updated and True is still returned. The function returns True whenever it returns
    ''' at all, because every failure is rethrown.
    ''' </summary>
    Public Function J11更(ByVal gikbn1 As Integer) As Boolean



        ' Declared outside the Try so the Finally block can dispose it, whether the query failed
        ' or the loop ended normally.
        Dim objReader As Odbc.OdbcDataReader = Nothing
        ' Set to True only after the loop finishes. The error path throws instead of returning, so
        ' False never reaches the caller.
        Dim blnReturn As Boolean = False

        Dim strSql As String


        ' Each column gets a tb1_ alias, and the loop looks values up by these alias names.
        ' Renaming an alias here without changing the matching objReader lookup makes that lookup
        ' fail at run time.
        strSql = "select "
        strSql += " tb1.PKSEQ as tb1_PKSEQ"
        strSql += ",tb1.NENDO as tb1_NENDO"
        strSql += ",tb1.TUKI as tb1_TUKI"
        strSql += ",tb1.TCD as tb1_TCD"
        strSql += ",tb1.HCD as tb1_HCD"
        strSql += ",tb1.DIV as tb1_DIV"
        strSql += ",tb1.CHKKEY as tb1_CHKKEY"
        strSql += ",tb1.J0011 as tb1_J0011"
        strSql += ",tb1.J0012 as tb1_J0012"
        strSql += ",tb1.J0013 as tb1_J0013"
        strSql += ",tb1.J0021 as tb1_J0021"
        strSql += ",tb1.J0023 as tb1_J0023"
        strSql += ",tb1.J0031 as tb1_J0031"
        strSql += ",tb1.J0032 as tb1_J0032"
        strSql += ",tb1.J0033 as tb1_J0033"
        strSql += ",tb1.J0241 as tb1_J0241"
        strSql += ",tb1.J0242 as tb1_J0242"
        strSql += ",tb1.J0251 as tb1_J0251"
        strSql += ",tb1.J0252 as tb1_J0252"
        strSql += ",tb1.J0261 as tb1_J0261"
        strSql += ",tb1.J0262 as tb1_J0262"
        strSql += ",tb1.J0271 as tb1_J0271"
        strSql += ",tb1.J0272 as tb1_J0272"
        strSql += ",tb1.J0281 as tb1_J0281"
        strSql += ",tb1.J0282 as tb1_J0282"
        strSql += ",tb1.J0291 as tb1_J0291"
        strSql += ",tb1.J0292 as tb1_J0292"
        strSql += ",tb1.J0331 as tb1_J0331"
        strSql += ",tb1.J0332 as tb1_J0332"
        strSql += ",tb1.J0341 as tb1_J0341"
        strSql += ",tb1.J0342 as tb1_J0342"
        strSql += ",tb1.J0351 as tb1_J0351"
        strSql += ",tb1.J0352 as tb1_J0352"
        strSql += ",tb1.J0361 as tb1_J0361"
        strSql += ",tb1.J0362 as tb1_J0362"
        strSql += ",tb1.J0371 as tb1_J0371"
        strSql += ",tb1.J0372 as tb1_J0372"
        strSql += ",tb1.J0376 as tb1_J0376"
        strSql += ",tb1.J0377 as tb1_J0377"
        strSql += ",tb1.J0051 as tb1_J0051"
        strSql += ",tb1.J0052 as tb1_J0052"
        strSql += ",tb1.J0056 as tb1_J0056"
        strSql += ",tb1.J0057 as tb1_J0057"
        strSql += ",tb1.J0151 as tb1_J0151"
        strSql += ",tb1.J0152 as tb1_J0152"
        strSql += ",tb1.J0601 as tb1_J0601"
        strSql += ",tb1.J0606 as tb1_J0606"
        strSql += ",tb1.J0607 as tb1_J0607"
        strSql += ",tb1.J0602 as tb1_J0602"
        strSql += ",tb1.J0061 as tb1_J0061"
        strSql += ",tb1.J0062 as tb1_J0062"
        strSql += ",tb1.J0064 as tb1_J0064"
        strSql += ",tb1.J0065 as tb1_J0065"
        strSql += ",tb1.J0071 as tb1_J0071"
        strSql += ",tb1.J0072 as tb1_J0072"
        strSql += ",tb1.J0073 as tb1_J0073"
        strSql += ",tb1.J0075 as tb1_J0075"
        strSql += ",tb1.J0081 as tb1_J0081"
        strSql += ",tb1.J0082 as tb1_J0082"
        strSql += ",tb1.J0084 as tb1_J0084"
        strSql += ",tb1.J0085 as tb1_J0085"
        strSql += ",tb1.J0224 as tb1_J0224"
        strSql += ",tb1.J0229 as tb1_J0229"
        strSql += ",tb1.J0230 as tb1_J0230"
        strSql += ",tb1.J0233 as tb1_J0233"
        strSql += ",tb1.J0234 as tb1_J0234"
        strSql += ",tb1.J0235 as tb1_J0235"
        strSql += ",tb1.J0236 as tb1_J0236"
        strSql += ",tb1.J0237 as tb1_J0237"
        strSql += ",tb1.J0238 as tb1_J0238"
        strSql += ",tb1.J0239 as tb1_J0239"
        strSql += ",tb1.J0240 as tb1_J0240"
        strSql += ",tb1.J0226 as tb1_J0226"
        strSql += ",tb1.J0228 as tb1_J0228"
        strSql += ",tb1.J0801 as tb1_J0801"
        strSql += ",tb1.J0804 as tb1_J0804"
        strSql += ",tb1.J0807 as tb1_J0807"
        strSql += ",tb1.J0901 as tb1_J0901"
        strSql += ",tb1.J0902 as tb1_J0902"
        strSql += ",tb1.J0903 as tb1_J0903"
        strSql += ",tb1.J0904 as tb1_J0904"
        strSql += ",tb1.J0905 as tb1_J0905"
        strSql += ",tb1.J0906 as tb1_J0906"
        strSql += ",tb1.J0907 as tb1_J0907"
        strSql += ",tb1.J0908 as tb1_J0908"
        strSql += ",tb1.J0909 as tb1_J0909"
        strSql += ",tb1.J0910 as tb1_J0910"
        strSql += ",tb1.J0911 as tb1_J0911"
        strSql += ",tb1.J0912 as tb1_J0912"
        strSql += ",tb1.J0913 as tb1_J0913"
        strSql += ",tb1.J0914 as tb1_J0914"
        strSql += ",tb1.J0915 as tb1_J0915"
        strSql += ",tb1.J0916 as tb1_J0916"
        strSql += ",tb1.J0917 as tb1_J0917"
        strSql += ",tb1.J0918 as tb1_J0918"
        strSql += ",tb1.J0919 as tb1_J0919"
        strSql += " from JISY12 as tb1"
        ' gikbn1 is embedded as a literal, so the database evaluates "0 = 0" or "1 = 1" to choose
        ' which OR branch can match. HCD is limited to 300 through 887 inclusive, and only DIV 0
        ' rows are taken, so the DIV 01 rows read later through Refer2 are never among the rows
        ' this loop updates. The SEL subquery has to yield at most one row per TCD and HCD.
        strSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1)) " & " and " & " tb1.HCD between 300 and 887 and tb1.DIV = 00 "
        Try


            ' ExecuteSql2 returns an open data reader over the selected rows, which the loop walks
            ' forward one row at a time.
            objReader = db.ExecuteSql2(strSql)
            ' With no matching rows the loop is skipped and the method still reports True.
            If objReader.HasRows() Then


                ' Each pass handles one row and issues its own UPDATE. Every value read through
                ' Refer2 comes from another table or from a JISY12 DIV 01 row, and this loop
                ' writes none of those. The figures for a row therefore do not depend on the order
                ' the rows come back.
                Do Until objReader.Read = False

                    ' The flag is 1 only when TCD is 13 and HCD is 303. It switches the formulas
                    ' used for T2G2_3, T2G2_4, G8, B2 and B4B6 below. For example, a row with TCD
                    ' 13 and HCD 304 gets 0 and takes the unflagged branches.
                    Dim 小津鵜フラグ As Integer = If(objReader("tb1_TCD") = 13 And objReader("tb1_HCD") = 303, 1, 0)


                    Dim nendo As Date = objReader("tb1_NENDO")
                    ' Every rate follows the same pattern. When the flag column is 1, the rate is
                    ' taken from the row's own override column. Otherwise Refer2 looks up the
                    ' matching 定率 column in 組合調整率 for the same NENDO, TCD and HCD with HJKBN = 2.
                    ' The flag and value columns are not numbered alike; here J0902 guards J0224.
                    ' The resolved rate is written back to the value column at the end, so
                    ' afterwards that column holds the rate actually used.
                    Dim T2 As Decimal = If(objReader("tb1_J0902") = 1, objReader("tb1_J0224"), Refer2("組合調整率", "定率2", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T6 As Decimal = If(objReader("tb1_J0906") = 1, objReader("tb1_J0229"), Refer2("組合調整率", "定率6", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T1 As Decimal = If(objReader("tb1_J0901") = 1, objReader("tb1_J0230"), Refer2("組合調整率", "定率", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T10 As Decimal = If(objReader("tb1_J0910") = 1, objReader("tb1_J0233"), Refer2("組合調整率", "定率10", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T4 As Decimal = If(objReader("tb1_J0912") = 1, objReader("tb1_J0234"), Refer2("組合調整率", "定率4", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T8 As Decimal = If(objReader("tb1_J0913") = 1, objReader("tb1_J0235"), Refer2("組合調整率", "定率8", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T12 As Decimal = If(objReader("tb1_J0914") = 1, objReader("tb1_J0236"), Refer2("組合調整率", "定率12", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T13 As Decimal = If(objReader("tb1_J0915") = 1, objReader("tb1_J0237"), Refer2("組合調整率", "定率13", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T14 As Decimal = If(objReader("tb1_J0916") = 1, objReader("tb1_J0238"), Refer2("組合調整率", "定率14", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T3 As Decimal = If(objReader("tb1_J0903") = 1, objReader("tb1_J0226"), Refer2("組合調整率", "定率3", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T5 As Decimal = If(objReader("tb1_J0905") = 1, objReader("tb1_J0228"), Refer2("組合調整率", "定率5", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T15 As Decimal = If(objReader("tb1_J0917") = 1, objReader("tb1_J0239"), Refer2("組合調整率", "定率15", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    ' T7 and T11, like T3 and T5, are only resolved and written back. None of the
                    ' four enters a charge in this method.
                    Dim T7 As Decimal = If(objReader("tb1_J0907") = 1, objReader("tb1_J0801"), Refer2("組合調整率", "定率7", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T11 As Decimal = If(objReader("tb1_J0911") = 1, objReader("tb1_J0804"), Refer2("組合調整率", "定率11", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    Dim T16 As Decimal = If(objReader("tb1_J0918") = 1, objReader("tb1_J0240"), Refer2("組合調整率", "定率16", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))
                    ' T9, guarded by J0919 and stored in J0807, is used only for the T2G2_3 half
                    ' of G4.
                    Dim T9 As Decimal = If(objReader("tb1_J0919") = 1, objReader("tb1_J0807"), Refer2("組合調整率", "定率9", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And HJKBN = 2", ""))

                    'HE----------
                    Dim HE As Decimal = Refer2("JISY12", "J0112", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'HK----------
                    Dim HK As Decimal = Refer2("JISY12", "J0114", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'HG----------
                    Dim HG As Decimal = Refer2("JISY12", "J0115", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'HBN2----------
                    Dim HBN2 As Decimal = Refer2("JISY12", "J0182", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'HSK2----------
                    Dim HSK2 As Decimal = Refer2("JISY12", "J0184", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'HG2----------
                    Dim HG2 As Decimal = Refer2("JISY12", "J0185", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'T12----------
                    Dim T12_2 As Decimal = Refer2("JISY12", "J0142", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'K12----------
                    Dim K12 As Decimal = Refer2("JISY12", "J0144", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'G12----------
                    Dim G12 As Decimal = Refer2("JISY12", "J0145", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'HBN1----------
                    Dim HBN1 As Decimal = Refer2("JISY12", "J0522", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'HSK1----------
                    Dim HSK1 As Decimal = Refer2("JISY12", "J0524", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'HG1----------
                    Dim HG1 As Decimal = Refer2("JISY12", "J0525", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    'T2----------
                    Dim T2_2 As Decimal = Refer2("JISY1011", "J0551", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 00", "") + Refer2("JISY1011", "J0551", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    ' T2_2 sums J0551 of JISY1011 over DIV 00 and 01. Its charge uses a fixed 32
                    ' percent rather than a looked-up rate. Charges are rounded half away from
                    ' zero to whole units; for example 1234 gives 394.88, which becomes 395.
                    Dim T2_3 As Decimal = Math.Round((T2_2 * 32) / 100, 0, MidpointRounding.AwayFromZero)
                    'K2----------
                    Dim K2 As Decimal = Refer2("JISY1011", "J0552", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 00", "") + Refer2("JISY1011", "J0552", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    ' Rates pair with amounts by position, not by numeral: K2 is charged at T2,
                    ' not at T6. For example, K2 = 2500 and T2 = 7.5 give 187.5, which rounds to
                    ' 188.
                    Dim T6_2 As Decimal = Math.Round((K2 * T2) / 100, 0, MidpointRounding.AwayFromZero)
                    'G2----------
                    Dim G2 As Decimal = Refer2("JISY1011", "J0553", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 00", "") + Refer2("JISY1011", "J0553", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    ' G2, the DIV 00 plus DIV 01 sum of J0553, is charged at T6.
                    Dim T1_2 As Decimal = Math.Round((G2 * T6) / 100, 0, MidpointRounding.AwayFromZero)
                    'T10----HS2----------
                    Dim T10_2 As Decimal = Refer2("JISY1011", "J0554", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 00", "") + Refer2("JISY1011", "J0554", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    ' T10_2, the DIV 00 plus DIV 01 sum of J0554, is charged at T1.
                    Dim T10_3 As Decimal = Math.Round((T10_2 * T1) / 100, 0, MidpointRounding.AwayFromZero)
                    'SU2----------
                    Dim SU2 As Decimal = Refer2("JISY1011", "J0555", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 00", "") + Refer2("JISY1011", "J0555", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    ' SU2, the DIV 00 plus DIV 01 sum of J0555, is charged at T10.
                    Dim T4_2 As Decimal = Math.Round((SU2 * T10) / 100, 0, MidpointRounding.AwayFromZero)
                    'K4----------
                    Dim K4 As Decimal = Refer2("JISY1011", "J0556", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 00", "") + Refer2("JISY1011", "J0556", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 01", "")
                    ' K4, the DIV 00 plus DIV 01 sum of J0556, is charged at T4.
                    Dim T12_3 As Decimal = Math.Round((K4 * T4) / 100, 0, MidpointRounding.AwayFromZero)
                    'H2----------
                    Dim H2 As Decimal = Refer2("JISY1011", "J0551", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 02", "") + Refer2("JISY1011", "J0551", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 03", "")
                    ' H2 sums J0551 over DIV 02 and 03 instead of DIV 00 and 01, and is charged at
                    ' T8.
                    Dim T13_2 As Decimal = Math.Round((H2 * T8) / 100, 0, MidpointRounding.AwayFromZero)
                    'K2----G2------
                    Dim K2_2 As Decimal = Refer2("JISY1011", "J0552", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 02", "") + Refer2("JISY1011", "J0552", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 03", "")
                    ' K2_2, J0552 summed over DIV 02 and 03, is charged at T12.
                    Dim T14_2 As Decimal = Math.Round((K2_2 * T12) / 100, 0, MidpointRounding.AwayFromZero)
                    'G2----------
                    Dim G2_2 As Decimal = Refer2("JISY1011", "J0553", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 02", "") + Refer2("JISY1011", "J0553", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 03", "")
                    ' G2_2, J0553 summed over DIV 02 and 03, is charged at T13. For DIV 02 and 03
                    ' only J0551 through J0554 are gathered; J0555 and J0556 are taken for DIV 00
                    ' and 01 only.
                    Dim T3_2 As Decimal = Math.Round((G2_2 * T13) / 100, 0, MidpointRounding.AwayFromZero)
                    'KG----------
                    Dim KG As Decimal = Refer2("JISY101", "J0533", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 00", "") -
                              Refer2("JISY1011", "J0551", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 00", "") - Refer2("JISY1011", "J0552", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 00", "") - Refer2("JISY1011", "J0553", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 00", "") -
                              Refer2("JISY1011", "J0554", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 00", "") - Refer2("JISY1011", "J0555", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 00", "") - Refer2("JISY1011", "J0556", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 00", "") -
                              Refer2("JISY1011", "J0551", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 02", "") - Refer2("JISY1011", "J0552", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 02", "") - Refer2("JISY1011", "J0553", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 02", "") -
                              Refer2("JISY1011", "J0554", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 02", "") +
                              Refer2("JISY101", "J0533", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 01", "") - Refer2("JISY1011", "J0551", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 01", "") - Refer2("JISY1011", "J0552", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 01", "") - Refer2("JISY1011", "J0553", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 01", "") -
                              Refer2("JISY1011", "J0554", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 01", "") - Refer2("JISY1011", "J0555", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 01", "") - Refer2("JISY1011", "J0556", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 01", "") -
                              Refer2("JISY1011", "J0551", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 03", "") - Refer2("JISY1011", "J0552", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 03", "") - Refer2("JISY1011", "J0553", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 03", "") -
                              Refer2("JISY1011", "J0554", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV = 03", "")
                    'T2----G2----
                    Dim T2G2 As Decimal = KG - Refer2("JISY07041", "J5371", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") + Refer2("JISY07041", "J5401", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "")
                    'T2----G2----
                    Dim T2G2_2 As Decimal = KG - Math.Round(Refer2("JISY07041", "J5501", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") * 1 / 3, 0, MidpointRounding.AwayFromZero) +
                         (-Math.Round(Refer2("JISY07041", "J5371*J5534", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero) + Math.Round(Refer2("JISY07041", "J5401*J5534", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero))
                    ' KG is the JISY101 J0533 total for DIV 00 and 01, minus exactly the ten
                    ' JISY1011 amounts already gathered above. It is therefore the remainder not
                    ' broken out separately. T2G2 adjusts KG by -J5371 + J5401. T2G2_2 also
                    ' subtracts a rounded third of J5501, and uses J5534-weighted products of
                    ' J5371 and J5401, each rounded on its own. For example, KG = 9000 and J5501 =
                    ' 300 start T2G2_2 at 8900.
                    Dim T2G2_3 As Decimal = If(小津鵜フラグ = 1, T2G2_2, T2G2)
                    ' Both branches start from J5402 - J5372. The flagged branch then subtracts
                    ' round(J5402*J5434) - round(J5372*J5434). For example, J5372 = 100, J5402 =
                    ' 400 and J5434 = 0.5 give 300 - (200 - 50) = 150 when flagged, and 300
                    ' otherwise.
                    Dim T2G2_4 As Decimal = If(小津鵜フラグ = 1,
                         Refer2("JISY07041", "-J5372+J5402", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") -
                         (-Math.Round(Refer2("JISY07041", "J5372*J5434", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero) + Math.Round(Refer2("JISY07041", "J5402*J5434", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero)),
                         Refer2("JISY07041", "-J5372+J5402", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), ""))
                    'T2G2----
                    Dim T2G2_5 As Decimal = T2G2_3 + T2G2_4
                    'G4----
                    Dim G4 As Decimal = Math.Round((T2G2_3 * T9) / 100, 0, MidpointRounding.AwayFromZero) + Math.Round((T2G2_4 * T13) / 100, 0, MidpointRounding.AwayFromZero)
                    'H4----
                    Dim H4 As Decimal = Refer2("JISY1011", "J0554", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 02", "") + Refer2("JISY1011", "J0554", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And DIV = 03", "")
                    ' H4 sums J0554 over DIV 02 and 03 and is charged at T14. G4 above charges the
                    ' two T2G2 parts at T9 and T13 and rounds each part separately. G4 can
                    ' therefore differ by one from a single rounding of the combined amount.
                    Dim T15_2 As Decimal = Math.Round((H4 * T14) / 100, 0, MidpointRounding.AwayFromZero)
                    'G8----
                    Dim G8 As Decimal = If(小津鵜フラグ = 1,
                         Refer2("JISY102", "J0533", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV" & " = " & "00", "") +
                         Refer2("JISY102", "J0533", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV" & " = " & "01", "") -
                         Math.Round(Refer2("JISY07041", "J5511", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") * 1 / 3, 0, MidpointRounding.AwayFromZero) +
                         -Math.Round(Refer2("JISY07041", "J5381*J5534", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero) +
                         Math.Round(Refer2("JISY07041", "J5411*J5534", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero),
                         Refer2("JISY102", "J0533", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV" & " = " & "00", "") +
                         Refer2("JISY102", "J0533", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV" & " = " & "01", "") -
                         Math.Round(Refer2("JISY07041", "J5511", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") * 1 / 3, 0, MidpointRounding.AwayFromZero) -
                         Math.Round(Refer2("JISY07041", "J5381*J5433", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") * 2 / 3, 0, MidpointRounding.AwayFromZero) +
                         Math.Round(Refer2("JISY07041", "J5411*J5433", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") * 2 / 3, 0, MidpointRounding.AwayFromZero))

                    ' G8 above is the JISY102 J0533 total for DIV 00 and 01, less a rounded third
                    ' of J5511. Flagged rows then apply the J5534-weighted J5381 and J5411
                    ' products in full. Other rows subtract two thirds of the J5433-weighted J5381
                    ' product and add two thirds of the J5411 one. G10_1 applies the same sign
                    ' pattern to J5382 and J5412 weighted by J5433, in full and regardless of the
                    ' flag.
                    Dim G10_1 As Decimal = -Math.Round(Refer2("JISY07041", "J5382*J5433", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero) + Math.Round(Refer2("JISY07041", "J5412*J5433", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), ""), 0, MidpointRounding.AwayFromZero)
                    ' This combined amount is stored in J0051, and its two parts are kept
                    ' separately in J0056 and J0057.
                    Dim G8B2B10 As Decimal = G8 + G10_1

                    'B10----
                    Dim B10 As Decimal = Math.Round((G8B2B10 * 13) / 100, 0, MidpointRounding.AwayFromZero)
                    'B12----
                    Dim B12 As Decimal = Refer2("JISY102", "J0633", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV" & " = " & "00", "") + Refer2("JISY102", "J0633", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV" & " = " & "01", "")
                    'B14----
                    Dim B14 As Decimal = Math.Round(CDec((B12 * 13.7) / 100), 0, MidpointRounding.AwayFromZero)
                    'B2 ----
                    Dim B2 As Decimal = If(小津鵜フラグ = 1, Math.Round(Refer2("JISY07041", "J5511", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") * 1 / 3, 0, MidpointRounding.AwayFromZero),
                         Math.Round(Refer2("JISY07041", "J5511", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") * 1 / 3, 0, MidpointRounding.AwayFromZero) - Math.Round(Refer2("JISY07041", "J5381*J5433", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") * 1 / 3, 0, MidpointRounding.AwayFromZero) + Math.Round(Refer2("JISY07041", "J5411*J5433", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD"), "") * 1 / 3, 0, MidpointRounding.AwayFromZero))
                    ' B2 above adds back the rounded third of J5511 that G8 removed. Unflagged
                    ' rows also take the remaining third of the J5433-weighted J5381 and J5411
                    ' products, of which G8 took two thirds. B2_2 is always zero, so its T16 share
                    ' in B4B6 and its J0607 column are always zero.
                    Dim B2_2 As Decimal = 0
                    ' Because B2_2 is zero, B2B2 equals B2. B4B6 above is 0 for flagged rows; for
                    ' other rows it is B2 charged at T15.
                    Dim B2B2 As Decimal = B2 + B2_2
                    'B4B6----
                    Dim B4B6 As Decimal = If(小津鵜フラグ = 1, 0, Math.Round((B2 * T15) / 100, 0, MidpointRounding.AwayFromZero) + Math.Round((B2_2 * T16) / 100, 0, MidpointRounding.AwayFromZero))

                    ' Fourteen amounts are added here. ChargeTotal lists their charges in the same
                    ' order: B10 from G8B2B10, B14 from B12, B4B6 from B2B2, and so on up to G4
                    ' from T2G2_5. A new amount and its charge must be added to both sums
                    ' together.
                    Dim AmountTotal As Decimal = G8B2B10 + B12 + B2B2 + T2_2 + K2 + G2 + T10_2 + SU2 + K4 + H2 + K2_2 + G2_2 + H4 + T2G2_5
                    ' B10 above is 13 percent of G8B2B10; for example 12345 gives 1604.85, which
                    ' becomes 1605. B14 is 13.7 percent of B12. Because 13.7 is a Double literal,
                    ' the product is converted with CDec before rounding; for example 1234 gives
                    ' 169.058, which becomes 169. The total is the sum of parts already rounded.
                    Dim ChargeTotal As Decimal = B10 + B14 + B4B6 + T2_3 + T6_2 + T1_2 + T10_3 + T4_2 + T12_3 + T13_2 + T14_2 + T3_2 + T15_2 + G4

                    'H24----
                    Dim H24 As Decimal = objReader("tb1_J0064")
                    'H30----
                    Dim H30 As Decimal = ChargeTotal + H24

                    'I12----
                    Dim I12 As Decimal = Refer2("JISY101", "J0071", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV" & " = " & "00", "") + Refer2("JISY101", "J0071", "NENDO = '" & objReader("tb1_NENDO") & "' And TCD = " & objReader("tb1_TCD") & " And HCD = " & objReader("tb1_HCD") & " And " & "DIV" & " = " & "01", "")
                    'I14----
                    Dim I14 As Decimal = objReader("tb1_J0073")

                    ' H24 above is the row's stored J0064, and I14 is its stored J0073. Neither is
                    ' written by the UPDATE, so both feed the next run unchanged. H14 takes 25
                    ' percent of I12 plus I14 percent of I12, rounded separately. For example, I12
                    ' = 333 and I14 = 10 give 83 + 33 = 116.
                    Dim H14 As Decimal = Math.Round((I12 * 25) / 100, 0, MidpointRounding.AwayFromZero) + Math.Round((I12 * I14) / 100, 0, MidpointRounding.AwayFromZero)

                    ' This copy is written to J0075 and J0023, so after the update those columns
                    ' always equal J0072 and J0021.
                    Dim H14W As Decimal = H14

                    'I18----
                    Dim I18 As Decimal = AmountTotal + I12
                    'I20----
                    Dim I20 As Decimal = ChargeTotal + H14
                    ' J0084 is set from this copy, so after the update it always equals J0064.
                    Dim H24_2 As Decimal = H24
                    ' I22 works out to ChargeTotal + J0064 + H14. Alongside it, I18 adds I12 to
                    ' the amount total and I20 adds H14 to the charge total.
                    Dim I22 As Decimal = H30 + H14W

                    ' The three bases, ChargeTotal, J0064 and H30, each gain four values read from
                    ' the JISY12 DIV 01 row: J0112/J0182/J0142/J0522, J0114/J0184/J0144/J0524 and
                    ' J0115/J0185/J0145/J0525 respectively.
                    Dim J0011 As Decimal = ChargeTotal + HE + HBN2 + T12_2 + HBN1
                    Dim J0012 As Decimal = H24 + HK + HSK2 + K12 + HSK1
                    Dim J0013 As Decimal = H30 + HG + HG2 + G12 + HG1
                    Dim J0021 As Decimal = H14
                    Dim J0023 As Decimal = H14W
                    ' H14 and its copy are added to the first and third sums only. J0032 carries
                    ' J0012 unchanged.
                    Dim J0031 As Decimal = J0011 + J0021
                    Dim J0032 As Decimal = J0012
                    Dim J0033 As Decimal = J0013 + J0023

                    ' The UPDATE is built by appending each Decimal's text form. Every resolved
                    ' rate is written back next to the derived figures, so a later run without
                    ' overrides repeats the same lookups.
                    Dim strSql2 As String
                    strSql2 = "UPDATE JISY12 SET "
                    strSql2 += " J0011 =  " & J0011
                    strSql2 += ",J0012 =  " & J0012
                    strSql2 += ",J0013 =  " & J0013
                    strSql2 += ",J0021 =  " & J0021
                    strSql2 += ",J0023 =  " & J0023
                    strSql2 += ",J0031 =  " & J0031
                    strSql2 += ",J0032 =  " & J0032
                    strSql2 += ",J0033 =  " & J0033
                    strSql2 += ",J0241 =  " & T2_2
                    strSql2 += ",J0242 =  " & T2_3
                    strSql2 += ",J0251 =  " & K2
                    strSql2 += ",J0252 =  " & T6_2
                    strSql2 += ",J0261 =  " & G2
                    strSql2 += ",J0262 =  " & T1_2
                    strSql2 += ",J0271 =  " & T10_2
                    strSql2 += ",J0272 =  " & T10_3
                    strSql2 += ",J0281 =  " & SU2
                    strSql2 += ",J0282 =  " & T4_2
                    strSql2 += ",J0291 =  " & K4
                    strSql2 += ",J0292 =  " & T12_3
                    strSql2 += ",J0331 =  " & H2
                    strSql2 += ",J0332 =  " & T13_2
                    strSql2 += ",J0341 =  " & K2_2
                    strSql2 += ",J0342 =  " & T14_2
                    strSql2 += ",J0351 =  " & G2_2
                    strSql2 += ",J0352 =  " & T3_2
                    strSql2 += ",J0361 =  " & H4
                    strSql2 += ",J0362 =  " & T15_2
                    strSql2 += ",J0371 =  " & T2G2_5
                    strSql2 += ",J0372 =  " & G4
                    strSql2 += ",J0376 =  " & T2G2_3
                    strSql2 += ",J0377 =  " & T2G2_4
                    strSql2 += ",J0051 =  " & G8B2B10
                    strSql2 += ",J0052 =  " & B10
                    strSql2 += ",J0056 =  " & G8
                    strSql2 += ",J0057 =  " & G10_1
                    strSql2 += ",J0151 =  " & B12
                    strSql2 += ",J0152 =  " & B14
                    strSql2 += ",J0601 =  " & B2B2
                    strSql2 += ",J0602 =  " & B4B6
                    strSql2 += ",J0606 =  " & B2
                    strSql2 += ",J0607 =  " & B2_2
                    strSql2 += ",J0061 =  " & AmountTotal
                    strSql2 += ",J0062 =  " & ChargeTotal
                    strSql2 += ",J0065 =  " & H30
                    strSql2 += ",J0071 =  " & I12
                    strSql2 += ",J0072 =  " & H14
                    strSql2 += ",J0075 =  " & H14W
                    strSql2 += ",J0081 =  " & I18
                    strSql2 += ",J0082 =  " & I20
                    strSql2 += ",J0084 =  " & H24_2
                    strSql2 += ",J0085 =  " & I22
                    strSql2 += ",J0224 =  " & T2
                    strSql2 += ",J0229 =  " & T6
                    strSql2 += ",J0230 =  " & T1
                    strSql2 += ",J0233 =  " & T10
                    strSql2 += ",J0234 =  " & T4
                    strSql2 += ",J0235 =  " & T8
                    strSql2 += ",J0236 =  " & T12
                    strSql2 += ",J0237 =  " & T13
                    strSql2 += ",J0238 =  " & T14
                    strSql2 += ",J0239 =  " & T15
                    strSql2 += ",J0240 =  " & T16
                    strSql2 += ",J0226 =  " & T3
                    strSql2 += ",J0228 =  " & T5
                    strSql2 += ",J0801 =  " & T7
                    strSql2 += ",J0804 =  " & T11
                    strSql2 += ",J0807 =  " & T9
                    ' Only these three flags are cleared. The flags that chose the override rates
                    ' keep their values, so an override stays in force on the next run.
                    strSql2 += ",J0904 = 0"
                    strSql2 += ",J0908 = 0"
                    strSql2 += ",J0909 = 0"
                    ' PKSEQ targets exactly the DIV 00 row just read, so each row is updated once
                    ' per call.
                    strSql2 += " where PKSEQ = " & objReader("tb1_PKSEQ") & ";"
                    ' The update runs inside the loop while objReader is still open. An error here
                    ' ends the loop and goes to the Catch block.
                    db.ExecuteSql(strSql2)
                Loop


            End If

            ' Reached after the last row, or straight away when the query matched nothing.
            blnReturn = True

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception. Rows already updated by earlier passes are not undone by this
            ' method.
            Throw New Exception("J11更 " & ex.Message, ex)
        Finally
            ' The reader is Nothing only when ExecuteSql2 threw before assigning it. Otherwise it
            ' is disposed on both the success and the failure path.
            If objReader IsNot Nothing Then
                objReader.Dispose()
            End If
        End Try

        ' Only the success path reaches this line, so the value returned here is always True.
        Return blnReturn

    End Function


End Class
