' Runs the form 5 (様式第５) consistency checks on JISY06 rows and records the outcome in the
' class-wide HJERRW grid. J05CHK builds one SQL query from the shared selection values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and runs it through dbj. For each returned row it advances the
' shared OUTCNT counter and fills one new column of HJERRW. That column holds ten checks, each
' comparing a total with the sum or difference of its parts. Rows are appended after whatever
' OUTCNT already counts, so the grid builds up across calls.
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports TALBETRA.clsReportcs

Partial Public Class ClsCheck

    ''' <summary>
    ''' g選択 picks the scope. With 0, only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every HCD
    ''' whose 保険者マスタ row has SEL=1 matches. Any other value makes both branches false, so no rows
    ''' are read.
    ''' </summary>
    Public Function J05CHK(g選択 As Integer) As Boolean
        Dim JQWK1 As OdbcDataReader = Nothing
        Dim strsql As String = ""
        ' Each check's total column is selected alongside all of its part columns, so every
        ' comparison can be made from the one reader row.
        strsql = "SELECT "
        strsql &= " tb1.NENDO As tb1_NENDO"
        strsql &= ", tb1.TUKI As tb1_TUKI"
        strsql &= ", tb1.TCD As tb1_TCD"
        strsql &= ", tb1.HCD As tb1_HCD"
        strsql &= ", tb1.J0011 As tb1_J0011"
        strsql &= ", tb1.J0012 As tb1_J0012"
        strsql &= ", tb1.J0013 As tb1_J0013"
        strsql &= ", tb1.J0016 As tb1_J0016"
        strsql &= ", tb1.J0032 As tb1_J0032"
        strsql &= ", tb1.J0072 As tb1_J0072"
        strsql &= ", tb1.J0092 As tb1_J0092"
        strsql &= ", tb1.J0022 As tb1_J0022"
        strsql &= ", tb1.J0042 As tb1_J0042"
        strsql &= ", tb1.J0082 As tb1_J0082"
        strsql &= ", tb1.J0102 As tb1_J0102"
        strsql &= ", tb1.J0021 As tb1_J0021"
        strsql &= ", tb1.J0023 As tb1_J0023"
        strsql &= ", tb1.J0026 As tb1_J0026"
        strsql &= ", tb1.J0051 As tb1_J0051"
        strsql &= ", tb1.J0052 As tb1_J0052"
        strsql &= ", tb1.J0053 As tb1_J0053"
        strsql &= ", tb1.J0056 As tb1_J0056"
        strsql &= ", tb1.J0061 As tb1_J0061"
        strsql &= ", tb1.J0062 As tb1_J0062"
        strsql &= ", tb1.J0063 As tb1_J0063"
        strsql &= ", tb1.J0066 As tb1_J0066"
        strsql &= ", tb1.J0111 As tb1_J0111"
        strsql &= ", tb1.J0112 As tb1_J0112"
        strsql &= ", tb1.J0113 As tb1_J0113"
        strsql &= ", tb1.J0114 As tb1_J0114"
        strsql &= ", tb1.J0115 As tb1_J0115"
        strsql &= ", tb1.J0121 As tb1_J0121"
        strsql &= ", tb1.J0122 As tb1_J0122"
        strsql &= ", tb1.J0123 As tb1_J0123"
        strsql &= ", tb1.J0124 As tb1_J0124"
        strsql &= ", tb1.J0125 As tb1_J0125"
        strsql &= ", tb1.J0151 As tb1_J0151"
        strsql &= ", tb1.J0152 As tb1_J0152"
        strsql &= ", tb1.J0153 As tb1_J0153"
        strsql &= ", tb1.J0154 As tb1_J0154"
        strsql &= ", tb1.J0155 As tb1_J0155"
        strsql &= ", tb1.J0161 As tb1_J0161"
        strsql &= ", tb1.J0162 As tb1_J0162"
        strsql &= ", tb1.J0163 As tb1_J0163"
        strsql &= ", tb1.J0164 As tb1_J0164"
        strsql &= ", tb1.J0165 As tb1_J0165"
        strsql &= " FROM JISY06 As tb1 "
        ' SQL AND binds tighter than OR, so the filter reads as (HCD match AND g選択=0) OR (SEL=1
        ' AND g選択=1). NENDO is compared as quoted text and TCD/HCD as numbers. The leading zeros
        ' in 001 and 299 therefore change nothing.
        strsql &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 &
                                "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND " &
                                                     "tb1.HCD between 001 AND 299 AND tb1.DIV=00 "
        J05CHK = False
        Try

            JQWK1 = dbj.ExecuteSql2(strsql)
            ' When nothing matches, HJERRW and OUTCNT are left untouched and the function still
            ' returns True.
            If JQWK1.HasRows = True Then
                Do Until JQWK1.Read = False
                    Dim データ有り As Date
                    データ有り = JQWK1("tb1_NENDO")
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so each result is a column
                    ' indexed by OUTCNT. The first dimension is fixed at 0..400, and existing
                    ' columns keep their values.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Slots 0 to 5 form the header: year, month (empty text when TUKI is null),
                    ' TCD, HCD, the value 8 and the form label.
                    HJERRW(0, OUTCNT) = JQWK1("tb1_NENDO")
                    If IsDBNull(JQWK1("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = JQWK1("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = JQWK1("tb1_TCD")
                    HJERRW(3, OUTCNT) = JQWK1("tb1_HCD")
                    HJERRW(4, OUTCNT) = 8
                    HJERRW(5, OUTCNT) = "様式第５"
                    ' Each check k, from 6 to 15, uses four slots. Slot k holds its code, k+80 the
                    ' formatted total, k+160 the formatted computed value, and k+240 holds ○ when
                    ' they are equal and × otherwise.
                    HJERRW(6, OUTCNT) = "EJ05001"
                    HJERRW(80 + 6, OUTCNT) = Val(JQWK1("tb1_J0011") + 0).ToString("#,0")
                    ' For example, J0011=1200 with parts 700, 400 and 100 stores "1,200" and
                    ' "1,200" and marks ○. If J0016 were 50, the sum would be "1,150" and the mark
                    ' ×.
                    HJERRW(160 + 6, OUTCNT) = Val(JQWK1("tb1_J0012") + JQWK1("tb1_J0013") + JQWK1("tb1_J0016") + 0).ToString("#,0")
                    HJERRW(240 + 6, OUTCNT) = If((JQWK1("tb1_J0011") + 0) = (JQWK1("tb1_J0012") + JQWK1("tb1_J0013") + JQWK1("tb1_J0016") + 0), "○", "×")
                    HJERRW(7, OUTCNT) = "EJ05002"
                    HJERRW(80 + 7, OUTCNT) = Val(JQWK1("tb1_J0012") + 0).ToString("#,0")
                    ' EJ05002 and EJ05003 subtract the middle term (J0072, J0082) rather than
                    ' adding it. For instance, 500 - 120 + 20 gives 400.
                    HJERRW(160 + 7, OUTCNT) = Val(JQWK1("tb1_J0032") - JQWK1("tb1_J0072") + JQWK1("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(240 + 7, OUTCNT) = If((JQWK1("tb1_J0012") + 0) = ((JQWK1("tb1_J0032") - JQWK1("tb1_J0072") + JQWK1("tb1_J0092")) + 0), "○", "×")
                    HJERRW(8, OUTCNT) = "EJ05003"
                    HJERRW(80 + 8, OUTCNT) = Val(JQWK1("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(160 + 8, OUTCNT) = Val(JQWK1("tb1_J0042") - JQWK1("tb1_J0082") + JQWK1("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(240 + 8, OUTCNT) = If((JQWK1("tb1_J0022") + 0) = ((JQWK1("tb1_J0042") - JQWK1("tb1_J0082") + JQWK1("tb1_J0102")) + 0), "○", "×")
                    HJERRW(9, OUTCNT) = "EJ05004"
                    HJERRW(80 + 9, OUTCNT) = Val(JQWK1("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(160 + 9, OUTCNT) = Val(JQWK1("tb1_J0022") + JQWK1("tb1_J0023") + JQWK1("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(240 + 9, OUTCNT) = If((JQWK1("tb1_J0021") + 0) = (JQWK1("tb1_J0022") + JQWK1("tb1_J0023") + JQWK1("tb1_J0026") + 0), "○", "×")
                    HJERRW(10, OUTCNT) = "EJ05005"
                    HJERRW(80 + 10, OUTCNT) = Val(JQWK1("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(160 + 10, OUTCNT) = Val(JQWK1("tb1_J0052") + JQWK1("tb1_J0053") + JQWK1("tb1_J0056") + 0).ToString("#,0")
                    HJERRW(240 + 10, OUTCNT) = If((JQWK1("tb1_J0051") + 0) = (JQWK1("tb1_J0052") + JQWK1("tb1_J0053") + JQWK1("tb1_J0056") + 0), "○", "×")
                    HJERRW(11, OUTCNT) = "EJ05006"
                    HJERRW(80 + 11, OUTCNT) = Val(JQWK1("tb1_J0061") + 0).ToString("#,0")
                    HJERRW(160 + 11, OUTCNT) = Val(JQWK1("tb1_J0062") + JQWK1("tb1_J0063") + JQWK1("tb1_J0066") + 0).ToString("#,0")
                    HJERRW(240 + 11, OUTCNT) = If((JQWK1("tb1_J0061") + 0) = (JQWK1("tb1_J0062") + JQWK1("tb1_J0063") + JQWK1("tb1_J0066") + 0), "○", "×")
                    HJERRW(12, OUTCNT) = "EJ05007"
                    ' EJ05007 to EJ05010 sum four parts instead of three, for example J0112
                    ' through J0115 against J0111.
                    HJERRW(80 + 12, OUTCNT) = Val(JQWK1("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(160 + 12, OUTCNT) = Val(JQWK1("tb1_J0112") + JQWK1("tb1_J0113") + JQWK1("tb1_J0114") + JQWK1("tb1_J0115") + 0).ToString("#,0")
                    HJERRW(240 + 12, OUTCNT) = If((JQWK1("tb1_J0111") + 0) = (JQWK1("tb1_J0112") + JQWK1("tb1_J0113") + JQWK1("tb1_J0114") + JQWK1("tb1_J0115") + 0), "○", "×")
                    HJERRW(13, OUTCNT) = "EJ05008"
                    HJERRW(80 + 13, OUTCNT) = Val(JQWK1("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(160 + 13, OUTCNT) = Val(JQWK1("tb1_J0122") + JQWK1("tb1_J0123") + JQWK1("tb1_J0124") + JQWK1("tb1_J0125") + 0).ToString("#,0")
                    HJERRW(240 + 13, OUTCNT) = If((JQWK1("tb1_J0121") + 0) = (JQWK1("tb1_J0122") + JQWK1("tb1_J0123") + JQWK1("tb1_J0124") + JQWK1("tb1_J0125") + 0), "○", "×")
                    HJERRW(14, OUTCNT) = "EJ05009"
                    HJERRW(80 + 14, OUTCNT) = Val(JQWK1("tb1_J0151") + 0).ToString("#,0")
                    HJERRW(160 + 14, OUTCNT) = Val(JQWK1("tb1_J0152") + JQWK1("tb1_J0153") + JQWK1("tb1_J0154") + JQWK1("tb1_J0155") + 0).ToString("#,0")
                    HJERRW(240 + 14, OUTCNT) = If((JQWK1("tb1_J0151") + 0) = (JQWK1("tb1_J0152") + JQWK1("tb1_J0153") + JQWK1("tb1_J0154") + JQWK1("tb1_J0155") + 0), "○", "×")
                    HJERRW(15, OUTCNT) = "EJ05010"
                    HJERRW(80 + 15, OUTCNT) = Val(JQWK1("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(160 + 15, OUTCNT) = Val(JQWK1("tb1_J0162") + JQWK1("tb1_J0163") + JQWK1("tb1_J0164") + JQWK1("tb1_J0165") + 0).ToString("#,0")
                    HJERRW(240 + 15, OUTCNT) = If((JQWK1("tb1_J0161") + 0) = (JQWK1("tb1_J0162") + JQWK1("tb1_J0163") + JQWK1("tb1_J0164") + JQWK1("tb1_J0165") + 0), "○", "×")
                Loop
            End If
            ' Setting the reader to Nothing after disposing it keeps the Finally block from
            ' disposing it a second time. Finally then only acts when an exception left the reader
            ' open.
            JQWK1.Dispose()
            JQWK1 = Nothing
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message gains a prefix
            ' naming this check.
            Throw New Exception("J05CHK " + ex.Message, ex)
        Finally
            If JQWK1 IsNot Nothing Then
                JQWK1.Dispose()
            End If
        End Try
        ' The result is True on every path that completes. Failures surface only as the exception
        ' thrown above.
        Return True
    End Function

End Class
