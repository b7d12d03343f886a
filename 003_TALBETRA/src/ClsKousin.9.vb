' Recomputes the comparison figures of every JISY1011 row that matches the current gﾈﾝﾄﾞ, the
' current gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and either one insurer or all insurers flagged in 保険者マスタ, and writes them
' back one row at a time. A single SELECT drives a reader loop. For each row, forty Refer2 lookups
' pull figures from JISY07011, JISY07012 and JISY08K7 using that row's NENDO, TCD and HCD. Sums
' and zero-guarded ratios are then derived, and one UPDATE keyed on PKSEQ stores them. The globals
' are read while the query text is built, so they must hold the wanted values before the call.
Option Explicit On
Imports System.Math
Imports System.Data.SqlClient
Imports System.Data.Odbc


Partial Public Class ClsKousin

    '******************************************************************************
    '機能：J090122更新
    '引数：gikbn1（0:指定保険者、1:選択保険者）
    '戻値：True:成功、False:失敗
    '備考：
    '******************************************************************************

    Public Function J090122更(ByVal gikbn1 As Integer) As Boolean

        ' Declared before the Try so that the Finally block can reach it. It starts as Nothing,
        ' and the Finally block relies on that to tell whether a reader was ever opened.
        Dim myReader As OdbcDataReader = Nothing
        ' Put in front of the message of any rethrown exception, so a caller can tell which update
        ' routine failed.
        Const proc As String = "J090122更"
        ' Assigning to the function name sets the return value. It becomes True only after the
        ' loop ends normally, and every exception is rethrown, so a caller sees either True or an
        ' exception.
        J090122更 = False
        Dim SQL As String = ""

        '給付／療養比較表
        SQL = "select "
        ' Every column gets a tb1_ alias. The loop reads the key fields back by these aliased
        ' names (tb1_PKSEQ, tb1_NENDO, tb1_TCD, tb1_HCD), so renaming an alias here breaks those
        ' reads at run time rather than at compile time.
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TUKI as tb1_TUKI"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.DIV as tb1_DIV"
        SQL += ",tb1.CHKKEY as tb1_CHKKEY"
        SQL += ",tb1.J0211 as tb1_J0211"
        SQL += ",tb1.J0221 as tb1_J0221"
        SQL += ",tb1.J0231 as tb1_J0231"
        SQL += ",tb1.J0241 as tb1_J0241"
        SQL += ",tb1.J0251 as tb1_J0251"
        SQL += ",tb1.J0311 as tb1_J0311"
        SQL += ",tb1.J0321 as tb1_J0321"
        SQL += ",tb1.J0331 as tb1_J0331"
        SQL += ",tb1.J0341 as tb1_J0341"
        SQL += ",tb1.J0351 as tb1_J0351"
        SQL += ",tb1.J0511 as tb1_J0511"
        SQL += ",tb1.J0521 as tb1_J0521"
        SQL += ",tb1.J0531 as tb1_J0531"
        SQL += ",tb1.J0541 as tb1_J0541"
        SQL += ",tb1.J0551 as tb1_J0551"
        SQL += ",tb1.J0212 as tb1_J0212"
        SQL += ",tb1.J0222 as tb1_J0222"
        SQL += ",tb1.J0232 as tb1_J0232"
        SQL += ",tb1.J0242 as tb1_J0242"
        SQL += ",tb1.J0252 as tb1_J0252"
        SQL += ",tb1.J0312 as tb1_J0312"
        SQL += ",tb1.J0322 as tb1_J0322"
        SQL += ",tb1.J0332 as tb1_J0332"
        SQL += ",tb1.J0342 as tb1_J0342"
        SQL += ",tb1.J0352 as tb1_J0352"
        SQL += ",tb1.J0512 as tb1_J0512"
        SQL += ",tb1.J0522 as tb1_J0522"
        SQL += ",tb1.J0532 as tb1_J0532"
        SQL += ",tb1.J0542 as tb1_J0542"
        SQL += ",tb1.J0552 as tb1_J0552"
        SQL += ",tb1.J0213 as tb1_J0213"
        SQL += ",tb1.J0223 as tb1_J0223"
        SQL += ",tb1.J0233 as tb1_J0233"
        SQL += ",tb1.J0243 as tb1_J0243"
        SQL += ",tb1.J0253 as tb1_J0253"
        SQL += ",tb1.J0313 as tb1_J0313"
        SQL += ",tb1.J0323 as tb1_J0323"
        SQL += ",tb1.J0333 as tb1_J0333"
        SQL += ",tb1.J0343 as tb1_J0343"
        SQL += ",tb1.J0353 as tb1_J0353"
        SQL += ",tb1.J0513 as tb1_J0513"
        SQL += ",tb1.J0523 as tb1_J0523"
        SQL += ",tb1.J0533 as tb1_J0533"
        SQL += ",tb1.J0543 as tb1_J0543"
        SQL += ",tb1.J0553 as tb1_J0553"
        SQL += ",tb1.J0214 as tb1_J0214"
        SQL += ",tb1.J0224 as tb1_J0224"
        SQL += ",tb1.J0234 as tb1_J0234"
        SQL += ",tb1.J0244 as tb1_J0244"
        SQL += ",tb1.J0254 as tb1_J0254"
        SQL += ",tb1.J0314 as tb1_J0314"
        SQL += ",tb1.J0324 as tb1_J0324"
        SQL += ",tb1.J0334 as tb1_J0334"
        SQL += ",tb1.J0344 as tb1_J0344"
        SQL += ",tb1.J0354 as tb1_J0354"
        SQL += ",tb1.J0514 as tb1_J0514"
        SQL += ",tb1.J0524 as tb1_J0524"
        SQL += ",tb1.J0534 as tb1_J0534"
        SQL += ",tb1.J0544 as tb1_J0544"
        SQL += ",tb1.J0554 as tb1_J0554"
        ' JISY1011 is both the source of the selected rows and the target of the per-row UPDATE,
        ' so each selected row is overwritten in place, matched by its own PKSEQ.
        SQL += " from JISY1011 as tb1"

        '本人計
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' The NENDO filter above is quoted text, while this TCD filter and the HCD filters are
        ' bare numbers. Every Refer2 condition in the loop uses the same quoting, so a change of
        ' column type has to be mirrored in all of them.
        SQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is pasted into the SQL as a literal, so the database picks the branch. With
        ' gikbn1 = 0 this left branch reduces to HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the right branch is false,
        ' selecting one insurer. Any value other than 0 or 1 makes both branches false, so no row
        ' is read and the method returns True without updating anything.
        SQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
            "  and   " & gikbn1.ToString & " = 0)"
        ' With gikbn1 = 1, a row qualifies when 保険者マスタ holds SEL = 1 for that row's own TCD and
        ' HCD, because the subquery is correlated on tb1. A row with no master entry yields NULL,
        ' which never equals 1, so that row is skipped. As a scalar subquery it must return at
        ' most one row per TCD and HCD.
        SQL += " or ( (select SEL from 保険者マスタ where " & _
            " TCD = tb1.TCD " & _
            " and  HCD = tb1.HCD)" & _
            "  = 1" & _
            "  and   " & gikbn1.ToString & "= 1))"
        ' This range applies to both branches. A designated gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300 to 887, both
        ' ends included as with any BETWEEN, therefore selects nothing even when gikbn1 = 0.
        SQL += "  and  tb1.HCD between 300 and 887 "
        ' The literal 03 is numeric, so it matches DIV = 3. Only rows of that DIV are recomputed,
        ' whereas the lookups in the loop read source rows with DIV 11 or 14 from other tables.
        SQL += " and  tb1.DIV = 03 "

        ' The query, every lookup and every UPDATE share this one Try, so a failure on any row
        ' stops the whole loop. Nothing in this method undoes the UPDATEs already issued for
        ' earlier rows.
        Try

            ' The result is held as an OdbcDataReader and stays open for the whole loop. During
            ' that time each pass issues its own lookups and its UPDATE through db.
            myReader = db.ExecuteSql2(SQL)

            ' An empty result skips the loop but still reaches the True assignment, so no matching
            ' rows counts as success.
            If myReader.HasRows() = True Then
                ' Each pass handles one JISY1011 row. It fills 32 Decimal w variables by lookup,
                ' derives eight X totals, and builds one UPDATE in the SQL variable. Reusing SQL
                ' is possible because the SELECT text is no longer needed once the reader is open.
                Do While myReader.Read()
                    ' Every lookup condition is built from the current row's NENDO, TCD and HCD,
                    ' so all source figures share those key values with the row being updated.
                    ' This first lookup reads JISY07011 column J2215 under DIV = 11 and ends up in
                    ' J0211.
                    Dim wJ0211 As Decimal = Refer2("JISY07011", "J2215", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    ' The J02, J03 and J05 pairs follow one column pattern across groups 1 to 3.
                    ' The ...15 columns step 2, 5, 8 (J2215, J2515, J2815) and the ...91 columns
                    ' step 1, 4, 7 (J2191, J2491, J2791). Only the J021x values come from
                    ' JISY07011; the other DIV-based lookups read JISY07012.
                    Dim wJ0221 As Decimal = Refer2("JISY07012", "J2191", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    ' The J025x and J035x sources come from JISY08K7 column J0192, selected by KBN
                    ' rather than by DIV. KBN is quoted, so codes such as '722A' compare as text.
                    ' Group 1 uses '7227' for J02 and '7327' for J03; groups 2, 3 and 4 end in 8,
                    ' 9 and A instead.
                    Dim wJ0251 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7227'", "")
                    ' Group 1's J03 pair reads J3215 and J3191 from JISY07012, mirroring the
                    ' J2215/J2191 pair above with the leading digit changed from 2 to 3.
                    Dim wJ0311 As Decimal = Refer2("JISY07012", "J3215", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0321 As Decimal = Refer2("JISY07012", "J3191", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0351 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7327'", "")
                    ' The J05 pair of group 1 reads J5215 and J5191. Its two values are also
                    ' summed into WJ0511X, which becomes both J0531 and the divisor of J0541.
                    Dim wJ0511 As Decimal = Refer2("JISY07012", "J5215", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0521 As Decimal = Refer2("JISY07012", "J5191", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    ' Group 2 starts here. It uses the same tables and DIV = 11 with the source
                    ' columns shifted to the 5 and 4 positions, and its KBN codes end in 8.
                    Dim wJ0212 As Decimal = Refer2("JISY07011", "J2515", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0222 As Decimal = Refer2("JISY07012", "J2491", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    ' Same J0192 column as wJ0251, but with KBN '7228'. Copying a block between
                    ' groups without changing the KBN repeats the earlier group's figure without
                    ' any error.
                    Dim wJ0252 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7228'", "")
                    Dim wJ0312 As Decimal = Refer2("JISY07012", "J3515", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0322 As Decimal = Refer2("JISY07012", "J3491", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0352 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7328'", "")
                    Dim wJ0512 As Decimal = Refer2("JISY07012", "J5515", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0522 As Decimal = Refer2("JISY07012", "J5491", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    ' Group 3 starts here. It uses DIV = 11 with the source columns at the 8 and 7
                    ' positions, and its KBN codes end in 9.
                    Dim wJ0213 As Decimal = Refer2("JISY07011", "J2815", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0223 As Decimal = Refer2("JISY07012", "J2791", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0253 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7229'", "")
                    Dim wJ0313 As Decimal = Refer2("JISY07012", "J3815", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0323 As Decimal = Refer2("JISY07012", "J3791", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0353 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7329'", "")
                    Dim wJ0513 As Decimal = Refer2("JISY07012", "J5815", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")
                    Dim wJ0523 As Decimal = Refer2("JISY07012", "J5791", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 11", "")

                    ' Group 4 reuses group 1's exact source columns (J2215, J2191, J3215, J3191,
                    ' J5215, J5191) under DIV = 14 instead of 11. It differs from group 1 only by
                    ' that DIV and by KBN codes ending in A.
                    Dim wJ0214 As Decimal = Refer2("JISY07011", "J2215", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 14", "")
                    Dim wJ0224 As Decimal = Refer2("JISY07012", "J2191", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 14", "")
                    ' KBN '722A' pairs with the '732A' lookup for wJ0354. Together they form
                    ' WJ0241X, the numerator of group 4's ratio.
                    Dim wJ0254 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '722A'", "")
                    Dim wJ0314 As Decimal = Refer2("JISY07012", "J3215", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 14", "")
                    Dim wJ0324 As Decimal = Refer2("JISY07012", "J3191", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 14", "")
                    Dim wJ0354 As Decimal = Refer2("JISY08K7", "J0192", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '732A'", "")
                    Dim wJ0514 As Decimal = Refer2("JISY07012", "J5215", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 14", "")
                    Dim wJ0524 As Decimal = Refer2("JISY07012", "J5191", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And DIV = 14", "")

                    ' WJ0511X, WJ0521X, WJ0531X and WJ0541X are each group's J051 + J052 source
                    ' totals. They are written to J0531 to J0534 and divide that group's ratio.
                    ' Example for group 1: wJ0511 = 400 and wJ0521 = 200 give 600 in J0531.
                    Dim WJ0511X As Decimal = wJ0511 + wJ0521
                    ' These X variables land in columns that differ from their names. WJ0231X
                    ' (wJ0251 + wJ0351) goes to J0551, WJ0331X to J0552, WJ0351X to J0553 and
                    ' WJ0241X to J0554, and each is the numerator of its group's ratio. Example:
                    ' wJ0251 = 120 and wJ0351 = 30 give 150 in J0551.
                    Dim WJ0231X As Decimal = wJ0251 + wJ0351
                    Dim WJ0521X As Decimal = wJ0512 + wJ0522
                    Dim WJ0331X As Decimal = wJ0252 + wJ0352
                    Dim WJ0531X As Decimal = wJ0513 + wJ0523
                    Dim WJ0351X As Decimal = wJ0253 + wJ0353
                    Dim WJ0541X As Decimal = wJ0514 + wJ0524
                    Dim WJ0241X As Decimal = wJ0254 + wJ0354

                    ' One UPDATE per row sets the same 60 J columns the SELECT listed: 15 per
                    ' group across four groups. Every run therefore overwrites all of them from
                    ' the current source figures, whatever values they held before.
                    SQL = "UPDATE JISY1011 SET "
                    ' Each Decimal is turned into text by concatenation and appended unquoted, so
                    ' every SET value is emitted as a numeric literal.
                    SQL += " J0211 =  " & wJ0211
                    SQL += ",J0221 =  " & wJ0221
                    ' In VB, + binds tighter than &, so the two Decimals are added before
                    ' concatenation and their sum is written. For example, 50 and 70 append 120,
                    ' not 5070. The same precedence applies to every J02x3, J03x3 and J05x3 sum
                    ' below.
                    SQL += ",J0231 =  " & wJ0211 + wJ0221
                    ' The J024x and J034x values are the only ones looked up inline rather than
                    ' through a w variable. They read J0193 from JISY08K7 with the same KBN as the
                    ' group's J0192 lookup, here '7227'. The value goes into the SQL text as
                    ' Refer2 returns it, without the Decimal conversion the w variables get.
                    SQL += ",J0241 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7227'", "")
                    SQL += ",J0251 =  " & wJ0251
                    SQL += ",J0311 =  " & wJ0311
                    SQL += ",J0321 =  " & wJ0321
                    SQL += ",J0331 =  " & wJ0311 + wJ0321
                    ' Pairs with J0241 above: the same J0193 column with KBN '7327', matching the
                    ' KBN used for wJ0351.
                    SQL += ",J0341 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7327'", "")
                    SQL += ",J0351 =  " & wJ0351
                    SQL += ",J0511 =  " & wJ0511
                    SQL += ",J0521 =  " & wJ0521
                    ' J0531 receives the divisor of the ratio on the next line, and J0551 receives
                    ' its numerator. All three J05 group-1 columns therefore come from the same
                    ' lookups within one statement.
                    SQL += ",J0531 =  " & WJ0511X
                    ' Decimal division by zero throws, so a zero total writes 0 instead of a
                    ' quotient. Otherwise the quotient is rounded to 8 places with banker's
                    ' rounding, which differs from ordinary rounding only on an exact tie at the
                    ' ninth place. Example: 150 / 600 writes 0.25, and 100 / 300 writes
                    ' 0.33333333.
                    SQL += ",J0541 =  " & If(WJ0511X = 0, 0, Round(WJ0231X / WJ0511X, 8, MidpointRounding.ToEven))
                    ' Writes the numerator of the ratio above. Its parts, wJ0251 and wJ0351, were
                    ' also written separately to J0251 and J0351.
                    SQL += ",J0551 =  " & WJ0231X
                    SQL += ",J0212 =  " & wJ0212
                    SQL += ",J0222 =  " & wJ0222
                    SQL += ",J0232 =  " & wJ0212 + wJ0222
                    ' Group 2's inline J0193 lookup uses KBN '7228', the same code as wJ0252.
                    SQL += ",J0242 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7228'", "")
                    SQL += ",J0252 =  " & wJ0252
                    SQL += ",J0312 =  " & wJ0312
                    SQL += ",J0322 =  " & wJ0322
                    SQL += ",J0332 =  " & wJ0312 + wJ0322
                    SQL += ",J0342 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7328'", "")
                    SQL += ",J0352 =  " & wJ0352
                    SQL += ",J0512 =  " & wJ0512
                    SQL += ",J0522 =  " & wJ0522
                    SQL += ",J0532 =  " & WJ0521X
                    ' Group 2's ratio: WJ0331X over WJ0521X, with the same zero guard and 8-place
                    ' rounding as J0541.
                    SQL += ",J0542 =  " & If(WJ0521X = 0, 0, Round(WJ0331X / WJ0521X, 8, MidpointRounding.ToEven))
                    SQL += ",J0552 =  " & WJ0331X
                    SQL += ",J0213 =  " & wJ0213
                    SQL += ",J0223 =  " & wJ0223
                    SQL += ",J0233 =  " & wJ0213 + wJ0223
                    SQL += ",J0243 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7229'", "")
                    SQL += ",J0253 =  " & wJ0253
                    SQL += ",J0313 =  " & wJ0313
                    SQL += ",J0323 =  " & wJ0323
                    SQL += ",J0333 =  " & wJ0313 + wJ0323
                    SQL += ",J0343 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '7329'", "")
                    SQL += ",J0353 =  " & wJ0353
                    SQL += ",J0513 =  " & wJ0513
                    SQL += ",J0523 =  " & wJ0523
                    SQL += ",J0533 =  " & WJ0531X
                    ' Group 3's ratio: WJ0351X over WJ0531X, guarded and rounded the same way.
                    SQL += ",J0543 =  " & If(WJ0531X = 0, 0, Round(WJ0351X / WJ0531X, 8, MidpointRounding.ToEven))
                    SQL += ",J0553 =  " & WJ0351X
                    SQL += ",J0214 =  " & wJ0214
                    SQL += ",J0224 =  " & wJ0224
                    SQL += ",J0234 =  " & wJ0214 + wJ0224
                    SQL += ",J0244 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '722A'", "")
                    ' J0254 takes group 4's J0192 figure for KBN '722A', the value that also feeds
                    ' WJ0241X.
                    SQL += ",J0254 =  " & wJ0254
                    SQL += ",J0314 =  " & wJ0314
                    SQL += ",J0324 =  " & wJ0324
                    SQL += ",J0334 =  " & wJ0314 + wJ0324
                    SQL += ",J0344 =  " & Refer2("JISY08K7", "J0193", "NENDO = '" & _
                                                                  myReader("tb1_NENDO") & _
                                                                  "' And TCD = " & _
                                                                  myReader("tb1_TCD") & _
                                                                  " And HCD = " & _
                                                                  myReader("tb1_HCD") & _
                                                                  " And KBN = '732A'", "")
                    SQL += ",J0354 =  " & wJ0354
                    SQL += ",J0514 =  " & wJ0514
                    SQL += ",J0524 =  " & wJ0524
                    SQL += ",J0534 =  " & WJ0541X
                    ' Group 4's ratio: WJ0241X over WJ0541X, guarded and rounded as in the other
                    ' groups. Its DIV = 14 sources can differ from group 1 even though the column
                    ' names match.
                    SQL += ",J0544 =  " & If(WJ0541X = 0, 0, Round(WJ0241X / WJ0541X, 8, MidpointRounding.ToEven))
                    SQL += ",J0554 =  " & WJ0241X

                    ' PKSEQ comes from the reader row, so each UPDATE touches only the row its
                    ' figures were computed for.
                    SQL += " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"

                    ' The UPDATE is issued once per reader row while the reader is still open. No
                    ' affected-row count is checked here, so only an exception signals a problem.
                    db.ExecuteSql(SQL)
                Loop
            End If
            ' Reached after the loop ends normally, including when no row matched the filters.
            J090122更 = True

        Catch ex As Exception
            ' The caught exception is kept as InnerException and its message gains the proc
            ' prefix, so the caller gets the failing row's underlying error with the routine name
            ' in front.
            Throw New Exception(proc & " " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. The Nothing check covers a failure in
            ' db.ExecuteSql2, when myReader was never assigned.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

    End Function

End Class
