' Reads rows of JISYO7001 for a range of NENDO values and one TCD, optionally narrowed to one HCD.
' It turns each row into a record of fixed-width text fields held in the two-dimensional array
' JISYFDW. The function builds the SQL text, runs it through dbj.ExecuteSql2, and for each row
' increments OUTCNT and grows JISYFDW, so the second index is the record number and the first is
' the field position. Header fields fill positions 0 to 6, nine padded text fields fill 47 to 55,
' and fifty-four numeric fields fill 77 to 130. OUTCNT is never reset here, so each call appends
' after the records already held.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    'ＣＳＶファイル吐き出し処理
    Public Function DJOY06001Z3(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so the Finally block can dispose it; it stays Nothing if
        ' ExecuteSql2 throws, which the null-conditional Dispose allows.
        Dim objReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' The select list has NENDO, TCD and HCD plus nine groups of seven J columns, with the
        ' last two digits 01 to 09 naming the group. Each alias gets a tb1_ prefix, and the read
        ' loop looks columns up by these aliases, so renaming one here means renaming it there
        ' too.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"

        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        ' Within each group the loop treats the J2001 column as text and the J2041, J2042, J2044,
        ' J2045, J2047 and J2048 columns as numbers.
        strSQL += ", tb1.J200101 As tb1_J200101"
        strSQL += ", tb1.J204101 As tb1_J204101"
        strSQL += ", tb1.J204201 As tb1_J204201"
        strSQL += ", tb1.J204401 As tb1_J204401"
        strSQL += ", tb1.J204501 As tb1_J204501"
        strSQL += ", tb1.J204701 As tb1_J204701"
        strSQL += ", tb1.J204801 As tb1_J204801"
        strSQL += ", tb1.J200102 As tb1_J200102"
        strSQL += ", tb1.J204102 As tb1_J204102"
        strSQL += ", tb1.J204202 As tb1_J204202"
        strSQL += ", tb1.J204402 As tb1_J204402"
        strSQL += ", tb1.J204502 As tb1_J204502"
        strSQL += ", tb1.J204702 As tb1_J204702"
        strSQL += ", tb1.J204802 As tb1_J204802"
        strSQL += ", tb1.J200103 As tb1_J200103"
        strSQL += ", tb1.J204103 As tb1_J204103"
        strSQL += ", tb1.J204203 As tb1_J204203"
        strSQL += ", tb1.J204403 As tb1_J204403"
        strSQL += ", tb1.J204503 As tb1_J204503"
        strSQL += ", tb1.J204703 As tb1_J204703"
        strSQL += ", tb1.J204803 As tb1_J204803"
        strSQL += ", tb1.J200104 As tb1_J200104"
        strSQL += ", tb1.J204104 As tb1_J204104"
        strSQL += ", tb1.J204204 As tb1_J204204"
        strSQL += ", tb1.J204404 As tb1_J204404"
        strSQL += ", tb1.J204504 As tb1_J204504"
        strSQL += ", tb1.J204704 As tb1_J204704"
        strSQL += ", tb1.J204804 As tb1_J204804"
        strSQL += ", tb1.J200105 As tb1_J200105"
        strSQL += ", tb1.J204105 As tb1_J204105"
        strSQL += ", tb1.J204205 As tb1_J204205"
        strSQL += ", tb1.J204405 As tb1_J204405"
        strSQL += ", tb1.J204505 As tb1_J204505"
        strSQL += ", tb1.J204705 As tb1_J204705"
        strSQL += ", tb1.J204805 As tb1_J204805"
        strSQL += ", tb1.J200106 As tb1_J200106"
        strSQL += ", tb1.J204106 As tb1_J204106"
        strSQL += ", tb1.J204206 As tb1_J204206"
        strSQL += ", tb1.J204406 As tb1_J204406"
        strSQL += ", tb1.J204506 As tb1_J204506"
        strSQL += ", tb1.J204706 As tb1_J204706"
        strSQL += ", tb1.J204806 As tb1_J204806"
        strSQL += ", tb1.J200107 As tb1_J200107"
        strSQL += ", tb1.J204107 As tb1_J204107"
        strSQL += ", tb1.J204207 As tb1_J204207"
        strSQL += ", tb1.J204407 As tb1_J204407"
        strSQL += ", tb1.J204507 As tb1_J204507"
        strSQL += ", tb1.J204707 As tb1_J204707"
        strSQL += ", tb1.J204807 As tb1_J204807"
        strSQL += ", tb1.J200108 As tb1_J200108"
        strSQL += ", tb1.J204108 As tb1_J204108"
        strSQL += ", tb1.J204208 As tb1_J204208"
        strSQL += ", tb1.J204408 As tb1_J204408"
        strSQL += ", tb1.J204508 As tb1_J204508"
        strSQL += ", tb1.J204708 As tb1_J204708"
        strSQL += ", tb1.J204808 As tb1_J204808"
        strSQL += ", tb1.J200109 As tb1_J200109"
        strSQL += ", tb1.J204109 As tb1_J204109"
        strSQL += ", tb1.J204209 As tb1_J204209"
        strSQL += ", tb1.J204409 As tb1_J204409"
        strSQL += ", tb1.J204509 As tb1_J204509"
        strSQL += ", tb1.J204709 As tb1_J204709"
        strSQL += ", tb1.J204809 As tb1_J204809"

        strSQL += " from JISY07001 As tb1 "

        ' An empty insurer number takes every qualifying HCD of the TCD; otherwise the other
        ' branch adds a condition on that single HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted strings with each single quote doubled, while TCD goes
            ' through Val, so only its numeric value reaches the SQL, e.g. "13" gives 13. A row
            ' qualifies only if its HCD and TCD pair exists in 保険者マスタ, the matching 報告マスタ row has
            ' J_FPD equal to 1, HCD is none of the fourteen codes 901 to 914, and DIV is 4.
            ' Without a matching 報告マスタ row, the subquery comparison is not true and the row is
            ' left out.
            strSQL = strSQL & " where " & _
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                  "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                  " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                  " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                  "  and   tb1.DIV=04"
        Else
            ' Same conditions as the branch above plus tb1.HCD compared with Val of the insurer
            ' number, written unquoted, so leading zeros vanish, e.g. "012" becomes 12.
            strSQL = strSQL & " where " & _
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                  "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                  "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                  " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                  " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   and   tb1.DIV=04 "
        End If

        ' Set to True only after the Try block completes; because the Catch rethrows, a caller
        ' sees either True or an exception.
        DJOY06001Z3 = False
        Try

            ' The reader returned here is what the loop walks; an exception from the call is
            ' wrapped by the Catch below.
            objReader = dbj.ExecuteSql2(strSQL)

            ' With no matching rows nothing is added, OUTCNT keeps its value and the function
            ' still returns True.
            If objReader.HasRows Then

                Do Until objReader.Read = False

                    Dim wkNendo As Date = objReader("tb1_NENDO")

                    ' OUTCNT is incremented before the array grows, so if it starts at 0 the first
                    ' record lands at index 1 and each later row takes the next index.
                    OUTCNT += 1
                    ' ReDim Preserve can change only the last dimension, which is why the record
                    ' number is the second index. The field dimension stays 0 to 200, and a new
                    ' record's slots hold Nothing until assigned. Every row resizes and copies the
                    ' whole array.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of NENDO, parsed as a date and formatted "yy";
                    ' a value that does not parse throws and ends the whole run.
                    JISYFDW(0, OUTCNT) = Date.Parse(objReader("tb1_NENDO")).ToString("yy")
                    ' Fields 1 and 2 are zero-padded to two and three digits after Val, e.g. TCD 7
                    ' gives "07" and HCD 45 gives "045"; longer numbers are written in full, not
                    ' cut.
                    JISYFDW(1, OUTCNT) = Val(objReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(objReader("tb1_HCD")).ToString("000")
                    ' Field 3 is the fixed text "03" for every record from this method.
                    JISYFDW(3, OUTCNT) = "03"
                    ' Field 4 is the run date as six digits in yyMMdd, computed again for each
                    ' row.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Field 5 is DIV from 保険者マスタ, fetched through Refer2 with a condition built
                    ' from this row's HCD and TCD. Val and the "0" format turn it into a whole
                    ' number, e.g. 3 stays "3".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objReader("tb1_HCD") & " and TCD=" & objReader("tb1_TCD"))).ToString("0")

                    ' Field 6 is 84 spaces; positions 7 to 46 are not assigned by this method.
                    Dim CC As String = New String(" ", 84)
                    JISYFDW(6, OUTCNT) = CC

                    ' Fields 47 to 55 take J200101 to J200109 in order. A value whose LenB is
                    ' under 10 is padded on the right with spaces up to 10, e.g. LenB 6 adds four
                    ' spaces. A value of 10 or more is stored unchanged, so the width is fixed
                    ' only when the data fits.
                    JISYFDW(47, OUTCNT) = If(LenB(objReader("tb1_J200101").ToString) < 10, objReader("tb1_J200101") & New String(" ", 10 - LenB(objReader("tb1_J200101").ToString)), objReader("tb1_J200101"))
                    ' Fields 77 to 130 hold each group's six numeric columns in the order J2041,
                    ' J2042, J2044, J2045, J2047, J2048, so group n starts at 77 + 6 × (n − 1).
                    ' Group 1 uses 77 to 82 and group 9 uses 125 to 130.
                    JISYFDW(77, OUTCNT) = If((objReader("tb1_J204101") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204101"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204101"))).ToString("000000000000"))
                    ' Each signed field is a sign character, "0" for zero or positive and "-" for
                    ' negative, followed by the absolute value in twelve digits. For example,
                    ' -1234 gives "-000000001234" and 56 gives "0000000000056". Any fraction is
                    ' rounded by the format, and a value over twelve digits makes the field
                    ' longer.
                    JISYFDW(78, OUTCNT) = If((objReader("tb1_J204201") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204201"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204201"))).ToString("000000000000"))
                    ' J2044 columns are multiplied by 100000 before formatting and always start
                    ' with "0", so a negative value loses its minus sign. For example, 0.12345
                    ' becomes 12345, written "0000000012345".
                    JISYFDW(79, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204401") * 100000)).ToString("000000000000").ToString
                    ' Under Option Strict Off the >= test and Decimal.Parse are late-bound on the
                    ' raw column value; a DBNull in any numeric column makes them throw, which
                    ' ends the run through the Catch.
                    JISYFDW(80, OUTCNT) = If((objReader("tb1_J204501") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204501"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204501"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If((objReader("tb1_J204701") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204701"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204701"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If((objReader("tb1_J204801") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204801"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204801"))).ToString("000000000000"))
                    ' Group 2 repeats the pattern: text to field 48 and numbers to 83 to 88.
                    JISYFDW(48, OUTCNT) = If(LenB(objReader("tb1_J200102").ToString) < 10, objReader("tb1_J200102") & New String(" ", 10 - LenB(objReader("tb1_J200102").ToString)), objReader("tb1_J200102"))
                    JISYFDW(83, OUTCNT) = If((objReader("tb1_J204102") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204102"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204102"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If((objReader("tb1_J204202") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204202"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204202"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(86, OUTCNT) = If((objReader("tb1_J204502") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204502"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204502"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If((objReader("tb1_J204702") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204702"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204702"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If((objReader("tb1_J204802") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204802"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204802"))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(objReader("tb1_J200103").ToString) < 10, objReader("tb1_J200103") & New String(" ", 10 - LenB(objReader("tb1_J200103").ToString)), objReader("tb1_J200103"))
                    JISYFDW(89, OUTCNT) = If((objReader("tb1_J204103") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204103"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204103"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If((objReader("tb1_J204203") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204203"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204203"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(92, OUTCNT) = If((objReader("tb1_J204503") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204503"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204503"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If((objReader("tb1_J204703") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204703"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204703"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If((objReader("tb1_J204803") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204803"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204803"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(objReader("tb1_J200104").ToString) < 10, objReader("tb1_J200104") & New String(" ", 10 - LenB(objReader("tb1_J200104").ToString)), objReader("tb1_J200104"))
                    JISYFDW(95, OUTCNT) = If((objReader("tb1_J204104") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204104"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204104"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If((objReader("tb1_J204204") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204204"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204204"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(98, OUTCNT) = If((objReader("tb1_J204504") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204504"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204504"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If((objReader("tb1_J204704") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204704"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204704"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If((objReader("tb1_J204804") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204804"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204804"))).ToString("000000000000"))
                    JISYFDW(51, OUTCNT) = If(LenB(objReader("tb1_J200105").ToString) < 10, objReader("tb1_J200105") & New String(" ", 10 - LenB(objReader("tb1_J200105").ToString)), objReader("tb1_J200105"))
                    JISYFDW(101, OUTCNT) = If((objReader("tb1_J204105") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204105"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204105"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If((objReader("tb1_J204205") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204205"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204205"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(104, OUTCNT) = If((objReader("tb1_J204505") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204505"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204505"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If((objReader("tb1_J204705") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204705"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204705"))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If((objReader("tb1_J204805") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204805"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204805"))).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If(LenB(objReader("tb1_J200106").ToString) < 10, objReader("tb1_J200106") & New String(" ", 10 - LenB(objReader("tb1_J200106").ToString)), objReader("tb1_J200106"))
                    JISYFDW(107, OUTCNT) = If((objReader("tb1_J204106") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204106"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204106"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If((objReader("tb1_J204206") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204206"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204206"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(110, OUTCNT) = If((objReader("tb1_J204506") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204506"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204506"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If((objReader("tb1_J204706") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204706"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204706"))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If((objReader("tb1_J204806") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204806"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204806"))).ToString("000000000000"))
                    JISYFDW(53, OUTCNT) = If(LenB(objReader("tb1_J200107").ToString) < 10, objReader("tb1_J200107") & New String(" ", 10 - LenB(objReader("tb1_J200107").ToString)), objReader("tb1_J200107"))
                    JISYFDW(113, OUTCNT) = If((objReader("tb1_J204107") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204107"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204107"))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If((objReader("tb1_J204207") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204207"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204207"))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(116, OUTCNT) = If((objReader("tb1_J204507") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204507"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204507"))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If((objReader("tb1_J204707") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204707"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204707"))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If((objReader("tb1_J204807") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204807"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204807"))).ToString("000000000000"))
                    JISYFDW(54, OUTCNT) = If(LenB(objReader("tb1_J200108").ToString) < 10, objReader("tb1_J200108") & New String(" ", 10 - LenB(objReader("tb1_J200108").ToString)), objReader("tb1_J200108"))
                    JISYFDW(119, OUTCNT) = If((objReader("tb1_J204108") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204108"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204108"))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If((objReader("tb1_J204208") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204208"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204208"))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204408") * 100000)).ToString("000000000000").ToString
                    JISYFDW(122, OUTCNT) = If((objReader("tb1_J204508") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204508"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204508"))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If((objReader("tb1_J204708") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204708"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204708"))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If((objReader("tb1_J204808") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204808"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204808"))).ToString("000000000000"))
                    ' Group 9, the last, fills text field 55 and numeric fields 125 to 130;
                    ' positions 56 to 76 and 131 to 200 are not written by this method.
                    JISYFDW(55, OUTCNT) = If(LenB(objReader("tb1_J200109").ToString) < 10, objReader("tb1_J200109") & New String(" ", 10 - LenB(objReader("tb1_J200109").ToString)), objReader("tb1_J200109"))
                    JISYFDW(125, OUTCNT) = If((objReader("tb1_J204109") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204109"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204109"))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If((objReader("tb1_J204209") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204209"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204209"))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(128, OUTCNT) = If((objReader("tb1_J204509") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204509"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204509"))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If((objReader("tb1_J204709") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204709"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204709"))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If((objReader("tb1_J204809") >= 0), "0" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204809"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(objReader("tb1_J204809"))).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' Any failure from the query, a conversion or a lookup is rethrown with the method
            ' name before the message and the original as inner exception. Records already added
            ' for earlier rows stay in JISYFDW, and OUTCNT keeps its count.
            Throw New Exception("DJOY06001Z3 " + ex.Message, ex)
        Finally
            ' Runs on success and failure alike, closing the reader before the function returns or
            ' the wrapped exception leaves.
            objReader?.Dispose()
        End Try

        ' Reached only when the Try block finished without an exception.
        DJOY06001Z3 = True

    End Function

End Class
