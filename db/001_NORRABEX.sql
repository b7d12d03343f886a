-- NORRABEX（001_NORRABEX）だけが使う表：別添２／別添２－２（変更申請）。
-- 実績報告の JISKT02・JISKT22～225 は TALBETRA も使うので db/000_common.sql にある。
-- キー行は ClsMaeb.BET前 が作り（NENDO, TUKI, TCD, HCD, DIV, CHKKEY, SEL, CDATE）、BET期 が STUKI/ETUKI を書く。
-- UPDCHK は入力画面の楽観ロック（文字列で比べるので、作られたばかりの行は空文字）。
-- H#### は金額・人数（集計 ClsSum、入力画面、チェック ClsCheck、印刷 ClsPrint、CSV ClsCsvB2 が読み書きする）。
-- キー行だけの行も ClsCheck が「値 + 0」で比べるので 0 で始まる。

CREATE TABLE HENKT02 (
  PKSEQ serial PRIMARY KEY,
  NENDO date,
  TUKI date,
  TCD integer,
  HCD integer,
  DIV integer,
  CHKKEY varchar(17),
  SEL integer,
  CDATE timestamp,
  STUKI date,
  ETUKI date,
  UPDCHK varchar(20) DEFAULT '',
  H0004 numeric DEFAULT 0, H0005 numeric DEFAULT 0, H0014 numeric DEFAULT 0, H0015 numeric DEFAULT 0, H0024 numeric DEFAULT 0, H0034 numeric DEFAULT 0,
  H0061 numeric DEFAULT 0, H0062 numeric DEFAULT 0, H0063 numeric DEFAULT 0, H0064 numeric DEFAULT 0, H0065 numeric DEFAULT 0, H0071 numeric DEFAULT 0,
  H0072 numeric DEFAULT 0, H0073 numeric DEFAULT 0, H0074 numeric DEFAULT 0, H0075 numeric DEFAULT 0, H0081 numeric DEFAULT 0, H0082 numeric DEFAULT 0,
  H0083 numeric DEFAULT 0, H0084 numeric DEFAULT 0, H0085 numeric DEFAULT 0, H0091 numeric DEFAULT 0, H0092 numeric DEFAULT 0, H0093 numeric DEFAULT 0,
  H0094 numeric DEFAULT 0, H0095 numeric DEFAULT 0, H0101 numeric DEFAULT 0, H0102 numeric DEFAULT 0, H0103 numeric DEFAULT 0, H0105 numeric DEFAULT 0,
  H0121 numeric DEFAULT 0, H0122 numeric DEFAULT 0, H0123 numeric DEFAULT 0, H0124 numeric DEFAULT 0, H0141 numeric DEFAULT 0, H0142 numeric DEFAULT 0,
  H0143 numeric DEFAULT 0, H0144 numeric DEFAULT 0, H0145 numeric DEFAULT 0, H0294 numeric DEFAULT 0, H0295 numeric DEFAULT 0
);

