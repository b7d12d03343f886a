' Ranks the rows of the work table JISY07WK and copies the top seven of each TCD/HCD group into
' numbered column slots of the matching JISY07011 row. J06012更ST stores a rank in each
' JISY07WK.DIV. J06012更22 blanks the seven slots of each selected JISY07011 row. J06012更23 joins
' the two tables and fills the slot whose two-digit suffix equals that rank. J06012更23 reads the
' ranks J06012更ST stores and writes only the slots for ranks it finds, so values from an earlier
' run stay unless J06012更22 has cleared them first; each method either returns True or throws an
' exception whose message starts with its own name.
Option Strict Off
Option Explicit On

Imports TALBETRA.ClsCommon
Imports TALBETRA.ClsComFunc
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "JISY20の04更新"


    ''' <summary>
    ''' Numbers the JISY07WK rows 1, 2, 3 ... within each run of equal TCD and HCD and stores the
    ''' number in DIV, one UPDATE per row. Because rows are read in HCD, J0041 descending, J0001
    ''' order, rank 1 goes to the row with the largest J0041, and ties go to the smaller J0001.
    ''' Example: rows (TCD 13, HCD 5, J0041 900), (13, 5, 400), (13, 6, 700) get DIV 1, 2, 1. An
    ''' empty table issues no UPDATE and still returns True.
    ''' </summary>
    Public Function J06012更ST() As Boolean
        Const FUNCTION_NAME As String = "J06012更ST"

        Dim dr As OdbcDataReader = Nothing
        Dim bRtn As Boolean = False

        Dim strSQL As String
        Dim strUPD As String

        ' Keys of the previous row. Starting at 0 still gives the first row rank 1: if its keys
        ' are both 0 the Else branch raises i from 0 to 1, otherwise the If branch sets it to 1.
        Dim mcd As Integer
        Dim mhcd As Integer
        Dim i As Integer = 0
        mcd = 0
        mhcd = 0
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0040 as tb1_J0040"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0044 as tb1_J0044"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += " from JISY07WK as tb1"
        ' This ORDER BY defines the ranking; the group break below compares only with the previous
        ' row, so rows of one TCD/HCD pair must arrive next to each other for their numbers to run
        ' on rather than restart at 1.
        strSQL += " order by tb1.HCD,tb1.J0041 desc,tb1.J0001;"

        Try

            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then

                'Read文：データが無くなるまで繰返す
                While dr.Read()
                    If mcd <> dr("tb1_TCD") Or mhcd <> dr("tb1_HCD") Then
                        mcd = dr("tb1_TCD")
                        mhcd = dr("tb1_HCD")
                        i = 1
                    Else
                        i = i + 1
                    End If
                    strUPD = "UPDATE JISY07WK SET "
                    strUPD += " DIV =  " & i
                    ' Single quotes in CHKKEY are doubled so the key stays inside the SQL literal;
                    ' every row sharing this CHKKEY value receives the same DIV.
                    strUPD += " where CHKKEY ='" & Replace(dr("tb1_CHKKEY") & "", "'", "''") & "';"
                    db.ExecuteSql(strUPD)
                End While
            End If
            bRtn = True

        Catch ex As Exception
            ' Any failure is rethrown with the method name in front and the original as the inner
            ' exception, so bRtn is never returned as False.
            Throw New Exception(FUNCTION_NAME & " " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the error path.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return bRtn
    End Function

    ''' <summary>
    ''' Sets the 35 text slot columns to empty strings and the 21 numeric ones to 0 for each
    ''' JISY07011 row with NENDO gﾈﾝﾄﾞ, TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and DIV 1. gikbn1 chooses the HCD rows: 0
    ''' takes only HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 takes every HCD whose 保険者マスタ row for the same TCD and HCD has
    ''' SEL 1, and any other value matches nothing, so no row changes and True is still returned.
    ''' </summary>
    Public Function J06012更22(ByVal gikbn1 As Int32) As Boolean
        Const FUNCTION_NAME As String = "J06012更22"

        Dim dr As OdbcDataReader = Nothing
        Dim bRtn As Boolean = False

        Dim strSQL As String
        Dim strUPD As String

        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"

        strSQL += ",tb1.J200101 as tb1_J200101"
        strSQL += ",tb1.J200102 as tb1_J200102"
        strSQL += ",tb1.J200103 as tb1_J200103"
        strSQL += ",tb1.J200104 as tb1_J200104"
        strSQL += ",tb1.J200105 as tb1_J200105"
        strSQL += ",tb1.J200106 as tb1_J200106"
        strSQL += ",tb1.J200107 as tb1_J200107"

        strSQL += ",tb1.J200201 as tb1_J200201"
        strSQL += ",tb1.J200202 as tb1_J200202"
        strSQL += ",tb1.J200203 as tb1_J200203"
        strSQL += ",tb1.J200204 as tb1_J200204"
        strSQL += ",tb1.J200205 as tb1_J200205"
        strSQL += ",tb1.J200206 as tb1_J200206"
        strSQL += ",tb1.J200207 as tb1_J200207"

        strSQL += ",tb1.J200301 as tb1_J200301"
        strSQL += ",tb1.J200302 as tb1_J200302"
        strSQL += ",tb1.J200303 as tb1_J200303"
        strSQL += ",tb1.J200304 as tb1_J200304"
        strSQL += ",tb1.J200305 as tb1_J200305"
        strSQL += ",tb1.J200306 as tb1_J200306"
        strSQL += ",tb1.J200307 as tb1_J200307"

        strSQL += ",tb1.J200401 as tb1_J200401"
        strSQL += ",tb1.J200402 as tb1_J200402"
        strSQL += ",tb1.J200403 as tb1_J200403"
        strSQL += ",tb1.J200404 as tb1_J200404"
        strSQL += ",tb1.J200405 as tb1_J200405"
        strSQL += ",tb1.J200406 as tb1_J200406"
        strSQL += ",tb1.J200407 as tb1_J200407"

        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"

        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"

        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"

        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"

        strSQL += " from JISY07011 as tb1"
        ' gikbn1 is inlined as a literal in both branches, so "0 = 0" or "1 = 1" turns one side of
        ' the OR on and the other off. gﾈﾝﾄﾞ is quoted as text while TCD and HCD are written as
        ' bare numbers. The 保険者マスタ subquery is used as a single value, so it must yield at most
        ' one row per TCD/HCD pair.
        strSQL += "  where " & _
                             "tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "' " & _
                            " and " & _
                             " tb1.TCD =  " & "" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                            " and " & _
                            " ((tb1.HCD =  " & "" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" & _
                            " or " & "(" & _
                            " (select SEL from 保険者マスタ where " & _
                             " TCD = " & "tb1.TCD" & "  and " & _
                             " HCD = " & "tb1.HCD" & ") " & _
                            " = 1" & "  and   " & gikbn1.ToString & "= 1)) " & _
                            " and " & " tb1.DIV = 01 "

        Try

            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then

                'Read文：データが無くなるまで繰返す
                While dr.Read()
                    'UPDATE文
                    strUPD = "UPDATE JISY07011 SET "
                    ' Key columns are written back with the values just read, so they do not
                    ' change; only the slot columns below are reset.
                    strUPD += " NENDO =  " & "'" & Replace(dr("tb1_NENDO") & "", "'", "''") & "'"
                    strUPD += ",TCD =  " & dr("tb1_TCD")
                    strUPD += ",HCD =  " & dr("tb1_HCD")
                    strUPD += ",DIV =  " & dr("tb1_DIV")
                    strUPD += ",CHKKEY =  " & "'" & Replace(dr("tb1_CHKKEY") & "", "'", "''") & "'"

                    ' Text slots J2001xx to J2004xx and J2040xx, suffixes 01 to 07, become empty
                    ' strings.
                    strUPD += ",J200101 =  " & "''"
                    strUPD += ",J200102 =  " & "''"
                    strUPD += ",J200103 =  " & "''"
                    strUPD += ",J200104 =  " & "''"
                    strUPD += ",J200105 =  " & "''"
                    strUPD += ",J200106 =  " & "''"
                    strUPD += ",J200107 =  " & "''"

                    strUPD += ",J200201 =  " & "''"
                    strUPD += ",J200202 =  " & "''"
                    strUPD += ",J200203 =  " & "''"
                    strUPD += ",J200204 =  " & "''"
                    strUPD += ",J200205 =  " & "''"
                    strUPD += ",J200206 =  " & "''"
                    strUPD += ",J200207 =  " & "''"

                    strUPD += ",J200301 =  " & "''"
                    strUPD += ",J200302 =  " & "''"
                    strUPD += ",J200303 =  " & "''"
                    strUPD += ",J200304 =  " & "''"
                    strUPD += ",J200305 =  " & "''"
                    strUPD += ",J200306 =  " & "''"
                    strUPD += ",J200307 =  " & "''"

                    strUPD += ",J200401 =  " & "''"
                    strUPD += ",J200402 =  " & "''"
                    strUPD += ",J200403 =  " & "''"
                    strUPD += ",J200404 =  " & "''"
                    strUPD += ",J200405 =  " & "''"
                    strUPD += ",J200406 =  " & "''"
                    strUPD += ",J200407 =  " & "''"

                    strUPD += ",J204001 =  " & "''"
                    strUPD += ",J204002 =  " & "''"
                    strUPD += ",J204003 =  " & "''"
                    strUPD += ",J204004 =  " & "''"
                    strUPD += ",J204005 =  " & "''"
                    strUPD += ",J204006 =  " & "''"
                    strUPD += ",J204007 =  " & "''"

                    ' Numeric slots J2041xx, J2044xx and J2045xx become 0, so a rank not filled
                    ' later reads as zero rather than an old value.
                    strUPD += ",J204101 =  " & "" & 0 & ""
                    strUPD += ",J204102 =  " & "" & 0 & ""
                    strUPD += ",J204103 =  " & "" & 0 & ""
                    strUPD += ",J204104 =  " & "" & 0 & ""
                    strUPD += ",J204105 =  " & "" & 0 & ""
                    strUPD += ",J204106 =  " & "" & 0 & ""
                    strUPD += ",J204107 =  " & "" & 0 & ""

                    strUPD += ",J204401 =  " & "" & 0 & ""
                    strUPD += ",J204402 =  " & "" & 0 & ""
                    strUPD += ",J204403 =  " & "" & 0 & ""
                    strUPD += ",J204404 =  " & "" & 0 & ""
                    strUPD += ",J204405 =  " & "" & 0 & ""
                    strUPD += ",J204406 =  " & "" & 0 & ""
                    strUPD += ",J204407 =  " & "" & 0 & ""

                    strUPD += ",J204501 =  " & "" & 0 & ""
                    strUPD += ",J204502 =  " & "" & 0 & ""
                    strUPD += ",J204503 =  " & "" & 0 & ""
                    strUPD += ",J204504 =  " & "" & 0 & ""
                    strUPD += ",J204505 =  " & "" & 0 & ""
                    strUPD += ",J204506 =  " & "" & 0 & ""
                    strUPD += ",J204507 =  " & "" & 0 & ""

                    ' Each UPDATE is limited to the PKSEQ of the row just read.
                    strUPD += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strUPD)
                End While
            End If
            bRtn = True

        Catch ex As Exception
            Throw New Exception(FUNCTION_NAME & " " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return bRtn
    End Function

    ''' <summary>
    ''' Each JISY07011 row passing the same NENDO, TCD, gikbn1 and DIV 1 filter as J06012更22 is
    ''' joined with every JISY07WK row of its NENDO, TCD and HCD whose DIV is 7 or less. Each joined
    ''' row issues its own UPDATE on that JISY07011 row, writing only the columns whose suffix
    ''' equals the JISY07WK DIV. A row with five ranked work rows gets five UPDATEs filling slots 01
    ''' to 05 and leaving 06 and 07 as they were; work rows ranked 8 or higher are not copied.
    ''' </summary>
    Public Function J06012更23(ByVal gikbn1 As Int32) As Boolean
        Const FUNCTION_NAME As String = "J06012更23"

        Dim dr As OdbcDataReader = Nothing
        Dim bRtn As Boolean = False

        Dim strSQL As String
        Dim strUPD As String
        ' Set per joined row and written into the SQL in their string form.
        Dim g月計 As Decimal
        Dim g負担率 As Decimal

        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"

        strSQL += ",tb1.J200101 as tb1_J200101"
        strSQL += ",tb1.J200102 as tb1_J200102"
        strSQL += ",tb1.J200103 as tb1_J200103"
        strSQL += ",tb1.J200104 as tb1_J200104"
        strSQL += ",tb1.J200105 as tb1_J200105"
        strSQL += ",tb1.J200106 as tb1_J200106"
        strSQL += ",tb1.J200107 as tb1_J200107"

        strSQL += ",tb1.J200201 as tb1_J200201"
        strSQL += ",tb1.J200202 as tb1_J200202"
        strSQL += ",tb1.J200203 as tb1_J200203"
        strSQL += ",tb1.J200204 as tb1_J200204"
        strSQL += ",tb1.J200205 as tb1_J200205"
        strSQL += ",tb1.J200206 as tb1_J200206"
        strSQL += ",tb1.J200207 as tb1_J200207"

        strSQL += ",tb1.J200301 as tb1_J200301"
        strSQL += ",tb1.J200302 as tb1_J200302"
        strSQL += ",tb1.J200303 as tb1_J200303"
        strSQL += ",tb1.J200304 as tb1_J200304"
        strSQL += ",tb1.J200305 as tb1_J200305"
        strSQL += ",tb1.J200306 as tb1_J200306"
        strSQL += ",tb1.J200307 as tb1_J200307"

        strSQL += ",tb1.J200401 as tb1_J200401"
        strSQL += ",tb1.J200402 as tb1_J200402"
        strSQL += ",tb1.J200403 as tb1_J200403"
        strSQL += ",tb1.J200404 as tb1_J200404"
        strSQL += ",tb1.J200405 as tb1_J200405"
        strSQL += ",tb1.J200406 as tb1_J200406"
        strSQL += ",tb1.J200407 as tb1_J200407"

        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"

        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"

        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"

        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"


        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0001 as tb2_J0001"
        strSQL += ",tb2.J0002 as tb2_J0002"
        strSQL += ",tb2.J0003 as tb2_J0003"
        strSQL += ",tb2.J0004 as tb2_J0004"
        strSQL += ",tb2.J0040 as tb2_J0040"
        strSQL += ",tb2.J0041 as tb2_J0041"
        strSQL += ",tb2.J0044 as tb2_J0044"

        strSQL += " from JISY07011 as tb1"
        ' DIV is not part of the join, so the JISY07WK DIV set by J06012更ST only selects which
        ' slot is written.
        strSQL += " inner join JISY07WK as tb2" & _
                  " on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' tb2.DIV <= 7 caps the copy at seven slots, matching the columns listed above, which run
        ' only to suffix 07.
        strSQL += "  where " & _
                     "tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "' " & _
                    " and " & _
                     " tb1.TCD =  " & "" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                    " and " & _
                    " ((tb1.HCD =  " & "" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" & _
                    " or " & "(" & _
                    " (select SEL from 保険者マスタ where " & _
                     " TCD = " & "tb1.TCD" & "  and " & _
                     " HCD = " & "tb1.HCD" & ") " & _
                    " = 1" & "  and   " & gikbn1.ToString & "= 1)) " & _
                    "and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb2.DIV <= 7  " & _
                    " and " & " tb1.DIV = 01"


        Try

            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then

                'Read文：データが無くなるまで繰返す
                While dr.Read()

                    ' A null J0041 or J0044 cannot convert to Decimal; the resulting exception
                    ' leaves the method through the Catch below.
                    g月計 = dr("tb2_J0041")
                    ' The rate is passed through cm.Round with 4 and 0 before it is stored or
                    ' multiplied.
                    g負担率 = cm.Round(dr("tb2_J0044"), 4, 0)


                    'UPDATE文
                    strUPD = "UPDATE JISY07011 SET "

                    strUPD += " NENDO =  " & "'" & Replace(dr("tb1_NENDO") & "", "'", "''") & "'"
                    strUPD += ",TCD =  " & dr("tb1_TCD")
                    strUPD += ",HCD =  " & dr("tb1_HCD")
                    strUPD += ",DIV =  " & dr("tb1_DIV")
                    strUPD += ",CHKKEY =  " & "'" & Replace(dr("tb1_CHKKEY") & "", "'", "''") & "'"

                    Dim i As Integer
                    ' The rank becomes a two-digit suffix: DIV 3 gives "03", so the next line
                    ' writes J200103.
                    i = dr("tb2_DIV")
                    ' Text values are copied from the work row with single quotes doubled, as in
                    ' J06012更ST.
                    strUPD += ",J2001" & i.ToString("d2") & "=" & "'" & Replace(dr("tb2_J0001") & "", "'", "''") & "'"
                    strUPD += ",J2002" & i.ToString("d2") & "=" & "'" & Replace(dr("tb2_J0002") & "", "'", "''") & "'"
                    strUPD += ",J2003" & i.ToString("d2") & "=" & "'" & Replace(dr("tb2_J0003") & "", "'", "''") & "'"
                    strUPD += ",J2004" & i.ToString("d2") & "=" & "'" & Replace(dr("tb2_J0004") & "", "'", "''") & "'"

                    strUPD += ",J2040" & i.ToString("d2") & "=" & "'" & Replace(dr("tb2_J0040") & "", "'", "''") & "'"
                    strUPD += ",J2041" & i.ToString("d2") & "=" & g月計
                    strUPD += ",J2044" & i.ToString("d2") & "=" & g負担率
                    ' J2045xx is cm.Round, with 0 and 1, of g月計 times the already rounded g負担率, so
                    ' it follows from the values stored in J2041xx and J2044xx rather than from
                    ' the raw J0044.
                    strUPD += ",J2045" & i.ToString("d2") & "=" & cm.Round(g月計 * g負担率, 0, 1)

                    ' Several joined rows can share this PKSEQ; each UPDATE writes only the suffix
                    ' of its own work row's DIV, while the key columns are rewritten with their
                    ' unchanged values every time.
                    strUPD += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strUPD)
                End While
            End If
            bRtn = True

        Catch ex As Exception
            ' Same wrapping as in J06012更ST: the method either returns True or throws.
            Throw New Exception(FUNCTION_NAME & " " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return bRtn
    End Function


#End Region

End Class
