' Builds fixed-width records from JISY07031 for a range of years and one prefecture, optionally
' narrowed to one insurer, and adds one value per record looked up in JISY07032. DJOY060311
' assembles the SQL text, passing the numeric codes through ToSqlInteger2, and reads the rows
' through dbj.ExecuteSql2. It formats each row into one column of the shared two-dimensional
' JISYFDW array, with OUTCNT marking the last filled column. Both JISYFDW and OUTCNT are reset at
' the start of every call, so callers read columns 0 to OUTCNT only after DJOY060311 returns. The
' formatting relies on the helpers Val, LenB, GetWareki2 and Refer2.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Accepts only text that parses as a Long under the invariant culture, and returns its
    ''' canonical digits, so "007" becomes "7". Empty or non-numeric text throws ArgumentException
    ''' instead of reaching the SQL.
    ''' </summary>
    Private Shared Function ToSqlInteger2(value As String) As String
        ' Long bounds the accepted range, so a code beyond about ±9.2 quintillion fails TryParse
        ' and throws just like non-numeric text.
        Dim n As Long
        ' NumberStyles.Integer allows surrounding whitespace and a leading sign, so " -5 " passes
        ' and comes back as "-5", while "1,000" or "1.5" fail. TryParse returns False for Nothing,
        ' so a missing code throws too.
        If Not Long.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then
            ' The raw input is echoed in the message, so a Nothing input gives the bare prefix
            ' "Invalid numeric code: ".
            Throw New ArgumentException("Invalid numeric code: " & value)
        End If
        ' Invariant formatting yields only digits and an optional "-", so the result can be
        ' spliced into the SQL as an unquoted numeric literal.
        Return n.ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The year bounds go into the SQL as quoted text, while the prefecture and insurer codes are
    ''' checked by ToSqlInteger2. Those checks run before the Try, so a bad code surfaces as a plain
    ''' ArgumentException without the method-name prefix. When the method returns normally, its
    ''' result is True.
    ''' </summary>
    Public Function DJOY060311(g開始年度 As String ,g終了年度 As String ,gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the JISY07031 rows. It is declared outside the Try so the Finally
        ' block can dispose it.
        Dim rs As Odbc.OdbcDataReader = Nothing
        ' A single variable holds each per-row JISY07032 reader in turn, so the Finally block only
        ' has to dispose the last one opened.
        Dim rs2 As Odbc.OdbcDataReader = Nothing
        ' Main query text, grown piece by piece up to the WHERE clause.
        Dim strSQL As String = ""
        ' Per-row lookup text, rebuilt from scratch for every outer row.
        Dim strSQL2 As String = ""
        ' OUTCNT is the index of the last filled record; -1 means no records.
        OUTCNT = -1
        ' Clears the previous results. Slot 0 exists even when no row matches, so callers must go
        ' by OUTCNT and not by the array bounds.
        ReDim JISYFDW(200, 0)
        ' The select list holds the keys, then single-value columns (J0011–J0024, J1021, J1031),
        ' then nine groups 01–09 of seven columns each: J1001nn, J1041nn, J1042nn, J1044nn,
        ' J1045nn, J1047nn and J1048nn.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.J0020 As tb1_J0020"
        strSQL += ", tb1.J0021 As tb1_J0021"
        strSQL += ", tb1.J0024 As tb1_J0024"
        strSQL += ", tb1.J1021 As tb1_J1021"
        strSQL += ", tb1.J1031 As tb1_J1031"
        strSQL += ", tb1.J100101 As tb1_J100101"
        strSQL += ", tb1.J104101 As tb1_J104101"
        strSQL += ", tb1.J104201 As tb1_J104201"
        strSQL += ", tb1.J104401 As tb1_J104401"
        strSQL += ", tb1.J104501 As tb1_J104501"
        strSQL += ", tb1.J104701 As tb1_J104701"
        strSQL += ", tb1.J104801 As tb1_J104801"
        strSQL += ", tb1.J100102 As tb1_J100102"
        strSQL += ", tb1.J104102 As tb1_J104102"
        strSQL += ", tb1.J104202 As tb1_J104202"
        strSQL += ", tb1.J104402 As tb1_J104402"
        strSQL += ", tb1.J104502 As tb1_J104502"
        strSQL += ", tb1.J104702 As tb1_J104702"
        strSQL += ", tb1.J104802 As tb1_J104802"
        strSQL += ", tb1.J100103 As tb1_J100103"
        strSQL += ", tb1.J104103 As tb1_J104103"
        strSQL += ", tb1.J104203 As tb1_J104203"
        strSQL += ", tb1.J104403 As tb1_J104403"
        strSQL += ", tb1.J104503 As tb1_J104503"
        strSQL += ", tb1.J104703 As tb1_J104703"
        strSQL += ", tb1.J104803 As tb1_J104803"
        strSQL += ", tb1.J100104 As tb1_J100104"
        strSQL += ", tb1.J104104 As tb1_J104104"
        strSQL += ", tb1.J104204 As tb1_J104204"
        strSQL += ", tb1.J104404 As tb1_J104404"
        strSQL += ", tb1.J104504 As tb1_J104504"
        strSQL += ", tb1.J104704 As tb1_J104704"
        strSQL += ", tb1.J104804 As tb1_J104804"
        strSQL += ", tb1.J100105 As tb1_J100105"
        strSQL += ", tb1.J104105 As tb1_J104105"
        strSQL += ", tb1.J104205 As tb1_J104205"
        strSQL += ", tb1.J104405 As tb1_J104405"
        strSQL += ", tb1.J104505 As tb1_J104505"
        strSQL += ", tb1.J104705 As tb1_J104705"
        strSQL += ", tb1.J104805 As tb1_J104805"
        strSQL += ", tb1.J100106 As tb1_J100106"
        strSQL += ", tb1.J104106 As tb1_J104106"
        strSQL += ", tb1.J104206 As tb1_J104206"
        strSQL += ", tb1.J104406 As tb1_J104406"
        strSQL += ", tb1.J104506 As tb1_J104506"
        strSQL += ", tb1.J104706 As tb1_J104706"
        strSQL += ", tb1.J104806 As tb1_J104806"
        strSQL += ", tb1.J100107 As tb1_J100107"
        strSQL += ", tb1.J104107 As tb1_J104107"
        strSQL += ", tb1.J104207 As tb1_J104207"
        strSQL += ", tb1.J104407 As tb1_J104407"
        strSQL += ", tb1.J104507 As tb1_J104507"
        strSQL += ", tb1.J104707 As tb1_J104707"
        strSQL += ", tb1.J104807 As tb1_J104807"
        strSQL += ", tb1.J100108 As tb1_J100108"
        strSQL += ", tb1.J104108 As tb1_J104108"
        strSQL += ", tb1.J104208 As tb1_J104208"
        strSQL += ", tb1.J104408 As tb1_J104408"
        strSQL += ", tb1.J104508 As tb1_J104508"
        strSQL += ", tb1.J104708 As tb1_J104708"
        strSQL += ", tb1.J104808 As tb1_J104808"
        strSQL += ", tb1.J100109 As tb1_J100109"
        strSQL += ", tb1.J104109 As tb1_J104109"
        strSQL += ", tb1.J104209 As tb1_J104209"
        strSQL += ", tb1.J104409 As tb1_J104409"
        strSQL += ", tb1.J104509 As tb1_J104509"
        strSQL += ", tb1.J104709 As tb1_J104709"
        strSQL += ", tb1.J104809 As tb1_J104809"
        ' The key columns are selected again under the same aliases. Both copies come from the
        ' same column and hold the same value, so a lookup by alias gives the same result
        ' whichever copy it reaches.
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        ' Every column reference in the filters goes through the alias tb1, which the correlated
        ' subqueries also use.
        strSQL += " from JISY07031 As tb1 "
        ' Both Nothing and "" count as an empty insurer code here, and an empty code selects every
        ' qualifying insurer in the prefecture.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' NENDO must fall between the two year strings, both ends inclusive. Single quotes are
            ' doubled, and a Nothing year becomes "". The insurer must exist in 保険者マスタ, and its
            ' 報告マスタ row must have J_FPD = 1. If there is no such row, the subquery yields NULL and
            ' the row is dropped. HCD values 901 to 914 are excluded, and DIV=00 compares against
            ' zero.
            strSQL += " where " _
                 & " tb1.NENDO between '" + If(g開始年度, "").Replace("'", "''") + "' and '" + If(g終了年度, "").Replace("'", "''") + "' " _
                 & "  and   tb1.TCD=" + ToSqlInteger2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                 & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                 & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                 & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                 & " and   tb1.DIV=00"
        Else
            ' Same filter as the branch above, with the insurer code added.
            strSQL += " where " _
                 & " tb1.NENDO between '" + If(g開始年度, "").Replace("'", "''") + "' and '" + If(g終了年度, "").Replace("'", "''") + "' " _
                 & "  and   tb1.TCD=" + ToSqlInteger2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                 & "   and   tb1.HCD=" + ToSqlInteger2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                 & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                 & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                 & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                 & " and   tb1.DIV=00 "
        End If

        ' Stays False until the whole loop has run.
        DJOY060311 = False
        ' Query execution and all row formatting sit inside the Try, so any failure from here on
        ' is wrapped with the method name and the readers are still disposed.
        Try
            ' The reader returned here is used for the entire loop and is released only in the
            ' Finally block.
            rs = dbj.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped, and OUTCNT stays at -1.
            If rs.HasRows Then
                ' Read returns False after the last row, which ends the loop. Each pass produces
                ' exactly one output record.
                Do Until Not rs.Read()
                    ' NENDO is used as a Date, so the year string in the lookup takes the
                    ' yyyy/MM/dd form whatever the column's own text looks like.
                    Dim dtP10 As Date = rs("tb1_NENDO")
                    ' Cleared so that only this row's conditions end up in the lookup.
                    strSQL2 = ""
                    strSQL2 += "SELECT t1.J1191 As t1_J1191"
                    strSQL2 += " FROM JISY07032 As t1"
                    ' J1191 is read from JISY07032 for the same year, prefecture and insurer as
                    ' the current row, once per row.
                    strSQL2 = strSQL2 & " WHERE " _
                                 & " t1.NENDO='" & dtP10.ToString("yyyy/MM/dd") & "'" _
                                 & " AND t1.TCD=" & rs("tb1_TCD") _
                                 & " AND t1.HCD=" & rs("tb1_HCD")
                    ' Uses the same DIV filter as the outer query.
                    strSQL2 += " AND t1.DIV=00"
                    ' The previous row's reader is disposed before the next one is opened, so only
                    ' one lookup reader is alive at any time next to the outer reader.
                    If rs2 IsNot Nothing Then
                        rs2.Dispose()
                    End If
                    ' The TCD and HCD values are concatenated as they were read from the outer
                    ' row, not passed through ToSqlInteger2.
                    rs2 = dbj.ExecuteSql2(strSQL2)
                    ' Declared inside the loop, so a J1191 value found for an earlier row never
                    ' carries over to a later one.
                    Dim rsvalue(1) As String
                    ' Only the first matching row is used. With no row or a NULL value, rsvalue(0)
                    ' stays Nothing and field 136 is written as zero.
                    If rs2.HasRows AndAlso rs2.Read() AndAlso Not IsDBNull(rs2("t1_J1191")) Then
                        ' The value is converted implicitly to String, and field 136 later parses
                        ' it back with Decimal.Parse.
                        rsvalue(0) = rs2("t1_J1191")
                    End If
                    ' With no match the text "0" is used, so field 136 becomes "0000000000000".
                    Dim wURE相手先 As String = If(rsvalue(0), "0")

                    ' OUTCNT starts at -1, so the first row goes to column 0 and the n-th row to
                    ' column n-1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so records are kept along
                    ' the second index and the 201 field slots (0–200) along the first.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO.
                    JISYFDW(000, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded to fixed width, e.g. TCD 7 gives "07" and HCD 5 gives
                    ' "005".
                    JISYFDW(001, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    ' Val reads the leading numeric part of the code. For example, HCD 12 gives
                    ' "012", and a code with more than three digits prints in full.
                    JISYFDW(002, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    ' Every record carries the constant "01" in field 003.
                    JISYFDW(003, OUTCNT) = "01"
                    ' The run date is part of the record, so running again on another day produces
                    ' a different record.
                    JISYFDW(004, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Val turns a non-numeric result into 0, so this field always has one digit or
                    ' more.
                    JISYFDW(005, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' Field 006 is a filler of 84 spaces.
                    JISYFDW(006, OUTCNT) = New String(" "c, 84)
                    ' Each signed amount takes 13 characters: a sign character ("0" when zero or
                    ' positive, "-" when negative) and then the absolute value padded to 12
                    ' digits. For example -1234 gives "-000000001234" and 1234 gives
                    ' "0000000001234". The pattern has no decimal places, and a value of more than
                    ' 12 digits prints in full, which makes the field longer.
                    JISYFDW(077, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    ' NULL dates become "000000"; all other dates are converted by GetWareki2 in
                    ' the JJMMdd format.
                    JISYFDW(027, OUTCNT) = If(Not IsDBNull(rs("tb1_J0012")), GetWareki2(rs("tb1_J0012"), "JJMMdd"), "000000")
                    ' Decimal.Parse receives the value's text form and parses it under the current
                    ' culture. The sign test compares the raw column value with zero.
                    JISYFDW(078, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(028, OUTCNT) = If(Not IsDBNull(rs("tb1_J0012")), GetWareki2(rs("tb1_J0012"), "JJMMdd"), "000000")
                    ' J0019 and J0020 become two-digit numbers, for example 3 gives "03". Val
                    ' turns non-numeric text into "00".
                    JISYFDW(007, OUTCNT) = Val(rs("tb1_J0019")).ToString("00")
                    JISYFDW(008, OUTCNT) = Val(rs("tb1_J0020")).ToString("00")
                    ' J0021 uses the same NULL-to-"000000" rule as J0012.
                    JISYFDW(029, OUTCNT) = If(Not IsDBNull(rs("tb1_J0021")), GetWareki2(rs("tb1_J0021"), "JJMMdd"), "000000")
                    JISYFDW(079, OUTCNT) = If(rs("tb1_J0024") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J0024"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J0024"))).ToString("000000000000"))
                    JISYFDW(030, OUTCNT) = If(Not IsDBNull(rs("tb1_J0021")), GetWareki2(rs("tb1_J0021"), "JJMMdd"), "000000")
                    ' Assignment order does not follow field order: the first index alone decides
                    ' where a value sits in the record. Here J1021 lands in field 080 and J1031 in
                    ' field 081.
                    JISYFDW(080, OUTCNT) = If(rs("tb1_J1021") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J1021"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J1021"))).ToString("000000000000"))
                    JISYFDW(081, OUTCNT) = If(rs("tb1_J1031") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J1031"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J1031"))).ToString("000000000000"))
                    ' Names are padded with spaces until LenB reaches 10, e.g. LenB 6 gets 4
                    ' spaces. Values with LenB of 10 or more are neither padded nor cut.
                    JISYFDW(047, OUTCNT) = If(LenB(rs("tb1_J100101")) < 10, rs("tb1_J100101") & New String(" "c, 10 - LenB(rs("tb1_J100101"))), rs("tb1_J100101"))
                    ' Group 01 (name in field 047) puts its six amounts in fields 082–087. Each
                    ' later group n puts its name in field 046+n and its amounts in fields
                    ' 082+6(n-1) to 087+6(n-1), so group 09 uses fields 055 and 130–135.
                    JISYFDW(082, OUTCNT) = If(rs("tb1_J104101") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104101"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104101"))).ToString("000000000000"))
                    ' Second amount of group 01, taken from J1042nn.
                    JISYFDW(083, OUTCNT) = If(rs("tb1_J104201") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104201"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104201"))).ToString("000000000000"))
                    ' Unlike the other amounts, J1044xx is scaled by 100000 and always gets a "0"
                    ' sign character, so a negative value loses its sign. For example 1.23456
                    ' becomes "0000000123456".
                    JISYFDW(084, OUTCNT) = "0" + Math.Abs(Decimal.Parse(rs("tb1_J104401") * 100000)).ToString("000000000000").ToString()
                    ' Fields 085–087 take J1045nn, J1047nn and J1048nn in that order. Each later
                    ' group repeats this order six positions further on.
                    JISYFDW(085, OUTCNT) = If(rs("tb1_J104501") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104501"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104501"))).ToString("000000000000"))
                    JISYFDW(086, OUTCNT) = If(rs("tb1_J104701") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104701"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104701"))).ToString("000000000000"))
                    JISYFDW(087, OUTCNT) = If(rs("tb1_J104801") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104801"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104801"))).ToString("000000000000"))
                    ' Group 02 starts here: its name goes to field 048, padded by the same LenB
                    ' rule as field 047.
                    JISYFDW(048, OUTCNT) = If(LenB(rs("tb1_J100102")) < 10, rs("tb1_J100102") & New String(" "c, 10 - LenB(rs("tb1_J100102"))), rs("tb1_J100102"))
                    JISYFDW(088, OUTCNT) = If(rs("tb1_J104102") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104102"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104102"))).ToString("000000000000"))
                    JISYFDW(089, OUTCNT) = If(rs("tb1_J104202") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104202"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104202"))).ToString("000000000000"))
                    ' Scaled field of group 02. For example, J104402 = 0.5 gives 50000, which
                    ' becomes "0000000050000".
                    JISYFDW(090, OUTCNT) = "0" + Math.Abs(Decimal.Parse(rs("tb1_J104402") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(091, OUTCNT) = If(rs("tb1_J104502") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104502"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104502"))).ToString("000000000000"))
                    JISYFDW(092, OUTCNT) = If(rs("tb1_J104702") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104702"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104702"))).ToString("000000000000"))
                    JISYFDW(093, OUTCNT) = If(rs("tb1_J104802") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104802"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104802"))).ToString("000000000000"))
                    ' Group 03: name in field 049, amounts in fields 094–099.
                    JISYFDW(049, OUTCNT) = If(LenB(rs("tb1_J100103")) < 10, rs("tb1_J100103") & New String(" "c, 10 - LenB(rs("tb1_J100103"))), rs("tb1_J100103"))
                    JISYFDW(094, OUTCNT) = If(rs("tb1_J104103") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104103"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104103"))).ToString("000000000000"))
                    JISYFDW(095, OUTCNT) = If(rs("tb1_J104203") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104203"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104203"))).ToString("000000000000"))
                    JISYFDW(096, OUTCNT) = "0" + Math.Abs(Decimal.Parse(rs("tb1_J104403") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(097, OUTCNT) = If(rs("tb1_J104503") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104503"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104503"))).ToString("000000000000"))
                    JISYFDW(098, OUTCNT) = If(rs("tb1_J104703") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104703"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104703"))).ToString("000000000000"))
                    JISYFDW(099, OUTCNT) = If(rs("tb1_J104803") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104803"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104803"))).ToString("000000000000"))
                    ' Group 04: name in field 050, amounts in fields 100–105.
                    JISYFDW(050, OUTCNT) = If(LenB(rs("tb1_J100104")) < 10, rs("tb1_J100104") & New String(" "c, 10 - LenB(rs("tb1_J100104"))), rs("tb1_J100104"))
                    JISYFDW(100, OUTCNT) = If(rs("tb1_J104104") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104104"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104104"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(rs("tb1_J104204") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104204"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104204"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = "0" + Math.Abs(Decimal.Parse(rs("tb1_J104404") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(103, OUTCNT) = If(rs("tb1_J104504") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104504"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104504"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(rs("tb1_J104704") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104704"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104704"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(rs("tb1_J104804") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104804"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104804"))).ToString("000000000000"))
                    ' Group 05: name in field 051, amounts in fields 106–111.
                    JISYFDW(051, OUTCNT) = If(LenB(rs("tb1_J100105")) < 10, rs("tb1_J100105") & New String(" "c, 10 - LenB(rs("tb1_J100105"))), rs("tb1_J100105"))
                    JISYFDW(106, OUTCNT) = If(rs("tb1_J104105") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104105"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104105"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(rs("tb1_J104205") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104205"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104205"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = "0" + Math.Abs(Decimal.Parse(rs("tb1_J104405") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(109, OUTCNT) = If(rs("tb1_J104505") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104505"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104505"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(rs("tb1_J104705") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104705"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104705"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(rs("tb1_J104805") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104805"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104805"))).ToString("000000000000"))
                    ' Group 06: name in field 052, amounts in fields 112–117.
                    JISYFDW(052, OUTCNT) = If(LenB(rs("tb1_J100106")) < 10, rs("tb1_J100106") & New String(" "c, 10 - LenB(rs("tb1_J100106"))), rs("tb1_J100106"))
                    JISYFDW(112, OUTCNT) = If(rs("tb1_J104106") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104106"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104106"))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(rs("tb1_J104206") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104206"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104206"))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = "0" + Math.Abs(Decimal.Parse(rs("tb1_J104406") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(115, OUTCNT) = If(rs("tb1_J104506") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104506"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104506"))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(rs("tb1_J104706") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104706"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104706"))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(rs("tb1_J104806") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104806"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104806"))).ToString("000000000000"))
                    ' Group 07: name in field 053, amounts in fields 118–123.
                    JISYFDW(053, OUTCNT) = If(LenB(rs("tb1_J100107")) < 10, rs("tb1_J100107") & New String(" "c, 10 - LenB(rs("tb1_J100107"))), rs("tb1_J100107"))
                    JISYFDW(118, OUTCNT) = If(rs("tb1_J104107") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104107"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104107"))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(rs("tb1_J104207") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104207"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104207"))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = "0" + Math.Abs(Decimal.Parse(rs("tb1_J104407") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(121, OUTCNT) = If(rs("tb1_J104507") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104507"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104507"))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(rs("tb1_J104707") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104707"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104707"))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(rs("tb1_J104807") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104807"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104807"))).ToString("000000000000"))
                    ' Group 08: name in field 054, amounts in fields 124–129.
                    JISYFDW(054, OUTCNT) = If(LenB(rs("tb1_J100108")) < 10, rs("tb1_J100108") & New String(" "c, 10 - LenB(rs("tb1_J100108"))), rs("tb1_J100108"))
                    JISYFDW(124, OUTCNT) = If(rs("tb1_J104108") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104108"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104108"))).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(rs("tb1_J104208") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104208"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104208"))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = "0" + Math.Abs(Decimal.Parse(rs("tb1_J104408") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(127, OUTCNT) = If(rs("tb1_J104508") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104508"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104508"))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(rs("tb1_J104708") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104708"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104708"))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(rs("tb1_J104808") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104808"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104808"))).ToString("000000000000"))
                    ' Group 09 is the last group: name in field 055, amounts in fields 130–135.
                    JISYFDW(055, OUTCNT) = If(LenB(rs("tb1_J100109")) < 10, rs("tb1_J100109") & New String(" "c, 10 - LenB(rs("tb1_J100109"))), rs("tb1_J100109"))
                    JISYFDW(130, OUTCNT) = If(rs("tb1_J104109") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104109"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104109"))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(rs("tb1_J104209") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104209"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104209"))).ToString("000000000000"))
                    ' Last of the nine scaled fields. It follows the same ×100000 rule as field
                    ' 084.
                    JISYFDW(132, OUTCNT) = "0" + Math.Abs(Decimal.Parse(rs("tb1_J104409") * 100000)).ToString("000000000000").ToString()
                    JISYFDW(133, OUTCNT) = If(rs("tb1_J104509") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104509"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104509"))).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(rs("tb1_J104709") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104709"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104709"))).ToString("000000000000"))
                    ' After this line, fields 009–026, 031–046, 056–076 and 137–200 are never
                    ' assigned by this method. ReDim Preserve leaves them as Nothing in every
                    ' record.
                    JISYFDW(135, OUTCNT) = If(rs("tb1_J104809") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J104809"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J104809"))).ToString("000000000000"))
                    ' Field 136 is J1191 from JISY07032, written in the same 13-character signed
                    ' form as the other amounts.
                    JISYFDW(136, OUTCNT) = If(wURE相手先 >= 0, "0" + Math.Abs(Decimal.Parse(wURE相手先)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wURE相手先)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name.
            Throw New Exception("DJOY060311 " + ex.Message, ex)
        Finally
            ' The Finally block runs both on success and after the wrapped exception is thrown, so
            ' the readers are released either way. The inner reader is released before the outer
            ' one.
            If rs2 IsNot Nothing Then
                rs2.Dispose()
            End If
            ' The outer reader is disposed last because it was opened first and stayed open across
            ' every lookup.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        ' Reached only when nothing was thrown. A run with no matching rows still returns True,
        ' with OUTCNT at -1.
        DJOY060311 = True
    End Function
End Class