CREATE TABLE HENKT22 (
  PKSEQ serial PRIMARY KEY,
  NENDO date,
  TUKI date,
  TCD integer,
  HCD integer,
  DIV integer,
  CHKKEY varchar(17),
  SEL integer,
  CDATE timestamp,
  STUKI date,
  ETUKI date,
  H0011 numeric DEFAULT 0, H0012 numeric DEFAULT 0, H0013 numeric DEFAULT 0, H0014 numeric DEFAULT 0, H0017 numeric DEFAULT 0, H0021 numeric DEFAULT 0,
  H0023 numeric DEFAULT 0, H0024 numeric DEFAULT 0, H0027 numeric DEFAULT 0, H0031 numeric DEFAULT 0, H0032 numeric DEFAULT 0, H0033 numeric DEFAULT 0,
  H0034 numeric DEFAULT 0, H0037 numeric DEFAULT 0, H0041 numeric DEFAULT 0, H0042 numeric DEFAULT 0, H0043 numeric DEFAULT 0, H0044 numeric DEFAULT 0,
  H0047 numeric DEFAULT 0, H0051 numeric DEFAULT 0, H0052 numeric DEFAULT 0, H0053 numeric DEFAULT 0, H0054 numeric DEFAULT 0, H0057 numeric DEFAULT 0,
  H0071 numeric DEFAULT 0, H0072 numeric DEFAULT 0, H0073 numeric DEFAULT 0, H0074 numeric DEFAULT 0, H0077 numeric DEFAULT 0, H0081 numeric DEFAULT 0,
  H0082 numeric DEFAULT 0, H0083 numeric DEFAULT 0, H0084 numeric DEFAULT 0, H0087 numeric DEFAULT 0, H0091 numeric DEFAULT 0, H0092 numeric DEFAULT 0,
  H0094 numeric DEFAULT 0, H0095 numeric DEFAULT 0, H0096 numeric DEFAULT 0, H0098 numeric DEFAULT 0, H0111 numeric DEFAULT 0, H0112 numeric DEFAULT 0,
  H0114 numeric DEFAULT 0, H0115 numeric DEFAULT 0, H0116 numeric DEFAULT 0, H0118 numeric DEFAULT 0, H0181 numeric DEFAULT 0, H0182 numeric DEFAULT 0,
  H0183 numeric DEFAULT 0, H0191 numeric DEFAULT 0, H0192 numeric DEFAULT 0, H0193 numeric DEFAULT 0, H0201 numeric DEFAULT 0, H0202 numeric DEFAULT 0,
  H0203 numeric DEFAULT 0, H0211 numeric DEFAULT 0, H0212 numeric DEFAULT 0, H0213 numeric DEFAULT 0, H0221 numeric DEFAULT 0, H0222 numeric DEFAULT 0,
  H0223 numeric DEFAULT 0, H0231 numeric DEFAULT 0, H0232 numeric DEFAULT 0, H0233 numeric DEFAULT 0, H0241 numeric DEFAULT 0, H0242 numeric DEFAULT 0,
  H0243 numeric DEFAULT 0, H0251 numeric DEFAULT 0, H0252 numeric DEFAULT 0, H0253 numeric DEFAULT 0, H0301 numeric DEFAULT 0, H0302 numeric DEFAULT 0,
  H0303 numeric DEFAULT 0, H0304 numeric DEFAULT 0, H0307 numeric DEFAULT 0
);

CREATE TABLE HENKT222 (
  PKSEQ serial PRIMARY KEY,
  NENDO date,
  TUKI date,
  TCD integer,
  HCD integer,
  DIV integer,
  CHKKEY varchar(17),
  SEL integer,
  CDATE timestamp,
  H0311 numeric DEFAULT 0, H0312 numeric DEFAULT 0, H0313 numeric DEFAULT 0, H0314 numeric DEFAULT 0, H0317 numeric DEFAULT 0, H0321 numeric DEFAULT 0,
  H0322 numeric DEFAULT 0, H0323 numeric DEFAULT 0, H0324 numeric DEFAULT 0, H0327 numeric DEFAULT 0, H0331 numeric DEFAULT 0, H0333 numeric DEFAULT 0,
  H0334 numeric DEFAULT 0, H0337 numeric DEFAULT 0, H0361 numeric DEFAULT 0, H0362 numeric DEFAULT 0, H0363 numeric DEFAULT 0, H0364 numeric DEFAULT 0,
  H0367 numeric DEFAULT 0, H0381 numeric DEFAULT 0, H0382 numeric DEFAULT 0, H0383 numeric DEFAULT 0, H0384 numeric DEFAULT 0, H0387 numeric DEFAULT 0,
  H0391 numeric DEFAULT 0, H0392 numeric DEFAULT 0, H0393 numeric DEFAULT 0, H0394 numeric DEFAULT 0, H0397 numeric DEFAULT 0, H0674 numeric DEFAULT 0,
  H0675 numeric DEFAULT 0, H0676 numeric DEFAULT 0, H0677 numeric DEFAULT 0, H0678 numeric DEFAULT 0, H0679 numeric DEFAULT 0, H0694 numeric DEFAULT 0,
  H0695 numeric DEFAULT 0, H0696 numeric DEFAULT 0, H0697 numeric DEFAULT 0, H0698 numeric DEFAULT 0, H0699 numeric DEFAULT 0, H0761 numeric DEFAULT 0,
  H0762 numeric DEFAULT 0, H0763 numeric DEFAULT 0, H0771 numeric DEFAULT 0, H0772 numeric DEFAULT 0, H0773 numeric DEFAULT 0, H0781 numeric DEFAULT 0,
  H0782 numeric DEFAULT 0, H0783 numeric DEFAULT 0, H0791 numeric DEFAULT 0, H0792 numeric DEFAULT 0, H0793 numeric DEFAULT 0, H0801 numeric DEFAULT 0,
  H0802 numeric DEFAULT 0, H0803 numeric DEFAULT 0, H0811 numeric DEFAULT 0, H0812 numeric DEFAULT 0, H0813 numeric DEFAULT 0, H0821 numeric DEFAULT 0,
  H0822 numeric DEFAULT 0, H0823 numeric DEFAULT 0, H0831 numeric DEFAULT 0, H0832 numeric DEFAULT 0, H0833 numeric DEFAULT 0, H1101 numeric DEFAULT 0,
  H1102 numeric DEFAULT 0, H1111 numeric DEFAULT 0, H1112 numeric DEFAULT 0
);

