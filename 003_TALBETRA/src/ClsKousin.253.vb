' Copies qualifying JISY08F21F rows for the current year (gﾈﾝﾄﾞ) and prefecture number
' (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) into JISY07WK under DIV+30, adding totals looked up through Refer2. A select
' reads source rows with DIV 1 to 30. For each row read, one insert is built and run through
' db.ExecuteSql while the reader is still open. The function returns True when the loop finishes
' and otherwise throws, so callers never receive False.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' JISY:= KF721 込
    ''' </summary>
    Public Function J060111Z更21(ByVal gikbn1 As Integer) As Boolean

        ' SQL文
        Dim wSQL As String

        Dim dtJISYO As OdbcDataReader = Nothing

        ' Only the end of the Try sets True, and every failure is rethrown, so a normal return is
        ' always True.
        J060111Z更21 = False

        wSQL = "select "
        wSQL = wSQL & " tb1.NENDO as tb1_NENDO"
        wSQL = wSQL & ",tb1.TUKI as tb1_TUKI"
        wSQL = wSQL & ",tb1.TCD as tb1_TCD"
        wSQL = wSQL & ",tb1.HCD as tb1_HCD"
        wSQL = wSQL & ",tb1.DIV as tb1_DIV"
        wSQL = wSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        wSQL = wSQL & ",tb1.J0001 as tb1_J0001"
        wSQL = wSQL & ",tb1.J0002 as tb1_J0002"
        wSQL = wSQL & ",tb1.J0003 as tb1_J0003"
        wSQL = wSQL & ",tb1.J0004 as tb1_J0004"
        wSQL = wSQL & ",tb1.J0010 as tb1_J0010"
        wSQL = wSQL & ",tb1.J0017 as tb1_J0017"
        wSQL = wSQL & ",tb1.J0011 as tb1_J0011"
        wSQL = wSQL & ",tb1.J0014 as tb1_J0014"
        wSQL = wSQL & " from JISY08F21F as tb1"
        ' NENDO is compared as quoted text, while TCD and HCD are embedded as bare numbers.
        wSQL = wSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        wSQL = wSQL & " " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' gikbn1 is embedded as a literal and acts as a switch: 0 keeps only rows for insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps rows whose insurer has SEL = 1 in 保険者マスタ. Any other value
        ' matches neither branch, so nothing is selected.
        wSQL = wSQL & " " & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & "  " & gikbn1.ToString() & " = 0) or ("
        wSQL = wSQL & " (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString() & "= 1))"
        wSQL = wSQL & " " & " and " & " tb1.J0010<>" & "''"
        ' Source rows are limited to DIV 1 to 30, so the inserted rows use DIV 31 to 60.
        wSQL = wSQL & " " & " and " & " tb1.HCD between " & "300" & " and " & "887"
        wSQL = wSQL & " " & " and " & " tb1.DIV between " & "01" & " and " & "30"
        ' A row is kept if its own J0011 is nonzero or if the partner row with the same keys at
        ' DIV+30 has a nonzero J0011.
        wSQL = wSQL & " " & " and " & " (tb1.J0011<>0"
        wSQL = wSQL & " " & " or " & " ("
        wSQL = wSQL & " (" & "select J0011 from JISY08F21F where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30"
        wSQL = wSQL & ")" & " <>" & "0" & "))" & " "

        Try
            dtJISYO = db.ExecuteSql2(wSQL)
            If dtJISYO.HasRows Then

                Do Until dtJISYO.Read = False

                    wSQL = "insert into JISY07WK("
                    wSQL = wSQL & "  " & "NENDO"
                    wSQL = wSQL & " ,TUKI"
                    wSQL = wSQL & " ,TCD"
                    wSQL = wSQL & " ,HCD"

                    wSQL = wSQL & " ,DIV"
                    wSQL = wSQL & " ,CHKKEY"
                    wSQL = wSQL & " ,J0001"

                    wSQL = wSQL & " ,J0002"
                    wSQL = wSQL & " ,J0003"
                    wSQL = wSQL & " ,J0004"
                    wSQL = wSQL & " ,J0040"
                    wSQL = wSQL & " ,J0041"
                    wSQL = wSQL & " ,J0042"
                    wSQL = wSQL & " ,J0044"
                    wSQL = wSQL & " ,J0045"
                    wSQL = wSQL & " ,J0341"
                    wSQL = wSQL & " ,J0345"
                    wSQL = wSQL & " ,J0641"
                    wSQL = wSQL & " ,J0645"
                    wSQL = wSQL & " ,J0041SORT"
                    wSQL = wSQL & ")"
                    wSQL = wSQL & " values("

                    ' Single quotes in text values are doubled before embedding. A null TUKI is
                    ' written as SQL null instead of as a quoted string.
                    wSQL = wSQL & " '" & dtJISYO("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    wSQL = wSQL & "," & IIf(IsDBNull(dtJISYO("tb1_TUKI")) = True, "null", "'" & dtJISYO("tb1_TUKI").ToString().Replace("'", "''") & "'")
                    wSQL = wSQL & "," & dtJISYO("tb1_TCD").ToString()
                    wSQL = wSQL & "," & dtJISYO("tb1_HCD").ToString()
                    ' + binds tighter than &, so with Option Strict Off DIV is added numerically:
                    ' DIV 5 is written as '35'.
                    wSQL = wSQL & "," & "'" & dtJISYO("tb1_DIV") + 30 & "'"
                    ' The new key is the first 15 characters of CHKKEY followed by DIV+30, so DIV
                    ' 5 appends 35. A CHKKEY shorter than 15 characters makes Substring throw,
                    ' which ends the loop through the Catch.
                    wSQL = wSQL & "," & "'" & dtJISYO("tb1_CHKKEY").ToString().Substring(0, 15).Replace("'", "''") & dtJISYO("tb1_DIV") + 30 & "'"
                    wSQL = wSQL & "," & "'" & dtJISYO("tb1_J0001").ToString().Replace("'", "''") & "'"
                    wSQL = wSQL & "," & "'" & dtJISYO("tb1_J0002").ToString().Replace("'", "''") & "'"
                    wSQL = wSQL & "," & "'" & dtJISYO("tb1_J0003").ToString().Replace("'", "''") & "'"
                    wSQL = wSQL & "," & "'" & dtJISYO("tb1_J0004").ToString().Replace("'", "''") & "'"
                    ' J0010 is stored as J0040.
                    wSQL = wSQL & "," & "'" & dtJISYO("tb1_J0010").ToString().Replace("'", "''") & "'"

                    ' J0041 is the J0011-J0014 value from the JISY08KF721 row with KBN 7211Z at
                    ' DIV, plus the same value at DIV+30. Both additions run before the &
                    ' concatenation.
                    wSQL = wSQL & "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dtJISYO("tb1_NENDO") & "'" & " And TCD = " & dtJISYO("tb1_TCD") & " And HCD = " & dtJISYO("tb1_HCD") & " And DIV = " & dtJISYO("tb1_DIV") & " And KBN = '7211Z'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dtJISYO("tb1_NENDO") & "'" & " And TCD = " & dtJISYO("tb1_TCD") & " And HCD = " & dtJISYO("tb1_HCD") & " And DIV = " & dtJISYO("tb1_DIV") + 30 & " And KBN = '7211Z'", "") + 0
                    wSQL = wSQL & ",0"

                    ' J0044 is J0017 plus zero, written as quoted text.
                    wSQL = wSQL & "," & "'" & dtJISYO("tb1_J0017") + 0 & "'"
                    wSQL = wSQL & ",0"

                    ' J0341 uses the same two-row sum with KBN 7212Z, and J0641 below uses 7213Z.
                    wSQL = wSQL & "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dtJISYO("tb1_NENDO") & "'" & " And TCD = " & dtJISYO("tb1_TCD") & " And HCD = " & dtJISYO("tb1_HCD") & " And DIV = " & dtJISYO("tb1_DIV") & " And KBN = '7212Z'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dtJISYO("tb1_NENDO") & "'" & " And TCD = " & dtJISYO("tb1_TCD") & " And HCD = " & dtJISYO("tb1_HCD") & " And DIV = " & dtJISYO("tb1_DIV") + 30 & " And KBN = '7212Z'", "") + 0
                    wSQL = wSQL & ",0"

                    wSQL = wSQL & "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dtJISYO("tb1_NENDO") & "'" & " And TCD = " & dtJISYO("tb1_TCD") & " And HCD = " & dtJISYO("tb1_HCD") & " And DIV = " & dtJISYO("tb1_DIV") & " And KBN = '7213Z'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & dtJISYO("tb1_NENDO") & "'" & " And TCD = " & dtJISYO("tb1_TCD") & " And HCD = " & dtJISYO("tb1_HCD") & " And DIV = " & dtJISYO("tb1_DIV") + 30 & " And KBN = '7213Z'", "") + 0
                    wSQL = wSQL & ",0"

                    ' J0041SORT is this row's J0011 minus J0014, plus the J0011-J0014 value of the
                    ' F21F partner row at DIV+30.
                    wSQL = wSQL & "," & dtJISYO("tb1_J0011") - dtJISYO("tb1_J0014") + Refer2("JISY08F21F", "J0011-J0014", "NENDO = '" & dtJISYO("tb1_NENDO") & "'" & " And TCD = " & dtJISYO("tb1_TCD") & " And HCD = " & dtJISYO("tb1_HCD") & " And DIV = " & (dtJISYO("tb1_DIV") + 30), "") + 0
                    wSQL = wSQL & ");"

                    db.ExecuteSql(wSQL)

                Loop

            End If

            J060111Z更21 = True
        Catch ex As Exception
            ' The wrapped exception is prefixed with the function name and keeps the original as
            ' its inner exception.
            Throw New Exception("J060111Z更21 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the failure path.
            If dtJISYO IsNot Nothing Then
                dtJISYO.Dispose()
            End If
        End Try

    End Function

End Class
