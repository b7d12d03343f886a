' Rebuilds the summary rows of JISK04 from per-insurer figures held in JISY01 and from the insurer
' master table. JK44更 reads the JISK04 rows for the year in gﾈﾝﾄﾞ and the prefecture in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. For each row it fetches twenty JISY01 figures through Refer2, adds them into
' four totals and sends one UPDATE through db. The JISK04 reader stays open across all these
' lookups and updates, and it is disposed in Finally. The address columns J0151 and J0152 are
' taken again from 保険者マスタ, while J0002, J0003, J0153 and J0154 are written back with the values
' just read.
Partial Public Class ClsKousin


    ''' <summary>
    ''' JISK04 (保険者総括表) 更新
    ''' ■保険者マスタの都道府県全ての保険者を更新
    ''' </summary>
    Public Function JK44更(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so that Finally can tell whether ExecuteSql2 ever returned a reader.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Any exception is rethrown below, so a call that returns normally always returns True.
        JK44更 = False

        ' Every selected column gets a tb1_ alias, and the loop reads fields by those aliases, so
        ' a column renamed here must also be renamed where dr(...) is read.
        Dim strSQL As String = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0153 as tb1_J0153"
        strSQL += ",tb1.J0154 as tb1_J0154"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0044 as tb1_J0044"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0054 as tb1_J0054"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0063 as tb1_J0063"
        strSQL += ",tb1.J0064 as tb1_J0064"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0114 as tb1_J0114"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0134 as tb1_J0134"
        strSQL += ",tb1.SEL as tb1_SEL"
        strSQL += ",tb1.CDATE as tb1_CDATE"

        '「,」区切りテーブル名
        strSQL += " from" & " JISK04 as tb1"

        ' NENDO is compared as a quoted string with its single quotes doubled, while TCD and HCD
        ' are compared as bare numbers.
        strSQL += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        strSQL += " " & " and " & " "
        strSQL += "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSQL += " " & " and " & " "
        ' gikbn1 chooses the scope. With 0, the "0 = 0" branch keeps only the row for
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1, the subquery keeps every insurer whose 保険者マスタ SEL is 1. Any other
        ' value, such as 2, makes both branches false, so no rows are read and the function still
        ' returns True.
        strSQL += "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and " & " " & " " & gikbn1.ToString() & " = 0) " _
            & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)" _
            & " " & " = 1" _
            & " " & " and " & " " & " " _
            & gikbn1.ToString() & "= 1))"

        '2015/09/15 ADD START --------------------------------------------
        strSQL += " " & " and " & " "
        ' The inclusive 300–887 filter applies in both modes, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside that range
        ' matches nothing.
        strSQL += "tb1.HCD between 300 and 887 "
        '2015/09/15 ADD END ----------------------------------------------

        Try
            dr = db.ExecuteSql2(strSQL)
            ' An empty result skips the loop and still counts as success.
            If dr.HasRows Then
                Dim ucd1 As Decimal
                Dim uhcd1 As Decimal

                Dim uju1 As String
                Dim uday1 As String
                Dim uadd21 As String
                Dim uadd22 As String
                Dim u11201 As Decimal
                Dim u1222 As Decimal
                Dim u11231 As Decimal
                Dim u11241 As Decimal
                Dim u11251 As Decimal
                Dim u11261 As Decimal
                Dim u11271 As Decimal
                Dim u11281 As Decimal
                Dim u11291 As Decimal
                Dim u11301 As Decimal
                Dim u11311 As Decimal
                Dim u11321 As Decimal
                Dim u11401 As Decimal
                Dim u11501 As Decimal
                Dim u11601 As Decimal
                Dim u11701 As Decimal
                Dim u11801 As Decimal
                Dim u11901 As Decimal
                Dim u12001 As Decimal
                Dim u12101 As Decimal
                Dim u111 As Decimal
                Dim u112 As Decimal
                Dim u113 As Decimal
                Dim u114 As Decimal

                ' Each JISK04 row is refreshed on its own, keyed by its PKSEQ.
                While dr.Read()
                    ucd1 = dr("tb1_TCD")
                    uhcd1 = dr("tb1_HCD")

                    ' NULL text becomes an empty string so that the Replace and concatenation in
                    ' the UPDATE do not fail.
                    uju1 = If(IsDBNull(dr("tb1_J0002")) = True, "", dr("tb1_J0002"))
                    uday1 = If(IsDBNull(dr("tb1_J0003")) = True, "", dr("tb1_J0003"))
                    uadd21 = If(IsDBNull(dr("tb1_J0153")) = True, "", dr("tb1_J0153"))
                    uadd22 = If(IsDBNull(dr("tb1_J0154")) = True, "", dr("tb1_J0154"))

                    ' Each Refer2 call is a separate lookup keyed by this row's NENDO, TCD and
                    ' HCD, so every JISK04 row costs twenty JISY01 reads plus two master reads.
                    ' The result goes into a Decimal.
                    u11201 = Refer2("JISY01", "J0051", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u1222 = Refer2("JISY01", "J0052", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11231 = Refer2("JISY01", "J0053", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11241 = Refer2("JISY01", "J0054", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11251 = Refer2("JISY01", "J0081", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11261 = Refer2("JISY01", "J0082", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11271 = Refer2("JISY01", "J0083", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11281 = Refer2("JISY01", "J0084", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11291 = Refer2("JISY01", "J0141", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11301 = Refer2("JISY01", "J0142", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11311 = Refer2("JISY01", "J0143", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11321 = Refer2("JISY01", "J0144", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11401 = Refer2("JISY01", "J0121", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11501 = Refer2("JISY01", "J0122", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11601 = Refer2("JISY01", "J0123", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11701 = Refer2("JISY01", "J0124", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11801 = Refer2("JISY01", "J0171", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u11901 = Refer2("JISY01", "J0172", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u12001 = Refer2("JISY01", "J0173", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    u12101 = Refer2("JISY01", "J0174", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")

                    '内部計算
                    u111 = u11251 + u11291 + u11401 + u11801 + u11201
                    ' Each total adds one same-position column from five JISY01 groups. For
                    ' example, J0012 = J0082 + J0142 + J0122 + J0172 + J0052, so the values 1, 2,
                    ' 3, 4 and 5 give 15.
                    u112 = u11261 + u11301 + u11501 + u11901 + u1222
                    u113 = u11271 + u11311 + u11601 + u12001 + u11231
                    u114 = u11281 + u11321 + u11701 + u12101 + u11241

                    ' strSQL is reused here. The SELECT text is no longer needed because the
                    ' reader already holds the result.
                    strSQL = "UPDATE JISK04 SET "
                    ' The address is looked up fresh from 保険者マスタ for every row. The master is not
                    ' joined into the SELECT.
                    strSQL += " J0151 =  '" & Replace(Refer("保険者マスタ", "ADD1", "TCD = " & ucd1 & " And HCD = " & uhcd1, ""), "'", "''") & "'"
                    strSQL += ",J0152 =  '" & Replace(Refer("保険者マスタ", "ADD2", "TCD = " & ucd1 & " And HCD = " & uhcd1, ""), "'", "''") & "'"
                    ' These four text columns are written back with the values read from the same
                    ' row, with quotes doubled.
                    strSQL += ",J0002 =  '" & Replace(uju1, "'", "''") & "'"
                    strSQL += ",J0003 =  '" & Replace(uday1, "'", "''") & "'"
                    strSQL += ",J0153 =  '" & Replace(uadd21, "'", "''") & "'"
                    strSQL += ",J0154 =  '" & Replace(uadd22, "'", "''") & "'"
                    ' J0011–J0014 take the four totals. The detail columns follow a fixed mapping:
                    ' J004x ← J005x, J005x ← J008x, J006x ← J014x, J011x ← J012x and J013x ←
                    ' J017x, all from JISY01.
                    strSQL += ",J0011 =  " & u111
                    strSQL += ",J0012 =  " & u112
                    strSQL += ",J0013 =  " & u113
                    strSQL += ",J0014 =  " & u114
                    strSQL += ",J0041 =  " & u11201
                    strSQL += ",J0042 =  " & u1222
                    strSQL += ",J0043 =  " & u11231
                    strSQL += ",J0044 =  " & u11241
                    strSQL += ",J0051 =  " & u11251
                    strSQL += ",J0052 =  " & u11261
                    strSQL += ",J0053 =  " & u11271
                    strSQL += ",J0054 =  " & u11281
                    strSQL += ",J0061 =  " & u11291
                    strSQL += ",J0062 =  " & u11301
                    strSQL += ",J0063 =  " & u11311
                    strSQL += ",J0064 =  " & u11321
                    strSQL += ",J0111 =  " & u11401
                    strSQL += ",J0112 =  " & u11501
                    strSQL += ",J0113 =  " & u11601
                    strSQL += ",J0114 =  " & u11701
                    strSQL += ",J0131 =  " & u11801
                    strSQL += ",J0132 =  " & u11901
                    strSQL += ",J0133 =  " & u12001
                    strSQL += ",J0134 =  " & u12101

                    ' PKSEQ restricts the UPDATE to the single row currently under the reader.
                    strSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' One statement is issued per row, while the reader is still open on that row.
                    db.ExecuteSql(strSQL)
                End While
            End If
            ' This is reached only after every selected row has been updated.
            JK44更 = True
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception, so callers still see the underlying database error.
            Throw New Exception("JK44更 " & ex.Message, ex)

        Finally
            ' The reader is released on both success and failure. It remains Nothing only when the
            ' query itself threw.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

End Class
