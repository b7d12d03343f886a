' Turns rows of the JISY08F11A table into formatted output fields held in the class-level JISYFDW
' array. The first query picks the DIV 16 rows for a NENDO range and one TCD, optionally narrowed
' to one HCD and filtered through 保険者マスタ and 報告マスタ. For each such row, a second query reads the
' six rows with the same NENDO, TCD and HCD and DIV 17 to 22. The values of those seven rows are
' formatted into one new JISYFDW column, and OUTCNT rises by one per DIV 16 row, so repeated calls
' append after the columns already present.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.HttpContext
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports TALBETRA.modJUtl
Imports TALBETRA.modJUtl2

Imports TALBETRA.clsYYMM
Imports TALBETRA.clsCTL
Imports TALBETRA.modReport
Imports TALBETRA.modCSVOUT

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every selected row has been written, and also returns True when no row
    ''' matches, in which case nothing is appended. Any failure in the queries or the formatting
    ''' leaves as an exception, so a caller sees True or an exception, never False. Columns appended
    ''' before a failure stay in JISYFDW.
    ''' </summary>
    Public Function DJOY07015F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the DIV 16 rows. It stays open while the per-row queries run and is closed
        ' only in the Finally block.
        Dim myReader As Odbc.OdbcDataReader = Nothing
        ' Reader for the six-way join. It is reused for every outer row, disposed before each new
        ' query, and disposed once more in Finally.
        Dim myReader1 As Odbc.OdbcDataReader = Nothing
        Dim SQLStr As String = ""
        Dim SSQLStr As String = ""
        ' Holds the joined values of one outer row as strings. It is sized anew for each row, so
        ' no value from the previous row survives.
        Dim list() As String

        ' The tb1_ aliases are the names the loop reads back, so renaming one here means renaming
        ' every matching myReader lookup below.
        SQLStr = "Select "
        SQLStr += " tb1.NENDO As tb1_NENDO"
        SQLStr += ", tb1.TCD As tb1_TCD"
        SQLStr += ", tb1.HCD As tb1_HCD"
        SQLStr += ", tb1.J0001 As tb1_J0001"
        SQLStr += ", tb1.J0011 As tb1_J0011"
        SQLStr += ", tb1.J0012 As tb1_J0012"
        SQLStr += ", tb1.J0013 As tb1_J0013"
        SQLStr += ", tb1.J0014 As tb1_J0014"
        SQLStr += ", tb1.J0015 As tb1_J0015"
        SQLStr += ", tb1.J0016 As tb1_J0016"
        SQLStr += ", tb1.J0017 As tb1_J0017"
        SQLStr += ", tb1.J0018 As tb1_J0018"
        SQLStr += ", tb1.J0019 As tb1_J0019"
        SQLStr += ", tb1.NENDO  As tb1_NENDO "
        SQLStr += ", tb1.TCD  As tb1_TCD "
        SQLStr += ", tb1.HCD  As tb1_HCD "

        ' Only the DIV 16 rows are fetched here. The rows with the other DIV values for the same
        ' key are fetched one outer row at a time inside the loop.
        SQLStr += " from JISY08F11A As tb1 "     '--jisy08f1     ---計算データファイル     

        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD under the TCD that passes the master checks. Any
        ' other value limits the result to that one HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' Single quotes in the NENDO bounds are doubled so they stay inside the SQL literals.
            ' The TCD goes through Val, which keeps only the leading number: "13" and "13abc" both
            ' give 13, and an empty string gives 0. A row passes only if its HCD/TCD pair exists
            ' in 保険者マスタ, J_FPD for that pair in 報告マスタ equals 1, and HCD is none of 901 to 914. A
            ' pair with no 報告マスタ row makes the subquery NULL, so that row is left out.
            SQLStr += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "  and   tb1.DIV=16" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else

            ' Same filter as the other branch, plus HCD equal to Val of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so "005" and
            ' "5" both select HCD 5.
            SQLStr += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " _
                & "  and   tb1.DIV=16" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result starts False and is switched only at the end. An exception in between leaves
        ' the function without returning, so callers never receive this False.
        DJOY07015F04 = False

        Try
            ' The result of dbj.ExecuteSql2 is cast to OdbcDataReader. Any other type makes the
            ' cast throw, and the Catch below wraps that exception.
            myReader = CType(dbj.ExecuteSql2(SQLStr), OdbcDataReader)

            ' With no matching rows the loop is skipped, nothing is appended and the function
            ' still returns True.
            If myReader.HasRows Then

                ' Each outer row yields exactly one new JISYFDW column, whether or not the per-row
                ' join finds anything.
                While myReader.Read

                    ' The per-row query is rebuilt from an empty string on each pass. Without the
                    ' reset, the previous row's SELECT and key conditions would be appended to
                    ' again.
                    SSQLStr = ""
                    SSQLStr += "SELECT "
                    ' Sixty columns are read: J0001 and J0011 to J0019 from each of t1 to t6. Each
                    ' is aliased with its table prefix so the copies below can tell them apart.
                    SSQLStr += "t1.J0001 As t1_J0001"
                    SSQLStr += ",t1.J0011 As t1_J0011"
                    SSQLStr += ",t1.J0012 As t1_J0012"
                    SSQLStr += ",t1.J0013 As t1_J0013"
                    SSQLStr += ",t1.J0014 As t1_J0014"
                    SSQLStr += ",t1.J0015 As t1_J0015"
                    SSQLStr += ",t1.J0016 As t1_J0016"
                    SSQLStr += ",t1.J0017 As t1_J0017"
                    SSQLStr += ",t1.J0018 As t1_J0018"
                    SSQLStr += ",t1.J0019 As t1_J0019"
                    SSQLStr += ",t2.J0001 As t2_J0001"
                    SSQLStr += ",t2.J0011 As t2_J0011"
                    SSQLStr += ",t2.J0012 As t2_J0012"
                    SSQLStr += ",t2.J0013 As t2_J0013"
                    SSQLStr += ",t2.J0014 As t2_J0014"
                    SSQLStr += ",t2.J0015 As t2_J0015"
                    SSQLStr += ",t2.J0016 As t2_J0016"
                    SSQLStr += ",t2.J0017 As t2_J0017"
                    SSQLStr += ",t2.J0018 As t2_J0018"
                    SSQLStr += ",t2.J0019 As t2_J0019"
                    SSQLStr += ",t3.J0001 As t3_J0001"
                    SSQLStr += ",t3.J0011 As t3_J0011"
                    SSQLStr += ",t3.J0012 As t3_J0012"
                    SSQLStr += ",t3.J0013 As t3_J0013"
                    SSQLStr += ",t3.J0014 As t3_J0014"
                    SSQLStr += ",t3.J0015 As t3_J0015"
                    SSQLStr += ",t3.J0016 As t3_J0016"
                    SSQLStr += ",t3.J0017 As t3_J0017"
                    SSQLStr += ",t3.J0018 As t3_J0018"
                    SSQLStr += ",t3.J0019 As t3_J0019"
                    SSQLStr += ",t4.J0001 As t4_J0001"
                    SSQLStr += ",t4.J0011 As t4_J0011"
                    SSQLStr += ",t4.J0012 As t4_J0012"
                    SSQLStr += ",t4.J0013 As t4_J0013"
                    SSQLStr += ",t4.J0014 As t4_J0014"
                    SSQLStr += ",t4.J0015 As t4_J0015"
                    SSQLStr += ",t4.J0016 As t4_J0016"
                    SSQLStr += ",t4.J0017 As t4_J0017"
                    SSQLStr += ",t4.J0018 As t4_J0018"
                    SSQLStr += ",t4.J0019 As t4_J0019"
                    SSQLStr += ",t5.J0001 As t5_J0001"
                    SSQLStr += ",t5.J0011 As t5_J0011"
                    SSQLStr += ",t5.J0012 As t5_J0012"
                    SSQLStr += ",t5.J0013 As t5_J0013"
                    SSQLStr += ",t5.J0014 As t5_J0014"
                    SSQLStr += ",t5.J0015 As t5_J0015"
                    SSQLStr += ",t5.J0016 As t5_J0016"
                    SSQLStr += ",t5.J0017 As t5_J0017"
                    SSQLStr += ",t5.J0018 As t5_J0018"
                    SSQLStr += ",t5.J0019 As t5_J0019"
                    SSQLStr += ",t6.J0001 As t6_J0001"
                    SSQLStr += ",t6.J0011 As t6_J0011"
                    SSQLStr += ",t6.J0012 As t6_J0012"
                    SSQLStr += ",t6.J0013 As t6_J0013"
                    SSQLStr += ",t6.J0014 As t6_J0014"
                    SSQLStr += ",t6.J0015 As t6_J0015"
                    SSQLStr += ",t6.J0016 As t6_J0016"
                    SSQLStr += ",t6.J0017 As t6_J0017"
                    SSQLStr += ",t6.J0018 As t6_J0018"
                    SSQLStr += ",t6.J0019 As t6_J0019"

                    ' Six aliases of the same table. The WHERE that follows ties t2 to t6 to t1 on
                    ' NENDO, TCD and HCD, and pins t1 to the current outer row's key. NENDO is
                    ' rewritten through CDate as yyyy/MM/dd, where the / becomes the current
                    ' culture's date separator.
                    SSQLStr += " FROM JISY08F11A As t1,JISY08F11A As t2,JISY08F11A As t3,JISY08F11A As t4,JISY08F11A As t5,JISY08F11A As t6"     '--jisy08f1     ---計算データファイル     
                    '主キー設定

                    SSQLStr = SSQLStr & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                            & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                            & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                            & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                            & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                            & " AND  t1.NENDO='" & CDate(myReader("tb1_NENDO")).ToString("yyyy/MM/dd") _
                            & "' AND t1.TCD=" & myReader("tb1_TCD") _
                            & " AND t1.HCD=" & myReader("tb1_HCD")
                    ' The database evaluates 01+16 as 17, so t1 to t6 must be the rows with DIV
                    ' 17, 18, 19, 20, 21 and 22. If any one of those six rows is missing, the join
                    ' returns no row at all and every slot keeps its start value.
                    SSQLStr += " AND t1.DIV=01+16 AND t2.DIV=02+16 AND t3.DIV=03+16 AND t4.DIV=04+16 AND t5.DIV=05+16 AND t6.DIV=06+16"

                    ' The previous row's reader is released before it is replaced, so at most one
                    ' inner reader is open beside the outer one.
                    If myReader1 IsNot Nothing Then myReader1.Dispose()
                    ' Only the first row of this result is read below. If several rows match, the
                    ' rest are ignored.
                    myReader1 = CType(dbj.ExecuteSql2(SSQLStr), OdbcDataReader)
                    ' ReDim gives 61 slots, 0 to 60, all Nothing, and slot 60 is never read. Slot
                    ' (g-1)*10 holds J0001 of table tg, and slot (g-1)*10+n holds J001n, so t3's
                    ' J0014 lands in slot 24.
                    ReDim list(60)
                    ' The numeric slots start at "0" so that the Double conversions further down
                    ' still have a number to work on when no joined row, or a NULL column, leaves
                    ' them unset.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        list(k) = "0"
                    Next

                    ' With no joined row, the J0001 slots and the J0017 slots stay Nothing and the
                    ' other slots keep "0". The group fields below are built from these values.
                    If myReader1.HasRows AndAlso myReader1.Read() Then
                        ' The IsDBNull checks leave a NULL column at its start value rather
                        ' than storing DBNull.
                        If Not IsDBNull(myReader1("t1_J0001")) Then
                            ' A reader value is stored through its string form. Numbers later go
                            ' back through CType and Decimal.Parse, so they must read as numbers
                            ' in the current culture.
                            list(0) = myReader1("t1_J0001")
                        End If
                        If Not IsDBNull(myReader1("t1_J0011")) Then
                            list(1) = myReader1("t1_J0011")
                        End If
                        If Not IsDBNull(myReader1("t1_J0012")) Then
                            list(2) = myReader1("t1_J0012")
                        End If
                        If Not IsDBNull(myReader1("t1_J0013")) Then
                            list(3) = myReader1("t1_J0013")
                        End If
                        If Not IsDBNull(myReader1("t1_J0014")) Then
                            list(4) = myReader1("t1_J0014")
                        End If
                        If Not IsDBNull(myReader1("t1_J0015")) Then
                            list(5) = myReader1("t1_J0015")
                        End If
                        If Not IsDBNull(myReader1("t1_J0016")) Then
                            list(6) = myReader1("t1_J0016")
                        End If
                        If Not IsDBNull(myReader1("t1_J0017")) Then
                            ' J0017 gets no "0" start value. If it is NULL, list(7) stays Nothing,
                            ' which CType to Double further down turns into 0.
                            list(7) = myReader1("t1_J0017")
                        End If
                        If Not IsDBNull(myReader1("t1_J0018")) Then
                            list(8) = myReader1("t1_J0018")
                        End If
                        If Not IsDBNull(myReader1("t1_J0019")) Then
                            list(9) = myReader1("t1_J0019")
                        End If

                        ' Table t2 fills slots 10 to 19 in the same column order as t1. Tables t3
                        ' to t6 follow in blocks of ten, up to slot 59.
                        If Not IsDBNull(myReader1("t2_J0001")) Then
                            list(10) = myReader1("t2_J0001")
                        End If
                        If Not IsDBNull(myReader1("t2_J0011")) Then
                            list(11) = myReader1("t2_J0011")
                        End If
                        If Not IsDBNull(myReader1("t2_J0012")) Then
                            list(12) = myReader1("t2_J0012")
                        End If
                        If Not IsDBNull(myReader1("t2_J0013")) Then
                            list(13) = myReader1("t2_J0013")
                        End If
                        If Not IsDBNull(myReader1("t2_J0014")) Then
                            list(14) = myReader1("t2_J0014")
                        End If
                        If Not IsDBNull(myReader1("t2_J0015")) Then
                            list(15) = myReader1("t2_J0015")
                        End If
                        If Not IsDBNull(myReader1("t2_J0016")) Then
                            list(16) = myReader1("t2_J0016")
                        End If
                        If Not IsDBNull(myReader1("t2_J0017")) Then
                            list(17) = myReader1("t2_J0017")
                        End If
                        If Not IsDBNull(myReader1("t2_J0018")) Then
                            list(18) = myReader1("t2_J0018")
                        End If
                        If Not IsDBNull(myReader1("t2_J0019")) Then
                            list(19) = myReader1("t2_J0019")
                        End If

                        If Not IsDBNull(myReader1("t3_J0001")) Then
                            list(20) = myReader1("t3_J0001")
                        End If
                        If Not IsDBNull(myReader1("t3_J0011")) Then
                            list(21) = myReader1("t3_J0011")
                        End If
                        If Not IsDBNull(myReader1("t3_J0012")) Then
                            list(22) = myReader1("t3_J0012")
                        End If
                        If Not IsDBNull(myReader1("t3_J0013")) Then
                            list(23) = myReader1("t3_J0013")
                        End If
                        If Not IsDBNull(myReader1("t3_J0014")) Then
                            list(24) = myReader1("t3_J0014")
                        End If
                        If Not IsDBNull(myReader1("t3_J0015")) Then
                            list(25) = myReader1("t3_J0015")
                        End If
                        If Not IsDBNull(myReader1("t3_J0016")) Then
                            list(26) = myReader1("t3_J0016")
                        End If
                        If Not IsDBNull(myReader1("t3_J0017")) Then
                            list(27) = myReader1("t3_J0017")
                        End If
                        If Not IsDBNull(myReader1("t3_J0018")) Then
                            list(28) = myReader1("t3_J0018")
                        End If
                        If Not IsDBNull(myReader1("t3_J0019")) Then
                            list(29) = myReader1("t3_J0019")
                        End If

                        If Not IsDBNull(myReader1("t4_J0001")) Then
                            list(30) = myReader1("t4_J0001")
                        End If
                        If Not IsDBNull(myReader1("t4_J0011")) Then
                            list(31) = myReader1("t4_J0011")
                        End If
                        If Not IsDBNull(myReader1("t4_J0012")) Then
                            list(32) = myReader1("t4_J0012")
                        End If
                        If Not IsDBNull(myReader1("t4_J0013")) Then
                            list(33) = myReader1("t4_J0013")
                        End If
                        If Not IsDBNull(myReader1("t4_J0014")) Then
                            list(34) = myReader1("t4_J0014")
                        End If
                        If Not IsDBNull(myReader1("t4_J0015")) Then
                            list(35) = myReader1("t4_J0015")
                        End If
                        If Not IsDBNull(myReader1("t4_J0016")) Then
                            list(36) = myReader1("t4_J0016")
                        End If
                        If Not IsDBNull(myReader1("t4_J0017")) Then
                            list(37) = myReader1("t4_J0017")
                        End If
                        If Not IsDBNull(myReader1("t4_J0018")) Then
                            list(38) = myReader1("t4_J0018")
                        End If
                        If Not IsDBNull(myReader1("t4_J0019")) Then
                            list(39) = myReader1("t4_J0019")
                        End If

                        If Not IsDBNull(myReader1("t5_J0001")) Then
                            list(40) = myReader1("t5_J0001")
                        End If
                        If Not IsDBNull(myReader1("t5_J0011")) Then
                            list(41) = myReader1("t5_J0011")
                        End If
                        If Not IsDBNull(myReader1("t5_J0012")) Then
                            list(42) = myReader1("t5_J0012")
                        End If
                        If Not IsDBNull(myReader1("t5_J0013")) Then
                            list(43) = myReader1("t5_J0013")
                        End If
                        If Not IsDBNull(myReader1("t5_J0014")) Then
                            list(44) = myReader1("t5_J0014")
                        End If
                        If Not IsDBNull(myReader1("t5_J0015")) Then
                            list(45) = myReader1("t5_J0015")
                        End If
                        If Not IsDBNull(myReader1("t5_J0016")) Then
                            list(46) = myReader1("t5_J0016")
                        End If
                        If Not IsDBNull(myReader1("t5_J0017")) Then
                            list(47) = myReader1("t5_J0017")
                        End If
                        If Not IsDBNull(myReader1("t5_J0018")) Then
                            list(48) = myReader1("t5_J0018")
                        End If
                        If Not IsDBNull(myReader1("t5_J0019")) Then
                            list(49) = myReader1("t5_J0019")
                        End If

                        If Not IsDBNull(myReader1("t6_J0001")) Then
                            list(50) = myReader1("t6_J0001")
                        End If
                        If Not IsDBNull(myReader1("t6_J0011")) Then
                            list(51) = myReader1("t6_J0011")
                        End If
                        If Not IsDBNull(myReader1("t6_J0012")) Then
                            list(52) = myReader1("t6_J0012")
                        End If
                        If Not IsDBNull(myReader1("t6_J0013")) Then
                            list(53) = myReader1("t6_J0013")
                        End If
                        If Not IsDBNull(myReader1("t6_J0014")) Then
                            list(54) = myReader1("t6_J0014")
                        End If
                        If Not IsDBNull(myReader1("t6_J0015")) Then
                            list(55) = myReader1("t6_J0015")
                        End If
                        If Not IsDBNull(myReader1("t6_J0016")) Then
                            list(56) = myReader1("t6_J0016")
                        End If
                        If Not IsDBNull(myReader1("t6_J0017")) Then
                            list(57) = myReader1("t6_J0017")
                        End If
                        If Not IsDBNull(myReader1("t6_J0018")) Then
                            list(58) = myReader1("t6_J0018")
                        End If
                        If Not IsDBNull(myReader1("t6_J0019")) Then
                            list(59) = myReader1("t6_J0019")
                        End If
                    End If

                    ' The slots are copied into named locals before formatting. Each local keeps
                    ' its slot's index, so list47 is t5's J0017.
                    Dim list0 As String = list(0)
                    Dim list10 As String = list(10)
                    Dim list20 As String = list(20)
                    Dim list30 As String = list(30)
                    Dim list40 As String = list(40)
                    Dim list50 As String = list(50)
                    Dim list1 As String = list(1)
                    Dim list11 As String = list(11)
                    Dim list21 As String = list(21)
                    Dim list31 As String = list(31)
                    Dim list41 As String = list(41)
                    Dim list51 As String = list(51)
                    Dim list2 As String = list(2)
                    Dim list12 As String = list(12)
                    Dim list22 As String = list(22)
                    Dim list32 As String = list(32)
                    Dim list42 As String = list(42)
                    Dim list52 As String = list(52)
                    Dim list3 As String = list(3)
                    Dim list13 As String = list(13)
                    Dim list23 As String = list(23)
                    Dim list33 As String = list(33)
                    Dim list43 As String = list(43)
                    Dim list53 As String = list(53)
                    Dim list4 As String = list(4)
                    Dim list14 As String = list(14)
                    Dim list24 As String = list(24)
                    Dim list34 As String = list(34)
                    Dim list44 As String = list(44)
                    Dim list54 As String = list(54)
                    Dim list5 As String = list(5)
                    Dim list15 As String = list(15)
                    Dim list25 As String = list(25)
                    Dim list35 As String = list(35)
                    Dim list45 As String = list(45)
                    Dim list55 As String = list(55)
                    Dim list6 As String = list(6)
                    Dim list16 As String = list(16)
                    Dim list26 As String = list(26)
                    Dim list36 As String = list(36)
                    Dim list46 As String = list(46)
                    Dim list56 As String = list(56)
                    Dim list7 As String = list(7)
                    Dim list17 As String = list(17)
                    Dim list27 As String = list(27)
                    Dim list37 As String = list(37)
                    Dim list47 As String = list(47)
                    Dim list57 As String = list(57)
                    Dim list8 As String = list(8)
                    Dim list18 As String = list(18)
                    Dim list28 As String = list(28)
                    Dim list38 As String = list(38)
                    Dim list48 As String = list(48)
                    Dim list58 As String = list(58)
                    Dim list9 As String = list(9)
                    Dim list19 As String = list(19)
                    Dim list29 As String = list(29)
                    Dim list39 As String = list(39)
                    Dim list49 As String = list(49)
                    Dim list59 As String = list(59)
                    'ファイルデータのセット
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT has just been raised by one. ReDim Preserve grows only the last
                    ' dimension, so each outer row gets a fresh column of 201 slots, 0 to 200,
                    ' while earlier columns keep their values. The existing first dimension must
                    ' already be 200 for Preserve to succeed. This function does not write slots 7
                    ' to 46, 54 to 76 or 140 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The last two digits of NENDO's year, so a year ending in 19 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yy")
                    ' TCD padded to two digits through Val, so 7 becomes "07". A TCD of 100 or
                    ' more would print all its digits.
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")
                    ' HCD padded to three digits, so 5 becomes "005" and 123 stays "123".
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "04"
                    ' Today's date as yyMMdd, so the same data exported on different days differs
                    ' in this slot.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The value Refer2 returns for DIV from 保険者マスタ under this HCD/TCD condition
                    ' goes through Val. The "0" format then prints it as a whole number with no
                    ' padding, so 3 gives "3", 12 gives "12" and 2.6 gives "3".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' tb1's J0001 is right-padded with spaces until LenB reports 10. A value whose
                    ' LenB is already 10 or more is passed through unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(myReader("tb1_J0001")) < 10, myReader("tb1_J0001") & New String(" "c, 10 - LenB(myReader("tb1_J0001"))), myReader("tb1_J0001"))
                    ' Each numeric field is 13 characters for values below 10^12: a sign character
                    ' ("0" for zero or positive, "-" for negative), then the absolute value in 12
                    ' zero-padded digits. For example, 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056". A fraction is rounded by the format, so 12.6 gives
                    ' "0000000000013". Larger values print all their digits and make the field
                    ' longer.
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 0.12345 gives
                    ' "0000000012345" and -0.5 gives "-000000050000". Digits beyond the fifth
                    ' decimal place are rounded away by the format.
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(myReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"))


                    ' The t1 group starts here. In general, group g (tb1 is 0, t1 to t6 are 1 to
                    ' 6) puts J0001 in slot 47+g and J001n in slot 77+9g+n-1. So t1 uses slot 48
                    ' and slots 86 to 94, and t6's J0019 lands in 139.
                    JISYFDW(48, OUTCNT) = If(LenB(list0) < 10, list0 & New String(" "c, 10 - LenB(list0)), list0)
                    ' list1 still holds "0" when no joined row was found, so CType gives 0 and the
                    ' field becomes "0000000000000".
                    JISYFDW(86, OUTCNT) = If(CType(list1, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CType(list2, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list2)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CType(list3, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list3)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CType(list4, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list4)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CType(list5, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list5)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CType(list6, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list6)).ToString("000000000000"))
                    ' Nothing in list7, from no joined row or a NULL J0017, converts to 0 through
                    ' CType, so this field then becomes "0000000000000". Otherwise the same 100000
                    ' scaling as tb1's J0017 applies.
                    JISYFDW(92, OUTCNT) = If(CType(list7, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(list7, Double) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(list7, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CType(list8, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list8)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CType(list9, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list9)).ToString("000000000000"))

                    ' Group t2 puts J0001 in slot 49 and its numeric fields in 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(list10) < 10, list10 & New String(" "c, 10 - LenB(list10)), list10)
                    JISYFDW(95, OUTCNT) = If(CType(list11, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list11)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CType(list12, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list12)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CType(list13, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list13)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CType(list14, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list14)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CType(list15, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list15)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CType(list16, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list16)).ToString("000000000000"))
                    ' t2's J0017 is scaled by 100000, like every other J0017 slot: 83, 92, 101,
                    ' 110, 119, 128 and 137.
                    JISYFDW(101, OUTCNT) = If(CType(list17, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(list17, Double) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(list17, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CType(list18, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list18)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CType(list19, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list19)).ToString("000000000000"))

                    ' Group t3 puts J0001 in slot 50 and its numeric fields in 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(list20) < 10, list20 & New String(" "c, 10 - LenB(list20)), list20)
                    JISYFDW(104, OUTCNT) = If(CType(list21, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list21)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CType(list22, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list22)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CType(list23, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list23)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CType(list24, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list24)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CType(list25, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list25)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CType(list26, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list26)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CType(list27, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(list27, Double) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(list27, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CType(list28, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list28)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CType(list29, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list29)).ToString("000000000000"))

                    ' Group t4 puts J0001 in slot 51 and its numeric fields in 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(list30) < 10, list30 & New String(" "c, 10 - LenB(list30)), list30)
                    JISYFDW(113, OUTCNT) = If(CType(list31, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list31)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CType(list32, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list32)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CType(list33, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list33)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CType(list34, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list34)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CType(list35, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list35)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CType(list36, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list36)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CType(list37, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(list37, Double) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(list37, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CType(list38, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list38)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list38)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CType(list39, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list39)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list39)).ToString("000000000000"))

                    ' Group t5 puts J0001 in slot 52 and its numeric fields in 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(list40) < 10, list40 & New String(" "c, 10 - LenB(list40)), list40)
                    JISYFDW(122, OUTCNT) = If(CType(list41, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list41)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CType(list42, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list42)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CType(list43, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list43)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CType(list44, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list44)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CType(list45, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list45)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CType(list46, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list46)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CType(list47, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(list47, Double) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(list47, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CType(list48, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list48)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list48)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CType(list49, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list49)).ToString("000000000000"))

                    ' Group t6, the last, uses slot 53 and slots 131 to 139. After it the loop
                    ' moves to the next DIV 16 row.
                    JISYFDW(53, OUTCNT) = If(LenB(list50) < 10, list50 & New String(" "c, 10 - LenB(list50)), list50)
                    JISYFDW(131, OUTCNT) = If(CType(list51, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list51)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CType(list52, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list52)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CType(list53, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list53)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CType(list54, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list54)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CType(list55, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list55)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CType(list56, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list56)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(CType(list57, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(list57, Double) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(list57, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CType(list58, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list58)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list58)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(CType(list59, Double) >= 0, "0" & Math.Abs(Decimal.Parse(list59)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(list59)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Any failure, including a cast or parse of a value that is not a number, is rethrown
            ' with the function name in front of the message and the original kept as
            ' InnerException. Columns and OUTCNT increments made for earlier rows are not undone.
            Throw New Exception("DJOY07015F04 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so neither reader is left open. The inner reader is
            ' closed before the outer one.
            If myReader1 IsNot Nothing Then myReader1.Dispose()
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Reached only when the Try block finished without an exception, with one column written
        ' per selected row, including the case of zero rows.
        DJOY07015F04 = True

    End Function
 
End Class
