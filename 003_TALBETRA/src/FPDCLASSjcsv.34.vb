' Exports joined settlement figures from two tables into a Shift-JIS CSV file, with one method
' covering the whole pass from query text to file cleanup. The SQL is built as text from the
' parameters and run through DBJ.ExecuteSql2. Each reader row becomes one comma-separated line,
' and the insurer name for that line comes from a separate Refer lookup. The header has to stay
' aligned with the row code by position, because nothing ties a label to its value. The run leaves
' class state behind: the shared counter JISCNT grows by the rows written, and once the file is
' open a run that writes no data row deletes it.
Imports System.IO
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjcsv

    '2022/05/24 jcsv処理　↓↓↓----------------------------------------------------
    Public Function JY060113CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '敬老精算 請求書情報    0.3割 1.1割 1.6割
        'JY060113CV
        Dim rtn As Boolean

        ' JY060113CV writes one CSV of settlement invoice figures for one year. It writes a header
        ' line, then one line per insurer from JISY07011 joined with JISY07012. g選択 picks a single
        ' insurer (0) or every selected insurer (1) within the prefecture. The file at pPATH is
        ' deleted when no data row is written; otherwise the row count is added to JISCNT.
        Dim strDTb1Sql As String   'テーブルSQL
        ' This list holds the tb2 side of the join and is appended straight after the tb1 list.
        ' Only tb1's NENDO, TCD and HCD are selected as keys. tb2's copies equal them through the
        ' join condition, so no tb2 key alias exists and the loop never reads one. Every tb2
        ' column keeps the tb2_ prefix, and the loop has to use that prefix, because these columns
        ' have no tb1_ alias in the result.
        Dim strDTb2Sql As String   'テーブルSQL
        ' The query is built in three appends: the column lists with FROM and JOIN, then the WHERE
        ' clause, then ORDER BY, which is the order SQL requires. Only the year goes into the text
        ' as a quoted value; the prefecture number, insurer number and mode go in as bare numbers.
        Dim strSql As String       'テーブルSQL
        ' strLINE is the buffer for the header and then for each data row in turn. It is reset to
        ' an empty string before every row; without that reset each line would carry all earlier
        ' rows in front of it. Each line is held whole in memory and written in a single WriteLine
        ' call, so the file never holds half a line from a row that failed while being built.
        Dim strLINE As String
        ' OpenFLG is declared at method level because a variable declared inside the Try would not
        ' be in scope in the Finally block that reads it.
        Dim OpenFLG As Boolean

        ' It starts as Nothing so the Finally block can tell whether a reader was ever returned.
        Dim drDataPrint1 As OdbcDataReader = Nothing
        ' SW1 is not in a Using block; OpenFLG tracks whether it still has to be closed.
        Dim SW1 As StreamWriter
        ' Because the Finally block reads i, its value there equals the number of rows that
        ' reached WriteLine before any exception. For example, an error while building the fourth
        ' row leaves i at 3.
        Dim i As Integer

        rtn = False

        ' Every column gets an alias with a tb1_ or tb2_ prefix, and the loop reads the columns by
        ' those aliases. Renaming an alias means changing the matching Item call as well.
        strDTb1Sql = "SELECT "
        ' The order of this SELECT list has no effect on the CSV. Columns are read by alias, so
        ' the CSV order comes only from the sequence of Item calls in the loop. tb1_TCD and
        ' tb1_HCD are read for the insurer-name lookup and tb1_NENDO for the year, so these key
        ' aliases must stay in the list even though TCD is never written as a field.
        strDTb1Sql = strDTb1Sql _
                   & " tb1.TCD As tb1_TCD" _
                   & ",tb1.NENDO As tb1_NENDO" _
                   & ",tb1.HCD As tb1_HCD" _
                   & ",tb1.J1021 As tb1_J1021" _
                   & ",tb1.J1321 As tb1_J1321" _
                   & ",tb1.J1621 As tb1_J1621" _
                   & ",tb1.J1031 As tb1_J1031" _
                   & ",tb1.J1331 As tb1_J1331" _
                   & ",tb1.J1631 As tb1_J1631" _
                   & ",tb1.J104001 As tb1_J104001" _
                   & ",tb1.J104401 As tb1_J104401" _
                   & ",tb1.J104101 As tb1_J104101" _
                   & ",tb1.J104501 As tb1_J104501" _
                   & ",tb1.J134101 As tb1_J134101" _
                   & ",tb1.J134501 As tb1_J134501" _
                   & ",tb1.J164101 As tb1_J164101" _
                   & ",tb1.J164501 As tb1_J164501" _
                   & ",tb1.J104002 As tb1_J104002" _
                   & ",tb1.J104402 As tb1_J104402" _
                   & ",tb1.J104102 As tb1_J104102" _
                   & ",tb1.J104502 As tb1_J104502" _
                   & ",tb1.J134102 As tb1_J134102" _
                   & ",tb1.J134502 As tb1_J134502" _
                   & ",tb1.J164102 As tb1_J164102" _
                   & ",tb1.J164502 As tb1_J164502" _
                   & ",tb1.J104003 As tb1_J104003" _
                   & ",tb1.J104403 As tb1_J104403" _
                   & ",tb1.J104103 As tb1_J104103" _
                   & ",tb1.J104503 As tb1_J104503" _
                   & ",tb1.J134103 As tb1_J134103" _
                   & ",tb1.J134503 As tb1_J134503" _
                   & ",tb1.J164103 As tb1_J164103" _
                   & ",tb1.J164503 As tb1_J164503" _
                   & ",tb1.J104004 As tb1_J104004" _
                   & ",tb1.J104404 As tb1_J104404" _
                   & ",tb1.J104104 As tb1_J104104" _
                   & ",tb1.J104504 As tb1_J104504" _
                   & ",tb1.J134104 As tb1_J134104" _
                   & ",tb1.J134504 As tb1_J134504" _
                   & ",tb1.J164104 As tb1_J164104" _
                   & ",tb1.J164504 As tb1_J164504" _
                   & ",tb1.J104005 As tb1_J104005" _
                   & ",tb1.J104405 As tb1_J104405" _
                   & ",tb1.J104105 As tb1_J104105" _
                   & ",tb1.J104505 As tb1_J104505" _
                   & ",tb1.J134105 As tb1_J134105" _
                   & ",tb1.J134505 As tb1_J134505" _
                   & ",tb1.J164105 As tb1_J164105" _
                   & ",tb1.J164505 As tb1_J164505" _
                   & ",tb1.J104006 As tb1_J104006" _
                   & ",tb1.J104406 As tb1_J104406" _
                   & ",tb1.J104106 As tb1_J104106" _
                   & ",tb1.J104506 As tb1_J104506" _
                   & ",tb1.J134106 As tb1_J134106" _
                   & ",tb1.J134506 As tb1_J134506" _
                   & ",tb1.J164106 As tb1_J164106" _
                   & ",tb1.J164506 As tb1_J164506" _
                   & ",tb1.J104007 As tb1_J104007" _
                   & ",tb1.J104407 As tb1_J104407" _
                   & ",tb1.J104107 As tb1_J104107" _
                   & ",tb1.J104507 As tb1_J104507" _
                   & ",tb1.J134107 As tb1_J134107" _
                   & ",tb1.J134507 As tb1_J134507" _
                   & ",tb1.J164107 As tb1_J164107" _
                   & ",tb1.J164507 As tb1_J164507" _
                   & ",tb1.J104008 As tb1_J104008" _
                   & ",tb1.J104408 As tb1_J104408" _
                   & ",tb1.J104108 As tb1_J104108" _
                   & ",tb1.J104508 As tb1_J104508" _
                   & ",tb1.J134108 As tb1_J134108" _
                   & ",tb1.J134508 As tb1_J134508" _
                   & ",tb1.J164108 As tb1_J164108" _
                   & ",tb1.J164508 As tb1_J164508" _
                   & ",tb1.J104009 As tb1_J104009" _
                   & ",tb1.J104409 As tb1_J104409" _
                   & ",tb1.J104109 As tb1_J104109" _
                   & ",tb1.J104509 As tb1_J104509" _
                   & ",tb1.J134109 As tb1_J134109" _
                   & ",tb1.J134509 As tb1_J134509" _
                   & ",tb1.J164109 As tb1_J164109" _
                   & ",tb1.J164509 As tb1_J164509" _
                   & ",tb1.J1201 As tb1_J1201" _
                   & ",tb1.J1205 As tb1_J1205" _
                   & ",tb1.J1501 As tb1_J1501" _
                   & ",tb1.J1505 As tb1_J1505" _
                   & ",tb1.J1801 As tb1_J1801" _
                   & ",tb1.J1805 As tb1_J1805" _
                   & ",tb1.J1211 As tb1_J1211" _
                   & ",tb1.J1215 As tb1_J1215" _
                   & ",tb1.J1511 As tb1_J1511" _
                   & ",tb1.J1515 As tb1_J1515" _
                   & ",tb1.J1811 As tb1_J1811" _
                   & ",tb1.J1815 As tb1_J1815" _
                   & ",tb1.J2021 As tb1_J2021" _
                   & ",tb1.J2321 As tb1_J2321" _
                   & ",tb1.J2621 As tb1_J2621" _
                   & ",tb1.J2031 As tb1_J2031" _
                   & ",tb1.J2331 As tb1_J2331" _
                   & ",tb1.J2631 As tb1_J2631" _
                   & ",tb1.J204001 As tb1_J204001" _
                   & ",tb1.J204401 As tb1_J204401" _
                   & ",tb1.J204101 As tb1_J204101" _
                   & ",tb1.J204501 As tb1_J204501" _
                   & ",tb1.J234101 As tb1_J234101" _
                   & ",tb1.J234501 As tb1_J234501" _
                   & ",tb1.J264101 As tb1_J264101" _
                   & ",tb1.J264501 As tb1_J264501" _
                   & ",tb1.J204002 As tb1_J204002" _
                   & ",tb1.J204402 As tb1_J204402" _
                   & ",tb1.J204102 As tb1_J204102" _
                   & ",tb1.J204502 As tb1_J204502" _
                   & ",tb1.J234102 As tb1_J234102" _
                   & ",tb1.J234502 As tb1_J234502" _
                   & ",tb1.J264102 As tb1_J264102" _
                   & ",tb1.J264502 As tb1_J264502" _
                   & ",tb1.J204003 As tb1_J204003" _
                   & ",tb1.J204403 As tb1_J204403" _
                   & ",tb1.J204103 As tb1_J204103" _
                   & ",tb1.J204503 As tb1_J204503" _
                   & ",tb1.J234103 As tb1_J234103" _
                   & ",tb1.J234503 As tb1_J234503" _
                   & ",tb1.J264103 As tb1_J264103" _
                   & ",tb1.J264503 As tb1_J264503" _
                   & ",tb1.J204004 As tb1_J204004" _
                   & ",tb1.J204404 As tb1_J204404" _
                   & ",tb1.J204104 As tb1_J204104" _
                   & ",tb1.J204504 As tb1_J204504" _
                   & ",tb1.J234104 As tb1_J234104" _
                   & ",tb1.J234504 As tb1_J234504" _
                   & ",tb1.J264104 As tb1_J264104" _
                   & ",tb1.J264504 As tb1_J264504" _
                   & ",tb1.J204005 As tb1_J204005" _
                   & ",tb1.J204405 As tb1_J204405" _
                   & ",tb1.J204105 As tb1_J204105" _
                   & ",tb1.J204505 As tb1_J204505" _
                   & ",tb1.J234105 As tb1_J234105" _
                   & ",tb1.J234505 As tb1_J234505" _
                   & ",tb1.J264105 As tb1_J264105" _
                   & ",tb1.J264505 As tb1_J264505" _
                   & ",tb1.J204006 As tb1_J204006" _
                   & ",tb1.J204406 As tb1_J204406" _
                   & ",tb1.J204106 As tb1_J204106" _
                   & ",tb1.J204506 As tb1_J204506" _
                   & ",tb1.J234106 As tb1_J234106" _
                   & ",tb1.J234506 As tb1_J234506" _
                   & ",tb1.J264106 As tb1_J264106" _
                   & ",tb1.J264506 As tb1_J264506" _
                   & ",tb1.J204007 As tb1_J204007" _
                   & ",tb1.J204407 As tb1_J204407" _
                   & ",tb1.J204107 As tb1_J204107" _
                   & ",tb1.J204507 As tb1_J204507" _
                   & ",tb1.J234107 As tb1_J234107" _
                   & ",tb1.J234507 As tb1_J234507" _
                   & ",tb1.J264107 As tb1_J264107" _
                   & ",tb1.J264507 As tb1_J264507" _
                   & ",tb1.J204008 As tb1_J204008" _
                   & ",tb1.J204408 As tb1_J204408" _
                   & ",tb1.J204108 As tb1_J204108" _
                   & ",tb1.J204508 As tb1_J204508" _
                   & ",tb1.J234108 As tb1_J234108" _
                   & ",tb1.J234508 As tb1_J234508" _
                   & ",tb1.J264108 As tb1_J264108" _
                   & ",tb1.J264508 As tb1_J264508" _
                   & ",tb1.J204009 As tb1_J204009" _
                   & ",tb1.J204409 As tb1_J204409" _
                   & ",tb1.J204109 As tb1_J204109" _
                   & ",tb1.J204509 As tb1_J204509" _
                   & ",tb1.J234109 As tb1_J234109" _
                   & ",tb1.J234509 As tb1_J234509" _
                   & ",tb1.J264109 As tb1_J264109" _
                   & ",tb1.J264509 As tb1_J264509" _
                   & ",tb1.J2201 As tb1_J2201" _
                   & ",tb1.J2205 As tb1_J2205" _
                   & ",tb1.J2501 As tb1_J2501" _
                   & ",tb1.J2505 As tb1_J2505" _
                   & ",tb1.J2801 As tb1_J2801" _
                   & ",tb1.J2805 As tb1_J2805" _
                   & ",tb1.J2211 As tb1_J2211" _
                   & ",tb1.J2215 As tb1_J2215" _
                   & ",tb1.J2511 As tb1_J2511" _
                   & ",tb1.J2515 As tb1_J2515" _
                   & ",tb1.J2811 As tb1_J2811" _
                   & ",tb1.J2815 As tb1_J2815"
        '属性１
        strDTb2Sql = strDTb2Sql _
                   & ",tb2.J3021 As tb2_J3021" _
                   & ",tb2.J3321 As tb2_J3321" _
                   & ",tb2.J3621 As tb2_J3621" _
                   & ",tb2.J3031 As tb2_J3031" _
                   & ",tb2.J3331 As tb2_J3331" _
                   & ",tb2.J3631 As tb2_J3631" _
                   & ",tb2.J304001 As tb2_J304001" _
                   & ",tb2.J304401 As tb2_J304401" _
                   & ",tb2.J304101 As tb2_J304101" _
                   & ",tb2.J304501 As tb2_J304501" _
                   & ",tb2.J334101 As tb2_J334101" _
                   & ",tb2.J334501 As tb2_J334501" _
                   & ",tb2.J364101 As tb2_J364101" _
                   & ",tb2.J364501 As tb2_J364501" _
                   & ",tb2.J304002 As tb2_J304002" _
                   & ",tb2.J304402 As tb2_J304402" _
                   & ",tb2.J304102 As tb2_J304102" _
                   & ",tb2.J304502 As tb2_J304502" _
                   & ",tb2.J334102 As tb2_J334102" _
                   & ",tb2.J334502 As tb2_J334502" _
                   & ",tb2.J364102 As tb2_J364102" _
                   & ",tb2.J364502 As tb2_J364502" _
                   & ",tb2.J304003 As tb2_J304003" _
                   & ",tb2.J304403 As tb2_J304403" _
                   & ",tb2.J304103 As tb2_J304103" _
                   & ",tb2.J304503 As tb2_J304503" _
                   & ",tb2.J334103 As tb2_J334103" _
                   & ",tb2.J334503 As tb2_J334503" _
                   & ",tb2.J364103 As tb2_J364103" _
                   & ",tb2.J364503 As tb2_J364503" _
                   & ",tb2.J304004 As tb2_J304004" _
                   & ",tb2.J304404 As tb2_J304404" _
                   & ",tb2.J304104 As tb2_J304104" _
                   & ",tb2.J304504 As tb2_J304504" _
                   & ",tb2.J334104 As tb2_J334104" _
                   & ",tb2.J334504 As tb2_J334504" _
                   & ",tb2.J364104 As tb2_J364104" _
                   & ",tb2.J364504 As tb2_J364504" _
                   & ",tb2.J304005 As tb2_J304005" _
                   & ",tb2.J304405 As tb2_J304405" _
                   & ",tb2.J304105 As tb2_J304105" _
                   & ",tb2.J304505 As tb2_J304505" _
                   & ",tb2.J334105 As tb2_J334105" _
                   & ",tb2.J334505 As tb2_J334505" _
                   & ",tb2.J364105 As tb2_J364105" _
                   & ",tb2.J364505 As tb2_J364505" _
                   & ",tb2.J304006 As tb2_J304006" _
                   & ",tb2.J304406 As tb2_J304406" _
                   & ",tb2.J304106 As tb2_J304106" _
                   & ",tb2.J304506 As tb2_J304506" _
                   & ",tb2.J334106 As tb2_J334106" _
                   & ",tb2.J334506 As tb2_J334506" _
                   & ",tb2.J364106 As tb2_J364106" _
                   & ",tb2.J364506 As tb2_J364506" _
                   & ",tb2.J304007 As tb2_J304007" _
                   & ",tb2.J304407 As tb2_J304407" _
                   & ",tb2.J304107 As tb2_J304107" _
                   & ",tb2.J304507 As tb2_J304507" _
                   & ",tb2.J334107 As tb2_J334107" _
                   & ",tb2.J334507 As tb2_J334507" _
                   & ",tb2.J364107 As tb2_J364107" _
                   & ",tb2.J364507 As tb2_J364507" _
                   & ",tb2.J3201 As tb2_J3201" _
                   & ",tb2.J3205 As tb2_J3205" _
                   & ",tb2.J3501 As tb2_J3501" _
                   & ",tb2.J3505 As tb2_J3505" _
                   & ",tb2.J3801 As tb2_J3801" _
                   & ",tb2.J3805 As tb2_J3805" _
                   & ",tb2.J3211 As tb2_J3211" _
                   & ",tb2.J3215 As tb2_J3215" _
                   & ",tb2.J3511 As tb2_J3511" _
                   & ",tb2.J3515 As tb2_J3515" _
                   & ",tb2.J3811 As tb2_J3811" _
                   & ",tb2.J3815 As tb2_J3815" _
                   & ",tb2.J4021 As tb2_J4021" _
                   & ",tb2.J4321 As tb2_J4321" _
                   & ",tb2.J4621 As tb2_J4621" _
                   & ",tb2.J4031 As tb2_J4031" _
                   & ",tb2.J4331 As tb2_J4331" _
                   & ",tb2.J4631 As tb2_J4631" _
                   & ",tb2.J404001 As tb2_J404001" _
                   & ",tb2.J404401 As tb2_J404401" _
                   & ",tb2.J404101 As tb2_J404101" _
                   & ",tb2.J404501 As tb2_J404501" _
                   & ",tb2.J434101 As tb2_J434101" _
                   & ",tb2.J434501 As tb2_J434501" _
                   & ",tb2.J464101 As tb2_J464101" _
                   & ",tb2.J464501 As tb2_J464501" _
                   & ",tb2.J404002 As tb2_J404002" _
                   & ",tb2.J404402 As tb2_J404402" _
                   & ",tb2.J404102 As tb2_J404102" _
                   & ",tb2.J404502 As tb2_J404502" _
                   & ",tb2.J434102 As tb2_J434102" _
                   & ",tb2.J434502 As tb2_J434502" _
                   & ",tb2.J464102 As tb2_J464102" _
                   & ",tb2.J464502 As tb2_J464502" _
                   & ",tb2.J404003 As tb2_J404003" _
                   & ",tb2.J404403 As tb2_J404403" _
                   & ",tb2.J404103 As tb2_J404103" _
                   & ",tb2.J404503 As tb2_J404503" _
                   & ",tb2.J434103 As tb2_J434103" _
                   & ",tb2.J434503 As tb2_J434503" _
                   & ",tb2.J464103 As tb2_J464103" _
                   & ",tb2.J464503 As tb2_J464503" _
                   & ",tb2.J404004 As tb2_J404004" _
                   & ",tb2.J404404 As tb2_J404404" _
                   & ",tb2.J404104 As tb2_J404104" _
                   & ",tb2.J404504 As tb2_J404504" _
                   & ",tb2.J434104 As tb2_J434104" _
                   & ",tb2.J434504 As tb2_J434504" _
                   & ",tb2.J464104 As tb2_J464104" _
                   & ",tb2.J464504 As tb2_J464504" _
                   & ",tb2.J404005 As tb2_J404005" _
                   & ",tb2.J404405 As tb2_J404405" _
                   & ",tb2.J404105 As tb2_J404105" _
                   & ",tb2.J404505 As tb2_J404505" _
                   & ",tb2.J434105 As tb2_J434105" _
                   & ",tb2.J434505 As tb2_J434505" _
                   & ",tb2.J464105 As tb2_J464105" _
                   & ",tb2.J464505 As tb2_J464505" _
                   & ",tb2.J404006 As tb2_J404006" _
                   & ",tb2.J404406 As tb2_J404406" _
                   & ",tb2.J404106 As tb2_J404106" _
                   & ",tb2.J404506 As tb2_J404506" _
                   & ",tb2.J434106 As tb2_J434106" _
                   & ",tb2.J434506 As tb2_J434506" _
                   & ",tb2.J464106 As tb2_J464106" _
                   & ",tb2.J464506 As tb2_J464506" _
                   & ",tb2.J404007 As tb2_J404007" _
                   & ",tb2.J404407 As tb2_J404407" _
                   & ",tb2.J404107 As tb2_J404107" _
                   & ",tb2.J404507 As tb2_J404507" _
                   & ",tb2.J434107 As tb2_J434107" _
                   & ",tb2.J434507 As tb2_J434507" _
                   & ",tb2.J464107 As tb2_J464107" _
                   & ",tb2.J464507 As tb2_J464507" _
                   & ",tb2.J4201 As tb2_J4201" _
                   & ",tb2.J4205 As tb2_J4205" _
                   & ",tb2.J4501 As tb2_J4501" _
                   & ",tb2.J4505 As tb2_J4505" _
                   & ",tb2.J4801 As tb2_J4801" _
                   & ",tb2.J4805 As tb2_J4805" _
                   & ",tb2.J4211 As tb2_J4211" _
                   & ",tb2.J4215 As tb2_J4215" _
                   & ",tb2.J4511 As tb2_J4511" _
                   & ",tb2.J4515 As tb2_J4515" _
                   & ",tb2.J4811 As tb2_J4811" _
                   & ",tb2.J4815 As tb2_J4815" _
                   & ",tb2.J5211 As tb2_J5211" _
                   & ",tb2.J5215 As tb2_J5215" _
                   & ",tb2.J5511 As tb2_J5511" _
                   & ",tb2.J5515 As tb2_J5515" _
                   & ",tb2.J5811 As tb2_J5811" _
                   & ",tb2.J5815 As tb2_J5815" _
                   & ",tb2.J1191 As tb2_J1191" _
                   & ",tb2.J2191 As tb2_J2191" _
                   & ",tb2.J3191 As tb2_J3191" _
                   & ",tb2.J4191 As tb2_J4191" _
                   & ",tb2.J5191 As tb2_J5191" _
                   & ",tb2.J1491 As tb2_J1491" _
                   & ",tb2.J2491 As tb2_J2491" _
                   & ",tb2.J3491 As tb2_J3491" _
                   & ",tb2.J4491 As tb2_J4491" _
                   & ",tb2.J5491 As tb2_J5491" _
                   & ",tb2.J1791 As tb2_J1791" _
                   & ",tb2.J2791 As tb2_J2791" _
                   & ",tb2.J3791 As tb2_J3791" _
                   & ",tb2.J4791 As tb2_J4791" _
                   & ",tb2.J5791 As tb2_J5791"

        ' The inner join drops any tb1 row that has no tb2 row with the same NENDO, TCD and HCD,
        ' so an insurer found in only one of the tables never appears in the CSV. strDTb2Sql
        ' begins with a comma and so must come right after strDTb1Sql. Its first & starts from
        ' Nothing, which VB joins as an empty string.
        strSql = strDTb1Sql & strDTb2Sql _
                  & " from JISY07011 As tb1 " _
                  & " inner join JISY07012 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"

        ' The filter takes one branch by g選択, which is written into the SQL as a literal. With 0,
        ' only the row whose HCD equals pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, every insurer whose 保険者マスタ
        ' row for the same TCD has SEL=1 is kept. Any other value matches no row at all, so the
        ' file ends up deleted. pﾈﾝﾄﾞ is compared as a quoted string with single quotes doubled.
        ' The prefecture and insurer numbers pass through Val instead, so "13" becomes 13, ""
        ' becomes 0 and "12ab" becomes 12, with no error raised. The subquery must give at most
        ' one SEL per TCD and HCD, because a scalar subquery that returns several rows is an error
        ' in SQL. An insurer with no master row yields NULL there and is left out in mode 1. The
        ' HCD range includes both ends, and both tables are held to the same DIV.
        strSql = strSql & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") _
                        & "' " & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & " " & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                        & " " & " and  " & g選択 & "=0 or " _
                        & " (select SEL from 保険者マスタ where TCD=tb1.TCD" _
                        & " " & " and  HCD=tb1.HCD)=1" _
                        & " " & " and  " & g選択 & "=1)) " _
                        & "and tb1.HCD between 300 and 887 " _
                        & " and  tb1.DIV=09 " _
                        & " and  tb2.DIV=09 "

        ' The filter leaves a single NENDO, so rows effectively come out in HCD order, for example
        ' insurer 305 before 412. If either table held more than one row for the same year,
        ' prefecture, insurer and DIV, the inner join would pair them and write one line for each
        ' pairing.
        strSql = strSql & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        '2022/05/24 jcsv処理　↑↑↑----------------------------------------------------
        OpenFLG = False    'ファイルオープンチェック"
        ' Code page 932 is Shift-JIS, which has no byte order mark, so the file begins directly
        ' with the header. Characters the code page cannot hold are replaced instead of raising an
        ' error.
        Dim sjis As Encoding = Encoding.GetEncoding(932)
        ' Passing False overwrites any existing file at pPATH instead of appending to it. The file
        ' is opened before the Try, so an error here leaves the method directly. It is not
        ' prefixed with the method name, and nothing is deleted or counted.
        SW1 = New StreamWriter(pPATH, False, sjis)
        ' OpenFLG is True exactly while SW1 is open and has not yet been closed in the Try, which
        ' is what the Finally block checks.
        OpenFLG = True

        ' i counts data rows only, never the header. It decides both whether the file is deleted
        ' and how much JISCNT grows.
        i = 0
        ' No row is skipped or retried inside this block. The first value that cannot be converted
        ' ends the loop at that row, so the rows after it are never read, and the Catch below
        ' turns the error into the method's own exception.
        Try
            '-------------------
            '見　出　し
            '-------------------
            strLINE = ""
            ''中身
            '2022/05/24 jcsv処理　↓↓↓----------------------------------------------------
            strLINE = strLINE & """年度"""
            ' Header labels match the data only by position, not by name. From group 1 on, the
            ' label J1040 stands where the data holds J104001, and so on through each group.
            ' Adding, removing or moving a field therefore means changing the header here and the
            ' row-building code below at the same place.
            strLINE = strLINE & ",""保険者番号"""
            ' Only the year, insurer number and insurer name have Japanese labels; every later
            ' label is a J code. The name has no column in the query. Its value comes from a
            ' 保険者マスタ lookup made once per row in the loop, so a change to HNM or to the master's
            ' key columns affects only that lookup and not the SQL above.
            strLINE = strLINE & ",""保険者名"""
            ' The six labels from here to J1631 carry the same names as their data columns without
            ' the tb1_ prefix, so this block can be checked directly against the Item calls: J1021
            ' pairs with tb1_J1021, and J1631 with tb1_J1631.
            strLINE = strLINE & ",""J1021"""
            strLINE = strLINE & ",""J1321"""
            strLINE = strLINE & ",""J1621"""
            strLINE = strLINE & ",""J1031"""
            strLINE = strLINE & ",""J1331"""
            strLINE = strLINE & ",""J1631"""
            '-----------
            '1
            strLINE = strLINE & ",""J1040"""
            ' Each numbered group of eight in the header lines up with one group in the data loop:
            ' a quoted text field, the figure cut to four decimals, then six plain values.
            strLINE = strLINE & ",""J1044"""
            ' Group 1 pairs labels and columns in this order: J1040 with tb1_J104001, J1044 with
            ' tb1_J104401, J1041 with tb1_J104101, J1045 with tb1_J104501, J1341 with tb1_J134101,
            ' J1345 with tb1_J134501, J1641 with tb1_J164101 and J1645 with tb1_J164501. The
            ' column names end in the group number 01, while the labels carry no group number of
            ' their own.
            strLINE = strLINE & ",""J1041"""
            strLINE = strLINE & ",""J1045"""
            strLINE = strLINE & ",""J1341"""
            strLINE = strLINE & ",""J1345"""
            strLINE = strLINE & ",""J1641"""
            strLINE = strLINE & ",""J1645"""
            '2
            strLINE = strLINE & ",""J1050"""
            ' Every label in the n-th group of a series is its first-group label plus 10 × (n −
            ' 1). Group 2 adds 10: J1050 goes with tb1_J104002, J1054 with tb1_J104402, and J1651
            ' with tb1_J164102. The column names keep their stem and end in 02 instead of 01.
            strLINE = strLINE & ",""J1054"""
            strLINE = strLINE & ",""J1051"""
            strLINE = strLINE & ",""J1055"""
            strLINE = strLINE & ",""J1351"""
            strLINE = strLINE & ",""J1355"""
            strLINE = strLINE & ",""J1651"""
            strLINE = strLINE & ",""J1655"""
            '3
            strLINE = strLINE & ",""J1060"""
            ' Group 3 adds 20 to the group-1 labels: J1060 heads tb1_J104003, J1064 heads the cut
            ' figure tb1_J104403, and J1665 heads tb1_J164503.
            strLINE = strLINE & ",""J1064"""
            strLINE = strLINE & ",""J1061"""
            strLINE = strLINE & ",""J1065"""
            strLINE = strLINE & ",""J1361"""
            strLINE = strLINE & ",""J1365"""
            strLINE = strLINE & ",""J1661"""
            strLINE = strLINE & ",""J1665"""
            '4
            strLINE = strLINE & ",""J1070"""
            ' Group 4 adds 30 to the group-1 labels: J1070 heads tb1_J104004, and J1671 heads
            ' tb1_J164104.
            strLINE = strLINE & ",""J1074"""
            strLINE = strLINE & ",""J1071"""
            strLINE = strLINE & ",""J1075"""
            strLINE = strLINE & ",""J1371"""
            strLINE = strLINE & ",""J1375"""
            strLINE = strLINE & ",""J1671"""
            strLINE = strLINE & ",""J1675"""
            '5
            strLINE = strLINE & ",""J1080"""
            ' Group 5 adds 40: J1080 goes with tb1_J104005, and J1385 with tb1_J134505. A label
            ' such as J1381 therefore belongs to a group-5 column and is not a column named J1381,
            ' which the query does not select.
            strLINE = strLINE & ",""J1084"""
            strLINE = strLINE & ",""J1081"""
            strLINE = strLINE & ",""J1085"""
            strLINE = strLINE & ",""J1381"""
            strLINE = strLINE & ",""J1385"""
            strLINE = strLINE & ",""J1681"""
            strLINE = strLINE & ",""J1685"""
            '6
            strLINE = strLINE & ",""J1090"""
            ' Group 6 adds 50, the last step before the labels roll over into new hundreds: J1090
            ' heads tb1_J104006, and J1695 heads tb1_J164506.
            strLINE = strLINE & ",""J1094"""
            strLINE = strLINE & ",""J1091"""
            strLINE = strLINE & ",""J1095"""
            strLINE = strLINE & ",""J1391"""
            strLINE = strLINE & ",""J1395"""
            strLINE = strLINE & ",""J1691"""
            strLINE = strLINE & ",""J1695"""
            '7
            strLINE = strLINE & ",""J1100"""
            ' Group 7 adds 60, and here the labels cross into new hundreds. J1045 + 60 gives J1105
            ' for tb1_J104507, J1341 + 60 gives J1401 for tb1_J134107, and J1641 + 60 gives J1701
            ' for tb1_J164107. Labels such as J1401 and J1701 look like separate series but belong
            ' to this group.
            strLINE = strLINE & ",""J1104"""
            strLINE = strLINE & ",""J1101"""
            strLINE = strLINE & ",""J1105"""
            strLINE = strLINE & ",""J1401"""
            strLINE = strLINE & ",""J1405"""
            strLINE = strLINE & ",""J1701"""
            strLINE = strLINE & ",""J1705"""
            '8
            strLINE = strLINE & ",""J1110"""
            strLINE = strLINE & ",""J1114"""
            strLINE = strLINE & ",""J1111"""
            strLINE = strLINE & ",""J1115"""
            strLINE = strLINE & ",""J1411"""
            strLINE = strLINE & ",""J1415"""
            strLINE = strLINE & ",""J1711"""
            strLINE = strLINE & ",""J1715"""
            '9
            strLINE = strLINE & ",""J1120"""
            ' Group 9 is the last tb1 J1 group of this kind and adds 80: J1120 heads tb1_J104009,
            ' and J1725 heads tb1_J164509. The step rule ends here; from group 10 on, the labels
            ' repeat the column names again.
            strLINE = strLINE & ",""J1124"""
            strLINE = strLINE & ",""J1121"""
            strLINE = strLINE & ",""J1125"""
            strLINE = strLINE & ",""J1421"""
            strLINE = strLINE & ",""J1425"""
            strLINE = strLINE & ",""J1721"""
            strLINE = strLINE & ",""J1725"""
            '10
            strLINE = strLINE & ",""J1201"""
            ' Group 10 holds twelve labels that equal their tb1 column names, J1201 for tb1_J1201
            ' through J1815 for tb1_J1815. The order runs through the 01 and 05 endings for J12,
            ' J15 and J18, then the 11 and 15 endings in the same way, and the data lines follow
            ' that exact sequence.
            strLINE = strLINE & ",""J1205"""
            strLINE = strLINE & ",""J1501"""
            strLINE = strLINE & ",""J1505"""
            strLINE = strLINE & ",""J1801"""
            strLINE = strLINE & ",""J1805"""
            strLINE = strLINE & ",""J1211"""
            strLINE = strLINE & ",""J1215"""
            strLINE = strLINE & ",""J1511"""
            strLINE = strLINE & ",""J1515"""
            strLINE = strLINE & ",""J1811"""
            strLINE = strLINE & ",""J1815"""
            '11
            strLINE = strLINE & ",""J2021"""
            ' Group 11 starts the J2 part with six labels that match the tb1 column names
            ' directly, J2021 through J2631, mirroring the J1 block at the start of the header.
            strLINE = strLINE & ",""J2321"""
            strLINE = strLINE & ",""J2621"""
            strLINE = strLINE & ",""J2031"""
            strLINE = strLINE & ",""J2331"""
            strLINE = strLINE & ",""J2631"""
            '-----------
            '12
            strLINE = strLINE & ",""J2040"""
            ' Groups 12 to 20 repeat the group 1 to 9 pattern for J2, with J2040, J2044, J2041,
            ' J2045, J2341, J2345, J2641 and J2645 as the base labels. Each later group again adds
            ' 10, so group 20 adds 80 and J2120 heads tb1_J204009.
            strLINE = strLINE & ",""J2044"""
            strLINE = strLINE & ",""J2041"""
            strLINE = strLINE & ",""J2045"""
            strLINE = strLINE & ",""J2341"""
            strLINE = strLINE & ",""J2345"""
            strLINE = strLINE & ",""J2641"""
            strLINE = strLINE & ",""J2645"""
            '13
            strLINE = strLINE & ",""J2050"""
            ' Group 13 adds 10 to the J2 base labels, so J2054 is the label of the cut figure
            ' tb1_J204402.
            strLINE = strLINE & ",""J2054"""
            strLINE = strLINE & ",""J2051"""
            strLINE = strLINE & ",""J2055"""
            strLINE = strLINE & ",""J2351"""
            strLINE = strLINE & ",""J2355"""
            strLINE = strLINE & ",""J2651"""
            strLINE = strLINE & ",""J2655"""
            '14
            strLINE = strLINE & ",""J2060"""
            strLINE = strLINE & ",""J2064"""
            strLINE = strLINE & ",""J2061"""
            strLINE = strLINE & ",""J2065"""
            strLINE = strLINE & ",""J2361"""
            strLINE = strLINE & ",""J2365"""
            strLINE = strLINE & ",""J2661"""
            strLINE = strLINE & ",""J2665"""
            '15
            strLINE = strLINE & ",""J2070"""
            strLINE = strLINE & ",""J2074"""
            strLINE = strLINE & ",""J2071"""
            strLINE = strLINE & ",""J2075"""
            strLINE = strLINE & ",""J2371"""
            strLINE = strLINE & ",""J2375"""
            strLINE = strLINE & ",""J2671"""
            strLINE = strLINE & ",""J2675"""
            '16
            strLINE = strLINE & ",""J2080"""
            strLINE = strLINE & ",""J2084"""
            strLINE = strLINE & ",""J2081"""
            strLINE = strLINE & ",""J2085"""
            strLINE = strLINE & ",""J2381"""
            strLINE = strLINE & ",""J2385"""
            strLINE = strLINE & ",""J2681"""
            strLINE = strLINE & ",""J2685"""
            '17
            strLINE = strLINE & ",""J2090"""
            strLINE = strLINE & ",""J2094"""
            strLINE = strLINE & ",""J2091"""
            strLINE = strLINE & ",""J2095"""
            strLINE = strLINE & ",""J2391"""
            strLINE = strLINE & ",""J2395"""
            strLINE = strLINE & ",""J2691"""
            strLINE = strLINE & ",""J2695"""
            '18
            strLINE = strLINE & ",""J2100"""
            ' Group 18 adds 60 to the J2 base labels: J2100 heads tb1_J204007, J2401 heads
            ' tb1_J234107, and J2705 heads tb1_J264507.
            strLINE = strLINE & ",""J2104"""
            strLINE = strLINE & ",""J2101"""
            strLINE = strLINE & ",""J2105"""
            strLINE = strLINE & ",""J2401"""
            strLINE = strLINE & ",""J2405"""
            strLINE = strLINE & ",""J2701"""
            strLINE = strLINE & ",""J2705"""
            '19
            strLINE = strLINE & ",""J2110"""
            strLINE = strLINE & ",""J2114"""
            strLINE = strLINE & ",""J2111"""
            strLINE = strLINE & ",""J2115"""
            strLINE = strLINE & ",""J2411"""
            strLINE = strLINE & ",""J2415"""
            strLINE = strLINE & ",""J2711"""
            strLINE = strLINE & ",""J2715"""
            '20
            strLINE = strLINE & ",""J2120"""
            strLINE = strLINE & ",""J2124"""
            strLINE = strLINE & ",""J2121"""
            strLINE = strLINE & ",""J2125"""
            strLINE = strLINE & ",""J2421"""
            strLINE = strLINE & ",""J2425"""
            strLINE = strLINE & ",""J2721"""
            strLINE = strLINE & ",""J2725"""
            '21
            strLINE = strLINE & ",""J2201"""
            ' Group 21 is the twelve-field J2 block, labelled exactly like its tb1 columns J2201
            ' through J2815. It is the last block the data loop reads from tb1; every field after
            ' it comes from tb2.
            strLINE = strLINE & ",""J2205"""
            strLINE = strLINE & ",""J2501"""
            strLINE = strLINE & ",""J2505"""
            strLINE = strLINE & ",""J2801"""
            strLINE = strLINE & ",""J2805"""
            strLINE = strLINE & ",""J2211"""
            strLINE = strLINE & ",""J2215"""
            strLINE = strLINE & ",""J2511"""
            strLINE = strLINE & ",""J2515"""
            strLINE = strLINE & ",""J2811"""
            strLINE = strLINE & ",""J2815"""
            '22
            strLINE = strLINE & ",""J3021"""
            ' Group 22 begins the fields taken from tb2, again with labels equal to the column
            ' names, J3021 to J3631. These values exist on every row because the inner join keeps
            ' only insurers that have a tb2 row.
            strLINE = strLINE & ",""J3321"""
            strLINE = strLINE & ",""J3621"""
            strLINE = strLINE & ",""J3031"""
            strLINE = strLINE & ",""J3331"""
            strLINE = strLINE & ",""J3631"""
            '23
            strLINE = strLINE & ",""J3040"""
            ' Groups 23 to 29 follow the same step-of-10 rule for J3, starting from the base
            ' labels J3040 to J3645, but there are seven of them, not nine. No J3110 or J3120
            ' label exists, which matches the absence of J304008 and J304009 from the tb2 column
            ' list.
            strLINE = strLINE & ",""J3044"""
            strLINE = strLINE & ",""J3041"""
            strLINE = strLINE & ",""J3045"""
            strLINE = strLINE & ",""J3341"""
            strLINE = strLINE & ",""J3345"""
            strLINE = strLINE & ",""J3641"""
            strLINE = strLINE & ",""J3645"""
            '24
            strLINE = strLINE & ",""J3050"""
            strLINE = strLINE & ",""J3054"""
            strLINE = strLINE & ",""J3051"""
            strLINE = strLINE & ",""J3055"""
            strLINE = strLINE & ",""J3351"""
            strLINE = strLINE & ",""J3355"""
            strLINE = strLINE & ",""J3651"""
            strLINE = strLINE & ",""J3655"""
            '25
            strLINE = strLINE & ",""J3060"""
            strLINE = strLINE & ",""J3064"""
            strLINE = strLINE & ",""J3061"""
            strLINE = strLINE & ",""J3065"""
            strLINE = strLINE & ",""J3361"""
            strLINE = strLINE & ",""J3365"""
            strLINE = strLINE & ",""J3661"""
            strLINE = strLINE & ",""J3665"""
            '26
            strLINE = strLINE & ",""J3070"""
            strLINE = strLINE & ",""J3074"""
            strLINE = strLINE & ",""J3071"""
            strLINE = strLINE & ",""J3075"""
            strLINE = strLINE & ",""J3371"""
            strLINE = strLINE & ",""J3375"""
            strLINE = strLINE & ",""J3671"""
            strLINE = strLINE & ",""J3675"""
            '27
            strLINE = strLINE & ",""J3080"""
            ' Group 27 adds 40 to the J3 base labels: J3080 heads tb2_J304005, and J3381 heads
            ' tb2_J334105.
            strLINE = strLINE & ",""J3084"""
            strLINE = strLINE & ",""J3081"""
            strLINE = strLINE & ",""J3085"""
            strLINE = strLINE & ",""J3381"""
            strLINE = strLINE & ",""J3385"""
            strLINE = strLINE & ",""J3681"""
            strLINE = strLINE & ",""J3685"""
            '28
            strLINE = strLINE & ",""J3090"""
            strLINE = strLINE & ",""J3094"""
            strLINE = strLINE & ",""J3091"""
            strLINE = strLINE & ",""J3095"""
            strLINE = strLINE & ",""J3391"""
            strLINE = strLINE & ",""J3395"""
            strLINE = strLINE & ",""J3691"""
            strLINE = strLINE & ",""J3695"""
            '29
            strLINE = strLINE & ",""J3100"""
            ' Group 29 adds 60 and closes the J3 series: J3100 heads tb2_J304007, and J3705 heads
            ' tb2_J364507.
            strLINE = strLINE & ",""J3104"""
            strLINE = strLINE & ",""J3101"""
            strLINE = strLINE & ",""J3105"""
            strLINE = strLINE & ",""J3401"""
            strLINE = strLINE & ",""J3405"""
            strLINE = strLINE & ",""J3701"""
            strLINE = strLINE & ",""J3705"""
            '30
            strLINE = strLINE & ",""J3201"""
            ' Group 30 is the twelve-field J3 block read from tb2, J3201 through J3815, with
            ' labels equal to the column names.
            strLINE = strLINE & ",""J3205"""
            strLINE = strLINE & ",""J3501"""
            strLINE = strLINE & ",""J3505"""
            strLINE = strLINE & ",""J3801"""
            strLINE = strLINE & ",""J3805"""
            strLINE = strLINE & ",""J3211"""
            strLINE = strLINE & ",""J3215"""
            strLINE = strLINE & ",""J3511"""
            strLINE = strLINE & ",""J3515"""
            strLINE = strLINE & ",""J3811"""
            strLINE = strLINE & ",""J3815"""
            '31
            strLINE = strLINE & ",""J4021"""
            ' Group 31 starts the J4 part with six tb2 fields whose labels match their names,
            ' J4021 to J4631.
            strLINE = strLINE & ",""J4321"""
            strLINE = strLINE & ",""J4621"""
            strLINE = strLINE & ",""J4031"""
            strLINE = strLINE & ",""J4331"""
            strLINE = strLINE & ",""J4631"""
            '32
            strLINE = strLINE & ",""J4040"""
            ' Groups 32 to 38 give J4 the same seven-group layout as J3. J4040 heads tb2_J404001,
            ' and each later group adds 10 to every label.
            strLINE = strLINE & ",""J4044"""
            strLINE = strLINE & ",""J4041"""
            strLINE = strLINE & ",""J4045"""
            strLINE = strLINE & ",""J4341"""
            strLINE = strLINE & ",""J4345"""
            strLINE = strLINE & ",""J4641"""
            strLINE = strLINE & ",""J4645"""
            '33
            strLINE = strLINE & ",""J4050"""
            strLINE = strLINE & ",""J4054"""
            strLINE = strLINE & ",""J4051"""
            strLINE = strLINE & ",""J4055"""
            strLINE = strLINE & ",""J4351"""
            strLINE = strLINE & ",""J4355"""
            strLINE = strLINE & ",""J4651"""
            strLINE = strLINE & ",""J4655"""
            '34
            strLINE = strLINE & ",""J4060"""
            strLINE = strLINE & ",""J4064"""
            strLINE = strLINE & ",""J4061"""
            strLINE = strLINE & ",""J4065"""
            strLINE = strLINE & ",""J4361"""
            strLINE = strLINE & ",""J4365"""
            strLINE = strLINE & ",""J4661"""
            strLINE = strLINE & ",""J4665"""
            '35
            strLINE = strLINE & ",""J4070"""
            ' Group 35 adds 30 to the J4 base labels, so J4074 is the label of the cut figure
            ' tb2_J404404.
            strLINE = strLINE & ",""J4074"""
            strLINE = strLINE & ",""J4071"""
            strLINE = strLINE & ",""J4075"""
            strLINE = strLINE & ",""J4371"""
            strLINE = strLINE & ",""J4375"""
            strLINE = strLINE & ",""J4671"""
            strLINE = strLINE & ",""J4675"""
            '36
            strLINE = strLINE & ",""J4080"""
            strLINE = strLINE & ",""J4084"""
            strLINE = strLINE & ",""J4081"""
            strLINE = strLINE & ",""J4085"""
            strLINE = strLINE & ",""J4381"""
            strLINE = strLINE & ",""J4385"""
            strLINE = strLINE & ",""J4681"""
            strLINE = strLINE & ",""J4685"""
            '37
            strLINE = strLINE & ",""J4090"""
            strLINE = strLINE & ",""J4094"""
            strLINE = strLINE & ",""J4091"""
            strLINE = strLINE & ",""J4095"""
            strLINE = strLINE & ",""J4391"""
            strLINE = strLINE & ",""J4395"""
            strLINE = strLINE & ",""J4691"""
            strLINE = strLINE & ",""J4695"""
            '38
            strLINE = strLINE & ",""J4100"""
            ' Group 38 adds 60 and is the last J4 group: J4100 heads tb2_J404007, J4401 heads
            ' tb2_J434107, and J4705 heads tb2_J464507.
            strLINE = strLINE & ",""J4104"""
            strLINE = strLINE & ",""J4101"""
            strLINE = strLINE & ",""J4105"""
            strLINE = strLINE & ",""J4401"""
            strLINE = strLINE & ",""J4405"""
            strLINE = strLINE & ",""J4701"""
            strLINE = strLINE & ",""J4705"""
            '39
            strLINE = strLINE & ",""J4201"""
            ' Group 39 is the twelve-field J4 block, J4201 to J4815, with labels equal to the tb2
            ' column names.
            strLINE = strLINE & ",""J4205"""
            strLINE = strLINE & ",""J4501"""
            strLINE = strLINE & ",""J4505"""
            strLINE = strLINE & ",""J4801"""
            strLINE = strLINE & ",""J4805"""
            strLINE = strLINE & ",""J4211"""
            strLINE = strLINE & ",""J4215"""
            strLINE = strLINE & ",""J4511"""
            strLINE = strLINE & ",""J4515"""
            strLINE = strLINE & ",""J4811"""
            strLINE = strLINE & ",""J4815"""
            '40
            strLINE = strLINE & ",""J5211"""
            ' Group 40 has only the six J5 fields ending in 11 and 15. J5 has no 01 and 05 fields
            ' and no group-of-eight series, either in the SQL or in the loop.
            strLINE = strLINE & ",""J5215"""
            strLINE = strLINE & ",""J5511"""
            strLINE = strLINE & ",""J5515"""
            strLINE = strLINE & ",""J5811"""
            strLINE = strLINE & ",""J5815"""
            '41
            strLINE = strLINE & ",""J1191"""
            ' Groups 41 to 43 each hold one field per prefix from J1 to J5, all read from tb2,
            ' even though the other J1 and J2 fields come from tb1. Their labels equal the column
            ' names, so tb2_J1191 sits under J1191.
            strLINE = strLINE & ",""J2191"""
            strLINE = strLINE & ",""J3191"""
            strLINE = strLINE & ",""J4191"""
            strLINE = strLINE & ",""J5191"""
            '42
            strLINE = strLINE & ",""J1491"""
            strLINE = strLINE & ",""J2491"""
            strLINE = strLINE & ",""J3491"""
            strLINE = strLINE & ",""J4491"""
            strLINE = strLINE & ",""J5491"""
            '43
            strLINE = strLINE & ",""J1791"""
            strLINE = strLINE & ",""J2791"""
            strLINE = strLINE & ",""J3791"""
            strLINE = strLINE & ",""J4791"""
            strLINE = strLINE & ",""J5791"""
            ' The header is written before the query runs, so it is in the file even when no row
            ' follows. Unlike the data rows, it is not passed through CNM_CUT. Each line holds 352
            ' fields: the year, the insurer number, the insurer name, then 349 figures. Every data
            ' row must keep that same count and order.
            SW1.WriteLine(strLINE)

            'SELECT
            drDataPrint1 = DBJ.ExecuteSql2(strSql, -1)

            ' When the query returns nothing, the loop is skipped and i stays 0, so the Finally
            ' block deletes the header-only file.
            If drDataPrint1.HasRows Then
                ' Each pass of this loop turns the reader's current joined row into one line and
                ' writes it before Read moves on, so rows reach the file in the ORDER BY sequence.
                ' Read returns False after the last row, which ends the loop.
                While drDataPrint1.Read
                    ' Each row starts with the year from GetWareki2 in double quotes. Next comes
                    ' HCD padded to three digits, so 5 would be written as "005"; the HCD range in
                    ' the filter already keeps it at three digits, so the padding only matters if
                    ' that range changes. The insurer name is looked up in 保険者マスタ by TCD and HCD,
                    ' once for the test and once for the value. An empty result leaves that field
                    ' empty and unquoted.
                    strLINE = ""
                    ''中身
                    '年度
                    strLINE = strLINE & """" & GetWareki2(drDataPrint1.Item("tb1_NENDO"), "ggJJ年度") & """"

                    '保険者番号
                    strLINE = strLINE & "," & Val(drDataPrint1.Item("tb1_HCD")).ToString("000")

                    '保険者名
                    strLINE = strLINE & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & drDataPrint1.Item("tb1_TCD") & " AND " & "HCD" & "=" & drDataPrint1.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & drDataPrint1.Item("tb1_TCD") & " AND " & "HCD" & "=" & drDataPrint1.Item("tb1_HCD")), """", """""") & """", "")

                    ' Plain fields are joined as the reader returns them, with no quotes and no
                    ' number formatting, so their text is whatever the database value converts to.
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1021")
                    ' The first six figures are written with no conversion, in the same order as
                    ' the six labels J1021 to J1631, and a change on one side needs the same
                    ' change on the other. This block has no text or cut field; those begin with
                    ' group 1 just below.
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1321")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1621")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1031")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1331")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1631")
                    '--------------------
                    '1
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J104001") <> "", """" & Replace(drDataPrint1.Item("tb1_J104001"), """", """""") & """", "")
                    ' This figure is cut, not rounded, to four decimal places. Fix drops every
                    ' digit past the fourth after scaling by 10000, and the division and the
                    ' "0.0000" format bring it back. For example, 1.23456 becomes 12345.6, then
                    ' 12345, then "1.2345". Likewise -1.23456 gives "-1.2345" and 0.5 gives
                    ' "0.5000". Decimal.Parse follows the current culture and throws on text that
                    ' is not a number, which ends the export through the Catch below. The text
                    ' field just above is wrapped in double quotes only when it is not empty; an
                    ' empty value becomes an empty, unquoted field.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J104401")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    ' Together with the text field and the cut figure above, these six plain
                    ' values complete the eight fields of group 1, one for each of its eight
                    ' header labels. Their order, the 41 and 45 columns of J10, J13 and J16, is
                    ' the same in every group of eight that follows.
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164501")
                    '2
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J104002") <> "", """" & Replace(drDataPrint1.Item("tb1_J104002"), """", """""") & """", "")
                    ' The column value is turned into text before Decimal.Parse runs, so a numeric
                    ' column makes a round trip through its string form. Very small values vanish:
                    ' 0.00005 becomes 0.5 after scaling, Fix turns that into 0, and the field
                    ' reads 0.0000.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J104402")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104502")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134502")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164502")
                    '3
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J104003") <> "", """" & Replace(drDataPrint1.Item("tb1_J104003"), """", """""") & """", "")
                    ' Decimal.Parse accepts the group separators of the current culture, so in a
                    ' culture that writes 1,234.56789 it reads 1234.56789. Scaling gives
                    ' 12345678.9, Fix gives 12345678, and the field reads 1234.5678. The separator
                    ' never reaches the output, because only the reformatted number is written.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J104403")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104503")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134503")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164503")
                    '4
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J104004") <> "", """" & Replace(drDataPrint1.Item("tb1_J104004"), """", """""") & """", "")
                    ' Leading and trailing spaces are allowed by the parse, so " 2.5 " reads as
                    ' 2.5 and is written as 2.5000. The trailing zeros come from the format; after
                    ' Fix no digit remains beyond the fourth place to be rounded.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J104404")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104504")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134504")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164504")
                    '5
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J104005") <> "", """" & Replace(drDataPrint1.Item("tb1_J104005"), """", """""") & """", "")
                    ' An empty string is not a number and makes Decimal.Parse throw, so an empty
                    ' value in any cut column ends the export at that row, unlike the text
                    ' columns, which accept empty values. A NULL fails in the same way, because it
                    ' cannot be turned into the text that the parse needs.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J104405")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164505")
                    '6
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J104006") <> "", """" & Replace(drDataPrint1.Item("tb1_J104006"), """", """""") & """", "")
                    ' Decimal.Parse with its default style does not accept exponent notation, so
                    ' text such as 1E-3 also throws, even though it describes a valid number.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J104406")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104506")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134506")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164506")
                    '7
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J104007") <> "", """" & Replace(drDataPrint1.Item("tb1_J104007"), """", """""") & """", "")
                    ' Values with four decimals or fewer pass through the cut unchanged: 0.1234
                    ' scales to exactly 1234 and comes back as 0.1234, and a whole number 3 is
                    ' written as 3.0000. All the arithmetic stays in Decimal, so 1234 / 10000 is
                    ' exactly 0.1234 and no binary rounding error can appear.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J104407")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104507")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134507")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164507")
                    '8
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J104008") <> "", """" & Replace(drDataPrint1.Item("tb1_J104008"), """", """""") & """", "")
                    ' The scaling by 10000 limits the range. A value larger in size than about 7.9
                    ' × 10^24 no longer fits in Decimal once it is multiplied, and the resulting
                    ' OverflowException ends the export just like a parse error.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J104408")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104108")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104508")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134108")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134508")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164108")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164508")
                    '9
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J104009") <> "", """" & Replace(drDataPrint1.Item("tb1_J104009"), """", """""") & """", "")
                    ' This is the ninth and last J10 text-and-cut pair taken from tb1; group 10
                    ' below reads tb1_J1201 without any conversion.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J104409")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104109")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J104509")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134109")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J134509")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164109")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J164509")
                    '10
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1201")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1205")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1801")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1805")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1211")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1215")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1511")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1515")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1811")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J1815")
                    '11
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2021")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2321")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2621")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2031")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2331")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2631")
                    '--------------------
                    '12
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J204001") <> "", """" & Replace(drDataPrint1.Item("tb1_J204001"), """", """""") & """", "")
                    ' Groups 12 to 20 repeat the nine-group layout for J2 with the same cut rule,
                    ' so tb1_J204401, under the label J2044, is cut exactly as tb1_J104401 is. In
                    ' the text field just before it, inner quotes are doubled, so a value 12"A is
                    ' written as "12""A".
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J204401")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264501")
                    '13
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J204002") <> "", """" & Replace(drDataPrint1.Item("tb1_J204002"), """", """""") & """", "")
                    ' Text fields are quoted so that a value containing a comma stays one field;
                    ' A,B is written as "A,B". A value made only of spaces is not empty, so it is
                    ' quoted rather than left bare.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J204402")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204502")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234502")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264502")
                    '14
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J204003") <> "", """" & Replace(drDataPrint1.Item("tb1_J204003"), """", """""") & """", "")
                    ' The six plain J2 values after each cut figure follow the J20, J23 and J26
                    ' order, matching the labels J2041 to J2645 shifted by the group's step.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J204403")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204503")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234503")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264503")
                    '15
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J204004") <> "", """" & Replace(drDataPrint1.Item("tb1_J204004"), """", """""") & """", "")
                    ' As in every group, the cut figure sits second, straight after the text
                    ' field, which is what pairs it with the second label of its group, here J2074
                    ' for tb1_J204404.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J204404")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204504")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234504")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264504")
                    '16
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J204005") <> "", """" & Replace(drDataPrint1.Item("tb1_J204005"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J204405")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264505")
                    '17
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J204006") <> "", """" & Replace(drDataPrint1.Item("tb1_J204006"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J204406")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204506")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234506")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264506")
                    '18
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J204007") <> "", """" & Replace(drDataPrint1.Item("tb1_J204007"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J204407")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204507")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234507")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264507")
                    '19
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J204008") <> "", """" & Replace(drDataPrint1.Item("tb1_J204008"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J204408")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204108")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204508")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234108")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234508")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264108")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264508")
                    '20
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb1_J204009") <> "", """" & Replace(drDataPrint1.Item("tb1_J204009"), """", """""") & """", "")
                    ' Group 20 is the ninth and last J2 group; its cut figure tb1_J204409 sits
                    ' under the label J2124.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb1_J204409")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204109")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J204509")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234109")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J234509")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264109")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J264509")
                    '21
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2201")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2205")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2801")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2805")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2211")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2215")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2511")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2515")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2811")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb1_J2815")
                    '22
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3021")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3321")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3621")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3031")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3331")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3631")
                    '--------------------
                    '23
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J304001") <> "", """" & Replace(drDataPrint1.Item("tb2_J304001"), """", """""") & """", "")
                    ' This uses the same four-decimal cut as group 1. tb2 has seven of these
                    ' blocks for J3 and seven for J4, not nine.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J304401")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    ' Only seven tb2 groups follow for J3, numbered 01 to 07 in the column names,
                    ' and the header likewise stops at J3100.
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364501")
                    '24
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J304002") <> "", """" & Replace(drDataPrint1.Item("tb2_J304002"), """", """""") & """", "")
                    ' The cut never rounds up: 0.99999 scales to 9999.9, Fix gives 9999, and the
                    ' field reads 0.9999 rather than 1.0000.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J304402")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304502")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334502")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364502")
                    '25
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J304003") <> "", """" & Replace(drDataPrint1.Item("tb2_J304003"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J304403")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304503")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334503")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364503")
                    '26
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J304004") <> "", """" & Replace(drDataPrint1.Item("tb2_J304004"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J304404")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304504")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334504")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364504")
                    '27
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J304005") <> "", """" & Replace(drDataPrint1.Item("tb2_J304005"), """", """""") & """", "")
                    ' Group 27's cut figure tb2_J304405 pairs with the label J3084, which is the
                    ' base J3044 plus 40.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J304405")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364505")
                    '28
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J304006") <> "", """" & Replace(drDataPrint1.Item("tb2_J304006"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J304406")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304506")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334506")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364506")
                    '29
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J304007") <> "", """" & Replace(drDataPrint1.Item("tb2_J304007"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J304407")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J304507")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J334507")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J364507")
                    '30
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3201")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3205")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3801")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3805")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3211")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3215")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3511")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3515")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3811")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3815")
                    '31
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4021")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4321")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4621")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4031")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4331")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4631")
                    '--------------------
                    '32
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J404001") <> "", """" & Replace(drDataPrint1.Item("tb2_J404001"), """", """""") & """", "")
                    ' Groups 32 to 38 mirror groups 23 to 29 for J4, with seven text-and-cut pairs
                    ' read from tb2_J404001 to tb2_J404007. Negative figures are also cut toward
                    ' zero, so -2.71828 becomes -2.7182, not -2.7183.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J404401")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464101")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464501")
                    '33
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J404002") <> "", """" & Replace(drDataPrint1.Item("tb2_J404002"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J404402")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404502")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434502")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464102")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464502")
                    '34
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J404003") <> "", """" & Replace(drDataPrint1.Item("tb2_J404003"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J404403")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404503")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434503")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464103")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464503")
                    '35
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J404004") <> "", """" & Replace(drDataPrint1.Item("tb2_J404004"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J404404")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404504")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434504")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464104")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464504")
                    '36
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J404005") <> "", """" & Replace(drDataPrint1.Item("tb2_J404005"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J404405")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464105")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464505")
                    '37
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J404006") <> "", """" & Replace(drDataPrint1.Item("tb2_J404006"), """", """""") & """", "")
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J404406")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404506")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434506")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464106")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464506")
                    '38
                    strLINE = strLINE & "," & If(drDataPrint1.Item("tb2_J404007") <> "", """" & Replace(drDataPrint1.Item("tb2_J404007"), """", """""") & """", "")
                    ' Group 38's cut field tb2_J404407 is the last figure in the row that passes
                    ' through Decimal.Parse; every field after this block is written as read.
                    strLINE = strLINE & "," & (Fix(Decimal.Parse(drDataPrint1.Item("tb2_J404407")) * 10000) / 10000) _
                                            .ToString("0.0000")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J404507")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J434507")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464107")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J464507")
                    '39
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4201")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4205")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4501")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4505")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4801")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4805")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4211")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4215")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4511")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4515")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4811")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4815")
                    '40
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J5211")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J5215")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J5511")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J5515")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J5811")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J5815")
                    '41
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J1191")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J2191")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3191")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4191")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J5191")
                    '42
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J1491")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J2491")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3491")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4491")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J5491")
                    '43
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J1791")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J2791")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J3791")
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J4791")
                    ' This is the last field, so the line ends after 352 fields with no trailing
                    ' comma. WriteLine closes it with the writer's newline, which by default is
                    ' Environment.NewLine, a carriage return and line feed on Windows.
                    strLINE = strLINE & "," & drDataPrint1.Item("tb2_J5791")
                    '2022/05/24 jcsv処理　↑↑↑----------------------------------------------------
                    SW1.WriteLine(CNM_CUT(strLINE))

                    ' The count goes up only after the line has been written, so a row that fails
                    ' while being built is never counted.
                    i = i + 1
                End While
            End If

            ' Closing here and clearing OpenFLG right after keeps the Finally block from closing
            ' the writer a second time. It also puts everything buffered on disk before the row
            ' count decides whether the file stays.
            SW1.Close()
            ' The flag is cleared only after Close returns. If Close itself throws, for example
            ' when the final flush fails, the flag is still True and the Finally block tries once
            ' more to close the writer.
            OpenFLG = False

        Catch ex As Exception
            ' The exception is kept as the inner exception, and its message gets the method name
            ' in front so callers can tell which export failed. Finally still runs before the new
            ' exception leaves, so the file and JISCNT are handled by the same rules as on
            ' success.
            Throw New Exception("JY060113CV " & ex.Message, ex)
        Finally
            ' This is True only when the Try ended with an exception while the writer was still
            ' open. Closing here releases the file so the delete below can succeed.
            If OpenFLG = True Then
                ' Close flushes whatever the writer still holds in its buffer, so rows built
                ' before a failure reach the file even though the Try never got to its own Close.
                SW1.Close()
            End If

            ' A file is removed only when the run wrote no data row, so a header-only file is
            ' never kept. This block also runs after an exception. A failure before the first row
            ' therefore removes the file, while a failure after some rows keeps the part already
            ' written and still adds those rows to JISCNT. The writer has to be closed before this
            ' point, since it holds the file open and the delete would fail.
            If i = 0 And File.Exists(pPATH) = True Then
                ' The file may already be gone, so its existence is tested along with i. VB's And
                ' evaluates both sides, so File.Exists runs even when i is above 0. When i is 0
                ' and the file is missing, the Else branch runs and adds 0 to JISCNT, leaving it
                ' unchanged.
                File.Delete(pPATH)
            Else
                ' JISCNT is a running total across exports, and this adds the data rows of this
                ' run.
                JISCNT = JISCNT + i
            End If

            '変数解放
            If Not drDataPrint1 Is Nothing Then
                ' The reader is released last, whatever the outcome. It stays Nothing when
                ' ExecuteSql2 was never reached or threw, which is why it is tested first.
                drDataPrint1.Dispose()
            End If
        End Try

        ' The method returns True whenever it returns at all. Every failure arrives as an
        ' exception instead, so callers never receive False from it.
        rtn = True

        ' The number of rows written shows only in JISCNT and the file. For example, if JISCNT was
        ' 120 before the call and five rows are written, it is 125 afterwards, and a run with no
        ' rows leaves it at 120.
        Return rtn
    End Function
End Class
