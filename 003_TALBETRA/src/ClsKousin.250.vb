' Clears a fixed block of figures in JISY07011 for one year and one TCD value. J060111更12 first
' reads the matching division-03 rows. gikbn1 decides which rows match: either the single HCD in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, or every HCD that 保険者マスタ flags with SEL = 1. It then issues one UPDATE per row,
' keyed by PKSEQ, which empties the J100 and J1040 columns and sets the J1041, J1044, J1045,
' J1341, J1345, J1641 and J1645 columns to zero. Reads go through db.ExecuteSql2 and writes
' through db.ExecuteSql, and the reader is disposed on every exit path.
Option Explicit On



Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsKousin


    ''' <summary>
    ''' gikbn1 is meant to be 0 or 1. With 0 only the HCD held in gﾎｹﾝｼｬﾊﾞﾝｼｮｳ is cleared, and with
    ''' 1 every HCD whose 保険者マスタ row has SEL = 1 is cleared. Any other value satisfies neither
    ''' branch, so nothing is updated and the function still returns True. The caller sees either
    ''' True or an exception, because failures are rethrown rather than leaving the initial False.
    ''' </summary>
    Public Function J060111更12(gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it even when ExecuteSql2
        ' throws before a reader is assigned.
        Dim dr As OdbcDataReader = Nothing
        Dim str As String
        Dim usql As String
        ' Only stays False if an exception escapes, and the Catch below always rethrows, so a
        ' False result never reaches the caller.
        J060111更12 = False
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------
        str = "select "
        ' PKSEQ is selected because it is the key of each UPDATE. NENDO, TCD, HCD, DIV and CHKKEY
        ' are selected because they are written back with the values read.
        str = str & " tb1.PKSEQ as tb1_PKSEQ"
        str = str & ",tb1.NENDO as tb1_NENDO"
        str = str & ",tb1.TUKI as tb1_TUKI"
        str = str & ",tb1.TCD as tb1_TCD"
        str = str & ",tb1.HCD as tb1_HCD"
        str = str & ",tb1.DIV as tb1_DIV"
        str = str & ",tb1.CHKKEY as tb1_CHKKEY"

        ' The J columns come in groups of nine, suffixed 01 to 09. Each group listed here matches
        ' a group written in the UPDATE below.
        str = str & ",tb1.J100101 as tb1_J100101"
        str = str & ",tb1.J100102 as tb1_J100102"
        str = str & ",tb1.J100103 as tb1_J100103"
        str = str & ",tb1.J100104 as tb1_J100104"
        str = str & ",tb1.J100105 as tb1_J100105"
        str = str & ",tb1.J100106 as tb1_J100106"
        str = str & ",tb1.J100107 as tb1_J100107"
        str = str & ",tb1.J100108 as tb1_J100108"
        str = str & ",tb1.J100109 as tb1_J100109"
        str = str & ",tb1.J100201 as tb1_J100201"
        str = str & ",tb1.J100202 as tb1_J100202"
        str = str & ",tb1.J100203 as tb1_J100203"
        str = str & ",tb1.J100204 as tb1_J100204"
        str = str & ",tb1.J100205 as tb1_J100205"
        str = str & ",tb1.J100206 as tb1_J100206"
        str = str & ",tb1.J100207 as tb1_J100207"
        str = str & ",tb1.J100208 as tb1_J100208"
        str = str & ",tb1.J100209 as tb1_J100209"
        str = str & ",tb1.J100301 as tb1_J100301"
        str = str & ",tb1.J100302 as tb1_J100302"
        str = str & ",tb1.J100303 as tb1_J100303"
        str = str & ",tb1.J100304 as tb1_J100304"
        str = str & ",tb1.J100305 as tb1_J100305"
        str = str & ",tb1.J100306 as tb1_J100306"
        str = str & ",tb1.J100307 as tb1_J100307"
        str = str & ",tb1.J100308 as tb1_J100308"
        str = str & ",tb1.J100309 as tb1_J100309"
        str = str & ",tb1.J100401 as tb1_J100401"
        str = str & ",tb1.J100402 as tb1_J100402"
        str = str & ",tb1.J100403 as tb1_J100403"
        str = str & ",tb1.J100404 as tb1_J100404"
        str = str & ",tb1.J100405 as tb1_J100405"
        str = str & ",tb1.J100406 as tb1_J100406"
        str = str & ",tb1.J100407 as tb1_J100407"
        str = str & ",tb1.J100408 as tb1_J100408"
        str = str & ",tb1.J100409 as tb1_J100409"
        str = str & ",tb1.J104001 as tb1_J104001"
        str = str & ",tb1.J104002 as tb1_J104002"
        str = str & ",tb1.J104003 as tb1_J104003"
        str = str & ",tb1.J104004 as tb1_J104004"
        str = str & ",tb1.J104005 as tb1_J104005"
        str = str & ",tb1.J104006 as tb1_J104006"
        str = str & ",tb1.J104007 as tb1_J104007"
        str = str & ",tb1.J104008 as tb1_J104008"
        str = str & ",tb1.J104009 as tb1_J104009"


        ' From this group on, the columns are set to the number 0 in the UPDATE, whereas the J100
        ' and J1040 groups above are set to empty strings.
        str = str & ",tb1.J104101 as tb1_J104101"
        str = str & ",tb1.J104102 as tb1_J104102"
        str = str & ",tb1.J104103 as tb1_J104103"
        str = str & ",tb1.J104104 as tb1_J104104"
        str = str & ",tb1.J104105 as tb1_J104105"
        str = str & ",tb1.J104106 as tb1_J104106"
        str = str & ",tb1.J104107 as tb1_J104107"
        str = str & ",tb1.J104108 as tb1_J104108"
        str = str & ",tb1.J104109 as tb1_J104109"


        str = str & ",tb1.J104401 as tb1_J104401"
        str = str & ",tb1.J104402 as tb1_J104402"
        str = str & ",tb1.J104403 as tb1_J104403"
        str = str & ",tb1.J104404 as tb1_J104404"
        str = str & ",tb1.J104405 as tb1_J104405"
        str = str & ",tb1.J104406 as tb1_J104406"
        str = str & ",tb1.J104407 as tb1_J104407"
        str = str & ",tb1.J104408 as tb1_J104408"
        str = str & ",tb1.J104409 as tb1_J104409"

        str = str & ",tb1.J104501 as tb1_J104501"
        str = str & ",tb1.J104502 as tb1_J104502"
        str = str & ",tb1.J104503 as tb1_J104503"
        str = str & ",tb1.J104504 as tb1_J104504"
        str = str & ",tb1.J104505 as tb1_J104505"
        str = str & ",tb1.J104506 as tb1_J104506"
        str = str & ",tb1.J104507 as tb1_J104507"
        str = str & ",tb1.J104508 as tb1_J104508"
        str = str & ",tb1.J104509 as tb1_J104509"


        str = str & ",tb1.J134101 as tb1_J134101"
        str = str & ",tb1.J134102 as tb1_J134102"
        str = str & ",tb1.J134103 as tb1_J134103"
        str = str & ",tb1.J134104 as tb1_J134104"
        str = str & ",tb1.J134105 as tb1_J134105"
        str = str & ",tb1.J134106 as tb1_J134106"
        str = str & ",tb1.J134107 as tb1_J134107"
        str = str & ",tb1.J134108 as tb1_J134108"
        str = str & ",tb1.J134109 as tb1_J134109"


        str = str & ",tb1.J134501 as tb1_J134501"
        str = str & ",tb1.J134502 as tb1_J134502"
        str = str & ",tb1.J134503 as tb1_J134503"
        str = str & ",tb1.J134504 as tb1_J134504"
        str = str & ",tb1.J134505 as tb1_J134505"
        str = str & ",tb1.J134506 as tb1_J134506"
        str = str & ",tb1.J134507 as tb1_J134507"
        str = str & ",tb1.J134508 as tb1_J134508"
        str = str & ",tb1.J134509 as tb1_J134509"

        str = str & ",tb1.J164101 as tb1_J164101"
        str = str & ",tb1.J164102 as tb1_J164102"
        str = str & ",tb1.J164103 as tb1_J164103"
        str = str & ",tb1.J164104 as tb1_J164104"
        str = str & ",tb1.J164105 as tb1_J164105"
        str = str & ",tb1.J164106 as tb1_J164106"
        str = str & ",tb1.J164107 as tb1_J164107"
        str = str & ",tb1.J164108 as tb1_J164108"
        str = str & ",tb1.J164109 as tb1_J164109"

        str = str & ",tb1.J164501 as tb1_J164501"
        str = str & ",tb1.J164502 as tb1_J164502"
        str = str & ",tb1.J164503 as tb1_J164503"
        str = str & ",tb1.J164504 as tb1_J164504"
        str = str & ",tb1.J164505 as tb1_J164505"
        str = str & ",tb1.J164506 as tb1_J164506"
        str = str & ",tb1.J164507 as tb1_J164507"
        str = str & ",tb1.J164508 as tb1_J164508"
        str = str & ",tb1.J164509 as tb1_J164509"

        ' The alias tb1 is what the correlated subquery on 保険者マスタ uses to look up the current
        ' row's TCD and HCD.
        str = str & " from JISY07011 as tb1"
        ' gikbn1 is spliced in as a literal, so each branch carries a constant test that switches
        ' it on or off. For example, with gikbn1 = 0 the filter reduces to HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
        ' (0 = 1) turns the master branch off. With gikbn1 = 1 the HCD branch dies on (1 = 0), and
        ' a row matches only when the master row for its own TCD and HCD has SEL = 1. NENDO is
        ' compared as a quoted string, while TCD, HCD and DIV are compared unquoted.
        str = str & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((" & "tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " " & "= 0)" & " or " & "( " & "(select SEL from 保険者マスタ where " & " TCD" & " = tb1.TCD " & " and " & " HCD = tb1.HCD)" & "  = 1" & "  and" & "   " & gikbn1.ToString & "= 1)" & ")" & "  and " & " tb1.DIV = " & "03" & " "

        Try
            ' The reader stays open while the loop issues its updates, one statement per row.
            dr = db.ExecuteSql2(str)
            ' With no matching rows the loop is skipped, and the method still reports success.
            If dr.HasRows Then
                Do Until dr.Read() = False
                    '------------------------------------------------------------------------------------------------------------------------------------------------------------------
                    usql = "UPDATE JISY07011 SET "
                    ' NENDO and CHKKEY are written back quoted, and TCD, HCD and DIV unquoted,
                    ' mirroring how they are compared in the select. Rewriting them with the
                    ' values just read leaves the row matching the same filter, so running the
                    ' method again clears the same rows again.
                    usql += " NENDO =  '" & dr("tb1_NENDO") & "'"
                    usql += ",TCD =  " & dr("tb1_TCD")
                    usql += ",HCD =  " & dr("tb1_HCD")
                    usql += ",DIV =  " & dr("tb1_DIV")
                    usql += ",CHKKEY =  '" & dr("tb1_CHKKEY") & "'"


                    ' The J100 groups and the J1040 group are set to empty strings, not to zero.
                    usql += ",J100101 =  ''"
                    usql += ",J100102 =  ''"
                    usql += ",J100103 =  ''"
                    usql += ",J100104 =  ''"
                    usql += ",J100105 =  ''"
                    usql += ",J100106 =  ''"
                    usql += ",J100107 =  ''"
                    usql += ",J100108 =  ''"
                    usql += ",J100109 =  ''"
                    usql += ",J100201 =  ''"
                    usql += ",J100202 =  ''"
                    usql += ",J100203 =  ''"
                    usql += ",J100204 =  ''"
                    usql += ",J100205 =  ''"
                    usql += ",J100206 =  ''"
                    usql += ",J100207 =  ''"
                    usql += ",J100208 =  ''"
                    usql += ",J100209 =  ''"
                    usql += ",J100301 =  ''"
                    usql += ",J100302 =  ''"
                    usql += ",J100303 =  ''"
                    usql += ",J100304 =  ''"
                    usql += ",J100305 =  ''"
                    usql += ",J100306 =  ''"
                    usql += ",J100307 =  ''"
                    usql += ",J100308 =  ''"
                    usql += ",J100309 =  ''"
                    usql += ",J100401 =  ''"
                    usql += ",J100402 =  ''"
                    usql += ",J100403 =  ''"
                    usql += ",J100404 =  ''"
                    usql += ",J100405 =  ''"
                    usql += ",J100406 =  ''"
                    usql += ",J100407 =  ''"
                    usql += ",J100408 =  ''"
                    usql += ",J100409 =  ''"


                    usql += ",J104001 =  ''"
                    usql += ",J104002 =  ''"
                    usql += ",J104003 =  ''"
                    usql += ",J104004 =  ''"
                    usql += ",J104005 =  ''"
                    usql += ",J104006 =  ''"
                    usql += ",J104007 =  ''"
                    usql += ",J104008 =  ''"
                    usql += ",J104009 =  ''"

                    ' Every column from here to the WHERE clause is set to the literal 0.
                    ' Concatenating the integer gives text such as ",J104101 =  0".
                    usql += ",J104101 =  " & 0
                    usql += ",J104102 =  " & 0
                    usql += ",J104103 =  " & 0
                    usql += ",J104104 =  " & 0
                    usql += ",J104105 =  " & 0
                    usql += ",J104106 =  " & 0
                    usql += ",J104107 =  " & 0
                    usql += ",J104108 =  " & 0
                    usql += ",J104109 =  " & 0
                    usql += ",J104401 =  " & 0
                    usql += ",J104402 =  " & 0
                    usql += ",J104403 =  " & 0
                    usql += ",J104404 =  " & 0
                    usql += ",J104405 =  " & 0
                    usql += ",J104406 =  " & 0
                    usql += ",J104407 =  " & 0
                    usql += ",J104408 =  " & 0
                    usql += ",J104409 =  " & 0
                    usql += ",J104501 =  " & 0
                    usql += ",J104502 =  " & 0
                    usql += ",J104503 =  " & 0
                    usql += ",J104504 =  " & 0
                    usql += ",J104505 =  " & 0
                    usql += ",J104506 =  " & 0
                    usql += ",J104507 =  " & 0
                    usql += ",J104508 =  " & 0
                    usql += ",J104509 =  " & 0

                    ' The J1341 and J1345 groups are zeroed the same way as the J104 groups above.
                    usql += ",J134101 =  " & 0
                    usql += ",J134102 =  " & 0
                    usql += ",J134103 =  " & 0
                    usql += ",J134104 =  " & 0
                    usql += ",J134105 =  " & 0
                    usql += ",J134106 =  " & 0
                    usql += ",J134107 =  " & 0
                    usql += ",J134108 =  " & 0
                    usql += ",J134109 =  " & 0
                    usql += ",J134501 =  " & 0
                    usql += ",J134502 =  " & 0
                    usql += ",J134503 =  " & 0
                    usql += ",J134504 =  " & 0
                    usql += ",J134505 =  " & 0
                    usql += ",J134506 =  " & 0
                    usql += ",J134507 =  " & 0
                    usql += ",J134508 =  " & 0
                    usql += ",J134509 =  " & 0


                    ' The J1641 and J1645 groups are the last ones cleared, matching the last two
                    ' groups in the select.
                    usql += ",J164101 =  " & 0
                    usql += ",J164102 =  " & 0
                    usql += ",J164103 =  " & 0
                    usql += ",J164104 =  " & 0
                    usql += ",J164105 =  " & 0
                    usql += ",J164106 =  " & 0
                    usql += ",J164107 =  " & 0
                    usql += ",J164108 =  " & 0
                    usql += ",J164109 =  " & 0

                    usql += ",J164501 =  " & 0
                    usql += ",J164502 =  " & 0
                    usql += ",J164503 =  " & 0
                    usql += ",J164504 =  " & 0
                    usql += ",J164505 =  " & 0
                    usql += ",J164506 =  " & 0
                    usql += ",J164507 =  " & 0
                    usql += ",J164508 =  " & 0
                    usql += ",J164509 =  " & 0


                    ' PKSEQ alone identifies the row, so each UPDATE touches exactly the row just
                    ' read and no other.
                    usql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' The updates run one at a time. If one throws, the rows already updated stay
                    ' updated while the rest are not reached, and the exception goes to the Catch
                    ' below.
                    db.ExecuteSql(usql)
                    '------------------------------------------------------------------------------------------------------------------------------------------------------------------
                Loop
            End If
            ' Reached only after every matching row has been updated, or when there were none.
            J060111更12 = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception kept as the
            ' inner exception, so callers can tell which clearing step failed.
            Throw New Exception("J060111更12 " & ex.Message, ex)
        Finally
            ' Disposes the reader on success and failure alike, since it is still open after the
            ' loop or after an exception.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function


End Class
