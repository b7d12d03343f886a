Imports System.Data.SqlClient
Imports System.Math
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JISYに「Y09001」レコードを登録する
    ''' </summary>
    Public Function DJIY09001(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim cmdSQL As String
        Dim JI9年度 As String
        Dim ITM As Integer
        DJIY09001 = False

        Try

            If IsNothing(JISYFDW2) Then Exit Function

            cmdSQL = ""

            For ITM = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, ITM) Is Nothing Then Exit For
                If JISYFDW2(0, ITM) = "" Then Exit For
                JI9年度 = (Val(JISYFDW2(0, ITM)) + 2000).ToString("0000") & "0101"
                JI9年度 = DateTime.Parse(JI9年度.Substring(0, 4) & "/" & JI9年度.Substring(4, 2) & "/" & JI9年度.Substring(6, 2))
                If JISYFDW2(7, ITM) = "Y09001" And JI9年度 >= g開始年度 And JI9年度 <= g終了年度 Then
                    Dim JIY10SQLCOLUMN1 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim JIY10SQLCOLUMN2 As String = "00"
                    Dim KEY As String = DateTime.Parse(JI9年度).ToString("yyyy") & "000000" & JIY10SQLCOLUMN1 & Val(JISYFDW2(2, ITM)).ToString("000") & Integer.Parse(JIY10SQLCOLUMN2).ToString("00")

                    If ワーク有(JISYFDW2(2, ITM), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") Then

                        cmdSQL = ""
                        cmdSQL = cmdSQL & "UPDATE JISY10"
                        cmdSQL = cmdSQL & "   SET "
                        cmdSQL = cmdSQL & "NENDO = '" & JI9年度 & "'" '                 NVARCHAR(10)    NOT NULL DEFAULT '' --    |年度(YYYY0000) 
                        cmdSQL = cmdSQL & ",TUKI = null"
                        cmdSQL = cmdSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '                NVARCHAR(10)    NOT NULL DEFAULT '000000000000' -- |都道府県番号 
                        cmdSQL = cmdSQL & ",HCD = " & Val(JISYFDW2(2, ITM)).ToString("000") '         NVARCHAR(10)    NOT NULL DEFAULT '000' --      |保険者番号 
                        cmdSQL = cmdSQL & ",DIV = " & "00" '           NVARCHAR(10)    NOT NULL DEFAULT '00' --       0:歯科入力用 00 
                        cmdSQL = cmdSQL & ",CHKKEY = '" & KEY & "'" '         NVARCHAR(10)    NOT NULL DEFAULT '00' --       |集計データキー 
                        cmdSQL = cmdSQL & ",J0051 = " & Val(JISYFDW2(8, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0002：位置検査件数 (削除) 
                        cmdSQL = cmdSQL & ",J0061 = " & Val(JISYFDW2(9, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0003：位置検査点数 (削除)
                        cmdSQL = cmdSQL & ",J0071 = " & Val(JISYFDW2(10, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0004：位置検査単価 (削除)
                        cmdSQL = cmdSQL & ",J0081 = " & Val(JISYFDW2(11, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0005：治療群補正件数
                        cmdSQL = cmdSQL & ",J0082 = " & Val(JISYFDW2(12, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0006：治療群補正点数
                        cmdSQL = cmdSQL & ",J0111 = " & Val(JISYFDW2(13, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0007：治療群補正後の件数 (削除)
                        cmdSQL = cmdSQL & ",J0121 = " & Val(JISYFDW2(14, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0008：治療群補正後の点数 (削除)
                        cmdSQL = cmdSQL & ",J0131 = " & Val(JISYFDW2(15, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0009：初診・再診データ件数
                        cmdSQL = cmdSQL & ",J0132 = " & Val(JISYFDW2(16, ITM)) / 100000000 '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0010：初診・再診データ点数
                        cmdSQL = cmdSQL & ",J0133 = " & Val(JISYFDW2(17, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0011：初診・再診データ単価 (削除)
                        cmdSQL = cmdSQL & ",J0161 = " & Val(JISYFDW2(18, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0014：除外診療件数
                        cmdSQL = cmdSQL & ",J0162 = " & Val(JISYFDW2(19, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0015：除外診療点数
                        cmdSQL = cmdSQL & ",J0211 = " & Val(JISYFDW2(20, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0016：除外政令番号
                        cmdSQL = cmdSQL & ",J0221 = " & Val(JISYFDW2(21, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0017：補正対象となった件数(小計)
                        cmdSQL = cmdSQL & ",J0231 = " & Val(JISYFDW2(22, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0018：補正対象となった点数(小計)
                        cmdSQL = cmdSQL & ",J0232 = " & Val(JISYFDW2(23, ITM)) / 100000000 '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0019：補正対象となった点数(小計)
                        cmdSQL = cmdSQL & ",J0233 = " & Val(JISYFDW2(24, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0020：補正対象となった単価(小計) 
                        cmdSQL = cmdSQL & ",J0261 = " & Val(JISYFDW2(25, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0023：対象外診療件数
                        cmdSQL = cmdSQL & ",J0262 = " & Val(JISYFDW2(26, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0024：対象外診療点数
                        cmdSQL = cmdSQL & ",J0311 = " & Val(JISYFDW2(27, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0025：対象外政令番号
                        cmdSQL = cmdSQL & ",J0321 = " & Val(JISYFDW2(28, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0032：被保険者数
                        cmdSQL = cmdSQL & ",J0331 = " & Val(JISYFDW2(29, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0033：総医療費計(件数)
                        cmdSQL = cmdSQL & ",J0332 = " & Val(JISYFDW2(30, ITM)) / 100000000 '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0034：総医療費計(点数)
                        cmdSQL = cmdSQL & ",J0333 = " & Val(JISYFDW2(31, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0035：総医療費計(単価) 
                        cmdSQL = cmdSQL & ",J0361 = " & Val(JISYFDW2(32, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0038：一般分計(件数)
                        cmdSQL = cmdSQL & ",J0362 = " & Val(JISYFDW2(33, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0039：一般分計(点数)
                        cmdSQL = cmdSQL & ",J0411 = " & Val(JISYFDW2(34, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0040：70-74歳(件数)
                        cmdSQL = cmdSQL & ",J0421 = " & Val(JISYFDW2(35, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0041：70-74歳(被保険者数)
                        cmdSQL = cmdSQL & ",J0431 = " & Val(JISYFDW2(36, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0042：70-74歳(日数)
                        cmdSQL = cmdSQL & ",J0432 = " & Val(JISYFDW2(37, ITM)) / 100000000 '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0043：70-74歳(点数)
                        cmdSQL = cmdSQL & ",J0433 = " & Val(JISYFDW2(38, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0044：70-74歳(単価) 
                        cmdSQL = cmdSQL & ",J0461 = " & Val(JISYFDW2(39, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0048：総額対象支給分(件数)
                        cmdSQL = cmdSQL & ",J0462 = " & Val(JISYFDW2(40, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0049：総額対象支給分(点数)
                        cmdSQL = cmdSQL & ",J0511 = " & Val(JISYFDW2(41, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0050：総額対象不支給分(件数)
                        cmdSQL = cmdSQL & ",J0521 = " & Val(JISYFDW2(42, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0051：総額対象不支給分(点数)
                        cmdSQL = cmdSQL & ",J0531 = " & Val(JISYFDW2(43, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0052：総額対象外支給分(件数)
                        cmdSQL = cmdSQL & ",J0532 = " & Val(JISYFDW2(44, ITM)) / 100000000 '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0053：総額対象外支給分(点数)
                        cmdSQL = cmdSQL & ",J0533 = " & Val(JISYFDW2(45, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0054：総額対象外支給分(単価) 
                        cmdSQL = cmdSQL & ",J0561 = " & Val(JISYFDW2(46, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0060：治療者総医療費(件数)
                        cmdSQL = cmdSQL & ",J0562 = " & Val(JISYFDW2(47, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0061：治療者総医療費(点数)
                        cmdSQL = cmdSQL & ",SEL = " & "0" '           NVARCHAR(2)    NOT NULL DEFAULT  '0' --       0：当シミュレーション対象、1：対象外
                        cmdSQL = cmdSQL & ",CDATE = " & "'" & Date.Today & "'" '            DATE(10,0)          DEFAULT TS "'0000-00-00'"  -- '処理年月日
                        cmdSQL = cmdSQL & " WHERE "
                        cmdSQL = cmdSQL & "CHKKEY = '" & KEY & "'" '         NVARCHAR(10)    NOT NULL DEFAULT '00' --       |集計データキー 

                        If dbj.ExecuteSql5(cmdSQL) <= 0 Then

                            cmdSQL = ""
                            cmdSQL = cmdSQL & "Insert Into JISY10"
                            cmdSQL = cmdSQL & "  ("
                            cmdSQL = cmdSQL & "NENDO"
                            cmdSQL = cmdSQL & ",TUKI"
                            cmdSQL = cmdSQL & ",TCD"
                            cmdSQL = cmdSQL & ",HCD"
                            cmdSQL = cmdSQL & ",DIV"
                            cmdSQL = cmdSQL & ",CHKKEY"
                            cmdSQL = cmdSQL & ",J0051"
                            cmdSQL = cmdSQL & ",J0061"
                            cmdSQL = cmdSQL & ",J0071"
                            cmdSQL = cmdSQL & ",J0081"
                            cmdSQL = cmdSQL & ",J0082"
                            cmdSQL = cmdSQL & ",J0111"
                            cmdSQL = cmdSQL & ",J0121"
                            cmdSQL = cmdSQL & ",J0131"
                            cmdSQL = cmdSQL & ",J0132"
                            cmdSQL = cmdSQL & ",J0133"
                            cmdSQL = cmdSQL & ",J0161"
                            cmdSQL = cmdSQL & ",J0162"
                            cmdSQL = cmdSQL & ",J0211"
                            cmdSQL = cmdSQL & ",J0221"
                            cmdSQL = cmdSQL & ",J0231"
                            cmdSQL = cmdSQL & ",J0232"
                            cmdSQL = cmdSQL & ",J0233"
                            cmdSQL = cmdSQL & ",J0261"
                            cmdSQL = cmdSQL & ",J0262"
                            cmdSQL = cmdSQL & ",J0311"
                            cmdSQL = cmdSQL & ",J0321"
                            cmdSQL = cmdSQL & ",J0331"
                            cmdSQL = cmdSQL & ",J0332"
                            cmdSQL = cmdSQL & ",J0333"
                            cmdSQL = cmdSQL & ",J0361"
                            cmdSQL = cmdSQL & ",J0362"
                            cmdSQL = cmdSQL & ",J0411"
                            cmdSQL = cmdSQL & ",J0421"
                            cmdSQL = cmdSQL & ",J0431"
                            cmdSQL = cmdSQL & ",J0432"
                            cmdSQL = cmdSQL & ",J0433"
                            cmdSQL = cmdSQL & ",J0461"
                            cmdSQL = cmdSQL & ",J0462"
                            cmdSQL = cmdSQL & ",J0511"
                            cmdSQL = cmdSQL & ",J0521"
                            cmdSQL = cmdSQL & ",J0531"
                            cmdSQL = cmdSQL & ",J0532"
                            cmdSQL = cmdSQL & ",J0533"
                            cmdSQL = cmdSQL & ",J0561"
                            cmdSQL = cmdSQL & ",J0562"
                            cmdSQL = cmdSQL & ",SEL"
                            cmdSQL = cmdSQL & ",CDATE"
                            cmdSQL = cmdSQL & ") Values  ("
                            cmdSQL = cmdSQL & " '" & JI9年度 & "'" '                 NVARCHAR(10)    NOT NULL DEFAULT '' --    |年度(YYYY0000) 
                            cmdSQL = cmdSQL & ", null"
                            cmdSQL = cmdSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '                NVARCHAR(10)    NOT NULL DEFAULT '000000000000' -- |都道府県番号 
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(2, ITM)).ToString("000") '         NVARCHAR(10)    NOT NULL DEFAULT '000' --      |保険者番号 
                            cmdSQL = cmdSQL & "," & "00" '           NVARCHAR(10)    NOT NULL DEFAULT '00' --       0:歯科入力用 00 
                            cmdSQL = cmdSQL & ",'" & KEY & "'" '         NVARCHAR(10)    NOT NULL DEFAULT '00' --       |集計データキー 
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(8, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0002：位置検査件数 (削除) 
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(9, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0003：位置検査点数 (削除)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(10, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0004：位置検査単価 (削除)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(11, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0005：治療群補正件数
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(12, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0006：治療群補正点数
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(13, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0007：治療群補正後の件数 (削除)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(14, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0008：治療群補正後の点数 (削除)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(15, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0009：初診・再診データ件数
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(16, ITM)) / 100000000 '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0010：初診・再診データ点数
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(17, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0011：初診・再診データ単価 (削除)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(18, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0014：除外診療件数
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(19, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0015：除外診療点数
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(20, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0016：除外政令番号
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(21, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0017：補正対象となった件数(小計)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(22, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0018：補正対象となった点数(小計)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(23, ITM)) / 100000000 '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0019：補正対象となった点数(小計)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(24, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0020：補正対象となった単価(小計) 
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(25, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0023：対象外診療件数
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(26, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0024：対象外診療点数
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(27, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0025：対象外政令番号
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(28, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0032：被保険者数
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(29, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0033：総医療費計(件数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(30, ITM)) / 100000000 '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0034：総医療費計(点数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(31, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0035：総医療費計(単価) 
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(32, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0038：一般分計(件数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(33, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0039：一般分計(点数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(34, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0040：70-74歳(件数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(35, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0041：70-74歳(被保険者数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(36, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0042：70-74歳(日数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(37, ITM)) / 100000000 '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0043：70-74歳(点数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(38, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0044：70-74歳(単価) 
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(39, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0048：総額対象支給分(件数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(40, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0049：総額対象支給分(点数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(41, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0050：総額対象不支給分(件数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(42, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0051：総額対象不支給分(点数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(43, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0052：総額対象外支給分(件数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(44, ITM)) / 100000000 '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0053：総額対象外支給分(点数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(45, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0054：総額対象外支給分(単価) 
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(46, ITM)) '        NVARCHAR(10)    NOT NULL DEFAULT  '0' --       0060：治療者総医療費(件数)
                            cmdSQL = cmdSQL & "," & Val(JISYFDW2(47, ITM)) '        NVARCHAR(16)    NOT NULL DEFAULT  '0' --       0061：治療者総医療費(点数)
                            cmdSQL = cmdSQL & "," & "0" '           NVARCHAR(2)    NOT NULL DEFAULT  '0' --       0：当シミュレーション対象、1：対象外
                            cmdSQL = cmdSQL & ", '" & Date.Today & "'" '            DATE(10,0)          DEFAULT TS "'0000-00-00'"  -- '処理年月日
                            cmdSQL = cmdSQL & ")"
                            dbj.ExecuteSql5(cmdSQL)
                        End If
                    End If

                End If
            Next ITM


        Catch ex As Exception
            Throw New Exception("DJIY09001 " & ex.Message, ex)
        End Try
        DJIY09001 = True
    End Function

End Class
