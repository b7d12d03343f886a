' Exports rows of HENKT01 for a month range and one prefecture code to a CSV file in code page 932
' (Windows Japanese), with a header line followed by one line per row. The query takes either one
' insurer number (g選択=0) or every insurer whose SEL is 1 in 保険者マスタ (g選択=1), and in both cases only
' insurer numbers 300 to 887. Each row gets its month converted by GetWareki2 and its insurer name
' looked up by Refer, and the line passes through CNM_CUT before it is written. The shared
' counters OUTCNT and HENCNT hold the number of data rows written.
Imports System
Imports System.Data.Odbc
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports System.IO


Partial Public Class FPDCLASS別添

    '「別添報告書の抽出」
    Function HB01CV(ByVal gS_TUKI As String, ByVal gE_TUKI As String, ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim wSQL As String = ""
        Dim ITEM As String = ""
        ' True from the moment the writer is opened until the normal Close, so the Finally block
        ' can tell an interrupted export from a finished one.
        Dim iFlug As Boolean = False

        wSQL = "select "
        wSQL = wSQL & " tb1.TUKI As tb1_TUKI"
        wSQL = wSQL & ",tb1.TCD As tb1_TCD"
        wSQL = wSQL & ",tb1.HCD As tb1_HCD"
        wSQL = wSQL & ",tb1.H0004 As tb1_H0004"
        wSQL = wSQL & ",tb1.H0014 As tb1_H0014"
        wSQL = wSQL & ",tb1.H0101 As tb1_H0101"
        wSQL = wSQL & ",tb1.H0105 As tb1_H0105"
        wSQL = wSQL & ",tb1.H0102 As tb1_H0102"
        wSQL = wSQL & ",tb1.H0103 As tb1_H0103"
        wSQL = wSQL & ",tb1.H0024 As tb1_H0024"
        wSQL = wSQL & ",tb1.H0034 As tb1_H0034"
        wSQL = wSQL & ",tb1.H0111 As tb1_H0111"
        wSQL = wSQL & ",tb1.H0115 As tb1_H0115"
        wSQL = wSQL & ",tb1.H0112 As tb1_H0112"
        wSQL = wSQL & ",tb1.H0113 As tb1_H0113"
        wSQL = wSQL & ",tb1.H0294 As tb1_H0294"
        wSQL = wSQL & ",tb1.H0061 As tb1_H0061"
        wSQL = wSQL & ",tb1.H0062 As tb1_H0062"
        wSQL = wSQL & ",tb1.H0063 As tb1_H0063"
        wSQL = wSQL & ",tb1.H0064 As tb1_H0064"
        wSQL = wSQL & ",tb1.H0065 As tb1_H0065"
        wSQL = wSQL & ",tb1.H0071 As tb1_H0071"
        wSQL = wSQL & ",tb1.H0072 As tb1_H0072"
        wSQL = wSQL & ",tb1.H0073 As tb1_H0073"
        wSQL = wSQL & ",tb1.H0074 As tb1_H0074"
        wSQL = wSQL & ",tb1.H0075 As tb1_H0075"
        wSQL = wSQL & ",tb1.H0081 As tb1_H0081"
        wSQL = wSQL & ",tb1.H0082 As tb1_H0082"
        wSQL = wSQL & ",tb1.H0083 As tb1_H0083"
        wSQL = wSQL & ",tb1.H0084 As tb1_H0084"
        wSQL = wSQL & ",tb1.H0085 As tb1_H0085"
        wSQL = wSQL & ",tb1.H0141 As tb1_H0141"
        wSQL = wSQL & ",tb1.H0142 As tb1_H0142"
        wSQL = wSQL & ",tb1.H0143 As tb1_H0143"
        wSQL = wSQL & ",tb1.H0144 As tb1_H0144"
        wSQL = wSQL & ",tb1.H0145 As tb1_H0145"
        wSQL = wSQL & ",tb1.H0091 As tb1_H0091"
        wSQL = wSQL & ",tb1.H0092 As tb1_H0092"
        wSQL = wSQL & ",tb1.H0093 As tb1_H0093"
        wSQL = wSQL & ",tb1.H0094 As tb1_H0094"
        wSQL = wSQL & ",tb1.H0095 As tb1_H0095"
        wSQL = wSQL & " from HENKT01 As tb1 "

        ' Single quotes in the month bounds are doubled, and the two codes go through Val, so text
        ' that is not numeric becomes a number (for example "13a" gives 13). g選択 is placed in the
        ' SQL as a literal, so "0=0" or "1=1" picks the branch, and any other value matches no
        ' row. The HCD range check sits outside the parenthesised OR, so it limits both branches.
        wSQL = wSQL & " where " & _
               " tb1.TUKI between '" & Replace(gS_TUKI, "'", "''") & "' and '" & Replace(gE_TUKI, "'", "''") & "' " & _
               "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & _
               "   and   (" & _
               "(tb1.HCD=" & CStr(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) & "   and   " & g選択 & "=0)" & _
               " or " & _
               "  (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
               " and  HCD=tb1.HCD)=1" & _
               "   and   " & g選択 & "=1)" & _
               " and  tb1.HCD between 300 and 887 "

        ' Rows come out by month and then by insurer, and the file keeps this order.
        wSQL = wSQL & " ORDER BY tb1.TUKI ASC , tb1.HCD ASC "

        ' The return value is True whenever no exception escapes, and failures reach the caller as
        ' exceptions.
        HB01CV = False
        Dim wEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False overwrites any existing file. The file is opened before the Try, so an error while
        ' opening it is not wrapped and nothing is deleted.
        Dim wWriter As New System.IO.StreamWriter(pPATH, False, wEnc)
        iFlug = True

        Try

            ' The header has 41 columns, and each data line below also builds 41 fields: month,
            ' insurer number, name and 38 values.
            ITEM = ""
            ITEM &= """年月"""
            ITEM &= ",""保険者番号"""
            ITEM &= ",""保険者名"""
            ITEM &= ",""H0014"""
            ITEM &= ",""H0024"""
            ITEM &= ",""H0101"""
            ITEM &= ",""H0105"""
            ITEM &= ",""H0102"""
            ITEM &= ",""H0103"""
            ITEM &= ",""H0034"""
            ITEM &= ",""H0044"""
            ITEM &= ",""H0111"""
            ITEM &= ",""H0115"""
            ITEM &= ",""H0112"""
            ITEM &= ",""H0113"""
            ITEM &= ",""H0054"""
            ITEM &= ",""H0061"""
            ITEM &= ",""H0062"""
            ITEM &= ",""H0063"""
            ITEM &= ",""H0064"""
            ITEM &= ",""H0065"""
            ITEM &= ",""H0071"""
            ITEM &= ",""H0072"""
            ITEM &= ",""H0073"""
            ITEM &= ",""H0074"""
            ITEM &= ",""H0075"""
            ITEM &= ",""H0081"""
            ITEM &= ",""H0082"""
            ITEM &= ",""H0083"""
            ITEM &= ",""H0084"""
            ITEM &= ",""H0085"""
            ITEM &= ",""H0141"""
            ITEM &= ",""H0142"""
            ITEM &= ",""H0143"""
            ITEM &= ",""H0144"""
            ITEM &= ",""H0145"""
            ITEM &= ",""H0091"""
            ITEM &= ",""H0092"""
            ITEM &= ",""H0093"""
            ITEM &= ",""H0094"""
            ITEM &= ",""H0095"""

            wWriter.WriteLine(ITEM)
            ' Reset for each call and used in Finally to decide whether the file is kept.
            OUTCNT = 0

            dr = dbj.ExecuteSql2((wSQL), -1)

            If dr.HasRows Then
                Do While dr.Read
                    ITEM = ""

                    ' The month value is shown with the pattern "ggJJ年MM月" and wrapped in double
                    ' quotes.
                    ITEM &= """" & GetWareki2(dr("tb1_TUKI"), "ggJJ年MM月") & """"
                    ITEM &= "," & dr("tb1_HCD")
                    ' A separate lookup runs for each row, using the row's TCD and HCD against
                    ' 保険者マスタ.
                    ITEM &= ",""" & Refer("保険者マスタ", "HNM", "TCD=" & dr("tb1_TCD") & _
                                                                  " AND " & "HCD" & "=" & dr("tb1_HCD")) & """"
                    ' In VB "+" binds tighter than "&", so each value is added to 0 as a number
                    ' before it is appended.
                    ITEM &= "," & dr("tb1_H0004") + 0
                    ITEM &= "," & dr("tb1_H0014") + 0
                    ITEM &= "," & dr("tb1_H0101") + 0
                    ITEM &= "," & dr("tb1_H0105") + 0
                    ITEM &= "," & dr("tb1_H0102") + 0
                    ITEM &= "," & dr("tb1_H0103") + 0
                    ITEM &= "," & dr("tb1_H0024") + 0
                    ITEM &= "," & dr("tb1_H0034") + 0
                    ITEM &= "," & dr("tb1_H0111") + 0
                    ITEM &= "," & dr("tb1_H0115") + 0
                    ITEM &= "," & dr("tb1_H0112") + 0
                    ITEM &= "," & dr("tb1_H0113") + 0
                    ITEM &= "," & dr("tb1_H0294") + 0
                    ITEM &= "," & dr("tb1_H0061") + 0
                    ITEM &= "," & dr("tb1_H0062") + 0
                    ITEM &= "," & dr("tb1_H0063") + 0
                    ITEM &= "," & dr("tb1_H0064") + 0
                    ITEM &= "," & dr("tb1_H0065") + 0
                    ITEM &= "," & dr("tb1_H0071") + 0
                    ITEM &= "," & dr("tb1_H0072") + 0
                    ITEM &= "," & dr("tb1_H0073") + 0
                    ITEM &= "," & dr("tb1_H0074") + 0
                    ITEM &= "," & dr("tb1_H0075") + 0
                    ITEM &= "," & dr("tb1_H0081") + 0
                    ITEM &= "," & dr("tb1_H0082") + 0
                    ITEM &= "," & dr("tb1_H0083") + 0
                    ITEM &= "," & dr("tb1_H0084") + 0
                    ITEM &= "," & dr("tb1_H0085") + 0
                    ITEM &= "," & dr("tb1_H0141") + 0
                    ITEM &= "," & dr("tb1_H0142") + 0
                    ITEM &= "," & dr("tb1_H0143") + 0
                    ITEM &= "," & dr("tb1_H0144") + 0
                    ITEM &= "," & dr("tb1_H0145") + 0
                    ITEM &= "," & dr("tb1_H0091") + 0
                    ITEM &= "," & dr("tb1_H0092") + 0
                    ITEM &= "," & dr("tb1_H0093") + 0
                    ITEM &= "," & dr("tb1_H0094") + 0
                    ITEM &= "," & dr("tb1_H0095") + 0

                    ' OUTCNT counts only lines that were written, not rows skipped or header
                    ' lines.
                    wWriter.WriteLine(CNM_CUT(ITEM))

                    OUTCNT = OUTCNT + 1
                Loop

            End If
            ' Closing here and then clearing iFlug keeps the Finally block from closing the writer
            ' a second time and marks the export as finished.
            wWriter.Close()
            iFlug = False

        Catch w As Exception
            ' The method name is added to the front of the message, and the original exception is
            ' kept as the inner exception.
            Throw New Exception("HB01CV " & w.Message, w)
        Finally
            ' The writer stays open at this point only when an exception interrupted the export.
            If iFlug Then wWriter.Close()
            ' The reader is closed on both the success path and the failure path.
            If dr IsNot Nothing Then dr.Close()
            ' A file with only a header, or one abandoned by an exception, is removed.
            ' HENCNT adds only the rows from kept files.
            If iFlug Or OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                ' HENCNT keeps adding up across calls, so it holds the total rows of all kept
                ' files.
                HENCNT = HENCNT + OUTCNT

            End If
        End Try
        ' Reached only when no exception was thrown, even if the file was deleted because it had
        ' no rows.
        Return True

    End Function
End Class
