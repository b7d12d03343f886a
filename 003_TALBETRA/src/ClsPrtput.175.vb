' Copies per-division values from JISY08KF711 into the JISYFINP4 row that has the same NENDO, TCD
' and HCD. One select finds every joined pair whose DIV is between 46 and 60 for the chosen KBN,
' the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and each pair drives one UPDATE statement. DIV
' picks a two-digit column slot (46 gives 01, 60 gives 15), and source columns J0010 to J0019,
' apart from J0016, fill the matching J4010xx to J4019xx columns in that slot. The shared db
' object runs both the select and every update, and the updates are issued while the select's
' reader is still open.
Option Explicit On
Imports System.Data.Odbc
Imports System.Web.HttpContext
Imports System.Math

Partial Public Class ClsPrtput
#Region "確定処理 10"
    ''' <summary>
    ''' Returns True once every matching row has been rewritten, including when the select finds
    ''' nothing. Any failure is rethrown rather than reported as False, so a caller gets either True
    ''' or an exception. g区分 is compared with tb2.KBN as a quoted string literal.
    ''' </summary>
    Public Function J070112FS8(ByVal g区分 As String) As Boolean
        ' Declared outside the Try so that the Finally block can see it even when ExecuteSql2
        ' throws before a reader is assigned.
        Dim objDr As OdbcDataReader = Nothing
        ' The function name is also its return variable. It stays False until the loop finishes,
        ' but the Catch block always rethrows, so the method never actually returns False.
        J070112FS8 = False

        ' The select text is built by concatenation. The loop reads columns through the tb1_ and
        ' tb2_ aliases given here, so renaming an alias means renaming its objDr lookup below as
        ' well.
        Dim SQLstr As String = "select "
        ' NENDO, TCD and HCD identify the target JISYFINP4 row, and the loop reuses these three
        ' values read from tb1 to build the WHERE clause of each UPDATE.
        SQLstr = SQLstr & " tb1.NENDO as tb1_NENDO"
        SQLstr = SQLstr & ",tb1.TCD as tb1_TCD"
        SQLstr = SQLstr & ",tb1.HCD as tb1_HCD"
        ' The tb1 target columns are laid out in the same pattern the updates use: the two digits
        ' after J40 match the source column (J0011 feeds J4011xx), and the last two digits are the
        ' slot chosen by DIV.
        SQLstr = SQLstr & ",tb1.J401001 as tb1_J401001"
        SQLstr = SQLstr & ",tb1.J401002 as tb1_J401002"
        SQLstr = SQLstr & ",tb1.J401003 as tb1_J401003"
        SQLstr = SQLstr & ",tb1.J401004 as tb1_J401004"
        SQLstr = SQLstr & ",tb1.J401005 as tb1_J401005"
        SQLstr = SQLstr & ",tb1.J401006 as tb1_J401006"
        SQLstr = SQLstr & ",tb1.J401007 as tb1_J401007"
        SQLstr = SQLstr & ",tb1.J401008 as tb1_J401008"
        SQLstr = SQLstr & ",tb1.J401009 as tb1_J401009"
        SQLstr = SQLstr & ",tb1.J401010 as tb1_J401010"
        SQLstr = SQLstr & ",tb1.J401011 as tb1_J401011"
        SQLstr = SQLstr & ",tb1.J401012 as tb1_J401012"
        SQLstr = SQLstr & ",tb1.J401013 as tb1_J401013"
        SQLstr = SQLstr & ",tb1.J401014 as tb1_J401014"
        SQLstr = SQLstr & ",tb1.J401015 as tb1_J401015"
        SQLstr = SQLstr & ",tb1.J401101 as tb1_J401101"
        SQLstr = SQLstr & ",tb1.J401102 as tb1_J401102"
        SQLstr = SQLstr & ",tb1.J401103 as tb1_J401103"
        SQLstr = SQLstr & ",tb1.J401104 as tb1_J401104"
        SQLstr = SQLstr & ",tb1.J401105 as tb1_J401105"
        SQLstr = SQLstr & ",tb1.J401106 as tb1_J401106"
        SQLstr = SQLstr & ",tb1.J401107 as tb1_J401107"
        SQLstr = SQLstr & ",tb1.J401108 as tb1_J401108"
        SQLstr = SQLstr & ",tb1.J401109 as tb1_J401109"
        SQLstr = SQLstr & ",tb1.J401110 as tb1_J401110"
        SQLstr = SQLstr & ",tb1.J401111 as tb1_J401111"
        SQLstr = SQLstr & ",tb1.J401112 as tb1_J401112"
        SQLstr = SQLstr & ",tb1.J401113 as tb1_J401113"
        SQLstr = SQLstr & ",tb1.J401114 as tb1_J401114"
        SQLstr = SQLstr & ",tb1.J401115 as tb1_J401115"
        SQLstr = SQLstr & ",tb1.J401201 as tb1_J401201"
        SQLstr = SQLstr & ",tb1.J401202 as tb1_J401202"
        SQLstr = SQLstr & ",tb1.J401203 as tb1_J401203"
        SQLstr = SQLstr & ",tb1.J401204 as tb1_J401204"
        SQLstr = SQLstr & ",tb1.J401205 as tb1_J401205"
        SQLstr = SQLstr & ",tb1.J401206 as tb1_J401206"
        SQLstr = SQLstr & ",tb1.J401207 as tb1_J401207"
        SQLstr = SQLstr & ",tb1.J401208 as tb1_J401208"
        SQLstr = SQLstr & ",tb1.J401209 as tb1_J401209"
        SQLstr = SQLstr & ",tb1.J401210 as tb1_J401210"
        SQLstr = SQLstr & ",tb1.J401211 as tb1_J401211"
        SQLstr = SQLstr & ",tb1.J401212 as tb1_J401212"
        SQLstr = SQLstr & ",tb1.J401213 as tb1_J401213"
        SQLstr = SQLstr & ",tb1.J401214 as tb1_J401214"
        SQLstr = SQLstr & ",tb1.J401215 as tb1_J401215"
        SQLstr = SQLstr & ",tb1.J401301 as tb1_J401301"
        SQLstr = SQLstr & ",tb1.J401302 as tb1_J401302"
        SQLstr = SQLstr & ",tb1.J401303 as tb1_J401303"
        SQLstr = SQLstr & ",tb1.J401304 as tb1_J401304"
        SQLstr = SQLstr & ",tb1.J401305 as tb1_J401305"
        SQLstr = SQLstr & ",tb1.J401306 as tb1_J401306"
        SQLstr = SQLstr & ",tb1.J401307 as tb1_J401307"
        SQLstr = SQLstr & ",tb1.J401308 as tb1_J401308"
        SQLstr = SQLstr & ",tb1.J401309 as tb1_J401309"
        SQLstr = SQLstr & ",tb1.J401310 as tb1_J401310"
        SQLstr = SQLstr & ",tb1.J401311 as tb1_J401311"
        SQLstr = SQLstr & ",tb1.J401312 as tb1_J401312"
        SQLstr = SQLstr & ",tb1.J401313 as tb1_J401313"
        SQLstr = SQLstr & ",tb1.J401314 as tb1_J401314"
        SQLstr = SQLstr & ",tb1.J401315 as tb1_J401315"
        SQLstr = SQLstr & ",tb1.J401401 as tb1_J401401"
        SQLstr = SQLstr & ",tb1.J401402 as tb1_J401402"
        SQLstr = SQLstr & ",tb1.J401403 as tb1_J401403"
        SQLstr = SQLstr & ",tb1.J401404 as tb1_J401404"
        SQLstr = SQLstr & ",tb1.J401405 as tb1_J401405"
        SQLstr = SQLstr & ",tb1.J401406 as tb1_J401406"
        SQLstr = SQLstr & ",tb1.J401407 as tb1_J401407"
        SQLstr = SQLstr & ",tb1.J401408 as tb1_J401408"
        SQLstr = SQLstr & ",tb1.J401409 as tb1_J401409"
        SQLstr = SQLstr & ",tb1.J401410 as tb1_J401410"
        SQLstr = SQLstr & ",tb1.J401411 as tb1_J401411"
        SQLstr = SQLstr & ",tb1.J401412 as tb1_J401412"
        SQLstr = SQLstr & ",tb1.J401413 as tb1_J401413"
        SQLstr = SQLstr & ",tb1.J401414 as tb1_J401414"
        SQLstr = SQLstr & ",tb1.J401415 as tb1_J401415"
        SQLstr = SQLstr & ",tb1.J401501 as tb1_J401501"
        SQLstr = SQLstr & ",tb1.J401502 as tb1_J401502"
        SQLstr = SQLstr & ",tb1.J401503 as tb1_J401503"
        SQLstr = SQLstr & ",tb1.J401504 as tb1_J401504"
        SQLstr = SQLstr & ",tb1.J401505 as tb1_J401505"
        SQLstr = SQLstr & ",tb1.J401506 as tb1_J401506"
        SQLstr = SQLstr & ",tb1.J401507 as tb1_J401507"
        SQLstr = SQLstr & ",tb1.J401508 as tb1_J401508"
        SQLstr = SQLstr & ",tb1.J401509 as tb1_J401509"
        SQLstr = SQLstr & ",tb1.J401510 as tb1_J401510"
        SQLstr = SQLstr & ",tb1.J401511 as tb1_J401511"
        SQLstr = SQLstr & ",tb1.J401512 as tb1_J401512"
        SQLstr = SQLstr & ",tb1.J401513 as tb1_J401513"
        SQLstr = SQLstr & ",tb1.J401514 as tb1_J401514"
        SQLstr = SQLstr & ",tb1.J401515 as tb1_J401515"
        SQLstr = SQLstr & ",tb1.J401701 as tb1_J401701"
        SQLstr = SQLstr & ",tb1.J401702 as tb1_J401702"
        SQLstr = SQLstr & ",tb1.J401703 as tb1_J401703"
        SQLstr = SQLstr & ",tb1.J401704 as tb1_J401704"
        SQLstr = SQLstr & ",tb1.J401705 as tb1_J401705"
        SQLstr = SQLstr & ",tb1.J401706 as tb1_J401706"
        SQLstr = SQLstr & ",tb1.J401707 as tb1_J401707"
        SQLstr = SQLstr & ",tb1.J401708 as tb1_J401708"
        SQLstr = SQLstr & ",tb1.J401709 as tb1_J401709"
        SQLstr = SQLstr & ",tb1.J401710 as tb1_J401710"
        SQLstr = SQLstr & ",tb1.J401711 as tb1_J401711"
        SQLstr = SQLstr & ",tb1.J401712 as tb1_J401712"
        SQLstr = SQLstr & ",tb1.J401713 as tb1_J401713"
        SQLstr = SQLstr & ",tb1.J401714 as tb1_J401714"
        SQLstr = SQLstr & ",tb1.J401715 as tb1_J401715"
        SQLstr = SQLstr & ",tb1.J401801 as tb1_J401801"
        SQLstr = SQLstr & ",tb1.J401802 as tb1_J401802"
        SQLstr = SQLstr & ",tb1.J401803 as tb1_J401803"
        SQLstr = SQLstr & ",tb1.J401804 as tb1_J401804"
        SQLstr = SQLstr & ",tb1.J401805 as tb1_J401805"
        SQLstr = SQLstr & ",tb1.J401806 as tb1_J401806"
        SQLstr = SQLstr & ",tb1.J401807 as tb1_J401807"
        SQLstr = SQLstr & ",tb1.J401808 as tb1_J401808"
        SQLstr = SQLstr & ",tb1.J401809 as tb1_J401809"
        SQLstr = SQLstr & ",tb1.J401810 as tb1_J401810"
        SQLstr = SQLstr & ",tb1.J401811 as tb1_J401811"
        SQLstr = SQLstr & ",tb1.J401812 as tb1_J401812"
        SQLstr = SQLstr & ",tb1.J401813 as tb1_J401813"
        SQLstr = SQLstr & ",tb1.J401814 as tb1_J401814"
        SQLstr = SQLstr & ",tb1.J401815 as tb1_J401815"
        SQLstr = SQLstr & ",tb1.J401901 as tb1_J401901"
        SQLstr = SQLstr & ",tb1.J401902 as tb1_J401902"
        SQLstr = SQLstr & ",tb1.J401903 as tb1_J401903"
        SQLstr = SQLstr & ",tb1.J401904 as tb1_J401904"
        SQLstr = SQLstr & ",tb1.J401905 as tb1_J401905"
        SQLstr = SQLstr & ",tb1.J401906 as tb1_J401906"
        SQLstr = SQLstr & ",tb1.J401907 as tb1_J401907"
        SQLstr = SQLstr & ",tb1.J401908 as tb1_J401908"
        SQLstr = SQLstr & ",tb1.J401909 as tb1_J401909"
        SQLstr = SQLstr & ",tb1.J401910 as tb1_J401910"
        SQLstr = SQLstr & ",tb1.J401911 as tb1_J401911"
        SQLstr = SQLstr & ",tb1.J401912 as tb1_J401912"
        SQLstr = SQLstr & ",tb1.J401913 as tb1_J401913"
        SQLstr = SQLstr & ",tb1.J401914 as tb1_J401914"
        SQLstr = SQLstr & ",tb1.J401915 as tb1_J401915"

        ' tb2.DIV decides which of the fifteen slots a row writes to, and J0010 to J0019 (J0016 is
        ' not read) are the values copied into that slot.
        SQLstr = SQLstr & ",tb2.DIV as tb2_DIV"
        SQLstr = SQLstr & ",tb2.J0010 as tb2_J0010"
        SQLstr = SQLstr & ",tb2.J0011 as tb2_J0011"
        SQLstr = SQLstr & ",tb2.J0012 as tb2_J0012"
        SQLstr = SQLstr & ",tb2.J0013 as tb2_J0013"
        SQLstr = SQLstr & ",tb2.J0014 as tb2_J0014"
        SQLstr = SQLstr & ",tb2.J0015 as tb2_J0015"
        SQLstr = SQLstr & ",tb2.J0017 as tb2_J0017"
        SQLstr = SQLstr & ",tb2.J0018 as tb2_J0018"
        SQLstr = SQLstr & ",tb2.J0019 as tb2_J0019"

        ' JISYFINP4 is both the table read here and the table updated in the loop below, so its
        ' rows change while the reader is still walking the result.
        SQLstr = SQLstr & " from JISYFINP4 as tb1"
        ' The inner join keeps only JISYFINP4 rows that have a JISY08KF711 partner with equal
        ' NENDO, TCD and HCD. A JISYFINP4 row without a partner is never updated by this method.
        SQLstr = SQLstr & " inner join JISY08KF711 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range 46 to 60 is exactly the fifteen DIV values the branch chains handle, so every
        ' returned row produces one assignment per chain. A DIV outside these values would match
        ' no branch, and its update would only reassign NENDO.
        SQLstr = SQLstr & " where tb2.DIV between 46 and 60"
        ' Single quotes in g区分 are doubled, so a value that contains an apostrophe still forms one
        ' string literal.
        SQLstr = SQLstr & " and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' gﾈﾝﾄﾞ is converted with CStr and quoted the same way. The filter is on tb1.NENDO, and
        ' the join condition makes tb2.NENDO equal to it.
        SQLstr = SQLstr & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        ' TCD is appended without quotes, so the ToString text of gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must already be
        ' valid as a numeric SQL literal.
        SQLstr = SQLstr & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Ordering by DIV makes the updates run from slot 01 up to slot 15. Each DIV writes
        ' different columns, so the order only matters when two joined rows share the keys and the
        ' DIV. In that case the one read later overwrites the other, and this query does not fix
        ' which one comes later.
        SQLstr = SQLstr & " order by tb2.DIV;"
        Try
            ' The reader returned here stays open for the whole loop, while db.ExecuteSql runs
            ' each update against the same db object.
            objDr = db.ExecuteSql2(SQLstr, -1)
            ' When no rows match, the loop is skipped and the method still returns True without
            ' issuing any update.
            If objDr.HasRows Then
                ' Each pass advances to one joined row. Read returns False after the last row,
                ' which ends the loop.
                Do Until objDr.Read() = False
                    ' Each row gets its own UPDATE built from scratch, so no assignment text
                    ' carries over from one iteration to the next.
                    Dim SQLstr2 As String = "UPDATE JISYFINP4 SET "
                    ' NENDO is set to its own current value so the SET list always starts with a
                    ' complete assignment. Every assignment that follows can then begin with a
                    ' comma, whatever the DIV.
                    SQLstr2 += " NENDO =  " & "'" + Replace(objDr("tb1_NENDO").ToString, "'", "''") + "'"
                    ' DIV minus 45 gives the slot suffix: DIV 46 writes J401001 and DIV 60 writes
                    ' J401015. J0010 is quoted with its apostrophes doubled, so a database null
                    ' here becomes the empty literal '' and not NULL, because this assignment
                    ' comes before nullPos.
                    If objDr("tb2_DIV") = 46 Then
                        SQLstr2 += ",J401001 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    ' Only one of these fifteen tests can be true for a row, so the separate If
                    ' blocks act like a single choice on DIV. The same holds for every chain
                    ' below.
                    If objDr("tb2_DIV") = 47 Then
                        SQLstr2 += ",J401002 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 48 Then
                        SQLstr2 += ",J401003 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 49 Then
                        SQLstr2 += ",J401004 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 50 Then
                        SQLstr2 += ",J401005 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 51 Then
                        SQLstr2 += ",J401006 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 52 Then
                        SQLstr2 += ",J401007 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 53 Then
                        SQLstr2 += ",J401008 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 54 Then
                        SQLstr2 += ",J401009 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 55 Then
                        SQLstr2 += ",J401010 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 56 Then
                        SQLstr2 += ",J401011 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 57 Then
                        SQLstr2 += ",J401012 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 58 Then
                        SQLstr2 += ",J401013 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 59 Then
                        SQLstr2 += ",J401014 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If objDr("tb2_DIV") = 60 Then
                        SQLstr2 += ",J401015 =  " & "'" + Replace(objDr("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos records where the quoted part of the statement ends. The NULL
                    ' rewrite below only scans text after this point, which keeps it away from the
                    ' NENDO and J0010 assignments.
                    Dim nullPos As Integer = SQLstr2.Length
                    ' J0011 through J0019 are appended as their raw ToString text. Each must
                    ' therefore render as a valid SQL literal. A database null turns into empty
                    ' text, and that assignment is given NULL before the WHERE clause is added.
                    If objDr("tb2_DIV") = 46 Then
                        ' For DIV 46 this chain adds J401101 from J0011. Exactly one branch
                        ' matches any DIV in range, so the chain contributes one assignment.
                        SQLstr2 += ",J401101 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 47 Then
                        SQLstr2 += ",J401102 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 48 Then
                        SQLstr2 += ",J401103 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 49 Then
                        SQLstr2 += ",J401104 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 50 Then
                        SQLstr2 += ",J401105 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 51 Then
                        SQLstr2 += ",J401106 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 52 Then
                        SQLstr2 += ",J401107 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 53 Then
                        SQLstr2 += ",J401108 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 54 Then
                        SQLstr2 += ",J401109 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 55 Then
                        SQLstr2 += ",J401110 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 56 Then
                        SQLstr2 += ",J401111 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 57 Then
                        SQLstr2 += ",J401112 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 58 Then
                        SQLstr2 += ",J401113 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 59 Then
                        SQLstr2 += ",J401114 =  " & objDr("tb2_J0011").ToString
                    End If
                    If objDr("tb2_DIV") = 60 Then
                        SQLstr2 += ",J401115 =  " & objDr("tb2_J0011").ToString
                    End If

                    ' J0012 fills J4012xx with the same DIV-to-slot mapping. For example, DIV 52
                    ' gives slot 52 minus 45 = 7 and writes J401207.
                    If objDr("tb2_DIV") = 46 Then
                        SQLstr2 += ",J401201 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 47 Then
                        SQLstr2 += ",J401202 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 48 Then
                        SQLstr2 += ",J401203 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 49 Then
                        SQLstr2 += ",J401204 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 50 Then
                        SQLstr2 += ",J401205 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 51 Then
                        SQLstr2 += ",J401206 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 52 Then
                        SQLstr2 += ",J401207 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 53 Then
                        SQLstr2 += ",J401208 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 54 Then
                        SQLstr2 += ",J401209 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 55 Then
                        SQLstr2 += ",J401210 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 56 Then
                        SQLstr2 += ",J401211 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 57 Then
                        SQLstr2 += ",J401212 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 58 Then
                        SQLstr2 += ",J401213 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 59 Then
                        SQLstr2 += ",J401214 =  " & objDr("tb2_J0012").ToString
                    End If
                    If objDr("tb2_DIV") = 60 Then
                        SQLstr2 += ",J401215 =  " & objDr("tb2_J0012").ToString
                    End If

                    ' J0013 goes into J4013xx, and the slot again comes from DIV minus 45.
                    If objDr("tb2_DIV") = 46 Then
                        SQLstr2 += ",J401301 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 47 Then
                        SQLstr2 += ",J401302 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 48 Then
                        SQLstr2 += ",J401303 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 49 Then
                        SQLstr2 += ",J401304 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 50 Then
                        SQLstr2 += ",J401305 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 51 Then
                        SQLstr2 += ",J401306 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 52 Then
                        SQLstr2 += ",J401307 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 53 Then
                        SQLstr2 += ",J401308 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 54 Then
                        SQLstr2 += ",J401309 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 55 Then
                        SQLstr2 += ",J401310 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 56 Then
                        SQLstr2 += ",J401311 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 57 Then
                        SQLstr2 += ",J401312 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 58 Then
                        SQLstr2 += ",J401313 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 59 Then
                        SQLstr2 += ",J401314 =  " & objDr("tb2_J0013").ToString
                    End If
                    If objDr("tb2_DIV") = 60 Then
                        SQLstr2 += ",J401315 =  " & objDr("tb2_J0013").ToString
                    End If

                    ' J0014 goes into J4014xx. For example, DIV 58 writes J401413.
                    If objDr("tb2_DIV") = 46 Then
                        SQLstr2 += ",J401401 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 47 Then
                        SQLstr2 += ",J401402 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 48 Then
                        SQLstr2 += ",J401403 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 49 Then
                        SQLstr2 += ",J401404 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 50 Then
                        SQLstr2 += ",J401405 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 51 Then
                        SQLstr2 += ",J401406 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 52 Then
                        SQLstr2 += ",J401407 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 53 Then
                        SQLstr2 += ",J401408 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 54 Then
                        SQLstr2 += ",J401409 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 55 Then
                        SQLstr2 += ",J401410 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 56 Then
                        SQLstr2 += ",J401411 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 57 Then
                        SQLstr2 += ",J401412 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 58 Then
                        SQLstr2 += ",J401413 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 59 Then
                        SQLstr2 += ",J401414 =  " & objDr("tb2_J0014").ToString
                    End If
                    If objDr("tb2_DIV") = 60 Then
                        SQLstr2 += ",J401415 =  " & objDr("tb2_J0014").ToString
                    End If

                    ' J0015 goes into J4015xx. It is the last chain before the gap in the
                    ' numbering.
                    If objDr("tb2_DIV") = 46 Then
                        SQLstr2 += ",J401501 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 47 Then
                        SQLstr2 += ",J401502 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 48 Then
                        SQLstr2 += ",J401503 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 49 Then
                        SQLstr2 += ",J401504 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 50 Then
                        SQLstr2 += ",J401505 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 51 Then
                        SQLstr2 += ",J401506 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 52 Then
                        SQLstr2 += ",J401507 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 53 Then
                        SQLstr2 += ",J401508 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 54 Then
                        SQLstr2 += ",J401509 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 55 Then
                        SQLstr2 += ",J401510 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 56 Then
                        SQLstr2 += ",J401511 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 57 Then
                        SQLstr2 += ",J401512 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 58 Then
                        SQLstr2 += ",J401513 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 59 Then
                        SQLstr2 += ",J401514 =  " & objDr("tb2_J0015").ToString
                    End If
                    If objDr("tb2_DIV") = 60 Then
                        SQLstr2 += ",J401515 =  " & objDr("tb2_J0015").ToString
                    End If

                    ' No chain reads J0016, so this method never writes any J4016xx column. J0017
                    ' goes into J4017xx.
                    If objDr("tb2_DIV") = 46 Then
                        SQLstr2 += ",J401701 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 47 Then
                        SQLstr2 += ",J401702 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 48 Then
                        SQLstr2 += ",J401703 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 49 Then
                        SQLstr2 += ",J401704 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 50 Then
                        SQLstr2 += ",J401705 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 51 Then
                        SQLstr2 += ",J401706 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 52 Then
                        SQLstr2 += ",J401707 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 53 Then
                        SQLstr2 += ",J401708 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 54 Then
                        SQLstr2 += ",J401709 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 55 Then
                        SQLstr2 += ",J401710 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 56 Then
                        SQLstr2 += ",J401711 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 57 Then
                        SQLstr2 += ",J401712 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 58 Then
                        SQLstr2 += ",J401713 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 59 Then
                        SQLstr2 += ",J401714 =  " & objDr("tb2_J0017").ToString
                    End If
                    If objDr("tb2_DIV") = 60 Then
                        SQLstr2 += ",J401715 =  " & objDr("tb2_J0017").ToString
                    End If

                    ' J0018 goes into J4018xx, with the same slot rule as the chains above.
                    If objDr("tb2_DIV") = 46 Then
                        SQLstr2 += ",J401801 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 47 Then
                        SQLstr2 += ",J401802 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 48 Then
                        SQLstr2 += ",J401803 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 49 Then
                        SQLstr2 += ",J401804 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 50 Then
                        SQLstr2 += ",J401805 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 51 Then
                        SQLstr2 += ",J401806 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 52 Then
                        SQLstr2 += ",J401807 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 53 Then
                        SQLstr2 += ",J401808 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 54 Then
                        SQLstr2 += ",J401809 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 55 Then
                        SQLstr2 += ",J401810 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 56 Then
                        SQLstr2 += ",J401811 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 57 Then
                        SQLstr2 += ",J401812 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 58 Then
                        SQLstr2 += ",J401813 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 59 Then
                        SQLstr2 += ",J401814 =  " & objDr("tb2_J0018").ToString
                    End If
                    If objDr("tb2_DIV") = 60 Then
                        SQLstr2 += ",J401815 =  " & objDr("tb2_J0018").ToString
                    End If

                    ' J0019 into J4019xx is the last assignment, so for any DIV in range the SET
                    ' list ends with this column's value and has no trailing comma.
                    If objDr("tb2_DIV") = 46 Then
                        SQLstr2 += ",J401901 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 47 Then
                        SQLstr2 += ",J401902 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 48 Then
                        SQLstr2 += ",J401903 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 49 Then
                        SQLstr2 += ",J401904 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 50 Then
                        SQLstr2 += ",J401905 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 51 Then
                        SQLstr2 += ",J401906 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 52 Then
                        SQLstr2 += ",J401907 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 53 Then
                        SQLstr2 += ",J401908 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 54 Then
                        SQLstr2 += ",J401909 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 55 Then
                        SQLstr2 += ",J401910 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 56 Then
                        SQLstr2 += ",J401911 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 57 Then
                        SQLstr2 += ",J401912 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 58 Then
                        SQLstr2 += ",J401913 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 59 Then
                        SQLstr2 += ",J401914 =  " & objDr("tb2_J0019").ToString
                    End If
                    If objDr("tb2_DIV") = 60 Then
                        SQLstr2 += ",J401915 =  " & objDr("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    SQLstr2 = SQLstr2.Substring(0, nullPos) & (SQLstr2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause limits the update to the one JISYFINP4 row from this join,
                    ' using the key values read from tb1 rather than the method's filters. NENDO
                    ' is quoted and escaped in the same way as in the SET list.
                    SQLstr2 += " where NENDO = '" & Replace(objDr("tb1_NENDO").ToString, "'", "''") & "'"
                    ' TCD is appended as its unquoted ToString text, so the stored value must
                    ' render as a numeric literal.
                    SQLstr2 += " and TCD = " & objDr("tb1_TCD")
                    ' HCD completes the three-part key and is also unquoted. The statement ends
                    ' with a semicolon, as the select does.
                    SQLstr2 += " and HCD = " & objDr("tb1_HCD") & ";"

                    ' Each update runs at once, on its own, inside the read loop. If an update
                    ' throws, the loop ends, and updates that already ran are not undone by this
                    ' method.
                    db.ExecuteSql(SQLstr2, -1)
                Loop
            End If
            ' Reached only after every returned row has been processed, or straight away when
            ' HasRows is False.
            J070112FS8 = True
        Catch ex As Exception
            ' The method name is added to the front of the message and the original exception is
            ' kept as InnerException. Failures from the select, from a column lookup or from any
            ' update therefore reach the caller as one exception type.
            Throw New Exception("J070112FS8 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, so the reader is disposed even when an update
            ' throws partway through the loop.
            If objDr IsNot Nothing Then
                objDr.Dispose()
            End If
            objDr = Nothing
        End Try

    End Function

#End Region

End Class
