' Exports one table's yearly figures for a prefecture to a CSV file, either for one insurer or for
' every insurer flagged as selected in the insurer master. JY0500CV builds a single SELECT over
' JISY06 and writes a quoted header row. It then streams each reader row as a CSV line whose first
' three fields are the converted year, the zero-padded insurer number and the looked-up insurer
' name. It relies on the class members DBJ, Refer, GetWareki2, CNM_CUT and the running counter
' JISCNT, so the class's database object must be ready before the call. A run that writes no
' detail rows leaves no file behind.
Option Explicit On

Partial Public Class FPDCLASSjcsv
    '***********************************************************************************
    '機能：摘要文 共通処理
    '
    'パラメータ； g選択 As Integer     (0:対象 1:選択)
    '
    'インターフェース：DBJ As OdbcDbIf　データベース操作クラス　
    '　　　　　　　　　保険者マスタ(,) As String      保険者マスタ
    '***********************************************************************************
    Public Function JY0500CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbARC2 As OdbcDbIf
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before disposing it.
        Dim dRead As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSql, sBody As String
        ' bOut is True exactly while the writer is open and not yet closed; the Finally block uses
        ' it to close the writer only when the normal path did not.
        Dim bOut As Boolean = False
        ' Counts detail rows written; Finally uses it to decide whether the file is deleted or the
        ' count is added to JISCNT.
        Dim rno As Integer = 0

        '独自ライト
        Dim w_writer As System.IO.StreamWriter
        Dim w_enc As System.Text.Encoding
        Const w_nextline = vbCrLf


        '*** SQL作成 ***
        sSql = ""
        ' Every column is aliased tb1_<name> and the loop reads by these aliases, so a column must
        ' be added, removed or reordered in the select list, the header row and the read loop
        ' alike, or the CSV values will no longer line up under their headings.
        sSql = sSql & "SELECT "
        sSql = sSql & " tb1.TCD As tb1_TCD"
        sSql = sSql & ",tb1.NENDO As tb1_NENDO"
        sSql = sSql & ",tb1.HCD As tb1_HCD"
        sSql = sSql & ",tb1.J0011 As tb1_J0011"
        sSql = sSql & ",tb1.J0012 As tb1_J0012"
        sSql = sSql & ",tb1.J0013 As tb1_J0013"
        sSql = sSql & ",tb1.J0016 As tb1_J0016"
        sSql = sSql & ",tb1.J0021 As tb1_J0021"
        sSql = sSql & ",tb1.J0022 As tb1_J0022"
        sSql = sSql & ",tb1.J0023 As tb1_J0023"
        sSql = sSql & ",tb1.J0026 As tb1_J0026"
        sSql = sSql & ",tb1.J0032 As tb1_J0032"
        sSql = sSql & ",tb1.J0042 As tb1_J0042"
        sSql = sSql & ",tb1.J0051 As tb1_J0051"
        sSql = sSql & ",tb1.J0052 As tb1_J0052"
        sSql = sSql & ",tb1.J0053 As tb1_J0053"
        sSql = sSql & ",tb1.J0056 As tb1_J0056"
        sSql = sSql & ",tb1.J0061 As tb1_J0061"
        sSql = sSql & ",tb1.J0062 As tb1_J0062"
        sSql = sSql & ",tb1.J0063 As tb1_J0063"
        sSql = sSql & ",tb1.J0066 As tb1_J0066"
        sSql = sSql & ",tb1.J0071 As tb1_J0071"
        sSql = sSql & ",tb1.J0072 As tb1_J0072"
        sSql = sSql & ",tb1.J0073 As tb1_J0073"
        sSql = sSql & ",tb1.J0076 As tb1_J0076"
        sSql = sSql & ",tb1.J0081 As tb1_J0081"
        sSql = sSql & ",tb1.J0082 As tb1_J0082"
        sSql = sSql & ",tb1.J0083 As tb1_J0083"
        sSql = sSql & ",tb1.J0086 As tb1_J0086"
        sSql = sSql & ",tb1.J0091 As tb1_J0091"
        sSql = sSql & ",tb1.J0092 As tb1_J0092"
        sSql = sSql & ",tb1.J0093 As tb1_J0093"
        sSql = sSql & ",tb1.J0096 As tb1_J0096"

        sSql = sSql & ",tb1.J0101 As tb1_J0101"
        sSql = sSql & ",tb1.J0102 As tb1_J0102"
        sSql = sSql & ",tb1.J0103 As tb1_J0103"
        sSql = sSql & ",tb1.J0106 As tb1_J0106"
        sSql = sSql & ",tb1.J0111 As tb1_J0111"
        sSql = sSql & ",tb1.J0112 As tb1_J0112"
        sSql = sSql & ",tb1.J0113 As tb1_J0113"
        sSql = sSql & ",tb1.J0114 As tb1_J0114"
        sSql = sSql & ",tb1.J0115 As tb1_J0115"
        sSql = sSql & ",tb1.J0121 As tb1_J0121"
        sSql = sSql & ",tb1.J0122 As tb1_J0122"
        sSql = sSql & ",tb1.J0123 As tb1_J0123"
        sSql = sSql & ",tb1.J0124 As tb1_J0124"
        sSql = sSql & ",tb1.J0125 As tb1_J0125"
        sSql = sSql & ",tb1.J0132 As tb1_J0132"
        sSql = sSql & ",tb1.J0142 As tb1_J0142"
        sSql = sSql & ",tb1.J0151 As tb1_J0151"
        sSql = sSql & ",tb1.J0152 As tb1_J0152"
        sSql = sSql & ",tb1.J0153 As tb1_J0153"
        sSql = sSql & ",tb1.J0154 As tb1_J0154"
        sSql = sSql & ",tb1.J0155 As tb1_J0155"
        sSql = sSql & ",tb1.J0161 As tb1_J0161"
        sSql = sSql & ",tb1.J0162 As tb1_J0162"
        sSql = sSql & ",tb1.J0163 As tb1_J0163"
        sSql = sSql & ",tb1.J0164 As tb1_J0164"
        sSql = sSql & ",tb1.J0165 As tb1_J0165"
        sSql = sSql & ",tb1.J0171 As tb1_J0171"
        sSql = sSql & ",tb1.J0172 As tb1_J0172"
        sSql = sSql & ",tb1.J0173 As tb1_J0173"
        sSql = sSql & ",tb1.J0174 As tb1_J0174"
        sSql = sSql & ",tb1.J0175 As tb1_J0175"
        sSql = sSql & ",tb1.J0181 As tb1_J0181"
        sSql = sSql & ",tb1.J0182 As tb1_J0182"
        sSql = sSql & ",tb1.J0183 As tb1_J0183"
        sSql = sSql & ",tb1.J0184 As tb1_J0184"
        sSql = sSql & ",tb1.J0185 As tb1_J0185"
        sSql = sSql & ",tb1.J0191 As tb1_J0191"
        sSql = sSql & ",tb1.J0192 As tb1_J0192"
        sSql = sSql & ",tb1.J0193 As tb1_J0193"
        sSql = sSql & ",tb1.J0194 As tb1_J0194"
        sSql = sSql & ",tb1.J0195 As tb1_J0195"
        sSql = sSql & ",tb1.J0201 As tb1_J0201"
        sSql = sSql & ",tb1.J0202 As tb1_J0202"
        sSql = sSql & ",tb1.J0203 As tb1_J0203"
        sSql = sSql & ",tb1.J0204 As tb1_J0204"
        sSql = sSql & ",tb1.J0205 As tb1_J0205"
        sSql = sSql & " from JISY06 As tb1 "

        ' The year is embedded as a quoted string with single quotes doubled, while TCD and HCD go
        ' through Val, so only a leading number survives: "13" becomes 13, "13A" becomes 13 and
        ' "abc" becomes 0. g選択 is inlined as a literal, so the database sees 0=0 or 1=1. With 0,
        ' only the row whose HCD equals the passed insurer number matches. With 1, the insurer
        ' parameter is ignored and every insurer whose master row has SEL=1 matches. Both branches
        ' are further limited to HCD 1 to 299 and DIV 0.
        sSql = sSql & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                    " and " & " tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " & _
                    " and " & _
                    " (" & _
                    "(" & "tb1.HCD=" & CStr(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) & " " & _
                    " and " & "" & g選択 & "=0 or " & " " & _
                    " (" & "select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                    " " & " and " & " HCD=tb1.HCD" & ")=1 " & _
                    " and " & g選択 & "=1" & ")" & _
                    ")" & _
                    " and tb1.HCD between 001 and 299 " & _
                    " and " & " tb1.DIV=00 "

        ' Sorting by year and then by insurer number fixes the CSV row order, so insurers within a
        ' year appear in ascending number.
        sSql = sSql & " ORDER BY tb1.NENDO ASC ," & " tb1.HCD ASC "
        '*** SQL作成 ***

        JY0500CV = False

        '前処理

        'CSVライターを開く
        w_enc = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try. It overwrites any existing file because append is
        ' False, and it encodes text in code page 932 (Shift_JIS).
        w_writer = New System.IO.StreamWriter(pPATH, False, w_enc)
        ' Set immediately after opening so that any failure inside the Try still leads Finally to
        ' close the file.
        bOut = True

        Try

            '見出し行
            sBody = ""

            ' Heading cells are always wrapped in double quotes; the first three name the year,
            ' insurer number and insurer name fields produced at the start of each detail line.
            sBody = sBody & """" & "年度" & """"
            sBody = sBody & "," & """" & "保険者番号" & """"
            sBody = sBody & "," & """" & "保険者名" & """"

            sBody = sBody & "," & """" & "J0011" & """"
            sBody = sBody & "," & """" & "J0012" & """"
            sBody = sBody & "," & """" & "J0013" & """"
            sBody = sBody & "," & """" & "J0016" & """"
            sBody = sBody & "," & """" & "J0021" & """"
            sBody = sBody & "," & """" & "J0022" & """"
            sBody = sBody & "," & """" & "J0023" & """"
            sBody = sBody & "," & """" & "J0026" & """"
            sBody = sBody & "," & """" & "J0032" & """"
            sBody = sBody & "," & """" & "J0042" & """"
            sBody = sBody & "," & """" & "J0051" & """"
            sBody = sBody & "," & """" & "J0052" & """"
            sBody = sBody & "," & """" & "J0053" & """"
            sBody = sBody & "," & """" & "J0056" & """"
            sBody = sBody & "," & """" & "J0061" & """"

            sBody = sBody & "," & """" & "J0062" & """"
            sBody = sBody & "," & """" & "J0063" & """"
            sBody = sBody & "," & """" & "J0066" & """"
            sBody = sBody & "," & """" & "J0071" & """"
            sBody = sBody & "," & """" & "J0072" & """"
            sBody = sBody & "," & """" & "J0073" & """"
            sBody = sBody & "," & """" & "J0076" & """"
            sBody = sBody & "," & """" & "J0081" & """"
            sBody = sBody & "," & """" & "J0082" & """"
            sBody = sBody & "," & """" & "J0083" & """"
            sBody = sBody & "," & """" & "J0086" & """"
            sBody = sBody & "," & """" & "J0091" & """"
            sBody = sBody & "," & """" & "J0092" & """"
            sBody = sBody & "," & """" & "J0093" & """"
            sBody = sBody & "," & """" & "J0096" & """"

            sBody = sBody & "," & """" & "J0101" & """"
            sBody = sBody & "," & """" & "J0102" & """"
            sBody = sBody & "," & """" & "J0103" & """"
            sBody = sBody & "," & """" & "J0106" & """"
            sBody = sBody & "," & """" & "J0111" & """"
            sBody = sBody & "," & """" & "J0112" & """"
            sBody = sBody & "," & """" & "J0113" & """"
            sBody = sBody & "," & """" & "J0114" & """"
            sBody = sBody & "," & """" & "J0115" & """"
            sBody = sBody & "," & """" & "J0121" & """"
            sBody = sBody & "," & """" & "J0122" & """"
            sBody = sBody & "," & """" & "J0123" & """"
            sBody = sBody & "," & """" & "J0124" & """"
            sBody = sBody & "," & """" & "J0125" & """"
            sBody = sBody & "," & """" & "J0132" & """"
            sBody = sBody & "," & """" & "J0142" & """"
            sBody = sBody & "," & """" & "J0151" & """"
            sBody = sBody & "," & """" & "J0152" & """"
            sBody = sBody & "," & """" & "J0153" & """"
            sBody = sBody & "," & """" & "J0154" & """"
            sBody = sBody & "," & """" & "J0155" & """"
            sBody = sBody & "," & """" & "J0161" & """"
            sBody = sBody & "," & """" & "J0162" & """"
            sBody = sBody & "," & """" & "J0163" & """"
            sBody = sBody & "," & """" & "J0164" & """"
            sBody = sBody & "," & """" & "J0165" & """"
            sBody = sBody & "," & """" & "J0171" & """"
            sBody = sBody & "," & """" & "J0172" & """"
            sBody = sBody & "," & """" & "J0173" & """"
            sBody = sBody & "," & """" & "J0174" & """"
            sBody = sBody & "," & """" & "J0175" & """"
            sBody = sBody & "," & """" & "J0181" & """"
            sBody = sBody & "," & """" & "J0182" & """"
            sBody = sBody & "," & """" & "J0183" & """"
            sBody = sBody & "," & """" & "J0184" & """"
            sBody = sBody & "," & """" & "J0185" & """"
            sBody = sBody & "," & """" & "J0191" & """"
            sBody = sBody & "," & """" & "J0192" & """"
            sBody = sBody & "," & """" & "J0193" & """"
            sBody = sBody & "," & """" & "J0194" & """"
            sBody = sBody & "," & """" & "J0195" & """"
            sBody = sBody & "," & """" & "J0201" & """"
            sBody = sBody & "," & """" & "J0202" & """"
            sBody = sBody & "," & """" & "J0203" & """"
            sBody = sBody & "," & """" & "J0204" & """"
            sBody = sBody & "," & """" & "J0205" & """"
            ' The header is written before the query runs, so the file exists with a header even
            ' if the query returns nothing; Finally later removes such a header-only file.
            w_writer.WriteLine(sBody)

            ' The reader obtained here is disposed in Finally whatever the outcome of the loop.
            dRead = DBJ.ExecuteSql2(sSql, -1)

            ' With no rows the loop is skipped, rno stays 0 and the header-only file is deleted in
            ' Finally.
            If dRead.HasRows Then

                While dRead.Read()

                    ' sBody still holds the previous line, so it must be reset for each row.
                    sBody = ""


                    ' The year value is passed to GetWareki2 with the format ggJJ年度, and the
                    ' result is quoted as text.
                    sBody = sBody & """" & GetWareki2(dRead("tb1_NENDO"), "ggJJ年度") & """"

                    ' Val followed by ToString("000") pads the insurer number to three digits, so
                    ' 7 gives 007 and 123 stays 123; this field is left unquoted.
                    sBody = sBody & "," & Val(dRead("tb1_HCD")).ToString("000")

                    ' Refer looks up HNM in the insurer master for this row's TCD and HCD. Because
                    ' IIf evaluates both branches, the lookup runs twice even when the name is
                    ' empty. A non-empty name is quoted with internal double quotes doubled, so
                    ' A"B becomes "A""B". An empty result leaves the field blank but keeps the
                    ' comma, so later columns keep their positions.
                    sBody = sBody & "," & IIf(Refer("保険者マスタ", "HNM", "TCD=" & dRead("tb1_TCD") & " AND " & "HCD" & "=" & dRead("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dRead("tb1_TCD") & " AND " & "HCD" & "=" & dRead("tb1_HCD")), """", """""") & """", "")

                    ' Data columns are appended as the reader returns them, with no quoting or
                    ' escaping, in the same order as the select list and header.
                    sBody = sBody & "," & dRead("tb1_J0011")
                    sBody = sBody & "," & dRead("tb1_J0012")
                    sBody = sBody & "," & dRead("tb1_J0013")
                    sBody = sBody & "," & dRead("tb1_J0016")
                    sBody = sBody & "," & dRead("tb1_J0021")
                    sBody = sBody & "," & dRead("tb1_J0022")
                    sBody = sBody & "," & dRead("tb1_J0023")
                    sBody = sBody & "," & dRead("tb1_J0026")
                    sBody = sBody & "," & dRead("tb1_J0032")
                    sBody = sBody & "," & dRead("tb1_J0042")
                    sBody = sBody & "," & dRead("tb1_J0051")
                    sBody = sBody & "," & dRead("tb1_J0052")
                    sBody = sBody & "," & dRead("tb1_J0053")
                    sBody = sBody & "," & dRead("tb1_J0056")
                    sBody = sBody & "," & dRead("tb1_J0061")

                    sBody = sBody & "," & dRead("tb1_J0062")
                    sBody = sBody & "," & dRead("tb1_J0063")
                    sBody = sBody & "," & dRead("tb1_J0066")
                    sBody = sBody & "," & dRead("tb1_J0071")
                    sBody = sBody & "," & dRead("tb1_J0072")
                    sBody = sBody & "," & dRead("tb1_J0073")
                    sBody = sBody & "," & dRead("tb1_J0076")
                    sBody = sBody & "," & dRead("tb1_J0081")
                    sBody = sBody & "," & dRead("tb1_J0082")
                    sBody = sBody & "," & dRead("tb1_J0083")
                    sBody = sBody & "," & dRead("tb1_J0086")
                    sBody = sBody & "," & dRead("tb1_J0091")
                    sBody = sBody & "," & dRead("tb1_J0092")
                    sBody = sBody & "," & dRead("tb1_J0093")
                    sBody = sBody & "," & dRead("tb1_J0096")

                    sBody = sBody & "," & dRead("tb1_J0101")
                    sBody = sBody & "," & dRead("tb1_J0102")
                    sBody = sBody & "," & dRead("tb1_J0103")
                    sBody = sBody & "," & dRead("tb1_J0106")
                    sBody = sBody & "," & dRead("tb1_J0111")
                    sBody = sBody & "," & dRead("tb1_J0112")
                    sBody = sBody & "," & dRead("tb1_J0113")
                    sBody = sBody & "," & dRead("tb1_J0114")
                    sBody = sBody & "," & dRead("tb1_J0115")
                    sBody = sBody & "," & dRead("tb1_J0121")
                    sBody = sBody & "," & dRead("tb1_J0122")
                    sBody = sBody & "," & dRead("tb1_J0123")
                    sBody = sBody & "," & dRead("tb1_J0124")
                    sBody = sBody & "," & dRead("tb1_J0125")
                    sBody = sBody & "," & dRead("tb1_J0132")
                    sBody = sBody & "," & dRead("tb1_J0142")
                    sBody = sBody & "," & dRead("tb1_J0151")
                    sBody = sBody & "," & dRead("tb1_J0152")
                    sBody = sBody & "," & dRead("tb1_J0153")
                    sBody = sBody & "," & dRead("tb1_J0154")
                    sBody = sBody & "," & dRead("tb1_J0155")
                    sBody = sBody & "," & dRead("tb1_J0161")
                    sBody = sBody & "," & dRead("tb1_J0162")
                    sBody = sBody & "," & dRead("tb1_J0163")
                    sBody = sBody & "," & dRead("tb1_J0164")
                    sBody = sBody & "," & dRead("tb1_J0165")

                    sBody = sBody & "," & dRead("tb1_J0171")
                    sBody = sBody & "," & dRead("tb1_J0172")
                    sBody = sBody & "," & dRead("tb1_J0173")
                    sBody = sBody & "," & dRead("tb1_J0174")
                    sBody = sBody & "," & dRead("tb1_J0175")
                    sBody = sBody & "," & dRead("tb1_J0181")
                    sBody = sBody & "," & dRead("tb1_J0182")
                    sBody = sBody & "," & dRead("tb1_J0183")
                    sBody = sBody & "," & dRead("tb1_J0184")
                    sBody = sBody & "," & dRead("tb1_J0185")
                    sBody = sBody & "," & dRead("tb1_J0191")
                    sBody = sBody & "," & dRead("tb1_J0192")
                    sBody = sBody & "," & dRead("tb1_J0193")
                    sBody = sBody & "," & dRead("tb1_J0194")
                    sBody = sBody & "," & dRead("tb1_J0195")
                    sBody = sBody & "," & dRead("tb1_J0201")
                    sBody = sBody & "," & dRead("tb1_J0202")
                    sBody = sBody & "," & dRead("tb1_J0203")
                    sBody = sBody & "," & dRead("tb1_J0204")
                    sBody = sBody & "," & dRead("tb1_J0205")

                    ' CNM_CUT is applied to each finished detail line before it is written; the
                    ' header line is written without it.
                    w_writer.WriteLine(CNM_CUT(sBody))
                    ' Incremented only after the line is written, so rno counts rows actually in
                    ' the file.
                    rno += 1

                End While


            End If


            ' This is the normal close path; clearing bOut afterwards stops Finally from closing
            ' the writer a second time.
            w_writer.Close()
            bOut = False

        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed to the message and the
            ' original kept as InnerException. Finally still runs before the new exception leaves
            ' the method.
            Throw New Exception("JY0500CV " + ex.Message, ex)
        Finally

            '後処理
            If bOut = True Then
                'CSVライターをクローズ
                w_writer.Close()
                ' Reached only when an exception left the writer open.
                bOut = False
            End If
            '明細が0件なら、ゼロバイトファイルをデリート（いちおう、このロジックを入れる。2014/3/8(fpddata.jcsv.vb)）
            If rno = 0 And System.IO.File.Exists(pPATH) Then
                ' A file holding only the header row is removed here, so callers find no file for
                ' an empty export, and JISCNT is left unchanged. After a failure with some rows
                ' already written, rno is above zero, so the partial file stays and its rows are
                ' still added to JISCNT.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates across calls, so it totals the rows written over several
                ' exports.
                JISCNT = JISCNT + rno
            End If

            ' The reader is disposed last, after the file has been handled, whether or not an
            ' exception occurred.
            If dRead IsNot Nothing Then : dRead.Dispose() : dRead = Nothing : End If

        End Try

        ' Only reached when no exception escaped, so the caller never receives False; failures
        ' arrive as exceptions instead.
        JY0500CV = True

    End Function

End Class
