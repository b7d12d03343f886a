' Turns rows of JISY08F21D into fixed-layout export records held in the two-dimensional string
' array JISYFDW, one array column per record. DJOY07023F03 first reads the totals rows (DIV 10)
' for a year range, a prefecture and one insurer or all of them. For each totals row it runs a
' second query that returns the six category rows (DIV 11 to 16) of the same year, prefecture and
' insurer as one joined row. Each record gets header fields, the run date, the insurer's DIV
' looked up through Refer2, seven padded labels and sixty-three signed 13-character amounts.
' OUTCNT and JISYFDW live outside the method and are only grown here, so calls made one after
' another append to the same set of records, and a caller that wants a fresh set has to reset both
' first. Queries go through dbj.ExecuteSql2, and each reader it returns is disposed in this
' method.
Imports System.Net.Mail
Imports System.Data.SqlTypes
Imports System.ComponentModel.Design
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Web
Imports System.Web.UI.Page
Imports System.Web.UI
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Appends one fixed-layout record to JISYFDW for each matching totals row. That is one per
    ''' fiscal year in the range for the given prefecture, and for one insurer or, when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' is empty, for every insurer of that prefecture that passes the filters. Callers see either
    ''' True or an exception: the False set below is never returned, because every error is
    ''' rethrown.
    ''' </summary>
    Public Function DJOY07023F03(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever ran.
        Dim wkSQL普 As OdbcDataReader = Nothing
        ' Holds the breakdown reader for the current totals row only. Each loop pass disposes it
        ' before the next query replaces it, so the Finally block only has to deal with a reader
        ' left open by an exception.
        Dim wkSQL特 As OdbcDataReader = Nothing
        ' Holds the totals query, which is built once before the Try and run once.
        Dim wkSQL1 As String = ""
        ' Holds the breakdown query, which is rebuilt from scratch for every totals row because
        ' its year, prefecture and insurer change from row to row.
        Dim wkSQL As String = ""
        ' This local and the strfNN locals below it hold one totals row's category values at a
        ' time. They are all reassigned from str7 before any use, so no value carries over from
        ' the previous row.
        Dim strf As String
        Dim strf11 As String
        Dim strf21 As String
        Dim strf31 As String
        Dim strf41 As String
        Dim strf51 As String
        Dim strf12 As String
        Dim strf22 As String
        Dim strf32 As String
        Dim strf42 As String
        Dim strf52 As String
        Dim strf62 As String
        Dim strf13 As String
        Dim strf23 As String
        Dim strf33 As String
        Dim strf43 As String
        Dim strf53 As String
        Dim strf63 As String
        Dim strf14 As String
        Dim strf24 As String
        Dim strf34 As String
        Dim strf44 As String
        Dim strf54 As String
        Dim strf64 As String
        Dim strf15 As String
        Dim strf25 As String
        Dim strf35 As String
        Dim strf45 As String
        Dim strf55 As String
        Dim strf65 As String
        Dim strf16 As String
        Dim strf26 As String
        Dim strf36 As String
        Dim strf46 As String
        Dim strf56 As String
        Dim strf66 As String

        ' One totals row per year, prefecture and insurer. Its J0001 goes to field 47 and its
        ' J0011 to J0019 go to fields 77 to 85.
        wkSQL1 = "Select "
        ' Every column gets a tb1_ alias because the reader is indexed by these alias names
        ' further down; renaming an alias means renaming each lookup of it.
        wkSQL1 = wkSQL1 & " tb1.NENDO As tb1_NENDO"
        wkSQL1 = wkSQL1 & ", tb1.TCD As tb1_TCD"
        wkSQL1 = wkSQL1 & ", tb1.HCD As tb1_HCD"
        ' J0001 is text that is padded to a label, not formatted as an amount.
        wkSQL1 = wkSQL1 & ", tb1.J0001 As tb1_J0001"
        wkSQL1 = wkSQL1 & ", tb1.J0011 As tb1_J0011"
        wkSQL1 = wkSQL1 & ", tb1.J0012 As tb1_J0012"
        wkSQL1 = wkSQL1 & ", tb1.J0013 As tb1_J0013"
        wkSQL1 = wkSQL1 & ", tb1.J0014 As tb1_J0014"
        wkSQL1 = wkSQL1 & ", tb1.J0015 As tb1_J0015"
        wkSQL1 = wkSQL1 & ", tb1.J0016 As tb1_J0016"
        wkSQL1 = wkSQL1 & ", tb1.J0017 As tb1_J0017"
        wkSQL1 = wkSQL1 & ", tb1.J0018 As tb1_J0018"
        wkSQL1 = wkSQL1 & ", tb1.J0019 As tb1_J0019"
        wkSQL1 = wkSQL1 & ", tb1.NENDO  As tb1_NENDO "
        wkSQL1 = wkSQL1 & ", tb1.TCD  As tb1_TCD "
        wkSQL1 = wkSQL1 & ", tb1.HCD  As tb1_HCD "
        ' Totals and breakdown rows share JISY08F21D and differ only by DIV, which is 10 for the
        ' totals row and 11 to 16 for the six categories that the inner query selects.
        wkSQL1 = wkSQL1 & " from JISY08F21D As tb1 "
        ' An empty insurer number widens the query to every insurer of the prefecture. Both
        ' branches keep only DIV 10 rows, require the insurer in 保険者マスタ and J_FPD=1 in 報告マスタ, and
        ' leave out HCD 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Embedded quotes in the years are doubled, and BETWEEN includes both ends. The
            ' prefecture and insurer numbers go through Val, so only a number reaches the SQL:
            ' "13abc" becomes 13, and text with no leading digits becomes 0.
            wkSQL1 = wkSQL1 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                     "  " & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" &
                     " " & " and   tb1.DIV=10" &
                     " and   EXISTS(SELECT HCD " &
                     "FROM 保険者マスタ " &
                     "WHERE HCD = " & " tb1.HCD " &
                     "and TCD=tb1.TCD) " &
                     " and   (select J_FPD from 報告マスタ where " &
                     "TCD=tb1.TCD " &
                     "  and   " & "HCD=tb1.HCD)=1 " &
                     "and  " &
                     "(tb1.HCD<>'901'" & " and tb1.HCD<>'902'" & " and tb1.HCD<>'903'" & _
                     " and tb1.HCD<>'904'" & " and tb1.HCD<>'905'" & " and tb1.HCD<>'906'" & _
                     " and tb1.HCD<>'907'" & " and tb1.HCD<>'908'" & " and tb1.HCD<>'909'" & _
                     " and tb1.HCD<>'910'" & " and tb1.HCD<>'911'" & " and tb1.HCD<>'912'" & _
                     " and tb1.HCD<>'913'" & " and tb1.HCD<>'914')"
        Else
            ' Differs from the branch above only by the HCD condition, so a change to either
            ' filter has to be made in both.
            wkSQL1 = wkSQL1 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                      "  " & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" & _
                       "  " & " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" & _
                        "  " & " and   tb1.DIV=10" & "" & _
                        " and   EXISTS(SELECT HCD " & _
                        "FROM 保険者マスタ " & _
                         "WHERE HCD = " & " tb1.HCD " & _
                         "and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where " & _
                        "TCD=tb1.TCD " & _
                          "  and   " & "HCD=tb1.HCD)=1 " & _
                        "and  " & _
                          "(tb1.HCD<>'901'" & " and tb1.HCD<>'902'" & " and tb1.HCD<>'903'" & _
                         " and tb1.HCD<>'904'" & " and tb1.HCD<>'905'" & " and tb1.HCD<>'906'" & _
                         " and tb1.HCD<>'907'" & " and tb1.HCD<>'908'" & " and tb1.HCD<>'909'" & _
                         " and tb1.HCD<>'910'" & " and tb1.HCD<>'911'" & " and tb1.HCD<>'912'" & _
                         " and tb1.HCD<>'913'" & " and tb1.HCD<>'914') "
        End If


        ' In VB the function name doubles as the return variable, so the Exit Function at the end
        ' returns whatever was last assigned to it.
        DJOY07023F03 = False

        ' The Try covers both queries and all the formatting, so a conversion error in any single
        ' field ends the whole call with the wrapped exception described in the Catch.
        Try
            ' Every row read here adds one record, so the row count is the number of records this
            ' call appends.
            wkSQL普 = dbj.ExecuteSql2(wkSQL1)
            ' When no totals row matches, the loop is skipped, nothing is added, and the call
            ' still reports True.
            If wkSQL普.HasRows Then
                ' The totals reader stays open while the breakdown query for the current row is
                ' run and read, so two readers are in use at the same time.
                While wkSQL普.Read
                    ' Assigning the Object from the reader to a Date uses VB's runtime conversion,
                    ' so a NENDO that cannot convert throws and ends the call.
                    Dim wk集計期間 As Date
                    ' NENDO is read as a Date and written back into the breakdown query as
                    ' yyyy/MM/dd text. In that format "/" is the current culture's date separator.
                    wk集計期間 = wkSQL普("tb1_NENDO")

                    ' Fetches the six breakdown rows for the same year, prefecture and insurer as
                    ' one row, by joining the table to itself six times. All six must exist. If
                    ' any is missing, the join returns nothing, str7 keeps its start values, and
                    ' the amounts below are written as zero.
                    wkSQL = ""
                    ' Sixty columns, ten per category table, with aliases t1_ to t6_ that the copy
                    ' blocks below look up by name.
                    wkSQL = wkSQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The tables are listed with commas, so the join comes entirely from the WHERE
                    ' conditions. Each of t2 to t6 must match t1 on NENDO, TCD and HCD.
                    wkSQL = wkSQL & " FROM JISY08F21D As t1,JISY08F21D As t2,JISY08F21D As t3,JISY08F21D As t4,JISY08F21D As t5,JISY08F21D As t6"
                    ' TCD and HCD from the totals row go in unquoted as numbers, as in the outer
                    ' query.
                    wkSQL = wkSQL & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & _
                        " t1.NENDO='" & wk集計期間.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & wkSQL普("tb1_TCD") & " AND t1.HCD=" & wkSQL普("tb1_HCD")
                    ' The database evaluates these sums, so 01+10 selects DIV 11 and 06+10 selects
                    ' DIV 16. t1 to t6 are categories 1 to 6 in that order, while the totals row
                    ' is DIV 10.
                    wkSQL = wkSQL & " AND t1.DIV=01+10" & " AND t2.DIV=02+10" & " AND t3.DIV=03+10" & " AND t4.DIV=04+10" & " AND t5.DIV=05+10" & " AND t6.DIV=06+10"


                    ' A new reader is opened for each totals row and closed again before the loop
                    ' moves on.
                    wkSQL特 = dbj.ExecuteSql2(wkSQL)
                    ' The slot for category k (1 to 6) is (k-1)*10 plus the column's place in
                    ' J0001, J0011 to J0019. For example, t3_J0014 lands in 2*10+4 = 24. A NULL
                    ' column leaves its slot at its start value ("0" for the amounts).
                    Dim str7(60) As String
                    ' The list names its slots one by one. Label slots 0, 10, 20, 30, 40 and 50
                    ' are among the ones it skips, so a label with no data stays Nothing instead
                    ' of "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ' This start value is what a missing join row or a NULL column leaves
                        ' behind, and the sign formatting turns "0" into "0000000000000".
                        str7(k) = "0"
                    Next
                    ' Only the first joined row is used; if the join matches several, the rest are
                    ' ignored.
                    If wkSQL特.HasRows AndAlso wkSQL特.Read() Then
                        ' Each block copies one column as text. Amounts are later read back from
                        ' that text by the >= 0 test and by Decimal.Parse.
                        If Not IsDBNull(wkSQL特("t1_J0001")) Then
                            str7(0) = CType(wkSQL特("t1_J0001"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t1_J0011")) Then
                            str7(1) = CType(wkSQL特("t1_J0011"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t1_J0012")) Then
                            str7(2) = CType(wkSQL特("t1_J0012"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t1_J0013")) Then
                            str7(3) = CType(wkSQL特("t1_J0013"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t1_J0014")) Then
                            str7(4) = CType(wkSQL特("t1_J0014"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t1_J0015")) Then
                            str7(5) = CType(wkSQL特("t1_J0015"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t1_J0016")) Then
                            str7(6) = CType(wkSQL特("t1_J0016"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t1_J0017")) Then
                            str7(7) = CType(wkSQL特("t1_J0017"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t1_J0018")) Then
                            str7(8) = CType(wkSQL特("t1_J0018"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t1_J0019")) Then
                            str7(9) = CType(wkSQL特("t1_J0019"), String)
                        End If
                        ' Category 2 (t2) fills slots 10 to 19, in the same column order as
                        ' category 1.
                        If Not IsDBNull(wkSQL特("t2_J0001")) Then
                            str7(10) = CType(wkSQL特("t2_J0001"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t2_J0011")) Then
                            str7(11) = CType(wkSQL特("t2_J0011"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t2_J0012")) Then
                            str7(12) = CType(wkSQL特("t2_J0012"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t2_J0013")) Then
                            str7(13) = CType(wkSQL特("t2_J0013"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t2_J0014")) Then
                            str7(14) = CType(wkSQL特("t2_J0014"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t2_J0015")) Then
                            str7(15) = CType(wkSQL特("t2_J0015"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t2_J0016")) Then
                            str7(16) = CType(wkSQL特("t2_J0016"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t2_J0017")) Then
                            str7(17) = CType(wkSQL特("t2_J0017"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t2_J0018")) Then
                            str7(18) = CType(wkSQL特("t2_J0018"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t2_J0019")) Then
                            str7(19) = CType(wkSQL特("t2_J0019"), String)
                        End If
                        ' Category 3 (t3) fills slots 20 to 29.
                        If Not IsDBNull(wkSQL特("t3_J0001")) Then
                            str7(20) = CType(wkSQL特("t3_J0001"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t3_J0011")) Then
                            str7(21) = CType(wkSQL特("t3_J0011"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t3_J0012")) Then
                            str7(22) = CType(wkSQL特("t3_J0012"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t3_J0013")) Then
                            str7(23) = CType(wkSQL特("t3_J0013"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t3_J0014")) Then
                            str7(24) = CType(wkSQL特("t3_J0014"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t3_J0015")) Then
                            str7(25) = CType(wkSQL特("t3_J0015"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t3_J0016")) Then
                            str7(26) = CType(wkSQL特("t3_J0016"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t3_J0017")) Then
                            str7(27) = CType(wkSQL特("t3_J0017"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t3_J0018")) Then
                            str7(28) = CType(wkSQL特("t3_J0018"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t3_J0019")) Then
                            str7(29) = CType(wkSQL特("t3_J0019"), String)
                        End If
                        ' Category 4 (t4) fills slots 30 to 39.
                        If Not IsDBNull(wkSQL特("t4_J0001")) Then
                            str7(30) = CType(wkSQL特("t4_J0001"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t4_J0011")) Then
                            str7(31) = CType(wkSQL特("t4_J0011"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t4_J0012")) Then
                            str7(32) = CType(wkSQL特("t4_J0012"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t4_J0013")) Then
                            str7(33) = CType(wkSQL特("t4_J0013"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t4_J0014")) Then
                            str7(34) = CType(wkSQL特("t4_J0014"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t4_J0015")) Then
                            str7(35) = CType(wkSQL特("t4_J0015"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t4_J0016")) Then
                            str7(36) = CType(wkSQL特("t4_J0016"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t4_J0017")) Then
                            str7(37) = CType(wkSQL特("t4_J0017"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t4_J0018")) Then
                            str7(38) = CType(wkSQL特("t4_J0018"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t4_J0019")) Then
                            str7(39) = CType(wkSQL特("t4_J0019"), String)
                        End If
                        ' Category 5 (t5) fills slots 40 to 49.
                        If Not IsDBNull(wkSQL特("t5_J0001")) Then
                            str7(40) = CType(wkSQL特("t5_J0001"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t5_J0011")) Then
                            str7(41) = CType(wkSQL特("t5_J0011"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t5_J0012")) Then
                            str7(42) = CType(wkSQL特("t5_J0012"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t5_J0013")) Then
                            str7(43) = CType(wkSQL特("t5_J0013"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t5_J0014")) Then
                            str7(44) = CType(wkSQL特("t5_J0014"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t5_J0015")) Then
                            str7(45) = CType(wkSQL特("t5_J0015"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t5_J0016")) Then
                            str7(46) = CType(wkSQL特("t5_J0016"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t5_J0017")) Then
                            str7(47) = CType(wkSQL特("t5_J0017"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t5_J0018")) Then
                            str7(48) = CType(wkSQL特("t5_J0018"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t5_J0019")) Then
                            str7(49) = CType(wkSQL特("t5_J0019"), String)
                        End If
                        ' Category 6 (t6) fills slots 50 to 59. Slot 60 exists in the array but is
                        ' never filled.
                        If Not IsDBNull(wkSQL特("t6_J0001")) Then
                            str7(50) = CType(wkSQL特("t6_J0001"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t6_J0011")) Then
                            str7(51) = CType(wkSQL特("t6_J0011"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t6_J0012")) Then
                            str7(52) = CType(wkSQL特("t6_J0012"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t6_J0013")) Then
                            str7(53) = CType(wkSQL特("t6_J0013"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t6_J0014")) Then
                            str7(54) = CType(wkSQL特("t6_J0014"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t6_J0015")) Then
                            str7(55) = CType(wkSQL特("t6_J0015"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t6_J0016")) Then
                            str7(56) = CType(wkSQL特("t6_J0016"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t6_J0017")) Then
                            str7(57) = CType(wkSQL特("t6_J0017"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t6_J0018")) Then
                            str7(58) = CType(wkSQL特("t6_J0018"), String)
                        End If
                        If Not IsDBNull(wkSQL特("t6_J0019")) Then
                            str7(59) = CType(wkSQL特("t6_J0019"), String)
                        End If

                    End If
                    ' Closing the reader here, inside the loop, means at most one breakdown reader
                    ' is open at a time.
                    wkSQL特.Dispose()
                    ' In these names the first digit is the category and the rest picks the
                    ' column, 2 to 10 for J0011 to J0019. For example, strf610 is t6_J0019. The
                    ' J0001 labels differ: strf is category 1, and strf11 to strf51 are categories
                    ' 2 to 6.
                    strf = str7(0)
                    ' str7(10) is t2_J0001, the category 2 label, although the name ends in 11.
                    strf11 = str7(10)
                    strf21 = str7(20)
                    strf31 = str7(30)
                    strf41 = str7(40)
                    strf51 = str7(50)
                    ' strf12 is t1_J0011, the first amount of category 1, and it goes to field 86.
                    strf12 = str7(1)
                    strf22 = str7(11)
                    strf32 = str7(21)
                    strf42 = str7(31)
                    strf52 = str7(41)
                    strf62 = str7(51)
                    strf13 = str7(2)
                    strf23 = str7(12)
                    strf33 = str7(22)
                    strf43 = str7(32)
                    strf53 = str7(42)
                    strf63 = str7(52)
                    strf14 = str7(3)
                    strf24 = str7(13)
                    strf34 = str7(23)
                    strf44 = str7(33)
                    strf54 = str7(43)
                    strf64 = str7(53)
                    strf15 = str7(4)
                    strf25 = str7(14)
                    strf35 = str7(24)
                    strf45 = str7(34)
                    strf55 = str7(44)
                    strf65 = str7(54)
                    strf16 = str7(5)
                    strf26 = str7(15)
                    strf36 = str7(25)
                    strf46 = str7(35)
                    strf56 = str7(45)
                    strf66 = str7(55)
                    ' These locals are declared inside the loop, unlike the ones above, so they
                    ' exist only for the current row. They take J0016 to J0019 of each category.
                    Dim strf17 = str7(6)
                    Dim strf27 = str7(16)
                    Dim strf37 = str7(26)
                    Dim strf47 = str7(36)
                    Dim strf57 = str7(46)
                    Dim strf67 = str7(56)
                    ' The strfN8 values are J0017, the column that is multiplied by 100000 before
                    ' formatting.
                    Dim strf18 = str7(7)
                    Dim strf28 = str7(17)
                    Dim strf38 = str7(27)
                    Dim strf48 = str7(37)
                    Dim strf58 = str7(47)
                    Dim strf68 = str7(57)
                    Dim strf19 = str7(8)
                    Dim strf29 = str7(18)
                    Dim strf39 = str7(28)
                    Dim strf49 = str7(38)
                    Dim strf59 = str7(48)
                    Dim strf69 = str7(58)
                    ' strf110 is t1_J0019, the last amount of category 1, and it goes to field 94.
                    Dim strf110 = str7(9)
                    Dim strf210 = str7(19)
                    Dim strf310 = str7(29)
                    Dim strf410 = str7(39)
                    Dim strf510 = str7(49)
                    Dim strf610 = str7(59)

                    ' Records run along the second index because ReDim Preserve may only resize
                    ' the last dimension, so fields 0 to 200 stay fixed. OUTCNT is raised first,
                    ' so the new record goes in the column just added and earlier records are
                    ' kept.
                    OUTCNT = OUTCNT + 1
                    ' Each record triggers a resize that copies every earlier record. Fields 7 to
                    ' 46, 54 to 76 and 140 to 200 are never written by this method.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of the fiscal period: a NENDO of 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(wkSQL普("tb1_NENDO")).ToString("yy")

                    ' Val, then a fixed-width pattern: prefecture 7 becomes "07" and insurer 12
                    ' becomes "012". Longer values are not cut.
                    JISYFDW(1, OUTCNT) = Val(wkSQL普("tb1_TCD")).ToString("00")
                    ' HCD also goes through Val, so a stored "007" becomes 7 and is padded back
                    ' out to "007".
                    JISYFDW(2, OUTCNT) = Val(wkSQL普("tb1_HCD")).ToString("000")
                    ' A fixed value written into every record this method produces.
                    JISYFDW(3, OUTCNT) = "03"
                    ' This is the run date, not the data date, so running again on another day
                    ' changes this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Insurer DIV from 保険者マスタ, written as one digit. A non-numeric value becomes
                    ' "0" through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & wkSQL普("tb1_HCD") & " and TCD=" & wkSQL普("tb1_TCD"))).ToString("0")

                    ' Blank filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Labels go in fields 47 to 53: the total here, then categories 1 to 6. Each
                    ' is padded with spaces to 10 as LenB counts it. A longer one is passed
                    ' through at full length, not cut.
                    If LenB(wkSQL普("tb1_J0001")) < 10 Then
                        ' Example: if LenB gives 4 for the label, six spaces are appended, so the
                        ' field reaches 10 by that count.
                        JISYFDW(47, OUTCNT) = wkSQL普("tb1_J0001") & New String(" ", 10 - (LenB(wkSQL普("tb1_J0001"))))
                    Else
                        ' A label that already reaches 10 is kept as it is, so every later field
                        ' of the record shifts by the extra length when the fields are joined.
                        JISYFDW(47, OUTCNT) = wkSQL普("tb1_J0001")
                    End If
                    ' Amount layout is one sign character, "0" for zero or positive and "-" for
                    ' negative, then the absolute value in 12 digits. For example, -1234 gives
                    ' "-000000001234" and 56 gives "0000000000056". A value of more than 12 digits
                    ' widens the field rather than being truncated.
                    JISYFDW(77, OUTCNT) = If(wkSQL普("tb1_J0011") >= 0, "0" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0011"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0011"))).ToString("000000000000"))
                    ' Fields 78 to 85 take J0012 to J0019 in order. Unlike the breakdown values,
                    ' these come straight from the totals reader with no NULL check.
                    JISYFDW(78, OUTCNT) = If(wkSQL普("tb1_J0012") >= 0, "0" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0012"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(wkSQL普("tb1_J0013") >= 0, "0" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0013"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(wkSQL普("tb1_J0014") >= 0, "0" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0014"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(wkSQL普("tb1_J0015") >= 0, "0" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0015"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(wkSQL普("tb1_J0016") >= 0, "0" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0016"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 1.23456 goes out as
                    ' "0000000123456". The J0017 field of every category group is scaled the same
                    ' way.
                    JISYFDW(83, OUTCNT) = If(wkSQL普("tb1_J0017") >= 0, "0" & System.Math.Abs(Decimal.Parse(CStr(wkSQL普("tb1_J0017") * 100000))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(CStr(wkSQL普("tb1_J0017") * 100000))).ToString("000000000000"))
                    ' J0018 and J0019 are formatted as read, without the scaling that J0017
                    ' receives.
                    JISYFDW(84, OUTCNT) = If(wkSQL普("tb1_J0018") >= 0, "0" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0018"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(wkSQL普("tb1_J0019") >= 0, "0" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0019"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(wkSQL普("tb1_J0019"))).ToString("000000000000"))
                    ' After its label, each category fills nine amount fields, J0011 to J0019 in
                    ' order. Category k, position p (0 to 8) lands at 86 + (k-1)*9 + p, so
                    ' category 1 uses 86 to 94 and category 6 uses 131 to 139.
                    If LenB(strf) < 10 Then
                        ' Category 1 label (t1_J0001) padded the same way as the total label in
                        ' field 47.
                        JISYFDW(48, OUTCNT) = strf & New String(" ", 10 - (LenB(strf)))
                    Else
                        ' A category 1 label that already reaches 10 is kept unchanged.
                        JISYFDW(48, OUTCNT) = strf
                    End If
                    ' The string is compared with 0 as a number, so "-5" counts as negative and
                    ' gets the "-" sign.
                    JISYFDW(86, OUTCNT) = If(strf12 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf12)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf12)).ToString("000000000000"))
                    ' Category 1 amounts continue in column order: J0012 to field 87, J0013 to 88,
                    ' J0014 to 89 and J0015 to 90.
                    JISYFDW(87, OUTCNT) = If(strf13 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf13)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf13)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(strf14 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf14)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf14)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(strf15 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf15)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf15)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(strf16 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf16)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf16)).ToString("000000000000"))
                    ' Field 91 is J0016, the sixth position (p = 5), so 86 + 5 = 91.
                    JISYFDW(91, OUTCNT) = If(strf17 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf17)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf17)).ToString("000000000000"))
                    ' Same scaling by 100000 as field 83.
                    JISYFDW(92, OUTCNT) = If(strf18 >= 0, "0" & System.Math.Abs(Decimal.Parse(CStr(strf18 * 100000))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(CStr(strf18 * 100000))).ToString("000000000000"))
                    ' Fields 93 and 94 take J0018 and J0019, which closes the category 1 block at
                    ' 86 + 8 = 94.
                    JISYFDW(93, OUTCNT) = If(strf19 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf19)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf19)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(strf110 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf110)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf110)).ToString("000000000000"))


                    ' Category 2 label and amounts, fields 49 and 95 to 103.
                    If LenB(strf11) < 10 Then
                        ' Category 2 label, t2_J0001, held in strf11.
                        JISYFDW(49, OUTCNT) = strf11 & New String(" ", 10 - (LenB(strf11)))
                    Else
                        JISYFDW(49, OUTCNT) = strf11
                    End If
                    ' strf22 is t2_J0011 (slot 11), the first amount of category 2, at 86 + 9 =
                    ' 95.
                    JISYFDW(95, OUTCNT) = If(strf22 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf22)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf22)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(strf23 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf23)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf23)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(strf24 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf24)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf24)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(strf25 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf25)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf25)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(strf26 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf26)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf26)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(strf27 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf27)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf27)).ToString("000000000000"))
                    ' Field 101 is 95 + 6, the J0017 position of category 2, so it is scaled by
                    ' 100000.
                    JISYFDW(101, OUTCNT) = If(strf28 >= 0, "0" & System.Math.Abs(Decimal.Parse(CStr(strf28 * 100000))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(CStr(strf28 * 100000))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(strf29 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf29)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf29)).ToString("000000000000"))
                    ' The last amount of category 2 (J0019) lands at 86 + 9 + 8 = 103.
                    JISYFDW(103, OUTCNT) = If(strf210 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf210)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf210)).ToString("000000000000"))

                    ' Category 3 label and amounts, fields 50 and 104 to 112.
                    If LenB(strf21) < 10 Then
                        ' Category 3 label, t3_J0001, held in strf21.
                        JISYFDW(50, OUTCNT) = strf21 & New String(" ", 10 - (LenB(strf21)))
                    Else
                        JISYFDW(50, OUTCNT) = strf21
                    End If
                    ' strf32 is t3_J0011 (slot 21), at 86 + 2*9 = 104.
                    JISYFDW(104, OUTCNT) = If(strf32 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf32)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf32)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(strf33 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf33)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf33)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(strf34 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf34)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf34)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(strf35 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf35)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf35)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(strf36 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf36)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf36)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(strf37 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf37)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf37)).ToString("000000000000"))
                    ' Field 110 is 104 + 6, the scaled J0017 of category 3.
                    JISYFDW(110, OUTCNT) = If(strf38 >= 0, "0" & System.Math.Abs(Decimal.Parse(CStr(strf38 * 100000))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(CStr(strf38 * 100000))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(strf39 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf39)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf39)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(strf310 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf310)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf310)).ToString("000000000000"))

                    ' Category 4 label and amounts, fields 51 and 113 to 121.
                    If LenB(strf31) < 10 Then
                        ' Category 4 label, t4_J0001, held in strf31.
                        JISYFDW(51, OUTCNT) = strf31 & New String(" ", 10 - (LenB(strf31)))
                    Else
                        JISYFDW(51, OUTCNT) = strf31
                    End If
                    ' strf42 is t4_J0011 (slot 31), at 86 + 3*9 = 113.
                    JISYFDW(113, OUTCNT) = If(strf42 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf42)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf42)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(strf43 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf43)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf43)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(strf44 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf44)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf44)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(strf45 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf45)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf45)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(strf46 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf46)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf46)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(strf47 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf47)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf47)).ToString("000000000000"))
                    ' Field 119 is 86 + 3*9 + 6, the scaled J0017 of category 4.
                    JISYFDW(119, OUTCNT) = If(strf48 >= 0, "0" & System.Math.Abs(Decimal.Parse(CStr(strf48 * 100000))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(CStr(strf48 * 100000))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(strf49 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf49)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf49)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(strf410 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf410)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf410)).ToString("000000000000"))

                    ' Category 5 label and amounts, fields 52 and 122 to 130.
                    If LenB(strf41) < 10 Then
                        ' Category 5 label, t5_J0001, held in strf41.
                        JISYFDW(52, OUTCNT) = strf41 & New String(" ", 10 - (LenB(strf41)))
                    Else
                        JISYFDW(52, OUTCNT) = strf41
                    End If
                    ' strf52 is t5_J0011 (slot 41), at 86 + 4*9 = 122.
                    JISYFDW(122, OUTCNT) = If(strf52 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf52)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf52)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(strf53 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf53)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf53)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(strf54 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf54)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf54)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(strf55 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf55)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf55)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(strf56 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf56)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf56)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(strf57 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf57)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf57)).ToString("000000000000"))
                    ' Field 128 is 122 + 6, the scaled J0017 of category 5.
                    JISYFDW(128, OUTCNT) = If(strf58 >= 0, "0" & System.Math.Abs(Decimal.Parse(CStr(strf58 * 100000))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(CStr(strf58 * 100000))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(strf59 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf59)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf59)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(strf510 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf510)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf510)).ToString("000000000000"))

                    ' Category 6 label and amounts, fields 53 and 131 to 139.
                    If LenB(strf51) < 10 Then
                        ' Category 6 label, t6_J0001, held in strf51.
                        JISYFDW(53, OUTCNT) = strf51 & New String(" ", 10 - (LenB(strf51)))
                    Else
                        JISYFDW(53, OUTCNT) = strf51
                    End If
                    ' strf62 is t6_J0011 (slot 51), at 86 + 5*9 = 131.
                    JISYFDW(131, OUTCNT) = If(strf62 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf62)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf62)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(strf63 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf63)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf63)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(strf64 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf64)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf64)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(strf65 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf65)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf65)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(strf66 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf66)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf66)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(strf67 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf67)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf67)).ToString("000000000000"))
                    ' Field 137 is 131 + 6, the scaled J0017 of category 6.
                    JISYFDW(137, OUTCNT) = If(strf68 >= 0, "0" & System.Math.Abs(Decimal.Parse(CStr(strf68 * 100000))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(CStr(strf68 * 100000))).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(strf69 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf69)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf69)).ToString("000000000000"))
                    ' Field 139 is the last field this method writes, t6_J0019 from slot 59.
                    JISYFDW(139, OUTCNT) = If(strf610 >= 0, "0" & System.Math.Abs(Decimal.Parse(strf610)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(strf610)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Prefixes the method name and keeps the original as InnerException. Records added
            ' before the failure stay in JISYFDW, and OUTCNT keeps its raised value.
            Throw New Exception("DJOY07023F03 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. The Nothing check covers a failure inside
            ' ExecuteSql2 itself, before any reader was assigned.
            If wkSQL普 IsNot Nothing Then
                wkSQL普.Dispose()
            End If
            ' This only matters for a reader left open when an exception struck between its query
            ' and its Dispose inside the loop. On the normal path it is the last reader, which was
            ' already disposed in the loop.
            If wkSQL特 IsNot Nothing Then
                wkSQL特.Dispose()
            End If
        End Try

        ' Also reached when no totals row matched. In that case no record is added and OUTCNT is
        ' unchanged.
        DJOY07023F03 = True

        ' Returns the True set just above. The exception path never gets this far, because the
        ' Catch rethrows.
        Exit Function

    End Function

End Class
