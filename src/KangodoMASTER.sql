CREATE TABLE M_WARD (
    Ward_Code TEXT,
    Ward_NameK TEXT,
    DispOrder INTEGER
);
CREATE TABLE M_Room (
    Ward_Code TEXT,
    RoomNo TEXT,
    DispOrder INTEGER
);
CREATE TABLE T_CmntMemo (
    Ctg TEXT,
    CmntMemo TEXT,
    DispOrder INTEGER
);
CREATE TABLE T_MONITOR (
    code TEXT PRIMARY KEY,
    Ctg TEXT,
    MonName TEXT,
    SubData TEXT,
    Remark TEXT,
    DispOrder INTEGER
);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('1001','01','創傷処置','0:なし]1:あり]','',1);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('1002','01','呼吸ケア','0:なし]1:あり]','',2);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('1003','01','点滴ライン同時3本以上の管理','0:なし]1:あり]','',3);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('1004','01','心電図モニターの管理','0:なし]1:あり]','',4);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('1005','01','シリンジポンプの管理','0:なし]1:あり]','',5);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('1006','01','輸血や血液製剤の管理','0:なし]1:あり]','',6);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('1007','01','専門的な治療・処置','0:なし]2:あり]','',7);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('1008','01','救急搬送後の入院','0:なし]2:あり]','',8);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('2001','02','寝返り','0:できる]1:何かにつかまればできる]2:できない]','',9);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('2002','02','移乗','0:介助なし]1:一部介助]2:全介助]','',10);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('2003','02','口腔清潔','0:介助なし]1:介助あり]','',11);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('2004','02','食事摂取','0:介助なし]1:一部介助]2:全介助]','',12);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('2005','02','衣服の着脱','0:介助なし]1:一部介助]2:全介助]','',13);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('2006','02','危険行動','0:ない]2:ある]','',14);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('2007','02','診療・療養上の指示が通じる','0:はい]1:いいえ]','',15);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('3001','03','開頭手術','0:なし]1:あり]','',16);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('3002','03','開胸手術','0:なし]1:あり]','',17);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('3003','03','開腹手術','0:なし]1:あり]','',18);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('3004','03','骨の手術','0:なし]1:あり]','',19);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('3005','03','胸腔鏡・腹腔鏡手術','0:なし]1:あり]','',20);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('3006','03','全身麻酔・脊椎麻酔の手術','0:なし]1:あり]','',21);
INSERT INTO T_MONITOR (code,Ctg,MonName,SubData,Remark,DispOrder) VALUES ('3007','03','救命等に係る内科的治療','0:なし]1:あり]','',22);
