' Ranks the rows of JISY07WK and copies the top-ranked ones into numbered column slots of
' JISY07011. J06011更ST walks JISY07WK ordered by HCD, then J0041 descending, then J0001, and
' stores each row's running position within its TCD/HCD run in DIV. J06011更12 blanks the text
' slots and zeroes the numeric slots of the selected JISY07011 rows. J06011更13 joins the two
' tables and writes each work row into the slot named by its DIV, so it depends on the DIV values
' that J06011更ST writes. Option Strict Off lets Object values from the reader be compared with,
' and assigned to, typed locals without explicit casts.
Option Strict Off
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' Numbers the rows of JISY07WK within each run of equal TCD and HCD, in the query's order, and
    ''' writes that number into DIV. It returns True when it completes. Any failure is rethrown with
    ''' the method name prefixed and the original kept as the inner exception, so False is never
    ''' returned.
    ''' </summary>
    Public Function J06011更ST() As Boolean

        ' Declared outside the Try so that the Finally block can dispose the reader whether or not
        ' the query succeeded.
        Dim dr As OdbcDataReader = Nothing
        Dim returnValue As Boolean = False
        Dim strSQL As String
        Dim strSQL1 As String
        ' wkTCD and wkHCD hold the key of the previous row; wkDIV holds the position of the
        ' current row within its run.
        Dim wkTCD As Integer
        Dim wkHCD As Integer
        Dim wkDIV As Integer

        ' Starting both keys at 0 still gives the first row DIV 1. If its TCD and HCD are not both
        ' 0, the reset branch sets 1; if they are both 0, the else branch adds 1 to the initial 0.
        wkTCD = 0
        wkHCD = 0
        wkDIV = 0
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0002 as tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 as tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 as tb1_J0004"
        strSQL = strSQL & ",tb1.J0040 as tb1_J0040"
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0044 as tb1_J0044"
        strSQL = strSQL & ",tb1.J0045 as tb1_J0045"
        strSQL = strSQL & " from JISY07WK as tb1"
        ' The sort order decides the numbering. Within one HCD, the largest J0041 gets 1, and ties
        ' are broken by ascending J0001. Only HCD is sorted, so the TCD check below also starts a
        ' new count whenever consecutive rows differ in TCD.
        strSQL = strSQL & " order by tb1.HCD,tb1.J0041 desc,tb1.J0001;"

        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then
                Do While dr.Read()
                    ' Example: rows (TCD 13, HCD 5, J0041 900), (13, 5, 700), (13, 5, 700), (13,
                    ' 8, 400) get DIV 1, 2, 3 and 1, because the change of HCD to 8 resets the
                    ' count.
                    If wkTCD <> dr("tb1_TCD") Or wkHCD <> dr("tb1_HCD") Then
                        wkTCD = dr("tb1_TCD")
                        wkHCD = dr("tb1_HCD")
                        wkDIV = 1
                    Else
                        wkDIV = wkDIV + 1
                    End If
                    ' One UPDATE statement is built and passed on for each row as it is read;
                    ' nothing is batched.
                    strSQL1 = "UPDATE JISY07WK SET "
                    strSQL1 = strSQL1 & " DIV =  " & wkDIV
                    ' The row is located by CHKKEY, so every row that shares that CHKKEY receives
                    ' this DIV. The key is quoted with embedded apostrophes doubled, and & ""
                    ' turns a null CHKKEY into an empty string before CStr.
                    strSQL1 = strSQL1 & " where CHKKEY ='" & CStr(dr("tb1_CHKKEY") & "").Replace("'", "''") & "';"
                    db.ExecuteSql(strSQL1)
                Loop
            End If
            ' Reached only when every row has been read and every statement issued; an empty table
            ' also returns True with nothing changed.
            returnValue = True
            Return returnValue
        Catch exp As Exception
            Throw New Exception("J06011更ST " & exp.Message, exp)
        Finally
            ' If ExecuteSql2 throws, dr is still Nothing, and this check skips the Dispose call;
            ' otherwise the reader is released on both the normal and the exception path.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Resets the slot columns of the selected JISY07011 rows. For xx from 01 to 09, J1001xx to
    ''' J1004xx and J1040xx become empty text, and J1041xx, J1044xx and J1045xx become 0. gikbn1 = 0
    ''' selects only HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; gikbn1 = 1 selects each HCD whose 保険者マスタ row for the same TCD
    ''' and HCD has SEL = 1; any other value matches nothing, so the method returns True without
    ''' changing any row.
    ''' </summary>
    Public Function J06011更12(ByVal gikbn1 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim returnValue As Boolean = False
        Dim strSQL As String
        Dim strSQL1 As String

        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J100101 as tb1_J100101"
        strSQL = strSQL & ",tb1.J100102 as tb1_J100102"
        strSQL = strSQL & ",tb1.J100103 as tb1_J100103"
        strSQL = strSQL & ",tb1.J100104 as tb1_J100104"
        strSQL = strSQL & ",tb1.J100105 as tb1_J100105"
        strSQL = strSQL & ",tb1.J100106 as tb1_J100106"
        strSQL = strSQL & ",tb1.J100107 as tb1_J100107"
        strSQL = strSQL & ",tb1.J100108 as tb1_J100108"
        strSQL = strSQL & ",tb1.J100109 as tb1_J100109"
        strSQL = strSQL & ",tb1.J100201 as tb1_J100201"
        strSQL = strSQL & ",tb1.J100202 as tb1_J100202"
        strSQL = strSQL & ",tb1.J100203 as tb1_J100203"
        strSQL = strSQL & ",tb1.J100204 as tb1_J100204"
        strSQL = strSQL & ",tb1.J100205 as tb1_J100205"
        strSQL = strSQL & ",tb1.J100206 as tb1_J100206"
        strSQL = strSQL & ",tb1.J100207 as tb1_J100207"
        strSQL = strSQL & ",tb1.J100208 as tb1_J100208"
        strSQL = strSQL & ",tb1.J100209 as tb1_J100209"
        strSQL = strSQL & ",tb1.J100301 as tb1_J100301"
        strSQL = strSQL & ",tb1.J100302 as tb1_J100302"
        strSQL = strSQL & ",tb1.J100303 as tb1_J100303"
        strSQL = strSQL & ",tb1.J100304 as tb1_J100304"
        strSQL = strSQL & ",tb1.J100305 as tb1_J100305"
        strSQL = strSQL & ",tb1.J100306 as tb1_J100306"
        strSQL = strSQL & ",tb1.J100307 as tb1_J100307"
        strSQL = strSQL & ",tb1.J100308 as tb1_J100308"
        strSQL = strSQL & ",tb1.J100309 as tb1_J100309"
        strSQL = strSQL & ",tb1.J100401 as tb1_J100401"
        strSQL = strSQL & ",tb1.J100402 as tb1_J100402"
        strSQL = strSQL & ",tb1.J100403 as tb1_J100403"
        strSQL = strSQL & ",tb1.J100404 as tb1_J100404"
        strSQL = strSQL & ",tb1.J100405 as tb1_J100405"
        strSQL = strSQL & ",tb1.J100406 as tb1_J100406"
        strSQL = strSQL & ",tb1.J100407 as tb1_J100407"
        strSQL = strSQL & ",tb1.J100408 as tb1_J100408"
        strSQL = strSQL & ",tb1.J100409 as tb1_J100409"
        strSQL = strSQL & ",tb1.J104001 as tb1_J104001"
        strSQL = strSQL & ",tb1.J104002 as tb1_J104002"
        strSQL = strSQL & ",tb1.J104003 as tb1_J104003"
        strSQL = strSQL & ",tb1.J104004 as tb1_J104004"
        strSQL = strSQL & ",tb1.J104005 as tb1_J104005"
        strSQL = strSQL & ",tb1.J104006 as tb1_J104006"
        strSQL = strSQL & ",tb1.J104007 as tb1_J104007"
        strSQL = strSQL & ",tb1.J104008 as tb1_J104008"
        strSQL = strSQL & ",tb1.J104009 as tb1_J104009"
        strSQL = strSQL & ",tb1.J104101 as tb1_J104101"
        strSQL = strSQL & ",tb1.J104102 as tb1_J104102"
        strSQL = strSQL & ",tb1.J104103 as tb1_J104103"
        strSQL = strSQL & ",tb1.J104104 as tb1_J104104"
        strSQL = strSQL & ",tb1.J104105 as tb1_J104105"
        strSQL = strSQL & ",tb1.J104106 as tb1_J104106"
        strSQL = strSQL & ",tb1.J104107 as tb1_J104107"
        strSQL = strSQL & ",tb1.J104108 as tb1_J104108"
        strSQL = strSQL & ",tb1.J104109 as tb1_J104109"
        strSQL = strSQL & ",tb1.J104401 as tb1_J104401"
        strSQL = strSQL & ",tb1.J104402 as tb1_J104402"
        strSQL = strSQL & ",tb1.J104403 as tb1_J104403"
        strSQL = strSQL & ",tb1.J104404 as tb1_J104404"
        strSQL = strSQL & ",tb1.J104405 as tb1_J104405"
        strSQL = strSQL & ",tb1.J104406 as tb1_J104406"
        strSQL = strSQL & ",tb1.J104407 as tb1_J104407"
        strSQL = strSQL & ",tb1.J104408 as tb1_J104408"
        strSQL = strSQL & ",tb1.J104409 as tb1_J104409"
        strSQL = strSQL & ",tb1.J104501 as tb1_J104501"
        strSQL = strSQL & ",tb1.J104502 as tb1_J104502"
        strSQL = strSQL & ",tb1.J104503 as tb1_J104503"
        strSQL = strSQL & ",tb1.J104504 as tb1_J104504"
        strSQL = strSQL & ",tb1.J104505 as tb1_J104505"
        strSQL = strSQL & ",tb1.J104506 as tb1_J104506"
        strSQL = strSQL & ",tb1.J104507 as tb1_J104507"
        strSQL = strSQL & ",tb1.J104508 as tb1_J104508"
        strSQL = strSQL & ",tb1.J104509 as tb1_J104509"
        strSQL = strSQL & " from JISY07011 as tb1"
        ' Both branches also require NENDO = gﾈﾝﾄﾞ, TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and DIV = 0 (00 is the
        ' number zero). gikbn1 is tested inside the SQL, so one statement serves both modes. gﾈﾝﾄﾞ
        ' is inserted as a quoted literal, and the two codes are inserted as bare numbers.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.DIV = 00 "

        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then
                Do While dr.Read()
                    strSQL1 = "UPDATE JISY07011 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read from the
                    ' same row, so only the slot columns take new values.
                    strSQL1 = strSQL1 & " NENDO =  '" & CStr(dr("tb1_NENDO") & "").Replace("'", "''") & "'"
                    strSQL1 = strSQL1 & ",TCD =  " & dr("tb1_TCD")
                    strSQL1 = strSQL1 & ",HCD =  " & dr("tb1_HCD")
                    strSQL1 = strSQL1 & ",DIV =  " & dr("tb1_DIV")
                    strSQL1 = strSQL1 & ",CHKKEY =  '" & CStr(dr("tb1_CHKKEY") & "").Replace("'", "''") & "'"
                    ' Text slots are cleared to an empty string rather than to NULL.
                    strSQL1 = strSQL1 & ",J100101 =  ''"
                    strSQL1 = strSQL1 & ",J100102 =  ''"
                    strSQL1 = strSQL1 & ",J100103 =  ''"
                    strSQL1 = strSQL1 & ",J100104 =  ''"
                    strSQL1 = strSQL1 & ",J100105 =  ''"
                    strSQL1 = strSQL1 & ",J100106 =  ''"
                    strSQL1 = strSQL1 & ",J100107 =  ''"
                    strSQL1 = strSQL1 & ",J100108 =  ''"
                    strSQL1 = strSQL1 & ",J100109 =  ''"
                    strSQL1 = strSQL1 & ",J100201 =  ''"
                    strSQL1 = strSQL1 & ",J100202 =  ''"
                    strSQL1 = strSQL1 & ",J100203 =  ''"
                    strSQL1 = strSQL1 & ",J100204 =  ''"
                    strSQL1 = strSQL1 & ",J100205 =  ''"
                    strSQL1 = strSQL1 & ",J100206 =  ''"
                    strSQL1 = strSQL1 & ",J100207 =  ''"
                    strSQL1 = strSQL1 & ",J100208 =  ''"
                    strSQL1 = strSQL1 & ",J100209 =  ''"
                    strSQL1 = strSQL1 & ",J100301 =  ''"
                    strSQL1 = strSQL1 & ",J100302 =  ''"
                    strSQL1 = strSQL1 & ",J100303 =  ''"
                    strSQL1 = strSQL1 & ",J100304 =  ''"
                    strSQL1 = strSQL1 & ",J100305 =  ''"
                    strSQL1 = strSQL1 & ",J100306 =  ''"
                    strSQL1 = strSQL1 & ",J100307 =  ''"
                    strSQL1 = strSQL1 & ",J100308 =  ''"
                    strSQL1 = strSQL1 & ",J100309 =  ''"
                    strSQL1 = strSQL1 & ",J100401 =  ''"
                    strSQL1 = strSQL1 & ",J100402 =  ''"
                    strSQL1 = strSQL1 & ",J100403 =  ''"
                    strSQL1 = strSQL1 & ",J100404 =  ''"
                    strSQL1 = strSQL1 & ",J100405 =  ''"
                    strSQL1 = strSQL1 & ",J100406 =  ''"
                    strSQL1 = strSQL1 & ",J100407 =  ''"
                    strSQL1 = strSQL1 & ",J100408 =  ''"
                    strSQL1 = strSQL1 & ",J100409 =  ''"
                    strSQL1 = strSQL1 & ",J104001 =  ''"
                    strSQL1 = strSQL1 & ",J104002 =  ''"
                    strSQL1 = strSQL1 & ",J104003 =  ''"
                    strSQL1 = strSQL1 & ",J104004 =  ''"
                    strSQL1 = strSQL1 & ",J104005 =  ''"
                    strSQL1 = strSQL1 & ",J104006 =  ''"
                    strSQL1 = strSQL1 & ",J104007 =  ''"
                    strSQL1 = strSQL1 & ",J104008 =  ''"
                    strSQL1 = strSQL1 & ",J104009 =  ''"
                    ' Numeric slots are set to 0. J06011更13 later overwrites only the slots that
                    ' have a matching ranked work row.
                    strSQL1 = strSQL1 & ",J104101 =  " & 0
                    strSQL1 = strSQL1 & ",J104102 =  " & 0
                    strSQL1 = strSQL1 & ",J104103 =  " & 0
                    strSQL1 = strSQL1 & ",J104104 =  " & 0
                    strSQL1 = strSQL1 & ",J104105 =  " & 0
                    strSQL1 = strSQL1 & ",J104106 =  " & 0
                    strSQL1 = strSQL1 & ",J104107 =  " & 0
                    strSQL1 = strSQL1 & ",J104108 =  " & 0
                    strSQL1 = strSQL1 & ",J104109 =  " & 0
                    strSQL1 = strSQL1 & ",J104401 =  " & 0
                    strSQL1 = strSQL1 & ",J104402 =  " & 0
                    strSQL1 = strSQL1 & ",J104403 =  " & 0
                    strSQL1 = strSQL1 & ",J104404 =  " & 0
                    strSQL1 = strSQL1 & ",J104405 =  " & 0
                    strSQL1 = strSQL1 & ",J104406 =  " & 0
                    strSQL1 = strSQL1 & ",J104407 =  " & 0
                    strSQL1 = strSQL1 & ",J104408 =  " & 0
                    strSQL1 = strSQL1 & ",J104409 =  " & 0
                    strSQL1 = strSQL1 & ",J104501 =  " & 0
                    strSQL1 = strSQL1 & ",J104502 =  " & 0
                    strSQL1 = strSQL1 & ",J104503 =  " & 0
                    strSQL1 = strSQL1 & ",J104504 =  " & 0
                    strSQL1 = strSQL1 & ",J104505 =  " & 0
                    strSQL1 = strSQL1 & ",J104506 =  " & 0
                    strSQL1 = strSQL1 & ",J104507 =  " & 0
                    strSQL1 = strSQL1 & ",J104508 =  " & 0
                    strSQL1 = strSQL1 & ",J104509 =  " & 0
                    ' Targets the row by the PKSEQ just read, not by CHKKEY as J06011更ST does.
                    strSQL1 = strSQL1 & " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL1)
                Loop
            End If
            returnValue = True
            Return returnValue
        Catch exp As Exception
            ' Same wrapping as the other methods: the method name is prefixed to the message and
            ' the original error is kept as the inner exception.
            Throw New Exception("J06011更12 " & exp.Message, exp)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Fills the slot columns of the selected JISY07011 rows from the JISY07WK rows with the same
    ''' NENDO, TCD and HCD, using the same gikbn1 filter as J06011更12. Each JISY07011 row joins to
    ''' several work rows, one per DIV, so the same PKSEQ is updated once per work row, each time in
    ''' a different slot.
    ''' </summary>
    Public Function J06011更13(ByVal gikbn1 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim returnValue As Boolean = False
        Dim strSQL As String
        Dim strSQL1 As String
        ' w34 is the slot number taken from the work row's DIV. w41 and w43 keep J0041 and the
        ' rounded J0044 because J1045xx is built from their product.
        Dim w34 As Integer
        Dim w41 As Decimal
        Dim w43 As Decimal

        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J100101 as tb1_J100101"
        strSQL = strSQL & ",tb1.J100102 as tb1_J100102"
        strSQL = strSQL & ",tb1.J100103 as tb1_J100103"
        strSQL = strSQL & ",tb1.J100104 as tb1_J100104"
        strSQL = strSQL & ",tb1.J100105 as tb1_J100105"
        strSQL = strSQL & ",tb1.J100106 as tb1_J100106"
        strSQL = strSQL & ",tb1.J100107 as tb1_J100107"
        strSQL = strSQL & ",tb1.J100108 as tb1_J100108"
        strSQL = strSQL & ",tb1.J100109 as tb1_J100109"
        strSQL = strSQL & ",tb1.J100201 as tb1_J100201"
        strSQL = strSQL & ",tb1.J100202 as tb1_J100202"
        strSQL = strSQL & ",tb1.J100203 as tb1_J100203"
        strSQL = strSQL & ",tb1.J100204 as tb1_J100204"
        strSQL = strSQL & ",tb1.J100205 as tb1_J100205"
        strSQL = strSQL & ",tb1.J100206 as tb1_J100206"
        strSQL = strSQL & ",tb1.J100207 as tb1_J100207"
        strSQL = strSQL & ",tb1.J100208 as tb1_J100208"
        strSQL = strSQL & ",tb1.J100209 as tb1_J100209"
        strSQL = strSQL & ",tb1.J100301 as tb1_J100301"
        strSQL = strSQL & ",tb1.J100302 as tb1_J100302"
        strSQL = strSQL & ",tb1.J100303 as tb1_J100303"
        strSQL = strSQL & ",tb1.J100304 as tb1_J100304"
        strSQL = strSQL & ",tb1.J100305 as tb1_J100305"
        strSQL = strSQL & ",tb1.J100306 as tb1_J100306"
        strSQL = strSQL & ",tb1.J100307 as tb1_J100307"
        strSQL = strSQL & ",tb1.J100308 as tb1_J100308"
        strSQL = strSQL & ",tb1.J100309 as tb1_J100309"
        strSQL = strSQL & ",tb1.J100401 as tb1_J100401"
        strSQL = strSQL & ",tb1.J100402 as tb1_J100402"
        strSQL = strSQL & ",tb1.J100403 as tb1_J100403"
        strSQL = strSQL & ",tb1.J100404 as tb1_J100404"
        strSQL = strSQL & ",tb1.J100405 as tb1_J100405"
        strSQL = strSQL & ",tb1.J100406 as tb1_J100406"
        strSQL = strSQL & ",tb1.J100407 as tb1_J100407"
        strSQL = strSQL & ",tb1.J100408 as tb1_J100408"
        strSQL = strSQL & ",tb1.J100409 as tb1_J100409"
        strSQL = strSQL & ",tb1.J104001 as tb1_J104001"
        strSQL = strSQL & ",tb1.J104002 as tb1_J104002"
        strSQL = strSQL & ",tb1.J104003 as tb1_J104003"
        strSQL = strSQL & ",tb1.J104004 as tb1_J104004"
        strSQL = strSQL & ",tb1.J104005 as tb1_J104005"
        strSQL = strSQL & ",tb1.J104006 as tb1_J104006"
        strSQL = strSQL & ",tb1.J104007 as tb1_J104007"
        strSQL = strSQL & ",tb1.J104008 as tb1_J104008"
        strSQL = strSQL & ",tb1.J104009 as tb1_J104009"
        strSQL = strSQL & ",tb1.J104101 as tb1_J104101"
        strSQL = strSQL & ",tb1.J104102 as tb1_J104102"
        strSQL = strSQL & ",tb1.J104103 as tb1_J104103"
        strSQL = strSQL & ",tb1.J104104 as tb1_J104104"
        strSQL = strSQL & ",tb1.J104105 as tb1_J104105"
        strSQL = strSQL & ",tb1.J104106 as tb1_J104106"
        strSQL = strSQL & ",tb1.J104107 as tb1_J104107"
        strSQL = strSQL & ",tb1.J104108 as tb1_J104108"
        strSQL = strSQL & ",tb1.J104109 as tb1_J104109"
        strSQL = strSQL & ",tb1.J104401 as tb1_J104401"
        strSQL = strSQL & ",tb1.J104402 as tb1_J104402"
        strSQL = strSQL & ",tb1.J104403 as tb1_J104403"
        strSQL = strSQL & ",tb1.J104404 as tb1_J104404"
        strSQL = strSQL & ",tb1.J104405 as tb1_J104405"
        strSQL = strSQL & ",tb1.J104406 as tb1_J104406"
        strSQL = strSQL & ",tb1.J104407 as tb1_J104407"
        strSQL = strSQL & ",tb1.J104408 as tb1_J104408"
        strSQL = strSQL & ",tb1.J104409 as tb1_J104409"
        strSQL = strSQL & ",tb1.J104501 as tb1_J104501"
        strSQL = strSQL & ",tb1.J104502 as tb1_J104502"
        strSQL = strSQL & ",tb1.J104503 as tb1_J104503"
        strSQL = strSQL & ",tb1.J104504 as tb1_J104504"
        strSQL = strSQL & ",tb1.J104505 as tb1_J104505"
        strSQL = strSQL & ",tb1.J104506 as tb1_J104506"
        strSQL = strSQL & ",tb1.J104507 as tb1_J104507"
        strSQL = strSQL & ",tb1.J104508 as tb1_J104508"
        strSQL = strSQL & ",tb1.J104509 as tb1_J104509"
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0001 as tb2_J0001"
        strSQL = strSQL & ",tb2.J0002 as tb2_J0002"
        strSQL = strSQL & ",tb2.J0003 as tb2_J0003"
        strSQL = strSQL & ",tb2.J0004 as tb2_J0004"
        strSQL = strSQL & ",tb2.J0040 as tb2_J0040"
        strSQL = strSQL & ",tb2.J0041 as tb2_J0041"
        strSQL = strSQL & ",tb2.J0044 as tb2_J0044"
        strSQL = strSQL & " from JISY07011 as tb1"
        strSQL = strSQL & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' tb2.DIV <= 9 keeps only the ranks that have a slot, since each group has columns
        ' numbered 01 to 09; work rows ranked 10 or lower by J06011更ST are left out. tb1.DIV = 00
        ' restricts tb1 the same way as in J06011更12.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb1.DIV = 00 and tb2.DIV <= 9"

        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then
                Do While dr.Read()
                    w41 = dr("tb2_J0041")
                    ' J0044 passes through cm.Round with the arguments 4 and 0 before it is stored
                    ' in J1044xx and used in the product below.
                    w43 = cm.Round(dr("tb2_J0044"), 4, 0)
                    strSQL1 = "UPDATE JISY07011 SET "
                    strSQL1 = strSQL1 & " NENDO =  '" & CStr(dr("tb1_NENDO") & "").Replace("'", "''") & "'"
                    strSQL1 = strSQL1 & ",TCD =  " & dr("tb1_TCD")
                    strSQL1 = strSQL1 & ",HCD =  " & dr("tb1_HCD")
                    strSQL1 = strSQL1 & ",DIV =  " & dr("tb1_DIV")
                    strSQL1 = strSQL1 & ",CHKKEY =  '" & CStr(dr("tb1_CHKKEY") & "").Replace("'", "''") & "'"
                    ' The work row's DIV picks the slot. ToString("d2") pads it to two digits, so
                    ' DIV 3 gives the suffix 03, and the statement sets J100103, J100203, J100303,
                    ' J100403, J104003, J104103, J104403 and J104503.
                    w34 = dr("tb2_DIV")
                    ' Text values from the work row are quoted with doubled apostrophes, and a
                    ' null becomes an empty string through & "".
                    strSQL1 = strSQL1 & ",J1001" & w34.ToString("d2") & "='" & CStr(dr("tb2_J0001") & "").Replace("'", "''") & "'"
                    strSQL1 = strSQL1 & ",J1002" & w34.ToString("d2") & "='" & CStr(dr("tb2_J0002") & "").Replace("'", "''") & "'"
                    strSQL1 = strSQL1 & ",J1003" & w34.ToString("d2") & "='" & CStr(dr("tb2_J0003") & "").Replace("'", "''") & "'"
                    strSQL1 = strSQL1 & ",J1004" & w34.ToString("d2") & "='" & CStr(dr("tb2_J0004") & "").Replace("'", "''") & "'"
                    strSQL1 = strSQL1 & ",J1040" & w34.ToString("d2") & "='" & CStr(dr("tb2_J0040") & "").Replace("'", "''") & "'"
                    ' Numeric values are appended unquoted, using the Decimal's default string
                    ' form.
                    strSQL1 = strSQL1 & ",J1041" & w34.ToString("d2") & "=" & w41
                    strSQL1 = strSQL1 & ",J1044" & w34.ToString("d2") & "=" & w43
                    ' J1045xx is the product of J0041 and the value stored in J1044xx, passed
                    ' through cm.Round with 0 and 1; for example, w41 = 12 and w43 = 2.5 give the
                    ' product 30 before that call.
                    strSQL1 = strSQL1 & ",J1045" & w34.ToString("d2") & "=" & cm.Round(w41 * w43, 0, 1)
                    ' Only the columns of this one slot change, so slots with no matching work row
                    ' keep the blanks and zeros that J06011更12 left there.
                    strSQL1 = strSQL1 & " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL1)
                Loop
            End If
            returnValue = True
            Return returnValue
        Catch exp As Exception
            Throw New Exception("J06011更13 " & exp.Message, exp)
        Finally
            ' Disposes the joined reader on both the normal and the exception path, once all
            ' per-row updates have been issued.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function
End Class
