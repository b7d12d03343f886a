' Two passes work on the same selection of JISY07021 rows with DIV 02. J06021Z更22 blanks every
' text slot J2001xx, J2002xx, J2003xx, J2004xx and J2040xx, and zeroes every numeric slot J2041xx,
' J2044xx and J2045xx, for suffixes 01 to 09. J06021Z更23 then fills single slots from matching
' JISY07WK rows. Both take the year, prefecture and insurer from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are not parameters and must hold values before either is called. Each reads
' rows through db.ExecuteSql2 and sends one UPDATE per row, keyed on PKSEQ, through db.ExecuteSql
' while the reader is still open. Because 更23 writes only the slots that have a work row, running
' 更22 first is what leaves every other slot empty or zero instead of holding earlier values.
Partial Public Class ClsKousin
#Region "J06021Z更22"
    ''' <summary>
    ''' J06021Z更22(システム保健者より公費を取得せず設定なしを示す)
    ''' </summary>
    ''' <param name="gikbn1">議会種別1</param>
    ''' <returns>true=正常終了 false=異常終了</returns>
    Public Function J06021Z更22(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can reach it; it stays Nothing if
        ' ExecuteSql2 throws, and the Finally check allows for that.
        Dim HRKodbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Set to True only after the loop finishes, and the Catch always rethrows, so callers get
        ' either True or an exception and never False.
        Dim returnCode As Boolean = False

        Dim sql As String = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J200101 as tb1_J200101"
        sql += ",tb1.J200102 as tb1_J200102"
        sql += ",tb1.J200103 as tb1_J200103"
        sql += ",tb1.J200104 as tb1_J200104"
        sql += ",tb1.J200105 as tb1_J200105"
        sql += ",tb1.J200106 as tb1_J200106"
        sql += ",tb1.J200107 as tb1_J200107"
        sql += ",tb1.J200108 as tb1_J200108"
        sql += ",tb1.J200109 as tb1_J200109"
        sql += ",tb1.J200201 as tb1_J200201"
        sql += ",tb1.J200202 as tb1_J200202"
        sql += ",tb1.J200203 as tb1_J200203"
        sql += ",tb1.J200204 as tb1_J200204"
        sql += ",tb1.J200205 as tb1_J200205"
        sql += ",tb1.J200206 as tb1_J200206"
        sql += ",tb1.J200207 as tb1_J200207"
        sql += ",tb1.J200208 as tb1_J200208"
        sql += ",tb1.J200209 as tb1_J200209"
        sql += ",tb1.J200301 as tb1_J200301"
        sql += ",tb1.J200302 as tb1_J200302"
        sql += ",tb1.J200303 as tb1_J200303"
        sql += ",tb1.J200304 as tb1_J200304"
        sql += ",tb1.J200305 as tb1_J200305"
        sql += ",tb1.J200306 as tb1_J200306"
        sql += ",tb1.J200307 as tb1_J200307"
        sql += ",tb1.J200308 as tb1_J200308"
        sql += ",tb1.J200309 as tb1_J200309"
        sql += ",tb1.J200401 as tb1_J200401"
        sql += ",tb1.J200402 as tb1_J200402"
        sql += ",tb1.J200403 as tb1_J200403"
        sql += ",tb1.J200404 as tb1_J200404"
        sql += ",tb1.J200405 as tb1_J200405"
        sql += ",tb1.J200406 as tb1_J200406"
        sql += ",tb1.J200407 as tb1_J200407"
        sql += ",tb1.J200408 as tb1_J200408"
        sql += ",tb1.J200409 as tb1_J200409"
        sql += ",tb1.J204001 as tb1_J204001"
        sql += ",tb1.J204002 as tb1_J204002"
        sql += ",tb1.J204003 as tb1_J204003"
        sql += ",tb1.J204004 as tb1_J204004"
        sql += ",tb1.J204005 as tb1_J204005"
        sql += ",tb1.J204006 as tb1_J204006"
        sql += ",tb1.J204007 as tb1_J204007"
        sql += ",tb1.J204008 as tb1_J204008"
        sql += ",tb1.J204009 as tb1_J204009"
        sql += ",tb1.J204101 as tb1_J204101"
        sql += ",tb1.J204102 as tb1_J204102"
        sql += ",tb1.J204103 as tb1_J204103"
        sql += ",tb1.J204104 as tb1_J204104"
        sql += ",tb1.J204105 as tb1_J204105"
        sql += ",tb1.J204106 as tb1_J204106"
        sql += ",tb1.J204107 as tb1_J204107"
        sql += ",tb1.J204108 as tb1_J204108"
        sql += ",tb1.J204109 as tb1_J204109"
        sql += ",tb1.J204401 as tb1_J204401"
        sql += ",tb1.J204402 as tb1_J204402"
        sql += ",tb1.J204403 as tb1_J204403"
        sql += ",tb1.J204404 as tb1_J204404"
        sql += ",tb1.J204405 as tb1_J204405"
        sql += ",tb1.J204406 as tb1_J204406"
        sql += ",tb1.J204407 as tb1_J204407"
        sql += ",tb1.J204408 as tb1_J204408"
        sql += ",tb1.J204409 as tb1_J204409"
        sql += ",tb1.J204501 as tb1_J204501"
        sql += ",tb1.J204502 as tb1_J204502"
        sql += ",tb1.J204503 as tb1_J204503"
        sql += ",tb1.J204504 as tb1_J204504"
        sql += ",tb1.J204505 as tb1_J204505"
        sql += ",tb1.J204506 as tb1_J204506"
        sql += ",tb1.J204507 as tb1_J204507"
        sql += ",tb1.J204508 as tb1_J204508"
        sql += ",tb1.J204509 as tb1_J204509"
        sql += " from JISY07021 as tb1"
        ' gikbn1 is spliced in as a literal, so "0 = 0" or "1 = 1" switches branches inside the
        ' SQL. With 0, only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, any insurer in the
        ' prefecture whose 保険者マスタ row has SEL = 1 matches. Any other value matches no row. An
        ' insurer with no master row makes the subquery NULL, so the second branch excludes it.
        ' NENDO is compared as quoted text; TCD and HCD are compared as bare numbers.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
              & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
              & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
              & "  and   " & gikbn1.ToString & " = 0)" _
              & " or ( (select SEL from 保険者マスタ where " _
              & " TCD = tb1.TCD " _
              & " and  HCD = tb1.HCD)  = 1 " _
              & " and   " & gikbn1.ToString & "= 1))" _
              & "  and  tb1.DIV = 02 "

        Try
            ' DataReader作成
            HRKodbcReader = db.ExecuteSql2(sql)
            Dim sql2 As String
            ' When nothing matches, no UPDATE runs and the method still returns True.
            If HRKodbcReader.HasRows Then
                Do Until HRKodbcReader.Read = False

                    ' The key columns and CHKKEY are written back with the values just read for
                    ' the same PKSEQ, so the row keeps its identity and only the slot columns
                    ' change.
                    sql2 = "UPDATE JISY07021 SET "
                    sql2 += " NENDO =  '" & HRKodbcReader("tb1_NENDO") & "'"
                    sql2 += ",TCD =  " & HRKodbcReader("tb1_TCD")
                    sql2 += ",HCD =  " & HRKodbcReader("tb1_HCD")
                    sql2 += ",DIV =  " & HRKodbcReader("tb1_DIV")
                    ' Apostrophes are doubled so a CHKKEY holding a quote still forms a valid
                    ' literal; Convert.ToString turns DBNull into an empty string.
                    sql2 += ",CHKKEY =  '" & Convert.ToString(HRKodbcReader("tb1_CHKKEY")).Replace("'", "''") & "'"
                    ' These 45 lines set the five text groups J2001, J2002, J2003, J2004 and
                    ' J2040, each for suffixes 01 to 09, to empty strings.
                    sql2 += ",J200101 =  ''"
                    sql2 += ",J200102 =  ''"
                    sql2 += ",J200103 =  ''"
                    sql2 += ",J200104 =  ''"
                    sql2 += ",J200105 =  ''"
                    sql2 += ",J200106 =  ''"
                    sql2 += ",J200107 =  ''"
                    sql2 += ",J200108 =  ''"
                    sql2 += ",J200109 =  ''"
                    sql2 += ",J200201 =  ''"
                    sql2 += ",J200202 =  ''"
                    sql2 += ",J200203 =  ''"
                    sql2 += ",J200204 =  ''"
                    sql2 += ",J200205 =  ''"
                    sql2 += ",J200206 =  ''"
                    sql2 += ",J200207 =  ''"
                    sql2 += ",J200208 =  ''"
                    sql2 += ",J200209 =  ''"
                    sql2 += ",J200301 =  ''"
                    sql2 += ",J200302 =  ''"
                    sql2 += ",J200303 =  ''"
                    sql2 += ",J200304 =  ''"
                    sql2 += ",J200305 =  ''"
                    sql2 += ",J200306 =  ''"
                    sql2 += ",J200307 =  ''"
                    sql2 += ",J200308 =  ''"
                    sql2 += ",J200309 =  ''"
                    sql2 += ",J200401 =  ''"
                    sql2 += ",J200402 =  ''"
                    sql2 += ",J200403 =  ''"
                    sql2 += ",J200404 =  ''"
                    sql2 += ",J200405 =  ''"
                    sql2 += ",J200406 =  ''"
                    sql2 += ",J200407 =  ''"
                    sql2 += ",J200408 =  ''"
                    sql2 += ",J200409 =  ''"
                    sql2 += ",J204001 =  ''"
                    sql2 += ",J204002 =  ''"
                    sql2 += ",J204003 =  ''"
                    sql2 += ",J204004 =  ''"
                    sql2 += ",J204005 =  ''"
                    sql2 += ",J204006 =  ''"
                    sql2 += ",J204007 =  ''"
                    sql2 += ",J204008 =  ''"
                    sql2 += ",J204009 =  ''"
                    ' These 27 lines set the three numeric groups J2041, J2044 and J2045, each for
                    ' suffixes 01 to 09, to 0. The "& 0" appends the digit 0 as text.
                    sql2 += ",J204101 =  " & 0
                    sql2 += ",J204102 =  " & 0
                    sql2 += ",J204103 =  " & 0
                    sql2 += ",J204104 =  " & 0
                    sql2 += ",J204105 =  " & 0
                    sql2 += ",J204106 =  " & 0
                    sql2 += ",J204107 =  " & 0
                    sql2 += ",J204108 =  " & 0
                    sql2 += ",J204109 =  " & 0
                    sql2 += ",J204401 =  " & 0
                    sql2 += ",J204402 =  " & 0
                    sql2 += ",J204403 =  " & 0
                    sql2 += ",J204404 =  " & 0
                    sql2 += ",J204405 =  " & 0
                    sql2 += ",J204406 =  " & 0
                    sql2 += ",J204407 =  " & 0
                    sql2 += ",J204408 =  " & 0
                    sql2 += ",J204409 =  " & 0
                    sql2 += ",J204501 =  " & 0
                    sql2 += ",J204502 =  " & 0
                    sql2 += ",J204503 =  " & 0
                    sql2 += ",J204504 =  " & 0
                    sql2 += ",J204505 =  " & 0
                    sql2 += ",J204506 =  " & 0
                    sql2 += ",J204507 =  " & 0
                    sql2 += ",J204508 =  " & 0
                    sql2 += ",J204509 =  " & 0
                    ' PKSEQ alone picks the row to change; its value is inserted unquoted, as read
                    ' from the reader.
                    sql2 += " where PKSEQ = " & HRKodbcReader("tb1_PKSEQ") & ";"

                    ' Each row is updated as soon as it is read, one statement per row, while the
                    ' select reader is still open.
                    db.ExecuteSql(sql2)
                Loop


            End If
            '終了
            returnCode = True
            ' Leaves the Try through Finally, which disposes the reader before the Return below.
            Exit Try

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException so its details and stack are not lost.
            Throw New Exception("J06021Z更22 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when an UPDATE
            ' throws partway through the loop.
            If HRKodbcReader IsNot Nothing Then
                HRKodbcReader.Dispose()
            End If
        End Try

        Return returnCode

    End Function
#End Region
#Region "J06021Z更23"
    ''' <summary>
    ''' J06021Z更23
    ''' </summary>
    ''' <param name="gikbn1">議会種別1</param>
    ''' <returns>true=正常終了 false=異常終了</returns>
    Public Function J06021Z更23(ByVal gikbn1 As Integer) As Boolean

        Dim HRKodbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim returnCode As Boolean = False

        ' Same tb1 columns as in 更22, followed by the work-table columns that supply the slot
        ' values.
        Dim sql As String = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J200101 as tb1_J200101"
        sql += ",tb1.J200102 as tb1_J200102"
        sql += ",tb1.J200103 as tb1_J200103"
        sql += ",tb1.J200104 as tb1_J200104"
        sql += ",tb1.J200105 as tb1_J200105"
        sql += ",tb1.J200106 as tb1_J200106"
        sql += ",tb1.J200107 as tb1_J200107"
        sql += ",tb1.J200108 as tb1_J200108"
        sql += ",tb1.J200109 as tb1_J200109"
        sql += ",tb1.J200201 as tb1_J200201"
        sql += ",tb1.J200202 as tb1_J200202"
        sql += ",tb1.J200203 as tb1_J200203"
        sql += ",tb1.J200204 as tb1_J200204"
        sql += ",tb1.J200205 as tb1_J200205"
        sql += ",tb1.J200206 as tb1_J200206"
        sql += ",tb1.J200207 as tb1_J200207"
        sql += ",tb1.J200208 as tb1_J200208"
        sql += ",tb1.J200209 as tb1_J200209"
        sql += ",tb1.J200301 as tb1_J200301"
        sql += ",tb1.J200302 as tb1_J200302"
        sql += ",tb1.J200303 as tb1_J200303"
        sql += ",tb1.J200304 as tb1_J200304"
        sql += ",tb1.J200305 as tb1_J200305"
        sql += ",tb1.J200306 as tb1_J200306"
        sql += ",tb1.J200307 as tb1_J200307"
        sql += ",tb1.J200308 as tb1_J200308"
        sql += ",tb1.J200309 as tb1_J200309"
        sql += ",tb1.J200401 as tb1_J200401"
        sql += ",tb1.J200402 as tb1_J200402"
        sql += ",tb1.J200403 as tb1_J200403"
        sql += ",tb1.J200404 as tb1_J200404"
        sql += ",tb1.J200405 as tb1_J200405"
        sql += ",tb1.J200406 as tb1_J200406"
        sql += ",tb1.J200407 as tb1_J200407"
        sql += ",tb1.J200408 as tb1_J200408"
        sql += ",tb1.J200409 as tb1_J200409"
        sql += ",tb1.J204001 as tb1_J204001"
        sql += ",tb1.J204002 as tb1_J204002"
        sql += ",tb1.J204003 as tb1_J204003"
        sql += ",tb1.J204004 as tb1_J204004"
        sql += ",tb1.J204005 as tb1_J204005"
        sql += ",tb1.J204006 as tb1_J204006"
        sql += ",tb1.J204007 as tb1_J204007"
        sql += ",tb1.J204008 as tb1_J204008"
        sql += ",tb1.J204009 as tb1_J204009"
        sql += ",tb1.J204101 as tb1_J204101"
        sql += ",tb1.J204102 as tb1_J204102"
        sql += ",tb1.J204103 as tb1_J204103"
        sql += ",tb1.J204104 as tb1_J204104"
        sql += ",tb1.J204105 as tb1_J204105"
        sql += ",tb1.J204106 as tb1_J204106"
        sql += ",tb1.J204107 as tb1_J204107"
        sql += ",tb1.J204108 as tb1_J204108"
        sql += ",tb1.J204109 as tb1_J204109"
        sql += ",tb1.J204401 as tb1_J204401"
        sql += ",tb1.J204402 as tb1_J204402"
        sql += ",tb1.J204403 as tb1_J204403"
        sql += ",tb1.J204404 as tb1_J204404"
        sql += ",tb1.J204405 as tb1_J204405"
        sql += ",tb1.J204406 as tb1_J204406"
        sql += ",tb1.J204407 as tb1_J204407"
        sql += ",tb1.J204408 as tb1_J204408"
        sql += ",tb1.J204409 as tb1_J204409"
        sql += ",tb1.J204501 as tb1_J204501"
        sql += ",tb1.J204502 as tb1_J204502"
        sql += ",tb1.J204503 as tb1_J204503"
        sql += ",tb1.J204504 as tb1_J204504"
        sql += ",tb1.J204505 as tb1_J204505"
        sql += ",tb1.J204506 as tb1_J204506"
        sql += ",tb1.J204507 as tb1_J204507"
        sql += ",tb1.J204508 as tb1_J204508"
        sql += ",tb1.J204509 as tb1_J204509"
        ' tb2.DIV chooses the slot number. J0001–J0004 and J0040 supply the text values, and J0041
        ' and J0044 supply the numeric ones.
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0001 as tb2_J0001"
        sql += ",tb2.J0002 as tb2_J0002"
        sql += ",tb2.J0003 as tb2_J0003"
        sql += ",tb2.J0004 as tb2_J0004"
        sql += ",tb2.J0040 as tb2_J0040"
        sql += ",tb2.J0041 as tb2_J0041"
        sql += ",tb2.J0044 as tb2_J0044"
        sql += " from JISY07021 as tb1"
        ' The join matches year, prefecture and insurer; the equalities repeated in the where
        ' clause below give the same result as the join alone.
        sql += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The insurer selection is the same as in 更22, with work rows limited to DIV 10–18
        ' inclusive. A tb1 row with several such work rows comes back once per work row, and each
        ' copy fills its own slot, or the same slot again if two work rows share a DIV.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
              & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
              & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
              & "  and   " & gikbn1.ToString & " = 0)" _
              & " or ( (select SEL from 保険者マスタ where " _
              & " TCD = tb1.TCD " _
              & " and  HCD = tb1.HCD)  = 1 " _
              & " and   " & gikbn1.ToString & "= 1))" _
              & " and  tb1.NENDO = tb2.NENDO " _
              & " and  tb1.TCD = tb2.TCD " _
              & " and  tb1.HCD = tb2.HCD " _
              & " and  tb2.DIV >= 10 " _
              & " and  tb2.DIV <= 18 " _
              & " and  tb1.DIV = 02"

        Try
            ' DataReader作成
            HRKodbcReader = db.ExecuteSql2(sql)
            Dim sql2 As String
            If HRKodbcReader.HasRows Then
                Do Until HRKodbcReader.Read = False
                    ' CDec fails on a DBNull J0041, and that failure reaches the caller as the
                    ' wrapped exception from the Catch.
                    Dim wJ0041 As Decimal = CDec(HRKodbcReader("tb2_J0041"))
                    ' J0044 goes through cm.Round with arguments 4 and 0 before use. The same
                    ' rounded value is both stored in J2044xx and multiplied for J2045xx, so the
                    ' two columns are built from one figure.
                    Dim wJ0044 As Decimal = cm.Round(CDec(HRKodbcReader("tb2_J0044")), 4, 0)

                    sql2 = "UPDATE JISY07021 SET "
                    sql2 += " NENDO =  '" & HRKodbcReader("tb1_NENDO") & "'"
                    sql2 += ",TCD =  " & HRKodbcReader("tb1_TCD")
                    sql2 += ",HCD =  " & HRKodbcReader("tb1_HCD")
                    sql2 += ",DIV =  " & HRKodbcReader("tb1_DIV")
                    sql2 += ",CHKKEY =  '" & Convert.ToString(HRKodbcReader("tb1_CHKKEY")).Replace("'", "''") & "'"
                    ' Maps work DIV 10–18 onto slot numbers 1–9. For example, DIV 12 gives 3,
                    ' which "d2" formats as "03" and targets J200103, J200203, J200303, J200403,
                    ' J204003, J204103, J204403 and J204503. The DIV range in the where clause
                    ' keeps the suffix within the 01–09 columns that 更22 clears.
                    Dim w10001 As Integer = HRKodbcReader("tb2_DIV") - 9
                    ' Text values are quoted with apostrophes doubled, and a DBNull source becomes
                    ' an empty string through Convert.ToString.
                    sql2 += "," & "J2001" & w10001.ToString("d2") & "='" & Convert.ToString(HRKodbcReader("tb2_J0001")).Replace("'", "''") & "'"
                    sql2 += "," & "J2002" & w10001.ToString("d2") & "='" & Convert.ToString(HRKodbcReader("tb2_J0002")).Replace("'", "''") & "'"
                    sql2 += "," & "J2003" & w10001.ToString("d2") & "='" & Convert.ToString(HRKodbcReader("tb2_J0003")).Replace("'", "''") & "'"
                    sql2 += "," & "J2004" & w10001.ToString("d2") & "='" & Convert.ToString(HRKodbcReader("tb2_J0004")).Replace("'", "''") & "'"
                    sql2 += "," & "J2040" & w10001.ToString("d2") & "='" & Convert.ToString(HRKodbcReader("tb2_J0040")).Replace("'", "''") & "'"
                    ' Numeric values are appended unquoted, using the Decimal's text form.
                    sql2 += "," & "J2041" & w10001.ToString("d2") & "=" & wJ0041
                    sql2 += "," & "J2044" & w10001.ToString("d2") & "=" & wJ0044
                    ' J2045xx is the raw J0041 times the rounded J0044, passed to cm.Round with
                    ' arguments 0 and 1. For example, J0041 = 3 and a rounded J0044 of 1.5 give
                    ' 4.5 before that final rounding.
                    sql2 += "," & "J2045" & w10001.ToString("d2") & "=" & cm.Round(wJ0041 * wJ0044, 0, 1)
                    ' Keyed on tb1's PKSEQ, so every work row joined to the same tb1 row updates
                    ' that one record.
                    sql2 += " where PKSEQ = " & HRKodbcReader("tb1_PKSEQ") & ";"

                    ' Runs once per joined row, so one JISY07021 record can receive several
                    ' UPDATEs, each touching a different slot suffix.
                    db.ExecuteSql(sql2)
                Loop

            End If
            '終了
            returnCode = True
            Exit Try

        Catch ex As Exception
            ' Adds the method name to the message as in 更22, keeping the original exception as
            ' InnerException.
            Throw New Exception("J06021Z更23 " & ex.Message, ex)
        Finally
            ' Disposes the reader whether the loop completes or an exception is rethrown.
            If HRKodbcReader IsNot Nothing Then
                HRKodbcReader.Dispose()
            End If
        End Try

        Return returnCode

    End Function
#End Region
End Class
