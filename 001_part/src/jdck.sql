-- Schema of jdck.mdb, the word library and user record of 校对小助手. The build makes the database
-- file (SQLite, opened through the OleDb stand-in) from this text in the program folder.
-- Columns are read by position: keep their order.
CREATE TABLE tuserinfo (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    puser TEXT,
    pserial TEXT,
    pemail TEXT,
    pqq TEXT,
    pphone TEXT
);
CREATE TABLE words (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    tgrade TEXT DEFAULT '基本',
    tperson BOOLEAN DEFAULT 0,
    terror TEXT NOT NULL,
    tright TEXT,
    tbut TEXT DEFAULT '',
    tdate DATETIME
);
INSERT INTO words (tgrade, tperson, terror, tright, tbut, tdate) VALUES
    ('基本', 0, '再接再励', '再接再厉', '', '2024-01-01 00:00:00'),
    ('基本', 0, '迫不急待', '迫不及待', '', '2024-01-01 00:00:00'),
    ('基本', 0, '一股作气', '一鼓作气', '', '2024-01-01 00:00:00'),
    ('基本', 0, '穿流不息', '川流不息', '', '2024-01-01 00:00:00'),
    ('基本', 0, '默守成规', '墨守成规', '', '2024-01-01 00:00:00'),
    ('基本', 0, '谈笑风声', '谈笑风生', '', '2024-01-01 00:00:00'),
    ('基本', 0, '走头无路', '走投无路', '', '2024-01-01 00:00:00'),
    ('基本', 0, '破斧沉舟', '破釜沉舟', '', '2024-01-01 00:00:00'),
    ('基本', 0, '按装', '安装', '', '2024-01-01 00:00:00'),
    ('基本', 0, '既使', '即使', '', '2024-01-01 00:00:00'),
    ('高级', 0, '一如继往', '一如既往', '', '2024-01-01 00:00:00');