CREATE TABLE HENKT223 (
  PKSEQ serial PRIMARY KEY,
  NENDO date,
  TUKI date,
  TCD integer,
  HCD integer,
  DIV integer,
  CHKKEY varchar(17),
  SEL integer,
  CDATE timestamp,
  H0401 numeric DEFAULT 0, H0402 numeric DEFAULT 0, H0403 numeric DEFAULT 0, H0404 numeric DEFAULT 0, H0407 numeric DEFAULT 0, H0411 numeric DEFAULT 0,
  H0412 numeric DEFAULT 0, H0413 numeric DEFAULT 0, H0414 numeric DEFAULT 0, H0417 numeric DEFAULT 0, H0421 numeric DEFAULT 0, H0423 numeric DEFAULT 0,
  H0424 numeric DEFAULT 0, H0427 numeric DEFAULT 0, H0451 numeric DEFAULT 0, H0452 numeric DEFAULT 0, H0453 numeric DEFAULT 0, H0454 numeric DEFAULT 0,
  H0457 numeric DEFAULT 0, H0471 numeric DEFAULT 0, H0472 numeric DEFAULT 0, H0473 numeric DEFAULT 0, H0474 numeric DEFAULT 0, H0477 numeric DEFAULT 0,
  H0481 numeric DEFAULT 0, H0482 numeric DEFAULT 0, H0483 numeric DEFAULT 0, H0484 numeric DEFAULT 0, H0487 numeric DEFAULT 0, H0704 numeric DEFAULT 0,
  H0705 numeric DEFAULT 0, H0706 numeric DEFAULT 0, H0707 numeric DEFAULT 0, H0708 numeric DEFAULT 0, H0709 numeric DEFAULT 0, H0724 numeric DEFAULT 0,
  H0725 numeric DEFAULT 0, H0726 numeric DEFAULT 0, H0727 numeric DEFAULT 0, H0728 numeric DEFAULT 0, H0729 numeric DEFAULT 0, H0841 numeric DEFAULT 0,
  H0842 numeric DEFAULT 0, H0843 numeric DEFAULT 0, H0851 numeric DEFAULT 0, H0852 numeric DEFAULT 0, H0853 numeric DEFAULT 0, H0861 numeric DEFAULT 0,
  H0862 numeric DEFAULT 0, H0863 numeric DEFAULT 0, H0871 numeric DEFAULT 0, H0872 numeric DEFAULT 0, H0873 numeric DEFAULT 0, H0881 numeric DEFAULT 0,
  H0882 numeric DEFAULT 0, H0883 numeric DEFAULT 0, H0891 numeric DEFAULT 0, H0892 numeric DEFAULT 0, H0893 numeric DEFAULT 0, H0901 numeric DEFAULT 0,
  H0902 numeric DEFAULT 0, H0903 numeric DEFAULT 0, H0911 numeric DEFAULT 0, H0912 numeric DEFAULT 0, H0913 numeric DEFAULT 0, H1121 numeric DEFAULT 0,
  H1122 numeric DEFAULT 0, H1131 numeric DEFAULT 0, H1132 numeric DEFAULT 0
);

