' Recomputes a set of total columns on JISY07012 rows and writes them back to the same rows.
' J060124更52 selects rows that match the shared values gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, have DIV 14 and
' have HCD from 300 to 887. For each row it gets two amounts from JISY08K7 and two from JISY07011
' through Refer2, and adds them to seven-part sums read from the row itself. It then issues one
' UPDATE per row, keyed by PKSEQ. The reader stays open while each update runs, and the Finally
' block disposes it whatever the outcome.
Option Explicit On
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

#Region "更新 2024/1/23 親システムの処理を付加"
    ''' <summary>
    ''' gikbn1 chooses how rows are picked: 0 limits the run to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and
    ''' 1 takes every HCD whose 保険者マスタ entry has SEL = 1. Any other value matches no row, so nothing
    ''' is updated and True is still returned. Because errors are rethrown, the caller never gets
    ''' False from this code.
    ''' </summary>
    Function J060124更52(gikbn1 As Integer) As Boolean
        Dim dbTB As Object
        Dim strSQL As String
        Dim cmdUPD As Object
        Dim strUPD As String
        Dim i As Decimal
        Dim i2 As Decimal
        Dim i2028 As Decimal
        Dim i2028A As Decimal
        Dim i2028B As Decimal
        Dim i2038 As Decimal
        Dim i2038A As Decimal
        Dim i2038B As Decimal
        Dim i2011 As Decimal
        Dim i2012 As Decimal
        Dim i2021A As Decimal
        Dim i2021B As Decimal
        Dim i2021C As Decimal
        Dim i2021D As Decimal
        Dim i2021E As Decimal
        Dim i2021F As Decimal
        Dim i2021G As Decimal
        Dim i2045A As Decimal
        Dim i2045B As Decimal
        Dim i2045C As Decimal
        Dim i2045D As Decimal
        Dim i2045E As Decimal
        Dim i2045F As Decimal
        Dim i2045G As Decimal
        Dim i2058 As Decimal
        Dim i2058A As Decimal
        Dim i2058B As Decimal
        Dim i2061 As Decimal
        Dim i2062 As Decimal
        Dim i2021AB As Decimal
        Dim i2021CD As Decimal
        Dim i2045AB As Decimal
        Dim i2045CD As Decimal
        Dim i2191 As Decimal
        Dim i3191 As Decimal
        Dim gNENDO As Date
        ' Declared outside the Try block and set to Nothing so that Finally can test it even when
        ' ExecuteSql2 throws before a reader is assigned.
        Dim rTB1 As OdbcDataReader = Nothing

        ''３－１ 総括表
        strSQL = "select "
        ' Every column is aliased with a tb1_ prefix, and the loop reads fields by these alias
        ' names. Renaming a column here without also changing the matching rTB1("tb1_...") lookup
        ' makes that lookup fail inside the loop.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J3021 as tb1_J3021"
        strSQL &= ",tb1.J3031 as tb1_J3031"
        strSQL &= ",tb1.J300101 as tb1_J300101"
        strSQL &= ",tb1.J300102 as tb1_J300102"
        strSQL &= ",tb1.J300103 as tb1_J300103"
        strSQL &= ",tb1.J300104 as tb1_J300104"
        strSQL &= ",tb1.J300105 as tb1_J300105"
        strSQL &= ",tb1.J300106 as tb1_J300106"
        strSQL &= ",tb1.J300107 as tb1_J300107"
        strSQL &= ",tb1.J300201 as tb1_J300201"
        strSQL &= ",tb1.J300202 as tb1_J300202"
        strSQL &= ",tb1.J300203 as tb1_J300203"
        strSQL &= ",tb1.J300204 as tb1_J300204"
        strSQL &= ",tb1.J300205 as tb1_J300205"
        strSQL &= ",tb1.J300206 as tb1_J300206"
        strSQL &= ",tb1.J300207 as tb1_J300207"
        strSQL &= ",tb1.J300301 as tb1_J300301"
        strSQL &= ",tb1.J300302 as tb1_J300302"
        strSQL &= ",tb1.J300303 as tb1_J300303"
        strSQL &= ",tb1.J300304 as tb1_J300304"
        strSQL &= ",tb1.J300305 as tb1_J300305"
        strSQL &= ",tb1.J300306 as tb1_J300306"
        strSQL &= ",tb1.J300307 as tb1_J300307"
        strSQL &= ",tb1.J300401 as tb1_J300401"
        strSQL &= ",tb1.J300402 as tb1_J300402"
        strSQL &= ",tb1.J300403 as tb1_J300403"
        strSQL &= ",tb1.J300404 as tb1_J300404"
        strSQL &= ",tb1.J300405 as tb1_J300405"
        strSQL &= ",tb1.J300406 as tb1_J300406"
        strSQL &= ",tb1.J300407 as tb1_J300407"
        strSQL &= ",tb1.J304001 as tb1_J304001"
        strSQL &= ",tb1.J304002 as tb1_J304002"
        strSQL &= ",tb1.J304003 as tb1_J304003"
        strSQL &= ",tb1.J304004 as tb1_J304004"
        strSQL &= ",tb1.J304005 as tb1_J304005"
        strSQL &= ",tb1.J304006 as tb1_J304006"
        strSQL &= ",tb1.J304007 as tb1_J304007"
        strSQL &= ",tb1.J304101 as tb1_J304101"
        strSQL &= ",tb1.J304102 as tb1_J304102"
        strSQL &= ",tb1.J304103 as tb1_J304103"
        strSQL &= ",tb1.J304104 as tb1_J304104"
        strSQL &= ",tb1.J304105 as tb1_J304105"
        strSQL &= ",tb1.J304106 as tb1_J304106"
        strSQL &= ",tb1.J304107 as tb1_J304107"
        strSQL &= ",tb1.J304401 as tb1_J304401"
        strSQL &= ",tb1.J304402 as tb1_J304402"
        strSQL &= ",tb1.J304403 as tb1_J304403"
        strSQL &= ",tb1.J304404 as tb1_J304404"
        strSQL &= ",tb1.J304405 as tb1_J304405"
        strSQL &= ",tb1.J304406 as tb1_J304406"
        strSQL &= ",tb1.J304407 as tb1_J304407"
        strSQL &= ",tb1.J304501 as tb1_J304501"
        strSQL &= ",tb1.J304502 as tb1_J304502"
        strSQL &= ",tb1.J304503 as tb1_J304503"
        strSQL &= ",tb1.J304504 as tb1_J304504"
        strSQL &= ",tb1.J304505 as tb1_J304505"
        strSQL &= ",tb1.J304506 as tb1_J304506"
        strSQL &= ",tb1.J304507 as tb1_J304507"
        strSQL &= ",tb1.J3201 as tb1_J3201"
        strSQL &= ",tb1.J3205 as tb1_J3205"
        strSQL &= ",tb1.J3211 as tb1_J3211"
        strSQL &= ",tb1.J3215 as tb1_J3215"
        strSQL &= ",tb1.J3321 as tb1_J3321"
        strSQL &= ",tb1.J3331 as tb1_J3331"
        strSQL &= ",tb1.J334101 as tb1_J334101"
        strSQL &= ",tb1.J334102 as tb1_J334102"
        strSQL &= ",tb1.J334103 as tb1_J334103"
        strSQL &= ",tb1.J334104 as tb1_J334104"
        strSQL &= ",tb1.J334105 as tb1_J334105"
        strSQL &= ",tb1.J334106 as tb1_J334106"
        strSQL &= ",tb1.J334107 as tb1_J334107"
        strSQL &= ",tb1.J334501 as tb1_J334501"
        strSQL &= ",tb1.J334502 as tb1_J334502"
        strSQL &= ",tb1.J334503 as tb1_J334503"
        strSQL &= ",tb1.J334504 as tb1_J334504"
        strSQL &= ",tb1.J334505 as tb1_J334505"
        strSQL &= ",tb1.J334506 as tb1_J334506"
        strSQL &= ",tb1.J334507 as tb1_J334507"
        strSQL &= ",tb1.J3501 as tb1_J3501"
        strSQL &= ",tb1.J3505 as tb1_J3505"
        strSQL &= ",tb1.J3511 as tb1_J3511"
        strSQL &= ",tb1.J3515 as tb1_J3515"
        strSQL &= ",tb1.J3621 as tb1_J3621"
        strSQL &= ",tb1.J3631 as tb1_J3631"
        strSQL &= ",tb1.J364101 as tb1_J364101"
        strSQL &= ",tb1.J364102 as tb1_J364102"
        strSQL &= ",tb1.J364103 as tb1_J364103"
        strSQL &= ",tb1.J364104 as tb1_J364104"
        strSQL &= ",tb1.J364105 as tb1_J364105"
        strSQL &= ",tb1.J364106 as tb1_J364106"
        strSQL &= ",tb1.J364107 as tb1_J364107"
        strSQL &= ",tb1.J364501 as tb1_J364501"
        strSQL &= ",tb1.J364502 as tb1_J364502"
        strSQL &= ",tb1.J364503 as tb1_J364503"
        strSQL &= ",tb1.J364504 as tb1_J364504"
        strSQL &= ",tb1.J364505 as tb1_J364505"
        strSQL &= ",tb1.J364506 as tb1_J364506"
        strSQL &= ",tb1.J364507 as tb1_J364507"
        strSQL &= ",tb1.J3801 as tb1_J3801"
        strSQL &= ",tb1.J3805 as tb1_J3805"
        strSQL &= ",tb1.J3811 as tb1_J3811"
        strSQL &= ",tb1.J3815 as tb1_J3815"
        strSQL &= ",tb1.J5211 as tb1_J5211"
        strSQL &= ",tb1.J5215 as tb1_J5215"
        strSQL &= ",tb1.J5511 as tb1_J5511"
        strSQL &= ",tb1.J5515 as tb1_J5515"
        strSQL &= ",tb1.J5811 as tb1_J5811"
        strSQL &= ",tb1.J5815 as tb1_J5815"
        strSQL &= ",tb1.J2191 as tb1_J2191"
        strSQL &= ",tb1.J3191 as tb1_J3191"
        strSQL &= ",tb1.J5191 as tb1_J5191"
        strSQL &= ",tb1.J2491 as tb1_J2491"
        strSQL &= ",tb1.J3491 as tb1_J3491"
        strSQL &= ",tb1.J5491 as tb1_J5491"
        strSQL &= ",tb1.J2791 as tb1_J2791"
        strSQL &= ",tb1.J3791 as tb1_J3791"
        strSQL &= ",tb1.J5791 as tb1_J5791"
        strSQL &= " from JISY07012 as tb1"
        ' Each half of the OR pairs a row test with a literal test on gikbn1, so only one half can
        ' hold for a call. For example, with gikbn1 = 0 the second half reads "... and 0= 1" and
        ' is always false. The values are concatenated straight into the SQL text, so gﾈﾝﾄﾞ is
        ' quoted as a string while TCD and HCD are written as bare numbers.
        strSQL &= "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "' " & " " & " and " & _
                " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  " & " ((" & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or (" & " (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & "  and  tb1.HCD between 300 and 887 " & _
                " and  tb1.DIV = 14 "

        Try
            ' The result is assigned to an OdbcDataReader on the next line, so ExecuteSql2 must
            ' return a reader here. Any other object fails the assignment and is caught below.
            Dim cmd As Object = db.ExecuteSql2(strSQL)

            rTB1 = cmd
            ' With no matching rows the loop is skipped and the method still returns True without
            ' writing anything.
            If rTB1.HasRows Then
                While rTB1.Read()
                    gNENDO = rTB1("tb1_NENDO")

                    '２－８　Ｆ－１　Ｆ－２　未就学児減免（国保のみ）
                    i2011 = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & rTB1("tb1_NENDO") & "' And TCD = " & rTB1("tb1_TCD") & " And HCD = " & rTB1("tb1_HCD") & " And KBN = '732A'", "")
                    ' Both i2011 and i2012 come from the JISY08K7 row with KBN '732A' for the same
                    ' NENDO, TCD and HCD. Each is a signed sum of column differences that Refer2
                    ' evaluates as an SQL expression.
                    i2012 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & rTB1("tb1_NENDO") & "' And TCD = " & rTB1("tb1_TCD") & " And HCD = " & rTB1("tb1_HCD") & " And KBN = '732A'", "")

                    '別紙１
                    i2021A = rTB1("tb1_J304101")
                    ' The seven J3041xx and seven J3045xx fields are copied into locals only to be
                    ' summed below. A database NULL in any of them would fail the conversion to
                    ' Decimal and end the run through the Catch.
                    i2021B = rTB1("tb1_J304102")
                    i2021C = rTB1("tb1_J304103")
                    i2021D = rTB1("tb1_J304104")
                    i2021E = rTB1("tb1_J304105")
                    i2021F = rTB1("tb1_J304106")
                    i2021G = rTB1("tb1_J304107")
                    i2045A = rTB1("tb1_J304501")
                    i2045B = rTB1("tb1_J304502")
                    i2045C = rTB1("tb1_J304503")
                    i2045D = rTB1("tb1_J304504")
                    i2045E = rTB1("tb1_J304505")
                    i2045F = rTB1("tb1_J304506")
                    i2045G = rTB1("tb1_J304507")

                    ' Example: if J304101 to J304107 hold 1, 2, 3, 0, 0, 0, 0, then i2021AB is 6.
                    i2021AB = i2021A + i2021B + i2021C + i2021D + i2021E + i2021F + i2021G
                    i2045AB = i2045A + i2045B + i2045C + i2045D + i2045E + i2045F + i2045G

                    ' i and i2 share the same i2011 + i2012 base and differ only in which
                    ' seven-part sum they add. Continuing the example with i2011 = 10 and i2012 =
                    ' 4, i is 20.
                    i = i2011 + i2012 + i2021AB
                    i2 = i2011 + i2012 + i2045AB

                    ' These two fields are read only so they can be written back as they are and
                    ' combined into J5191.
                    i2191 = rTB1("tb1_J2191")
                    i3191 = rTB1("tb1_J3191")

                    Dim SQL1 As String
                    SQL1 = "UPDATE JISY07012 SET "

                    ' The key columns NENDO, TCD, HCD, DIV and CHKKEY are set to the values just
                    ' read, so the UPDATE leaves them unchanged.
                    SQL1 += " NENDO =  '" & rTB1("tb1_NENDO") & "'"
                    SQL1 += ",TCD =  " & rTB1("tb1_TCD")
                    SQL1 += ",HCD =  " & rTB1("tb1_HCD")
                    SQL1 += ",DIV =  " & rTB1("tb1_DIV")
                    SQL1 += ",CHKKEY =  " & "'" & rTB1("tb1_CHKKEY") & "'"
                    ' The computed values are appended with default Decimal-to-string conversion
                    ' and no quotes, so the target columns must accept numeric literals.
                    SQL1 += ",J3021 =  " & i2011
                    SQL1 += ",J3031 =  " & i2012
                    SQL1 += ",J3201 =  " & i2021AB
                    SQL1 += ",J3205 =  " & i2045AB
                    SQL1 += ",J3211 =  " & i
                    SQL1 += ",J3215 =  " & i2
                    ' In VB, + binds tighter than &, so the JISY07011 value is added to i before
                    ' the result is appended to the SQL text. Continuing the example, if J2211 is
                    ' 100 and i is 20, J5211 is set to 120. J5215 repeats this with J2215 and i2.
                    SQL1 += ",J5211 =  " & Refer2("JISY07011", "J2211", "NENDO = '" & rTB1("tb1_NENDO") & "' And TCD = " & rTB1("tb1_TCD") & " And HCD = " & rTB1("tb1_HCD") & " And DIV = 14", "") + i
                    SQL1 += ",J5215 =  " & Refer2("JISY07011", "J2215", "NENDO = '" & rTB1("tb1_NENDO") & "' And TCD = " & rTB1("tb1_TCD") & " And HCD = " & rTB1("tb1_HCD") & " And DIV = 14", "") + i2
                    SQL1 += ",J2191 =  " & i2191
                    SQL1 += ",J3191 =  " & i3191
                    ' The same precedence rule applies here: J5191 receives the numeric sum of
                    ' J2191 and J3191, not the two values written side by side as text.
                    SQL1 += ",J5191 =  " & i2191 + i3191

                    ' PKSEQ selects exactly the row being read, so each pass of the loop rewrites
                    ' only its own source row.
                    SQL1 += " where PKSEQ = " & rTB1("tb1_PKSEQ") & ";"

                    ' The update runs on db while rTB1 is still open, so the connection behind db
                    ' must allow a command to run alongside an open reader.
                    db.ExecuteSql(SQL1)
                End While
            End If

            Return True

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the function name is placed in
            ' front of its message so the caller can tell which step failed.
            Throw New Exception("J060124更52 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw, because Finally runs on
            ' both paths.
            If rTB1 IsNot Nothing Then
                rTB1.Dispose()
            End If
        End Try

    End Function

#End Region
End Class
