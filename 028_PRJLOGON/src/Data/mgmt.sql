-- このプログラムの全校管理データベースのひな形（GL.Path.P_TemplatePass）
-- 全校管理を始めるときにこのファイルがコピーされる（mdlZennenTorikomi.CreateManagementData）。

CREATE TABLE [D_CLASS_KANTEN] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Kumi] TEXT,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [Totatsu] DOUBLE,
  [RyoikiCd] INTEGER
);
CREATE TABLE [D_CLASS_SEISEKI] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Kumi] TEXT,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [Totatsu] DOUBLE,
  [RyoikiCd] INTEGER
);
CREATE TABLE [D_CLASS_TANGEN] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Kumi] TEXT,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [TangenNm] TEXT,
  [Totatsu] DOUBLE,
  [Sort] INTEGER
);
CREATE TABLE [D_JIDO] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Kumi] TEXT,
  [MeiboNo] INTEGER,
  [Syuseki] INTEGER,
  [Name] TEXT,
  [FName] TEXT,
  [Sex] TEXT,
  [ManagementNo] TEXT
);
CREATE TABLE [D_JIDO_SEISEKI] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Kumi] TEXT,
  [MeiboNo] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [Totatsu] DOUBLE,
  [Tokuten] INTEGER,
  [Haiten] INTEGER,
  [RyoikiCd] INTEGER
);
CREATE TABLE [D_MANAGEMENT] (
  [ManagementNo] TEXT,
  [Seinen] INTEGER,
  [Seituki] INTEGER,
  [Seihi] INTEGER,
  [Tennen] INTEGER,
  [Tentuki] INTEGER,
  [Tenhi] INTEGER,
  [Hogo] TEXT,
  [Kankei] TEXT,
  [Yubin] TEXT,
  [Adre] TEXT,
  [Tel] TEXT,
  [Fax] TEXT,
  [Telkin1] TEXT,
  [Telkin2] TEXT,
  [Renraku] TEXT,
  [Family1] TEXT,
  [FKankei1] TEXT,
  [Family2] TEXT,
  [FKankei2] TEXT,
  [Family3] TEXT,
  [FKankei3] TEXT,
  [Family4] TEXT,
  [FKankei4] TEXT,
  [Family5] TEXT,
  [FKankei5] TEXT,
  [FMemo] TEXT,
  [RenkeiNo] TEXT
);
CREATE TABLE [D_NEN_SEISEKI] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [Totatsu] DOUBLE,
  [RyoikiCd] INTEGER
);
CREATE TABLE [M_CLASS] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Kumi] TEXT,
  [GakiSei] INTEGER
);
CREATE TABLE [M_SAIYO_KANTEN] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [RitsuA] DOUBLE,
  [RitsuB] DOUBLE
);
