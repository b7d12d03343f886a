' Two maintenance routines act on JISY07012 rows for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ whose
' DIV is 05. J060121更32 resets the month-suffixed text and amount columns, suffixes 01 to 07, to
' empty strings and zeros. J060121更33 fills one suffix for each matching JISY07WK row, chosen by
' that row's DIV. Both choose insurer rows by the same gikbn1 rule, read the matches through the
' ODBC reader that db.ExecuteSql2 returns, and send one UPDATE per row keyed on PKSEQ through
' db.ExecuteSql. The first writes exactly the column set the second fills, so running it first
' leaves a suffix with no JISY07WK row blank or zero instead of holding its old value.
Option Strict Off

Partial Public Class ClsKousin

    ''' <summary>
    ''' Blanks every month-suffixed column that J060121更33 writes, for each selected row. gikbn1
    ''' picks the rows: 0 keeps only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD
    ''' whose 保険者マスタ entry has SEL = 1. Any other value makes both branches false, so nothing is
    ''' selected and the method still returns True.
    ''' </summary>
    Public Function J060121更32(ByVal gikbn1 As Integer) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' The result starts as False but becomes True only after the loop finishes. Any failure
        ' throws instead, so a normal return is always True.
        J060121更32 = False
        Dim strSQL As String

        ' Every column gets a tb1_ alias, and the loop reads values back under that prefix, for
        ' example dr.Item("tb1_PKSEQ"). Because Option Strict is Off, those Object values can be
        ' concatenated straight into SQL text.
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J300101 as tb1_J300101"
        strSQL += ",tb1.J300102 as tb1_J300102"
        strSQL += ",tb1.J300103 as tb1_J300103"
        strSQL += ",tb1.J300104 as tb1_J300104"
        strSQL += ",tb1.J300105 as tb1_J300105"
        strSQL += ",tb1.J300106 as tb1_J300106"
        strSQL += ",tb1.J300107 as tb1_J300107"
        strSQL += ",tb1.J300201 as tb1_J300201"
        strSQL += ",tb1.J300202 as tb1_J300202"
        strSQL += ",tb1.J300203 as tb1_J300203"
        strSQL += ",tb1.J300204 as tb1_J300204"
        strSQL += ",tb1.J300205 as tb1_J300205"
        strSQL += ",tb1.J300206 as tb1_J300206"
        strSQL += ",tb1.J300207 as tb1_J300207"
        strSQL += ",tb1.J300301 as tb1_J300301"
        strSQL += ",tb1.J300302 as tb1_J300302"
        strSQL += ",tb1.J300303 as tb1_J300303"
        strSQL += ",tb1.J300304 as tb1_J300304"
        strSQL += ",tb1.J300305 as tb1_J300305"
        strSQL += ",tb1.J300306 as tb1_J300306"
        strSQL += ",tb1.J300307 as tb1_J300307"
        strSQL += ",tb1.J300401 as tb1_J300401"
        strSQL += ",tb1.J300402 as tb1_J300402"
        strSQL += ",tb1.J300403 as tb1_J300403"
        strSQL += ",tb1.J300404 as tb1_J300404"
        strSQL += ",tb1.J300405 as tb1_J300405"
        strSQL += ",tb1.J300406 as tb1_J300406"
        strSQL += ",tb1.J300407 as tb1_J300407"
        strSQL += ",tb1.J304001 as tb1_J304001"
        strSQL += ",tb1.J304002 as tb1_J304002"
        strSQL += ",tb1.J304003 as tb1_J304003"
        strSQL += ",tb1.J304004 as tb1_J304004"
        strSQL += ",tb1.J304005 as tb1_J304005"
        strSQL += ",tb1.J304006 as tb1_J304006"
        strSQL += ",tb1.J304007 as tb1_J304007"
        strSQL += ",tb1.J304101 as tb1_J304101"
        strSQL += ",tb1.J304102 as tb1_J304102"
        strSQL += ",tb1.J304103 as tb1_J304103"
        strSQL += ",tb1.J304104 as tb1_J304104"
        strSQL += ",tb1.J304105 as tb1_J304105"
        strSQL += ",tb1.J304106 as tb1_J304106"
        strSQL += ",tb1.J304107 as tb1_J304107"
        strSQL += ",tb1.J304401 as tb1_J304401"
        strSQL += ",tb1.J304402 as tb1_J304402"
        strSQL += ",tb1.J304403 as tb1_J304403"
        strSQL += ",tb1.J304404 as tb1_J304404"
        strSQL += ",tb1.J304405 as tb1_J304405"
        strSQL += ",tb1.J304406 as tb1_J304406"
        strSQL += ",tb1.J304407 as tb1_J304407"
        strSQL += ",tb1.J304501 as tb1_J304501"
        strSQL += ",tb1.J304502 as tb1_J304502"
        strSQL += ",tb1.J304503 as tb1_J304503"
        strSQL += ",tb1.J304504 as tb1_J304504"
        strSQL += ",tb1.J304505 as tb1_J304505"
        strSQL += ",tb1.J304506 as tb1_J304506"
        strSQL += ",tb1.J304507 as tb1_J304507"
        strSQL += ",tb1.J334101 as tb1_J334101"
        strSQL += ",tb1.J334102 as tb1_J334102"
        strSQL += ",tb1.J334103 as tb1_J334103"
        strSQL += ",tb1.J334104 as tb1_J334104"
        strSQL += ",tb1.J334105 as tb1_J334105"
        strSQL += ",tb1.J334106 as tb1_J334106"
        strSQL += ",tb1.J334107 as tb1_J334107"
        strSQL += ",tb1.J334501 as tb1_J334501"
        strSQL += ",tb1.J334502 as tb1_J334502"
        strSQL += ",tb1.J334503 as tb1_J334503"
        strSQL += ",tb1.J334504 as tb1_J334504"
        strSQL += ",tb1.J334505 as tb1_J334505"
        strSQL += ",tb1.J334506 as tb1_J334506"
        strSQL += ",tb1.J334507 as tb1_J334507"
        strSQL += ",tb1.J364101 as tb1_J364101"
        strSQL += ",tb1.J364102 as tb1_J364102"
        strSQL += ",tb1.J364103 as tb1_J364103"
        strSQL += ",tb1.J364104 as tb1_J364104"
        strSQL += ",tb1.J364105 as tb1_J364105"
        strSQL += ",tb1.J364106 as tb1_J364106"
        strSQL += ",tb1.J364107 as tb1_J364107"
        strSQL += ",tb1.J364501 as tb1_J364501"
        strSQL += ",tb1.J364502 as tb1_J364502"
        strSQL += ",tb1.J364503 as tb1_J364503"
        strSQL += ",tb1.J364504 as tb1_J364504"
        strSQL += ",tb1.J364505 as tb1_J364505"
        strSQL += ",tb1.J364506 as tb1_J364506"
        strSQL += ",tb1.J364507 as tb1_J364507"

        strSQL += " from JISY07012 as tb1"

        ' gikbn1 is spliced in as a literal, so the database sees a constant test such as "1 = 0"
        ' or "1= 1" that switches one branch on. With gikbn1 = 1 the HCD branch is dead and the
        ' scalar subquery on 保険者マスタ decides. That subquery is compared directly with 1, so it must
        ' return a single value for each TCD and HCD.
        strSQL += "  where" _
             & " tb1.NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "' " _
             & " and " _
             & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
             & " and " _
             & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
             & " and " _
             & "  " & gikbn1.ToString & " = 0) or ( " _
             & "(select SEL from 保険者マスタ where " _
             & " TCD = tb1.TCD " _
             & " and " _
             & " HCD = tb1.HCD) " _
             & " = 1 " _
             & " and " _
             & "  " & gikbn1.ToString & "= 1)) " _
             & " and " _
             & " tb1.DIV = 05 "

        Try

            ' The reader comes back as Object and is cast to OdbcDataReader. It stays open while
            ' each UPDATE inside the loop runs through db.ExecuteSql.
            Dim rtn As Object = db.ExecuteSql2(strSQL) '読み取り実行
            dr = CType(rtn, System.Data.Odbc.OdbcDataReader) '結果

            ' With no matching rows the loop is skipped, nothing is written, and the method still
            ' returns True.
            If dr.HasRows Then

                Dim str As String
                While dr.Read

                    ' The key columns are written back with the values just read, so they keep
                    ' their contents, and only the listed month columns actually change.
                    str = "UPDATE JISY07012 SET "
                    ' NENDO and CHKKEY are quoted as text, while TCD, HCD and DIV go in unquoted,
                    ' the same way the select compares them.
                    str += " NENDO = " & " '" & dr.Item("tb1_NENDO") & "'"
                    str += (Chr(44) & "TCD =  " & dr.Item("tb1_TCD"))
                    str += (Chr(44) & "HCD =  " & dr.Item("tb1_HCD"))
                    str += (Chr(44) & "DIV =  " & dr.Item("tb1_DIV"))
                    str += (Chr(44) & "CHKKEY = " & " '" & dr.Item("tb1_CHKKEY") & "'")

                    ' The text columns J3001xx, J3002xx, J3003xx, J3004xx and J3040xx become empty
                    ' strings for suffixes 01 through 07, which is 35 columns in all.
                    str += ",J300101 =  '" & "" & "'"

                    str += ",J300102 =  '" & "" & "'"
                    str += ",J300103 =  '" & "" & "'"
                    str += ",J300104 =  '" & "" & "'"
                    str += ",J300105 =  '" & "" & "'"
                    str += ",J300106 =  '" & "" & "'"
                    str += ",J300107 =  '" & "" & "'"
                    str += ",J300201 =  '" & "" & "'"
                    str += ",J300202 =  '" & "" & "'"
                    str += ",J300203 =  '" & "" & "'"
                    str += ",J300204 =  '" & "" & "'"
                    str += ",J300205 =  '" & "" & "'"
                    str += ",J300206 =  '" & "" & "'"
                    str += ",J300207 =  '" & "" & "'"
                    str += ",J300301 =  '" & "" & "'"
                    str += ",J300302 =  '" & "" & "'"
                    str += ",J300303 =  '" & "" & "'"
                    str += ",J300304 =  '" & "" & "'"
                    str += ",J300305 =  '" & "" & "'"
                    str += ",J300306 =  '" & "" & "'"
                    str += ",J300307 =  '" & "" & "'"
                    str += ",J300401 =  '" & "" & "'"
                    str += ",J300402 =  '" & "" & "'"
                    str += ",J300403 =  '" & "" & "'"
                    str += ",J300404 =  '" & "" & "'"
                    str += ",J300405 =  '" & "" & "'"
                    str += ",J300406 =  '" & "" & "'"
                    str += ",J300407 =  '" & "" & "'"
                    str += ",J304001 =  '" & "" & "'"
                    str += ",J304002 =  '" & "" & "'"
                    str += ",J304003 =  '" & "" & "'"
                    str += ",J304004 =  '" & "" & "'"
                    str += ",J304005 =  '" & "" & "'"
                    str += ",J304006 =  '" & "" & "'"
                    str += ",J304007 =  '" & "" & "'"
                    ' The amount columns J3041xx, J3044xx and J3045xx become 0 for each suffix;
                    ' CStr(0) yields the literal 0 without quotes.
                    str += ",J304101 =  " + CStr(0)
                    str += ",J304102 =  " + CStr(0)
                    str += ",J304103 =  " + CStr(0)
                    str += ",J304104 =  " + CStr(0)
                    str += ",J304105 =  " + CStr(0)
                    str += ",J304106 =  " + CStr(0)
                    str += ",J304107 =  " + CStr(0)
                    str += ",J304401 =  " + CStr(0)
                    str += ",J304402 =  " + CStr(0)
                    str += ",J304403 =  " + CStr(0)
                    str += ",J304404 =  " + CStr(0)
                    str += ",J304405 =  " + CStr(0)
                    str += ",J304406 =  " + CStr(0)
                    str += ",J304407 =  " + CStr(0)
                    str += ",J304501 =  " + CStr(0)
                    str += ",J304502 =  " + CStr(0)
                    str += ",J304503 =  " + CStr(0)
                    str += ",J304504 =  " + CStr(0)
                    str += ",J304505 =  " + CStr(0)
                    str += ",J304506 =  " + CStr(0)
                    str += ",J304507 =  " + CStr(0)

                    ' The J3341xx and J3345xx pairs are zeroed in the same way, matching the
                    ' columns J060121更33 sets from J0341.
                    str += ",J334101 =  " + CStr(0)
                    str += ",J334102 =  " + CStr(0)
                    str += ",J334103 =  " + CStr(0)
                    str += ",J334104 =  " + CStr(0)
                    str += ",J334105 =  " + CStr(0)
                    str += ",J334106 =  " + CStr(0)
                    str += ",J334107 =  " + CStr(0)
                    str += ",J334501 =  " + CStr(0)
                    str += ",J334502 =  " + CStr(0)
                    str += ",J334503 =  " + CStr(0)
                    str += ",J334504 =  " + CStr(0)
                    str += ",J334505 =  " + CStr(0)
                    str += ",J334506 =  " + CStr(0)
                    str += ",J334507 =  " + CStr(0)

                    ' The J3641xx and J3645xx pairs are zeroed last, matching the columns
                    ' J060121更33 sets from J0641.
                    str += ",J364101 =  " + CStr(0)
                    str += ",J364102 =  " + CStr(0)
                    str += ",J364103 =  " + CStr(0)
                    str += ",J364104 =  " + CStr(0)
                    str += ",J364105 =  " + CStr(0)
                    str += ",J364106 =  " + CStr(0)
                    str += ",J364107 =  " + CStr(0)
                    str += ",J364501 =  " + CStr(0)
                    str += ",J364502 =  " + CStr(0)
                    str += ",J364503 =  " + CStr(0)
                    str += ",J364504 =  " + CStr(0)
                    str += ",J364505 =  " + CStr(0)
                    str += ",J364506 =  " + CStr(0)
                    str += ",J364507 =  " + CStr(0)
                    ' Each selected row gets its own statement keyed on its PKSEQ, so ten selected
                    ' rows send ten UPDATEs one after another.
                    str += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"

                    db.ExecuteSql(str) '読み取り実行

                End While

            End If

            ' This is reached only when every UPDATE has been sent without an exception.
            J060121更32 = True

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception, so the failing routine can be told apart from J060121更33.
            Throw New Exception("J060121更32 " & ex.Message, ex)
        Finally
            ' Disposing here releases the reader on both the success path and the rethrow path.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Copies the month values from JISY07WK into JISY07012 for the rows that J060121更32 selects,
    ''' using the same gikbn1 rule. Each JISY07WK row with DIV up to 7 writes only the columns whose
    ''' two-digit suffix matches its DIV. A JISY07012 row with three matching JISY07WK rows
    ''' therefore gets three UPDATEs, each touching a different suffix.
    ''' </summary>
    Public Function J060121更33(ByVal gikbn1 As Integer) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' As in J060121更32, True is set only after the loop, and failures surface as exceptions
        ' rather than False.
        J060121更33 = False
        Dim strSQL As String

        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J300101 as tb1_J300101"
        strSQL += ",tb1.J300102 as tb1_J300102"
        strSQL += ",tb1.J300103 as tb1_J300103"
        strSQL += ",tb1.J300104 as tb1_J300104"
        strSQL += ",tb1.J300105 as tb1_J300105"
        strSQL += ",tb1.J300106 as tb1_J300106"
        strSQL += ",tb1.J300107 as tb1_J300107"
        strSQL += ",tb1.J300201 as tb1_J300201"
        strSQL += ",tb1.J300202 as tb1_J300202"
        strSQL += ",tb1.J300203 as tb1_J300203"
        strSQL += ",tb1.J300204 as tb1_J300204"
        strSQL += ",tb1.J300205 as tb1_J300205"
        strSQL += ",tb1.J300206 as tb1_J300206"
        strSQL += ",tb1.J300207 as tb1_J300207"
        strSQL += ",tb1.J300301 as tb1_J300301"
        strSQL += ",tb1.J300302 as tb1_J300302"
        strSQL += ",tb1.J300303 as tb1_J300303"
        strSQL += ",tb1.J300304 as tb1_J300304"
        strSQL += ",tb1.J300305 as tb1_J300305"
        strSQL += ",tb1.J300306 as tb1_J300306"
        strSQL += ",tb1.J300307 as tb1_J300307"
        strSQL += ",tb1.J300401 as tb1_J300401"
        strSQL += ",tb1.J300402 as tb1_J300402"
        strSQL += ",tb1.J300403 as tb1_J300403"
        strSQL += ",tb1.J300404 as tb1_J300404"
        strSQL += ",tb1.J300405 as tb1_J300405"
        strSQL += ",tb1.J300406 as tb1_J300406"
        strSQL += ",tb1.J300407 as tb1_J300407"
        strSQL += ",tb1.J304001 as tb1_J304001"
        strSQL += ",tb1.J304002 as tb1_J304002"
        strSQL += ",tb1.J304003 as tb1_J304003"
        strSQL += ",tb1.J304004 as tb1_J304004"
        strSQL += ",tb1.J304005 as tb1_J304005"
        strSQL += ",tb1.J304006 as tb1_J304006"
        strSQL += ",tb1.J304007 as tb1_J304007"
        strSQL += ",tb1.J304101 as tb1_J304101"
        strSQL += ",tb1.J304102 as tb1_J304102"
        strSQL += ",tb1.J304103 as tb1_J304103"
        strSQL += ",tb1.J304104 as tb1_J304104"
        strSQL += ",tb1.J304105 as tb1_J304105"
        strSQL += ",tb1.J304106 as tb1_J304106"
        strSQL += ",tb1.J304107 as tb1_J304107"
        strSQL += ",tb1.J304401 as tb1_J304401"
        strSQL += ",tb1.J304402 as tb1_J304402"
        strSQL += ",tb1.J304403 as tb1_J304403"
        strSQL += ",tb1.J304404 as tb1_J304404"
        strSQL += ",tb1.J304405 as tb1_J304405"
        strSQL += ",tb1.J304406 as tb1_J304406"
        strSQL += ",tb1.J304407 as tb1_J304407"
        strSQL += ",tb1.J304501 as tb1_J304501"
        strSQL += ",tb1.J304502 as tb1_J304502"
        strSQL += ",tb1.J304503 as tb1_J304503"
        strSQL += ",tb1.J304504 as tb1_J304504"
        strSQL += ",tb1.J304505 as tb1_J304505"
        strSQL += ",tb1.J304506 as tb1_J304506"
        strSQL += ",tb1.J304507 as tb1_J304507"
        strSQL += ",tb1.J334101 as tb1_J334101"
        strSQL += ",tb1.J334102 as tb1_J334102"
        strSQL += ",tb1.J334103 as tb1_J334103"
        strSQL += ",tb1.J334104 as tb1_J334104"
        strSQL += ",tb1.J334105 as tb1_J334105"
        strSQL += ",tb1.J334106 as tb1_J334106"
        strSQL += ",tb1.J334107 as tb1_J334107"
        strSQL += ",tb1.J334501 as tb1_J334501"
        strSQL += ",tb1.J334502 as tb1_J334502"
        strSQL += ",tb1.J334503 as tb1_J334503"
        strSQL += ",tb1.J334504 as tb1_J334504"
        strSQL += ",tb1.J334505 as tb1_J334505"
        strSQL += ",tb1.J334506 as tb1_J334506"
        strSQL += ",tb1.J334507 as tb1_J334507"
        strSQL += ",tb1.J364101 as tb1_J364101"
        strSQL += ",tb1.J364102 as tb1_J364102"
        strSQL += ",tb1.J364103 as tb1_J364103"
        strSQL += ",tb1.J364104 as tb1_J364104"
        strSQL += ",tb1.J364105 as tb1_J364105"
        strSQL += ",tb1.J364106 as tb1_J364106"
        strSQL += ",tb1.J364107 as tb1_J364107"
        strSQL += ",tb1.J364501 as tb1_J364501"
        strSQL += ",tb1.J364502 as tb1_J364502"
        strSQL += ",tb1.J364503 as tb1_J364503"
        strSQL += ",tb1.J364504 as tb1_J364504"
        strSQL += ",tb1.J364505 as tb1_J364505"
        strSQL += ",tb1.J364506 as tb1_J364506"
        strSQL += ",tb1.J364507 as tb1_J364507"
        ' tb2 supplies the month number in DIV, the text values J0001 to J0004 and J0040, and the
        ' amounts J0041, J0044, J0341 and J0641.
        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0001 as tb2_J0001"
        strSQL += ",tb2.J0002 as tb2_J0002"
        strSQL += ",tb2.J0003 as tb2_J0003"
        strSQL += ",tb2.J0004 as tb2_J0004"
        strSQL += ",tb2.J0040 as tb2_J0040"
        strSQL += ",tb2.J0041 as tb2_J0041"
        strSQL += ",tb2.J0044 as tb2_J0044"
        strSQL += ",tb2.J0341 as tb2_J0341"
        strSQL += ",tb2.J0641 as tb2_J0641"

        strSQL += " from JISY07012 as tb1"
        ' This is an inner join, so a tb1 row with no JISY07WK row of equal NENDO, TCD and HCD is
        ' not updated here and keeps whatever it held before.
        strSQL += " inner join JISY07WK as tb2 on" _
             & " tb1.NENDO =  tb2.NENDO" _
             & " and" _
             & " tb1.TCD =  tb2.TCD" _
             & " and" _
             & " tb1.HCD =  tb2.HCD"
        ' tb2.DIV <= 7 caps the suffix at 07, the highest suffix either method addresses. The
        ' gikbn1 switch behaves as in J060121更32.
        strSQL += "  where" _
             & " tb1.NENDO = " & " '" & CStr(Me.gﾈﾝﾄﾞ) & "' " _
             & " and " _
             & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
             & " and " _
             & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
             & " and " _
             & "  " & gikbn1.ToString & " = 0) or ( " _
             & "(select SEL from 保険者マスタ where " _
             & " TCD = tb1.TCD " _
             & " and " _
             & " HCD = tb1.HCD) " _
             & " = 1 " _
             & " and " _
             & "  " & gikbn1.ToString & "= 1)) and " _
             & " tb1.NENDO = tb2.NENDO " _
             & " and " _
             & " tb1.TCD = tb2.TCD " _
             & " and " _
             & " tb1.HCD = tb2.HCD " _
             & " and " _
             & " tb1.DIV = 05 and tb2.DIV <= 7"

        Try

            Dim rtn As Object = db.ExecuteSql2(strSQL) '読み取り実行
            dr = CType(rtn, System.Data.Odbc.OdbcDataReader) '結果

            If dr.HasRows Then

                Dim str As String
                While dr.Read

                    ' These are declared inside the loop but reassigned from the current row on
                    ' every pass before use.
                    Dim j3041 As Decimal
                    Dim j3044 As Decimal
                    Dim j3341 As Decimal
                    Dim j3641 As Decimal

                    ' Assigning an Object to Decimal converts implicitly. A DBNull in any of these
                    ' four columns raises InvalidCastException, which the Catch wraps.
                    j3041 = dr.Item("tb2_J0041")
                    ' J0044 passes through cm.Round with arguments 4 and 0 once. That one result
                    ' is stored as J3044 and also multiplies all three products below.
                    j3044 = cm.Round(dr.Item("tb2_J0044"), 4, 0)
                    j3341 = dr.Item("tb2_J0341")
                    j3641 = dr.Item("tb2_J0641")

                    ' As in J060121更32, the key columns are rewritten with their own values, so
                    ' only the suffixed columns change.
                    str = "UPDATE JISY07012 SET "
                    str += " NENDO = " & " '" & dr.Item("tb1_NENDO") & "'"
                    str += (Chr(44) & "TCD =  " & dr.Item("tb1_TCD"))
                    str += (Chr(44) & "HCD =  " & dr.Item("tb1_HCD"))
                    str += (Chr(44) & "DIV =  " & dr.Item("tb1_DIV"))
                    str += (Chr(44) & "CHKKEY = " & " '" & dr.Item("tb1_CHKKEY") & "'")

                    ' The month suffix comes from tb2.DIV. A DIV of 3 formats with "d2" as "03",
                    ' so this row targets J300103, J304103, J304503 and so on, leaving the other
                    ' six suffixes untouched.
                    Dim x34div As Integer = dr.Item("tb2_DIV")

                    ' Text values go in quoted, with any apostrophe doubled. The five text columns
                    ' and the amount columns all share the same month suffix.
                    str += (Chr(44) & "J3001" & x34div.ToString("d2") & "=" & "'" & Convert.ToString(dr.Item("tb2_J0001")).Replace("'", "''") & "'")
                    ' Convert.ToString turns a DBNull into an empty string, so a null text value
                    ' is stored as ''.
                    str += (Chr(44) & "J3002" & x34div.ToString("d2") & "=" & "'" & Convert.ToString(dr.Item("tb2_J0002")).Replace("'", "''") & "'")
                    str += (Chr(44) & "J3003" & x34div.ToString("d2") & "=" & "'" & Convert.ToString(dr.Item("tb2_J0003")).Replace("'", "''") & "'")
                    str += (Chr(44) & "J3004" & x34div.ToString("d2") & "=" & "'" & Convert.ToString(dr.Item("tb2_J0004")).Replace("'", "''") & "'")
                    str += (Chr(44) & "J3040" & x34div.ToString("d2") & "=" & "'" & Convert.ToString(dr.Item("tb2_J0040")).Replace("'", "''") & "'")

                    ' Amounts are written unquoted through CStr, so the stored J3041 equals J0041
                    ' as read.
                    str += (Chr(44) & "J3041" & x34div.ToString("d2") & "=" + CStr(j3041))
                    str += (Chr(44) & "J3044" & x34div.ToString("d2") & "=" + CStr(j3044))
                    ' J3045 is derived rather than copied. With J0041 = 12000 and j3044 = 0.25,
                    ' the product 3000 goes to cm.Round with arguments 0 and 1, and that result is
                    ' stored.
                    str += (Chr(44) & "J3045" & x34div.ToString("d2") & "=" + CStr(cm.Round(j3041 * j3044, 0, 1)))

                    ' The J3341 and J3345 pair follows the J3041 and J3045 pattern, using J0341 as
                    ' the base and the same j3044.
                    str += (Chr(44) & "J3341" & x34div.ToString("d2") & "=" + CStr(j3341))
                    str += (Chr(44) & "J3345" & x34div.ToString("d2") & "=" + CStr(cm.Round(j3341 * j3044, 0, 1)))

                    ' The J3641 and J3645 pair does the same with J0641.
                    str += (Chr(44) & "J3641" & x34div.ToString("d2") & "=" + CStr(j3641))
                    str += (Chr(44) & "J3645" & x34div.ToString("d2") & "=" + CStr(cm.Round(j3641 * j3044, 0, 1)))

                    ' PKSEQ comes from tb1, so every JISY07WK row joined to the same JISY07012 row
                    ' updates that one row.
                    str += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"

                    ' Statements run one per joined row in reader order. Rows with different DIV
                    ' values write disjoint columns, so their order does not change the outcome.
                    db.ExecuteSql(str) '読み取り実行

                End While

            End If

            ' This is reached only when every joined row has been written without an exception.
            J060121更33 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J060121更33 " & ex.Message, ex)
        Finally
            ' The reader is disposed on every exit path, including after the rewrapped exception
            ' is thrown.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

End Class
