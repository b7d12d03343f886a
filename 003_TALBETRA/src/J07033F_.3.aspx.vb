Imports System.Data.Odbc

Partial Public Class J07033F画
    Inherits System.Web.UI.Page

#Region "画面項目設定"
    ''' <summary>
    ''' 画面の明細部項目設定を行う
    ''' </summary>
    ''' <param name="Rd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        '----------------------------------------------------------
        '区分 01
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 1 Then
            '区分（項目ID100000)
            DIV01.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000101.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001001.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001101.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001201.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001301.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001401.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001501.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001601.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001701.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001801.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001901.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
            ' --------------------------------- 2次調書 ---------------------------------------------
            ' UPD 2016.03.23 START
            '人件費算出方法（項目ID100031)
            J0151.Text = CStr(IIf(IsDBNull(Rd("tb2_J0151")) = False, String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0"))
            '正規職員数（項目ID100101)
            J1501.Text = CStr(IIf(IsDBNull(Rd("tb2_J1501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0"))
            '非常勤職員数（項目ID100102)
            J1502.Text = CStr(IIf(IsDBNull(Rd("tb2_J1502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0"))
            '人件費（2年目）正規職員（項目ID100151)
            J1503.Text = CStr(IIf(IsDBNull(Rd("tb2_J1503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0"))
            '人件費（2年目）非常勤職員（項目ID100152)
            J1504.Text = CStr(IIf(IsDBNull(Rd("tb2_J1504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0"))
            '人件費（2年目）(A-1小計）（項目ID100153)
            J1505.Text = CStr(IIf(IsDBNull(Rd("tb2_J1505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0"))
            '人件費（2年目）(A-2小計）（項目ID100154)
            J1506.Text = CStr(IIf(IsDBNull(Rd("tb2_J1506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0"))
            '人件費（2年目）（項目ID100155)
            J1508.Text = CStr(IIf(IsDBNull(Rd("tb2_J1508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0"))
            '事業費（初年度）（項目ID100156)
            J1509.Text = CStr(IIf(IsDBNull(Rd("tb2_J1509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0"))
            '正規職員数（項目ID100201)
            J2501.Text = CStr(IIf(IsDBNull(Rd("tb2_J2501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0"))
            '非常勤職員数（項目ID100202)
            J2502.Text = CStr(IIf(IsDBNull(Rd("tb2_J2502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0"))
            '人件費（2年目）正規職員（項目ID100251)
            J2503.Text = CStr(IIf(IsDBNull(Rd("tb2_J2503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0"))
            '人件費（2年目）非常勤職員（項目ID100252)
            J2504.Text = CStr(IIf(IsDBNull(Rd("tb2_J2504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0"))
            '人件費（2年目）(A-1小計）（項目ID100253)
            J2505.Text = CStr(IIf(IsDBNull(Rd("tb2_J2505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0"))
            '人件費（2年目）(A-2小計）（項目ID100254)
            J2506.Text = CStr(IIf(IsDBNull(Rd("tb2_J2506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0"))
            '人件費（2年目）（項目ID100255)
            J2508.Text = CStr(IIf(IsDBNull(Rd("tb2_J2508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0"))
            '事業費（次年度）（項目ID100256)
            J2509.Text = CStr(IIf(IsDBNull(Rd("tb2_J2509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0"))
            '正規職員数（項目ID100301)
            J3501.Text = CStr(IIf(IsDBNull(Rd("tb2_J3501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0"))
            '非常勤職員数（項目ID100302)
            J3502.Text = CStr(IIf(IsDBNull(Rd("tb2_J3502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0"))
            '人件費（2年目）正規職員（項目ID100351)
            J3503.Text = CStr(IIf(IsDBNull(Rd("tb2_J3503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0"))
            '人件費（2年目）非常勤職員（項目ID100352)
            J3504.Text = CStr(IIf(IsDBNull(Rd("tb2_J3504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0"))
            '人件費（2年目）(A-1小計）（項目ID100353)
            J3505.Text = CStr(IIf(IsDBNull(Rd("tb2_J3505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0"))
            '人件費（2年目）(A-2小計）（項目ID100354)
            J3508.Text = CStr(IIf(IsDBNull(Rd("tb2_J3508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0"))
            '人件費（2年目）（項目ID100355)
            J3509.Text = CStr(IIf(IsDBNull(Rd("tb2_J3509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0"))
            '正規職員数（項目ID100401)
            J4501.Text = CStr(IIf(IsDBNull(Rd("tb2_J4501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0"))
            '非常勤職員数（項目ID100402)
            J4502.Text = CStr(IIf(IsDBNull(Rd("tb2_J4502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0"))
            '人件費（2年目）正規職員（項目ID100451)
            J4503.Text = CStr(IIf(IsDBNull(Rd("tb2_J4503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0"))
            '人件費（2年目）非常勤職員（項目ID100452)
            J4504.Text = CStr(IIf(IsDBNull(Rd("tb2_J4504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0"))
            '人件費（2年目）(A-1小計）（項目ID100453)
            J4505.Text = CStr(IIf(IsDBNull(Rd("tb2_J4505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0"))
            '人件費（2年目）(A-2小計）（項目ID100454)
            J4508.Text = CStr(IIf(IsDBNull(Rd("tb2_J4508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0"))
            '人件費（2年目）（項目ID100455)
            J4509.Text = CStr(IIf(IsDBNull(Rd("tb2_J4509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0"))
            ' UPD 2016.03.23 E N D
            gupdchk(0) = ""
            ' Slot 0 is reset to an empty string, and slots 1 and 2 take the update-check values
            ' of the tb1_ and tb2_ sources for the division 1 row. This is done only in the
            ' division 1 branch, so rows for divisions 2 to 36 leave the array as it was. CStr has
            ' no IsDBNull guard here, unlike the display fields, so the method expects tb1_UPDCHK
            ' to be non-null.
            gupdchk(1) = CStr(Rd("tb1_UPDCHK"))
            ' The tb2_ update-check value is taken from the same division 1 row that filled the
            ' tb2_ display controls above. The division 1 row is the only one that supplies the
            ' tb2_ data to this page. Like slot 1, this conversion expects a non-null column.
            gupdchk(2) = CStr(Rd("tb2_UPDCHK"))
        End If

        '----------------------------------------------------------
        '区分 02
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 2 Then
            '区分（項目ID100000)
            DIV02.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000102.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001002.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001102.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001202.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001302.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001402.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001502.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001602.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001702.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001802.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001902.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If
        '----------------------------------------------------------
        '区分 03
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 3 Then
            '区分（項目ID100000)
            DIV03.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000103.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001003.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001103.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001203.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001303.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001403.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001503.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001603.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001703.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001803.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001903.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 04
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 4 Then
            '区分（項目ID100000)
            DIV04.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000104.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001004.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001104.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001204.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001304.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001404.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001504.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001604.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001704.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001804.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001904.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 05
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 5 Then
            '区分（項目ID100000)
            DIV05.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000105.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001005.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001105.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001205.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001305.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001405.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001505.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001605.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001705.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001805.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001905.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 06
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 6 Then
            '区分（項目ID100000)
            DIV06.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000106.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001006.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001106.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001206.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001306.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001406.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001506.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001606.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001706.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001806.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001906.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If
        '----------------------------------------------------------
        '区分 07
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 7 Then
            '区分（項目ID100000)
            DIV07.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000107.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001007.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001107.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001207.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001307.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001407.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001507.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001607.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001707.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001807.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001907.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 08
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 8 Then
            '区分（項目ID100000)
            DIV08.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000108.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001008.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001108.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001208.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001308.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001408.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001508.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001608.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001708.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001808.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001908.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 09
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 9 Then
            '区分（項目ID100000)
            DIV09.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000109.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001009.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001109.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001209.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001309.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001409.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001509.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001609.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001709.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001809.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001909.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 10
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 10 Then
            '区分（項目ID100000)
            DIV10.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000110.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001010.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001110.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001210.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001310.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001410.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001510.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001610.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001710.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001810.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001910.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If
        '----------------------------------------------------------
        '区分 11
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 11 Then
            '区分（項目ID100000)
            DIV11.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000111.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001011.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001111.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001211.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001311.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001411.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001511.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001611.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001711.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001811.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001911.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 12
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 12 Then
            '区分（項目ID100000)
            DIV12.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000112.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001012.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001112.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001212.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001312.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001412.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001512.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001612.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001712.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001812.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001912.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 13
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 13 Then
            '区分（項目ID100000)
            DIV13.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000113.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001013.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001113.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001213.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001313.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001413.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001513.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001613.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001713.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001813.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001913.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 14
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 14 Then
            '区分（項目ID100000)
            DIV14.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000114.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001014.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001114.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001214.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001314.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001414.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001514.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001614.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001714.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001814.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001914.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 15
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 15 Then
            '区分（項目ID100000)
            DIV15.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000115.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001015.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001115.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001215.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001315.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001415.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001515.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001615.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001715.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001815.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001915.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 16
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 16 Then
            '区分（項目ID100000)
            DIV16.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000116.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001016.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001116.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001216.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001316.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001416.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001516.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001616.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001716.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001816.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001916.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If
        '----------------------------------------------------------
        '区分 17
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 17 Then
            '区分（項目ID100000)
            DIV17.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000117.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001017.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001117.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001217.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001317.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001417.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001517.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001617.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001717.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001817.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001917.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 18
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 18 Then
            '区分（項目ID100000)
            DIV18.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000118.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001018.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001118.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001218.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001318.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001418.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001518.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001618.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001718.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001818.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001918.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        '----------------------------------------------------------
        '区分 19
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 19 Then
            '区分（項目ID100000)
            DIV19.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000119.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001019.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001119.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001219.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001319.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001419.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001519.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001619.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001719.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001819.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001919.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 20
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 20 Then
            '区分（項目ID100000)
            DIV20.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000120.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001020.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001120.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001220.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001320.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001420.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001520.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001620.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001720.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001820.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001920.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 21
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 21 Then
            '区分（項目ID100000)
            DIV21.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000121.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001021.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001121.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001221.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001321.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001421.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001521.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001621.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001721.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001821.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001921.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 22
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 22 Then
            '区分（項目ID100000)
            DIV22.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000122.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001022.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001122.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001222.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001322.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001422.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001522.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001622.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001722.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001822.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001922.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 23
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 23 Then
            '区分（項目ID100000)
            DIV23.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000123.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001023.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001123.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001223.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001323.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001423.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001523.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001623.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001723.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001823.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001923.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 24
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 24 Then
            '区分（項目ID100000)
            DIV24.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000124.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001024.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001124.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001224.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001324.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001424.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001524.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001624.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001724.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001824.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001924.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 25
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 25 Then
            '区分（項目ID100000)
            DIV25.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000125.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001025.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001125.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001225.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001325.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001425.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001525.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001625.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001725.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001825.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001925.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 26
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 26 Then
            '区分（項目ID100000)
            DIV26.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000126.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001026.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001126.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001226.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001326.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001426.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001526.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001626.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001726.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001826.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001926.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If
        '----------------------------------------------------------
        '区分 27
        '----------------------------------------------------------
        If Rd("tb1_DIV") = 27 Then
            '区分（項目ID100000)
            DIV27.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000127.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001027.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001127.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001227.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001327.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001427.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001527.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001627.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001727.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001827.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001927.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 28
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 28 Then
            '区分（項目ID100000)
            DIV28.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000128.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001028.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001128.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001228.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001328.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001428.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001528.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001628.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001728.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001828.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001928.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 29
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 29 Then
            '区分（項目ID100000)
            DIV29.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000129.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001029.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001129.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001229.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001329.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001429.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001529.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001629.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001729.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001829.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001929.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 30
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 30 Then
            '区分（項目ID100000)
            DIV30.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000130.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001030.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001130.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001230.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001330.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001430.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001530.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001630.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001730.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001830.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001930.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 31
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 31 Then
            '区分（項目ID100000)
            DIV31.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000131.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001031.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001131.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001231.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001331.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001431.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001531.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001631.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001731.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001831.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001931.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 32
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 32 Then
            '区分（項目ID100000)
            DIV32.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000132.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001032.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001132.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001232.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001332.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001432.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001532.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001632.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001732.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001832.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001932.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 33
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 33 Then
            '区分（項目ID100000)
            DIV33.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000133.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001033.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001133.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001233.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001333.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001433.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001533.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001633.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001733.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001833.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001933.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 34
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 34 Then
            '区分（項目ID100000)
            DIV34.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000134.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001034.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001134.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001234.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001334.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001434.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001534.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001634.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001734.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001834.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001934.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 35
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 35 Then
            '区分（項目ID100000)
            DIV35.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000135.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001035.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001135.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001235.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001335.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001435.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001535.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001635.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001735.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001835.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001935.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If

        ''----------------------------------------------------------
        ''区分 36
        ''----------------------------------------------------------
        If Rd("tb1_DIV") = 36 Then
            '区分（項目ID100000)
            DIV36.Text = CStr(IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0"))
            '予算項目コード（項目ID100001)
            J000136.Text = CStr(IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), ""))
            '全体事業量（項目ID100010)
            J001036.Text = CStr(IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), ""))
            ' UPD 2016.03.23 START
            '人件費（初年）（項目ID100011)
            J001136.Text = CStr(IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0"))
            '人件費（次年）（項目ID100012)
            J001236.Text = CStr(IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0"))
            '人件費（3年目）（項目ID100013)
            J001336.Text = CStr(IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0"))
            '人件費（4年目）（項目ID100014)
            J001436.Text = CStr(IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0"))
            '人件費（5年目）（項目ID100015)
            J001536.Text = CStr(IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0"))
            '人件費（6年目）（項目ID100016)
            J001636.Text = CStr(IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0"))
            '人件費（6年目）（ABC人件費計）
            J001736.Text = CStr(IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0"))
            '事業費（項目ID100019)
            J001836.Text = CStr(IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0"))
            '一般管理費（項目ID100020)
            J001936.Text = CStr(IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0"))
            ' UPD 2016.03.23 E N D
        End If
        ' The array is placed in Session on every call, whatever the division. When the row is not
        ' division 1, Session receives gupdchk as it stood before the call, for example as set by
        ' an earlier division 1 row. Other code can then read the update-check values from
        ' Session("UpdChk") on a later request, because page fields do not last from one request
        ' to the next.
        Session("UpdChk") = gupdchk

        ' This is the only Return in the method, so a call that finishes always gives True. The
        ' result does not report whether any division matched or whether any column was null. A
        ' failure, such as a non-null rule being broken above, reaches the caller as an exception
        ' and not as False.
        Return True
    End Function
#End Region

End Class
