' Builds fixed-layout output records of premium figures for one prefecture code over an inclusive
' range of NENDO values, one record for each matching DIV 1 row of JISY09F11. For each such row it
' runs a six-way self-join of the same table to fetch the DIV 2 to DIV 7 rows sharing its NENDO,
' TCD and HCD. It then reads J0151 from JISY09F12 for the same key and formats everything as text
' fields. The records go into the shared two-dimensional array JISYFDW, and OUTCNT holds the index
' of the last record written. Both are reset at the start of each call, so a caller reads them
' only after the function returns. Queries run through dbj.ExecuteSql2, and one field is looked up
' through Refer2.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 bound NENDO inclusively and are compared as quoted text. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is
    ''' matched against TCD. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is matched against HCD, or is left empty to take every
    ''' insurer of the prefecture. Option Strict Off is what lets the Object values from the readers
    ''' be compared with &gt;= 0, assigned to String and Date variables, and passed to Decimal.Parse
    ''' without explicit conversions. The result is True on every normal exit.
    ''' </summary>
    Function DJOY0801F01(
                       ByVal g開始年度 As String,
                       ByVal g終了年度 As String,
                       ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                       ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' RS1 streams the DIV 1 rows for the whole run and stays open while RS2 is reused for the
        ' two queries issued for each row. Both readers are released in the Finally block.
        Dim RS1 As OdbcDataReader = Nothing
        Dim RS2 As OdbcDataReader = Nothing
        ' MySQL1 holds the outer query only. MySQL2 is rebuilt from an empty string for each of
        ' the two follow-up queries inside the loop.
        Dim MySQL1 As String = "" '----- 2020/10/02 ここから-----
        Dim MySQL2 As String = "" '----- 2020/10/02 ここまで-----

        ' OUTCNT is the index of the last filled record, so -1 means there are none yet. Each DIV
        ' 1 row raises it by one before its fields are written. With no matching rows the caller
        ' sees -1 and one unused record column.
        OUTCNT = -1
        ' Records sit in the second dimension because ReDim Preserve can only grow the last
        ' dimension of an array. Field positions 0 to 200 are the first dimension. This fresh
        ' ReDim discards any records left from an earlier call.
        ReDim JISYFDW(200, 0)

        ' The outer query returns the DIV 1 figures directly. The tb1_* aliases are the names the
        ' loop uses to read them back from RS1.
        MySQL1 = "Select "
        MySQL1 = MySQL1 & " tb1.NENDO As tb1_NENDO"
        MySQL1 = MySQL1 & ", tb1.TCD As tb1_TCD"
        MySQL1 = MySQL1 & ", tb1.HCD As tb1_HCD"

        ' NENDO and TCD, and HCD further down, appear twice under the same alias from the same
        ' column. Reading either by name gives the same value.
        MySQL1 = MySQL1 & ", tb1.NENDO  As tb1_NENDO "
        MySQL1 = MySQL1 & ", tb1.TCD  As tb1_TCD "

        '当年度-保険料上段
        MySQL1 = MySQL1 & ", tb1.J0001 As tb1_J0001"            '医療給付費分(調定額)                    -> ZZZ,ZZZ,ZZZ,ZZZ
        MySQL1 = MySQL1 & ", tb1.J0011 As tb1_J0011"            '保険料(均等割額)（１人）              -> ZZZ,ZZZ,ZZZ,ZZZ
        MySQL1 = MySQL1 & ", tb1.J0012 As tb1_J0012"            '保険料(平等割額)（１世帯）            -> ZZZ,ZZZ,ZZZ,ZZZ
        MySQL1 = MySQL1 & ", tb1.J0013 As tb1_J0013"            '保険料(所得割額)                      -> ZZZ,ZZZ,ZZZ,ZZZ
        MySQL1 = MySQL1 & ", tb1.J0014 As tb1_J0014"            '後期高齢者支援金分（調定額）          -> ZZZ,ZZZ,ZZZ,ZZZ
        MySQL1 = MySQL1 & ", tb1.J0015 As tb1_J0015"            '保険料(均等割額)（１人）              -> ZZZ,ZZZ,ZZZ,ZZZ
        MySQL1 = MySQL1 & ", tb1.J0016 As tb1_J0016"            '保険料(平等割額)（１世帯）            -> ZZZ,ZZZ,ZZZ,ZZZ
        MySQL1 = MySQL1 & ", tb1.J0017 As tb1_J0017"            '保険料(所得割額)                      -> ZZZ,ZZZ,ZZZ,ZZZ
        MySQL1 = MySQL1 & ", tb1.J0018 As tb1_J0018"            '介護納付金分（調定額）                -> ZZZ,ZZZ,ZZZ,ZZZ
        MySQL1 = MySQL1 & ", tb1.J0019 As tb1_J0019"            '保険料(所得割額)                      -> ZZZ,ZZZ,ZZZ,ZZZ

        MySQL1 = MySQL1 & ", tb1.HCD  As tb1_HCD "
        ' Only the single table JISY09F11 is scanned here. The two master tables are reached
        ' through subqueries in the WHERE clause.
        MySQL1 = MySQL1 & " from JISY09F11 As tb1 "
        ' An empty insurer code takes every insurer of the prefecture. The Else branch differs
        ' only by the added HCD equality.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' NENDO must fall between the two bounds inclusive, with any quote doubled so it stays
            ' inside the literal. A non-numeric prefecture code becomes TCD=NULL, which no row
            ' satisfies, so the loop never runs. Only DIV 1 rows qualify. The pair must exist in
            ' 保険者マスタ and have J_FPD equal to 1 in 報告マスタ; a missing pair makes that subquery NULL,
            ' which excludes the row. HCD values 901 to 914 are excluded.
            MySQL1 = MySQL1 & " where " &
                              " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                              "  and  " &
                              " tb1.TCD=" & If(IsNumeric(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString(), "NULL") &
                              "  and  " &
                              " tb1.DIV=1" &
                              " and " &
                              "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE" &
                                  " HCD =  tb1.HCD" &
                              " and TCD=tb1.TCD) " &
                              " and " &
                              "  (select J_FPD from 報告マスタ where" &
                                  " TCD=tb1.TCD " &
                                  "  and " &
                                  "  HCD=tb1.HCD)=1 and " &
                                  " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                                   "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer code is spliced in unquoted just like the prefecture code. For example,
            ' "12" and "34" give "tb1.TCD=12 and tb1.HCD=34". A non-numeric insurer code becomes
            ' HCD=NULL and matches nothing.
            MySQL1 = MySQL1 & " where " &
                              " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                              "  and  " &
                              " tb1.TCD=" & If(IsNumeric(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString(), "NULL") & " " &
                              "  and  " &
                              " tb1.HCD=" & If(IsNumeric(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString(), "NULL") & " " &
                              "  and  " &
                              " tb1.DIV=1" &
                              " and " &
                              "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE" &
                                  " HCD =  tb1.HCD" &
                              " and TCD=tb1.TCD) " &
                              " and " &
                              "  (select J_FPD from 報告マスタ where" &
                                  " TCD=tb1.TCD " &
                                  "  and " &
                                  "  HCD=tb1.HCD)=1 and " &
                                  " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                                   "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result is preset to False and set to True only after the loop. Any error leaves
        ' through the Catch as a thrown exception, so a caller gets either True or an exception.
        DJOY0801F01 = False
        Try
            ' ExecuteSql2 hands back an open reader. When HasRows is false the loop is skipped,
            ' and the function still ends with True and OUTCNT at -1.
            RS1 = dbj.ExecuteSql2(MySQL1)
            If RS1.HasRows Then
                ' Every row read here produces exactly one record, since nothing in the body skips
                ' a row. After a normal run, OUTCNT + 1 equals the number of DIV 1 rows returned.
                Do Until RS1.Read = False
                    ' The Object from the reader is converted to Date implicitly. The date is then
                    ' written as yyyy/MM/dd text to key both follow-up queries to this row's year.
                    Dim wNENDO As Date = RS1.Item("tb1_NENDO")

                    '=================================
                    ' 集計データ(当年度-保険料)                                       
                    '=================================
                    MySQL2 = ""
                    ' Ten columns (J0001 and J0011 to J0019) are selected from each of six copies
                    ' t1 to t6. They are aliased tN_Jxxxx so each can be read into its fixed slot
                    ' below.
                    MySQL2 = MySQL2 & "SELECT"
                    MySQL2 = MySQL2 & " t1.J0001 As t1_J0001"
                    MySQL2 = MySQL2 & ",t1.J0011 As t1_J0011"
                    MySQL2 = MySQL2 & ",t1.J0012 As t1_J0012"
                    MySQL2 = MySQL2 & ",t1.J0013 As t1_J0013"
                    MySQL2 = MySQL2 & ",t1.J0014 As t1_J0014"
                    MySQL2 = MySQL2 & ",t1.J0015 As t1_J0015"
                    MySQL2 = MySQL2 & ",t1.J0016 As t1_J0016"
                    MySQL2 = MySQL2 & ",t1.J0017 As t1_J0017"
                    MySQL2 = MySQL2 & ",t1.J0018 As t1_J0018"
                    MySQL2 = MySQL2 & ",t1.J0019 As t1_J0019"

                    MySQL2 = MySQL2 & ",t2.J0001 As t2_J0001"
                    MySQL2 = MySQL2 & ",t2.J0011 As t2_J0011"
                    MySQL2 = MySQL2 & ",t2.J0012 As t2_J0012"
                    MySQL2 = MySQL2 & ",t2.J0013 As t2_J0013"
                    MySQL2 = MySQL2 & ",t2.J0014 As t2_J0014"
                    MySQL2 = MySQL2 & ",t2.J0015 As t2_J0015"
                    MySQL2 = MySQL2 & ",t2.J0016 As t2_J0016"
                    MySQL2 = MySQL2 & ",t2.J0017 As t2_J0017"
                    MySQL2 = MySQL2 & ",t2.J0018 As t2_J0018"
                    MySQL2 = MySQL2 & ",t2.J0019 As t2_J0019"

                    MySQL2 = MySQL2 & ",t3.J0001 As t3_J0001"
                    MySQL2 = MySQL2 & ",t3.J0011 As t3_J0011"
                    MySQL2 = MySQL2 & ",t3.J0012 As t3_J0012"
                    MySQL2 = MySQL2 & ",t3.J0013 As t3_J0013"
                    MySQL2 = MySQL2 & ",t3.J0014 As t3_J0014"
                    MySQL2 = MySQL2 & ",t3.J0015 As t3_J0015"
                    MySQL2 = MySQL2 & ",t3.J0016 As t3_J0016"
                    MySQL2 = MySQL2 & ",t3.J0017 As t3_J0017"
                    MySQL2 = MySQL2 & ",t3.J0018 As t3_J0018"
                    MySQL2 = MySQL2 & ",t3.J0019 As t3_J0019"

                    MySQL2 = MySQL2 & ",t4.J0001 As t4_J0001"
                    MySQL2 = MySQL2 & ",t4.J0011 As t4_J0011"
                    MySQL2 = MySQL2 & ",t4.J0012 As t4_J0012"
                    MySQL2 = MySQL2 & ",t4.J0013 As t4_J0013"
                    MySQL2 = MySQL2 & ",t4.J0014 As t4_J0014"
                    MySQL2 = MySQL2 & ",t4.J0015 As t4_J0015"
                    MySQL2 = MySQL2 & ",t4.J0016 As t4_J0016"
                    MySQL2 = MySQL2 & ",t4.J0017 As t4_J0017"
                    MySQL2 = MySQL2 & ",t4.J0018 As t4_J0018"
                    MySQL2 = MySQL2 & ",t4.J0019 As t4_J0019"

                    MySQL2 = MySQL2 & ",t5.J0001 As t5_J0001"
                    MySQL2 = MySQL2 & ",t5.J0011 As t5_J0011"
                    MySQL2 = MySQL2 & ",t5.J0012 As t5_J0012"
                    MySQL2 = MySQL2 & ",t5.J0013 As t5_J0013"
                    MySQL2 = MySQL2 & ",t5.J0014 As t5_J0014"
                    MySQL2 = MySQL2 & ",t5.J0015 As t5_J0015"
                    MySQL2 = MySQL2 & ",t5.J0016 As t5_J0016"
                    MySQL2 = MySQL2 & ",t5.J0017 As t5_J0017"
                    MySQL2 = MySQL2 & ",t5.J0018 As t5_J0018"
                    MySQL2 = MySQL2 & ",t5.J0019 As t5_J0019"

                    MySQL2 = MySQL2 & ",t6.J0001 As t6_J0001"
                    MySQL2 = MySQL2 & ",t6.J0011 As t6_J0011"
                    MySQL2 = MySQL2 & ",t6.J0012 As t6_J0012"
                    MySQL2 = MySQL2 & ",t6.J0013 As t6_J0013"
                    MySQL2 = MySQL2 & ",t6.J0014 As t6_J0014"
                    MySQL2 = MySQL2 & ",t6.J0015 As t6_J0015"
                    MySQL2 = MySQL2 & ",t6.J0016 As t6_J0016"
                    MySQL2 = MySQL2 & ",t6.J0017 As t6_J0017"
                    MySQL2 = MySQL2 & ",t6.J0018 As t6_J0018"
                    MySQL2 = MySQL2 & ",t6.J0019 As t6_J0019"

                    ' The six copies of JISY09F11 are listed comma-separated. Only the WHERE
                    ' conditions below link them to one another.
                    MySQL2 = MySQL2 & " FROM"
                    MySQL2 = MySQL2 & " JISY09F11 As t1,"
                    MySQL2 = MySQL2 & "JISY09F11 As t2,"
                    MySQL2 = MySQL2 & "JISY09F11 As t3,"
                    MySQL2 = MySQL2 & "JISY09F11 As t4,"
                    MySQL2 = MySQL2 & "JISY09F11 As t5,"
                    MySQL2 = MySQL2 & "JISY09F11 As t6"

                    ' All six aliases are tied to the same NENDO, TCD and HCD. This is an inner
                    ' join, so if any one of the DIV 2 to DIV 7 rows is absent for the key, no row
                    ' comes back and every slot of wValueoh keeps its start value.
                    MySQL2 = MySQL2 & " WHERE " &
                        "t1.NENDO = t2.NENDO AND " &
                        "t1.TCD   = t2.TCD AND " &
                        "t1.HCD   = t2.HCD AND " &
                        "t1.NENDO = t3.NENDO AND " &
                        "t1.TCD   = t3.TCD AND " &
                        "t1.HCD   = t3.HCD AND " &
                        "t1.NENDO = t4.NENDO AND " &
                        "t1.TCD   = t4.TCD AND " &
                        "t1.HCD   = t4.HCD AND " &
                        "t1.NENDO = t5.NENDO AND " &
                        "t1.TCD   = t5.TCD AND " &
                        "t1.HCD   = t5.HCD AND " &
                        "t1.NENDO = t6.NENDO AND " &
                        "t1.TCD   = t6.TCD AND " &
                        "t1.HCD   = t6.HCD AND " &
                        " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND " &
                        "t1.TCD=" & RS1.Item("tb1_TCD") & " AND " &
                        "t1.HCD=" & RS1.Item("tb1_HCD")

                    ' Each DIV test is concatenated into SQL such as "t1.DIV=01+1", which the
                    ' database evaluates as 2. The tests for t2 to t6 become 3 to 7 in the same
                    ' way, so t1 is the DIV 2 row and t6 the DIV 7 row.
                    MySQL2 = MySQL2 & " AND t1.DIV=01" & "+" &
                                      "1" + " AND " &
                                      "t2.DIV=02" & "+" &
                                      "1" + " AND " &
                                      "t3.DIV=03" & "+" &
                                      "1" + " AND " &
                                      "t4.DIV=04" & "+" &
                                      "1" + " AND " &
                                      "t5.DIV=05" & "+" &
                                      "1" + " AND " &
                                      "t6.DIV=06" & "+" &
                                      "1"

                    ' This releases the reader left from the previous row's last query before a
                    ' new one is assigned. RS1 stays open throughout.
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(MySQL2)

                    ' The sixty w variables are renamed copies of the wValueoh slots, and their
                    ' numbers step by 20 per set. Set s (0 for t1 up to 5 for t6) gets J0001+20s
                    ' for its J0001 column and J0011+20s to J0019+20s for the other nine. For
                    ' example, slot 23 (t3 J0013) becomes wJ0053.
                    Dim wJ0001 As String
                    Dim wJ0011 As String
                    Dim wJ0012 As String
                    Dim wJ0013 As String
                    Dim wJ0014 As String
                    Dim wJ0015 As String
                    Dim wJ0016 As String
                    Dim wJ0017 As String
                    Dim wJ0018 As String
                    Dim wJ0019 As String
                    Dim wJ0021 As String
                    Dim wJ0031 As String
                    Dim wJ0032 As String
                    Dim wJ0033 As String
                    Dim wJ0034 As String
                    Dim wJ0035 As String
                    Dim wJ0036 As String
                    Dim wJ0037 As String
                    Dim wJ0038 As String
                    Dim wJ0039 As String
                    Dim wJ0041 As String
                    Dim wJ0051 As String
                    Dim wJ0052 As String
                    Dim wJ0053 As String
                    Dim wJ0054 As String
                    Dim wJ0055 As String
                    Dim wJ0056 As String
                    Dim wJ0057 As String
                    Dim wJ0058 As String
                    Dim wJ0059 As String
                    Dim wJ0061 As String
                    Dim wJ0071 As String
                    Dim wJ0072 As String
                    Dim wJ0073 As String
                    Dim wJ0074 As String
                    Dim wJ0075 As String
                    Dim wJ0076 As String
                    Dim wJ0077 As String
                    Dim wJ0078 As String
                    Dim wJ0079 As String
                    Dim wJ0081 As String
                    Dim wJ0091 As String
                    Dim wJ0092 As String
                    Dim wJ0093 As String
                    Dim wJ0094 As String
                    Dim wJ0095 As String
                    Dim wJ0096 As String
                    Dim wJ0097 As String
                    Dim wJ0098 As String
                    Dim wJ0099 As String
                    Dim wJ0101 As String
                    Dim wJ0111 As String
                    Dim wJ0112 As String
                    Dim wJ0113 As String
                    Dim wJ0114 As String
                    Dim wJ0115 As String
                    Dim wJ0116 As String
                    Dim wJ0117 As String
                    Dim wJ0118 As String
                    Dim wJ0119 As String

                    ' wValueoh has 61 slots, 0 to 60, and slot 60 is never used. The loop puts "0"
                    ' in 48 slots so that the numeric fields have parsable text when no value
                    ' arrives. The listed indexes leave out each set's J0001 slot (0, 10, up to
                    ' 50) and J0017 slot (7, 17, up to 57), which start as Nothing.
                    Dim wValueoh(60) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        wValueoh(k) = "0"
                    Next
                    ' Only the first row is read; if a DIV holds more than one row for the key,
                    ' the join multiplies rows and the rest are ignored. The layout is set*10 +
                    ' column: slots 0-9 are t1, 10-19 t2, up to 50-59 for t6, each in the order
                    ' J0001, J0011 to J0019. A NULL column leaves its slot at its start value.
                    If RS2.HasRows AndAlso RS2.Read() Then

                        ' The Object from the reader is converted to String on assignment, so each
                        ' slot holds the column's value as text. That text is parsed again when
                        ' the fields are formatted.
                        If Not IsDBNull(RS2.Item("t1_J0001")) Then
                            wValueoh(0) = RS2.Item("t1_J0001")
                        End If
                        If Not IsDBNull(RS2.Item("t1_J0011")) Then
                            wValueoh(1) = RS2.Item("t1_J0011")
                        End If
                        If Not IsDBNull(RS2.Item("t1_J0012")) Then
                            wValueoh(2) = RS2.Item("t1_J0012")
                        End If
                        If Not IsDBNull(RS2.Item("t1_J0013")) Then
                            wValueoh(3) = RS2.Item("t1_J0013")
                        End If
                        If Not IsDBNull(RS2.Item("t1_J0014")) Then
                            wValueoh(4) = RS2.Item("t1_J0014")
                        End If
                        If Not IsDBNull(RS2.Item("t1_J0015")) Then
                            wValueoh(5) = RS2.Item("t1_J0015")
                        End If
                        If Not IsDBNull(RS2.Item("t1_J0016")) Then
                            wValueoh(6) = RS2.Item("t1_J0016")
                        End If
                        If Not IsDBNull(RS2.Item("t1_J0017")) Then
                            wValueoh(7) = RS2.Item("t1_J0017")
                        End If
                        If Not IsDBNull(RS2.Item("t1_J0018")) Then
                            wValueoh(8) = RS2.Item("t1_J0018")
                        End If
                        If Not IsDBNull(RS2.Item("t1_J0019")) Then
                            wValueoh(9) = RS2.Item("t1_J0019")
                        End If
                        If Not IsDBNull(RS2.Item("t2_J0001")) Then
                            wValueoh(10) = RS2.Item("t2_J0001")
                        End If
                        If Not IsDBNull(RS2.Item("t2_J0011")) Then
                            wValueoh(11) = RS2.Item("t2_J0011")
                        End If
                        If Not IsDBNull(RS2.Item("t2_J0012")) Then
                            wValueoh(12) = RS2.Item("t2_J0012")
                        End If
                        If Not IsDBNull(RS2.Item("t2_J0013")) Then
                            wValueoh(13) = RS2.Item("t2_J0013")
                        End If
                        If Not IsDBNull(RS2.Item("t2_J0014")) Then
                            wValueoh(14) = RS2.Item("t2_J0014")
                        End If
                        If Not IsDBNull(RS2.Item("t2_J0015")) Then
                            wValueoh(15) = RS2.Item("t2_J0015")
                        End If
                        If Not IsDBNull(RS2.Item("t2_J0016")) Then
                            wValueoh(16) = RS2.Item("t2_J0016")
                        End If
                        If Not IsDBNull(RS2.Item("t2_J0017")) Then
                            wValueoh(17) = RS2.Item("t2_J0017")
                        End If
                        If Not IsDBNull(RS2.Item("t2_J0018")) Then
                            wValueoh(18) = RS2.Item("t2_J0018")
                        End If
                        If Not IsDBNull(RS2.Item("t2_J0019")) Then
                            wValueoh(19) = RS2.Item("t2_J0019")
                        End If
                        If Not IsDBNull(RS2.Item("t3_J0001")) Then
                            wValueoh(20) = RS2.Item("t3_J0001")
                        End If
                        If Not IsDBNull(RS2.Item("t3_J0011")) Then
                            wValueoh(21) = RS2.Item("t3_J0011")
                        End If
                        If Not IsDBNull(RS2.Item("t3_J0012")) Then
                            wValueoh(22) = RS2.Item("t3_J0012")
                        End If
                        If Not IsDBNull(RS2.Item("t3_J0013")) Then
                            wValueoh(23) = RS2.Item("t3_J0013")
                        End If
                        If Not IsDBNull(RS2.Item("t3_J0014")) Then
                            wValueoh(24) = RS2.Item("t3_J0014")
                        End If
                        If Not IsDBNull(RS2.Item("t3_J0015")) Then
                            wValueoh(25) = RS2.Item("t3_J0015")
                        End If
                        If Not IsDBNull(RS2.Item("t3_J0016")) Then
                            wValueoh(26) = RS2.Item("t3_J0016")
                        End If
                        If Not IsDBNull(RS2.Item("t3_J0017")) Then
                            wValueoh(27) = RS2.Item("t3_J0017")
                        End If
                        If Not IsDBNull(RS2.Item("t3_J0018")) Then
                            wValueoh(28) = RS2.Item("t3_J0018")
                        End If
                        If Not IsDBNull(RS2.Item("t3_J0019")) Then
                            wValueoh(29) = RS2.Item("t3_J0019")
                        End If
                        If Not IsDBNull(RS2.Item("t4_J0001")) Then
                            wValueoh(30) = RS2.Item("t4_J0001")
                        End If
                        If Not IsDBNull(RS2.Item("t4_J0011")) Then
                            wValueoh(31) = RS2.Item("t4_J0011")
                        End If
                        If Not IsDBNull(RS2.Item("t4_J0012")) Then
                            wValueoh(32) = RS2.Item("t4_J0012")
                        End If
                        If Not IsDBNull(RS2.Item("t4_J0013")) Then
                            wValueoh(33) = RS2.Item("t4_J0013")
                        End If
                        If Not IsDBNull(RS2.Item("t4_J0014")) Then
                            wValueoh(34) = RS2.Item("t4_J0014")
                        End If
                        If Not IsDBNull(RS2.Item("t4_J0015")) Then
                            wValueoh(35) = RS2.Item("t4_J0015")
                        End If
                        If Not IsDBNull(RS2.Item("t4_J0016")) Then
                            wValueoh(36) = RS2.Item("t4_J0016")
                        End If
                        If Not IsDBNull(RS2.Item("t4_J0017")) Then
                            wValueoh(37) = RS2.Item("t4_J0017")
                        End If
                        If Not IsDBNull(RS2.Item("t4_J0018")) Then
                            wValueoh(38) = RS2.Item("t4_J0018")
                        End If
                        If Not IsDBNull(RS2.Item("t4_J0019")) Then
                            wValueoh(39) = RS2.Item("t4_J0019")
                        End If
                        If Not IsDBNull(RS2.Item("t5_J0001")) Then
                            wValueoh(40) = RS2.Item("t5_J0001")
                        End If
                        If Not IsDBNull(RS2.Item("t5_J0011")) Then
                            wValueoh(41) = RS2.Item("t5_J0011")
                        End If
                        If Not IsDBNull(RS2.Item("t5_J0012")) Then
                            wValueoh(42) = RS2.Item("t5_J0012")
                        End If
                        If Not IsDBNull(RS2.Item("t5_J0013")) Then
                            wValueoh(43) = RS2.Item("t5_J0013")
                        End If
                        If Not IsDBNull(RS2.Item("t5_J0014")) Then
                            wValueoh(44) = RS2.Item("t5_J0014")
                        End If
                        If Not IsDBNull(RS2.Item("t5_J0015")) Then
                            wValueoh(45) = RS2.Item("t5_J0015")
                        End If
                        If Not IsDBNull(RS2.Item("t5_J0016")) Then
                            wValueoh(46) = RS2.Item("t5_J0016")
                        End If
                        If Not IsDBNull(RS2.Item("t5_J0017")) Then
                            wValueoh(47) = RS2.Item("t5_J0017")
                        End If
                        If Not IsDBNull(RS2.Item("t5_J0018")) Then
                            wValueoh(48) = RS2.Item("t5_J0018")
                        End If
                        If Not IsDBNull(RS2.Item("t5_J0019")) Then
                            wValueoh(49) = RS2.Item("t5_J0019")
                        End If
                        ' As a traced example, t6_J0017 lands in slot 57, which becomes wJ0117 and
                        ' is written to field 137 after scaling by 100000.
                        If Not IsDBNull(RS2.Item("t6_J0001")) Then
                            wValueoh(50) = RS2.Item("t6_J0001")
                        End If
                        If Not IsDBNull(RS2.Item("t6_J0011")) Then
                            wValueoh(51) = RS2.Item("t6_J0011")
                        End If
                        If Not IsDBNull(RS2.Item("t6_J0012")) Then
                            wValueoh(52) = RS2.Item("t6_J0012")
                        End If
                        If Not IsDBNull(RS2.Item("t6_J0013")) Then
                            wValueoh(53) = RS2.Item("t6_J0013")
                        End If
                        If Not IsDBNull(RS2.Item("t6_J0014")) Then
                            wValueoh(54) = RS2.Item("t6_J0014")
                        End If
                        If Not IsDBNull(RS2.Item("t6_J0015")) Then
                            wValueoh(55) = RS2.Item("t6_J0015")
                        End If
                        If Not IsDBNull(RS2.Item("t6_J0016")) Then
                            wValueoh(56) = RS2.Item("t6_J0016")
                        End If
                        If Not IsDBNull(RS2.Item("t6_J0017")) Then
                            wValueoh(57) = RS2.Item("t6_J0017")
                        End If
                        If Not IsDBNull(RS2.Item("t6_J0018")) Then
                            wValueoh(58) = RS2.Item("t6_J0018")
                        End If
                        If Not IsDBNull(RS2.Item("t6_J0019")) Then
                            wValueoh(59) = RS2.Item("t6_J0019")
                        End If

                    End If

                    '=================================
                    ' 集計データ(左寄せの要素)                                       
                    '=================================
                    MySQL2 = ""
                    ' J0151 comes from a second table for the same year, prefecture and insurer
                    ' key. This query runs whether or not the join above found a row.
                    MySQL2 = MySQL2 & "SELECT"
                    MySQL2 = MySQL2 & " t1.J0151 As t1_J0151"

                    MySQL2 = MySQL2 & " FROM"
                    MySQL2 = MySQL2 & " JISY09F12 As t1"

                    MySQL2 = MySQL2 & " WHERE " &
                        " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND " &
                        "t1.TCD=" & RS1.Item("tb1_TCD") & " AND " &
                        "t1.HCD=" & RS1.Item("tb1_HCD")

                    ' The join's reader is released before this query replaces it. The reader from
                    ' this query stays open until the next row or the Finally block.
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(MySQL2)

                    Dim wJ0151 As String

                    ' Only slot 0 is used. It stays Nothing when the table has no row for the key
                    ' or the column is NULL.
                    Dim wValue(1) As String
                    ' Only the first row is read, so extra rows for the same key are ignored.
                    If RS2.HasRows AndAlso RS2.Read() Then
                        If Not IsDBNull(RS2.Item("t1_J0151")) Then
                            wValue(0) = RS2.Item("t1_J0151")
                        End If
                    End If

                    '----------------------
                    ' (当年度)
                    '----------------------
                    wJ0151 = wValue(0)
                    ' The first group collects each set's J0001 column. These six values become
                    ' the padded text fields 48 to 53, not the signed numbers.
                    wJ0001 = wValueoh(0)
                    wJ0021 = wValueoh(10)
                    wJ0041 = wValueoh(20)
                    wJ0061 = wValueoh(30)
                    wJ0081 = wValueoh(40)
                    wJ0101 = wValueoh(50)

                    ' The remaining groups follow the same pattern for columns J0011 to J0019.
                    ' Each group copies one column across the six sets in order t1 to t6.
                    wJ0011 = wValueoh(1)
                    wJ0031 = wValueoh(11)
                    wJ0051 = wValueoh(21)
                    wJ0071 = wValueoh(31)
                    wJ0091 = wValueoh(41)
                    wJ0111 = wValueoh(51)

                    wJ0012 = wValueoh(2)
                    wJ0032 = wValueoh(12)
                    wJ0052 = wValueoh(22)
                    wJ0072 = wValueoh(32)
                    wJ0092 = wValueoh(42)
                    wJ0112 = wValueoh(52)

                    wJ0013 = wValueoh(3)
                    wJ0033 = wValueoh(13)
                    wJ0053 = wValueoh(23)
                    wJ0073 = wValueoh(33)
                    wJ0093 = wValueoh(43)
                    wJ0113 = wValueoh(53)

                    wJ0014 = wValueoh(4)
                    wJ0034 = wValueoh(14)
                    wJ0054 = wValueoh(24)
                    wJ0074 = wValueoh(34)
                    wJ0094 = wValueoh(44)
                    wJ0114 = wValueoh(54)

                    wJ0015 = wValueoh(5)
                    wJ0035 = wValueoh(15)
                    wJ0055 = wValueoh(25)
                    wJ0075 = wValueoh(35)
                    wJ0095 = wValueoh(45)
                    wJ0115 = wValueoh(55)

                    wJ0016 = wValueoh(6)
                    wJ0036 = wValueoh(16)
                    wJ0056 = wValueoh(26)
                    wJ0076 = wValueoh(36)
                    wJ0096 = wValueoh(46)
                    wJ0116 = wValueoh(56)

                    wJ0017 = wValueoh(7)
                    wJ0037 = wValueoh(17)
                    wJ0057 = wValueoh(27)
                    wJ0077 = wValueoh(37)
                    wJ0097 = wValueoh(47)
                    wJ0117 = wValueoh(57)

                    wJ0018 = wValueoh(8)
                    wJ0038 = wValueoh(18)
                    wJ0058 = wValueoh(28)
                    wJ0078 = wValueoh(38)
                    wJ0098 = wValueoh(48)
                    wJ0118 = wValueoh(58)

                    wJ0019 = wValueoh(9)
                    wJ0039 = wValueoh(19)
                    wJ0059 = wValueoh(29)
                    wJ0079 = wValueoh(39)
                    wJ0099 = wValueoh(49)
                    wJ0119 = wValueoh(59)

                    ' ReDim Preserve keeps records 0 to OUTCNT-1 and adds one empty column. All
                    ' fields of the new record start as Nothing until they are assigned below.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The NENDO value is turned into text and parsed back to a Date. Only the last
                    ' two digits of its year are kept.
                    JISYFDW(0, OUTCNT) = Date.Parse(RS1.Item("tb1_NENDO")).ToString("yy")
                    ' Val turns the code into a number, giving 0 for non-numeric text, and the
                    ' format pads it with zeros. TCD 1 gives "01" and TCD 13 gives "13". In the
                    ' next line, HCD 7 gives "007".
                    JISYFDW(1, OUTCNT) = Val(RS1.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(RS1.Item("tb1_HCD")).ToString("000")
                    ' Field 3 is always "01". Field 4 is the date of the run, written as six
                    ' digits: two each for year, month and day.
                    JISYFDW(3, OUTCNT) = "01"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val turns the looked-up DIV into a number, giving 0 for non-numeric text,
                    ' and "0" writes at least one digit. The lookup is keyed by HCD and TCD, like
                    ' the EXISTS check, which also matches TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS1.Item("tb1_HCD") & " and TCD=" & RS1.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is a blank filler of 84 spaces. Fields 7 to 46 are never assigned in
                    ' this function and stay Nothing.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' J0151 is scaled by 100000000 before formatting. For example, 0.1234 becomes
                    ' 12340000 and is written as "0000012340000". The format has no decimal
                    ' places, so any fraction left after scaling does not appear as digits.
                    JISYFDW(140, OUTCNT) = If(CDbl(wJ0151) >= 0, "0" + Math.Abs(Decimal.Parse(CDbl(wJ0151) * 100000000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CDbl(wJ0151) * 100000000)).ToString("000000000000"))

                    ' The DIV 1 row's J0001 value is kept as text. It is padded on the right with
                    ' spaces up to 10 when the count from LenB is below 10, and a longer value is
                    ' written unchanged, not cut. Fields 54 to 76 are never assigned here.
                    JISYFDW(47, OUTCNT) = If(LenB(RS1.Item("tb1_J0001")) < 10, RS1.Item("tb1_J0001") & New String(" ", 10 - LenB(RS1.Item("tb1_J0001"))), RS1.Item("tb1_J0001")) 'J0001
                    ' Every numeric field from here to 139 has the same shape. It starts with "0"
                    ' for zero or positive and "-" for negative, followed by the absolute value
                    ' padded to 12 digits. For example, -1234 gives "-000000001234" and 56789
                    ' gives "0000000056789". A magnitude of 10^12 or more makes the field longer
                    ' than 13 characters.
                    JISYFDW(77, OUTCNT) = If(RS1.Item("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0011"))).ToString("000000000000")) 'J0011
                    JISYFDW(78, OUTCNT) = If(RS1.Item("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0012"))).ToString("000000000000")) 'J0012
                    JISYFDW(79, OUTCNT) = If(RS1.Item("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0013"))).ToString("000000000000")) 'J0013
                    JISYFDW(80, OUTCNT) = If(RS1.Item("tb1_J0014") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0014"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0014"))).ToString("000000000000")) 'J0014
                    JISYFDW(81, OUTCNT) = If(RS1.Item("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0015"))).ToString("000000000000")) 'J0015
                    JISYFDW(82, OUTCNT) = If(RS1.Item("tb1_J0016") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0016"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0016"))).ToString("000000000000")) 'J0016
                    ' In each block, only the J0017 column is multiplied by 100000 before
                    ' formatting. For example, 0.0735 becomes 7350 and is written as
                    ' "0000000007350". The sign test uses the unscaled value, which has the same
                    ' sign.
                    JISYFDW(83, OUTCNT) = If(RS1.Item("tb1_J0017") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0017") * 100000)).ToString("000000000000")) 'J0017
                    JISYFDW(84, OUTCNT) = If(RS1.Item("tb1_J0018") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0018"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0018"))).ToString("000000000000")) 'J0018
                    JISYFDW(85, OUTCNT) = If(RS1.Item("tb1_J0019") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0019"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J0019"))).ToString("000000000000")) 'J0019

                    ' The DIV 2 to DIV 7 blocks have the same shape as DIV 1. Block d has its text
                    ' field at 46+d and nine numeric fields from 77+9(d-1) to 85+9(d-1). For d=2
                    ' that is field 48 and fields 86 to 94, filled from t1. The trailing labels
                    ' give the output name, which is 20 higher than the w variable feeding it;
                    ' wJ0001, for example, feeds the 'J0021 field.
                    JISYFDW(48, OUTCNT) = If(LenB(wJ0001) < 10, wJ0001 + New String(" ", 10 - LenB(wJ0001)), wJ0001) 'J0021
                    ' A NULL column or a missing DIV 2-7 row leaves an unscaled field at "0",
                    ' written as zero.
                    JISYFDW(86, OUTCNT) = If(CDbl(wJ0011) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000")) 'J0031
                    JISYFDW(87, OUTCNT) = If(CDbl(wJ0012) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000")) 'J0032
                    JISYFDW(88, OUTCNT) = If(CDbl(wJ0013) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000")) 'J0033
                    JISYFDW(89, OUTCNT) = If(CDbl(wJ0014) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000")) 'J0034
                    JISYFDW(90, OUTCNT) = If(CDbl(wJ0015) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000")) 'J0035
                    JISYFDW(91, OUTCNT) = If(CDbl(wJ0016) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0016)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0016)).ToString("000000000000")) 'J0036
                    ' The slot text is converted with CDbl, scaled by 100000 and then formatted.
                    ' It follows the same rule as field 83 for DIV 1.
                    JISYFDW(92, OUTCNT) = If(CDbl(wJ0017) >= 0, "0" + Math.Abs(Decimal.Parse(CDbl(wJ0017) * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CDbl(wJ0017) * 100000)).ToString("000000000000")) 'J0037
                    JISYFDW(93, OUTCNT) = If(CDbl(wJ0018) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000")) 'J0038
                    JISYFDW(94, OUTCNT) = If(CDbl(wJ0019) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000")) 'J0039

                    ' DIV 3 block, filled from t2: text field 49 and numeric fields 95 to 103,
                    ' with field 101 scaled by 100000.
                    JISYFDW(49, OUTCNT) = If(LenB(wJ0021) < 10, wJ0021 + New String(" ", 10 - LenB(wJ0021)), wJ0021) 'J0041
                    JISYFDW(95, OUTCNT) = If(CDbl(wJ0031) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0031)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0031)).ToString("000000000000")) 'J0051
                    JISYFDW(96, OUTCNT) = If(CDbl(wJ0032) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0032)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0032)).ToString("000000000000")) 'J0052
                    JISYFDW(97, OUTCNT) = If(CDbl(wJ0033) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0033)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0033)).ToString("000000000000")) 'J0053
                    JISYFDW(98, OUTCNT) = If(CDbl(wJ0034) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0034)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0034)).ToString("000000000000")) 'J0054
                    JISYFDW(99, OUTCNT) = If(CDbl(wJ0035) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0035)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0035)).ToString("000000000000")) 'J0055
                    JISYFDW(100, OUTCNT) = If(CDbl(wJ0036) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0036)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0036)).ToString("000000000000")) 'J0056
                    JISYFDW(101, OUTCNT) = If(CDbl(wJ0037) >= 0, "0" + Math.Abs(Decimal.Parse(CDbl(wJ0037) * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CDbl(wJ0037) * 100000)).ToString("000000000000")) 'J0057
                    JISYFDW(102, OUTCNT) = If(CDbl(wJ0038) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0038)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0038)).ToString("000000000000")) 'J0058
                    JISYFDW(103, OUTCNT) = If(CDbl(wJ0039) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0039)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0039)).ToString("000000000000")) 'J0059

                    ' DIV 4 block, filled from t3: text field 50 and numeric fields 104 to 112,
                    ' with field 110 scaled by 100000.
                    JISYFDW(50, OUTCNT) = If(LenB(wJ0041) < 10, wJ0041 + New String(" ", 10 - LenB(wJ0041)), wJ0041) 'J0061
                    JISYFDW(104, OUTCNT) = If(CDbl(wJ0051) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0051)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0051)).ToString("000000000000")) 'J0071
                    JISYFDW(105, OUTCNT) = If(CDbl(wJ0052) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0052)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0052)).ToString("000000000000")) 'J0072
                    JISYFDW(106, OUTCNT) = If(CDbl(wJ0053) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0053)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0053)).ToString("000000000000")) 'J0073
                    JISYFDW(107, OUTCNT) = If(CDbl(wJ0054) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0054)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0054)).ToString("000000000000")) 'J0074
                    JISYFDW(108, OUTCNT) = If(CDbl(wJ0055) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0055)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0055)).ToString("000000000000")) 'J0075
                    JISYFDW(109, OUTCNT) = If(CDbl(wJ0056) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0056)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0056)).ToString("000000000000")) 'J0076
                    JISYFDW(110, OUTCNT) = If(CDbl(wJ0057) >= 0, "0" + Math.Abs(Decimal.Parse(CDbl(wJ0057) * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CDbl(wJ0057) * 100000)).ToString("000000000000")) 'J0077
                    JISYFDW(111, OUTCNT) = If(CDbl(wJ0058) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0058)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0058)).ToString("000000000000")) 'J0078
                    JISYFDW(112, OUTCNT) = If(CDbl(wJ0059) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0059)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0059)).ToString("000000000000")) 'J0079

                    ' DIV 5 block, filled from t4: text field 51 and numeric fields 113 to 121,
                    ' with field 119 scaled by 100000.
                    JISYFDW(51, OUTCNT) = If(LenB(wJ0061) < 10, wJ0061 + New String(" ", 10 - LenB(wJ0061)), wJ0061) 'J0081
                    JISYFDW(113, OUTCNT) = If(CDbl(wJ0071) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0071)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0071)).ToString("000000000000")) 'J0091
                    JISYFDW(114, OUTCNT) = If(CDbl(wJ0072) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0072)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0072)).ToString("000000000000")) 'J0092
                    JISYFDW(115, OUTCNT) = If(CDbl(wJ0073) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0073)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0073)).ToString("000000000000")) 'J0093
                    JISYFDW(116, OUTCNT) = If(CDbl(wJ0074) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0074)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0074)).ToString("000000000000")) 'J0094
                    JISYFDW(117, OUTCNT) = If(CDbl(wJ0075) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0075)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0075)).ToString("000000000000")) 'J0095
                    JISYFDW(118, OUTCNT) = If(CDbl(wJ0076) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0076)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0076)).ToString("000000000000")) 'J0096
                    JISYFDW(119, OUTCNT) = If(CDbl(wJ0077) >= 0, "0" + Math.Abs(Decimal.Parse(CDbl(wJ0077) * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CDbl(wJ0077) * 100000)).ToString("000000000000")) 'J0097
                    JISYFDW(120, OUTCNT) = If(CDbl(wJ0078) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0078)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0078)).ToString("000000000000")) 'J0098
                    JISYFDW(121, OUTCNT) = If(CDbl(wJ0079) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0079)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0079)).ToString("000000000000")) 'J0099

                    ' DIV 6 block, filled from t5: text field 52 and numeric fields 122 to 130,
                    ' with field 128 scaled by 100000.
                    JISYFDW(52, OUTCNT) = If(LenB(wJ0081) < 10, wJ0081 + New String(" ", 10 - LenB(wJ0081)), wJ0081) 'J0101
                    JISYFDW(122, OUTCNT) = If(CDbl(wJ0091) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0091)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0091)).ToString("000000000000")) 'J0111
                    JISYFDW(123, OUTCNT) = If(CDbl(wJ0092) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0092)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0092)).ToString("000000000000")) 'J0112
                    JISYFDW(124, OUTCNT) = If(CDbl(wJ0093) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0093)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0093)).ToString("000000000000")) 'J0113
                    JISYFDW(125, OUTCNT) = If(CDbl(wJ0094) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0094)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0094)).ToString("000000000000")) 'J0114
                    JISYFDW(126, OUTCNT) = If(CDbl(wJ0095) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0095)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0095)).ToString("000000000000")) 'J0115
                    JISYFDW(127, OUTCNT) = If(CDbl(wJ0096) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0096)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0096)).ToString("000000000000")) 'J0116
                    JISYFDW(128, OUTCNT) = If(CDbl(wJ0097) >= 0, "0" + Math.Abs(Decimal.Parse(CDbl(wJ0097) * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CDbl(wJ0097) * 100000)).ToString("000000000000")) 'J0117
                    JISYFDW(129, OUTCNT) = If(CDbl(wJ0098) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0098)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0098)).ToString("000000000000")) 'J0118
                    JISYFDW(130, OUTCNT) = If(CDbl(wJ0099) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0099)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0099)).ToString("000000000000")) 'J0119

                    ' DIV 7 block, filled from t6: text field 53 and numeric fields 131 to 139,
                    ' with field 137 scaled by 100000. Fields 141 to 200 are never assigned here.
                    JISYFDW(53, OUTCNT) = If(LenB(wJ0101) < 10, wJ0101 + New String(" ", 10 - LenB(wJ0101)), wJ0101) 'J0121
                    JISYFDW(131, OUTCNT) = If(CDbl(wJ0111) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0111)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0111)).ToString("000000000000")) 'J0131
                    JISYFDW(132, OUTCNT) = If(CDbl(wJ0112) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0112)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0112)).ToString("000000000000")) 'J0132
                    JISYFDW(133, OUTCNT) = If(CDbl(wJ0113) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0113)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0113)).ToString("000000000000")) 'J0133
                    JISYFDW(134, OUTCNT) = If(CDbl(wJ0114) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0114)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0114)).ToString("000000000000")) 'J0134
                    JISYFDW(135, OUTCNT) = If(CDbl(wJ0115) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0115)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0115)).ToString("000000000000")) 'J0135
                    JISYFDW(136, OUTCNT) = If(CDbl(wJ0116) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0116)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0116)).ToString("000000000000")) 'J0136
                    JISYFDW(137, OUTCNT) = If(CDbl(wJ0117) >= 0, "0" + Math.Abs(Decimal.Parse(CDbl(wJ0117) * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(CDbl(wJ0117) * 100000)).ToString("000000000000")) 'J0137
                    JISYFDW(138, OUTCNT) = If(CDbl(wJ0118) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0118)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0118)).ToString("000000000000")) 'J0138
                    JISYFDW(139, OUTCNT) = If(CDbl(wJ0119) >= 0, "0" + Math.Abs(Decimal.Parse(wJ0119)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(wJ0119)).ToString("000000000000")) 'J0139

                Loop
            End If
        Catch ex As Exception
            ' The message gains the method name as a prefix, and the original exception is kept as
            ' the inner exception. Records written before the failure remain in JISYFDW, and
            ' OUTCNT counts them.
            Throw New Exception("DJOY0801F01 " & ex.Message, ex)
        Finally
            ' The reader from the last follow-up query is released only here, and RS1 after it.
            ' Either may still be Nothing if the failure came before it was assigned.
            If RS2 IsNot Nothing Then RS2.Dispose()
            If RS1 IsNot Nothing Then RS1.Dispose()
        End Try

        ' This is reached only when the outer query and every row's follow-up queries and
        ' formatting completed without an exception.
        DJOY0801F01 = True

    End Function

End Class
