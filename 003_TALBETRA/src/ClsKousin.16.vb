' Resets a fixed block of J-columns in table JISY07011 to blank text or zero for every row picked
' by a filter. The filter is built from shared values and the method's flag argument. The one
' method first runs a SELECT through db.ExecuteSql2, then reads the rows one at a time and runs
' one UPDATE per row through db.ExecuteSql, keyed on that row's PKSEQ. The shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the db object must be set before the call. Option Strict Off
' lets the Object values taken from the reader be joined straight into SQL text with &.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Clears the J-columns of each matching JISY07011 row. gikbn1 chooses the filter: 0 limits the
    ''' rows to the single HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD flagged SEL = 1 in
    ''' 保険者マスタ. The result is True once every UPDATE has run. Any failure is rethrown, so the caller
    ''' sees either True or an exception, never False.
    ''' </summary>
    Public Function J060112Z更CL1(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try and set to Nothing, so the Finally block can tell whether the
        ' query ever returned a reader before it disposes of it.
        Dim RS11 As OdbcDataReader = Nothing
        Dim wRec As String
        ' Starting value of the return slot. Because the Catch rethrows, this False is never
        ' handed back; only the True set after the loop reaches the caller.
        J060112Z更CL1 = False


        ' The SELECT lists PKSEQ, the key columns and every J-column under a tb1_ alias. The loop
        ' below reads only tb1_PKSEQ, tb1_NENDO, tb1_TCD, tb1_HCD, tb1_DIV and tb1_CHKKEY, so the
        ' other aliases are fetched but never read.
        wRec = "select "
        wRec = wRec & " tb1.PKSEQ as tb1_PKSEQ"
        wRec = wRec & ",tb1.NENDO as tb1_NENDO"
        wRec = wRec & ",tb1.TUKI as tb1_TUKI"
        wRec = wRec & ",tb1.TCD as tb1_TCD"
        wRec = wRec & ",tb1.HCD as tb1_HCD"
        wRec = wRec & ",tb1.DIV as tb1_DIV"
        wRec = wRec & ",tb1.CHKKEY as tb1_CHKKEY"
        wRec = wRec & ",tb1.J100101 as tb1_J100101"
        wRec = wRec & ",tb1.J100102 as tb1_J100102"
        wRec = wRec & ",tb1.J100103 as tb1_J100103"
        wRec = wRec & ",tb1.J100104 as tb1_J100104"
        wRec = wRec & ",tb1.J100105 as tb1_J100105"
        wRec = wRec & ",tb1.J100106 as tb1_J100106"
        wRec = wRec & ",tb1.J100107 as tb1_J100107"
        wRec = wRec & ",tb1.J100108 as tb1_J100108"
        wRec = wRec & ",tb1.J100109 as tb1_J100109"
        wRec = wRec & ",tb1.J100201 as tb1_J100201"
        wRec = wRec & ",tb1.J100202 as tb1_J100202"
        wRec = wRec & ",tb1.J100203 as tb1_J100203"
        wRec = wRec & ",tb1.J100204 as tb1_J100204"
        wRec = wRec & ",tb1.J100205 as tb1_J100205"
        wRec = wRec & ",tb1.J100206 as tb1_J100206"
        wRec = wRec & ",tb1.J100207 as tb1_J100207"
        wRec = wRec & ",tb1.J100208 as tb1_J100208"
        wRec = wRec & ",tb1.J100209 as tb1_J100209"
        wRec = wRec & ",tb1.J100301 as tb1_J100301"
        wRec = wRec & ",tb1.J100302 as tb1_J100302"
        wRec = wRec & ",tb1.J100303 as tb1_J100303"
        wRec = wRec & ",tb1.J100304 as tb1_J100304"
        wRec = wRec & ",tb1.J100305 as tb1_J100305"
        wRec = wRec & ",tb1.J100306 as tb1_J100306"
        wRec = wRec & ",tb1.J100307 as tb1_J100307"
        wRec = wRec & ",tb1.J100308 as tb1_J100308"
        wRec = wRec & ",tb1.J100309 as tb1_J100309"
        wRec = wRec & ",tb1.J100401 as tb1_J100401"
        wRec = wRec & ",tb1.J100402 as tb1_J100402"
        wRec = wRec & ",tb1.J100403 as tb1_J100403"
        wRec = wRec & ",tb1.J100404 as tb1_J100404"
        wRec = wRec & ",tb1.J100405 as tb1_J100405"
        wRec = wRec & ",tb1.J100406 as tb1_J100406"
        wRec = wRec & ",tb1.J100407 as tb1_J100407"
        wRec = wRec & ",tb1.J100408 as tb1_J100408"
        wRec = wRec & ",tb1.J100409 as tb1_J100409"
        ' The J1040xx group is selected here and blanked to '' in the UPDATE, like the J1001xx to
        ' J1004xx groups above it.
        wRec = wRec & ",tb1.J104001 as tb1_J104001"
        wRec = wRec & ",tb1.J104002 as tb1_J104002"
        wRec = wRec & ",tb1.J104003 as tb1_J104003"
        wRec = wRec & ",tb1.J104004 as tb1_J104004"
        wRec = wRec & ",tb1.J104005 as tb1_J104005"
        wRec = wRec & ",tb1.J104006 as tb1_J104006"
        wRec = wRec & ",tb1.J104007 as tb1_J104007"
        wRec = wRec & ",tb1.J104008 as tb1_J104008"
        wRec = wRec & ",tb1.J104009 as tb1_J104009"
        wRec = wRec & ",tb1.J104101 as tb1_J104101"
        wRec = wRec & ",tb1.J104102 as tb1_J104102"
        wRec = wRec & ",tb1.J104103 as tb1_J104103"
        wRec = wRec & ",tb1.J104104 as tb1_J104104"
        wRec = wRec & ",tb1.J104105 as tb1_J104105"
        wRec = wRec & ",tb1.J104106 as tb1_J104106"
        wRec = wRec & ",tb1.J104107 as tb1_J104107"
        wRec = wRec & ",tb1.J104108 as tb1_J104108"
        wRec = wRec & ",tb1.J104109 as tb1_J104109"
        wRec = wRec & ",tb1.J104401 as tb1_J104401"
        wRec = wRec & ",tb1.J104402 as tb1_J104402"
        wRec = wRec & ",tb1.J104403 as tb1_J104403"
        wRec = wRec & ",tb1.J104404 as tb1_J104404"
        wRec = wRec & ",tb1.J104405 as tb1_J104405"
        wRec = wRec & ",tb1.J104406 as tb1_J104406"
        wRec = wRec & ",tb1.J104407 as tb1_J104407"
        wRec = wRec & ",tb1.J104408 as tb1_J104408"
        wRec = wRec & ",tb1.J104409 as tb1_J104409"
        wRec = wRec & ",tb1.J104501 as tb1_J104501"
        wRec = wRec & ",tb1.J104502 as tb1_J104502"
        wRec = wRec & ",tb1.J104503 as tb1_J104503"
        wRec = wRec & ",tb1.J104504 as tb1_J104504"
        wRec = wRec & ",tb1.J104505 as tb1_J104505"
        wRec = wRec & ",tb1.J104506 as tb1_J104506"
        wRec = wRec & ",tb1.J104507 as tb1_J104507"
        wRec = wRec & ",tb1.J104508 as tb1_J104508"
        wRec = wRec & ",tb1.J104509 as tb1_J104509"
        ' The J1341xx and J1345xx groups are reset to 0 in the UPDATE. The 1-series has no J164xx
        ' group to match J264xx in the 2-series.
        wRec = wRec & ",tb1.J134101 as tb1_J134101"
        wRec = wRec & ",tb1.J134102 as tb1_J134102"
        wRec = wRec & ",tb1.J134103 as tb1_J134103"
        wRec = wRec & ",tb1.J134104 as tb1_J134104"
        wRec = wRec & ",tb1.J134105 as tb1_J134105"
        wRec = wRec & ",tb1.J134106 as tb1_J134106"
        wRec = wRec & ",tb1.J134107 as tb1_J134107"
        wRec = wRec & ",tb1.J134108 as tb1_J134108"
        wRec = wRec & ",tb1.J134109 as tb1_J134109"
        wRec = wRec & ",tb1.J134501 as tb1_J134501"
        wRec = wRec & ",tb1.J134502 as tb1_J134502"
        wRec = wRec & ",tb1.J134503 as tb1_J134503"
        wRec = wRec & ",tb1.J134504 as tb1_J134504"
        wRec = wRec & ",tb1.J134505 as tb1_J134505"
        wRec = wRec & ",tb1.J134506 as tb1_J134506"
        wRec = wRec & ",tb1.J134507 as tb1_J134507"
        wRec = wRec & ",tb1.J134508 as tb1_J134508"
        wRec = wRec & ",tb1.J134509 as tb1_J134509"
        ' From here the 2-series columns repeat the 1-series layout (J2001xx to J2004xx, J2040xx,
        ' J2041xx, J2044xx, J2045xx, J2341xx, J2345xx), with J264xx groups added at the end.
        wRec = wRec & ",tb1.J200101 as tb1_J200101"
        wRec = wRec & ",tb1.J200102 as tb1_J200102"
        wRec = wRec & ",tb1.J200103 as tb1_J200103"
        wRec = wRec & ",tb1.J200104 as tb1_J200104"
        wRec = wRec & ",tb1.J200105 as tb1_J200105"
        wRec = wRec & ",tb1.J200106 as tb1_J200106"
        wRec = wRec & ",tb1.J200107 as tb1_J200107"
        wRec = wRec & ",tb1.J200108 as tb1_J200108"
        wRec = wRec & ",tb1.J200109 as tb1_J200109"
        wRec = wRec & ",tb1.J200201 as tb1_J200201"
        wRec = wRec & ",tb1.J200202 as tb1_J200202"
        wRec = wRec & ",tb1.J200203 as tb1_J200203"
        wRec = wRec & ",tb1.J200204 as tb1_J200204"
        wRec = wRec & ",tb1.J200205 as tb1_J200205"
        wRec = wRec & ",tb1.J200206 as tb1_J200206"
        wRec = wRec & ",tb1.J200207 as tb1_J200207"
        wRec = wRec & ",tb1.J200208 as tb1_J200208"
        wRec = wRec & ",tb1.J200209 as tb1_J200209"
        wRec = wRec & ",tb1.J200301 as tb1_J200301"
        wRec = wRec & ",tb1.J200302 as tb1_J200302"
        wRec = wRec & ",tb1.J200303 as tb1_J200303"
        wRec = wRec & ",tb1.J200304 as tb1_J200304"
        wRec = wRec & ",tb1.J200305 as tb1_J200305"
        wRec = wRec & ",tb1.J200306 as tb1_J200306"
        wRec = wRec & ",tb1.J200307 as tb1_J200307"
        wRec = wRec & ",tb1.J200308 as tb1_J200308"
        wRec = wRec & ",tb1.J200309 as tb1_J200309"
        wRec = wRec & ",tb1.J200401 as tb1_J200401"
        wRec = wRec & ",tb1.J200402 as tb1_J200402"
        wRec = wRec & ",tb1.J200403 as tb1_J200403"
        wRec = wRec & ",tb1.J200404 as tb1_J200404"
        wRec = wRec & ",tb1.J200405 as tb1_J200405"
        wRec = wRec & ",tb1.J200406 as tb1_J200406"
        wRec = wRec & ",tb1.J200407 as tb1_J200407"
        wRec = wRec & ",tb1.J200408 as tb1_J200408"
        wRec = wRec & ",tb1.J200409 as tb1_J200409"
        wRec = wRec & ",tb1.J204001 as tb1_J204001"
        wRec = wRec & ",tb1.J204002 as tb1_J204002"
        wRec = wRec & ",tb1.J204003 as tb1_J204003"
        wRec = wRec & ",tb1.J204004 as tb1_J204004"
        wRec = wRec & ",tb1.J204005 as tb1_J204005"
        wRec = wRec & ",tb1.J204006 as tb1_J204006"
        wRec = wRec & ",tb1.J204007 as tb1_J204007"
        wRec = wRec & ",tb1.J204008 as tb1_J204008"
        wRec = wRec & ",tb1.J204009 as tb1_J204009"
        wRec = wRec & ",tb1.J204101 as tb1_J204101"
        wRec = wRec & ",tb1.J204102 as tb1_J204102"
        wRec = wRec & ",tb1.J204103 as tb1_J204103"
        wRec = wRec & ",tb1.J204104 as tb1_J204104"
        wRec = wRec & ",tb1.J204105 as tb1_J204105"
        wRec = wRec & ",tb1.J204106 as tb1_J204106"
        wRec = wRec & ",tb1.J204107 as tb1_J204107"
        wRec = wRec & ",tb1.J204108 as tb1_J204108"
        wRec = wRec & ",tb1.J204109 as tb1_J204109"
        wRec = wRec & ",tb1.J204401 as tb1_J204401"
        wRec = wRec & ",tb1.J204402 as tb1_J204402"
        wRec = wRec & ",tb1.J204403 as tb1_J204403"
        wRec = wRec & ",tb1.J204404 as tb1_J204404"
        wRec = wRec & ",tb1.J204405 as tb1_J204405"
        wRec = wRec & ",tb1.J204406 as tb1_J204406"
        wRec = wRec & ",tb1.J204407 as tb1_J204407"
        wRec = wRec & ",tb1.J204408 as tb1_J204408"
        wRec = wRec & ",tb1.J204409 as tb1_J204409"
        wRec = wRec & ",tb1.J204501 as tb1_J204501"
        wRec = wRec & ",tb1.J204502 as tb1_J204502"
        wRec = wRec & ",tb1.J204503 as tb1_J204503"
        wRec = wRec & ",tb1.J204504 as tb1_J204504"
        wRec = wRec & ",tb1.J204505 as tb1_J204505"
        wRec = wRec & ",tb1.J204506 as tb1_J204506"
        wRec = wRec & ",tb1.J204507 as tb1_J204507"
        wRec = wRec & ",tb1.J204508 as tb1_J204508"
        wRec = wRec & ",tb1.J204509 as tb1_J204509"
        wRec = wRec & ",tb1.J234101 as tb1_J234101"
        wRec = wRec & ",tb1.J234102 as tb1_J234102"
        wRec = wRec & ",tb1.J234103 as tb1_J234103"
        wRec = wRec & ",tb1.J234104 as tb1_J234104"
        wRec = wRec & ",tb1.J234105 as tb1_J234105"
        wRec = wRec & ",tb1.J234106 as tb1_J234106"
        wRec = wRec & ",tb1.J234107 as tb1_J234107"
        wRec = wRec & ",tb1.J234108 as tb1_J234108"
        wRec = wRec & ",tb1.J234109 as tb1_J234109"
        wRec = wRec & ",tb1.J234501 as tb1_J234501"
        wRec = wRec & ",tb1.J234502 as tb1_J234502"
        wRec = wRec & ",tb1.J234503 as tb1_J234503"
        wRec = wRec & ",tb1.J234504 as tb1_J234504"
        wRec = wRec & ",tb1.J234505 as tb1_J234505"
        wRec = wRec & ",tb1.J234506 as tb1_J234506"
        wRec = wRec & ",tb1.J234507 as tb1_J234507"
        wRec = wRec & ",tb1.J234508 as tb1_J234508"
        wRec = wRec & ",tb1.J234509 as tb1_J234509"
        wRec = wRec & ",tb1.J264101 as tb1_J264101"
        wRec = wRec & ",tb1.J264102 as tb1_J264102"
        wRec = wRec & ",tb1.J264103 as tb1_J264103"
        wRec = wRec & ",tb1.J264104 as tb1_J264104"
        wRec = wRec & ",tb1.J264105 as tb1_J264105"
        wRec = wRec & ",tb1.J264106 as tb1_J264106"
        wRec = wRec & ",tb1.J264107 as tb1_J264107"
        wRec = wRec & ",tb1.J264108 as tb1_J264108"
        wRec = wRec & ",tb1.J264109 as tb1_J264109"
        wRec = wRec & ",tb1.J264501 as tb1_J264501"
        wRec = wRec & ",tb1.J264502 as tb1_J264502"
        wRec = wRec & ",tb1.J264503 as tb1_J264503"
        wRec = wRec & ",tb1.J264504 as tb1_J264504"
        wRec = wRec & ",tb1.J264505 as tb1_J264505"
        wRec = wRec & ",tb1.J264506 as tb1_J264506"
        wRec = wRec & ",tb1.J264507 as tb1_J264507"
        wRec = wRec & ",tb1.J264508 as tb1_J264508"
        wRec = wRec & ",tb1.J264509 as tb1_J264509"
        ' The table is aliased tb1 so that the subquery in the WHERE clause can refer back to the
        ' outer row's TCD and HCD.
        wRec = wRec & " from JISY07011 as tb1"
        ' NENDO is compared as quoted text, while TCD and HCD are compared as bare numbers. gikbn1
        ' is pasted in as a literal, so each OR branch is switched on or off by a constant test.
        ' For gikbn1 = 0, "0 = 0" enables the first branch and "0 = 1" disables the second. For
        ' gikbn1 = 2 both tests are false, no row matches, and the method returns True without
        ' updating anything. If 保険者マスタ has no row for a TCD/HCD pair, the subquery yields NULL and
        ' that row is excluded. Both branches stay bounded by HCD 300 to 887 inclusive, so a
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 900 matches nothing. DIV = 07 is a numeric literal and compares as 7.
        wRec = wRec & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 300 and 887   and  tb1.DIV = 07 "
        Try
            ' The SELECT runs through ExecuteSql2, which returns a live OdbcDataReader. The
            ' UPDATEs below go through a separate call, ExecuteSql, which takes the statement
            ' text.
            RS11 = db.ExecuteSql2(wRec)
            ' An empty result skips the loop entirely. J060112Z更CL1 is still set to True below, so
            ' "no rows matched" and "rows cleared" look the same to the caller.
            If RS11.HasRows Then
                Dim wUpdrec As String
                ' Each UPDATE is built and run inside the read loop while RS11 is still open, so
                ' rows are cleared one by one as they are read, not batched afterwards.
                While RS11.Read
                    ' wUpdrec is rebuilt from scratch for every row. Nothing from the previous
                    ' row's statement carries over.
                    wUpdrec = "UPDATE JISY07011 SET "
                    ' NENDO, TCD, HCD and DIV are written back with the values just read from the
                    ' same row, so these columns keep their values. Only the J-columns actually
                    ' change.
                    wUpdrec = wUpdrec + (" NENDO =  '" & RS11("tb1_NENDO") & "'")
                    wUpdrec = wUpdrec + (",TCD =  " & RS11("tb1_TCD"))
                    wUpdrec = wUpdrec + (",HCD =  " & RS11("tb1_HCD"))
                    wUpdrec = wUpdrec + (",DIV =  " & RS11("tb1_DIV"))
                    ' CHKKEY is quoted as text and rewritten with its current value, the same as
                    ' the key columns above.
                    wUpdrec = wUpdrec + (",CHKKEY =  '" & RS11("tb1_CHKKEY") & "'")
                    ' These text-type J-columns (J1001xx to J1004xx and J1040xx) are set to the
                    ' empty string, not NULL.
                    wUpdrec = wUpdrec + ",J100101 =  ''"
                    wUpdrec = wUpdrec + ",J100102 =  ''"
                    wUpdrec = wUpdrec + ",J100103 =  ''"
                    wUpdrec = wUpdrec + ",J100104 =  ''"
                    wUpdrec = wUpdrec + ",J100105 =  ''"
                    wUpdrec = wUpdrec + ",J100106 =  ''"
                    wUpdrec = wUpdrec + ",J100107 =  ''"
                    wUpdrec = wUpdrec + ",J100108 =  ''"
                    wUpdrec = wUpdrec + ",J100109 =  ''"
                    wUpdrec = wUpdrec + ",J100201 =  ''"
                    wUpdrec = wUpdrec + ",J100202 =  ''"
                    wUpdrec = wUpdrec + ",J100203 =  ''"
                    wUpdrec = wUpdrec + ",J100204 =  ''"
                    wUpdrec = wUpdrec + ",J100205 =  ''"
                    wUpdrec = wUpdrec + ",J100206 =  ''"
                    wUpdrec = wUpdrec + ",J100207 =  ''"
                    wUpdrec = wUpdrec + ",J100208 =  ''"
                    wUpdrec = wUpdrec + ",J100209 =  ''"
                    wUpdrec = wUpdrec + ",J100301 =  ''"
                    wUpdrec = wUpdrec + ",J100302 =  ''"
                    wUpdrec = wUpdrec + ",J100303 =  ''"
                    wUpdrec = wUpdrec + ",J100304 =  ''"
                    wUpdrec = wUpdrec + ",J100305 =  ''"
                    wUpdrec = wUpdrec + ",J100306 =  ''"
                    wUpdrec = wUpdrec + ",J100307 =  ''"
                    wUpdrec = wUpdrec + ",J100308 =  ''"
                    wUpdrec = wUpdrec + ",J100309 =  ''"
                    wUpdrec = wUpdrec + ",J100401 =  ''"
                    wUpdrec = wUpdrec + ",J100402 =  ''"
                    wUpdrec = wUpdrec + ",J100403 =  ''"
                    wUpdrec = wUpdrec + ",J100404 =  ''"
                    wUpdrec = wUpdrec + ",J100405 =  ''"
                    wUpdrec = wUpdrec + ",J100406 =  ''"
                    wUpdrec = wUpdrec + ",J100407 =  ''"
                    wUpdrec = wUpdrec + ",J100408 =  ''"
                    wUpdrec = wUpdrec + ",J100409 =  ''"
                    ' J1040xx is the last group in the 1-series that is blanked with ''. Every
                    ' 1-series group after it is reset to the number 0.
                    wUpdrec = wUpdrec + ",J104001 =  ''"
                    wUpdrec = wUpdrec + ",J104002 =  ''"
                    wUpdrec = wUpdrec + ",J104003 =  ''"
                    wUpdrec = wUpdrec + ",J104004 =  ''"
                    wUpdrec = wUpdrec + ",J104005 =  ''"
                    wUpdrec = wUpdrec + ",J104006 =  ''"
                    wUpdrec = wUpdrec + ",J104007 =  ''"
                    wUpdrec = wUpdrec + ",J104008 =  ''"
                    wUpdrec = wUpdrec + ",J104009 =  ''"
                    ' + binds tighter than &, so each of these lines first joins wUpdrec and the
                    ' column text, then appends 0 as the text "0". For example, the line produces
                    ' ",J104101 =  0". Numeric J-columns end up as 0, not blank.
                    wUpdrec = wUpdrec + ",J104101 =  " & 0
                    wUpdrec = wUpdrec + ",J104102 =  " & 0
                    wUpdrec = wUpdrec + ",J104103 =  " & 0
                    wUpdrec = wUpdrec + ",J104104 =  " & 0
                    wUpdrec = wUpdrec + ",J104105 =  " & 0
                    wUpdrec = wUpdrec + ",J104106 =  " & 0
                    wUpdrec = wUpdrec + ",J104107 =  " & 0
                    wUpdrec = wUpdrec + ",J104108 =  " & 0
                    wUpdrec = wUpdrec + ",J104109 =  " & 0
                    wUpdrec = wUpdrec + ",J104401 =  " & 0
                    wUpdrec = wUpdrec + ",J104402 =  " & 0
                    wUpdrec = wUpdrec + ",J104403 =  " & 0
                    wUpdrec = wUpdrec + ",J104404 =  " & 0
                    wUpdrec = wUpdrec + ",J104405 =  " & 0
                    wUpdrec = wUpdrec + ",J104406 =  " & 0
                    wUpdrec = wUpdrec + ",J104407 =  " & 0
                    wUpdrec = wUpdrec + ",J104408 =  " & 0
                    wUpdrec = wUpdrec + ",J104409 =  " & 0
                    wUpdrec = wUpdrec + ",J104501 =  " & 0
                    wUpdrec = wUpdrec + ",J104502 =  " & 0
                    wUpdrec = wUpdrec + ",J104503 =  " & 0
                    wUpdrec = wUpdrec + ",J104504 =  " & 0
                    wUpdrec = wUpdrec + ",J104505 =  " & 0
                    wUpdrec = wUpdrec + ",J104506 =  " & 0
                    wUpdrec = wUpdrec + ",J104507 =  " & 0
                    wUpdrec = wUpdrec + ",J104508 =  " & 0
                    wUpdrec = wUpdrec + ",J104509 =  " & 0
                    ' The J1341xx and J1345xx groups are zeroed the same way as J1041xx, J1044xx
                    ' and J1045xx.
                    wUpdrec = wUpdrec + ",J134101 =  " & 0
                    wUpdrec = wUpdrec + ",J134102 =  " & 0
                    wUpdrec = wUpdrec + ",J134103 =  " & 0
                    wUpdrec = wUpdrec + ",J134104 =  " & 0
                    wUpdrec = wUpdrec + ",J134105 =  " & 0
                    wUpdrec = wUpdrec + ",J134106 =  " & 0
                    wUpdrec = wUpdrec + ",J134107 =  " & 0
                    wUpdrec = wUpdrec + ",J134108 =  " & 0
                    wUpdrec = wUpdrec + ",J134109 =  " & 0
                    wUpdrec = wUpdrec + ",J134501 =  " & 0
                    wUpdrec = wUpdrec + ",J134502 =  " & 0
                    wUpdrec = wUpdrec + ",J134503 =  " & 0
                    wUpdrec = wUpdrec + ",J134504 =  " & 0
                    wUpdrec = wUpdrec + ",J134505 =  " & 0
                    wUpdrec = wUpdrec + ",J134506 =  " & 0
                    wUpdrec = wUpdrec + ",J134507 =  " & 0
                    wUpdrec = wUpdrec + ",J134508 =  " & 0
                    wUpdrec = wUpdrec + ",J134509 =  " & 0
                    ' The 2-series text columns (J2001xx to J2004xx) are blanked with '',
                    ' mirroring the 1-series pattern.
                    wUpdrec = wUpdrec + ",J200101 =  ''"
                    wUpdrec = wUpdrec + ",J200102 =  ''"
                    wUpdrec = wUpdrec + ",J200103 =  ''"
                    wUpdrec = wUpdrec + ",J200104 =  ''"
                    wUpdrec = wUpdrec + ",J200105 =  ''"
                    wUpdrec = wUpdrec + ",J200106 =  ''"
                    wUpdrec = wUpdrec + ",J200107 =  ''"
                    wUpdrec = wUpdrec + ",J200108 =  ''"
                    wUpdrec = wUpdrec + ",J200109 =  ''"
                    wUpdrec = wUpdrec + ",J200201 =  ''"
                    wUpdrec = wUpdrec + ",J200202 =  ''"
                    wUpdrec = wUpdrec + ",J200203 =  ''"
                    wUpdrec = wUpdrec + ",J200204 =  ''"
                    wUpdrec = wUpdrec + ",J200205 =  ''"
                    wUpdrec = wUpdrec + ",J200206 =  ''"
                    wUpdrec = wUpdrec + ",J200207 =  ''"
                    wUpdrec = wUpdrec + ",J200208 =  ''"
                    wUpdrec = wUpdrec + ",J200209 =  ''"
                    wUpdrec = wUpdrec + ",J200301 =  ''"
                    wUpdrec = wUpdrec + ",J200302 =  ''"
                    wUpdrec = wUpdrec + ",J200303 =  ''"
                    wUpdrec = wUpdrec + ",J200304 =  ''"
                    wUpdrec = wUpdrec + ",J200305 =  ''"
                    wUpdrec = wUpdrec + ",J200306 =  ''"
                    wUpdrec = wUpdrec + ",J200307 =  ''"
                    wUpdrec = wUpdrec + ",J200308 =  ''"
                    wUpdrec = wUpdrec + ",J200309 =  ''"
                    wUpdrec = wUpdrec + ",J200401 =  ''"
                    wUpdrec = wUpdrec + ",J200402 =  ''"
                    wUpdrec = wUpdrec + ",J200403 =  ''"
                    wUpdrec = wUpdrec + ",J200404 =  ''"
                    wUpdrec = wUpdrec + ",J200405 =  ''"
                    wUpdrec = wUpdrec + ",J200406 =  ''"
                    wUpdrec = wUpdrec + ",J200407 =  ''"
                    wUpdrec = wUpdrec + ",J200408 =  ''"
                    wUpdrec = wUpdrec + ",J200409 =  ''"
                    ' J2040xx is the last 2-series group cleared to ''. The groups that follow are
                    ' zeroed.
                    wUpdrec = wUpdrec + ",J204001 =  ''"
                    wUpdrec = wUpdrec + ",J204002 =  ''"
                    wUpdrec = wUpdrec + ",J204003 =  ''"
                    wUpdrec = wUpdrec + ",J204004 =  ''"
                    wUpdrec = wUpdrec + ",J204005 =  ''"
                    wUpdrec = wUpdrec + ",J204006 =  ''"
                    wUpdrec = wUpdrec + ",J204007 =  ''"
                    wUpdrec = wUpdrec + ",J204008 =  ''"
                    wUpdrec = wUpdrec + ",J204009 =  ''"
                    ' The J2041xx, J2044xx and J2045xx groups are reset to 0, like their 1-series
                    ' counterparts.
                    wUpdrec = wUpdrec + ",J204101 =  " & 0
                    wUpdrec = wUpdrec + ",J204102 =  " & 0
                    wUpdrec = wUpdrec + ",J204103 =  " & 0
                    wUpdrec = wUpdrec + ",J204104 =  " & 0
                    wUpdrec = wUpdrec + ",J204105 =  " & 0
                    wUpdrec = wUpdrec + ",J204106 =  " & 0
                    wUpdrec = wUpdrec + ",J204107 =  " & 0
                    wUpdrec = wUpdrec + ",J204108 =  " & 0
                    wUpdrec = wUpdrec + ",J204109 =  " & 0
                    wUpdrec = wUpdrec + ",J204401 =  " & 0
                    wUpdrec = wUpdrec + ",J204402 =  " & 0
                    wUpdrec = wUpdrec + ",J204403 =  " & 0
                    wUpdrec = wUpdrec + ",J204404 =  " & 0
                    wUpdrec = wUpdrec + ",J204405 =  " & 0
                    wUpdrec = wUpdrec + ",J204406 =  " & 0
                    wUpdrec = wUpdrec + ",J204407 =  " & 0
                    wUpdrec = wUpdrec + ",J204408 =  " & 0
                    wUpdrec = wUpdrec + ",J204409 =  " & 0
                    wUpdrec = wUpdrec + ",J204501 =  " & 0
                    wUpdrec = wUpdrec + ",J204502 =  " & 0
                    wUpdrec = wUpdrec + ",J204503 =  " & 0
                    wUpdrec = wUpdrec + ",J204504 =  " & 0
                    wUpdrec = wUpdrec + ",J204505 =  " & 0
                    wUpdrec = wUpdrec + ",J204506 =  " & 0
                    wUpdrec = wUpdrec + ",J204507 =  " & 0
                    wUpdrec = wUpdrec + ",J204508 =  " & 0
                    wUpdrec = wUpdrec + ",J204509 =  " & 0
                    ' The J2341xx and J2345xx groups are zeroed, matching J1341xx and J1345xx.
                    wUpdrec = wUpdrec + ",J234101 =  " & 0
                    wUpdrec = wUpdrec + ",J234102 =  " & 0
                    wUpdrec = wUpdrec + ",J234103 =  " & 0
                    wUpdrec = wUpdrec + ",J234104 =  " & 0
                    wUpdrec = wUpdrec + ",J234105 =  " & 0
                    wUpdrec = wUpdrec + ",J234106 =  " & 0
                    wUpdrec = wUpdrec + ",J234107 =  " & 0
                    wUpdrec = wUpdrec + ",J234108 =  " & 0
                    wUpdrec = wUpdrec + ",J234109 =  " & 0
                    wUpdrec = wUpdrec + ",J234501 =  " & 0
                    wUpdrec = wUpdrec + ",J234502 =  " & 0
                    wUpdrec = wUpdrec + ",J234503 =  " & 0
                    wUpdrec = wUpdrec + ",J234504 =  " & 0
                    wUpdrec = wUpdrec + ",J234505 =  " & 0
                    wUpdrec = wUpdrec + ",J234506 =  " & 0
                    wUpdrec = wUpdrec + ",J234507 =  " & 0
                    wUpdrec = wUpdrec + ",J234508 =  " & 0
                    wUpdrec = wUpdrec + ",J234509 =  " & 0
                    ' The J2641xx and J2645xx groups are also zeroed. They appear only in the
                    ' 2-series.
                    wUpdrec = wUpdrec + ",J264101 =  " & 0
                    wUpdrec = wUpdrec + ",J264102 =  " & 0
                    wUpdrec = wUpdrec + ",J264103 =  " & 0
                    wUpdrec = wUpdrec + ",J264104 =  " & 0
                    wUpdrec = wUpdrec + ",J264105 =  " & 0
                    wUpdrec = wUpdrec + ",J264106 =  " & 0
                    wUpdrec = wUpdrec + ",J264107 =  " & 0
                    wUpdrec = wUpdrec + ",J264108 =  " & 0
                    wUpdrec = wUpdrec + ",J264109 =  " & 0
                    wUpdrec = wUpdrec + ",J264501 =  " & 0
                    wUpdrec = wUpdrec + ",J264502 =  " & 0
                    wUpdrec = wUpdrec + ",J264503 =  " & 0
                    wUpdrec = wUpdrec + ",J264504 =  " & 0
                    wUpdrec = wUpdrec + ",J264505 =  " & 0
                    wUpdrec = wUpdrec + ",J264506 =  " & 0
                    wUpdrec = wUpdrec + ",J264507 =  " & 0
                    wUpdrec = wUpdrec + ",J264508 =  " & 0
                    wUpdrec = wUpdrec + ",J264509 =  " & 0
                    ' The WHERE clause keys on PKSEQ alone, so each statement touches only the row
                    ' just read. The trailing semicolon ends the statement text.
                    wUpdrec = wUpdrec + (" where PKSEQ = " & RS11("tb1_PKSEQ") & ";")
                    ' The UPDATEs are issued one at a time with no surrounding transaction visible
                    ' here. If one fails midway, the rows already updated stay changed when the
                    ' exception propagates.
                    db.ExecuteSql(wUpdrec)
                End While
            End If
            ' This is reached only after the reader is exhausted without an exception, so True
            ' means every selected row was sent its UPDATE.
            J060112Z更CL1 = True
        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as InnerException, so the failing SQL call can still be traced.
            Throw New Exception("J060112Z更CL1 " + ex.Message, ex)
        Finally
            ' This runs on success and on failure alike. RS11 is still Nothing only when
            ' ExecuteSql2 throws before assigning it, and then there is nothing to dispose.
            If RS11 IsNot Nothing Then
                RS11.Dispose()
            End If
        End Try
        ' Hands back the value set in the Try. On normal completion this is always True.
        Return J060112Z更CL1

    End Function


End Class
