' Two batch routines select the DIV 0 rows of JISY07021 and issue one UPDATE per selected row,
' keyed on PKSEQ. The rows are filtered by the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and
' gikbn1 narrows them to either the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every HCD whose 保険者マスタ row has
' SEL = 1. J06021更22 blanks the J2001xx–J2004xx and J2040xx text columns and zeroes the J2041xx,
' J2044xx and J2045xx numeric columns for suffixes 01 to 09. J06021更23 joins JISY07WK and fills
' one suffix set of those columns per matching work row. Both read through db.ExecuteSql2, write
' through db.ExecuteSql, and either return True or throw.
Option Strict Off
Option Explicit On


Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' Resets every suffix slot of the selected rows: text slots become empty strings and numeric
    ''' slots become 0, whatever they held before.
    ''' </summary>
    Public Function J06021更22(ByVal gikbn1 As Integer) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim flg As Boolean = False

        Dim strSQL As String = "select "

        ' Each column is aliased with a tb1_ prefix, and the loop below reads fields only by these
        ' aliases, so changing an alias means changing the matching rs(...) lookup.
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
        strSQL += ",tb1.J200108 as tb1_J200108"
        strSQL += ",tb1.J200109 as tb1_J200109"
        strSQL += ",tb1.J200201 as tb1_J200201"
        strSQL += ",tb1.J200202 as tb1_J200202"
        strSQL += ",tb1.J200203 as tb1_J200203"
        strSQL += ",tb1.J200204 as tb1_J200204"
        strSQL += ",tb1.J200205 as tb1_J200205"
        strSQL += ",tb1.J200206 as tb1_J200206"
        strSQL += ",tb1.J200207 as tb1_J200207"
        strSQL += ",tb1.J200208 as tb1_J200208"
        strSQL += ",tb1.J200209 as tb1_J200209"
        strSQL += ",tb1.J200301 as tb1_J200301"
        strSQL += ",tb1.J200302 as tb1_J200302"
        strSQL += ",tb1.J200303 as tb1_J200303"
        strSQL += ",tb1.J200304 as tb1_J200304"
        strSQL += ",tb1.J200305 as tb1_J200305"
        strSQL += ",tb1.J200306 as tb1_J200306"
        strSQL += ",tb1.J200307 as tb1_J200307"
        strSQL += ",tb1.J200308 as tb1_J200308"
        strSQL += ",tb1.J200309 as tb1_J200309"
        strSQL += ",tb1.J200401 as tb1_J200401"
        strSQL += ",tb1.J200402 as tb1_J200402"
        strSQL += ",tb1.J200403 as tb1_J200403"
        strSQL += ",tb1.J200404 as tb1_J200404"
        strSQL += ",tb1.J200405 as tb1_J200405"
        strSQL += ",tb1.J200406 as tb1_J200406"
        strSQL += ",tb1.J200407 as tb1_J200407"
        strSQL += ",tb1.J200408 as tb1_J200408"
        strSQL += ",tb1.J200409 as tb1_J200409"
        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"
        strSQL += ",tb1.J204008 as tb1_J204008"
        strSQL += ",tb1.J204009 as tb1_J204009"
        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"
        strSQL += ",tb1.J204108 as tb1_J204108"
        strSQL += ",tb1.J204109 as tb1_J204109"
        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"
        strSQL += ",tb1.J204408 as tb1_J204408"
        strSQL += ",tb1.J204409 as tb1_J204409"
        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"
        strSQL += ",tb1.J204508 as tb1_J204508"
        strSQL += ",tb1.J204509 as tb1_J204509"

        strSQL += " from JISY07021 as tb1"

        ' NENDO is compared as quoted text, while TCD and HCD are inlined unquoted as numbers.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL += " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 switches between the two OR branches. With HCD 123 and gikbn1 = 0, the SQL
        ' becomes "(tb1.HCD = 123 and 0 = 0) or (... and 0= 1)", which keeps only HCD 123. With
        ' gikbn1 = 1, the first branch becomes "1 = 0" and only the SEL test counts. Any other
        ' value makes both branches false, so no rows match.
        strSQL += " and  " & gikbn1.ToString & " = 0"

        strSQL += ") or "

        ' The correlated subquery reads SEL for the row's own TCD/HCD pair. When 保険者マスタ has no
        ' such row, it yields NULL, and the "= 1" test then excludes the row.
        strSQL += "( (select SEL from 保険者マスタ"
        strSQL += " where  TCD = tb1.TCD "
        strSQL += " and  HCD = tb1.HCD) "
        strSQL += " = 1 "
        strSQL += " and   " & gikbn1.ToString & "= 1)) "

        ' Only rows with DIV 0 are touched.
        strSQL += " and  tb1.DIV = 00 "

        Try

            rs = db.ExecuteSql2(strSQL)

            ' With no matching rows, no UPDATE is issued and the function still returns True.
            If rs.HasRows Then


                Dim strUPDATE As String


                While rs.Read

                    ' The statement is rebuilt from scratch for every row, so nothing carries over
                    ' from the previous iteration.
                    strUPDATE = "UPDATE JISY07021 SET "


                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so these columns keep their contents; only the slot columns change.
                    strUPDATE += " NENDO =  '" & rs("tb1_NENDO") & "'"


                    strUPDATE += ",TCD =  " & rs("tb1_TCD")


                    strUPDATE += ",HCD =  " & rs("tb1_HCD")


                    strUPDATE += ",DIV =  " & rs("tb1_DIV")


                    ' CHKKEY passes through SqlText before it is placed inside the quotes.
                    strUPDATE += ",CHKKEY =  '" & SqlText(rs("tb1_CHKKEY")) & "'"

                    ' The J2001–J2004 and J2040 slots are text columns, so they are reset to the
                    ' empty string.
                    strUPDATE += ",J200101 =  ''"
                    strUPDATE += ",J200102 =  ''"
                    strUPDATE += ",J200103 =  ''"
                    strUPDATE += ",J200104 =  ''"
                    strUPDATE += ",J200105 =  ''"
                    strUPDATE += ",J200106 =  ''"
                    strUPDATE += ",J200107 =  ''"
                    strUPDATE += ",J200108 =  ''"
                    strUPDATE += ",J200109 =  ''"
                    strUPDATE += ",J200201 =  ''"
                    strUPDATE += ",J200202 =  ''"
                    strUPDATE += ",J200203 =  ''"
                    strUPDATE += ",J200204 =  ''"
                    strUPDATE += ",J200205 =  ''"
                    strUPDATE += ",J200206 =  ''"
                    strUPDATE += ",J200207 =  ''"
                    strUPDATE += ",J200208 =  ''"
                    strUPDATE += ",J200209 =  ''"
                    strUPDATE += ",J200301 =  ''"
                    strUPDATE += ",J200302 =  ''"
                    strUPDATE += ",J200303 =  ''"
                    strUPDATE += ",J200304 =  ''"
                    strUPDATE += ",J200305 =  ''"
                    strUPDATE += ",J200306 =  ''"
                    strUPDATE += ",J200307 =  ''"
                    strUPDATE += ",J200308 =  ''"
                    strUPDATE += ",J200309 =  ''"
                    strUPDATE += ",J200401 =  ''"
                    strUPDATE += ",J200402 =  ''"
                    strUPDATE += ",J200403 =  ''"
                    strUPDATE += ",J200404 =  ''"
                    strUPDATE += ",J200405 =  ''"
                    strUPDATE += ",J200406 =  ''"
                    strUPDATE += ",J200407 =  ''"
                    strUPDATE += ",J200408 =  ''"
                    strUPDATE += ",J200409 =  ''"
                    strUPDATE += ",J204001 =  ''"
                    strUPDATE += ",J204002 =  ''"
                    strUPDATE += ",J204003 =  ''"
                    strUPDATE += ",J204004 =  ''"
                    strUPDATE += ",J204005 =  ''"
                    strUPDATE += ",J204006 =  ''"
                    strUPDATE += ",J204007 =  ''"
                    strUPDATE += ",J204008 =  ''"
                    strUPDATE += ",J204009 =  ''"
                    ' The J2041, J2044 and J2045 slots are numeric, so the literal 0 is
                    ' concatenated in unquoted.
                    strUPDATE += ",J204101 =  " & 0
                    strUPDATE += ",J204102 =  " & 0
                    strUPDATE += ",J204103 =  " & 0
                    strUPDATE += ",J204104 =  " & 0
                    strUPDATE += ",J204105 =  " & 0
                    strUPDATE += ",J204106 =  " & 0
                    strUPDATE += ",J204107 =  " & 0
                    strUPDATE += ",J204108 =  " & 0
                    strUPDATE += ",J204109 =  " & 0
                    strUPDATE += ",J204401 =  " & 0
                    strUPDATE += ",J204402 =  " & 0
                    strUPDATE += ",J204403 =  " & 0
                    strUPDATE += ",J204404 =  " & 0
                    strUPDATE += ",J204405 =  " & 0
                    strUPDATE += ",J204406 =  " & 0
                    strUPDATE += ",J204407 =  " & 0
                    strUPDATE += ",J204408 =  " & 0
                    strUPDATE += ",J204409 =  " & 0
                    strUPDATE += ",J204501 =  " & 0
                    strUPDATE += ",J204502 =  " & 0
                    strUPDATE += ",J204503 =  " & 0
                    strUPDATE += ",J204504 =  " & 0
                    strUPDATE += ",J204505 =  " & 0
                    strUPDATE += ",J204506 =  " & 0
                    strUPDATE += ",J204507 =  " & 0
                    strUPDATE += ",J204508 =  " & 0
                    strUPDATE += ",J204509 =  " & 0

                    ' The WHERE clause targets exactly the row that was read, by its PKSEQ.
                    strUPDATE += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strUPDATE)

                End While

            End If

            ' This line is reached only when every UPDATE succeeded. Because the Catch rethrows,
            ' callers never receive False.
            flg = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J06021更22 " & ex.Message, ex)
        Finally

            ' rs is still Nothing when db.ExecuteSql2 itself threw, hence the check before
            ' disposing.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try

        Return flg

    End Function

    ''' <summary>
    ''' Copies work-table values into the slot columns chosen by each work row's DIV. Slots with no
    ''' matching JISY07WK row are left untouched; J06021更22 blanks all of them for the same row
    ''' selection.
    ''' </summary>
    Public Function J06021更23(ByVal gikbn1 As Integer) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim flg As Boolean = False

        Dim strSQL As String = "select "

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
        strSQL += ",tb1.J200108 as tb1_J200108"
        strSQL += ",tb1.J200109 as tb1_J200109"
        strSQL += ",tb1.J200201 as tb1_J200201"
        strSQL += ",tb1.J200202 as tb1_J200202"
        strSQL += ",tb1.J200203 as tb1_J200203"
        strSQL += ",tb1.J200204 as tb1_J200204"
        strSQL += ",tb1.J200205 as tb1_J200205"
        strSQL += ",tb1.J200206 as tb1_J200206"
        strSQL += ",tb1.J200207 as tb1_J200207"
        strSQL += ",tb1.J200208 as tb1_J200208"
        strSQL += ",tb1.J200209 as tb1_J200209"
        strSQL += ",tb1.J200301 as tb1_J200301"
        strSQL += ",tb1.J200302 as tb1_J200302"
        strSQL += ",tb1.J200303 as tb1_J200303"
        strSQL += ",tb1.J200304 as tb1_J200304"
        strSQL += ",tb1.J200305 as tb1_J200305"
        strSQL += ",tb1.J200306 as tb1_J200306"
        strSQL += ",tb1.J200307 as tb1_J200307"
        strSQL += ",tb1.J200308 as tb1_J200308"
        strSQL += ",tb1.J200309 as tb1_J200309"
        strSQL += ",tb1.J200401 as tb1_J200401"
        strSQL += ",tb1.J200402 as tb1_J200402"
        strSQL += ",tb1.J200403 as tb1_J200403"
        strSQL += ",tb1.J200404 as tb1_J200404"
        strSQL += ",tb1.J200405 as tb1_J200405"
        strSQL += ",tb1.J200406 as tb1_J200406"
        strSQL += ",tb1.J200407 as tb1_J200407"
        strSQL += ",tb1.J200408 as tb1_J200408"
        strSQL += ",tb1.J200409 as tb1_J200409"
        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"
        strSQL += ",tb1.J204008 as tb1_J204008"
        strSQL += ",tb1.J204009 as tb1_J204009"
        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"
        strSQL += ",tb1.J204108 as tb1_J204108"
        strSQL += ",tb1.J204109 as tb1_J204109"
        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"
        strSQL += ",tb1.J204408 as tb1_J204408"
        strSQL += ",tb1.J204409 as tb1_J204409"
        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"
        strSQL += ",tb1.J204508 as tb1_J204508"
        strSQL += ",tb1.J204509 as tb1_J204509"

        ' The J0001–J0004 and J0040 columns feed the text slots. J0041 and J0044 feed the numeric
        ' slots, and J2045 is derived from those two.
        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0001 as tb2_J0001"
        strSQL += ",tb2.J0002 as tb2_J0002"
        strSQL += ",tb2.J0003 as tb2_J0003"
        strSQL += ",tb2.J0004 as tb2_J0004"
        strSQL += ",tb2.J0040 as tb2_J0040"
        strSQL += ",tb2.J0041 as tb2_J0041"
        strSQL += ",tb2.J0044 as tb2_J0044"

        strSQL += " from JISY07021 as tb1"
        ' Because this is an inner join, JISY07021 rows without a JISY07WK row on the same
        ' NENDO/TCD/HCD are skipped. A row with several work rows appears once per work row, and
        ' each appearance produces its own UPDATE.
        strSQL += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL += " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL += " and  " & gikbn1.ToString & " = 0"

        strSQL += ") or "

        strSQL += "( (select SEL from 保険者マスタ"
        strSQL += " where  TCD = tb1.TCD "
        strSQL += " and  HCD = tb1.HCD) "
        strSQL += " = 1 "
        strSQL += " and   " & gikbn1.ToString & "= 1))"

        strSQL += " and  tb1.NENDO = tb2.NENDO "
        strSQL += " and  tb1.TCD = tb2.TCD "
        strSQL += " and  tb1.HCD = tb2.HCD "
        ' Capping tb2.DIV at 9 keeps the two-digit suffix built below at "09" or lower, matching
        ' the highest suffix in the column list.
        strSQL += " and  tb2.DIV <= 9 "

        strSQL += " and  tb1.DIV = 00"


        Try

            rs = db.ExecuteSql2(strSQL)

            If rs.HasRows Then


                Dim strUPDATE As String

                Dim J2041 As Decimal
                Dim J2044 As Decimal

                While rs.Read


                    ' Option Strict Off lets these reader values convert implicitly to Decimal. A
                    ' DBNull in either field fails that conversion and surfaces as the wrapped
                    ' exception below.
                    J2041 = rs("tb2_J0041")
                    ' J2044 stores the value returned by cm.Round with arguments 4 and 0, and
                    ' J2045 below is computed from that stored value rather than from the raw
                    ' J0044.
                    J2044 = cm.Round(rs("tb2_J0044"), 4, 0)

                    strUPDATE = "UPDATE JISY07021 SET "


                    ' As in J06021更22, the identifying columns are rewritten with their current
                    ' values.
                    strUPDATE += " NENDO =  '" & rs("tb1_NENDO") & "'"


                    strUPDATE += ",TCD =  " & rs("tb1_TCD")


                    strUPDATE += ",HCD =  " & rs("tb1_HCD")


                    strUPDATE += ",DIV =  " & rs("tb1_DIV")


                    strUPDATE += ",CHKKEY =  '" & SqlText(rs("tb1_CHKKEY")) & "'"

                    Dim savdiv As Integer
                    ' savdiv picks the suffix of the target columns. For example, tb2.DIV = 3
                    ' formats as "03" and directs the values to J200103, J200203, J200303,
                    ' J200403, J204003, J204103, J204403 and J204503.
                    savdiv = rs("tb2_DIV")
                    strUPDATE += ",J2001" & savdiv.ToString("d2") & "='" & SqlText(rs("tb2_J0001")) & "'"
                    strUPDATE += ",J2002" & savdiv.ToString("d2") & "='" & SqlText(rs("tb2_J0002")) & "'"
                    strUPDATE += ",J2003" & savdiv.ToString("d2") & "='" & SqlText(rs("tb2_J0003")) & "'"
                    strUPDATE += ",J2004" & savdiv.ToString("d2") & "='" & SqlText(rs("tb2_J0004")) & "'"
                    strUPDATE += ",J2040" & savdiv.ToString("d2") & "='" & SqlText(rs("tb2_J0040")) & "'"
                    ' The Decimal values are concatenated directly into the SQL text as numeric
                    ' literals.
                    strUPDATE += ",J2041" & savdiv.ToString("d2") & "=" & J2041
                    strUPDATE += ",J2044" & savdiv.ToString("d2") & "=" & J2044
                    ' J2045 is the product of the two stored values passed through cm.Round with 0
                    ' and 1. For example, 1200 and 0.4567 give 548.04 before that call.
                    strUPDATE += ",J2045" & savdiv.ToString("d2") & "=" & cm.Round(J2041 * J2044, 0, 1)

                    ' The same PKSEQ can be updated several times, once per joined work row with a
                    ' different DIV. Each update writes only its own suffix set, so earlier writes
                    ' to other suffixes survive.
                    strUPDATE += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strUPDATE)

                End While

            End If

            ' As in J06021更22, this is reached only when all updates succeeded, so the result is
            ' True or an exception.
            flg = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J06021更23 " & ex.Message, ex)
        Finally

            ' The reader is disposed on both the success and the failure path; it is Nothing if
            ' the query never returned.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try

        Return flg

    End Function

End Class
