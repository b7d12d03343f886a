' Exports one year's rows of table JISNC2 for a given TCD to a CSV file at pPATH, encoded with
' code page 932. The g選択 flag picks the filter: 0 selects a single HCD, and 1 selects every HCD
' whose 保険者マスタ SEL is 1. Either way, only HCD 1 to 887 is included. A quoted header row is written
' first, then one row per record: the year converted by GetWareki2, the three-digit HCD, the name
' from Refer, and the 25 J columns. A file with no data rows is deleted; otherwise the row count
' is added to the shared JISCNT.
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Data.Odbc
Imports System.Text.RegularExpressions

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True only when the export finishes. Every failure surfaces as an exception, so
    ''' callers never receive False.
    ''' </summary>
    Public Function JN0CBCV(ByVal g選択 As Integer, ByVal pPATH As String,
          ByVal pﾈﾝﾄﾞ As String,
          ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
          ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        JN0CBCV = False

        Dim R1 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL1 As String = ""
        ' Number of data rows written. The Finally block uses it to decide between deleting the
        ' file and adding to JISCNT.
        Dim w_KLDCNT As Integer

        ' True while the writer is open and not yet closed by the Try body, so Finally closes it
        ' exactly once.
        Dim wk_Flg As Boolean = False

        w_KLDCNT = 0

        '数値項目の検証
        If Not Regex.IsMatch(If(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, ""), "^\s*-?[0-9]+\s*$") Or
           Not Regex.IsMatch(If(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), "^\s*-?[0-9]+\s*$") Then
            ' TCD and HCD go into the SQL unquoted, so only optional spaces, an optional minus
            ' sign and digits pass. For example " 13 " is accepted and "13a" is rejected. Nothing
            ' becomes "" and is rejected.
            Throw New ArgumentException("JN0CBCV")
        End If

        strSQL1 = "SELECT "
        strSQL1 = strSQL1 & " tb1.TCD As tb1_TCD"
        strSQL1 = strSQL1 & ",tb1.NENDO As tb1_NENDO"
        strSQL1 = strSQL1 & ",tb1.HCD As tb1_HCD"
        strSQL1 = strSQL1 & ",tb1.J0011 As tb1_J0011"
        strSQL1 = strSQL1 & ",tb1.J0012 As tb1_J0012"
        strSQL1 = strSQL1 & ",tb1.J0013 As tb1_J0013"
        strSQL1 = strSQL1 & ",tb1.J0014 As tb1_J0014"
        strSQL1 = strSQL1 & ",tb1.J0015 As tb1_J0015"
        strSQL1 = strSQL1 & ",tb1.J0021 As tb1_J0021"
        strSQL1 = strSQL1 & ",tb1.J0022 As tb1_J0022"
        strSQL1 = strSQL1 & ",tb1.J0023 As tb1_J0023"
        strSQL1 = strSQL1 & ",tb1.J0024 As tb1_J0024"
        strSQL1 = strSQL1 & ",tb1.J0025 As tb1_J0025"
        strSQL1 = strSQL1 & ",tb1.J0031 As tb1_J0031"
        strSQL1 = strSQL1 & ",tb1.J0032 As tb1_J0032"
        strSQL1 = strSQL1 & ",tb1.J0033 As tb1_J0033"
        strSQL1 = strSQL1 & ",tb1.J0034 As tb1_J0034"
        strSQL1 = strSQL1 & ",tb1.J0035 As tb1_J0035"
        strSQL1 = strSQL1 & ",tb1.J0041 As tb1_J0041"
        strSQL1 = strSQL1 & ",tb1.J0042 As tb1_J0042"
        strSQL1 = strSQL1 & ",tb1.J0043 As tb1_J0043"
        strSQL1 = strSQL1 & ",tb1.J0044 As tb1_J0044"
        strSQL1 = strSQL1 & ",tb1.J0045 As tb1_J0045"
        strSQL1 = strSQL1 & ",tb1.J0051 As tb1_J0051"
        strSQL1 = strSQL1 & ",tb1.J0052 As tb1_J0052"
        strSQL1 = strSQL1 & ",tb1.J0053 As tb1_J0053"
        strSQL1 = strSQL1 & ",tb1.J0054 As tb1_J0054"
        strSQL1 = strSQL1 & ",tb1.J0055 As tb1_J0055"
        strSQL1 = strSQL1 & " from JISNC2 As tb1 "
        ' NENDO is quoted with its single quotes doubled. g選択 is inserted as a literal, so the SQL
        ' itself evaluates "0=0" or "1=1" to enable one branch; any other value matches no row.
        strSQL1 = strSQL1 & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                " and  tb1.TCD=" & pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " &
                " and  ((tb1.HCD=" & pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " " &
                " and  " & g選択 & "=0" &
                " or  (select SEL from 保険者マスタ where TCD=tb1.TCD " &
                " and  HCD=tb1.HCD)=1 " &
                " and  " & g選択 & "=1)) and tb1.HCD between 001 and 887 "
        ' Rows come out by year, then by HCD.
        strSQL1 = strSQL1 & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        Dim writer2 As StreamWriter

        Dim encoding = System.Text.Encoding.GetEncoding(932)
        ' The file is created and overwritten before the query runs, so an empty result still
        ' leaves a file until Finally deletes it.
        writer2 = New StreamWriter(pPATH, False, encoding)
        wk_Flg = True

        Try
            Dim strW As String

            strW = ""
            ' The header has 28 columns, matching the 28 fields built per data row.
            strW = strW & """" & "年度" & """"
            strW = strW & "," & """" & "保険者番号" & """"
            strW = strW & "," & """" & "保険者名" & """"
            strW = strW & "," & """" & "J0011" & """"
            strW = strW & "," & """" & "J0012" & """"
            strW = strW & "," & """" & "J0013" & """"
            strW = strW & "," & """" & "J0014" & """"
            strW = strW & "," & """" & "J0015" & """"
            strW = strW & "," & """" & "J0021" & """"
            strW = strW & "," & """" & "J0022" & """"
            strW = strW & "," & """" & "J0023" & """"
            strW = strW & "," & """" & "J0024" & """"
            strW = strW & "," & """" & "J0025" & """"
            strW = strW & "," & """" & "J0031" & """"
            strW = strW & "," & """" & "J0032" & """"
            strW = strW & "," & """" & "J0033" & """"
            strW = strW & "," & """" & "J0034" & """"
            strW = strW & "," & """" & "J0035" & """"
            strW = strW & "," & """" & "J0041" & """"
            strW = strW & "," & """" & "J0042" & """"
            strW = strW & "," & """" & "J0043" & """"
            strW = strW & "," & """" & "J0044" & """"
            strW = strW & "," & """" & "J0045" & """"
            strW = strW & "," & """" & "J0051" & """"
            strW = strW & "," & """" & "J0052" & """"
            strW = strW & "," & """" & "J0053" & """"
            strW = strW & "," & """" & "J0054" & """"
            strW = strW & "," & """" & "J0055" & """"

            writer2.WriteLine(strW)

            'データリーダーの取得
            R1 = DBJ.ExecuteSql2(strSQL1, -1)

            'データがある時
            If R1.HasRows = True Then

                'データの取り出し
                While R1.Read()

                    strW = ""

                    strW = strW & """" & GetWareki2(R1("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val then "000" pads the HCD, e.g. 7 becomes "007".
                    strW = strW & "," & Val(R1("tb1_HCD")).ToString("000")
                    ' Refer is called twice: once to test for a non-empty name, and again to build
                    ' the quoted field with inner double quotes doubled. An empty name leaves the
                    ' field blank and unquoted.
                    strW = strW & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & R1("tb1_TCD") & " AND " & "HCD" & "=" & R1("tb1_HCD")) <> "",
                                            """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & R1("tb1_TCD") & " AND " & "HCD" & "=" & R1("tb1_HCD")), """", """""") & """", "")

                    ' The J values are written raw, with no quoting.
                    strW = strW & "," & R1("tb1_J0011")
                    strW = strW & "," & R1("tb1_J0012")
                    strW = strW & "," & R1("tb1_J0013")
                    strW = strW & "," & R1("tb1_J0014")
                    strW = strW & "," & R1("tb1_J0015")
                    strW = strW & "," & R1("tb1_J0021")
                    strW = strW & "," & R1("tb1_J0022")
                    strW = strW & "," & R1("tb1_J0023")
                    strW = strW & "," & R1("tb1_J0024")
                    strW = strW & "," & R1("tb1_J0025")
                    strW = strW & "," & R1("tb1_J0031")
                    strW = strW & "," & R1("tb1_J0032")
                    strW = strW & "," & R1("tb1_J0033")
                    strW = strW & "," & R1("tb1_J0034")
                    strW = strW & "," & R1("tb1_J0035")
                    strW = strW & "," & R1("tb1_J0041")
                    strW = strW & "," & R1("tb1_J0042")
                    strW = strW & "," & R1("tb1_J0043")
                    strW = strW & "," & R1("tb1_J0044")
                    strW = strW & "," & R1("tb1_J0045")
                    strW = strW & "," & R1("tb1_J0051")
                    strW = strW & "," & R1("tb1_J0052")
                    strW = strW & "," & R1("tb1_J0053")
                    strW = strW & "," & R1("tb1_J0054")
                    strW = strW & "," & R1("tb1_J0055")

                    ' Data lines pass through CNM_CUT before being written; the header line does
                    ' not.
                    writer2.WriteLine(CNM_CUT(strW))

                    'データ件数を１加算
                    w_KLDCNT = w_KLDCNT + 1

                End While
            End If

            'Closeで閉じます
            writer2.Close()
            ' Clearing the flag after a successful Close keeps Finally from closing the writer a
            ' second time.
            wk_Flg = False

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JN0CBCV " & ex.Message, ex)
        Finally
            If wk_Flg = True Then
                writer2.Close()
            End If

            ' This also runs after an exception. With zero rows the file is removed; otherwise the
            ' rows written so far are still counted.
            If w_KLDCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates across calls rather than being reset here.
                JISCNT = JISCNT + w_KLDCNT
            End If
            'データリーダーを閉じる
            If Not R1 Is Nothing Then
                ' The reader is released last, after the file has been handled.
                R1.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped the Try block.
        JN0CBCV = True

        Exit Function

    End Function
End Class
