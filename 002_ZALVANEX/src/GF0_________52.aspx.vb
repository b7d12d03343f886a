' Fills this page's text boxes from one row of an ODBC reader and saves that row's update-check
' values for a later request. Gamen_Set takes a reader the caller has already positioned on a row.
' It copies each numeric column into its box as a grouped integer string, with "0" for null, and
' copies three memo columns, with "" for null. Last, it puts five update-check values into gupdchk
' and stores that array in Session("UpdChk"). The row must expose columns named with the prefixes
' tb1_ through tb5_.
Imports System.Data.Odbc

Partial Public Class GF0画52
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Columns are read only by name, so the reader's column order does not matter, but every named
    ''' column must be present or the name lookup throws and no later line runs. Read is never
    ''' called here, so the caller must advance the reader to a row first. An exception part way
    ''' through leaves the earlier boxes filled and Session("UpdChk") untouched.
    ''' </summary>
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean

        'テキストボックスに読込データを設定（通常はD_2_Inputの設定）

        F65.Text = IIf(IsDBNull(Rd("tb1_G0F065")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F065")), "0")
        ' IIf evaluates all three of its arguments, so String.Format runs even when the column is
        ' DBNull, and its result is then discarded in favour of "0". A comma between digit
        ' placeholders turns on group separators, and the trailing 0 keeps a zero from printing as
        ' empty: 1234567 gives "1,234,567", 0 gives "0", and a fraction is rounded, so 1234.6
        ' gives "1,235". The longer pattern here and the shorter one above give the same text,
        ' because digits beyond the placeholders are still written: 12345678901 gives
        ' "12,345,678,901" under either.
        F71.Text = IIf(IsDBNull(Rd("tb1_G0F071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F071")), "0")
        F77.Text = IIf(IsDBNull(Rd("tb1_G0F077")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F077")), "0")
        F83.Text = IIf(IsDBNull(Rd("tb1_G0F083")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F083")), "0")
        F90.Text = IIf(IsDBNull(Rd("tb1_G0F090")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F090")), "0")
        F97.Text = IIf(IsDBNull(Rd("tb1_G0F097")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F097")), "0")
        ' The lines run in groups of six whose column numbers step by 6 and then by 7 (F66, F72,
        ' F78, F84, F91, F98). Within each group the first and fourth columns use the shorter
        ' pattern, which differs only by unused placeholders.
        F66.Text = IIf(IsDBNull(Rd("tb1_G0F066")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F066")), "0")
        F72.Text = IIf(IsDBNull(Rd("tb1_G0F072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F072")), "0")
        F78.Text = IIf(IsDBNull(Rd("tb1_G0F078")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F078")), "0")
        F84.Text = IIf(IsDBNull(Rd("tb1_G0F084")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F084")), "0")
        F91.Text = IIf(IsDBNull(Rd("tb1_G0F091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F091")), "0")
        F98.Text = IIf(IsDBNull(Rd("tb1_G0F098")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F098")), "0")
        F67.Text = IIf(IsDBNull(Rd("tb1_G0F067")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F067")), "0")
        F73.Text = IIf(IsDBNull(Rd("tb1_G0F073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F073")), "0")
        F79.Text = IIf(IsDBNull(Rd("tb1_G0F079")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F079")), "0")
        F85.Text = IIf(IsDBNull(Rd("tb1_G0F085")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F085")), "0")
        F92.Text = IIf(IsDBNull(Rd("tb1_G0F092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F092")), "0")
        F99.Text = IIf(IsDBNull(Rd("tb1_G0F099")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F099")), "0")
        F68.Text = IIf(IsDBNull(Rd("tb1_G0F068")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F068")), "0")
        F74.Text = IIf(IsDBNull(Rd("tb1_G0F074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F074")), "0")
        F80.Text = IIf(IsDBNull(Rd("tb1_G0F080")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F080")), "0")
        F86.Text = IIf(IsDBNull(Rd("tb1_G0F086")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F086")), "0")
        F93.Text = IIf(IsDBNull(Rd("tb1_G0F093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F093")), "0")
        F100.Text = IIf(IsDBNull(Rd("tb1_G0F100")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F100")), "0")
        F69.Text = IIf(IsDBNull(Rd("tb1_G0F069")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F069")), "0")
        F75.Text = IIf(IsDBNull(Rd("tb1_G0F075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F075")), "0")
        F81.Text = IIf(IsDBNull(Rd("tb1_G0F081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F081")), "0")
        F87.Text = IIf(IsDBNull(Rd("tb1_G0F087")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F087")), "0")
        F94.Text = IIf(IsDBNull(Rd("tb1_G0F094")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F094")), "0")
        F101.Text = IIf(IsDBNull(Rd("tb1_G0F101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F101")), "0")
        ' Columns F120 to F131 keep the same groups of six, but with consecutive numbers instead
        ' of the 6 and 7 steps.
        F120.Text = IIf(IsDBNull(Rd("tb1_G0F120")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F120")), "0")
        F121.Text = IIf(IsDBNull(Rd("tb1_G0F121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F121")), "0")
        F122.Text = IIf(IsDBNull(Rd("tb1_G0F122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F122")), "0")
        F123.Text = IIf(IsDBNull(Rd("tb1_G0F123")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F123")), "0")
        F124.Text = IIf(IsDBNull(Rd("tb1_G0F124")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F124")), "0")
        F125.Text = IIf(IsDBNull(Rd("tb1_G0F125")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F125")), "0")
        F126.Text = IIf(IsDBNull(Rd("tb1_G0F126")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F126")), "0")
        F127.Text = IIf(IsDBNull(Rd("tb1_G0F127")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F127")), "0")
        F128.Text = IIf(IsDBNull(Rd("tb1_G0F128")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F128")), "0")
        F129.Text = IIf(IsDBNull(Rd("tb1_G0F129")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F129")), "0")
        F130.Text = IIf(IsDBNull(Rd("tb1_G0F130")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F130")), "0")
        F131.Text = IIf(IsDBNull(Rd("tb1_G0F131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F131")), "0")
        ' The tb1 group F70 to F102 comes after F120 to F131. Each line writes a different box, so
        ' the order of the assignments does not change the result.
        F70.Text = IIf(IsDBNull(Rd("tb1_G0F070")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F070")), "0")
        F76.Text = IIf(IsDBNull(Rd("tb1_G0F076")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F076")), "0")
        F82.Text = IIf(IsDBNull(Rd("tb1_G0F082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F082")), "0")
        F88.Text = IIf(IsDBNull(Rd("tb1_G0F088")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0F088")), "0")
        F95.Text = IIf(IsDBNull(Rd("tb1_G0F095")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F095")), "0")
        F102.Text = IIf(IsDBNull(Rd("tb1_G0F102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0F102")), "0")
        ' From here the values come from tb2-prefixed columns, in groups of three that step by 8
        ' (F516, F524, F532), with the shorter pattern on the first of each group. They are
        ' formatted the same way, and null likewise shows "0".
        F516.Text = IIf(IsDBNull(Rd("tb2_G0F516")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0F516")), "0")
        F524.Text = IIf(IsDBNull(Rd("tb2_G0F524")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F524")), "0")
        F532.Text = IIf(IsDBNull(Rd("tb2_G0F532")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F532")), "0")
        F517.Text = IIf(IsDBNull(Rd("tb2_G0F517")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0F517")), "0")
        F525.Text = IIf(IsDBNull(Rd("tb2_G0F525")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F525")), "0")
        F533.Text = IIf(IsDBNull(Rd("tb2_G0F533")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F533")), "0")
        F518.Text = IIf(IsDBNull(Rd("tb2_G0F518")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0F518")), "0")
        F526.Text = IIf(IsDBNull(Rd("tb2_G0F526")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F526")), "0")
        F534.Text = IIf(IsDBNull(Rd("tb2_G0F534")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F534")), "0")
        F519.Text = IIf(IsDBNull(Rd("tb2_G0F519")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0F519")), "0")
        F527.Text = IIf(IsDBNull(Rd("tb2_G0F527")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F527")), "0")
        F535.Text = IIf(IsDBNull(Rd("tb2_G0F535")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F535")), "0")
        F520.Text = IIf(IsDBNull(Rd("tb2_G0F520")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0F520")), "0")
        F528.Text = IIf(IsDBNull(Rd("tb2_G0F528")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F528")), "0")
        F536.Text = IIf(IsDBNull(Rd("tb2_G0F536")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F536")), "0")
        F521.Text = IIf(IsDBNull(Rd("tb2_G0F521")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0F521")), "0")
        F529.Text = IIf(IsDBNull(Rd("tb2_G0F529")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F529")), "0")
        F537.Text = IIf(IsDBNull(Rd("tb2_G0F537")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F537")), "0")
        F522.Text = IIf(IsDBNull(Rd("tb2_G0F522")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0F522")), "0")
        F530.Text = IIf(IsDBNull(Rd("tb2_G0F530")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F530")), "0")
        F538.Text = IIf(IsDBNull(Rd("tb2_G0F538")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F538")), "0")
        F523.Text = IIf(IsDBNull(Rd("tb2_G0F523")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0F523")), "0")
        F531.Text = IIf(IsDBNull(Rd("tb2_G0F531")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F531")), "0")
        F539.Text = IIf(IsDBNull(Rd("tb2_G0F539")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0F539")), "0")
        備考１01.Text = IIf(IsDBNull(Rd("tb1_MSG301")) = False, Rd("tb1_MSG301"), "")
        備考１02.Text = IIf(IsDBNull(Rd("tb1_MSG302")) = False, Rd("tb1_MSG302"), "")
        備考１03.Text = IIf(IsDBNull(Rd("tb1_MSG303")) = False, Rd("tb1_MSG303"), "")

        '********************************************************************************************************************
        '排他制御用の更新チェック用データ取得＂を最後に発生
        '********************************************************************************************************************
        gupdchk(0) = ""
        ' Unlike the display columns, these five are read without a DBNull check, so the array
        ' holds whatever the reader returns for them. Index 0 is set to "" and not read from the
        ' row, so tb1 through tb5 map to indices 1 through 5.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        gupdchk(3) = Rd("tb3_UPDCHK")
        gupdchk(4) = Rd("tb4_UPDCHK")
        gupdchk(5) = Rd("tb5_UPDCHK")        '画面で保持しているdt更新チェック用配列を次の処理（更新等）で使用するため、セッションに格納
        ' Session state holds the values this screen was built from, so a later postback, such as
        ' an update, can read them back. Another call to Gamen_Set in the same session replaces
        ' the stored array.
        Session("UpdChk") = gupdchk

        ' True is the only value returned; a failure shows up as an exception instead of False.
        Return True

    End Function

End Class