CREATE TABLE HENKT224 (
  PKSEQ serial PRIMARY KEY,
  NENDO date,
  TUKI date,
  TCD integer,
  HCD integer,
  DIV integer,
  CHKKEY varchar(17),
  SEL integer,
  CDATE timestamp,
  H0491 numeric DEFAULT 0, H0492 numeric DEFAULT 0, H0493 numeric DEFAULT 0, H0494 numeric DEFAULT 0, H0497 numeric DEFAULT 0, H0501 numeric DEFAULT 0,
  H0502 numeric DEFAULT 0, H0503 numeric DEFAULT 0, H0504 numeric DEFAULT 0, H0507 numeric DEFAULT 0, H0511 numeric DEFAULT 0, H0513 numeric DEFAULT 0,
  H0514 numeric DEFAULT 0, H0517 numeric DEFAULT 0, H0541 numeric DEFAULT 0, H0542 numeric DEFAULT 0, H0543 numeric DEFAULT 0, H0544 numeric DEFAULT 0,
  H0547 numeric DEFAULT 0, H0561 numeric DEFAULT 0, H0562 numeric DEFAULT 0, H0563 numeric DEFAULT 0, H0564 numeric DEFAULT 0, H0567 numeric DEFAULT 0,
  H0571 numeric DEFAULT 0, H0572 numeric DEFAULT 0, H0573 numeric DEFAULT 0, H0574 numeric DEFAULT 0, H0577 numeric DEFAULT 0, H0734 numeric DEFAULT 0,
  H0735 numeric DEFAULT 0, H0736 numeric DEFAULT 0, H0737 numeric DEFAULT 0, H0738 numeric DEFAULT 0, H0739 numeric DEFAULT 0, H0754 numeric DEFAULT 0,
  H0755 numeric DEFAULT 0, H0756 numeric DEFAULT 0, H0757 numeric DEFAULT 0, H0758 numeric DEFAULT 0, H0759 numeric DEFAULT 0, H0921 numeric DEFAULT 0,
  H0922 numeric DEFAULT 0, H0923 numeric DEFAULT 0, H0931 numeric DEFAULT 0, H0932 numeric DEFAULT 0, H0933 numeric DEFAULT 0, H0941 numeric DEFAULT 0,
  H0942 numeric DEFAULT 0, H0943 numeric DEFAULT 0, H0951 numeric DEFAULT 0, H0952 numeric DEFAULT 0, H0953 numeric DEFAULT 0, H0961 numeric DEFAULT 0,
  H0962 numeric DEFAULT 0, H0963 numeric DEFAULT 0, H0971 numeric DEFAULT 0, H0972 numeric DEFAULT 0, H0973 numeric DEFAULT 0, H0981 numeric DEFAULT 0,
  H0982 numeric DEFAULT 0, H0983 numeric DEFAULT 0, H0991 numeric DEFAULT 0, H0992 numeric DEFAULT 0, H0993 numeric DEFAULT 0, H1141 numeric DEFAULT 0,
  H1142 numeric DEFAULT 0, H1151 numeric DEFAULT 0, H1152 numeric DEFAULT 0
);

