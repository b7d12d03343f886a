' Folds figures from JISY0813 and JISY0913 rows whose HCD lies between 300 and 887 into the
' JB06011 row with HCD 888, for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then rewrites
' that row's derived totals. A driving query returns one row for each qualifying HCD. For each
' one, the target row is re-read by PKSEQ, new values are computed in memory, and one UPDATE
' writes them back. Because the row is re-read every time, additions from earlier HCDs carry into
' later ones. Both readers run through the shared db object and are released in Finally.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once every matched row is processed, including when nothing matches. Any
    ''' failure is rethrown instead of returned as False, so callers get either True or an
    ''' exception.
    ''' </summary>
    Public Function JB61集8() As Boolean
        ' Outer reader over the join. It stays open while the per-row reads and updates run
        ' through the same db object.
        Dim myReader As OdbcDataReader = Nothing
        ' Holds the current JB06011 row fetched by PKSEQ. It is reassigned on each pass, so it is
        ' disposed inside the loop and guarded again in Finally.
        Dim JB06Reader As OdbcDataReader = Nothing

        ' Default result, replaced by True only after the loop finishes.
        JB61集8 = False
        Dim strSQL As String
        ' Columns are aliased with tb1_, tb2_ and tb3_ prefixes because JISY0813 and JISY0913
        ' share column names and the reader looks values up by alias.
        strSQL = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb2.J0021 as tb2_J0021"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0025 as tb2_J0025"
        strSQL &= ",tb2.J0028 as tb2_J0028"
        strSQL &= ",tb2.J0038 as tb2_J0038"
        strSQL &= ",tb2.J0048 as tb2_J0048"
        strSQL &= ",tb2.J0049 as tb2_J0049"
        strSQL &= ",tb2.J0047 as tb2_J0047"
        strSQL &= ",tb2.J0058 as tb2_J0058"
        strSQL &= ",tb2.J0059 as tb2_J0059"
        strSQL &= ",tb2.J0057 as tb2_J0057"
        strSQL &= ",tb2.J0039 as tb2_J0039"
        strSQL &= ",tb2.J0037 as tb2_J0037"
        strSQL &= ",tb3.J0021 as tb3_J0021"
        strSQL &= ",tb3.J0018 as tb3_J0018"
        strSQL &= ",tb3.J0019 as tb3_J0019"
        strSQL &= ",tb3.J0017 as tb3_J0017"
        strSQL &= ",tb3.J0025 as tb3_J0025"
        strSQL &= ",tb3.J0028 as tb3_J0028"
        strSQL &= ",tb3.J0038 as tb3_J0038"
        strSQL &= ",tb3.J0048 as tb3_J0048"
        strSQL &= ",tb3.J0049 as tb3_J0049"
        strSQL &= ",tb3.J0047 as tb3_J0047"
        strSQL &= ",tb3.J0058 as tb3_J0058"
        strSQL &= ",tb3.J0059 as tb3_J0059"
        strSQL &= ",tb3.J0057 as tb3_J0057"
        strSQL &= ",tb3.J0039 as tb3_J0039"
        strSQL &= ",tb3.J0037 as tb3_J0037"
        strSQL &= " from JB06011 as tb1"
        ' Both joins key only on NENDO and TCD. The HCD pairing between tb2 and tb3 is enforced in
        ' the WHERE clause.
        strSQL &= " inner join JISY0813 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " inner join JISY0913 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"
        ' The target row has HCD 888. Source rows have HCD from 300 to 887 inclusive, with tb2 and
        ' tb3 on the same HCD, and the 報告マスタ row for that TCD and HCD must have J_ADD = 1. The
        ' year is quoted as text and the TCD is left unquoted. As a scalar subquery, the 報告マスタ
        ' lookup must yield at most one row. Each qualifying HCD produces one result row, so the
        ' same PKSEQ can come back several times.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
               & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 888 and  tb1.NENDO = tb2.NENDO " _
               & " and  tb1.TCD = tb2.TCD  and  tb1.NENDO = tb3.NENDO " _
               & " and  tb1.TCD = tb3.TCD  and  tb2.HCD between 300 and 887 " _
               & " and  tb2.HCD = tb3.HCD " _
               & " and   (select J_ADD from 報告マスタ" _
               & " where  TCD = tb2.TCD " _
               & " and  HCD = tb2.HCD)" _
               & "  = 1"


        Try

            myReader = db.ExecuteSql2(strSQL)

            ' With no rows, the loop is skipped and the method still returns True without changing
            ' anything.
            If myReader.HasRows Then
                Do While myReader.Read()
                    ' Re-reading the row matters because the join's tb1 values are fixed when the
                    ' outer query runs. This read sees the previous iteration's UPDATE to the same
                    ' PKSEQ. For example, if HCD 300 and 301 both match, pass one adds 300's
                    ' figures and pass two reads those sums and adds 301's.
                    strSQL = "select "
                    strSQL &= " tb1.NENDO as tb1_NENDO"
                    strSQL &= ",tb1.TCD as tb1_TCD"
                    strSQL &= ",tb1.HCD as tb1_HCD"
                    strSQL &= ",tb1.DIV as tb1_DIV"
                    strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"

                    strSQL &= ",tb1.JB0011 as tb1_JB0011"
                    strSQL &= ",tb1.JB0012 as tb1_JB0012"
                    strSQL &= ",tb1.JB0013 as tb1_JB0013"
                    strSQL &= ",tb1.JB0021 as tb1_JB0021"
                    strSQL &= ",tb1.JB0022 as tb1_JB0022"
                    strSQL &= ",tb1.JB0023 as tb1_JB0023"
                    strSQL &= ",tb1.JB0024 as tb1_JB0024"
                    strSQL &= ",tb1.JB0025 as tb1_JB0025"
                    strSQL &= ",tb1.JB0026 as tb1_JB0026"
                    strSQL &= ",tb1.JB0028 as tb1_JB0028"
                    strSQL &= ",tb1.JB0031 as tb1_JB0031"
                    strSQL &= ",tb1.JB0032 as tb1_JB0032"
                    strSQL &= ",tb1.JB0033 as tb1_JB0033"
                    strSQL &= ",tb1.JB0034 as tb1_JB0034"
                    strSQL &= ",tb1.JB0035 as tb1_JB0035"
                    strSQL &= ",tb1.JB0036 as tb1_JB0036"
                    strSQL &= ",tb1.JB0038 as tb1_JB0038"
                    strSQL &= ",tb1.JB0043 as tb1_JB0043"
                    strSQL &= ",tb1.JB0044 as tb1_JB0044"
                    strSQL &= ",tb1.JB0045 as tb1_JB0045"
                    strSQL &= ",tb1.JB0046 as tb1_JB0046"
                    strSQL &= ",tb1.JB0047 as tb1_JB0047"
                    strSQL &= ",tb1.JB0048 as tb1_JB0048"
                    strSQL &= ",tb1.JB0051 as tb1_JB0051"
                    strSQL &= ",tb1.JB0052 as tb1_JB0052"
                    strSQL &= ",tb1.JB0053 as tb1_JB0053"
                    strSQL &= ",tb1.JB0054 as tb1_JB0054"
                    strSQL &= ",tb1.JB0055 as tb1_JB0055"
                    strSQL &= ",tb1.JB0056 as tb1_JB0056"
                    strSQL &= ",tb1.JB0057 as tb1_JB0057"
                    strSQL &= ",tb1.JB0058 as tb1_JB0058"
                    strSQL &= ",tb1.JB0061 as tb1_JB0061"
                    strSQL &= ",tb1.JB0062 as tb1_JB0062"
                    strSQL &= ",tb1.JB0063 as tb1_JB0063"
                    strSQL &= ",tb1.JB0064 as tb1_JB0064"
                    strSQL &= ",tb1.JB0065 as tb1_JB0065"
                    strSQL &= ",tb1.JB0066 as tb1_JB0066"
                    strSQL &= ",tb1.JB0067 as tb1_JB0067"
                    strSQL &= ",tb1.JB0068 as tb1_JB0068"
                    strSQL &= ",tb1.JB0071 as tb1_JB0071"
                    strSQL &= ",tb1.JB0072 as tb1_JB0072"
                    strSQL &= ",tb1.JB0073 as tb1_JB0073"
                    strSQL &= ",tb1.JB0081 as tb1_JB0081"
                    strSQL &= ",tb1.JB0082 as tb1_JB0082"
                    strSQL &= ",tb1.JB0083 as tb1_JB0083"
                    strSQL &= ",tb1.JB0091 as tb1_JB0091"
                    strSQL &= ",tb1.JB0092 as tb1_JB0092"
                    strSQL &= ",tb1.JB0093 as tb1_JB0093"

                    strSQL &= " from JB06011 as tb1"
                    strSQL &= " where PKSEQ = " & myReader.Item("tb1_PKSEQ") & ";"

                    JB06Reader = db.ExecuteSql2(strSQL)
                    JB06Reader.Read()

                    ' Chooses which column group receives the source figures. With tb2.J0021 = 5
                    ' and tb3.J0021 = 0 the sum is 5, so the non-zero group is used. With 0 and 0
                    ' the sum is 0 and the zero group is used. A pair such as 3 and -3 also sums
                    ' to 0.
                    Dim KEIJ_CHK As Decimal = myReader.Item("tb2_J0021") + myReader.Item("tb3_J0021")

                    ' Under Option Strict Off these additions bind late on the Object values from
                    ' Item and are then converted to Decimal. IIf evaluates both branches every
                    ' time, so both sums are computed and only one is kept.
                    Dim K_JB0011 As Decimal = IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0011") + myReader.Item("tb2_J0018") + myReader.Item("tb3_J0018"), JB06Reader.Item("tb1_JB0011"))
                    Dim K_JB0012 As Decimal = IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0012") + myReader.Item("tb2_J0019") + myReader.Item("tb3_J0019"), JB06Reader.Item("tb1_JB0012"))
                    Dim K_JB0013 As Decimal = IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0013") + myReader.Item("tb2_J0017") + myReader.Item("tb3_J0017"), JB06Reader.Item("tb1_JB0013"))

                    ' Mirrors the first group: JB0021–JB0023 take the same J0018, J0019 and J0017
                    ' inputs, but only when KEIJ_CHK is non-zero. Each input therefore lands in
                    ' exactly one of the two groups.
                    Dim K_JB0021 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0021") + myReader.Item("tb2_J0018") + myReader.Item("tb3_J0018"), JB06Reader.Item("tb1_JB0021"))
                    Dim K_JB0022 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0022") + myReader.Item("tb2_J0019") + myReader.Item("tb3_J0019"), JB06Reader.Item("tb1_JB0022"))
                    Dim K_JB0023 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0023") + myReader.Item("tb2_J0017") + myReader.Item("tb3_J0017"), JB06Reader.Item("tb1_JB0023"))

                    ' Adds J0021 minus J0025 from each table. Example: stored 100, tb2 J0021 = 5
                    ' and J0025 = 2, tb3 J0021 = 3 and J0025 = 1. Then KEIJ_CHK = 8 and the result
                    ' is 100 + 3 + 2 = 105.
                    Dim K_JB0024 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0024") + (myReader.Item("tb2_J0021") - myReader.Item("tb2_J0025")) + (myReader.Item("tb3_J0021") - myReader.Item("tb3_J0025")), JB06Reader.Item("tb1_JB0024"))

                    ' JB0025 is carried over unchanged and feeds only JB0035.
                    Dim K_JB0025 As Decimal = JB06Reader.Item("tb1_JB0025")

                    ' JB0026 and JB0028 accumulate J0028 and J0038, and only in the non-zero case.
                    Dim K_JB0026 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0026") + myReader.Item("tb2_J0028") + myReader.Item("tb3_J0028"), JB06Reader.Item("tb1_JB0026"))
                    Dim K_JB0028 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0028") + myReader.Item("tb2_J0038") + myReader.Item("tb3_J0038"), JB06Reader.Item("tb1_JB0028"))

                    ' JB0043–JB0048 take J0048, J0049, J0047, J0058, J0059 and J0057 in the zero
                    ' case. JB0053–JB0058 take the same inputs in the non-zero case.
                    Dim K_JB0043 As Decimal = IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0043") + myReader.Item("tb2_J0048") + myReader.Item("tb3_J0048"), JB06Reader.Item("tb1_JB0043"))
                    Dim K_JB0044 As Decimal = IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0044") + myReader.Item("tb2_J0049") + myReader.Item("tb3_J0049"), JB06Reader.Item("tb1_JB0044"))
                    Dim K_JB0045 As Decimal = IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0045") + myReader.Item("tb2_J0047") + myReader.Item("tb3_J0047"), JB06Reader.Item("tb1_JB0045"))
                    Dim K_JB0046 As Decimal = IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0046") + myReader.Item("tb2_J0058") + myReader.Item("tb3_J0058"), JB06Reader.Item("tb1_JB0046"))
                    Dim K_JB0047 As Decimal = IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0047") + myReader.Item("tb2_J0059") + myReader.Item("tb3_J0059"), JB06Reader.Item("tb1_JB0047"))
                    Dim K_JB0048 As Decimal = IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0048") + myReader.Item("tb2_J0057") + myReader.Item("tb3_J0057"), JB06Reader.Item("tb1_JB0048"))

                    ' JB0051 and JB0052 take J0039 and J0037 and have no zero-case counterpart.
                    Dim K_JB0051 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0051") + myReader.Item("tb2_J0039") + myReader.Item("tb3_J0039"), JB06Reader.Item("tb1_JB0051"))
                    Dim K_JB0052 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0052") + myReader.Item("tb2_J0037") + myReader.Item("tb3_J0037"), JB06Reader.Item("tb1_JB0052"))

                    Dim K_JB0053 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0053") + myReader.Item("tb2_J0048") + myReader.Item("tb3_J0048"), JB06Reader.Item("tb1_JB0053"))
                    Dim K_JB0054 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0054") + myReader.Item("tb2_J0049") + myReader.Item("tb3_J0049"), JB06Reader.Item("tb1_JB0054"))
                    Dim K_JB0055 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0055") + myReader.Item("tb2_J0047") + myReader.Item("tb3_J0047"), JB06Reader.Item("tb1_JB0055"))
                    Dim K_JB0056 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0056") + myReader.Item("tb2_J0058") + myReader.Item("tb3_J0058"), JB06Reader.Item("tb1_JB0056"))
                    Dim K_JB0057 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0057") + myReader.Item("tb2_J0059") + myReader.Item("tb3_J0059"), JB06Reader.Item("tb1_JB0057"))
                    Dim K_JB0058 As Decimal = IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0058") + myReader.Item("tb2_J0057") + myReader.Item("tb3_J0057"), JB06Reader.Item("tb1_JB0058"))

                    ' Sums over the zero-case group. The same expressions are written to
                    ' JB0071–JB0073, and they are added to the K_JB008x sums to give
                    ' JB0091–JB0093.
                    Dim K_JB0091 As Decimal = K_JB0011 + K_JB0043 + K_JB0046
                    Dim K_JB0092 As Decimal = K_JB0012 + K_JB0044 + K_JB0047
                    Dim K_JB0093 As Decimal = K_JB0013 + K_JB0045 + K_JB0048

                    ' Sums over the non-zero-case group. They are computed from the whole current
                    ' row, not just this pass's additions, so the stored totals match the stored
                    ' columns after each update.
                    Dim K_JB0081 As Decimal = K_JB0021 + K_JB0026 + K_JB0028 + K_JB0053 + K_JB0056
                    Dim K_JB0082 As Decimal = K_JB0022 + K_JB0051 + K_JB0054 + K_JB0057
                    Dim K_JB0083 As Decimal = K_JB0023 + K_JB0052 + K_JB0055 + K_JB0058

                    ' The accumulated columns repeat the same IIf expressions as the K_ locals
                    ' instead of reusing them. A change to one formula must be made in both places
                    ' to keep a column and its totals in step.
                    strSQL = "UPDATE JB06011 SET "
                    strSQL &= " JB0011 =  " & IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0011") + myReader.Item("tb2_J0018") + myReader.Item("tb3_J0018"), JB06Reader.Item("tb1_JB0011"))
                    strSQL &= ",JB0012 =  " & IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0012") + myReader.Item("tb2_J0019") + myReader.Item("tb3_J0019"), JB06Reader.Item("tb1_JB0012"))
                    strSQL &= ",JB0013 =  " & IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0013") + myReader.Item("tb2_J0017") + myReader.Item("tb3_J0017"), JB06Reader.Item("tb1_JB0013"))
                    strSQL &= ",JB0021 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0021") + myReader.Item("tb2_J0018") + myReader.Item("tb3_J0018"), JB06Reader.Item("tb1_JB0021"))
                    strSQL &= ",JB0022 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0022") + myReader.Item("tb2_J0019") + myReader.Item("tb3_J0019"), JB06Reader.Item("tb1_JB0022"))
                    strSQL &= ",JB0023 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0023") + myReader.Item("tb2_J0017") + myReader.Item("tb3_J0017"), JB06Reader.Item("tb1_JB0023"))
                    strSQL &= ",JB0024 =  " & IIf(KEIJ_CHK <> 0, (JB06Reader.Item("tb1_JB0024") + (myReader.Item("tb2_J0021") - myReader.Item("tb2_J0025")) + (myReader.Item("tb3_J0021") - myReader.Item("tb3_J0025"))), JB06Reader.Item("tb1_JB0024"))
                    strSQL &= ",JB0026 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0026") + myReader.Item("tb2_J0028") + myReader.Item("tb3_J0028"), JB06Reader.Item("tb1_JB0026"))
                    strSQL &= ",JB0028 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0028") + myReader.Item("tb2_J0038") + myReader.Item("tb3_J0038"), JB06Reader.Item("tb1_JB0028"))
                    ' Each of JB0031–JB0033 pairs a zero-case column with its non-zero
                    ' counterpart; only one of the two grew on this pass.
                    strSQL &= ",JB0031 =  " & K_JB0011 + K_JB0021
                    strSQL &= ",JB0032 =  " & K_JB0012 + K_JB0022
                    strSQL &= ",JB0033 =  " & K_JB0013 + K_JB0023
                    ' JB0034, JB0035, JB0036 and JB0038 mirror the current JB0024, JB0025, JB0026
                    ' and JB0028.
                    strSQL &= ",JB0034 =  " & K_JB0024
                    strSQL &= ",JB0035 =  " & K_JB0025
                    strSQL &= ",JB0036 =  " & K_JB0026
                    strSQL &= ",JB0038 =  " & K_JB0028

                    strSQL &= ",JB0043 =  " & IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0043") + myReader.Item("tb2_J0048") + myReader.Item("tb3_J0048"), JB06Reader.Item("tb1_JB0043"))
                    strSQL &= ",JB0044 =  " & IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0044") + myReader.Item("tb2_J0049") + myReader.Item("tb3_J0049"), JB06Reader.Item("tb1_JB0044"))
                    strSQL &= ",JB0045 =  " & IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0045") + myReader.Item("tb2_J0047") + myReader.Item("tb3_J0047"), JB06Reader.Item("tb1_JB0045"))
                    strSQL &= ",JB0046 =  " & IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0046") + myReader.Item("tb2_J0058") + myReader.Item("tb3_J0058"), JB06Reader.Item("tb1_JB0046"))
                    strSQL &= ",JB0047 =  " & IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0047") + myReader.Item("tb2_J0059") + myReader.Item("tb3_J0059"), JB06Reader.Item("tb1_JB0047"))
                    strSQL &= ",JB0048 =  " & IIf(KEIJ_CHK = 0, JB06Reader.Item("tb1_JB0048") + myReader.Item("tb2_J0057") + myReader.Item("tb3_J0057"), JB06Reader.Item("tb1_JB0048"))
                    strSQL &= ",JB0051 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0051") + myReader.Item("tb2_J0039") + myReader.Item("tb3_J0039"), JB06Reader.Item("tb1_JB0051"))
                    strSQL &= ",JB0052 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0052") + myReader.Item("tb2_J0037") + myReader.Item("tb3_J0037"), JB06Reader.Item("tb1_JB0052"))
                    strSQL &= ",JB0053 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0053") + myReader.Item("tb2_J0048") + myReader.Item("tb3_J0048"), JB06Reader.Item("tb1_JB0053"))
                    strSQL &= ",JB0054 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0054") + myReader.Item("tb2_J0049") + myReader.Item("tb3_J0049"), JB06Reader.Item("tb1_JB0054"))
                    strSQL &= ",JB0055 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0055") + myReader.Item("tb2_J0047") + myReader.Item("tb3_J0047"), JB06Reader.Item("tb1_JB0055"))
                    strSQL &= ",JB0056 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0056") + myReader.Item("tb2_J0058") + myReader.Item("tb3_J0058"), JB06Reader.Item("tb1_JB0056"))
                    strSQL &= ",JB0057 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0057") + myReader.Item("tb2_J0059") + myReader.Item("tb3_J0059"), JB06Reader.Item("tb1_JB0057"))
                    strSQL &= ",JB0058 =  " & IIf(KEIJ_CHK <> 0, JB06Reader.Item("tb1_JB0058") + myReader.Item("tb2_J0057") + myReader.Item("tb3_J0057"), JB06Reader.Item("tb1_JB0058"))
                    ' JB0061 and JB0062 mirror JB0051 and JB0052. JB0063–JB0068 each add a
                    ' zero-case column to its non-zero partner.
                    strSQL &= ",JB0061 =  " & K_JB0051
                    strSQL &= ",JB0062 =  " & K_JB0052
                    strSQL &= ",JB0063 =  " & K_JB0043 + K_JB0053
                    strSQL &= ",JB0064 =  " & K_JB0044 + K_JB0054
                    strSQL &= ",JB0065 =  " & K_JB0045 + K_JB0055
                    strSQL &= ",JB0066 =  " & K_JB0046 + K_JB0056
                    strSQL &= ",JB0067 =  " & K_JB0047 + K_JB0057
                    strSQL &= ",JB0068 =  " & K_JB0048 + K_JB0058
                    ' These are the same values as K_JB0091–K_JB0093.
                    strSQL &= ",JB0071 =  " & K_JB0011 + K_JB0043 + K_JB0046
                    strSQL &= ",JB0072 =  " & K_JB0012 + K_JB0044 + K_JB0047
                    strSQL &= ",JB0073 =  " & K_JB0013 + K_JB0045 + K_JB0048
                    strSQL &= ",JB0081 =  " & K_JB0021 + K_JB0026 + K_JB0028 + K_JB0053 + K_JB0056
                    strSQL &= ",JB0082 =  " & K_JB0022 + K_JB0051 + K_JB0054 + K_JB0057
                    strSQL &= ",JB0083 =  " & K_JB0023 + K_JB0052 + K_JB0055 + K_JB0058
                    ' Grand totals are the zero-case sum plus the non-zero-case sum. Example:
                    ' K_JB0091 = 10 and K_JB0081 = 4 give JB0091 = 14.
                    strSQL &= ",JB0091 =  " & K_JB0091 + K_JB0081
                    strSQL &= ",JB0092 =  " & K_JB0092 + K_JB0082
                    strSQL &= ",JB0093 =  " & K_JB0093 + K_JB0083

                    strSQL &= " where PKSEQ = " & myReader.Item("tb1_PKSEQ") & ";"
                    ' The update must complete before the next pass, so that a later outer row
                    ' with this PKSEQ reads the new values.
                    db.ExecuteSql(strSQL)
                    ' Releases this row's reader before the variable is reassigned on the next
                    ' pass.
                    JB06Reader.Dispose()
                Loop
            End If
            ' Reached only after every outer row has been processed.
            JB61集8 = True
        Catch ex As Exception
            ' Adds the method name and keeps the original exception as InnerException. Updates
            ' already executed are not undone here.
            Throw New Exception("JB61集8 " & ex.Message, ex)
        Finally
            ' Closes whichever readers are still held, including on the exception path. JB06Reader
            ' may already have been disposed inside the loop.
            If JB06Reader IsNot Nothing Then JB06Reader.Dispose()
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function


End Class
