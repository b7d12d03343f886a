' Clears a fixed block of columns in JISY07001 for the rows picked out by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and either gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or the SEL flag in 保険者マスタ. J06003更CL1 builds and runs one SELECT that
' names every affected column. It then reads the result row by row and sends a separate UPDATE for
' each row, matched on PKSEQ, which sets 150 columns to '' and 90 to 0. The reader stays open
' while those updates run and is disposed only as the method leaves. Any error from the query or
' from an update is wrapped with the method name and rethrown.
Imports System.Data.Odbc
Imports System.Math
Imports System.Linq
Imports System.Web
Partial Public Class ClsKousin


    ''' <summary>
    ''' Blanks text fields and zeroes numeric fields in the JISY07001 rows chosen by the WHERE
    ''' clause below. gikbn1 = 0 clears the rows for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ only. gikbn1 = 1 clears every HCD
    ''' flagged SEL = 1 in 保険者マスタ. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the
    ''' call; they are read here and never changed.
    ''' </summary>
    Function J06003更CL1(gikbn1 As Integer) As Boolean


        ' Declared before Try and set to Nothing so that Finally can test and dispose it.
        Dim reader As OdbcDataReader = Nothing


        ' Reset at the top of every loop pass to "UPDATE JISY07001 SET ", so no text from one
        ' row's statement carries into the next row's statement.
        Dim UPDSQL As String
        ' Holds the single SELECT. It is fully built before the reader is opened and is not
        ' changed afterwards.
        Dim strsql As String
        ' Starts as False, but the only Return comes after it is set to True, and the Catch
        ' rethrows instead of returning, so the caller never sees this initial value.
        Dim Rtn As Boolean = False


        ' The Try covers building the query, opening the reader and every update. A failure in any
        ' of these reaches the one Catch below, and the Finally still runs to dispose the reader.
        Try

            ' The loop uses tb1_PKSEQ from each result row. The other columns listed match the
            ' groups the update clears.
            strsql = "select "
            ' Each column gets a tb1_ alias, and the loop later looks up PKSEQ by the name
            ' tb1_PKSEQ, so changing this alias needs the same change where the update's WHERE is
            ' built. The list holds seven leading columns, PKSEQ through CHKKEY, then sixteen
            ' groups of fifteen, 247 columns in all. The groups come in the same order as the
            ' assignments in the UPDATE.
            strsql += " tb1.PKSEQ as tb1_PKSEQ"
            strsql += ",tb1.NENDO as tb1_NENDO"
            strsql += ",tb1.TUKI as tb1_TUKI"
            strsql += ",tb1.TCD as tb1_TCD"
            strsql += ",tb1.HCD as tb1_HCD"
            strsql += ",tb1.DIV as tb1_DIV"
            strsql += ",tb1.CHKKEY as tb1_CHKKEY"
            strsql += ",tb1.J100101 as tb1_J100101"
            strsql += ",tb1.J100102 as tb1_J100102"
            strsql += ",tb1.J100103 as tb1_J100103"
            strsql += ",tb1.J100104 as tb1_J100104"
            strsql += ",tb1.J100105 as tb1_J100105"
            strsql += ",tb1.J100106 as tb1_J100106"
            strsql += ",tb1.J100107 as tb1_J100107"
            strsql += ",tb1.J100108 as tb1_J100108"
            strsql += ",tb1.J100109 as tb1_J100109"
            strsql += ",tb1.J100110 as tb1_J100110"
            strsql += ",tb1.J100111 as tb1_J100111"
            strsql += ",tb1.J100112 as tb1_J100112"
            strsql += ",tb1.J100113 as tb1_J100113"
            strsql += ",tb1.J100114 as tb1_J100114"
            strsql += ",tb1.J100115 as tb1_J100115"
            strsql += ",tb1.J100201 as tb1_J100201"
            strsql += ",tb1.J100202 as tb1_J100202"
            strsql += ",tb1.J100203 as tb1_J100203"
            strsql += ",tb1.J100204 as tb1_J100204"
            strsql += ",tb1.J100205 as tb1_J100205"
            strsql += ",tb1.J100206 as tb1_J100206"
            strsql += ",tb1.J100207 as tb1_J100207"
            strsql += ",tb1.J100208 as tb1_J100208"
            strsql += ",tb1.J100209 as tb1_J100209"
            strsql += ",tb1.J100210 as tb1_J100210"
            strsql += ",tb1.J100211 as tb1_J100211"
            strsql += ",tb1.J100212 as tb1_J100212"
            strsql += ",tb1.J100213 as tb1_J100213"
            strsql += ",tb1.J100214 as tb1_J100214"
            strsql += ",tb1.J100215 as tb1_J100215"
            strsql += ",tb1.J100301 as tb1_J100301"
            strsql += ",tb1.J100302 as tb1_J100302"
            strsql += ",tb1.J100303 as tb1_J100303"
            strsql += ",tb1.J100304 as tb1_J100304"
            strsql += ",tb1.J100305 as tb1_J100305"
            strsql += ",tb1.J100306 as tb1_J100306"
            strsql += ",tb1.J100307 as tb1_J100307"
            strsql += ",tb1.J100308 as tb1_J100308"
            strsql += ",tb1.J100309 as tb1_J100309"
            strsql += ",tb1.J100310 as tb1_J100310"
            strsql += ",tb1.J100311 as tb1_J100311"
            strsql += ",tb1.J100312 as tb1_J100312"
            strsql += ",tb1.J100313 as tb1_J100313"
            strsql += ",tb1.J100314 as tb1_J100314"
            strsql += ",tb1.J100315 as tb1_J100315"
            ' J1004 is the last of the four consecutive groups J1001 to J1004. The list then jumps
            ' to J1040.
            strsql += ",tb1.J100401 as tb1_J100401"
            strsql += ",tb1.J100402 as tb1_J100402"
            strsql += ",tb1.J100403 as tb1_J100403"
            strsql += ",tb1.J100404 as tb1_J100404"
            strsql += ",tb1.J100405 as tb1_J100405"
            strsql += ",tb1.J100406 as tb1_J100406"
            strsql += ",tb1.J100407 as tb1_J100407"
            strsql += ",tb1.J100408 as tb1_J100408"
            strsql += ",tb1.J100409 as tb1_J100409"
            strsql += ",tb1.J100410 as tb1_J100410"
            strsql += ",tb1.J100411 as tb1_J100411"
            strsql += ",tb1.J100412 as tb1_J100412"
            strsql += ",tb1.J100413 as tb1_J100413"
            strsql += ",tb1.J100414 as tb1_J100414"
            strsql += ",tb1.J100415 as tb1_J100415"
            ' After J1004 the J1 half has J1040, J1041, J1044 and J1045. No J1042 or J1043 column
            ' is named here or in the UPDATE, so this method leaves any such columns alone.
            strsql += ",tb1.J104001 as tb1_J104001"
            strsql += ",tb1.J104002 as tb1_J104002"
            strsql += ",tb1.J104003 as tb1_J104003"
            strsql += ",tb1.J104004 as tb1_J104004"
            strsql += ",tb1.J104005 as tb1_J104005"
            strsql += ",tb1.J104006 as tb1_J104006"
            strsql += ",tb1.J104007 as tb1_J104007"
            strsql += ",tb1.J104008 as tb1_J104008"
            strsql += ",tb1.J104009 as tb1_J104009"
            strsql += ",tb1.J104010 as tb1_J104010"
            strsql += ",tb1.J104011 as tb1_J104011"
            strsql += ",tb1.J104012 as tb1_J104012"
            strsql += ",tb1.J104013 as tb1_J104013"
            strsql += ",tb1.J104014 as tb1_J104014"
            strsql += ",tb1.J104015 as tb1_J104015"
            strsql += ",tb1.J104101 as tb1_J104101"
            strsql += ",tb1.J104102 as tb1_J104102"
            strsql += ",tb1.J104103 as tb1_J104103"
            strsql += ",tb1.J104104 as tb1_J104104"
            strsql += ",tb1.J104105 as tb1_J104105"
            strsql += ",tb1.J104106 as tb1_J104106"
            strsql += ",tb1.J104107 as tb1_J104107"
            strsql += ",tb1.J104108 as tb1_J104108"
            strsql += ",tb1.J104109 as tb1_J104109"
            strsql += ",tb1.J104110 as tb1_J104110"
            strsql += ",tb1.J104111 as tb1_J104111"
            strsql += ",tb1.J104112 as tb1_J104112"
            strsql += ",tb1.J104113 as tb1_J104113"
            strsql += ",tb1.J104114 as tb1_J104114"
            strsql += ",tb1.J104115 as tb1_J104115"
            strsql += ",tb1.J104401 as tb1_J104401"
            strsql += ",tb1.J104402 as tb1_J104402"
            strsql += ",tb1.J104403 as tb1_J104403"
            strsql += ",tb1.J104404 as tb1_J104404"
            strsql += ",tb1.J104405 as tb1_J104405"
            strsql += ",tb1.J104406 as tb1_J104406"
            strsql += ",tb1.J104407 as tb1_J104407"
            strsql += ",tb1.J104408 as tb1_J104408"
            strsql += ",tb1.J104409 as tb1_J104409"
            strsql += ",tb1.J104410 as tb1_J104410"
            strsql += ",tb1.J104411 as tb1_J104411"
            strsql += ",tb1.J104412 as tb1_J104412"
            strsql += ",tb1.J104413 as tb1_J104413"
            strsql += ",tb1.J104414 as tb1_J104414"
            strsql += ",tb1.J104415 as tb1_J104415"
            strsql += ",tb1.J104501 as tb1_J104501"
            strsql += ",tb1.J104502 as tb1_J104502"
            strsql += ",tb1.J104503 as tb1_J104503"
            strsql += ",tb1.J104504 as tb1_J104504"
            strsql += ",tb1.J104505 as tb1_J104505"
            strsql += ",tb1.J104506 as tb1_J104506"
            strsql += ",tb1.J104507 as tb1_J104507"
            strsql += ",tb1.J104508 as tb1_J104508"
            strsql += ",tb1.J104509 as tb1_J104509"
            strsql += ",tb1.J104510 as tb1_J104510"
            strsql += ",tb1.J104511 as tb1_J104511"
            strsql += ",tb1.J104512 as tb1_J104512"
            strsql += ",tb1.J104513 as tb1_J104513"
            strsql += ",tb1.J104514 as tb1_J104514"
            strsql += ",tb1.J104515 as tb1_J104515"
            ' The J2 half starts here with the same eight group suffixes as the J1 half, so each
            ' J1xxxx column has a J2xxxx twin in both this list and the UPDATE.
            strsql += ",tb1.J200101 as tb1_J200101"
            strsql += ",tb1.J200102 as tb1_J200102"
            strsql += ",tb1.J200103 as tb1_J200103"
            strsql += ",tb1.J200104 as tb1_J200104"
            strsql += ",tb1.J200105 as tb1_J200105"
            strsql += ",tb1.J200106 as tb1_J200106"
            strsql += ",tb1.J200107 as tb1_J200107"
            strsql += ",tb1.J200108 as tb1_J200108"
            strsql += ",tb1.J200109 as tb1_J200109"
            strsql += ",tb1.J200110 as tb1_J200110"
            strsql += ",tb1.J200111 as tb1_J200111"
            strsql += ",tb1.J200112 as tb1_J200112"
            strsql += ",tb1.J200113 as tb1_J200113"
            strsql += ",tb1.J200114 as tb1_J200114"
            strsql += ",tb1.J200115 as tb1_J200115"
            strsql += ",tb1.J200201 as tb1_J200201"
            strsql += ",tb1.J200202 as tb1_J200202"
            strsql += ",tb1.J200203 as tb1_J200203"
            strsql += ",tb1.J200204 as tb1_J200204"
            strsql += ",tb1.J200205 as tb1_J200205"
            strsql += ",tb1.J200206 as tb1_J200206"
            strsql += ",tb1.J200207 as tb1_J200207"
            strsql += ",tb1.J200208 as tb1_J200208"
            strsql += ",tb1.J200209 as tb1_J200209"
            strsql += ",tb1.J200210 as tb1_J200210"
            strsql += ",tb1.J200211 as tb1_J200211"
            strsql += ",tb1.J200212 as tb1_J200212"
            strsql += ",tb1.J200213 as tb1_J200213"
            strsql += ",tb1.J200214 as tb1_J200214"
            strsql += ",tb1.J200215 as tb1_J200215"
            strsql += ",tb1.J200301 as tb1_J200301"
            strsql += ",tb1.J200302 as tb1_J200302"
            strsql += ",tb1.J200303 as tb1_J200303"
            strsql += ",tb1.J200304 as tb1_J200304"
            strsql += ",tb1.J200305 as tb1_J200305"
            strsql += ",tb1.J200306 as tb1_J200306"
            strsql += ",tb1.J200307 as tb1_J200307"
            strsql += ",tb1.J200308 as tb1_J200308"
            strsql += ",tb1.J200309 as tb1_J200309"
            strsql += ",tb1.J200310 as tb1_J200310"
            strsql += ",tb1.J200311 as tb1_J200311"
            strsql += ",tb1.J200312 as tb1_J200312"
            strsql += ",tb1.J200313 as tb1_J200313"
            strsql += ",tb1.J200314 as tb1_J200314"
            strsql += ",tb1.J200315 as tb1_J200315"
            strsql += ",tb1.J200401 as tb1_J200401"
            strsql += ",tb1.J200402 as tb1_J200402"
            strsql += ",tb1.J200403 as tb1_J200403"
            strsql += ",tb1.J200404 as tb1_J200404"
            strsql += ",tb1.J200405 as tb1_J200405"
            strsql += ",tb1.J200406 as tb1_J200406"
            strsql += ",tb1.J200407 as tb1_J200407"
            strsql += ",tb1.J200408 as tb1_J200408"
            strsql += ",tb1.J200409 as tb1_J200409"
            strsql += ",tb1.J200410 as tb1_J200410"
            strsql += ",tb1.J200411 as tb1_J200411"
            strsql += ",tb1.J200412 as tb1_J200412"
            strsql += ",tb1.J200413 as tb1_J200413"
            strsql += ",tb1.J200414 as tb1_J200414"
            strsql += ",tb1.J200415 as tb1_J200415"
            strsql += ",tb1.J204001 as tb1_J204001"
            strsql += ",tb1.J204002 as tb1_J204002"
            strsql += ",tb1.J204003 as tb1_J204003"
            strsql += ",tb1.J204004 as tb1_J204004"
            strsql += ",tb1.J204005 as tb1_J204005"
            strsql += ",tb1.J204006 as tb1_J204006"
            strsql += ",tb1.J204007 as tb1_J204007"
            strsql += ",tb1.J204008 as tb1_J204008"
            strsql += ",tb1.J204009 as tb1_J204009"
            strsql += ",tb1.J204010 as tb1_J204010"
            strsql += ",tb1.J204011 as tb1_J204011"
            strsql += ",tb1.J204012 as tb1_J204012"
            strsql += ",tb1.J204013 as tb1_J204013"
            strsql += ",tb1.J204014 as tb1_J204014"
            strsql += ",tb1.J204015 as tb1_J204015"
            strsql += ",tb1.J204101 as tb1_J204101"
            strsql += ",tb1.J204102 as tb1_J204102"
            strsql += ",tb1.J204103 as tb1_J204103"
            strsql += ",tb1.J204104 as tb1_J204104"
            strsql += ",tb1.J204105 as tb1_J204105"
            strsql += ",tb1.J204106 as tb1_J204106"
            strsql += ",tb1.J204107 as tb1_J204107"
            strsql += ",tb1.J204108 as tb1_J204108"
            strsql += ",tb1.J204109 as tb1_J204109"
            strsql += ",tb1.J204110 as tb1_J204110"
            strsql += ",tb1.J204111 as tb1_J204111"
            strsql += ",tb1.J204112 as tb1_J204112"
            strsql += ",tb1.J204113 as tb1_J204113"
            strsql += ",tb1.J204114 as tb1_J204114"
            strsql += ",tb1.J204115 as tb1_J204115"
            strsql += ",tb1.J204401 as tb1_J204401"
            strsql += ",tb1.J204402 as tb1_J204402"
            strsql += ",tb1.J204403 as tb1_J204403"
            strsql += ",tb1.J204404 as tb1_J204404"
            strsql += ",tb1.J204405 as tb1_J204405"
            strsql += ",tb1.J204406 as tb1_J204406"
            strsql += ",tb1.J204407 as tb1_J204407"
            strsql += ",tb1.J204408 as tb1_J204408"
            strsql += ",tb1.J204409 as tb1_J204409"
            strsql += ",tb1.J204410 as tb1_J204410"
            strsql += ",tb1.J204411 as tb1_J204411"
            strsql += ",tb1.J204412 as tb1_J204412"
            strsql += ",tb1.J204413 as tb1_J204413"
            strsql += ",tb1.J204414 as tb1_J204414"
            strsql += ",tb1.J204415 as tb1_J204415"
            strsql += ",tb1.J204501 as tb1_J204501"
            strsql += ",tb1.J204502 as tb1_J204502"
            strsql += ",tb1.J204503 as tb1_J204503"
            strsql += ",tb1.J204504 as tb1_J204504"
            strsql += ",tb1.J204505 as tb1_J204505"
            strsql += ",tb1.J204506 as tb1_J204506"
            strsql += ",tb1.J204507 as tb1_J204507"
            strsql += ",tb1.J204508 as tb1_J204508"
            strsql += ",tb1.J204509 as tb1_J204509"
            strsql += ",tb1.J204510 as tb1_J204510"
            strsql += ",tb1.J204511 as tb1_J204511"
            strsql += ",tb1.J204512 as tb1_J204512"
            strsql += ",tb1.J204513 as tb1_J204513"
            strsql += ",tb1.J204514 as tb1_J204514"
            strsql += ",tb1.J204515 as tb1_J204515"
            ' The alias tb1 is what the 保険者マスタ subquery refers back to (TCD = tb1.TCD and HCD =
            ' tb1.HCD), which makes that lookup run against each candidate row. If no 保険者マスタ row
            ' matches, the subquery yields NULL and NULL = 1 is not true, so that HCD is left
            ' uncleared under gikbn1 = 1. NENDO is compared as a quoted literal, while TCD and HCD
            ' are compared as bare numbers, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must turn into
            ' digits through ToString.
            strsql += " from JISY07001 as tb1"
            ' Row filter: NENDO equals gﾈﾝﾄﾞ, TCD equals gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, HCD lies in 1..299
            ' inclusive and DIV equals 2. gikbn1 then picks one of two branches by comparing
            ' itself to a constant inside the SQL. With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12 the text
            ' reads "(tb1.HCD =  12  and   0 = 0)" and the other branch ends in "0= 1", so only
            ' HCD 12 matches. With gikbn1 = 1 the value of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plays no part, and every
            ' HCD whose 保険者マスタ row has SEL = 1 matches. Any other gikbn1 makes both branches
            ' false, so nothing is cleared and the method still returns True.
            strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " (" &
                                 "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0" & ")" & " or " &
                                 "( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)" &
                                 "  = 1 " & " and   " & gikbn1.ToString & "= 1" & ")" & ")" &
                                 "  and " & " tb1.HCD between 001 and 299" & "  and  tb1.DIV = 02 "



            ' The reader opened here stays positioned on the current row while that row's update
            ' runs. There is no ORDER BY, so rows arrive in whatever order the database returns
            ' them. That order does not change the outcome, because every update writes the same
            ' constants to its own row.
            reader = db.ExecuteSql2(strsql)

            ' With no matching rows, no update runs and the method still returns True.
            If (reader.HasRows = True) Then
                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop. The tb1_PKSEQ value used below always belongs to the row that Read has
                ' just reached.
                Do While reader.Read()

                        ' One statement per row clears every group that the SELECT lists, fifteen
                        ' columns per group with suffixes 01 to 15. Groups J1001–J1004, J1040,
                        ' J2001–J2004 and J2040 get an empty string. Groups J1041, J1044, J1045,
                        ' J2041, J2044 and J2045 get 0. Each literal has to suit its column's
                        ' type, so a column moved between the two kinds needs its literal changed
                        ' as well.
                        UPDSQL = "UPDATE JISY07001 SET "
                        ' Only this first assignment has no leading comma. Every later assignment
                        ' starts with ',' so that the pieces join into one valid SET list.
                        ' Inserting a column ahead of this one means moving the comma as well.
                        ' J1001 fills assignments 1 to 15 of the 240.
                        UPDSQL += " J100101 = ''"
                        UPDSQL += ",J100102 = ''"
                        UPDSQL += ",J100103 = ''"
                        UPDSQL += ",J100104 = ''"
                        UPDSQL += ",J100105 = ''"
                        UPDSQL += ",J100106 = ''"
                        UPDSQL += ",J100107 = ''"
                        UPDSQL += ",J100108 = ''"
                        UPDSQL += ",J100109 = ''"
                        UPDSQL += ",J100110 = ''"
                        UPDSQL += ",J100111 = ''"
                        UPDSQL += ",J100112 = ''"
                        UPDSQL += ",J100113 = ''"
                        UPDSQL += ",J100114 = ''"
                        UPDSQL += ",J100115 = ''"
                        ' J1002 fills assignments 16 to 30 and, like J1001, is set to ''.
                        UPDSQL += ",J100201 = ''"
                        UPDSQL += ",J100202 = ''"
                        UPDSQL += ",J100203 = ''"
                        UPDSQL += ",J100204 = ''"
                        UPDSQL += ",J100205 = ''"
                        UPDSQL += ",J100206 = ''"
                        UPDSQL += ",J100207 = ''"
                        UPDSQL += ",J100208 = ''"
                        UPDSQL += ",J100209 = ''"
                        UPDSQL += ",J100210 = ''"
                        UPDSQL += ",J100211 = ''"
                        UPDSQL += ",J100212 = ''"
                        UPDSQL += ",J100213 = ''"
                        UPDSQL += ",J100214 = ''"
                        UPDSQL += ",J100215 = ''"
                        ' J1003 fills assignments 31 to 45.
                        UPDSQL += ",J100301 = ''"
                        UPDSQL += ",J100302 = ''"
                        UPDSQL += ",J100303 = ''"
                        UPDSQL += ",J100304 = ''"
                        UPDSQL += ",J100305 = ''"
                        UPDSQL += ",J100306 = ''"
                        UPDSQL += ",J100307 = ''"
                        UPDSQL += ",J100308 = ''"
                        UPDSQL += ",J100309 = ''"
                        UPDSQL += ",J100310 = ''"
                        UPDSQL += ",J100311 = ''"
                        UPDSQL += ",J100312 = ''"
                        UPDSQL += ",J100313 = ''"
                        UPDSQL += ",J100314 = ''"
                        UPDSQL += ",J100315 = ''"
                        ' J1004 fills assignments 46 to 60, the last of the four consecutive blank
                        ' groups in the J1 half.
                        UPDSQL += ",J100401 = ''"
                        UPDSQL += ",J100402 = ''"
                        UPDSQL += ",J100403 = ''"
                        UPDSQL += ",J100404 = ''"
                        UPDSQL += ",J100405 = ''"
                        UPDSQL += ",J100406 = ''"
                        UPDSQL += ",J100407 = ''"
                        UPDSQL += ",J100408 = ''"
                        UPDSQL += ",J100409 = ''"
                        UPDSQL += ",J100410 = ''"
                        UPDSQL += ",J100411 = ''"
                        UPDSQL += ",J100412 = ''"
                        UPDSQL += ",J100413 = ''"
                        UPDSQL += ",J100414 = ''"
                        UPDSQL += ",J100415 = ''"

                        ' In both the J1 and J2 halves, the Jxx40 group takes '' while the Jxx41,
                        ' Jxx44 and Jxx45 groups take 0.
                        UPDSQL += ",J104001 = ''"
                        ' J1040 fills assignments 61 to 75. It is the last blank group of the J1
                        ' half, and every later assignment in this half is numeric.
                        UPDSQL += ",J104002 = ''"
                        UPDSQL += ",J104003 = ''"
                        UPDSQL += ",J104004 = ''"
                        UPDSQL += ",J104005 = ''"
                        UPDSQL += ",J104006 = ''"
                        UPDSQL += ",J104007 = ''"
                        UPDSQL += ",J104008 = ''"
                        UPDSQL += ",J104009 = ''"
                        UPDSQL += ",J104010 = ''"
                        UPDSQL += ",J104011 = ''"
                        UPDSQL += ",J104012 = ''"
                        UPDSQL += ",J104013 = ''"
                        UPDSQL += ",J104014 = ''"
                        UPDSQL += ",J104015 = ''"

                        ' Concatenating 0 appends the text "0", giving for example ",J104101 =
                        ' 0". Columns in this and the other numeric groups end up zero rather than
                        ' blank.
                        UPDSQL += ",J104101 =  " & 0
                        UPDSQL += ",J104102 =  " & 0
                        UPDSQL += ",J104103 =  " & 0
                        UPDSQL += ",J104104 =  " & 0
                        UPDSQL += ",J104105 =  " & 0
                        UPDSQL += ",J104106 =  " & 0
                        UPDSQL += ",J104107 =  " & 0
                        UPDSQL += ",J104108 =  " & 0
                        UPDSQL += ",J104109 =  " & 0
                        UPDSQL += ",J104110 =  " & 0
                        UPDSQL += ",J104111 =  " & 0
                        UPDSQL += ",J104112 =  " & 0
                        UPDSQL += ",J104113 =  " & 0
                        UPDSQL += ",J104114 =  " & 0
                        UPDSQL += ",J104115 =  " & 0

                        ' J1044 fills assignments 91 to 105. It follows J1041 directly, just as it
                        ' does in the SELECT.
                        UPDSQL += ",J104401 =  " & 0
                        UPDSQL += ",J104402 =  " & 0
                        UPDSQL += ",J104403 =  " & 0
                        UPDSQL += ",J104404 =  " & 0
                        UPDSQL += ",J104405 =  " & 0
                        UPDSQL += ",J104406 =  " & 0
                        UPDSQL += ",J104407 =  " & 0
                        UPDSQL += ",J104408 =  " & 0
                        UPDSQL += ",J104409 =  " & 0
                        UPDSQL += ",J104410 =  " & 0
                        UPDSQL += ",J104411 =  " & 0
                        UPDSQL += ",J104412 =  " & 0
                        UPDSQL += ",J104413 =  " & 0
                        UPDSQL += ",J104414 =  " & 0
                        UPDSQL += ",J104415 =  " & 0

                        ' J1045 fills assignments 106 to 120 and closes the J1 half at exactly
                        ' half of the 240 assignments.
                        UPDSQL += ",J104501 =  " & 0
                        UPDSQL += ",J104502 =  " & 0
                        UPDSQL += ",J104503 =  " & 0
                        UPDSQL += ",J104504 =  " & 0
                        UPDSQL += ",J104505 =  " & 0
                        UPDSQL += ",J104506 =  " & 0
                        UPDSQL += ",J104507 =  " & 0
                        UPDSQL += ",J104508 =  " & 0
                        UPDSQL += ",J104509 =  " & 0
                        UPDSQL += ",J104510 =  " & 0
                        UPDSQL += ",J104511 =  " & 0
                        UPDSQL += ",J104512 =  " & 0
                        UPDSQL += ",J104513 =  " & 0
                        UPDSQL += ",J104514 =  " & 0
                        UPDSQL += ",J104515 =  " & 0

                        ' The J2 half mirrors the J1 half group for group, with the same blank and
                        ' zero split.
                        UPDSQL += ",J200101 = ''"
                        ' J2001 fills assignments 121 to 135, the same position as J1001 shifted
                        ' by 120.
                        UPDSQL += ",J200102 = ''"
                        UPDSQL += ",J200103 = ''"
                        UPDSQL += ",J200104 = ''"
                        UPDSQL += ",J200105 = ''"
                        UPDSQL += ",J200106 = ''"
                        UPDSQL += ",J200107 = ''"
                        UPDSQL += ",J200108 = ''"
                        UPDSQL += ",J200109 = ''"
                        UPDSQL += ",J200110 = ''"
                        UPDSQL += ",J200111 = ''"
                        UPDSQL += ",J200112 = ''"
                        UPDSQL += ",J200113 = ''"
                        UPDSQL += ",J200114 = ''"
                        UPDSQL += ",J200115 = ''"

                        ' J2002 fills assignments 136 to 150 and is blank, like J1002.
                        UPDSQL += ",J200201 = ''"
                        UPDSQL += ",J200202 = ''"
                        UPDSQL += ",J200203 = ''"
                        UPDSQL += ",J200204 = ''"
                        UPDSQL += ",J200205 = ''"
                        UPDSQL += ",J200206 = ''"
                        UPDSQL += ",J200207 = ''"
                        UPDSQL += ",J200208 = ''"
                        UPDSQL += ",J200209 = ''"
                        UPDSQL += ",J200210 = ''"
                        UPDSQL += ",J200211 = ''"
                        UPDSQL += ",J200212 = ''"
                        UPDSQL += ",J200213 = ''"
                        UPDSQL += ",J200214 = ''"
                        UPDSQL += ",J200215 = ''"

                        ' J2003 fills assignments 151 to 165.
                        UPDSQL += ",J200301 = ''"
                        UPDSQL += ",J200302 = ''"
                        UPDSQL += ",J200303 = ''"
                        UPDSQL += ",J200304 = ''"
                        UPDSQL += ",J200305 = ''"
                        UPDSQL += ",J200306 = ''"
                        UPDSQL += ",J200307 = ''"
                        UPDSQL += ",J200308 = ''"
                        UPDSQL += ",J200309 = ''"
                        UPDSQL += ",J200310 = ''"
                        UPDSQL += ",J200311 = ''"
                        UPDSQL += ",J200312 = ''"
                        UPDSQL += ",J200313 = ''"
                        UPDSQL += ",J200314 = ''"
                        UPDSQL += ",J200315 = ''"

                        ' J2004 fills assignments 166 to 180. Together with J2001 to J2003 it
                        ' corresponds to J1001 to J1004, and all four are set to ''.
                        UPDSQL += ",J200401 = ''"
                        UPDSQL += ",J200402 = ''"
                        UPDSQL += ",J200403 = ''"
                        UPDSQL += ",J200404 = ''"
                        UPDSQL += ",J200405 = ''"
                        UPDSQL += ",J200406 = ''"
                        UPDSQL += ",J200407 = ''"
                        UPDSQL += ",J200408 = ''"
                        UPDSQL += ",J200409 = ''"
                        UPDSQL += ",J200410 = ''"
                        UPDSQL += ",J200411 = ''"
                        UPDSQL += ",J200412 = ''"
                        UPDSQL += ",J200413 = ''"
                        UPDSQL += ",J200414 = ''"
                        UPDSQL += ",J200415 = ''"

                        ' J2040 fills assignments 181 to 195. Like J1040 it gets '' even though
                        ' the groups after it in this half get 0.
                        UPDSQL += ",J204001 = ''"
                        UPDSQL += ",J204002 = ''"
                        UPDSQL += ",J204003 = ''"
                        UPDSQL += ",J204004 = ''"
                        UPDSQL += ",J204005 = ''"
                        UPDSQL += ",J204006 = ''"
                        UPDSQL += ",J204007 = ''"
                        UPDSQL += ",J204008 = ''"
                        UPDSQL += ",J204009 = ''"
                        UPDSQL += ",J204010 = ''"
                        UPDSQL += ",J204011 = ''"
                        UPDSQL += ",J204012 = ''"
                        UPDSQL += ",J204013 = ''"
                        UPDSQL += ",J204014 = ''"
                        UPDSQL += ",J204015 = ''"

                        ' J2041 fills assignments 196 to 210 and is the first of the three zeroed
                        ' groups in the J2 half.
                        UPDSQL += ",J204101 =  " & 0
                        UPDSQL += ",J204102 =  " & 0
                        UPDSQL += ",J204103 =  " & 0
                        UPDSQL += ",J204104 =  " & 0
                        UPDSQL += ",J204105 =  " & 0
                        UPDSQL += ",J204106 =  " & 0
                        UPDSQL += ",J204107 =  " & 0
                        UPDSQL += ",J204108 =  " & 0
                        UPDSQL += ",J204109 =  " & 0
                        UPDSQL += ",J204110 =  " & 0
                        UPDSQL += ",J204111 =  " & 0
                        UPDSQL += ",J204112 =  " & 0
                        UPDSQL += ",J204113 =  " & 0
                        UPDSQL += ",J204114 =  " & 0
                        UPDSQL += ",J204115 =  " & 0

                        ' J2044 fills assignments 211 to 225 and follows J2041 with no J2042 or
                        ' J2043 in between.
                        UPDSQL += ",J204401 =  " & 0
                        UPDSQL += ",J204402 =  " & 0
                        UPDSQL += ",J204403 =  " & 0
                        UPDSQL += ",J204404 =  " & 0
                        UPDSQL += ",J204405 =  " & 0
                        UPDSQL += ",J204406 =  " & 0
                        UPDSQL += ",J204407 =  " & 0
                        UPDSQL += ",J204408 =  " & 0
                        UPDSQL += ",J204409 =  " & 0
                        UPDSQL += ",J204410 =  " & 0
                        UPDSQL += ",J204411 =  " & 0
                        UPDSQL += ",J204412 =  " & 0
                        UPDSQL += ",J204413 =  " & 0
                        UPDSQL += ",J204414 =  " & 0
                        UPDSQL += ",J204415 =  " & 0

                        ' J2045 fills assignments 226 to 240. The final assignment, J204515, has
                        ' no trailing comma, and the WHERE added next begins with a space so that
                        ' it stays separate from the final "0".
                        UPDSQL += ",J204501 =  " & 0
                        UPDSQL += ",J204502 =  " & 0
                        UPDSQL += ",J204503 =  " & 0
                        UPDSQL += ",J204504 =  " & 0
                        UPDSQL += ",J204505 =  " & 0
                        UPDSQL += ",J204506 =  " & 0
                        UPDSQL += ",J204507 =  " & 0
                        UPDSQL += ",J204508 =  " & 0
                        UPDSQL += ",J204509 =  " & 0
                        UPDSQL += ",J204510 =  " & 0
                        UPDSQL += ",J204511 =  " & 0
                        UPDSQL += ",J204512 =  " & 0
                        UPDSQL += ",J204513 =  " & 0
                        UPDSQL += ",J204514 =  " & 0
                        UPDSQL += ",J204515 =  " & 0


                    ' Each selected row is updated on its own, matched by PKSEQ, so the SELECT's
                    ' WHERE clause alone decides which rows get cleared. PKSEQ is placed unquoted,
                    ' which relies on it being numeric.
                    UPDSQL += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                        ' As an example, a row with PKSEQ 57 sends a statement that ends in
                        ' ",J204515 =  0 where PKSEQ = 57;". reader("tb1_PKSEQ") returns an
                        ' Object, which the & operator turns into text before it is added to the
                        ' statement.
                        db.ExecuteSql(UPDSQL)

                Loop

            End If

            ' Reached only after every selected row's update has run. The method either returns
            ' True or throws; it never returns False.
            Rtn = True

            ' The Return sits inside the Try, so the Finally disposes the reader before the caller
            ' receives True.
            Return Rtn

        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed and the original kept as
            ' InnerException. This includes a failure in one update partway through the loop.
            ' Nothing here rolls back rows already cleared by earlier iterations, so a failed call
            ' can leave some rows cleared and others not.
            Throw New Exception("J06003更CL1 " & ex.Message, ex)

        Finally
            ' reader stays Nothing when the query itself throws, hence the check. Otherwise it is
            ' disposed on both the success path and the error path.
            If reader IsNot Nothing Then
                ' Disposing an OdbcDataReader closes it and releases the result set that the
                ' SELECT opened.
                reader.Dispose()
            End If

        End Try
    End Function


End Class
