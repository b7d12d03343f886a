' Recomputes the total columns of JISY07001, one record at a time, for the fiscal year and
' prefecture held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single SELECT is built as text from those values,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the gikbn1 argument, and db.ExecuteSql2 runs it and returns an open reader. For
' each row, the loop fetches four netted figures from JISY092 and JISY0922 through Refer2 and adds
' up detail columns from the row itself. It then sends one UPDATE for that row, keyed by PKSEQ,
' through db.ExecuteSql. The three values must be set before the call, because the WHERE text
' reads them when it is built. Any failure is rethrown with the function name in front, and the
' reader is disposed on both the normal and the failing path.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin


    ''' <summary>
    ''' Recomputes the summary columns of JISY07001 for fiscal year gﾈﾝﾄﾞ and prefecture
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. gikbn1 sets the insurer scope used in the where clause below. The function
    ''' returns True once every matching record has been written.
    ''' </summary>
    Public Function J06003更51(gikbn1 As Integer) As Boolean
        ' Declared before the Try and set to Nothing so that the Finally block can test and
        ' dispose it, even when the query never produced a reader.
        Dim rs As OdbcDataReader = Nothing
        ' A normal return never gives False, because every failure leaves through the Catch as an
        ' exception. False is only the starting value.
        J06003更51 = False
        ' The whole SELECT is assembled in this one string and passed to db.ExecuteSql2 in one
        ' piece. Nothing reaches the database until the call inside the Try below.
        Dim sqlCmd As String = ""

        ' Every column gets a tb1_ alias, and the reads below use those aliases. Renaming an alias
        ' means changing the matching rs(...) lookup as well.
        sqlCmd = "select "
        ' The leading space keeps the first column apart from "select", and every later piece
        ' starts with a comma instead. The loop uses PKSEQ to target the UPDATE, uses NENDO, TCD
        ' and HCD to build the Refer2 conditions, and reads the detail columns it copies into
        ' locals.
        sqlCmd = sqlCmd & " tb1.PKSEQ as tb1_PKSEQ"
        sqlCmd = sqlCmd & ",tb1.NENDO as tb1_NENDO"
        sqlCmd = sqlCmd & ",tb1.TUKI as tb1_TUKI"
        sqlCmd = sqlCmd & ",tb1.TCD as tb1_TCD"
        sqlCmd = sqlCmd & ",tb1.HCD as tb1_HCD"
        sqlCmd = sqlCmd & ",tb1.DIV as tb1_DIV"
        sqlCmd = sqlCmd & ",tb1.CHKKEY as tb1_CHKKEY"
        ' J1021 and J1031 are selected along with the rest, but the loop recomputes both from
        ' JISY092 through Refer2 before writing them back.
        sqlCmd = sqlCmd & ",tb1.J1021 as tb1_J1021"
        sqlCmd = sqlCmd & ",tb1.J1031 as tb1_J1031"
        sqlCmd = sqlCmd & ",tb1.J100101 as tb1_J100101"
        sqlCmd = sqlCmd & ",tb1.J100102 as tb1_J100102"
        sqlCmd = sqlCmd & ",tb1.J100103 as tb1_J100103"
        sqlCmd = sqlCmd & ",tb1.J100104 as tb1_J100104"
        sqlCmd = sqlCmd & ",tb1.J100105 as tb1_J100105"
        sqlCmd = sqlCmd & ",tb1.J100106 as tb1_J100106"
        sqlCmd = sqlCmd & ",tb1.J100107 as tb1_J100107"
        sqlCmd = sqlCmd & ",tb1.J100108 as tb1_J100108"
        sqlCmd = sqlCmd & ",tb1.J100109 as tb1_J100109"
        sqlCmd = sqlCmd & ",tb1.J100110 as tb1_J100110"
        sqlCmd = sqlCmd & ",tb1.J100111 as tb1_J100111"
        sqlCmd = sqlCmd & ",tb1.J100112 as tb1_J100112"
        sqlCmd = sqlCmd & ",tb1.J100113 as tb1_J100113"
        sqlCmd = sqlCmd & ",tb1.J100114 as tb1_J100114"
        sqlCmd = sqlCmd & ",tb1.J100115 as tb1_J100115"
        sqlCmd = sqlCmd & ",tb1.J100201 as tb1_J100201"
        sqlCmd = sqlCmd & ",tb1.J100202 as tb1_J100202"
        sqlCmd = sqlCmd & ",tb1.J100203 as tb1_J100203"
        sqlCmd = sqlCmd & ",tb1.J100204 as tb1_J100204"
        sqlCmd = sqlCmd & ",tb1.J100205 as tb1_J100205"
        sqlCmd = sqlCmd & ",tb1.J100206 as tb1_J100206"
        sqlCmd = sqlCmd & ",tb1.J100207 as tb1_J100207"
        sqlCmd = sqlCmd & ",tb1.J100208 as tb1_J100208"
        sqlCmd = sqlCmd & ",tb1.J100209 as tb1_J100209"
        sqlCmd = sqlCmd & ",tb1.J100210 as tb1_J100210"
        sqlCmd = sqlCmd & ",tb1.J100211 as tb1_J100211"
        sqlCmd = sqlCmd & ",tb1.J100212 as tb1_J100212"
        sqlCmd = sqlCmd & ",tb1.J100213 as tb1_J100213"
        sqlCmd = sqlCmd & ",tb1.J100214 as tb1_J100214"
        sqlCmd = sqlCmd & ",tb1.J100215 as tb1_J100215"
        sqlCmd = sqlCmd & ",tb1.J100301 as tb1_J100301"
        sqlCmd = sqlCmd & ",tb1.J100302 as tb1_J100302"
        sqlCmd = sqlCmd & ",tb1.J100303 as tb1_J100303"
        sqlCmd = sqlCmd & ",tb1.J100304 as tb1_J100304"
        sqlCmd = sqlCmd & ",tb1.J100305 as tb1_J100305"
        sqlCmd = sqlCmd & ",tb1.J100306 as tb1_J100306"
        sqlCmd = sqlCmd & ",tb1.J100307 as tb1_J100307"
        sqlCmd = sqlCmd & ",tb1.J100308 as tb1_J100308"
        sqlCmd = sqlCmd & ",tb1.J100309 as tb1_J100309"
        sqlCmd = sqlCmd & ",tb1.J100310 as tb1_J100310"
        sqlCmd = sqlCmd & ",tb1.J100311 as tb1_J100311"
        sqlCmd = sqlCmd & ",tb1.J100312 as tb1_J100312"
        sqlCmd = sqlCmd & ",tb1.J100313 as tb1_J100313"
        sqlCmd = sqlCmd & ",tb1.J100314 as tb1_J100314"
        sqlCmd = sqlCmd & ",tb1.J100315 as tb1_J100315"
        sqlCmd = sqlCmd & ",tb1.J100401 as tb1_J100401"
        sqlCmd = sqlCmd & ",tb1.J100402 as tb1_J100402"
        sqlCmd = sqlCmd & ",tb1.J100403 as tb1_J100403"
        sqlCmd = sqlCmd & ",tb1.J100404 as tb1_J100404"
        sqlCmd = sqlCmd & ",tb1.J100405 as tb1_J100405"
        sqlCmd = sqlCmd & ",tb1.J100406 as tb1_J100406"
        sqlCmd = sqlCmd & ",tb1.J100407 as tb1_J100407"
        sqlCmd = sqlCmd & ",tb1.J100408 as tb1_J100408"
        sqlCmd = sqlCmd & ",tb1.J100409 as tb1_J100409"
        sqlCmd = sqlCmd & ",tb1.J100410 as tb1_J100410"
        sqlCmd = sqlCmd & ",tb1.J100411 as tb1_J100411"
        sqlCmd = sqlCmd & ",tb1.J100412 as tb1_J100412"
        sqlCmd = sqlCmd & ",tb1.J100413 as tb1_J100413"
        sqlCmd = sqlCmd & ",tb1.J100414 as tb1_J100414"
        sqlCmd = sqlCmd & ",tb1.J100415 as tb1_J100415"
        sqlCmd = sqlCmd & ",tb1.J104001 as tb1_J104001"
        sqlCmd = sqlCmd & ",tb1.J104002 as tb1_J104002"
        sqlCmd = sqlCmd & ",tb1.J104003 as tb1_J104003"
        sqlCmd = sqlCmd & ",tb1.J104004 as tb1_J104004"
        sqlCmd = sqlCmd & ",tb1.J104005 as tb1_J104005"
        sqlCmd = sqlCmd & ",tb1.J104006 as tb1_J104006"
        sqlCmd = sqlCmd & ",tb1.J104007 as tb1_J104007"
        sqlCmd = sqlCmd & ",tb1.J104008 as tb1_J104008"
        sqlCmd = sqlCmd & ",tb1.J104009 as tb1_J104009"
        sqlCmd = sqlCmd & ",tb1.J104010 as tb1_J104010"
        sqlCmd = sqlCmd & ",tb1.J104011 as tb1_J104011"
        sqlCmd = sqlCmd & ",tb1.J104012 as tb1_J104012"
        sqlCmd = sqlCmd & ",tb1.J104013 as tb1_J104013"
        sqlCmd = sqlCmd & ",tb1.J104014 as tb1_J104014"
        sqlCmd = sqlCmd & ",tb1.J104015 as tb1_J104015"
        sqlCmd = sqlCmd & ",tb1.J104101 as tb1_J104101"
        sqlCmd = sqlCmd & ",tb1.J104102 as tb1_J104102"
        sqlCmd = sqlCmd & ",tb1.J104103 as tb1_J104103"
        sqlCmd = sqlCmd & ",tb1.J104104 as tb1_J104104"
        sqlCmd = sqlCmd & ",tb1.J104105 as tb1_J104105"
        sqlCmd = sqlCmd & ",tb1.J104106 as tb1_J104106"
        sqlCmd = sqlCmd & ",tb1.J104107 as tb1_J104107"
        sqlCmd = sqlCmd & ",tb1.J104108 as tb1_J104108"
        sqlCmd = sqlCmd & ",tb1.J104109 as tb1_J104109"
        sqlCmd = sqlCmd & ",tb1.J104110 as tb1_J104110"
        sqlCmd = sqlCmd & ",tb1.J104111 as tb1_J104111"
        sqlCmd = sqlCmd & ",tb1.J104112 as tb1_J104112"
        sqlCmd = sqlCmd & ",tb1.J104113 as tb1_J104113"
        sqlCmd = sqlCmd & ",tb1.J104114 as tb1_J104114"
        sqlCmd = sqlCmd & ",tb1.J104115 as tb1_J104115"
        sqlCmd = sqlCmd & ",tb1.J104401 as tb1_J104401"
        sqlCmd = sqlCmd & ",tb1.J104402 as tb1_J104402"
        sqlCmd = sqlCmd & ",tb1.J104403 as tb1_J104403"
        sqlCmd = sqlCmd & ",tb1.J104404 as tb1_J104404"
        sqlCmd = sqlCmd & ",tb1.J104405 as tb1_J104405"
        sqlCmd = sqlCmd & ",tb1.J104406 as tb1_J104406"
        sqlCmd = sqlCmd & ",tb1.J104407 as tb1_J104407"
        sqlCmd = sqlCmd & ",tb1.J104408 as tb1_J104408"
        sqlCmd = sqlCmd & ",tb1.J104409 as tb1_J104409"
        sqlCmd = sqlCmd & ",tb1.J104410 as tb1_J104410"
        sqlCmd = sqlCmd & ",tb1.J104411 as tb1_J104411"
        sqlCmd = sqlCmd & ",tb1.J104412 as tb1_J104412"
        sqlCmd = sqlCmd & ",tb1.J104413 as tb1_J104413"
        sqlCmd = sqlCmd & ",tb1.J104414 as tb1_J104414"
        sqlCmd = sqlCmd & ",tb1.J104415 as tb1_J104415"
        sqlCmd = sqlCmd & ",tb1.J104501 as tb1_J104501"
        sqlCmd = sqlCmd & ",tb1.J104502 as tb1_J104502"
        sqlCmd = sqlCmd & ",tb1.J104503 as tb1_J104503"
        sqlCmd = sqlCmd & ",tb1.J104504 as tb1_J104504"
        sqlCmd = sqlCmd & ",tb1.J104505 as tb1_J104505"
        sqlCmd = sqlCmd & ",tb1.J104506 as tb1_J104506"
        sqlCmd = sqlCmd & ",tb1.J104507 as tb1_J104507"
        sqlCmd = sqlCmd & ",tb1.J104508 as tb1_J104508"
        sqlCmd = sqlCmd & ",tb1.J104509 as tb1_J104509"
        sqlCmd = sqlCmd & ",tb1.J104510 as tb1_J104510"
        sqlCmd = sqlCmd & ",tb1.J104511 as tb1_J104511"
        sqlCmd = sqlCmd & ",tb1.J104512 as tb1_J104512"
        sqlCmd = sqlCmd & ",tb1.J104513 as tb1_J104513"
        sqlCmd = sqlCmd & ",tb1.J104514 as tb1_J104514"
        sqlCmd = sqlCmd & ",tb1.J104515 as tb1_J104515"
        ' The four 1-series total columns are selected as well. The UPDATE overwrites all four
        ' with values derived from the detail sums and the Refer2 figures.
        sqlCmd = sqlCmd & ",tb1.J1201 as tb1_J1201"
        sqlCmd = sqlCmd & ",tb1.J1205 as tb1_J1205"
        sqlCmd = sqlCmd & ",tb1.J1211 as tb1_J1211"
        sqlCmd = sqlCmd & ",tb1.J1215 as tb1_J1215"
        sqlCmd = sqlCmd & ",tb1.J2021 as tb1_J2021"
        sqlCmd = sqlCmd & ",tb1.J2031 as tb1_J2031"
        sqlCmd = sqlCmd & ",tb1.J200101 as tb1_J200101"
        sqlCmd = sqlCmd & ",tb1.J200102 as tb1_J200102"
        sqlCmd = sqlCmd & ",tb1.J200103 as tb1_J200103"
        sqlCmd = sqlCmd & ",tb1.J200104 as tb1_J200104"
        sqlCmd = sqlCmd & ",tb1.J200105 as tb1_J200105"
        sqlCmd = sqlCmd & ",tb1.J200106 as tb1_J200106"
        sqlCmd = sqlCmd & ",tb1.J200107 as tb1_J200107"
        sqlCmd = sqlCmd & ",tb1.J200108 as tb1_J200108"
        sqlCmd = sqlCmd & ",tb1.J200109 as tb1_J200109"
        sqlCmd = sqlCmd & ",tb1.J200201 as tb1_J200201"
        sqlCmd = sqlCmd & ",tb1.J200202 as tb1_J200202"
        sqlCmd = sqlCmd & ",tb1.J200203 as tb1_J200203"
        sqlCmd = sqlCmd & ",tb1.J200204 as tb1_J200204"
        sqlCmd = sqlCmd & ",tb1.J200205 as tb1_J200205"
        sqlCmd = sqlCmd & ",tb1.J200206 as tb1_J200206"
        sqlCmd = sqlCmd & ",tb1.J200207 as tb1_J200207"
        sqlCmd = sqlCmd & ",tb1.J200208 as tb1_J200208"
        sqlCmd = sqlCmd & ",tb1.J200209 as tb1_J200209"
        sqlCmd = sqlCmd & ",tb1.J200301 as tb1_J200301"
        sqlCmd = sqlCmd & ",tb1.J200302 as tb1_J200302"
        sqlCmd = sqlCmd & ",tb1.J200303 as tb1_J200303"
        sqlCmd = sqlCmd & ",tb1.J200304 as tb1_J200304"
        sqlCmd = sqlCmd & ",tb1.J200305 as tb1_J200305"
        sqlCmd = sqlCmd & ",tb1.J200306 as tb1_J200306"
        sqlCmd = sqlCmd & ",tb1.J200307 as tb1_J200307"
        sqlCmd = sqlCmd & ",tb1.J200308 as tb1_J200308"
        sqlCmd = sqlCmd & ",tb1.J200309 as tb1_J200309"
        sqlCmd = sqlCmd & ",tb1.J200401 as tb1_J200401"
        sqlCmd = sqlCmd & ",tb1.J200402 as tb1_J200402"
        sqlCmd = sqlCmd & ",tb1.J200403 as tb1_J200403"
        sqlCmd = sqlCmd & ",tb1.J200404 as tb1_J200404"
        sqlCmd = sqlCmd & ",tb1.J200405 as tb1_J200405"
        sqlCmd = sqlCmd & ",tb1.J200406 as tb1_J200406"
        sqlCmd = sqlCmd & ",tb1.J200407 as tb1_J200407"
        sqlCmd = sqlCmd & ",tb1.J200408 as tb1_J200408"
        sqlCmd = sqlCmd & ",tb1.J200409 as tb1_J200409"
        sqlCmd = sqlCmd & ",tb1.J204001 as tb1_J204001"
        sqlCmd = sqlCmd & ",tb1.J204002 as tb1_J204002"
        sqlCmd = sqlCmd & ",tb1.J204003 as tb1_J204003"
        sqlCmd = sqlCmd & ",tb1.J204004 as tb1_J204004"
        sqlCmd = sqlCmd & ",tb1.J204005 as tb1_J204005"
        sqlCmd = sqlCmd & ",tb1.J204006 as tb1_J204006"
        sqlCmd = sqlCmd & ",tb1.J204007 as tb1_J204007"
        sqlCmd = sqlCmd & ",tb1.J204008 as tb1_J204008"
        sqlCmd = sqlCmd & ",tb1.J204009 as tb1_J204009"
        sqlCmd = sqlCmd & ",tb1.J204101 as tb1_J204101"
        sqlCmd = sqlCmd & ",tb1.J204102 as tb1_J204102"
        sqlCmd = sqlCmd & ",tb1.J204103 as tb1_J204103"
        sqlCmd = sqlCmd & ",tb1.J204104 as tb1_J204104"
        sqlCmd = sqlCmd & ",tb1.J204105 as tb1_J204105"
        sqlCmd = sqlCmd & ",tb1.J204106 as tb1_J204106"
        sqlCmd = sqlCmd & ",tb1.J204107 as tb1_J204107"
        sqlCmd = sqlCmd & ",tb1.J204108 as tb1_J204108"
        sqlCmd = sqlCmd & ",tb1.J204109 as tb1_J204109"
        sqlCmd = sqlCmd & ",tb1.J204401 as tb1_J204401"
        sqlCmd = sqlCmd & ",tb1.J204402 as tb1_J204402"
        sqlCmd = sqlCmd & ",tb1.J204403 as tb1_J204403"
        sqlCmd = sqlCmd & ",tb1.J204404 as tb1_J204404"
        sqlCmd = sqlCmd & ",tb1.J204405 as tb1_J204405"
        sqlCmd = sqlCmd & ",tb1.J204406 as tb1_J204406"
        sqlCmd = sqlCmd & ",tb1.J204407 as tb1_J204407"
        sqlCmd = sqlCmd & ",tb1.J204408 as tb1_J204408"
        sqlCmd = sqlCmd & ",tb1.J204409 as tb1_J204409"
        sqlCmd = sqlCmd & ",tb1.J204501 as tb1_J204501"
        sqlCmd = sqlCmd & ",tb1.J204502 as tb1_J204502"
        sqlCmd = sqlCmd & ",tb1.J204503 as tb1_J204503"
        sqlCmd = sqlCmd & ",tb1.J204504 as tb1_J204504"
        sqlCmd = sqlCmd & ",tb1.J204505 as tb1_J204505"
        sqlCmd = sqlCmd & ",tb1.J204506 as tb1_J204506"
        sqlCmd = sqlCmd & ",tb1.J204507 as tb1_J204507"
        sqlCmd = sqlCmd & ",tb1.J204508 as tb1_J204508"
        sqlCmd = sqlCmd & ",tb1.J204509 as tb1_J204509"
        sqlCmd = sqlCmd & ",tb1.J2201 as tb1_J2201"
        sqlCmd = sqlCmd & ",tb1.J2205 as tb1_J2205"
        sqlCmd = sqlCmd & ",tb1.J2211 as tb1_J2211"
        sqlCmd = sqlCmd & ",tb1.J2215 as tb1_J2215"
        ' The alias tb1 is what the where clause and the correlated subquery on 保険者マスタ refer to,
        ' through tb1.TCD and tb1.HCD. Those references depend on this alias staying the same.
        sqlCmd = sqlCmd & " from JISY07001 as tb1"
        ' gikbn1 decides which HCD values are selected. With 0, only the single insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, every insurer whose 保険者マスタ row has SEL = 1 is taken. Any
        ' other value matches no record. The SEL subquery must yield one value per TCD and HCD.
        ' HCD is limited to 1 through 299 and DIV to 2, so records of other divisions are never
        ' touched.
        sqlCmd = sqlCmd & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                          " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                          " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1)) " &
                          " and " & " tb1.HCD between 001 and 299 " &
                          " and " & " tb1.DIV = 02 "
        ' Everything from the query onward runs inside the Try. A failure while reading, in any
        ' Refer2 lookup, or in any UPDATE is therefore wrapped and rethrown by the Catch below.
        Try
            ' updCmd is rebuilt from the start on every pass of the loop, so no text from the
            ' previous record carries over into the next statement.
            Dim updCmd As String
            ' The finished text is run as one statement, and db.ExecuteSql2 hands back an open
            ' OdbcDataReader. This function disposes it in the Finally block once the loop ends or
            ' fails.
            rs = db.ExecuteSql2(sqlCmd)
            ' Finding no matching record is not an error. The loop is skipped and the function
            ' still returns True.
            If rs.HasRows = True Then
                ' Read advances one row per pass and returns False after the last row, so each
                ' matching record is handled once, in whatever order the database returns them.
                While rs.Read()
                    Dim nendo As Date = rs("tb1_NENDO")
                    ' Both figures are column formulas evaluated on JISY092 for the same fiscal
                    ' year, prefecture and insurer as the current record. J1021 nets J0011, J0071
                    ' and J0171 against J0015, J0075 and J0175. J1031 does the same over five
                    ' column pairs. For example, J0011 = 500 and J0015 = 100 with the other
                    ' columns at zero give J1021 = 400.
                    Dim J1021 As Decimal = Refer2("JISY092", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    ' For example, J0031 = 300 and J0035 = 50 with the other eight columns at zero
                    ' give J1031 = 250. The fourth argument is passed as an empty string in all
                    ' four Refer2 lookups in this loop.
                    Dim J1031 As Decimal = Refer2("JISY092", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")

                    Dim J100101 As String = rs("tb1_J100101")
                    Dim J100102 As String = rs("tb1_J100102")
                    Dim J100103 As String = rs("tb1_J100103")
                    Dim J100104 As String = rs("tb1_J100104")
                    Dim J100105 As String = rs("tb1_J100105")
                    Dim J100106 As String = rs("tb1_J100106")
                    Dim J100107 As String = rs("tb1_J100107")
                    Dim J100108 As String = rs("tb1_J100108")
                    Dim J100109 As String = rs("tb1_J100109")
                    Dim J100110 As String = rs("tb1_J100110")
                    Dim J100111 As String = rs("tb1_J100111")
                    Dim J100112 As String = rs("tb1_J100112")
                    Dim J100113 As String = rs("tb1_J100113")
                    Dim J100114 As String = rs("tb1_J100114")
                    Dim J100115 As String = rs("tb1_J100115")

                    ' Each column is converted to Decimal when it is assigned. A NULL value throws
                    ' at this point, which ends the loop and leaves through the Catch below.
                    Dim J104101 As Decimal = rs("tb1_J104101")
                    Dim J104102 As Decimal = rs("tb1_J104102")
                    Dim J104103 As Decimal = rs("tb1_J104103")
                    Dim J104104 As Decimal = rs("tb1_J104104")
                    Dim J104105 As Decimal = rs("tb1_J104105")
                    Dim J104106 As Decimal = rs("tb1_J104106")
                    Dim J104107 As Decimal = rs("tb1_J104107")
                    Dim J104108 As Decimal = rs("tb1_J104108")
                    Dim J104109 As Decimal = rs("tb1_J104109")
                    Dim J104110 As Decimal = rs("tb1_J104110")
                    Dim J104111 As Decimal = rs("tb1_J104111")
                    Dim J104112 As Decimal = rs("tb1_J104112")
                    Dim J104113 As Decimal = rs("tb1_J104113")
                    Dim J104114 As Decimal = rs("tb1_J104114")
                    Dim J104115 As Decimal = rs("tb1_J104115")

                    Dim J104401 As Decimal = rs("tb1_J104401")
                    Dim J104402 As Decimal = rs("tb1_J104402")
                    Dim J104403 As Decimal = rs("tb1_J104403")
                    Dim J104404 As Decimal = rs("tb1_J104404")
                    Dim J104405 As Decimal = rs("tb1_J104405")
                    Dim J104406 As Decimal = rs("tb1_J104406")
                    Dim J104407 As Decimal = rs("tb1_J104407")
                    Dim J104408 As Decimal = rs("tb1_J104408")
                    Dim J104409 As Decimal = rs("tb1_J104409")
                    Dim J104410 As Decimal = rs("tb1_J104410")
                    Dim J104411 As Decimal = rs("tb1_J104411")
                    Dim J104412 As Decimal = rs("tb1_J104412")
                    Dim J104413 As Decimal = rs("tb1_J104413")
                    Dim J104414 As Decimal = rs("tb1_J104414")
                    Dim J104415 As Decimal = rs("tb1_J104415")

                    ' The fifteen J1045 columns read here feed J1205 below, just as the J1041
                    ' columns above feed J1201.
                    Dim J104501 As Decimal = rs("tb1_J104501")
                    Dim J104502 As Decimal = rs("tb1_J104502")
                    Dim J104503 As Decimal = rs("tb1_J104503")
                    Dim J104504 As Decimal = rs("tb1_J104504")
                    Dim J104505 As Decimal = rs("tb1_J104505")
                    Dim J104506 As Decimal = rs("tb1_J104506")
                    Dim J104507 As Decimal = rs("tb1_J104507")
                    Dim J104508 As Decimal = rs("tb1_J104508")
                    Dim J104509 As Decimal = rs("tb1_J104509")
                    Dim J104510 As Decimal = rs("tb1_J104510")
                    Dim J104511 As Decimal = rs("tb1_J104511")
                    Dim J104512 As Decimal = rs("tb1_J104512")
                    Dim J104513 As Decimal = rs("tb1_J104513")
                    Dim J104514 As Decimal = rs("tb1_J104514")
                    Dim J104515 As Decimal = rs("tb1_J104515")

                    ' J1201 is the plain sum of J104101 through J104115. For example, 10 in each
                    ' of the fifteen columns gives 150. The UPDATE writes the same sum inline, and
                    ' this local is used only for J1211.
                    Dim J1201 As Decimal = J104101 + J104102 + J104103 + J104104 + J104105 + J104106 + J104107 + J104108 + J104109 +
                                           J104110 + J104111 + J104112 + J104113 + J104114 + J104115
                    ' J1205 sums J104501 through J104515 in the same way. This local is used only
                    ' for J1215.
                    Dim J1205 As Decimal = J104501 + J104502 + J104503 + J104504 + J104505 + J104506 + J104507 + J104508 + J104509 +
                                           J104510 + J104511 + J104512 + J104513 + J104514 + J104515

                    ' The 2-series figures use the same two formulas as J1021 and J1031, but they
                    ' read from JISY0922 instead of JISY092.
                    Dim J2021 As Decimal = Refer2("JISY0922", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")
                    ' This is the same five-pair formula, evaluated on JISY0922. With J0031 = 300,
                    ' J0035 = 50 and the rest at zero there, it also gives 250.
                    Dim J2031 As Decimal = Refer2("JISY0922", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD"), "")

                    Dim J200101 As String = rs("tb1_J200101")
                    Dim J200102 As String = rs("tb1_J200102")
                    Dim J200103 As String = rs("tb1_J200103")
                    Dim J200104 As String = rs("tb1_J200104")
                    Dim J200105 As String = rs("tb1_J200105")
                    Dim J200106 As String = rs("tb1_J200106")
                    Dim J200107 As String = rs("tb1_J200107")
                    Dim J200108 As String = rs("tb1_J200108")
                    Dim J200109 As String = rs("tb1_J200109")

                    ' These nine columns feed J2201. The select list carries only 01 through 09
                    ' for this group, so a lookup of tb1_J204110 would find no such column and
                    ' throw.
                    Dim J204101 As Decimal = rs("tb1_J204101")
                    Dim J204102 As Decimal = rs("tb1_J204102")
                    Dim J204103 As Decimal = rs("tb1_J204103")
                    Dim J204104 As Decimal = rs("tb1_J204104")
                    Dim J204105 As Decimal = rs("tb1_J204105")
                    Dim J204106 As Decimal = rs("tb1_J204106")
                    Dim J204107 As Decimal = rs("tb1_J204107")
                    Dim J204108 As Decimal = rs("tb1_J204108")
                    Dim J204109 As Decimal = rs("tb1_J204109")

                    Dim J204401 As Decimal = rs("tb1_J204401")
                    Dim J204402 As Decimal = rs("tb1_J204402")
                    Dim J204403 As Decimal = rs("tb1_J204403")
                    Dim J204404 As Decimal = rs("tb1_J204404")
                    Dim J204405 As Decimal = rs("tb1_J204405")
                    Dim J204406 As Decimal = rs("tb1_J204406")
                    Dim J204407 As Decimal = rs("tb1_J204407")
                    Dim J204408 As Decimal = rs("tb1_J204408")
                    Dim J204409 As Decimal = rs("tb1_J204409")

                    ' These nine J2045 columns feed J2205 in the same way that the J2041 columns
                    ' feed J2201.
                    Dim J204501 As Decimal = rs("tb1_J204501")
                    Dim J204502 As Decimal = rs("tb1_J204502")
                    Dim J204503 As Decimal = rs("tb1_J204503")
                    Dim J204504 As Decimal = rs("tb1_J204504")
                    Dim J204505 As Decimal = rs("tb1_J204505")
                    Dim J204506 As Decimal = rs("tb1_J204506")
                    Dim J204507 As Decimal = rs("tb1_J204507")
                    Dim J204508 As Decimal = rs("tb1_J204508")
                    Dim J204509 As Decimal = rs("tb1_J204509")

                    ' The 2-series totals cover only columns 01 through 09, while the 1-series
                    ' totals cover 01 through 15. If either range changes, the select list, the
                    ' reads, these sums and the UPDATE must all change together.
                    Dim J2201 As Decimal = J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109
                    ' For example, 5 in each of J204501 through J204509 gives J2205 = 45.
                    Dim J2205 As Decimal = J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509

                    ' Each record gets its own UPDATE as soon as it is read, while the reader is
                    ' still open. If an exception stops the loop, the updates for the earlier
                    ' records have already been sent.
                    updCmd = "UPDATE JISY07001 SET "
                    ' The & operator turns each Decimal into text, so the SET list carries literal
                    ' numbers and not parameters. A wrong column name here makes the whole UPDATE
                    ' fail, which ends the loop through the Catch.
                    updCmd = updCmd & " J1021 =  " & J1021
                    updCmd = updCmd & ",J1031 =  " & J1031
                    ' Because + binds tighter than &, the fifteen Decimal terms are added first
                    ' and only the total is appended as text. This is the same value as the local
                    ' J1201. For example, 10, 20 and 30 in the first three columns with the rest
                    ' zero write J1201 = 60.
                    updCmd = updCmd & ",J1201 =  " & J104101 + J104102 + J104103 + J104104 + J104105 + J104106 + J104107 + J104108 + J104109 +
                                                     J104110 + J104111 + J104112 + J104113 + J104114 + J104115
                    ' The same precedence applies as on the J1201 line. The fifteen J1045 terms
                    ' are summed first, which gives the same value as the local J1205.
                    updCmd = updCmd & ",J1205 =  " & J104501 + J104502 + J104503 + J104504 + J104505 + J104506 + J104507 + J104508 + J104509 +
                                                     J104510 + J104511 + J104512 + J104513 + J104514 + J104515
                    ' J1211 and J1215 add the two contribution figures to the 1201 or 1205 total.
                    ' For example, J1021 = 100, J1031 = 50 and J1201 = 60 give J1211 = 210.
                    updCmd = updCmd & ",J1211 =  " & J1021 + J1031 + J1201
                    ' J1215 uses the 1205 total in place of the 1201 total. For example, J1021 =
                    ' 100, J1031 = 50 and J1205 = 40 give J1215 = 190.
                    updCmd = updCmd & ",J1215 =  " & J1021 + J1031 + J1205
                    ' The two JISY0922 figures are written exactly as Refer2 returned them, with
                    ' no local adjustment.
                    updCmd = updCmd & ",J2021 =  " & J2021
                    updCmd = updCmd & ",J2031 =  " & J2031
                    ' This sum has nine terms, matching the local J2201, and + again binds before
                    ' &, so only the total becomes text.
                    updCmd = updCmd & ",J2201 =  " & J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109
                    updCmd = updCmd & ",J2205 =  " & J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509
                    ' For example, J2021 = 30, J2031 = 20 and J2201 = 45 give J2211 = 95. The next
                    ' line does the same with J2205 in place of J2201.
                    updCmd = updCmd & ",J2211 =  " & J2021 + J2031 + J2201
                    updCmd = updCmd & ",J2215 =  " & J2021 + J2031 + J2205
                    ' PKSEQ picks the single record just read. Only the twelve total columns are
                    ' written, and the detail columns stay as they were read.
                    updCmd += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"
                    ' The finished statement is sent once per record, before the next Read. Its
                    ' result is not examined here, so only an exception from this call stops the
                    ' loop.
                    db.ExecuteSql(updCmd)
                End While
            End If
            ' This line is reached only when the loop runs past the last row with no exception. An
            ' exception anywhere before it skips this line, and the Catch rethrows instead.
            J06003更51 = True
        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception remains
            ' available as InnerException.
            Throw New Exception("J06003更51 " & ex.Message, ex)
        Finally
            ' rs is still Nothing when ExecuteSql2 itself fails, so it is checked before Dispose.
            If rs IsNot Nothing Then
                ' Disposing closes the reader. This runs after a normal finish and after a rethrow
                ' from the Catch alike.
                rs.Dispose()
            End If
        End Try
    End Function

End Class
