' Builds summary rows for one year (gﾈﾝﾄﾞ) and one prefecture number (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) by composing
' SQL text and running it through the shared db object. JB5D集2 seeds JB05132 with zeroed rows that
' carry text check keys. JB5D集3 then adds counts and sums from JB05131 into the JB05132 rows for
' the same year and prefecture, so it has something to update only once those rows exist, for
' example after JB5D集2 has run. JB61集1 replaces the JB06011 row for a key built from year,
' prefecture and insurer number with an all-zero row. Each method returns True or rethrows with
' its own name prefixed.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    ''' <summary>
    ''' Inserts one zero-filled JB05132 row for each 都道府県ﾏｽﾀ row whose TCD equals the current
    ''' prefecture number, giving JB5D集3 a row to add into.
    ''' </summary>
    Public Function JB5D集2() As Boolean
        Dim rtn As Boolean = False
        Dim dr As OdbcDataReader = Nothing
        Dim sSql As String = ""

        sSql = "select *"
        sSql += " from 都道府県ﾏｽﾀ as tb1"
        sSql += "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        Try
            dr = db.ExecuteSql2(sSql)
            If dr.HasRows Then
                Do While dr.Read
                    ' HCD01 and HCD02 are fixed at 999 and 888, and HCD03 at 0, while every DIV,
                    ' 件数 and JB0011/JB0012 figure column starts at zero.
                    sSql = "insert into JB05132("
                    sSql += "  NENDO"
                    sSql += " ,TCD"
                    sSql += " ,HCD01"
                    sSql += " ,HCD02"
                    sSql += " ,HCD03"
                    sSql += " ,DIV01"
                    sSql += " ,DIV02"
                    sSql += " ,DIV03"
                    sSql += " ,CHKKEY01"
                    sSql += " ,CHKKEY02"
                    sSql += " ,CHKKEY03"
                    sSql += " ,件数01"
                    sSql += " ,件数02"
                    sSql += " ,件数03"
                    sSql += " ,JB001101"
                    sSql += " ,JB001102"
                    sSql += " ,JB001103"
                    sSql += " ,JB001201"
                    sSql += " ,JB001202"
                    sSql += " ,JB001203"
                    sSql += ")"
                    sSql += " values("
                    sSql += " '" & gﾈﾝﾄﾞ & "'"
                    sSql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    sSql += "," & 999
                    sSql += "," & 888
                    sSql += "," & 0
                    sSql += "," & 0
                    sSql += "," & 0
                    sSql += "," & 0
                    ' Each key is the first four characters of gﾈﾝﾄﾞ's text, six zeros, the master
                    ' TCD padded to two digits, then a five-character tail; with TCD 7 the first
                    ' key ends in 0000000788800, 17 characters in all.
                    sSql += ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "0000" & "00" & String.Format("{0:00}", dr("TCD")) & "888" & "00'"
                    sSql += ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "0000" & "00" & String.Format("{0:00}", dr("TCD")) & "99900'"
                    sSql += ",'" & gﾈﾝﾄﾞ.ToString.Substring(0, 4) & "0000" & "00" & String.Format("{0:00}", dr("TCD")) & "00000'"
                    sSql += "," & 0
                    sSql += "," & 0
                    sSql += "," & 0
                    sSql += "," & 0
                    sSql += "," & 0
                    sSql += "," & 0
                    sSql += "," & 0
                    sSql += "," & 0
                    sSql += "," & 0
                    sSql += ");"
                    db.ExecuteSql(sSql)
                Loop
            End If
            ' rtn is set only after every insert succeeds, and any failure goes to the Catch, so
            ' callers see either True or an exception.
            rtn = True
            Return rtn
        Catch ex As Exception
            Throw New Exception("JB5D集2 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' For each JB05131 row of the current year and prefecture with HCD from 1 to 299, adds one to
    ''' the counts of the matching JB05132 row and adds that row's JB0011 and JB0012 to its sums.
    ''' </summary>
    Public Function JB5D集3() As Boolean
        Dim rtn As Boolean = False
        Dim dr As OdbcDataReader = Nothing
        Dim dv As OdbcDataReader = Nothing

        Dim sSql As String = ""
        Dim s1hcd As Decimal
        Dim s1div As Decimal
        Dim s1chkkey As Decimal
        Dim s1k1 As Decimal
        Dim s1k2 As Decimal
        Dim s1k3 As Decimal

        ' The join gives one result row per matching pair, so the same JB05132 PKSEQ repeats once
        ' for every JB05131 row in range.
        sSql = "select "
        sSql += " tb1.PKSEQ as tb1_PKSEQ"
        sSql += ",tb2.JB0011 as tb2_JB0011"
        sSql += ",tb2.JB0012 as tb2_JB0012"
        sSql += " from JB05132 as tb1"
        sSql += " inner join JB05131 as tb2 on tb1.NENDO = " & " tb2.NENDO and tb1.TCD = " & " tb2.TCD"
        sSql += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.NENDO = tb2.NENDO " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb2.HCD between 001 and 299"

        Try
            dr = db.ExecuteSql2(sSql)
            If dr.HasRows Then
                Do While dr.Read
                    ' The target row is read again by PKSEQ on each pass instead of being taken
                    ' from the join, because an earlier pass may already have updated it and the
                    ' new totals must build on the stored values.
                    sSql = "select "
                    sSql += " tb1.NENDO as tb1_NENDO"
                    sSql += ",tb1.TCD as tb1_TCD"
                    sSql += ",tb1.件数01 as tb1_件数01"
                    sSql += ",tb1.件数02 as tb1_件数02"
                    sSql += ",tb1.件数03 as tb1_件数03"
                    sSql += ",tb1.JB001101 as tb1_JB001101"
                    sSql += ",tb1.JB001102 as tb1_JB001102"
                    sSql += ",tb1.JB001103 as tb1_JB001103"
                    sSql += ",tb1.JB001201 as tb1_JB001201"
                    sSql += ",tb1.JB001202 as tb1_JB001202"
                    sSql += ",tb1.JB001203 as tb1_JB001203"
                    sSql += " from JB05132 as tb1"
                    sSql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    dv = db.ExecuteSql2(sSql)
                    dv.Read()

                    ' Adding the zero s1div, s1k1 and s1k3 leaves the new 01 values unchanged, so
                    ' the 03 columns copy the 01 columns and the 02 columns are reset to zero.
                    s1hcd = dv("tb1_件数01") + 1
                    s1div = 0
                    s1chkkey = dv("tb1_JB001101") + dr("tb2_JB0011")
                    s1k1 = 0
                    s1k2 = dv("tb1_JB001201") + dr("tb2_JB0012")
                    s1k3 = 0

                    sSql = "UPDATE JB05132 SET "

                    ' Example: from a seeded all-zero row and two JB05131 rows with JB0011 of 5
                    ' and 7, the first pass writes 件数01 1 and JB001101 5, the second writes 2 and
                    ' 12, and 件数03 and JB001103 follow as 2 and 12.
                    sSql += " 件数01 =  " & dv("tb1_件数01") + 1

                    sSql += ",件数02 =  " & 0

                    sSql += ",件数03 =  " & s1hcd + s1div

                    sSql += ",JB001101 =  " & dv("tb1_JB001101") + dr("tb2_JB0011")

                    sSql += ",JB001102 =  " & 0

                    sSql += ",JB001103 =  " & s1chkkey + s1k1

                    sSql += ",JB001201 =  " & dv("tb1_JB001201") + dr("tb2_JB0012")

                    sSql += ",JB001202 =  " & 0

                    sSql += ",JB001203 =  " & s1k2 + s1k3

                    sSql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sSql)
                    ' The detail reader is closed before the next pass opens another; the Finally
                    ' also covers one left open by an exception.
                    dv.Dispose()
                Loop
            End If
            rtn = True
            Return rtn
        Catch ex As Exception
            Throw New Exception("JB5D集3 " & ex.Message, ex)
        Finally
            If dv IsNot Nothing Then dv.Dispose()
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Replaces every JB06011 row carrying the check key for the current year, prefecture and
    ''' insurer number with one fresh row whose figure columns are all zero.
    ''' </summary>
    Public Function JB61集1() As Boolean
        Dim rtn As Boolean = False

        ' Year as four digits, six zeros, prefecture as two digits, insurer as three digits, then
        ' 00; prefecture 13 and insurer 5 give the year followed by 0000001300500. It is built
        ' outside the Try, so a failure here is not prefixed with the method name, and the key
        ' stays in gchkkey after the call.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "0000" & "00" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & "00"

        Try
            ' Deleting by key first keeps repeat runs from adding duplicates, and because the key
            ' has no div part, rows with any div are removed.
            db.ExecuteSql("Delete From JB06011 Where chkkey ='" & gchkkey & "'")

            Dim sSql As String = "insert into JB06011 ("

            sSql += " nendo"
            sSql += ",tcd"
            sSql += ",hcd"
            sSql += ",div"
            sSql += ",chkkey"
            sSql += ",jb0011"
            sSql += ",jb0012"
            sSql += ",jb0013"
            sSql += ",jb0021"
            sSql += ",jb0022"
            sSql += ",jb0023"
            sSql += ",jb0024"
            sSql += ",jb0025"
            sSql += ",jb0026"
            sSql += ",jb0028"
            sSql += ",jb0031"
            sSql += ",jb0032"
            sSql += ",jb0033"
            sSql += ",jb0034"
            sSql += ",jb0035"
            sSql += ",jb0036"
            sSql += ",jb0038"
            sSql += ",jb0043"
            sSql += ",jb0044"
            sSql += ",jb0045"
            sSql += ",jb0046"
            sSql += ",jb0047"
            sSql += ",jb0048"
            sSql += ",jb0051"
            sSql += ",jb0052"
            sSql += ",jb0053"
            sSql += ",jb0054"
            sSql += ",jb0055"
            sSql += ",jb0056"
            sSql += ",jb0057"
            sSql += ",jb0058"
            sSql += ",jb0061"
            sSql += ",jb0062"
            sSql += ",jb0063"
            sSql += ",jb0064"
            sSql += ",jb0065"
            sSql += ",jb0066"
            sSql += ",jb0067"
            sSql += ",jb0068"
            sSql += ",jb0071"
            sSql += ",jb0072"
            sSql += ",jb0073"
            sSql += ",jb0081"
            sSql += ",jb0082"
            sSql += ",jb0083"
            sSql += ",jb0091"
            sSql += ",jb0092"
            sSql += ",jb0093"
            sSql += ")"

            sSql += " VALUES("
            sSql += " '" & gﾈﾝﾄﾞ & "'"
            sSql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            sSql += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            sSql += "," & gdiv.ToString
            sSql += ",'" & gchkkey & "'"
            ' The zero groups below fill all 48 jb columns, following the grouping of the column
            ' list.
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0

            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0

            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0

            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0

            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0

            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0

            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0

            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0

            sSql += "," & 0
            sSql += "," & 0
            sSql += "," & 0

            sSql += ");"
            db.ExecuteSql(sSql)
            rtn = True
        Catch ex As Exception
            Throw New Exception("JB61集1 " & ex.Message, ex)
        End Try
        ' The only way to reach this line is after the insert succeeds, because failures are
        ' rethrown, so any normal return is True.
        Return rtn
    End Function

End Class
