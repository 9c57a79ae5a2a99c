-- pelvoZo tables: load into the database that the program's settings name.
CREATE TABLE IF NOT EXISTS memo (
    me_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    me_userid VARCHAR(50) NOT NULL,
    me_title VARCHAR(100),
    me_memo TEXT,
    me_rtf LONGBLOB,
    me_headerbackcolor VARCHAR(20),
    me_headerforecolor VARCHAR(20),
    me_height INT,
    me_width INT,
    me_ontop CHAR(1) NOT NULL DEFAULT '0',
    me_minimal CHAR(1) NOT NULL DEFAULT '0',
    me_dc CHAR(1) NOT NULL DEFAULT '0',
    me_indate CHAR(14),
    me_update CHAR(14),
    me_dcdate CHAR(14)
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS memoposition (
    mep_meauto INT NOT NULL,
    mep_computername VARCHAR(100) NOT NULL,
    mep_xpoint VARCHAR(20),
    mep_ypoint VARCHAR(20),
    mep_foldxpoint VARCHAR(20),
    mep_foldypoint VARCHAR(20),
    mep_dc CHAR(1) NOT NULL DEFAULT '0',
    mep_indate CHAR(14),
    mep_update CHAR(14),
    mep_dcdate CHAR(14),
    PRIMARY KEY (mep_meauto, mep_computername)
) DEFAULT CHARSET = utf8mb4;

CREATE TABLE IF NOT EXISTS baselist (
    bl_gubun VARCHAR(50) NOT NULL,
    bl_myung VARCHAR(50) NOT NULL,
    bl_code VARCHAR(50) NOT NULL,
    bl_user VARCHAR(100),
    bl_etc1 VARCHAR(50),
    PRIMARY KEY (bl_gubun, bl_myung, bl_code)
) DEFAULT CHARSET = utf8mb4;
