' Accumulates per-HCD rows of JISY0812 into the HCD 999 summary row of JB06011 for the current
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, as part of ClsSumm. JB61集3 first lists every JISY0812 row with HCD 1
' to 299 whose 報告マスタ J_ADD is 1, each paired with the PKSEQ of the 999 row. For each listed row it
' re-reads the 999 row and adds the JISY0812 amounts into columns chosen by whether J0021 is zero.
' It then recomputes the subtotal and grand-total columns and writes the whole set back with one
' UPDATE. Because each iteration reads what the previous one wrote, the 999 row ends up holding
' the sum over all listed rows.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    '*******************************************************
    ' 事業所整理票Ⅰ
    '-------------------------------------------------------
    Public Function JB61集3() As Boolean

        ' dr holds the outer list of source rows and pdr holds the per-row re-read of the target;
        ' both are disposed in Finally, so an exception partway through the loop still releases
        ' them.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim pdr As Odbc.OdbcDataReader = Nothing
        ' Set to True only after the loop finishes; any failure is rethrown below, so a caller
        ' never actually receives False.
        Dim RtnFlg As Boolean = False
        Dim strSQL As String = ""

        ' One result row per qualifying JISY0812 row, each carrying that row's amounts plus
        ' tb1_PKSEQ of the HCD 999 row; with three qualifying HCDs the loop below runs three times
        ' against the same target row.
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb2.J0021 as tb2_J0021"
        strSQL += ",tb2.J0018 as tb2_J0018"
        strSQL += ",tb2.J0019 as tb2_J0019"
        strSQL += ",tb2.J0017 as tb2_J0017"
        strSQL += ",tb2.J0025 as tb2_J0025"
        strSQL += ",tb2.J0028 as tb2_J0028"
        strSQL += ",tb2.J0038 as tb2_J0038"
        strSQL += ",tb2.J0048 as tb2_J0048"
        strSQL += ",tb2.J0049 as tb2_J0049"
        strSQL += ",tb2.J0047 as tb2_J0047"
        strSQL += ",tb2.J0058 as tb2_J0058"
        strSQL += ",tb2.J0059 as tb2_J0059"
        strSQL += ",tb2.J0057 as tb2_J0057"
        strSQL += ",tb2.J0039 as tb2_J0039"
        strSQL += ",tb2.J0037 as tb2_J0037"
        strSQL += " from JB06011 as tb1"
        strSQL += " inner join JISY0812 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        ' gﾈﾝﾄﾞ is embedded as a quoted string literal, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is embedded unquoted
        ' as a number.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL += " and  tb1.HCD = 999"
        strSQL += " and  tb1.NENDO = tb2.NENDO "
        strSQL += " and  tb1.TCD = tb2.TCD "
        ' Only source rows with HCD from 1 to 299 are summed; the 999 row lies outside this range,
        ' so it is never added into itself.
        strSQL += " and  tb2.HCD between 001 and 299 "
        ' The correlated subquery keeps a source row only when its 報告マスタ entry for the same TCD
        ' and HCD has J_ADD equal to 1; a row with no entry yields null and is dropped.
        strSQL += " and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD  and  HCD = tb2.HCD)  = 1"

        Try

            dr = db.ExecuteSql2(strSQL)

            ' With no qualifying rows the loop is skipped, nothing is updated and the method still
            ' returns True.
            If dr.HasRows Then

                Do While dr.Read

                    ' The target row is re-read on every iteration rather than once before the
                    ' loop, so each UPDATE starts from the totals written by the previous
                    ' iteration; reading it only once would keep just the last source row's
                    ' contribution.
                    strSQL = "select "
                    strSQL += " tb1.NENDO as tb1_NENDO"
                    strSQL += ",tb1.TCD as tb1_TCD"
                    strSQL += ",tb1.HCD as tb1_HCD"
                    strSQL += ",tb1.DIV as tb1_DIV"
                    strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
                    strSQL += ",tb1.JB0011 as tb1_JB0011"
                    strSQL += ",tb1.JB0012 as tb1_JB0012"
                    strSQL += ",tb1.JB0013 as tb1_JB0013"
                    strSQL += ",tb1.JB0021 as tb1_JB0021"
                    strSQL += ",tb1.JB0022 as tb1_JB0022"
                    strSQL += ",tb1.JB0023 as tb1_JB0023"
                    strSQL += ",tb1.JB0024 as tb1_JB0024"
                    strSQL += ",tb1.JB0025 as tb1_JB0025"
                    strSQL += ",tb1.JB0026 as tb1_JB0026"
                    strSQL += ",tb1.JB0028 as tb1_JB0028"
                    strSQL += ",tb1.JB0031 as tb1_JB0031"
                    strSQL += ",tb1.JB0032 as tb1_JB0032"
                    strSQL += ",tb1.JB0033 as tb1_JB0033"
                    strSQL += ",tb1.JB0034 as tb1_JB0034"
                    strSQL += ",tb1.JB0035 as tb1_JB0035"
                    strSQL += ",tb1.JB0036 as tb1_JB0036"
                    strSQL += ",tb1.JB0038 as tb1_JB0038"
                    strSQL += ",tb1.JB0043 as tb1_JB0043"
                    strSQL += ",tb1.JB0044 as tb1_JB0044"
                    strSQL += ",tb1.JB0045 as tb1_JB0045"
                    strSQL += ",tb1.JB0046 as tb1_JB0046"
                    strSQL += ",tb1.JB0047 as tb1_JB0047"
                    strSQL += ",tb1.JB0048 as tb1_JB0048"
                    strSQL += ",tb1.JB0051 as tb1_JB0051"
                    strSQL += ",tb1.JB0052 as tb1_JB0052"
                    strSQL += ",tb1.JB0053 as tb1_JB0053"
                    strSQL += ",tb1.JB0054 as tb1_JB0054"
                    strSQL += ",tb1.JB0055 as tb1_JB0055"
                    strSQL += ",tb1.JB0056 as tb1_JB0056"
                    strSQL += ",tb1.JB0057 as tb1_JB0057"
                    strSQL += ",tb1.JB0058 as tb1_JB0058"
                    strSQL += ",tb1.JB0061 as tb1_JB0061"
                    strSQL += ",tb1.JB0062 as tb1_JB0062"
                    strSQL += ",tb1.JB0063 as tb1_JB0063"
                    strSQL += ",tb1.JB0064 as tb1_JB0064"
                    strSQL += ",tb1.JB0065 as tb1_JB0065"
                    strSQL += ",tb1.JB0066 as tb1_JB0066"
                    strSQL += ",tb1.JB0067 as tb1_JB0067"
                    strSQL += ",tb1.JB0068 as tb1_JB0068"
                    strSQL += ",tb1.JB0071 as tb1_JB0071"
                    strSQL += ",tb1.JB0072 as tb1_JB0072"
                    strSQL += ",tb1.JB0073 as tb1_JB0073"
                    strSQL += ",tb1.JB0081 as tb1_JB0081"
                    strSQL += ",tb1.JB0082 as tb1_JB0082"
                    strSQL += ",tb1.JB0083 as tb1_JB0083"
                    strSQL += ",tb1.JB0091 as tb1_JB0091"
                    strSQL += ",tb1.JB0092 as tb1_JB0092"
                    strSQL += ",tb1.JB0093 as tb1_JB0093"
                    strSQL += " from JB06011 as tb1"

                    strSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    pdr = db.ExecuteSql2(strSQL)

                    ' pdr is positioned on the single JB06011 row whose PKSEQ was taken from the
                    ' current dr row.
                    pdr.Read()

                    Dim J0021 As Decimal

                    Dim JB0011 As Decimal
                    Dim JB0012 As Decimal
                    Dim JB0013 As Decimal
                    Dim JB0021 As Decimal
                    Dim JB0022 As Decimal
                    Dim JB0023 As Decimal
                    Dim JB0024 As Decimal
                    Dim JB0025 As Decimal
                    Dim JB0026 As Decimal
                    Dim JB0028 As Decimal
                    Dim JB0043 As Decimal
                    Dim JB0044 As Decimal
                    Dim JB0045 As Decimal
                    Dim JB0046 As Decimal
                    Dim JB0047 As Decimal
                    Dim JB0048 As Decimal
                    Dim JB0051 As Decimal
                    Dim JB0052 As Decimal
                    Dim JB0053 As Decimal
                    Dim JB0054 As Decimal
                    Dim JB0055 As Decimal
                    Dim JB0056 As Decimal
                    Dim JB0057 As Decimal
                    Dim JB0058 As Decimal
                    Dim JB0071 As Decimal
                    Dim JB0072 As Decimal
                    Dim JB0073 As Decimal
                    Dim JB0081 As Decimal
                    Dim JB0082 As Decimal
                    Dim JB0083 As Decimal

                    ' J0021 selects the branch. When it is zero, J0018, J0019 and J0017 and the
                    ' J0048/J0049/J0047 and J0058/J0059/J0057 triples go into JB0011–13, JB0043–45
                    ' and JB0046–48. Otherwise the same values go into JB0021–23, JB0053–55 and
                    ' JB0056–58, and JB0024, JB0026, JB0028, JB0051 and JB0052 also receive
                    ' additions.
                    J0021 = dr("tb2_J0021")

                    ' IIf evaluates both branches, but each only reads columns, so nothing depends
                    ' on which one wins; the Object result is converted to Decimal on assignment.
                    ' Example: J0021 = 0, JB0011 = 10 and J0018 = 3 give JB0011 = 13, while JB0021
                    ' keeps its stored value.
                    JB0011 = IIf(J0021 = 0, pdr("tb1_JB0011") + dr("tb2_J0018"), pdr("tb1_JB0011"))
                    JB0012 = IIf(J0021 = 0, pdr("tb1_JB0012") + dr("tb2_J0019"), pdr("tb1_JB0012"))
                    JB0013 = IIf(J0021 = 0, pdr("tb1_JB0013") + dr("tb2_J0017"), pdr("tb1_JB0013"))

                    JB0021 = IIf(J0021 <> 0, pdr("tb1_JB0021") + dr("tb2_J0018"), pdr("tb1_JB0021"))
                    JB0022 = IIf(J0021 <> 0, pdr("tb1_JB0022") + dr("tb2_J0019"), pdr("tb1_JB0022"))
                    JB0023 = IIf(J0021 <> 0, pdr("tb1_JB0023") + dr("tb2_J0017"), pdr("tb1_JB0023"))
                    ' JB0024 receives the difference J0021 minus J0025, not a single column; with
                    ' JB0024 = 4, J0021 = 5 and J0025 = 2 the new value is 7.
                    JB0024 = IIf(J0021 <> 0, pdr("tb1_JB0024") + (dr("tb2_J0021") - dr("tb2_J0025")), pdr("tb1_JB0024"))
                    ' JB0025 is taken unchanged and only copied to JB0035; the UPDATE does not set
                    ' JB0025 itself.
                    JB0025 = pdr("tb1_JB0025")
                    JB0026 = IIf(J0021 <> 0, pdr("tb1_JB0026") + dr("tb2_J0028"), pdr("tb1_JB0026"))

                    JB0028 = IIf(J0021 <> 0, pdr("tb1_JB0028") + dr("tb2_J0038"), pdr("tb1_JB0028"))

                    JB0043 = IIf(J0021 = 0, pdr("tb1_JB0043") + dr("tb2_J0048"), pdr("tb1_JB0043"))
                    JB0044 = IIf(J0021 = 0, pdr("tb1_JB0044") + dr("tb2_J0049"), pdr("tb1_JB0044"))
                    JB0045 = IIf(J0021 = 0, pdr("tb1_JB0045") + dr("tb2_J0047"), pdr("tb1_JB0045"))

                    JB0046 = IIf(J0021 = 0, pdr("tb1_JB0046") + dr("tb2_J0058"), pdr("tb1_JB0046"))
                    JB0047 = IIf(J0021 = 0, pdr("tb1_JB0047") + dr("tb2_J0059"), pdr("tb1_JB0047"))
                    JB0048 = IIf(J0021 = 0, pdr("tb1_JB0048") + dr("tb2_J0057"), pdr("tb1_JB0048"))

                    JB0051 = IIf(J0021 <> 0, pdr("tb1_JB0051") + dr("tb2_J0039"), pdr("tb1_JB0051"))
                    JB0052 = IIf(J0021 <> 0, pdr("tb1_JB0052") + dr("tb2_J0037"), pdr("tb1_JB0052"))
                    JB0053 = IIf(J0021 <> 0, pdr("tb1_JB0053") + dr("tb2_J0048"), pdr("tb1_JB0053"))
                    JB0054 = IIf(J0021 <> 0, pdr("tb1_JB0054") + dr("tb2_J0049"), pdr("tb1_JB0054"))
                    JB0055 = IIf(J0021 <> 0, pdr("tb1_JB0055") + dr("tb2_J0047"), pdr("tb1_JB0055"))
                    JB0056 = IIf(J0021 <> 0, pdr("tb1_JB0056") + dr("tb2_J0058"), pdr("tb1_JB0056"))
                    JB0057 = IIf(J0021 <> 0, pdr("tb1_JB0057") + dr("tb2_J0059"), pdr("tb1_JB0057"))
                    JB0058 = IIf(J0021 <> 0, pdr("tb1_JB0058") + dr("tb2_J0057"), pdr("tb1_JB0058"))

                    ' These local sums feed the JB0091–JB0093 grand totals; the UPDATE writes the
                    ' same expressions into JB0071–JB0083, so both places must stay identical.
                    JB0071 = JB0011 + JB0043 + JB0046
                    JB0072 = JB0012 + JB0044 + JB0047
                    JB0073 = JB0013 + JB0045 + JB0048
                    JB0081 = JB0021 + JB0026 + JB0028 + JB0053 + JB0056
                    JB0082 = JB0022 + JB0051 + JB0054 + JB0057
                    JB0083 = JB0023 + JB0052 + JB0055 + JB0058

                    ' The SET list recomputes the conditional sums directly from the readers
                    ' instead of reusing the locals, so a change to any rule above must be made in
                    ' both places, or a stored column and its derived totals will disagree.
                    strSQL = "UPDATE JB06011 SET "

                    strSQL += " JB0011 =  " & IIf(J0021 = 0, pdr("tb1_JB0011") + dr("tb2_J0018"), pdr("tb1_JB0011"))
                    strSQL += ",JB0012 =  " & IIf(J0021 = 0, pdr("tb1_JB0012") + dr("tb2_J0019"), pdr("tb1_JB0012"))
                    strSQL += ",JB0013 =  " & IIf(J0021 = 0, pdr("tb1_JB0013") + dr("tb2_J0017"), pdr("tb1_JB0013"))

                    strSQL += ",JB0021 =  " & IIf(J0021 <> 0, pdr("tb1_JB0021") + dr("tb2_J0018"), pdr("tb1_JB0021"))
                    strSQL += ",JB0022 =  " & IIf(J0021 <> 0, pdr("tb1_JB0022") + dr("tb2_J0019"), pdr("tb1_JB0022"))
                    strSQL += ",JB0023 =  " & IIf(J0021 <> 0, pdr("tb1_JB0023") + dr("tb2_J0017"), pdr("tb1_JB0023"))
                    strSQL += ",JB0024 =  " & IIf(J0021 <> 0, pdr("tb1_JB0024") + (dr("tb2_J0021") - dr("tb2_J0025")), pdr("tb1_JB0024"))
                    strSQL += ",JB0026 =  " & IIf(J0021 <> 0, pdr("tb1_JB0026") + dr("tb2_J0028"), pdr("tb1_JB0026"))
                    strSQL += ",JB0028 =  " & IIf(J0021 <> 0, pdr("tb1_JB0028") + dr("tb2_J0038"), pdr("tb1_JB0028"))

                    ' JB0031–33 add both branches, so whichever branch fired, the new amount
                    ' appears exactly once in each. Example: JB0011 = 13 and JB0021 = 20 write
                    ' JB0031 = 33.
                    strSQL += ",JB0031 =  " & JB0011 + JB0021
                    strSQL += ",JB0032 =  " & JB0012 + JB0022
                    strSQL += ",JB0033 =  " & JB0013 + JB0023
                    strSQL += ",JB0034 =  " & JB0024
                    strSQL += ",JB0035 =  " & JB0025
                    strSQL += ",JB0036 =  " & JB0026
                    strSQL += ",JB0038 =  " & JB0028

                    strSQL += ",JB0043 =  " & IIf(J0021 = 0, pdr("tb1_JB0043") + dr("tb2_J0048"), pdr("tb1_JB0043"))
                    strSQL += ",JB0044 =  " & IIf(J0021 = 0, pdr("tb1_JB0044") + dr("tb2_J0049"), pdr("tb1_JB0044"))
                    strSQL += ",JB0045 =  " & IIf(J0021 = 0, pdr("tb1_JB0045") + dr("tb2_J0047"), pdr("tb1_JB0045"))

                    strSQL += ",JB0046 =  " & IIf(J0021 = 0, pdr("tb1_JB0046") + dr("tb2_J0058"), pdr("tb1_JB0046"))
                    strSQL += ",JB0047 =  " & IIf(J0021 = 0, pdr("tb1_JB0047") + dr("tb2_J0059"), pdr("tb1_JB0047"))
                    strSQL += ",JB0048 =  " & IIf(J0021 = 0, pdr("tb1_JB0048") + dr("tb2_J0057"), pdr("tb1_JB0048"))

                    strSQL += ",JB0051 =  " & IIf(J0021 <> 0, pdr("tb1_JB0051") + dr("tb2_J0039"), pdr("tb1_JB0051"))
                    strSQL += ",JB0052 =  " & IIf(J0021 <> 0, pdr("tb1_JB0052") + dr("tb2_J0037"), pdr("tb1_JB0052"))
                    strSQL += ",JB0053 =  " & IIf(J0021 <> 0, pdr("tb1_JB0053") + dr("tb2_J0048"), pdr("tb1_JB0053"))
                    strSQL += ",JB0054 =  " & IIf(J0021 <> 0, pdr("tb1_JB0054") + dr("tb2_J0049"), pdr("tb1_JB0054"))
                    strSQL += ",JB0055 =  " & IIf(J0021 <> 0, pdr("tb1_JB0055") + dr("tb2_J0047"), pdr("tb1_JB0055"))
                    strSQL += ",JB0056 =  " & IIf(J0021 <> 0, pdr("tb1_JB0056") + dr("tb2_J0058"), pdr("tb1_JB0056"))
                    strSQL += ",JB0057 =  " & IIf(J0021 <> 0, pdr("tb1_JB0057") + dr("tb2_J0059"), pdr("tb1_JB0057"))
                    strSQL += ",JB0058 =  " & IIf(J0021 <> 0, pdr("tb1_JB0058") + dr("tb2_J0057"), pdr("tb1_JB0058"))

                    ' JB0061 and JB0062 mirror JB0051 and JB0052, while JB0063–68 pair each
                    ' zero-branch column with its nonzero-branch counterpart.
                    strSQL += ",JB0061 =  " & JB0051
                    strSQL += ",JB0062 =  " & JB0052
                    strSQL += ",JB0063 =  " & JB0043 + JB0053
                    strSQL += ",JB0064 =  " & JB0044 + JB0054
                    strSQL += ",JB0065 =  " & JB0045 + JB0055
                    strSQL += ",JB0066 =  " & JB0046 + JB0056
                    strSQL += ",JB0067 =  " & JB0047 + JB0057
                    strSQL += ",JB0068 =  " & JB0048 + JB0058

                    strSQL += ",JB0071 =  " & JB0011 + JB0043 + JB0046
                    strSQL += ",JB0072 =  " & JB0012 + JB0044 + JB0047
                    strSQL += ",JB0073 =  " & JB0013 + JB0045 + JB0048

                    strSQL += ",JB0081 =  " & JB0021 + JB0026 + JB0028 + JB0053 + JB0056
                    strSQL += ",JB0082 =  " & JB0022 + JB0051 + JB0054 + JB0057
                    strSQL += ",JB0083 =  " & JB0023 + JB0052 + JB0055 + JB0058

                    ' The grand totals add the two subtotal groups; with JB0071 = 30 and JB0081 =
                    ' 50, JB0091 becomes 80.
                    strSQL += ",JB0091 =  " & JB0071 + JB0081
                    strSQL += ",JB0092 =  " & JB0072 + JB0082
                    strSQL += ",JB0093 =  " & JB0073 + JB0083

                    ' The UPDATE targets the same PKSEQ that was just read, so the next
                    ' iteration's re-read sees these values.
                    strSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL)

                    ' データリーダーを閉じる
                    pdr.Dispose()
                Loop
            End If

            RtnFlg = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JB61集3 " & ex.Message, ex)
        Finally
            'ADO の後処理
            If pdr IsNot Nothing Then
                ' pdr is disposed inside the loop and again here; this call covers an exception
                ' thrown before the in-loop Dispose is reached.
                pdr.Dispose()
            End If
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        ' Reached only without an exception, at which point RtnFlg is True.
        Return RtnFlg

    End Function


End Class
