' Exports one CSV file from an inner join of JISY07011 (tb1) and JISY07012 (tb2), filtered by the
' given year and TCD, and by either a single HCD or every HCD whose SEL flag in 保険者マスタ is 1.
' JY060112CV builds one fixed SELECT with tb1_/tb2_ aliases, writes a quoted header line of 352
' names in code page 932, then reads the rows one at a time and writes each as a comma-joined line
' in the header's column order. Text fields are quoted with inner quotes doubled, the J..44..
' decimal fields are truncated to four places, and every other field is written as it comes. In
' the Finally block a file that received no data rows is deleted; otherwise the number of rows
' written is added to the shared JISCNT total.
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes the CSV to pPATH and returns True when it finishes without an exception. g選択 picks
    ''' the insurer filter: 0 keeps only the HCD given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD
    ''' flagged SEL=1 in 保険者マスタ. pﾈﾝﾄﾞ is compared as text, while pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go
    ''' through Val before they are put into the SQL.
    ''' </summary>
    Public Function JY060112CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before it calls Dispose.
        Dim dr As OdbcDataReader = Nothing
        Dim sql As String = ""
        ' Line buffer that is reused, first for the header and then for each data row; it is reset
        ' to empty before each row is built.
        Dim wB As String = ""
        ' True only while SW is open and has not yet been closed on the normal path. The Finally
        ' block checks it so that the writer is closed on the exception path and is not closed a
        ' second time after a normal close.
        Dim DirCreatedFlg As Boolean = False
        ' Number of data rows written, header excluded. It decides whether the file is deleted or
        ' kept, and it is the amount added to JISCNT.
        Dim CNT As Integer = 0

        '_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/
        'SQL文の設定
        '_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/
        '従前額
        sql = "SELECT "
        ' The three join keys come first. Every column is aliased with a tb1_ or tb2_ prefix, and
        ' the reader looks values up by these aliases, so renaming an alias here also means
        ' renaming the matching dr("...") lookup further down.
        sql &= " tb1.TCD As tb1_TCD"
        sql &= ",tb1.NENDO As tb1_NENDO"
        sql &= ",tb1.HCD As tb1_HCD"
        ' Six tb1 columns that the data loop writes unquoted, in the same order as they are
        ' selected here.
        sql &= ",tb1.J1021 As tb1_J1021"
        sql &= ",tb1.J1321 As tb1_J1321"
        sql &= ",tb1.J1621 As tb1_J1621"
        sql &= ",tb1.J1031 As tb1_J1031"
        sql &= ",tb1.J1331 As tb1_J1331"
        sql &= ",tb1.J1631 As tb1_J1631"
        ' First of nine eight-column groups, with suffixes 01 to 09. In each group the J1040xx
        ' column is written as quoted text, J1044xx as a decimal truncated to four places, and the
        ' other six as they come. The header, the select list and the data loop must keep this
        ' same order.
        sql &= ",tb1.J104001 As tb1_J104001"
        sql &= ",tb1.J104401 As tb1_J104401"
        sql &= ",tb1.J104101 As tb1_J104101"
        sql &= ",tb1.J104501 As tb1_J104501"
        sql &= ",tb1.J134101 As tb1_J134101"
        sql &= ",tb1.J134501 As tb1_J134501"
        sql &= ",tb1.J164101 As tb1_J164101"
        sql &= ",tb1.J164501 As tb1_J164501"
        ' Second group, suffix 02. Its layout matches the 01 group above, and in the header it
        ' appears under the names J1050 to J1655.
        sql &= ",tb1.J104002 As tb1_J104002"
        sql &= ",tb1.J104402 As tb1_J104402"
        sql &= ",tb1.J104102 As tb1_J104102"
        sql &= ",tb1.J104502 As tb1_J104502"
        sql &= ",tb1.J134102 As tb1_J134102"
        sql &= ",tb1.J134502 As tb1_J134502"
        sql &= ",tb1.J164102 As tb1_J164102"
        sql &= ",tb1.J164502 As tb1_J164502"
        sql &= ",tb1.J104003 As tb1_J104003"
        sql &= ",tb1.J104403 As tb1_J104403"
        sql &= ",tb1.J104103 As tb1_J104103"
        sql &= ",tb1.J104503 As tb1_J104503"
        sql &= ",tb1.J134103 As tb1_J134103"
        sql &= ",tb1.J134503 As tb1_J134503"
        sql &= ",tb1.J164103 As tb1_J164103"
        sql &= ",tb1.J164503 As tb1_J164503"
        sql &= ",tb1.J104004 As tb1_J104004"
        sql &= ",tb1.J104404 As tb1_J104404"
        sql &= ",tb1.J104104 As tb1_J104104"
        sql &= ",tb1.J104504 As tb1_J104504"
        sql &= ",tb1.J134104 As tb1_J134104"
        sql &= ",tb1.J134504 As tb1_J134504"
        sql &= ",tb1.J164104 As tb1_J164104"
        sql &= ",tb1.J164504 As tb1_J164504"
        sql &= ",tb1.J104005 As tb1_J104005"
        sql &= ",tb1.J104405 As tb1_J104405"
        sql &= ",tb1.J104105 As tb1_J104105"
        sql &= ",tb1.J104505 As tb1_J104505"
        sql &= ",tb1.J134105 As tb1_J134105"
        sql &= ",tb1.J134505 As tb1_J134505"
        sql &= ",tb1.J164105 As tb1_J164105"
        sql &= ",tb1.J164505 As tb1_J164505"
        sql &= ",tb1.J104006 As tb1_J104006"
        sql &= ",tb1.J104406 As tb1_J104406"
        sql &= ",tb1.J104106 As tb1_J104106"
        sql &= ",tb1.J104506 As tb1_J104506"
        sql &= ",tb1.J134106 As tb1_J134106"
        sql &= ",tb1.J134506 As tb1_J134506"
        sql &= ",tb1.J164106 As tb1_J164106"
        sql &= ",tb1.J164506 As tb1_J164506"
        sql &= ",tb1.J104007 As tb1_J104007"
        sql &= ",tb1.J104407 As tb1_J104407"
        sql &= ",tb1.J104107 As tb1_J104107"
        sql &= ",tb1.J104507 As tb1_J104507"
        sql &= ",tb1.J134107 As tb1_J134107"
        sql &= ",tb1.J134507 As tb1_J134507"
        sql &= ",tb1.J164107 As tb1_J164107"
        sql &= ",tb1.J164507 As tb1_J164507"
        sql &= ",tb1.J104008 As tb1_J104008"
        sql &= ",tb1.J104408 As tb1_J104408"
        sql &= ",tb1.J104108 As tb1_J104108"
        sql &= ",tb1.J104508 As tb1_J104508"
        sql &= ",tb1.J134108 As tb1_J134108"
        sql &= ",tb1.J134508 As tb1_J134508"
        sql &= ",tb1.J164108 As tb1_J164108"
        sql &= ",tb1.J164508 As tb1_J164508"
        ' Ninth and last tb1 group for the J1 part, suffix 09. The header lists it as J1120 to
        ' J1725.
        sql &= ",tb1.J104009 As tb1_J104009"
        sql &= ",tb1.J104409 As tb1_J104409"
        sql &= ",tb1.J104109 As tb1_J104109"
        sql &= ",tb1.J104509 As tb1_J104509"
        sql &= ",tb1.J134109 As tb1_J134109"
        sql &= ",tb1.J134509 As tb1_J134509"
        sql &= ",tb1.J164109 As tb1_J164109"
        sql &= ",tb1.J164509 As tb1_J164509"
        ' Twelve J1 columns that are passed through unchanged. They keep the same names in the
        ' header, unlike the grouped columns above them.
        sql &= ",tb1.J1201 As tb1_J1201"
        sql &= ",tb1.J1205 As tb1_J1205"
        sql &= ",tb1.J1501 As tb1_J1501"
        sql &= ",tb1.J1505 As tb1_J1505"
        sql &= ",tb1.J1801 As tb1_J1801"
        sql &= ",tb1.J1805 As tb1_J1805"
        sql &= ",tb1.J1211 As tb1_J1211"
        sql &= ",tb1.J1215 As tb1_J1215"
        sql &= ",tb1.J1511 As tb1_J1511"
        sql &= ",tb1.J1515 As tb1_J1515"
        sql &= ",tb1.J1811 As tb1_J1811"
        sql &= ",tb1.J1815 As tb1_J1815"
        ' The J2 part of tb1 repeats the J1 layout exactly: six single columns, nine eight-column
        ' groups, then twelve plain columns, so the same quoting and truncation rules apply at
        ' matching positions.
        sql &= ",tb1.J2021 As tb1_J2021"
        sql &= ",tb1.J2321 As tb1_J2321"
        sql &= ",tb1.J2621 As tb1_J2621"
        sql &= ",tb1.J2031 As tb1_J2031"
        sql &= ",tb1.J2331 As tb1_J2331"
        sql &= ",tb1.J2631 As tb1_J2631"
        ' First J2 group, suffix 01. J204001 is the quoted text column and J204401 is the
        ' truncated decimal, just as J104001 and J104401 are in the J1 part.
        sql &= ",tb1.J204001 As tb1_J204001"
        sql &= ",tb1.J204401 As tb1_J204401"
        sql &= ",tb1.J204101 As tb1_J204101"
        sql &= ",tb1.J204501 As tb1_J204501"
        sql &= ",tb1.J234101 As tb1_J234101"
        sql &= ",tb1.J234501 As tb1_J234501"
        sql &= ",tb1.J264101 As tb1_J264101"
        sql &= ",tb1.J264501 As tb1_J264501"
        sql &= ",tb1.J204002 As tb1_J204002"
        sql &= ",tb1.J204402 As tb1_J204402"
        sql &= ",tb1.J204102 As tb1_J204102"
        sql &= ",tb1.J204502 As tb1_J204502"
        sql &= ",tb1.J234102 As tb1_J234102"
        sql &= ",tb1.J234502 As tb1_J234502"
        sql &= ",tb1.J264102 As tb1_J264102"
        sql &= ",tb1.J264502 As tb1_J264502"
        sql &= ",tb1.J204003 As tb1_J204003"
        sql &= ",tb1.J204403 As tb1_J204403"
        sql &= ",tb1.J204103 As tb1_J204103"
        sql &= ",tb1.J204503 As tb1_J204503"
        sql &= ",tb1.J234103 As tb1_J234103"
        sql &= ",tb1.J234503 As tb1_J234503"
        sql &= ",tb1.J264103 As tb1_J264103"
        sql &= ",tb1.J264503 As tb1_J264503"
        sql &= ",tb1.J204004 As tb1_J204004"
        sql &= ",tb1.J204404 As tb1_J204404"
        sql &= ",tb1.J204104 As tb1_J204104"
        sql &= ",tb1.J204504 As tb1_J204504"
        sql &= ",tb1.J234104 As tb1_J234104"
        sql &= ",tb1.J234504 As tb1_J234504"
        sql &= ",tb1.J264104 As tb1_J264104"
        sql &= ",tb1.J264504 As tb1_J264504"
        sql &= ",tb1.J204005 As tb1_J204005"
        sql &= ",tb1.J204405 As tb1_J204405"
        sql &= ",tb1.J204105 As tb1_J204105"
        sql &= ",tb1.J204505 As tb1_J204505"
        sql &= ",tb1.J234105 As tb1_J234105"
        sql &= ",tb1.J234505 As tb1_J234505"
        sql &= ",tb1.J264105 As tb1_J264105"
        sql &= ",tb1.J264505 As tb1_J264505"
        sql &= ",tb1.J204006 As tb1_J204006"
        sql &= ",tb1.J204406 As tb1_J204406"
        sql &= ",tb1.J204106 As tb1_J204106"
        sql &= ",tb1.J204506 As tb1_J204506"
        sql &= ",tb1.J234106 As tb1_J234106"
        sql &= ",tb1.J234506 As tb1_J234506"
        sql &= ",tb1.J264106 As tb1_J264106"
        sql &= ",tb1.J264506 As tb1_J264506"
        sql &= ",tb1.J204007 As tb1_J204007"
        sql &= ",tb1.J204407 As tb1_J204407"
        sql &= ",tb1.J204107 As tb1_J204107"
        sql &= ",tb1.J204507 As tb1_J204507"
        sql &= ",tb1.J234107 As tb1_J234107"
        sql &= ",tb1.J234507 As tb1_J234507"
        sql &= ",tb1.J264107 As tb1_J264107"
        sql &= ",tb1.J264507 As tb1_J264507"
        sql &= ",tb1.J204008 As tb1_J204008"
        sql &= ",tb1.J204408 As tb1_J204408"
        sql &= ",tb1.J204108 As tb1_J204108"
        sql &= ",tb1.J204508 As tb1_J204508"
        sql &= ",tb1.J234108 As tb1_J234108"
        sql &= ",tb1.J234508 As tb1_J234508"
        sql &= ",tb1.J264108 As tb1_J264108"
        sql &= ",tb1.J264508 As tb1_J264508"
        sql &= ",tb1.J204009 As tb1_J204009"
        sql &= ",tb1.J204409 As tb1_J204409"
        sql &= ",tb1.J204109 As tb1_J204109"
        sql &= ",tb1.J204509 As tb1_J204509"
        sql &= ",tb1.J234109 As tb1_J234109"
        sql &= ",tb1.J234509 As tb1_J234509"
        sql &= ",tb1.J264109 As tb1_J264109"
        sql &= ",tb1.J264509 As tb1_J264509"
        ' These twelve J2 columns close the tb1 part of the list, which holds 180 columns in all,
        ' not counting the three key columns.
        sql &= ",tb1.J2201 As tb1_J2201"
        sql &= ",tb1.J2205 As tb1_J2205"
        sql &= ",tb1.J2501 As tb1_J2501"
        sql &= ",tb1.J2505 As tb1_J2505"
        sql &= ",tb1.J2801 As tb1_J2801"
        sql &= ",tb1.J2805 As tb1_J2805"
        sql &= ",tb1.J2211 As tb1_J2211"
        sql &= ",tb1.J2215 As tb1_J2215"
        sql &= ",tb1.J2511 As tb1_J2511"
        sql &= ",tb1.J2515 As tb1_J2515"
        sql &= ",tb1.J2811 As tb1_J2811"
        sql &= ",tb1.J2815 As tb1_J2815"
        '概算額
        sql &= ",tb2.J3021 As tb2_J3021"
        ' Together with J3021 just above, this begins the tb2 columns of the 概算額 part. They are
        ' taken from the joined JISY07012 row that shares the same NENDO, TCD and HCD.
        sql &= ",tb2.J3321 As tb2_J3321"
        sql &= ",tb2.J3621 As tb2_J3621"
        sql &= ",tb2.J3031 As tb2_J3031"
        sql &= ",tb2.J3331 As tb2_J3331"
        sql &= ",tb2.J3631 As tb2_J3631"
        ' The tb2 groups only run from suffix 01 to 07, so both the J3 part and the J4 part have
        ' seven eight-column groups instead of nine. The header reflects this: it runs from J3040
        ' to J3100 and stops there.
        sql &= ",tb2.J304001 As tb2_J304001"
        sql &= ",tb2.J304401 As tb2_J304401"
        sql &= ",tb2.J304101 As tb2_J304101"
        sql &= ",tb2.J304501 As tb2_J304501"
        sql &= ",tb2.J334101 As tb2_J334101"
        sql &= ",tb2.J334501 As tb2_J334501"
        sql &= ",tb2.J364101 As tb2_J364101"
        sql &= ",tb2.J364501 As tb2_J364501"
        sql &= ",tb2.J304002 As tb2_J304002"
        sql &= ",tb2.J304402 As tb2_J304402"
        sql &= ",tb2.J304102 As tb2_J304102"
        sql &= ",tb2.J304502 As tb2_J304502"
        sql &= ",tb2.J334102 As tb2_J334102"
        sql &= ",tb2.J334502 As tb2_J334502"
        sql &= ",tb2.J364102 As tb2_J364102"
        sql &= ",tb2.J364502 As tb2_J364502"
        sql &= ",tb2.J304003 As tb2_J304003"
        sql &= ",tb2.J304403 As tb2_J304403"
        sql &= ",tb2.J304103 As tb2_J304103"
        sql &= ",tb2.J304503 As tb2_J304503"
        sql &= ",tb2.J334103 As tb2_J334103"
        sql &= ",tb2.J334503 As tb2_J334503"
        sql &= ",tb2.J364103 As tb2_J364103"
        sql &= ",tb2.J364503 As tb2_J364503"
        sql &= ",tb2.J304004 As tb2_J304004"
        sql &= ",tb2.J304404 As tb2_J304404"
        sql &= ",tb2.J304104 As tb2_J304104"
        sql &= ",tb2.J304504 As tb2_J304504"
        sql &= ",tb2.J334104 As tb2_J334104"
        sql &= ",tb2.J334504 As tb2_J334504"
        sql &= ",tb2.J364104 As tb2_J364104"
        sql &= ",tb2.J364504 As tb2_J364504"
        sql &= ",tb2.J304005 As tb2_J304005"
        sql &= ",tb2.J304405 As tb2_J304405"
        sql &= ",tb2.J304105 As tb2_J304105"
        sql &= ",tb2.J304505 As tb2_J304505"
        sql &= ",tb2.J334105 As tb2_J334105"
        sql &= ",tb2.J334505 As tb2_J334505"
        sql &= ",tb2.J364105 As tb2_J364105"
        sql &= ",tb2.J364505 As tb2_J364505"
        sql &= ",tb2.J304006 As tb2_J304006"
        sql &= ",tb2.J304406 As tb2_J304406"
        sql &= ",tb2.J304106 As tb2_J304106"
        sql &= ",tb2.J304506 As tb2_J304506"
        sql &= ",tb2.J334106 As tb2_J334106"
        sql &= ",tb2.J334506 As tb2_J334506"
        sql &= ",tb2.J364106 As tb2_J364106"
        sql &= ",tb2.J364506 As tb2_J364506"
        sql &= ",tb2.J304007 As tb2_J304007"
        sql &= ",tb2.J304407 As tb2_J304407"
        sql &= ",tb2.J304107 As tb2_J304107"
        sql &= ",tb2.J304507 As tb2_J304507"
        sql &= ",tb2.J334107 As tb2_J334107"
        sql &= ",tb2.J334507 As tb2_J334507"
        sql &= ",tb2.J364107 As tb2_J364107"
        sql &= ",tb2.J364507 As tb2_J364507"
        ' Twelve plain J3 columns, which follow the seventh J3 group and are written unchanged.
        sql &= ",tb2.J3201 As tb2_J3201"
        sql &= ",tb2.J3205 As tb2_J3205"
        sql &= ",tb2.J3501 As tb2_J3501"
        sql &= ",tb2.J3505 As tb2_J3505"
        sql &= ",tb2.J3801 As tb2_J3801"
        sql &= ",tb2.J3805 As tb2_J3805"
        sql &= ",tb2.J3211 As tb2_J3211"
        sql &= ",tb2.J3215 As tb2_J3215"
        sql &= ",tb2.J3511 As tb2_J3511"
        sql &= ",tb2.J3515 As tb2_J3515"
        sql &= ",tb2.J3811 As tb2_J3811"
        sql &= ",tb2.J3815 As tb2_J3815"
        ' The J4 part of tb2 repeats the J3 layout: six single columns, seven groups, then twelve
        ' plain columns.
        sql &= ",tb2.J4021 As tb2_J4021"
        sql &= ",tb2.J4321 As tb2_J4321"
        sql &= ",tb2.J4621 As tb2_J4621"
        sql &= ",tb2.J4031 As tb2_J4031"
        sql &= ",tb2.J4331 As tb2_J4331"
        sql &= ",tb2.J4631 As tb2_J4631"
        ' First J4 group. J404001 is quoted as text and J404401 is truncated to four decimal
        ' places.
        sql &= ",tb2.J404001 As tb2_J404001"
        sql &= ",tb2.J404401 As tb2_J404401"
        sql &= ",tb2.J404101 As tb2_J404101"
        sql &= ",tb2.J404501 As tb2_J404501"
        sql &= ",tb2.J434101 As tb2_J434101"
        sql &= ",tb2.J434501 As tb2_J434501"
        sql &= ",tb2.J464101 As tb2_J464101"
        sql &= ",tb2.J464501 As tb2_J464501"
        sql &= ",tb2.J404002 As tb2_J404002"
        sql &= ",tb2.J404402 As tb2_J404402"
        sql &= ",tb2.J404102 As tb2_J404102"
        sql &= ",tb2.J404502 As tb2_J404502"
        sql &= ",tb2.J434102 As tb2_J434102"
        sql &= ",tb2.J434502 As tb2_J434502"
        sql &= ",tb2.J464102 As tb2_J464102"
        sql &= ",tb2.J464502 As tb2_J464502"
        sql &= ",tb2.J404003 As tb2_J404003"
        sql &= ",tb2.J404403 As tb2_J404403"
        sql &= ",tb2.J404103 As tb2_J404103"
        sql &= ",tb2.J404503 As tb2_J404503"
        sql &= ",tb2.J434103 As tb2_J434103"
        sql &= ",tb2.J434503 As tb2_J434503"
        sql &= ",tb2.J464103 As tb2_J464103"
        sql &= ",tb2.J464503 As tb2_J464503"
        sql &= ",tb2.J404004 As tb2_J404004"
        sql &= ",tb2.J404404 As tb2_J404404"
        sql &= ",tb2.J404104 As tb2_J404104"
        sql &= ",tb2.J404504 As tb2_J404504"
        sql &= ",tb2.J434104 As tb2_J434104"
        sql &= ",tb2.J434504 As tb2_J434504"
        sql &= ",tb2.J464104 As tb2_J464104"
        sql &= ",tb2.J464504 As tb2_J464504"
        sql &= ",tb2.J404005 As tb2_J404005"
        sql &= ",tb2.J404405 As tb2_J404405"
        sql &= ",tb2.J404105 As tb2_J404105"
        sql &= ",tb2.J404505 As tb2_J404505"
        sql &= ",tb2.J434105 As tb2_J434105"
        sql &= ",tb2.J434505 As tb2_J434505"
        sql &= ",tb2.J464105 As tb2_J464105"
        sql &= ",tb2.J464505 As tb2_J464505"
        sql &= ",tb2.J404006 As tb2_J404006"
        sql &= ",tb2.J404406 As tb2_J404406"
        sql &= ",tb2.J404106 As tb2_J404106"
        sql &= ",tb2.J404506 As tb2_J404506"
        sql &= ",tb2.J434106 As tb2_J434106"
        sql &= ",tb2.J434506 As tb2_J434506"
        sql &= ",tb2.J464106 As tb2_J464106"
        sql &= ",tb2.J464506 As tb2_J464506"
        sql &= ",tb2.J404007 As tb2_J404007"
        sql &= ",tb2.J404407 As tb2_J404407"
        sql &= ",tb2.J404107 As tb2_J404107"
        sql &= ",tb2.J404507 As tb2_J404507"
        sql &= ",tb2.J434107 As tb2_J434107"
        sql &= ",tb2.J434507 As tb2_J434507"
        sql &= ",tb2.J464107 As tb2_J464107"
        sql &= ",tb2.J464507 As tb2_J464507"
        ' Twelve plain J4 columns that close the grouped J4 part.
        sql &= ",tb2.J4201 As tb2_J4201"
        sql &= ",tb2.J4205 As tb2_J4205"
        sql &= ",tb2.J4501 As tb2_J4501"
        sql &= ",tb2.J4505 As tb2_J4505"
        sql &= ",tb2.J4801 As tb2_J4801"
        sql &= ",tb2.J4805 As tb2_J4805"
        sql &= ",tb2.J4211 As tb2_J4211"
        sql &= ",tb2.J4215 As tb2_J4215"
        sql &= ",tb2.J4511 As tb2_J4511"
        sql &= ",tb2.J4515 As tb2_J4515"
        sql &= ",tb2.J4811 As tb2_J4811"
        sql &= ",tb2.J4815 As tb2_J4815"
        ' The J5 columns have only the 11/15 variants, six columns with no groups and no single
        ' columns before them.
        sql &= ",tb2.J5211 As tb2_J5211"
        sql &= ",tb2.J5215 As tb2_J5215"
        sql &= ",tb2.J5511 As tb2_J5511"
        sql &= ",tb2.J5515 As tb2_J5515"
        sql &= ",tb2.J5811 As tb2_J5811"
        sql &= ",tb2.J5815 As tb2_J5815"
        ' Fifteen trailing tb2 columns, arranged in three sets of five (J1 to J5 for the 91 ending
        ' at 11, 14 and 17). Although their names begin with J1 and J2, they are read from tb2, so
        ' they must stay with the tb2_ prefix.
        sql &= ",tb2.J1191 As tb2_J1191"
        sql &= ",tb2.J2191 As tb2_J2191"
        sql &= ",tb2.J3191 As tb2_J3191"
        sql &= ",tb2.J4191 As tb2_J4191"
        sql &= ",tb2.J5191 As tb2_J5191"
        sql &= ",tb2.J1491 As tb2_J1491"
        sql &= ",tb2.J2491 As tb2_J2491"
        sql &= ",tb2.J3491 As tb2_J3491"
        sql &= ",tb2.J4491 As tb2_J4491"
        sql &= ",tb2.J5491 As tb2_J5491"
        sql &= ",tb2.J1791 As tb2_J1791"
        sql &= ",tb2.J2791 As tb2_J2791"
        sql &= ",tb2.J3791 As tb2_J3791"
        sql &= ",tb2.J4791 As tb2_J4791"
        sql &= ",tb2.J5791 As tb2_J5791"
        ' tb1 is the driving table, and its NENDO, TCD, HCD and DIV are the ones tested in the
        ' where clause.
        sql &= " from JISY07011 As tb1 "
        ' An inner join on all three keys, so any tb1 row that has no tb2 row with the same NENDO,
        ' TCD and HCD is left out of the export, and the other way round.
        sql &= " inner join JISY07012 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        ' pﾈﾝﾄﾞ is quoted with its single quotes doubled, and the two numeric parameters pass
        ' through Val, so "13" gives 13 and a non-numeric string gives 0. g選択 is pasted in as a
        ' literal. With g選択=0 and HCD "305" the test reads "tb1.HCD=305 and 0=0 or (...)=1 and
        ' 0=1", so only HCD 305 passes. With g選択=1 the first branch becomes 1=0 and only insurers
        ' with SEL=1 pass. Any other value makes both branches false and no rows come back. An
        ' insurer with no 保険者マスタ row gives NULL, which is not equal to 1, so it is excluded. The
        ' range 300 to 887 and DIV=06 apply in every mode.
        sql &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & _
                     " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & " " & g選択 & "=0 or " & _
                     " (select SEL from 保険者マスタ where TCD=tb1.TCD " & " and " & " HCD=tb1.HCD)=1 " & " and " & " " & _
                         g選択 & "=1)) and tb1.HCD between 300 and 887 " & " and " & " tb1.DIV=06 " & " and " & " tb2.DIV=06 "
        ' NENDO is fixed to one value by the where clause, so in practice the rows come out in
        ' ascending HCD order.
        sql &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Because the Catch block rethrows, the function either reaches the final True assignment
        ' or ends with an exception. This False value is never returned to a caller.
        JY060112CV = False

        '_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/
        'CSV出力処理（始）
        '_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' The writer is created before the Try block, using code page 932 (Shift_JIS) and
        ' append=False, so any existing file at pPATH is overwritten. If this line throws, the
        ' exception is not wrapped by the Catch below and the Finally block does not run.
        Dim SW As New System.IO.StreamWriter(pPATH, False, enc)
        ' Marks the writer as open, so that an exception from here on still leads to SW.Close in
        ' the Finally block.
        DirCreatedFlg = True

        ' Everything after this point either completes or is rethrown with the method name added,
        ' and the Finally block always handles closing the file, deleting it or counting its rows.
        Try

            'CSVHEAD
            wB = ""

            ' The header fields are all wrapped in double quotes. The first three labels match the
            ' year, insurer number and insurer name that every data row begins with.
            wB &= """年度"""
            wB &= ",""保険者番号"""
            wB &= ",""保険者名"""
            '従前額
            wB &= ",""J1021"""
            ' Header names for the plain columns repeat the selected column names. Together with
            ' J1021 above, these six match tb1_J1021 to tb1_J1631 in the data loop.
            wB &= ",""J1321"""
            wB &= ",""J1621"""
            wB &= ",""J1031"""
            wB &= ",""J1331"""
            wB &= ",""J1631"""
            ' The grouped columns are renamed in the header. The two-digit suffix becomes the
            ' block number, and the last two digits are dropped. For example, J104001 is written
            ' under J1040, J104401 under J1044, J104101 under J1041, and J164501 under J1645.
            wB &= ",""J1040"""
            wB &= ",""J1044"""
            wB &= ",""J1041"""
            wB &= ",""J1045"""
            wB &= ",""J1341"""
            wB &= ",""J1345"""
            wB &= ",""J1641"""
            wB &= ",""J1645"""
            ' Suffix 02 moves the block up by one: J104002 becomes J1050, J134102 becomes J1351,
            ' and J164502 becomes J1655.
            wB &= ",""J1050"""
            wB &= ",""J1054"""
            wB &= ",""J1051"""
            wB &= ",""J1055"""
            wB &= ",""J1351"""
            wB &= ",""J1355"""
            wB &= ",""J1651"""
            wB &= ",""J1655"""
            wB &= ",""J1060"""
            wB &= ",""J1064"""
            wB &= ",""J1061"""
            wB &= ",""J1065"""
            wB &= ",""J1361"""
            wB &= ",""J1365"""
            wB &= ",""J1661"""
            wB &= ",""J1665"""
            wB &= ",""J1070"""
            wB &= ",""J1074"""
            wB &= ",""J1071"""
            wB &= ",""J1075"""
            wB &= ",""J1371"""
            wB &= ",""J1375"""
            wB &= ",""J1671"""
            wB &= ",""J1675"""
            wB &= ",""J1080"""
            wB &= ",""J1084"""
            wB &= ",""J1081"""
            wB &= ",""J1085"""
            wB &= ",""J1381"""
            wB &= ",""J1385"""
            wB &= ",""J1681"""
            wB &= ",""J1685"""
            wB &= ",""J1090"""
            wB &= ",""J1094"""
            wB &= ",""J1091"""
            wB &= ",""J1095"""
            wB &= ",""J1391"""
            wB &= ",""J1395"""
            wB &= ",""J1691"""
            wB &= ",""J1695"""
            wB &= ",""J1100"""
            wB &= ",""J1104"""
            wB &= ",""J1101"""
            wB &= ",""J1105"""
            wB &= ",""J1401"""
            wB &= ",""J1405"""
            wB &= ",""J1701"""
            wB &= ",""J1705"""
            wB &= ",""J1110"""
            wB &= ",""J1114"""
            wB &= ",""J1111"""
            wB &= ",""J1115"""
            wB &= ",""J1411"""
            wB &= ",""J1415"""
            wB &= ",""J1711"""
            wB &= ",""J1715"""
            ' Suffix 09 is the ninth block, so J104009 becomes J1120 and J164509 becomes J1725.
            ' That brings the J1 group headers to an end.
            wB &= ",""J1120"""
            wB &= ",""J1124"""
            wB &= ",""J1121"""
            wB &= ",""J1125"""
            wB &= ",""J1421"""
            wB &= ",""J1425"""
            wB &= ",""J1721"""
            wB &= ",""J1725"""
            ' Plain J1 headers, named the same as their columns. These twelve names also appear
            ' unchanged in the select list.
            wB &= ",""J1201"""
            wB &= ",""J1205"""
            wB &= ",""J1501"""
            wB &= ",""J1505"""
            wB &= ",""J1801"""
            wB &= ",""J1805"""
            wB &= ",""J1211"""
            wB &= ",""J1215"""
            wB &= ",""J1511"""
            wB &= ",""J1515"""
            wB &= ",""J1811"""
            wB &= ",""J1815"""
            ' The J2 headers follow the J1 naming rule exactly: six plain names, then renamed
            ' groups from J2040 to J2725.
            wB &= ",""J2021"""
            wB &= ",""J2321"""
            wB &= ",""J2621"""
            wB &= ",""J2031"""
            wB &= ",""J2331"""
            wB &= ",""J2631"""
            wB &= ",""J2040"""
            wB &= ",""J2044"""
            wB &= ",""J2041"""
            wB &= ",""J2045"""
            wB &= ",""J2341"""
            wB &= ",""J2345"""
            wB &= ",""J2641"""
            wB &= ",""J2645"""
            wB &= ",""J2050"""
            wB &= ",""J2054"""
            wB &= ",""J2051"""
            wB &= ",""J2055"""
            wB &= ",""J2351"""
            wB &= ",""J2355"""
            wB &= ",""J2651"""
            wB &= ",""J2655"""
            wB &= ",""J2060"""
            wB &= ",""J2064"""
            wB &= ",""J2061"""
            wB &= ",""J2065"""
            wB &= ",""J2361"""
            wB &= ",""J2365"""
            wB &= ",""J2661"""
            wB &= ",""J2665"""
            wB &= ",""J2070"""
            wB &= ",""J2074"""
            wB &= ",""J2071"""
            wB &= ",""J2075"""
            wB &= ",""J2371"""
            wB &= ",""J2375"""
            wB &= ",""J2671"""
            wB &= ",""J2675"""
            wB &= ",""J2080"""
            wB &= ",""J2084"""
            wB &= ",""J2081"""
            wB &= ",""J2085"""
            wB &= ",""J2381"""
            wB &= ",""J2385"""
            wB &= ",""J2681"""
            wB &= ",""J2685"""
            wB &= ",""J2090"""
            wB &= ",""J2094"""
            wB &= ",""J2091"""
            wB &= ",""J2095"""
            wB &= ",""J2391"""
            wB &= ",""J2395"""
            wB &= ",""J2691"""
            wB &= ",""J2695"""
            wB &= ",""J2100"""
            wB &= ",""J2104"""
            wB &= ",""J2101"""
            wB &= ",""J2105"""
            wB &= ",""J2401"""
            wB &= ",""J2405"""
            wB &= ",""J2701"""
            wB &= ",""J2705"""
            wB &= ",""J2110"""
            wB &= ",""J2114"""
            wB &= ",""J2111"""
            wB &= ",""J2115"""
            wB &= ",""J2411"""
            wB &= ",""J2415"""
            wB &= ",""J2711"""
            wB &= ",""J2715"""
            wB &= ",""J2120"""
            wB &= ",""J2124"""
            wB &= ",""J2121"""
            wB &= ",""J2125"""
            wB &= ",""J2421"""
            wB &= ",""J2425"""
            wB &= ",""J2721"""
            wB &= ",""J2725"""
            ' The twelve plain J2 headers close the tb1 part of the header, which has 180 names.
            wB &= ",""J2201"""
            wB &= ",""J2205"""
            wB &= ",""J2501"""
            wB &= ",""J2505"""
            wB &= ",""J2801"""
            wB &= ",""J2805"""
            wB &= ",""J2211"""
            wB &= ",""J2215"""
            wB &= ",""J2511"""
            wB &= ",""J2515"""
            wB &= ",""J2811"""
            wB &= ",""J2815"""
            '概算額
            wB &= ",""J3021"""
            ' With J3021 above, this starts the tb2 headers, in the same order as the tb2 columns
            ' in the select list.
            wB &= ",""J3321"""
            wB &= ",""J3621"""
            wB &= ",""J3031"""
            wB &= ",""J3331"""
            wB &= ",""J3631"""
            ' The tb2 groups have seven blocks, so J304001 to J304007 map to J3040 to J3100, and
            ' J364507 maps to J3705.
            wB &= ",""J3040"""
            wB &= ",""J3044"""
            wB &= ",""J3041"""
            wB &= ",""J3045"""
            wB &= ",""J3341"""
            wB &= ",""J3345"""
            wB &= ",""J3641"""
            wB &= ",""J3645"""
            wB &= ",""J3050"""
            wB &= ",""J3054"""
            wB &= ",""J3051"""
            wB &= ",""J3055"""
            wB &= ",""J3351"""
            wB &= ",""J3355"""
            wB &= ",""J3651"""
            wB &= ",""J3655"""
            wB &= ",""J3060"""
            wB &= ",""J3064"""
            wB &= ",""J3061"""
            wB &= ",""J3065"""
            wB &= ",""J3361"""
            wB &= ",""J3365"""
            wB &= ",""J3661"""
            wB &= ",""J3665"""
            wB &= ",""J3070"""
            wB &= ",""J3074"""
            wB &= ",""J3071"""
            wB &= ",""J3075"""
            wB &= ",""J3371"""
            wB &= ",""J3375"""
            wB &= ",""J3671"""
            wB &= ",""J3675"""
            wB &= ",""J3080"""
            wB &= ",""J3084"""
            wB &= ",""J3081"""
            wB &= ",""J3085"""
            wB &= ",""J3381"""
            wB &= ",""J3385"""
            wB &= ",""J3681"""
            wB &= ",""J3685"""
            wB &= ",""J3090"""
            wB &= ",""J3094"""
            wB &= ",""J3091"""
            wB &= ",""J3095"""
            wB &= ",""J3391"""
            wB &= ",""J3395"""
            wB &= ",""J3691"""
            wB &= ",""J3695"""
            wB &= ",""J3100"""
            wB &= ",""J3104"""
            wB &= ",""J3101"""
            wB &= ",""J3105"""
            wB &= ",""J3401"""
            wB &= ",""J3405"""
            wB &= ",""J3701"""
            wB &= ",""J3705"""
            ' Plain J3 headers that match the twelve J3 columns written unchanged after the
            ' seventh J3 group.
            wB &= ",""J3201"""
            wB &= ",""J3205"""
            wB &= ",""J3501"""
            wB &= ",""J3505"""
            wB &= ",""J3801"""
            wB &= ",""J3805"""
            wB &= ",""J3211"""
            wB &= ",""J3215"""
            wB &= ",""J3511"""
            wB &= ",""J3515"""
            wB &= ",""J3811"""
            wB &= ",""J3815"""
            ' The J4 headers follow the same renaming rule, from J4040 to J4705, and are then
            ' followed by the twelve plain J4 names.
            wB &= ",""J4021"""
            wB &= ",""J4321"""
            wB &= ",""J4621"""
            wB &= ",""J4031"""
            wB &= ",""J4331"""
            wB &= ",""J4631"""
            wB &= ",""J4040"""
            wB &= ",""J4044"""
            wB &= ",""J4041"""
            wB &= ",""J4045"""
            wB &= ",""J4341"""
            wB &= ",""J4345"""
            wB &= ",""J4641"""
            wB &= ",""J4645"""
            wB &= ",""J4050"""
            wB &= ",""J4054"""
            wB &= ",""J4051"""
            wB &= ",""J4055"""
            wB &= ",""J4351"""
            wB &= ",""J4355"""
            wB &= ",""J4651"""
            wB &= ",""J4655"""
            wB &= ",""J4060"""
            wB &= ",""J4064"""
            wB &= ",""J4061"""
            wB &= ",""J4065"""
            wB &= ",""J4361"""
            wB &= ",""J4365"""
            wB &= ",""J4661"""
            wB &= ",""J4665"""
            wB &= ",""J4070"""
            wB &= ",""J4074"""
            wB &= ",""J4071"""
            wB &= ",""J4075"""
            wB &= ",""J4371"""
            wB &= ",""J4375"""
            wB &= ",""J4671"""
            wB &= ",""J4675"""
            wB &= ",""J4080"""
            wB &= ",""J4084"""
            wB &= ",""J4081"""
            wB &= ",""J4085"""
            wB &= ",""J4381"""
            wB &= ",""J4385"""
            wB &= ",""J4681"""
            wB &= ",""J4685"""
            wB &= ",""J4090"""
            wB &= ",""J4094"""
            wB &= ",""J4091"""
            wB &= ",""J4095"""
            wB &= ",""J4391"""
            wB &= ",""J4395"""
            wB &= ",""J4691"""
            wB &= ",""J4695"""
            wB &= ",""J4100"""
            wB &= ",""J4104"""
            wB &= ",""J4101"""
            wB &= ",""J4105"""
            wB &= ",""J4401"""
            wB &= ",""J4405"""
            wB &= ",""J4701"""
            wB &= ",""J4705"""
            wB &= ",""J4201"""
            wB &= ",""J4205"""
            wB &= ",""J4501"""
            wB &= ",""J4505"""
            wB &= ",""J4801"""
            wB &= ",""J4805"""
            wB &= ",""J4211"""
            wB &= ",""J4215"""
            wB &= ",""J4511"""
            wB &= ",""J4515"""
            wB &= ",""J4811"""
            wB &= ",""J4815"""
            ' The J5 headers and the fifteen trailing 91 headers keep their column names, which
            ' brings the header to 352 fields.
            wB &= ",""J5211"""
            wB &= ",""J5215"""
            wB &= ",""J5511"""
            wB &= ",""J5515"""
            wB &= ",""J5811"""
            wB &= ",""J5815"""
            wB &= ",""J1191"""
            wB &= ",""J2191"""
            wB &= ",""J3191"""
            wB &= ",""J4191"""
            wB &= ",""J5191"""
            wB &= ",""J1491"""
            wB &= ",""J2491"""
            wB &= ",""J3491"""
            wB &= ",""J4491"""
            wB &= ",""J5491"""
            wB &= ",""J1791"""
            wB &= ",""J2791"""
            wB &= ",""J3791"""
            wB &= ",""J4791"""
            wB &= ",""J5791"""

            ' The header line is written as it is, while each data line below goes through CNM_CUT
            ' before it is written.
            SW.WriteLine(wB)

            '_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/
            'データ行の設定
            '_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/_/
            dr = DBJ.ExecuteSql2(sql, -1)
            ' When the query returns no rows, only the header has been written and CNT stays 0, so
            ' the Finally block deletes the file.
            If dr.HasRows Then
                ' Each Read moves forward by one joined row, and each row produces exactly one CSV
                ' line.
                Do While dr.Read

                    ' The first three fields are built next. The year comes from GetWareki2 with
                    ' the format "ggJJ年度" and is wrapped in quotes. HCD is written without quotes,
                    ' padded to three digits with Val(...).ToString("000"), so 5 would give "005".
                    ' The insurer name comes from Refer, which is called twice with the same
                    ' TCD/HCD condition: once to check for a non-empty result and once for the
                    ' value to write. A non-empty name is quoted with its inner quotes doubled; an
                    ' empty result leaves nothing between the commas.
                    wB = ""

                    '年度
                    wB &= """" & GetWareki2(dr("tb1_NENDO"), "ggJJ年度") & """"
                    '保険者番号
                    wB &= "," & Val(dr("tb1_HCD")).ToString("000")
                    '保険者名（存在しない場合はセットしない）
                    wB &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dr("tb1_TCD") & " AND " & "HCD" & "=" & dr("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dr("tb1_TCD") & " AND " & "HCD" & "=" & dr("tb1_HCD")), """", """""") & """", "")
                    '従前額
                    wB &= "," & dr("tb1_J1021")
                    ' The plain columns are concatenated in their default string form, with no
                    ' quoting. This and the surrounding lines must stay in the same order as the
                    ' header.
                    wB &= "," & dr("tb1_J1321")
                    wB &= "," & dr("tb1_J1621")
                    wB &= "," & dr("tb1_J1031")
                    wB &= "," & dr("tb1_J1331")
                    wB &= "," & dr("tb1_J1631")
                    ' The group's text column is quoted only when it is non-empty, and any inner
                    ' double quote is doubled first. For example, A"B is written as "A""B", while
                    ' an empty value leaves two adjacent commas.
                    wB &= "," & If(dr("tb1_J104001") <> "", """" & Replace(dr("tb1_J104001"), """", """""") & """", "")
                    ' The value is multiplied by 10000, truncated toward zero, divided back, and
                    ' formatted with exactly four decimals. For example, 0.123456 goes to 1234.56,
                    ' then 1234, then "0.1234"; -0.123456 gives "-0.1234"; and 2 gives "2.0000". A
                    ' NULL, empty or non-numeric value makes this line throw, which ends the
                    ' export through the Catch. Both the parse and the format follow the current
                    ' culture.
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J104401")) * 10000) / 10000).ToString("0.0000")
                    ' The six remaining columns of each group are written unchanged. Only the text
                    ' column and the truncated decimal column of a group are treated specially.
                    wB &= "," & dr("tb1_J104101")
                    wB &= "," & dr("tb1_J104501")
                    wB &= "," & dr("tb1_J134101")
                    wB &= "," & dr("tb1_J134501")
                    wB &= "," & dr("tb1_J164101")
                    wB &= "," & dr("tb1_J164501")
                    wB &= "," & If(dr("tb1_J104002") <> "", """" & Replace(dr("tb1_J104002"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J104402")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J104102")
                    wB &= "," & dr("tb1_J104502")
                    wB &= "," & dr("tb1_J134102")
                    wB &= "," & dr("tb1_J134502")
                    wB &= "," & dr("tb1_J164102")
                    wB &= "," & dr("tb1_J164502")
                    wB &= "," & If(dr("tb1_J104003") <> "", """" & Replace(dr("tb1_J104003"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J104403")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J104103")
                    wB &= "," & dr("tb1_J104503")
                    wB &= "," & dr("tb1_J134103")
                    wB &= "," & dr("tb1_J134503")
                    wB &= "," & dr("tb1_J164103")
                    wB &= "," & dr("tb1_J164503")
                    wB &= "," & If(dr("tb1_J104004") <> "", """" & Replace(dr("tb1_J104004"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J104404")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J104104")
                    wB &= "," & dr("tb1_J104504")
                    wB &= "," & dr("tb1_J134104")
                    wB &= "," & dr("tb1_J134504")
                    wB &= "," & dr("tb1_J164104")
                    wB &= "," & dr("tb1_J164504")
                    wB &= "," & If(dr("tb1_J104005") <> "", """" & Replace(dr("tb1_J104005"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J104405")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J104105")
                    wB &= "," & dr("tb1_J104505")
                    wB &= "," & dr("tb1_J134105")
                    wB &= "," & dr("tb1_J134505")
                    wB &= "," & dr("tb1_J164105")
                    wB &= "," & dr("tb1_J164505")
                    wB &= "," & If(dr("tb1_J104006") <> "", """" & Replace(dr("tb1_J104006"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J104406")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J104106")
                    wB &= "," & dr("tb1_J104506")
                    wB &= "," & dr("tb1_J134106")
                    wB &= "," & dr("tb1_J134506")
                    wB &= "," & dr("tb1_J164106")
                    wB &= "," & dr("tb1_J164506")
                    wB &= "," & If(dr("tb1_J104007") <> "", """" & Replace(dr("tb1_J104007"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J104407")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J104107")
                    wB &= "," & dr("tb1_J104507")
                    wB &= "," & dr("tb1_J134107")
                    wB &= "," & dr("tb1_J134507")
                    wB &= "," & dr("tb1_J164107")
                    wB &= "," & dr("tb1_J164507")
                    wB &= "," & If(dr("tb1_J104008") <> "", """" & Replace(dr("tb1_J104008"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J104408")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J104108")
                    wB &= "," & dr("tb1_J104508")
                    wB &= "," & dr("tb1_J134108")
                    wB &= "," & dr("tb1_J134508")
                    wB &= "," & dr("tb1_J164108")
                    wB &= "," & dr("tb1_J164508")
                    wB &= "," & If(dr("tb1_J104009") <> "", """" & Replace(dr("tb1_J104009"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J104409")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J104109")
                    wB &= "," & dr("tb1_J104509")
                    wB &= "," & dr("tb1_J134109")
                    wB &= "," & dr("tb1_J134509")
                    wB &= "," & dr("tb1_J164109")
                    wB &= "," & dr("tb1_J164509")
                    ' The plain J1 columns are written unchanged, matching the twelve J1 header
                    ' names that were not renamed.
                    wB &= "," & dr("tb1_J1201")
                    wB &= "," & dr("tb1_J1205")
                    wB &= "," & dr("tb1_J1501")
                    wB &= "," & dr("tb1_J1505")
                    wB &= "," & dr("tb1_J1801")
                    wB &= "," & dr("tb1_J1805")
                    wB &= "," & dr("tb1_J1211")
                    wB &= "," & dr("tb1_J1215")
                    wB &= "," & dr("tb1_J1511")
                    wB &= "," & dr("tb1_J1515")
                    wB &= "," & dr("tb1_J1811")
                    wB &= "," & dr("tb1_J1815")
                    ' The J2 part of each row applies the same rules as the J1 part, position for
                    ' position.
                    wB &= "," & dr("tb1_J2021")
                    wB &= "," & dr("tb1_J2321")
                    wB &= "," & dr("tb1_J2621")
                    wB &= "," & dr("tb1_J2031")
                    wB &= "," & dr("tb1_J2331")
                    wB &= "," & dr("tb1_J2631")
                    ' The quoting rule for the J2 group text column is the same as for J104001.
                    wB &= "," & If(dr("tb1_J204001") <> "", """" & Replace(dr("tb1_J204001"), """", """""") & """", "")
                    ' The four-place truncation for J204401 is the same as for the J1 groups, and
                    ' a value such as 1.99999 gives "1.9999", not 2.0000.
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J204401")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J204101")
                    wB &= "," & dr("tb1_J204501")
                    wB &= "," & dr("tb1_J234101")
                    wB &= "," & dr("tb1_J234501")
                    wB &= "," & dr("tb1_J264101")
                    wB &= "," & dr("tb1_J264501")
                    wB &= "," & If(dr("tb1_J204002") <> "", """" & Replace(dr("tb1_J204002"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J204402")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J204102")
                    wB &= "," & dr("tb1_J204502")
                    wB &= "," & dr("tb1_J234102")
                    wB &= "," & dr("tb1_J234502")
                    wB &= "," & dr("tb1_J264102")
                    wB &= "," & dr("tb1_J264502")
                    wB &= "," & If(dr("tb1_J204003") <> "", """" & Replace(dr("tb1_J204003"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J204403")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J204103")
                    wB &= "," & dr("tb1_J204503")
                    wB &= "," & dr("tb1_J234103")
                    wB &= "," & dr("tb1_J234503")
                    wB &= "," & dr("tb1_J264103")
                    wB &= "," & dr("tb1_J264503")
                    wB &= "," & If(dr("tb1_J204004") <> "", """" & Replace(dr("tb1_J204004"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J204404")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J204104")
                    wB &= "," & dr("tb1_J204504")
                    wB &= "," & dr("tb1_J234104")
                    wB &= "," & dr("tb1_J234504")
                    wB &= "," & dr("tb1_J264104")
                    wB &= "," & dr("tb1_J264504")
                    wB &= "," & If(dr("tb1_J204005") <> "", """" & Replace(dr("tb1_J204005"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J204405")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J204105")
                    wB &= "," & dr("tb1_J204505")
                    wB &= "," & dr("tb1_J234105")
                    wB &= "," & dr("tb1_J234505")
                    wB &= "," & dr("tb1_J264105")
                    wB &= "," & dr("tb1_J264505")
                    wB &= "," & If(dr("tb1_J204006") <> "", """" & Replace(dr("tb1_J204006"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J204406")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J204106")
                    wB &= "," & dr("tb1_J204506")
                    wB &= "," & dr("tb1_J234106")
                    wB &= "," & dr("tb1_J234506")
                    wB &= "," & dr("tb1_J264106")
                    wB &= "," & dr("tb1_J264506")
                    wB &= "," & If(dr("tb1_J204007") <> "", """" & Replace(dr("tb1_J204007"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J204407")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J204107")
                    wB &= "," & dr("tb1_J204507")
                    wB &= "," & dr("tb1_J234107")
                    wB &= "," & dr("tb1_J234507")
                    wB &= "," & dr("tb1_J264107")
                    wB &= "," & dr("tb1_J264507")
                    wB &= "," & If(dr("tb1_J204008") <> "", """" & Replace(dr("tb1_J204008"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J204408")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J204108")
                    wB &= "," & dr("tb1_J204508")
                    wB &= "," & dr("tb1_J234108")
                    wB &= "," & dr("tb1_J234508")
                    wB &= "," & dr("tb1_J264108")
                    wB &= "," & dr("tb1_J264508")
                    wB &= "," & If(dr("tb1_J204009") <> "", """" & Replace(dr("tb1_J204009"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb1_J204409")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb1_J204109")
                    wB &= "," & dr("tb1_J204509")
                    wB &= "," & dr("tb1_J234109")
                    wB &= "," & dr("tb1_J234509")
                    wB &= "," & dr("tb1_J264109")
                    wB &= "," & dr("tb1_J264509")
                    ' The twelve plain J2 values end the tb1 part of the row, which holds 180
                    ' values after the first three fields.
                    wB &= "," & dr("tb1_J2201")
                    wB &= "," & dr("tb1_J2205")
                    wB &= "," & dr("tb1_J2501")
                    wB &= "," & dr("tb1_J2505")
                    wB &= "," & dr("tb1_J2801")
                    wB &= "," & dr("tb1_J2805")
                    wB &= "," & dr("tb1_J2211")
                    wB &= "," & dr("tb1_J2215")
                    wB &= "," & dr("tb1_J2511")
                    wB &= "," & dr("tb1_J2515")
                    wB &= "," & dr("tb1_J2811")
                    wB &= "," & dr("tb1_J2815")
                    '概算額
                    wB &= "," & dr("tb2_J3021")
                    ' With J3021 above, this starts the tb2 part of the row. Its values come from
                    ' the joined JISY07012 row.
                    wB &= "," & dr("tb2_J3321")
                    wB &= "," & dr("tb2_J3621")
                    wB &= "," & dr("tb2_J3031")
                    wB &= "," & dr("tb2_J3331")
                    wB &= "," & dr("tb2_J3631")
                    ' The J3 groups stop at suffix 07, in line with the select list and the
                    ' header. If a suffix-08 group were added here, it would also need a header
                    ' name and a selected column.
                    wB &= "," & If(dr("tb2_J304001") <> "", """" & Replace(dr("tb2_J304001"), """", """""") & """", "")
                    ' The same truncate-to-four-places rule applies to the tb2 decimal columns as
                    ' to the tb1 ones.
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J304401")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J304101")
                    wB &= "," & dr("tb2_J304501")
                    wB &= "," & dr("tb2_J334101")
                    wB &= "," & dr("tb2_J334501")
                    wB &= "," & dr("tb2_J364101")
                    wB &= "," & dr("tb2_J364501")
                    wB &= "," & If(dr("tb2_J304002") <> "", """" & Replace(dr("tb2_J304002"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J304402")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J304102")
                    wB &= "," & dr("tb2_J304502")
                    wB &= "," & dr("tb2_J334102")
                    wB &= "," & dr("tb2_J334502")
                    wB &= "," & dr("tb2_J364102")
                    wB &= "," & dr("tb2_J364502")
                    wB &= "," & If(dr("tb2_J304003") <> "", """" & Replace(dr("tb2_J304003"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J304403")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J304103")
                    wB &= "," & dr("tb2_J304503")
                    wB &= "," & dr("tb2_J334103")
                    wB &= "," & dr("tb2_J334503")
                    wB &= "," & dr("tb2_J364103")
                    wB &= "," & dr("tb2_J364503")
                    wB &= "," & If(dr("tb2_J304004") <> "", """" & Replace(dr("tb2_J304004"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J304404")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J304104")
                    wB &= "," & dr("tb2_J304504")
                    wB &= "," & dr("tb2_J334104")
                    wB &= "," & dr("tb2_J334504")
                    wB &= "," & dr("tb2_J364104")
                    wB &= "," & dr("tb2_J364504")
                    wB &= "," & If(dr("tb2_J304005") <> "", """" & Replace(dr("tb2_J304005"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J304405")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J304105")
                    wB &= "," & dr("tb2_J304505")
                    wB &= "," & dr("tb2_J334105")
                    wB &= "," & dr("tb2_J334505")
                    wB &= "," & dr("tb2_J364105")
                    wB &= "," & dr("tb2_J364505")
                    wB &= "," & If(dr("tb2_J304006") <> "", """" & Replace(dr("tb2_J304006"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J304406")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J304106")
                    wB &= "," & dr("tb2_J304506")
                    wB &= "," & dr("tb2_J334106")
                    wB &= "," & dr("tb2_J334506")
                    wB &= "," & dr("tb2_J364106")
                    wB &= "," & dr("tb2_J364506")
                    wB &= "," & If(dr("tb2_J304007") <> "", """" & Replace(dr("tb2_J304007"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J304407")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J304107")
                    wB &= "," & dr("tb2_J304507")
                    wB &= "," & dr("tb2_J334107")
                    wB &= "," & dr("tb2_J334507")
                    wB &= "," & dr("tb2_J364107")
                    wB &= "," & dr("tb2_J364507")
                    ' The twelve plain J3 values are written unchanged once the seventh J3 group
                    ' is done.
                    wB &= "," & dr("tb2_J3201")
                    wB &= "," & dr("tb2_J3205")
                    wB &= "," & dr("tb2_J3501")
                    wB &= "," & dr("tb2_J3505")
                    wB &= "," & dr("tb2_J3801")
                    wB &= "," & dr("tb2_J3805")
                    wB &= "," & dr("tb2_J3211")
                    wB &= "," & dr("tb2_J3215")
                    wB &= "," & dr("tb2_J3511")
                    wB &= "," & dr("tb2_J3515")
                    wB &= "," & dr("tb2_J3811")
                    wB &= "," & dr("tb2_J3815")
                    ' The J4 part repeats the J3 rules, with seven groups whose text and decimal
                    ' columns are handled the same way.
                    wB &= "," & dr("tb2_J4021")
                    wB &= "," & dr("tb2_J4321")
                    wB &= "," & dr("tb2_J4621")
                    wB &= "," & dr("tb2_J4031")
                    wB &= "," & dr("tb2_J4331")
                    wB &= "," & dr("tb2_J4631")
                    wB &= "," & If(dr("tb2_J404001") <> "", """" & Replace(dr("tb2_J404001"), """", """""") & """", "")
                    ' The J4 group decimal is truncated like the others; for example, 12.34567
                    ' becomes "12.3456".
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J404401")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J404101")
                    wB &= "," & dr("tb2_J404501")
                    wB &= "," & dr("tb2_J434101")
                    wB &= "," & dr("tb2_J434501")
                    wB &= "," & dr("tb2_J464101")
                    wB &= "," & dr("tb2_J464501")
                    wB &= "," & If(dr("tb2_J404002") <> "", """" & Replace(dr("tb2_J404002"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J404402")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J404102")
                    wB &= "," & dr("tb2_J404502")
                    wB &= "," & dr("tb2_J434102")
                    wB &= "," & dr("tb2_J434502")
                    wB &= "," & dr("tb2_J464102")
                    wB &= "," & dr("tb2_J464502")
                    wB &= "," & If(dr("tb2_J404003") <> "", """" & Replace(dr("tb2_J404003"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J404403")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J404103")
                    wB &= "," & dr("tb2_J404503")
                    wB &= "," & dr("tb2_J434103")
                    wB &= "," & dr("tb2_J434503")
                    wB &= "," & dr("tb2_J464103")
                    wB &= "," & dr("tb2_J464503")
                    wB &= "," & If(dr("tb2_J404004") <> "", """" & Replace(dr("tb2_J404004"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J404404")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J404104")
                    wB &= "," & dr("tb2_J404504")
                    wB &= "," & dr("tb2_J434104")
                    wB &= "," & dr("tb2_J434504")
                    wB &= "," & dr("tb2_J464104")
                    wB &= "," & dr("tb2_J464504")
                    wB &= "," & If(dr("tb2_J404005") <> "", """" & Replace(dr("tb2_J404005"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J404405")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J404105")
                    wB &= "," & dr("tb2_J404505")
                    wB &= "," & dr("tb2_J434105")
                    wB &= "," & dr("tb2_J434505")
                    wB &= "," & dr("tb2_J464105")
                    wB &= "," & dr("tb2_J464505")
                    wB &= "," & If(dr("tb2_J404006") <> "", """" & Replace(dr("tb2_J404006"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J404406")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J404106")
                    wB &= "," & dr("tb2_J404506")
                    wB &= "," & dr("tb2_J434106")
                    wB &= "," & dr("tb2_J434506")
                    wB &= "," & dr("tb2_J464106")
                    wB &= "," & dr("tb2_J464506")
                    wB &= "," & If(dr("tb2_J404007") <> "", """" & Replace(dr("tb2_J404007"), """", """""") & """", "")
                    wB &= "," & (Fix(Decimal.Parse(dr("tb2_J404407")) * 10000) / 10000).ToString("0.0000")
                    wB &= "," & dr("tb2_J404107")
                    wB &= "," & dr("tb2_J404507")
                    wB &= "," & dr("tb2_J434107")
                    wB &= "," & dr("tb2_J434507")
                    wB &= "," & dr("tb2_J464107")
                    wB &= "," & dr("tb2_J464507")
                    ' The twelve plain J4 values are followed by the six J5 values and then the
                    ' fifteen trailing 91 columns.
                    wB &= "," & dr("tb2_J4201")
                    wB &= "," & dr("tb2_J4205")
                    wB &= "," & dr("tb2_J4501")
                    wB &= "," & dr("tb2_J4505")
                    wB &= "," & dr("tb2_J4801")
                    wB &= "," & dr("tb2_J4805")
                    wB &= "," & dr("tb2_J4211")
                    wB &= "," & dr("tb2_J4215")
                    wB &= "," & dr("tb2_J4511")
                    wB &= "," & dr("tb2_J4515")
                    wB &= "," & dr("tb2_J4811")
                    wB &= "," & dr("tb2_J4815")
                    wB &= "," & dr("tb2_J5211")
                    wB &= "," & dr("tb2_J5215")
                    wB &= "," & dr("tb2_J5511")
                    wB &= "," & dr("tb2_J5515")
                    wB &= "," & dr("tb2_J5811")
                    wB &= "," & dr("tb2_J5815")
                    ' The trailing fifteen tb2 values are in the order J1 to J5 for each of 19, 49
                    ' and 79, the same order as in the select list and the header.
                    wB &= "," & dr("tb2_J1191")
                    wB &= "," & dr("tb2_J2191")
                    wB &= "," & dr("tb2_J3191")
                    wB &= "," & dr("tb2_J4191")
                    wB &= "," & dr("tb2_J5191")
                    wB &= "," & dr("tb2_J1491")
                    wB &= "," & dr("tb2_J2491")
                    wB &= "," & dr("tb2_J3491")
                    wB &= "," & dr("tb2_J4491")
                    wB &= "," & dr("tb2_J5491")
                    wB &= "," & dr("tb2_J1791")
                    wB &= "," & dr("tb2_J2791")
                    wB &= "," & dr("tb2_J3791")
                    wB &= "," & dr("tb2_J4791")
                    wB &= "," & dr("tb2_J5791")
                    ' The finished row passes through CNM_CUT before it is written. The header
                    ' line did not, so this only affects data lines.
                    SW.WriteLine(CNM_CUT(wB))
                    ' Counted only after the line has been written, so a row that throws while it
                    ' is being built is not included in CNT.
                    CNT = CNT + 1
                Loop
            End If
            ' Closing here flushes the whole file on the normal path, before the Finally block
            ' decides whether to keep it or delete it.
            SW.Close()
            ' Cleared right after the close so that the Finally block does not close the writer a
            ' second time.
            DirCreatedFlg = False

        Catch ex As Exception
            ' Rethrows with the method name in front of the message and keeps the original
            ' exception as the inner exception. This means the function never returns False.
            Throw New Exception("JY060112CV " & ex.Message, ex)
        Finally
            ' On the exception path the writer is still open, so it is closed here before the file
            ' is checked or deleted.
            If DirCreatedFlg = True Then SW.Close()
            ' A file with no data rows is removed, whether the query returned nothing or an
            ' exception came before the first row was written. If rows were written before a later
            ' exception, CNT is above 0, so the file is kept.
            If CNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT, a running counter kept outside this method's locals, collects the rows
                ' written across calls. It also grows on the exception path whenever some rows
                ' were already written.
                JISCNT = JISCNT + CNT
            End If
            ' The reader is disposed whether or not the loop finished, and it is skipped only when
            ' the query never returned one.
            If Not dr Is Nothing Then dr.Dispose()
        End Try

        ' Reached only when no exception was raised. This includes the case where there were no
        ' rows and the file was deleted, so True does not by itself mean that a file exists at
        ' pPATH.
        JY060112CV = True

    End Function

End Class
