CREATE TABLE T_NSDATA01 (
    seqno INTEGER PRIMARY KEY,
    TaiinDate TEXT,
    NyuDate TEXT,
    Satsuei_ID TEXT,
    Hosp_Ward TEXT,
    ByouRoom TEXT,
    Kanja_ID TEXT,
    Kanja_NameK TEXT,
    Kanja_NameA TEXT,
    Kanja_Birth TEXT,
    Kanja_Gend TEXT,
    Hosp_WardCode TEXT,
    Tentou TEXT,
    Maint_Ymd TEXT
);
CREATE TABLE T_NSDATA04 (
    Kanja_ID TEXT,
    Kanja_NameK TEXT,
    Kanja_NameA TEXT,
    Kanja_Birth TEXT,
    Kanja_Gend TEXT,
    Kensa_Ymd TEXT,
    KangoData01 TEXT,
    KangoData02 TEXT,
    KangoData03 TEXT,
    KangoData04 TEXT,
    KangoData05 TEXT,
    KangoData06 TEXT,
    ATen TEXT,
    BTen TEXT,
    CTen TEXT,
    ZerojiCnt TEXT,
    ZainFlg TEXT,
    InputNurse TEXT
);
CREATE TABLE M_Nurse (
    ByoutouCode TEXT,
    Operator_NameK TEXT,
    DispOrder INTEGER
);
