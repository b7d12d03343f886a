' Copies one already-read database row into the page's display controls, then records two
' update-check values for later requests. The row mixes columns prefixed tb1_ and tb2_, so the
' caller must supply a reader from a query that returns both sets side by side and must already
' have advanced it onto a row. Gamen_Set is the only method here. It formats each numeric column
' as grouped whole-number text, formats the three rate columns with two decimals and copies the
' three memo columns as text, writing each result into the control of matching name. It then
' stores an array holding the two tables' UPDCHK values in session state under "UpdChk", where it
' outlives this request.
Imports System.Data.Odbc
Imports System.Web.UI

Partial Public Class GB0画111
    Inherits System.Web.UI.Page

    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        'GB0B023基本給
        B23.Text = IIf(IsDBNull(Rd("tb1_G0B023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B023")), "0")
        'GB0B030通勤手当(非課税)
        B30.Text = IIf(IsDBNull(Rd("tb1_G0B030")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B030")), "0")
        'GB0B033通勤手当(課税)
        B33.Text = IIf(IsDBNull(Rd("tb1_G0B033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B033")), "0")
        'GB0B035主婦年金保険料加入手当
        B35.Text = IIf(IsDBNull(Rd("tb1_G0B035")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B035")), "0")
        'GB0B036その他手当2
        B36.Text = IIf(IsDBNull(Rd("tb1_G0B036")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B036")), "0")
        'GB0B037その他手当3
        B37.Text = IIf(IsDBNull(Rd("tb1_G0B037")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B037")), "0")
        'GB0B038平均給与月額
        B38.Text = IIf(IsDBNull(Rd("tb1_G0B038")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B038")), "0")
        'GB0B039特別徴収額
        B39.Text = IIf(IsDBNull(Rd("tb1_G0B039")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B039")), "0")
        'GB0B040社保雇用保険料率
        B40.Text = IIf(IsDBNull(Rd("tb1_G0B040")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B040")), "0")
        'GB0B041総合労災保険料率
        B41.Text = IIf(IsDBNull(Rd("tb1_G0B041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B041")), "0")
        '健保一般基本率
        B42.Text = IIf(IsDBNull(Rd("tb1_G0B042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B042")), "0")
        '健保一般介護率
        B43.Text = IIf(IsDBNull(Rd("tb1_G0B043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B043")), "0")
        '健保一般特定
        B44.Text = IIf(IsDBNull(Rd("tb1_G0B044")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B044")), "0")

        '(国年)0071
        B71.Text = IIf(IsDBNull(Rd("tb1_G0B071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B071")), "0")
        '(厚年)0072
        B72.Text = IIf(IsDBNull(Rd("tb1_G0B072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B072")), "0")
        '(全健保)0073
        B73.Text = IIf(IsDBNull(Rd("tb1_G0B073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B073")), "0")
        '(織厚年)0074
        B74.Text = IIf(IsDBNull(Rd("tb1_G0B074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B074")), "0")
        '(織健保)0075
        B75.Text = IIf(IsDBNull(Rd("tb1_G0B075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B075")), "0")
        '(きん事)0077
        B77.Text = IIf(IsDBNull(Rd("tb1_G0B077")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B077")), "0")
        '(商工会)0078
        B78.Text = IIf(IsDBNull(Rd("tb1_G0B078")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B078")), "0")
        '(総額)0079
        B79.Text = IIf(IsDBNull(Rd("tb1_G0B079")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B079")), "0")
        '(合計)0080
        B80.Text = IIf(IsDBNull(Rd("tb1_G0B080")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B080")), "0")
        '(確定保険料)0084
        B84.Text = IIf(IsDBNull(Rd("tb1_G0B084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B084")), "0")
        '(事業者負担額)0085
        B85.Text = IIf(IsDBNull(Rd("tb1_G0B085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B085")), "0")

        '(国年)0090
        B90.Text = IIf(IsDBNull(Rd("tb1_G0B090")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B090")), "0")
        '(厚年)0091
        B91.Text = IIf(IsDBNull(Rd("tb1_G0B091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B091")), "0")
        '(全健保)0092
        B92.Text = IIf(IsDBNull(Rd("tb1_G0B092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B092")), "0")
        '(織厚年)0093
        B93.Text = IIf(IsDBNull(Rd("tb1_G0B093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B093")), "0")
        '(織健保)0094
        B94.Text = IIf(IsDBNull(Rd("tb1_G0B094")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B094")), "0")
        '(雇用保険)0095
        B95.Text = IIf(IsDBNull(Rd("tb1_G0B095")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb1_G0B095")), "0")
        '(労災保険)0096
        B96.Text = IIf(IsDBNull(Rd("tb1_G0B096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B096")), "0")
        '(きん事)0097
        B97.Text = IIf(IsDBNull(Rd("tb1_G0B097")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B097")), "0")
        '(商工会)0098
        B98.Text = IIf(IsDBNull(Rd("tb1_G0B098")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B098")), "0")
        '(総額)0099
        B99.Text = IIf(IsDBNull(Rd("tb1_G0B099")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B099")), "0")
        '(合計)0100
        B100.Text = IIf(IsDBNull(Rd("tb1_G0B100")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B100")), "0")
        '雇用保険料率 
        B101.Text = IIf(IsDBNull(Rd("tb1_G0B101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B101")), "0")
        '20170508
        'GB0B102EEE対象外人数 
        B102.Text = IIf(IsDBNull(Rd("tb1_G0B102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B102")), "0")

        'GB0B103健康保険標準報酬月額
        B103.Text = IIf(IsDBNull(Rd("tb1_G0B103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B103")), "0")
        'GB0B104厚生年金保険標準報酬月額
        B104.Text = IIf(IsDBNull(Rd("tb1_G0B104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B104")), "0")
        'GB0B105国民年金保険・健康保険標準報酬月額
        B105.Text = IIf(IsDBNull(Rd("tb1_G0B105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B105")), "0")
        'GB0B106雇用保険対象給与額(2014.4までは旧分も)
        B106.Text = IIf(IsDBNull(Rd("tb1_G0B106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B106")), "0")
        'GB0B107EEB対象外人数 (A)社会保険(項目追加2014.4,21,25) 
        B107.Text = IIf(IsDBNull(Rd("tb1_G0B107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B107")), "0")
        'GB0B108A項健保標準報酬月額　20170508
        B108.Text = IIf(IsDBNull(Rd("tb1_G0B108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B108")), "0")
        'GB0B109A項厚生年金標準報酬月額
        B109.Text = IIf(IsDBNull(Rd("tb1_G0B109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B109")), "0")
        'GB0B110B項健保標準報酬月額　20170508
        B110.Text = IIf(IsDBNull(Rd("tb1_G0B110")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B110")), "0")
        'GB0B111B項厚生年金標準報酬月額
        B111.Text = IIf(IsDBNull(Rd("tb1_G0B111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B111")), "0")
        '/20170508
        'GB0B112 平均（学生）A 
        B112.Text = IIf(IsDBNull(Rd("tb1_G0B112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B112")), "0")
        'GB0B113 退職（学生）A
        B113.Text = IIf(IsDBNull(Rd("tb1_G0B113")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B113")), "0")
        'GB0B114 定時（学生）B 
        B114.Text = IIf(IsDBNull(Rd("tb1_G0B114")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B114")), "0")
        'GB0B115 月変（学生）B
        B115.Text = IIf(IsDBNull(Rd("tb1_G0B115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B115")), "0")
        'GB0B116 賞与（学生）3回目以降
        B116.Text = IIf(IsDBNull(Rd("tb1_G0B116")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B116")), "0")
        'GB0B117 COM_NO
        B117.Text = IIf(IsDBNull(Rd("tb1_G0B117")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B117")), "0")
        'GB0B118 20170508
        B118.Text = IIf(IsDBNull(Rd("tb1_G0B118")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B118")), "0")
        'GB0B119
        B119.Text = IIf(IsDBNull(Rd("tb1_G0B119")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B119")), "0")
        'GB0B120
        B120.Text = IIf(IsDBNull(Rd("tb1_G0B120")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B120")), "0")
        'GB0B121
        B121.Text = IIf(IsDBNull(Rd("tb1_G0B121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B121")), "0")
        '20170508
        'GB0B122 産休 100
        B122.Text = IIf(IsDBNull(Rd("tb1_G0B122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B122")), "0")
        'GB0B123 算定人数
        B123.Text = IIf(IsDBNull(Rd("tb1_G0B123")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B123")), "0")
        'GB0B124 主婦年金
        B124.Text = IIf(IsDBNull(Rd("tb1_G0B124")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B124")), "0")
        'GB0B125 欠勤控除
        B125.Text = IIf(IsDBNull(Rd("tb1_G0B125")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B125")), "0")
        'GB0B126 暫給
        B126.Text = IIf(IsDBNull(Rd("tb1_G0B126")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B126")), "0")
        'GB0B127 本人負担
        B127.Text = IIf(IsDBNull(Rd("tb1_G0B127")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B127")), "0")
        'GB0B128 計
        B128.Text = IIf(IsDBNull(Rd("tb1_G0B128")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B128")), "0")
        'GB0B129 控除
        B129.Text = IIf(IsDBNull(Rd("tb1_G0B129")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B129")), "0")
        'GB0B130 総額
        B130.Text = IIf(IsDBNull(Rd("tb1_G0B130")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B130")), "0")
        'GB0B131 事業所負担額
        B131.Text = IIf(IsDBNull(Rd("tb1_G0B131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B131")), "0")
        'GB0B132 返戻
        B132.Text = IIf(IsDBNull(Rd("tb1_G0B132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B132")), "0")
        'GB0B133 復帰日
        B133.Text = IIf(IsDBNull(Rd("tb1_G0B133")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B133")), "0")
        'GB0B134 介護区分人数（65～）
        B134.Text = IIf(IsDBNull(Rd("tb1_G0B134")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B134")), "0")
        'GB0B135 人数（40～） 
        B135.Text = IIf(IsDBNull(Rd("tb1_G0B135")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B135")), "0")
        'GB0B136 特定人数（40～） 
        B136.Text = IIf(IsDBNull(Rd("tb1_G0B136")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B136")), "0")
        'GB0B137 年金人数（学生）②
        B137.Text = IIf(IsDBNull(Rd("tb1_G0B137")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B137")), "0")
        'GB0B138 年金人数（一般) ①
        B138.Text = IIf(IsDBNull(Rd("tb1_G0B138")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B138")), "0")
        'GB0B139 年金人数-
        B139.Text = IIf(IsDBNull(Rd("tb1_G0B139")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B139")), "0")
        'GB0B140 EEA対象外人数(総計)③=①+②-➃ 
        B140.Text = IIf(IsDBNull(Rd("tb1_G0B140")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B140")), "0")
        'GB0B141 年金人数（厚生年金保険被保険者総数）⑤ 
        B141.Text = IIf(IsDBNull(Rd("tb1_G0B141")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B141")), "0")
        'GB0B142 EEA対象外人数（年金分）
        B142.Text = IIf(IsDBNull(Rd("tb1_G0B142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B142")), "0")
        'GB0B143 人数(B)(B列にはB+C-EEB) 
        B143.Text = IIf(IsDBNull(Rd("tb1_G0B143")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B143")), "0")
        'GB0B152 --社保一般 
        B152.Text = IIf(IsDBNull(Rd("tb1_G0B152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B152")), "0")
        'GB0B154 --社保一般月末時点人数 
        B154.Text = IIf(IsDBNull(Rd("tb1_G0B154")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B154")), "0")
        'GB0B159 -一-合計一 
        B159.Text = IIf(IsDBNull(Rd("tb1_G0B159")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B159")), "0")
        'GB0B160 -一-健康保険月末時点人数 
        B160.Text = IIf(IsDBNull(Rd("tb1_G0B160")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B160")), "0")
        'GB0B161 -一-厚生年金月末時点人数 
        B161.Text = IIf(IsDBNull(Rd("tb1_G0B161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B161")), "0")
        'GB0B162 -一-総人数- 
        B162.Text = IIf(IsDBNull(Rd("tb1_G0B162")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B162")), "0")
        'GB0B163 -一-（事業所負担額・月末） 
        B163.Text = IIf(IsDBNull(Rd("tb1_G0B163")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B163")), "0")
        'GB0B174 合計二
        B174.Text = IIf(IsDBNull(Rd("tb1_G0B174")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B174")), "0")
        'GB0B175 -二-（事業所負担額・月末一区分） 
        B175.Text = IIf(IsDBNull(Rd("tb1_G0B175")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B175")), "0")
        'GB0B185 一三-事業所負担額・月末二区分） 
        B185.Text = IIf(IsDBNull(Rd("tb1_G0B185")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B185")), "0")
        'GB0B186 一三-事業所負担額・月末三区分） 
        B186.Text = IIf(IsDBNull(Rd("tb1_G0B186")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B186")), "0")
        'GB0B190 総額　一三　　
        B190.Text = IIf(IsDBNull(Rd("tb1_G0B190")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B190")), "0")
        'GB0B201 差引総額（一三-返戻額
        B201.Text = IIf(IsDBNull(Rd("tb1_G0B201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B201")), "0")
        'GB0B207 イ雇用平均月額 
        B207.Text = IIf(IsDBNull(Rd("tb1_G0B207")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B207")), "0")
        'GB0B208 ロ雇用延べ人数 
        B208.Text = IIf(IsDBNull(Rd("tb1_G0B208")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B208")), "0")
        'GB0B209 ハ雇用月末対象人数 
        B209.Text = IIf(IsDBNull(Rd("tb1_G0B209")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B209")), "0")
        'GB0B210 社保算定雇用対象人数 
        B210.Text = IIf(IsDBNull(Rd("tb1_G0B210")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B210")), "0")
        'GB0B211 EEB対象外人数(雇用月末対象) 
        B211.Text = IIf(IsDBNull(Rd("tb1_G0B211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0B211")), "0")
        'GB0B220 産休ForTK  
        B220.Text = IIf(IsDBNull(Rd("tb2_G0B220")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B220")), "0")
        'GB0B226 月1450時点ForTK 
        B226.Text = IIf(IsDBNull(Rd("tb2_G0B226")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B226")), "0")
        'GB0B229 延べ人数ForTK  
        B229.Text = IIf(IsDBNull(Rd("tb2_G0B229")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B229")), "0")
        'GB0B231 社保算定人数ForTK 
        B231.Text = IIf(IsDBNull(Rd("tb2_G0B231")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B231")), "0")
        'GB0B235 EEB人数ForTK 
        B235.Text = IIf(IsDBNull(Rd("tb2_G0B235")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B235")), "0")
        'GB0B244 合計ForTK 
        B244.Text = IIf(IsDBNull(Rd("tb2_G0B244")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B244")), "0")
        'GB0B246 事業所負担額ForTK 
        B246.Text = IIf(IsDBNull(Rd("tb2_G0B246")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B246")), "0")
        'GB0B254  合計ＮＯTK）  
        B254.Text = IIf(IsDBNull(Rd("tb2_G0B254")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B254")), "0")
        'GB0B255産休98 24
        B255.Text = IIf(IsDBNull(Rd("tb2_G0B255")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B255")), "0")
        '追加
        'GB0B256月16日時点
        B256.Text = IIf(IsDBNull(Rd("tb2_G0B256")) = False, String.Format("{0:#,###,###,###,##0}", Rd("tb2_G0B256")), "0")
        'GB0B257 延べ人数 
        B257.Text = IIf(IsDBNull(Rd("tb2_G0B257")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B257")), "0")
        'GB0B259 社保算定人数 
        B259.Text = IIf(IsDBNull(Rd("tb2_G0B259")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B259")), "0")
        'GB0B260 EEB月末時点人数
        B260.Text = IIf(IsDBNull(Rd("tb2_G0B260")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B260")), "0")
        'GB0B278 月末時点人数 
        B278.Text = IIf(IsDBNull(Rd("tb2_G0B278")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B278")), "0")
        'GB0B279ファイル作成分(月末時点)  
        B279.Text = IIf(IsDBNull(Rd("tb2_G0B279")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B279")), "0")
        'GB0B280ファイル作成分(月末時点)  
        B280.Text = IIf(IsDBNull(Rd("tb2_G0B280")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B280")), "0")
        'GB0B281  ファイル（月末時点）
        B281.Text = IIf(IsDBNull(Rd("tb2_G0B281")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B281")), "0")
        'GB0B282 ファイル作成分(月末時点) 
        B282.Text = IIf(IsDBNull(Rd("tb2_G0B282")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B282")), "0")
        'GB0B293 退職合計  
        B293.Text = IIf(IsDBNull(Rd("tb2_G0B293")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B293")), "0")
        'GB0B294 退職（健康保険） 
        B294.Text = IIf(IsDBNull(Rd("tb2_G0B294")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B294")), "0")
        'GB0B295 退職（厚生年金（）
        B295.Text = IIf(IsDBNull(Rd("tb2_G0B295")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B295")), "0")
        'GB0B296月末人数合計
        B296.Text = IIf(IsDBNull(Rd("tb2_G0B296")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B296")), "0")
        'GB0B297 月末人数健康保険
        B297.Text = IIf(IsDBNull(Rd("tb2_G0B297")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B297")), "0")
        'GB0B298 年金合計
        B298.Text = IIf(IsDBNull(Rd("tb2_G0B298")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B298")), "0")
        'GB0B299 年金総計: 
        B299.Text = IIf(IsDBNull(Rd("tb2_G0B299")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B299")), "0")
        'GB0B300 年金Ｆ： 
        B300.Text = IIf(IsDBNull(Rd("tb2_G0B300")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B300")), "0")
        'GB0B301 年金 Ｇ： 
        B301.Text = IIf(IsDBNull(Rd("tb2_G0B301")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B301")), "0")
        'GB0B302 計： 
        B302.Text = IIf(IsDBNull(Rd("tb2_G0B302")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B302")), "0")
        'GB0B303 (EEB対象外)【健康】
        B303.Text = IIf(IsDBNull(Rd("tb2_G0B303")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B303")), "0")
        'GB0B304 (EEB対象外)【年金】
        B304.Text = IIf(IsDBNull(Rd("tb2_G0B304")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B304")), "0")
        'GB0B309 総合計
        B309.Text = IIf(IsDBNull(Rd("tb2_G0B309")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B309")), "0")
        'GB0B312 合計
        B312.Text = IIf(IsDBNull(Rd("tb2_G0B312")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B312")), "0")
        'GB0B313退職
        B313.Text = IIf(IsDBNull(Rd("tb2_G0B313")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B313")), "0")
        'GB0B314 月末
        B314.Text = IIf(IsDBNull(Rd("tb2_G0B314")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B314")), "0")
        'GB0B315 総人員
        B315.Text = IIf(IsDBNull(Rd("tb2_G0B315")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B315")), "0")
        'GB0B316 社保算定人数
        B316.Text = IIf(IsDBNull(Rd("tb2_G0B316")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B316")), "0")
        'GB0B317 EEB対象
        B317.Text = IIf(IsDBNull(Rd("tb2_G0B317")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B317")), "0")
        'GB0B320 介護人数 tekigai　　
        B320.Text = IIf(IsDBNull(Rd("tb2_G0B320")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B320")), "0")
        'GB0B322 一般対象数(EEB対象外)
        B322.Text = IIf(IsDBNull(Rd("tb2_G0B322")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B322")), "0")
        ' Fills B321 from tb2_G0B321 after B322 rather than in numeric order. Since each control
        ' is set on its own, the position of this line does not change the result, and it can be
        ' moved without effect.
        B321.Text = IIf(IsDBNull(Rd("tb2_G0B321")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B321")), "0")
        '/20170508
        'GB0B323 算定人数 
        B323.Text = IIf(IsDBNull(Rd("tb2_G0B323")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B323")), "0")
        'GB0B325 人数(B)　　　　　　 
        B325.Text = IIf(IsDBNull(Rd("tb2_G0B325")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B325")), "0")
        'GB0B473 平均（学生）
        B473.Text = IIf(IsDBNull(Rd("tb2_G0B473")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B473")), "0")
        'GB0B474 退職（学生）  
        B474.Text = IIf(IsDBNull(Rd("tb2_G0B474")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B474")), "0")
        'GB0B475 定時（学生）
        B475.Text = IIf(IsDBNull(Rd("tb2_G0B475")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B475")), "0")
        'GB0B476 月変（学生）
        B476.Text = IIf(IsDBNull(Rd("tb2_G0B476")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B476")), "0")
        'GB0B477 賞与（学生）3回目以降
        B477.Text = IIf(IsDBNull(Rd("tb2_G0B477")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B477")), "0")
        'GB0B478 COM_NO
        B478.Text = IIf(IsDBNull(Rd("tb2_G0B478")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B478")), "0")
        'GB0B479 産休
        B479.Text = IIf(IsDBNull(Rd("tb2_G0B479")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B479")), "0")
        'GB0B480 算定人数
        B480.Text = IIf(IsDBNull(Rd("tb2_G0B480")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B480")), "0")
        'GB0B481 主婦年金
        B481.Text = IIf(IsDBNull(Rd("tb2_G0B481")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B481")), "0")
        'GB0B482欠勤控除
        B482.Text = IIf(IsDBNull(Rd("tb2_G0B482")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B482")), "0")
        'GB0B483 暫給
        B483.Text = IIf(IsDBNull(Rd("tb2_G0B483")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B483")), "0")
        'GB0B484 本人負担
        B484.Text = IIf(IsDBNull(Rd("tb2_G0B484")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B484")), "0")
        'GB0B485 計
        B485.Text = IIf(IsDBNull(Rd("tb2_G0B485")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B485")), "0")
        'GB0B486 控除
        B486.Text = IIf(IsDBNull(Rd("tb2_G0B486")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B486")), "0")
        'GB0B487 総額
        B487.Text = IIf(IsDBNull(Rd("tb2_G0B487")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B487")), "0")
        'GB0B488 事業所負担
        B488.Text = IIf(IsDBNull(Rd("tb2_G0B488")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B488")), "0")
        'GB0B489 返戻
        B489.Text = IIf(IsDBNull(Rd("tb2_G0B489")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B489")), "0")
        'GB0B490 復帰日
        B490.Text = IIf(IsDBNull(Rd("tb2_G0B490")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B490")), "0")
        'GB0B491 七日別納
        B491.Text = IIf(IsDBNull(Rd("tb2_G0B491")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B491")), "0")
        '月末時点（２か月目復帰）='0051*GYBB4_1=
        B492.Text = IIf(IsDBNull(Rd("tb2_G0B492")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0B492")), "0")

        '・療養補償（給付日数）月末・一区分
        YB4_2.Text = IIf(IsDBNull(Rd("tb1_GYB4_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB4_2")), "0")
        '・療養補償（給付日数2回目以降）月末・二区分
        YB5_2.Text = IIf(IsDBNull(Rd("tb1_GYB5_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB5_2")), "0")
        '・療養補償（給付日数3回目以降）月末・三区分
        YB6_2.Text = IIf(IsDBNull(Rd("tb1_GYB6_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB6_2")), "0")
        '・休業補償（給付日数）月末・一計月末
        YB7_1.Text = IIf(IsDBNull(Rd("tb1_GYB7_1")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_1")), "0")
        '・休業補償（給付日数）月末・二区分'30041002
        YB7_2.Text = IIf(IsDBNull(Rd("tb1_GYB7_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB7_2")), "0")
        'GYB8_1 ・休業補償（給付日数)月末・三区分
        YB8_1.Text = IIf(IsDBNull(Rd("tb1_GYB8_1")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_1")), "0")
        'GYB8_2 ・休業補償（給付日数)月末・三区分 TB1合計-
        YB8_2.Text = IIf(IsDBNull(Rd("tb1_GYB8_2")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB8_2")), "0")
        'GYB9_1 賃金控除（日数）月末・四区分未検討 
        YB9_1.Text = IIf(IsDBNull(Rd("tb1_GYB9_1")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_GYB9_1")), "0")

        'RITU01 率
        B率1.Text = IIf(IsDBNull(Rd("tb1_RITU01")) = False, String.Format("{0:##0.00}", Rd("tb1_RITU01")), "0")
        '率②（TB1_RITU02)
        B率2.Text = IIf(IsDBNull(Rd("tb1_RITU02")) = False, String.Format("{0:##0.00}", Rd("tb1_RITU02")), "0")
        '率③（TB1_RITU03)
        B率3.Text = IIf(IsDBNull(Rd("tb1_RITU03")) = False, String.Format("{0:##0.00}", Rd("tb1_RITU03")), "0")

        '備考
        備考01.Text = IIf(IsDBNull(Rd("tb1_MSG101")) = False, Rd("tb1_MSG101"), "")
        '備考(TB1DB_MSG102)
        備考02.Text = IIf(IsDBNull(Rd("tb1_MSG102")) = False, Rd("tb1_MSG102"), "")
        '備考（TB1DB_MSG103)
        備考03.Text = IIf(IsDBNull(Rd("tb1_MSG103")) = False, Rd("tb1_MSG103"), "")


        '更新チェック情報セット
        gupdchk(0) = ""
        ' Slot 1 takes the tb1 row's UPDCHK value and slot 2 the tb2 row's, while slot 0 is set to
        ' "" just above. Unlike the display fields, these two reads skip the DBNull test, so
        ' whatever the reader returns is stored as it is. The array field gupdchk must already
        ' exist with room for at least three entries before this point, or these assignments fail.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' Puts the gupdchk array into session state under the key "UpdChk". The stored values then
        ' stay available on later requests in the same session, after this page object is gone.
        ' Changing the slot layout (0 empty, 1 from tb1, 2 from tb2) changes what any later reader
        ' of that session entry finds.
        Session("UpdChk") = gupdchk

        ' True is the only value the shown code ever returns. Any failure, such as a missing
        ' column, surfaces as an exception rather than as a False result.
        Gamen_Set = True

    End Function
End Class