CREATE TABLE HENKT225 (
  PKSEQ serial PRIMARY KEY,
  NENDO date,
  TUKI date,
  TCD integer,
  HCD integer,
  DIV integer,
  CHKKEY varchar(17),
  SEL integer,
  CDATE timestamp,
  H1001 numeric DEFAULT 0, H1002 numeric DEFAULT 0, H1003 numeric DEFAULT 0, H1004 numeric DEFAULT 0, H1007 numeric DEFAULT 0, H1011 numeric DEFAULT 0,
  H1012 numeric DEFAULT 0, H1013 numeric DEFAULT 0, H1014 numeric DEFAULT 0, H1017 numeric DEFAULT 0, H1021 numeric DEFAULT 0, H1023 numeric DEFAULT 0,
  H1024 numeric DEFAULT 0, H1027 numeric DEFAULT 0, H1031 numeric DEFAULT 0, H1032 numeric DEFAULT 0, H1033 numeric DEFAULT 0, H1034 numeric DEFAULT 0,
  H1037 numeric DEFAULT 0, H1041 numeric DEFAULT 0, H1042 numeric DEFAULT 0, H1043 numeric DEFAULT 0, H1044 numeric DEFAULT 0, H1047 numeric DEFAULT 0,
  H1051 numeric DEFAULT 0, H1052 numeric DEFAULT 0, H1053 numeric DEFAULT 0, H1054 numeric DEFAULT 0, H1057 numeric DEFAULT 0, H1061 numeric DEFAULT 0,
  H1062 numeric DEFAULT 0, H1063 numeric DEFAULT 0, H1071 numeric DEFAULT 0, H1072 numeric DEFAULT 0, H1073 numeric DEFAULT 0, H1081 numeric DEFAULT 0,
  H1082 numeric DEFAULT 0, H1083 numeric DEFAULT 0, H1084 numeric DEFAULT 0, H1085 numeric DEFAULT 0, H1086 numeric DEFAULT 0, H1087 numeric DEFAULT 0,
  H1088 numeric DEFAULT 0, H1091 numeric DEFAULT 0, H1092 numeric DEFAULT 0, H1093 numeric DEFAULT 0, H1094 numeric DEFAULT 0, H1095 numeric DEFAULT 0,
  H1096 numeric DEFAULT 0, H1097 numeric DEFAULT 0, H1098 numeric DEFAULT 0, H1161 numeric DEFAULT 0, H1171 numeric DEFAULT 0, H1181 numeric DEFAULT 0,
  H1182 numeric DEFAULT 0, H1183 numeric DEFAULT 0, H1191 numeric DEFAULT 0, H1192 numeric DEFAULT 0, H1193 numeric DEFAULT 0, H1201 numeric DEFAULT 0,
  H1202 numeric DEFAULT 0, H1203 numeric DEFAULT 0, H1211 numeric DEFAULT 0, H1212 numeric DEFAULT 0, H1213 numeric DEFAULT 0, H1221 numeric DEFAULT 0,
  H1222 numeric DEFAULT 0, H1223 numeric DEFAULT 0, H1231 numeric DEFAULT 0, H1232 numeric DEFAULT 0, H1233 numeric DEFAULT 0, H1241 numeric DEFAULT 0,
  H1242 numeric DEFAULT 0, H1243 numeric DEFAULT 0, H1251 numeric DEFAULT 0, H1252 numeric DEFAULT 0, H1253 numeric DEFAULT 0, H1261 numeric DEFAULT 0,
  H1262 numeric DEFAULT 0, H1263 numeric DEFAULT 0, H1264 numeric DEFAULT 0, H1267 numeric DEFAULT 0, H1271 numeric DEFAULT 0, H1272 numeric DEFAULT 0,
  H1273 numeric DEFAULT 0, H1274 numeric DEFAULT 0, H1277 numeric DEFAULT 0, H1281 numeric DEFAULT 0, H1282 numeric DEFAULT 0, H1283 numeric DEFAULT 0,
  H1284 numeric DEFAULT 0, H1287 numeric DEFAULT 0, H1291 numeric DEFAULT 0, H1292 numeric DEFAULT 0, H1293 numeric DEFAULT 0, H1294 numeric DEFAULT 0,
  H1297 numeric DEFAULT 0
);

