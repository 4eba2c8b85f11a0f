-- このプログラムの年度データベース（{Nendo}data.db）
-- ビルド時に sqlite3 でこのファイルから作る（PRJLOGON.vbproj の MakeDataBases）。
-- 日付は yyyyMMdd の文字列（TEXT）、フラグは 0/1 の INTEGER。
-- 主キーはコードが宣言しているもの（F_Login の 2024 年度対応で確かめる 3 表）だけ持つ。

CREATE TABLE [D_AYUMI_HYOKA] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Hyoka] TEXT,
  [KakuteiFlg] INTEGER
);
CREATE TABLE [D_AYUMI_HYOTEI] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [Hyotei] INTEGER,
  [KakuteiFlg] INTEGER
);
CREATE TABLE [D_AYUMI_JIDO] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [Gaki] INTEGER,
  [GSyoken] TEXT,
  [Dokusho] INTEGER,
  [Sougou] TEXT,
  [SKanten] TEXT,
  [SHyouka] TEXT,
  [Language] TEXT,
  [LKanten] TEXT,
  [LHyouka] TEXT,
  [LSyoken] TEXT,
  [Syoken] TEXT,
  [Yobi1] TEXT,
  [Yobi2] TEXT,
  [Yobi3] TEXT,
  [Yobi4] TEXT,
  [Yobi5] TEXT,
  [Yobi6] TEXT,
  [Yobi7] TEXT,
  [Yobi8] TEXT,
  [Yobi9] TEXT,
  [Yobi10] TEXT,
  [Yobi11] TEXT,
  [Yobi12] TEXT,
  [Yobi13] TEXT,
  [Yobi14] TEXT,
  [Yobi15] TEXT,
  [Yobi16] TEXT,
  [Yobi17] TEXT,
  [Yobi18] TEXT,
  [Yobi19] TEXT,
  [Yobi20] TEXT,
  [KoryuSyoken] TEXT,
  [DotokuSyoken] TEXT
);
CREATE TABLE [D_AYUMI_SEIKATSU] (
  [JidoId] TEXT,
  [Gaki] INTEGER,
  [RenNo] INTEGER,
  [Hyoka] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [D_AYUMI_TOKUGAKU] (
  [JidoId] TEXT,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [Komoku] TEXT,
  [Hyoka] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [D_CRT] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [Tokuten] INTEGER,
  [Hyoka] TEXT,
  [Goukei] INTEGER,
  [Hyotei] TEXT,
  [Ketsu] INTEGER
);
CREATE TABLE [D_DOTOKU_HOJOBO] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [KyozaiCd] TEXT,
  [Gaki] INTEGER,
  [RenNo] INTEGER,
  [Jyugyobi] TEXT,
  [CheckPoint] TEXT
);
CREATE TABLE [D_DOTOKU_MEMO] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [KyozaiCd] TEXT,
  [Memo] TEXT,
  [Jyugyobi] TEXT
);
CREATE TABLE [D_GAKUTORE] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [Syosetsu] INTEGER,
  [TokutenA] INTEGER,
  [TokutenB] INTEGER,
  [Goukei] INTEGER,
  [Totatsu] INTEGER,
  [Ketsu] INTEGER
);
CREATE TABLE [D_GAKUTORE_KANTEN] (
  [JidoId] TEXT
);
CREATE TABLE [D_HOJO_MEMO] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [Memo] TEXT
);
CREATE TABLE [D_JIDO] (
  [Name] TEXT,
  [FName] TEXT,
  [Sex] TEXT,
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
  [RenkeiNo] TEXT,
  [ManagementNo] TEXT,
  [ClassId] TEXT,
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [HyoTeiHozon] INTEGER,
  [Renrakumo] INTEGER,
  [TenFlg] INTEGER,
  [SGnaiyo] TEXT,
  [SKanten] TEXT,
  [SHyouka] TEXT,
  [ImagePass] TEXT,
  [ZasekiIti] INTEGER,
  [GKatsudo] TEXT,
  [GKanten] TEXT,
  [GHyouka] TEXT,
  [TKanten] TEXT
);
CREATE TABLE [D_JIDO_CLASS] (
  [MeiboNo] INTEGER,
  [ClassId] TEXT,
  [ClassIdJido] TEXT,
  [JidoId] TEXT,
  [SyusekiNo] INTEGER
);
CREATE TABLE [D_JIDO_INFO] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [Gaki] INTEGER,
  [Sinnen] INTEGER,
  [Sintuki] INTEGER,
  [Sinhi] INTEGER,
  [SGnaiyo] TEXT,
  [SKanten] TEXT,
  [SHyouka] TEXT,
  [ChartMemo] TEXT,
  [Study] TEXT,
  [Life] TEXT,
  [GKatsudo] TEXT,
  [GKanten] TEXT,
  [GHyouka] TEXT,
  [GSyoken] TEXT,
  [Hight] TEXT,
  [Weight] TEXT,
  [Zako] TEXT,
  [EyeR] TEXT,
  [EyeL] TEXT,
  [EyeB] TEXT,
  [EarR] TEXT,
  [EarL] TEXT,
  [EarB] TEXT,
  [SMemo] TEXT,
  [Tainen] INTEGER,
  [Taituki] INTEGER,
  [Taihi] INTEGER,
  [Tai11R] TEXT,
  [Tai11L] TEXT,
  [Tai12R] TEXT,
  [Tai12L] TEXT,
  [Tai2] TEXT,
  [Tai31] TEXT,
  [Tai32] TEXT,
  [Tai41] TEXT,
  [Tai42] TEXT,
  [Tai5] TEXT,
  [Tai6] TEXT,
  [Tai71] TEXT,
  [Tai72] TEXT,
  [Tai81] TEXT,
  [Tai82] TEXT,
  [Taisou] INTEGER,
  [TMemo] TEXT,
  [Gkatsu] TEXT,
  [Jkatsu] TEXT,
  [Ckatsu] TEXT,
  [Gyoji] TEXT,
  [GkatsuM] TEXT,
  [JkatsuM] TEXT,
  [CkatsuM] TEXT,
  [GyojiM] TEXT,
  [TSyoken] TEXT,
  [Jnichi] INTEGER,
  [Teishi] INTEGER,
  [Kibiki] INTEGER,
  [Byouki] INTEGER,
  [Jiko] INTEGER,
  [Biko] TEXT,
  [Koudou1] TEXT,
  [Koudou2] TEXT,
  [Koudou3] TEXT,
  [Koudou4] TEXT,
  [Koudou5] TEXT,
  [Koudou6] TEXT,
  [Koudou7] TEXT,
  [Koudou8] TEXT,
  [Koudou9] TEXT,
  [Koudou10] TEXT,
  [Koudoubiko] TEXT,
  [Syoken] TEXT,
  [DotokuSyoken] TEXT
);
CREATE TABLE [D_JIDO_INFO_M] (
  [JidoId] TEXT,
  [Month] INTEGER,
  [Biko] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [D_JIDO_MANAGEMENT] (
  [ManagementNo] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Kumi] TEXT,
  [SyusekiNo] INTEGER,
  [Name] TEXT,
  [FName] TEXT,
  [Sex] TEXT,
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
  [Status] INTEGER,
  [RenkeiNo] TEXT
);
CREATE TABLE [D_KYOKASHO_BUNRUI_KOMOKU] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [ClassId] TEXT,
  [SubjectSeqNo] INTEGER,
  [KyoukashoTangenCd] TEXT,
  [BunkatuNo] INTEGER,
  [BunruiId] INTEGER,
  PRIMARY KEY ([TeacherId], [Nendo], [Nen], [ClassId], [KyoukashoTangenCd], [SubjectSeqNo], [BunkatuNo], [BunruiId])
);
CREATE TABLE [D_KYOKASHO_DOTOKU_NAIYO_KOMOKU] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [ClassId] TEXT,
  [SubjectSeqNo] INTEGER,
  [KyoukashoTangenCd] TEXT,
  [BunkatuNo] INTEGER,
  [DotokuId] INTEGER,
  PRIMARY KEY ([TeacherId], [Nendo], [Nen], [ClassId], [KyoukashoTangenCd], [SubjectSeqNo], [BunkatuNo], [DotokuId])
);
CREATE TABLE [D_KYOUKASHO_TANGEN] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [KyoukashoTangenCd] TEXT,
  [TangenNm] TEXT,
  [Nen] INTEGER,
  [ClassId] TEXT,
  [SubjectSeqNo] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectNm] TEXT,
  [JunkyoCd] TEXT,
  [Gaki] INTEGER,
  [Sort] INTEGER,
  [Jisuu] DOUBLE,
  [JisakuFlg] INTEGER,
  [SakujoFlg] INTEGER,
  [RenNo] INTEGER,
  [Meate] TEXT,
  [Comment] TEXT,
  [BunkatuNo] INTEGER,
  [BunkatuMoto] TEXT,
  PRIMARY KEY ([TeacherId], [Nendo], [KyoukashoTangenCd], [ClassId], [SubjectSeqNo], [RenNo], [BunkatuNo])
);
CREATE TABLE [D_MIMAMORI] (
  [JidoId] TEXT,
  [TagFlag] TEXT,
  [TokoNo] TEXT,
  [TeacherNm] TEXT,
  [Icon] TEXT,
  [Comment] TEXT,
  [TokoNen] INTEGER,
  [TokoTuki] INTEGER,
  [TokoHi] INTEGER,
  [TokoJi] INTEGER,
  [TokoHun] INTEGER,
  [RenNo] INTEGER
);
CREATE TABLE [D_SIDO_HYOKA] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [Hyoka] TEXT
);
CREATE TABLE [D_SIDO_HYOTEI] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [Hyotei] INTEGER,
  [KakuteiFlg] INTEGER
);
CREATE TABLE [D_SIDO_TOKUGAKU] (
  [JidoId] TEXT,
  [Hyoka] TEXT,
  [Hyoka1] TEXT,
  [Hyoka2] TEXT,
  [Hyoka3] TEXT,
  [Hyoka4] TEXT,
  [Hyoka5] TEXT,
  [Hyoka6] TEXT,
  [Hyoka7] TEXT,
  [Hyoka8] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [D_SINDAN_TAN] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [Sindanbun] TEXT
);
CREATE TABLE [D_SYUSSEKI_BO] (
  [JidoId] TEXT,
  [Month] INTEGER,
  [Day] INTEGER,
  [TenNyuSyu] INTEGER,
  [Nendo] INTEGER
);
CREATE TABLE [D_SYUSSEKI_D] (
  [JidoId] TEXT,
  [Gaki] INTEGER,
  [Month] INTEGER,
  [Day] INTEGER,
  [Jnichi] INTEGER,
  [Teishi] INTEGER,
  [Kibiki] INTEGER,
  [Byouki] INTEGER,
  [Jiko] INTEGER,
  [Chikoku] INTEGER,
  [Soutai] INTEGER,
  [TenNyuSyu] INTEGER,
  [Nendo] INTEGER
);
CREATE TABLE [D_SYUSSEKI_M] (
  [JidoId] TEXT,
  [Gaki] INTEGER,
  [Month] INTEGER,
  [Jnichi] INTEGER,
  [Teishi] INTEGER,
  [Kibiki] INTEGER,
  [Byouki] INTEGER,
  [Jiko] INTEGER,
  [Chikoku] INTEGER,
  [Soutai] INTEGER,
  [Nendo] INTEGER
);
CREATE TABLE [D_SYUSSEKI_S] (
  [JidoId] TEXT,
  [Gaki] INTEGER,
  [Jnichi] INTEGER,
  [Teishi] INTEGER,
  [Kibiki] INTEGER,
  [Byouki] INTEGER,
  [Jiko] INTEGER,
  [Chikoku] INTEGER,
  [Soutai] INTEGER,
  [Nendo] INTEGER
);
CREATE TABLE [D_TEICHAKU] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [SubjectCd] INTEGER,
  [Tokuten1] INTEGER,
  [Tokuten2] INTEGER,
  [Ketsu] INTEGER,
  [OmoteFlg] INTEGER,
  [UraFlg] INTEGER
);
CREATE TABLE [D_TOKUTEN] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [Syosetsu] INTEGER,
  [Nyujun] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [SubjectCd] INTEGER,
  [Tokuten] INTEGER,
  [Ketsu] INTEGER
);
CREATE TABLE [D_TOKUTEN_HOJO] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [RenNo] INTEGER,
  [Hyoka] TEXT,
  [Tokuten] INTEGER
);
CREATE TABLE [D_TOKUTEN_MINI] (
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [SubjectCd] INTEGER,
  [MiniKbn] INTEGER,
  [TangenCd] TEXT,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Tokuten] INTEGER,
  [Ketsu] INTEGER
);
CREATE TABLE [D_TOKUTEN_SYO] (
  [JidoId] TEXT,
  [TGKbn] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [RenNo] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Hyoka] TEXT,
  [Tokuten] INTEGER,
  [Ketsu] INTEGER,
  [Nendo] INTEGER
);
CREATE TABLE [M_AYUMI_HYOKANEN] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [GSKbn] INTEGER,
  [Gakisei] INTEGER,
  [RenNo] INTEGER,
  [Hyoka1] TEXT,
  [Hyoka2] TEXT,
  [Hyoka3] TEXT,
  [Hyoka9] TEXT
);
CREATE TABLE [M_AYUMI_HYOTEI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [HyoteiA] DOUBLE,
  [HyoteiB] DOUBLE,
  [Hyotei4] DOUBLE,
  [Hyotei5] DOUBLE,
  [AutoFlg] INTEGER
);
CREATE TABLE [M_AYUMI_YOBI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [YobiLong] INTEGER,
  [Yobi1Flg] INTEGER,
  [Yobi2Flg] INTEGER,
  [Yobi3Flg] INTEGER,
  [Yobi4Flg] INTEGER,
  [Yobi5Flg] INTEGER,
  [Yobi6Flg] INTEGER,
  [Yobi7Flg] INTEGER,
  [Yobi8Flg] INTEGER,
  [Yobi9Flg] INTEGER,
  [Yobi10Flg] INTEGER,
  [KigoC] TEXT,
  [KigoX] TEXT,
  [KigoZ] TEXT
);
CREATE TABLE [M_BUNREI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [KomokuId] INTEGER,
  [NEN] INTEGER,
  [Point] INTEGER,
  [Id] INTEGER,
  [Bunrei] TEXT,
  [Fix] INTEGER,
  [InsertDate] TEXT
);
CREATE TABLE [M_BUNRUI_KOMOKU] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [ID] INTEGER,
  [NAME] TEXT
);
CREATE TABLE [M_CLASS] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Kumi] TEXT,
  [ClassKbn] INTEGER,
  [ClassId] TEXT,
  [TeacherId] TEXT,
  [SubjectCd] INTEGER,
  [ClassNo] INTEGER,
  [NenkanHyojiFlg] INTEGER,
  [Biko] TEXT,
  [PassWord] TEXT,
  [PublicFlg] INTEGER,
  [PrintKumi] TEXT,
  [PrintKumiNm] TEXT
);
CREATE TABLE [M_DOTOKU_CHECKPOINT] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [RenNo] INTEGER,
  [CPNm] TEXT,
  [KeitouNo] INTEGER
);
CREATE TABLE [M_DOTOKU_HOJOBO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [DotokuCd] TEXT,
  [Gaki] INTEGER,
  [RenNo] INTEGER,
  [HyokaNm] TEXT
);
CREATE TABLE [M_DOTOKU_HYOKA] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [RenNo] INTEGER,
  [HyokaNm] TEXT
);
CREATE TABLE [M_DOTOKU_KANTEN] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [RenNo] INTEGER,
  [KantenNm] TEXT,
  [SortNo] INTEGER
);
CREATE TABLE [M_DOTOKU_KANTEN_NERAI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [DotokuCd] TEXT,
  [KyozaiCd] TEXT,
  [RenNo] INTEGER,
  [Nerai] TEXT
);
CREATE TABLE [M_DOTOKU_SAIYO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [GakiSei] INTEGER,
  [MakerCd] TEXT,
  [DotokuCd] TEXT
);
CREATE TABLE [M_DOTOKU_TANGEN] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SortNo] INTEGER,
  [OriginalGaki] INTEGER,
  [OriginalSortNo] INTEGER,
  [DotokuCd] TEXT,
  [KyozaiCd] TEXT,
  [KyozaiNm] TEXT,
  [ShitenCd] INTEGER,
  [ShitenNm] TEXT,
  [NaiyoCd] INTEGER,
  [NaiyoNm] TEXT,
  [Nerai] TEXT,
  [JisakuFlg] INTEGER,
  [HoryuFlg] INTEGER
);
CREATE TABLE [M_FUKUNAME] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [SyukeiCd] INTEGER,
  [SyukeiNm] TEXT
);
CREATE TABLE [M_GAKUSYU_YOSU_SAVE] (
  [SyoshikiMei] TEXT,
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectNm] TEXT,
  [KantenCd] INTEGER,
  [KantenNm] TEXT,
  [Komoku] TEXT,
  [HyojiFlg] INTEGER,
  [KakuteiFlg] INTEGER
);
CREATE TABLE [M_GAKUSYU_YOSU_SUBJECT_SAVE] (
  [SyoshikiMei] TEXT,
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectNm] TEXT,
  [HyojiFlg] INTEGER,
  [HyouteiFlg] INTEGER,
  [KakuteiFlg] INTEGER
);
CREATE TABLE [M_HYOKA] (
  [TeacherId] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [M_JIKANWARI] (
  [TeacherId] TEXT,
  [ClassId] TEXT,
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [Weekday] INTEGER,
  [Time] INTEGER,
  [SubRenNo] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectSeqNo] INTEGER,
  [Minutes] INTEGER,
  [Nen] INTEGER,
  [JidoId] TEXT
);
CREATE TABLE [M_JIKANWARI_ASA] (
  [Nendo] INTEGER,
  [TeacherId] TEXT,
  [ClassId] TEXT,
  [RenNo] INTEGER,
  [Mon1] INTEGER,
  [Mon2] INTEGER,
  [Mon3] INTEGER,
  [Tue1] INTEGER,
  [Tue2] INTEGER,
  [Tue3] INTEGER,
  [Wed1] INTEGER,
  [Wed2] INTEGER,
  [Wed3] INTEGER,
  [Thurs1] INTEGER,
  [Thurs2] INTEGER,
  [Thurs3] INTEGER,
  [Fri1] INTEGER,
  [Fri2] INTEGER,
  [Fri3] INTEGER,
  [YobiNm] TEXT,
  [HyojiFlg] INTEGER,
  [FixFlg] INTEGER,
  [RangeF] TEXT,
  [RangeT] TEXT,
  [JikanwariNm] TEXT,
  [JidoId] TEXT
);
CREATE TABLE [M_JIKANWARI_ASA_JIDO] (
  [Nendo] INTEGER,
  [TeacherId] TEXT,
  [JidoId] TEXT,
  [RenNo] INTEGER,
  [Mon1] INTEGER,
  [Mon2] INTEGER,
  [Mon3] INTEGER,
  [Tue1] INTEGER,
  [Tue2] INTEGER,
  [Tue3] INTEGER,
  [Wed1] INTEGER,
  [Wed2] INTEGER,
  [Wed3] INTEGER,
  [Thurs1] INTEGER,
  [Thurs2] INTEGER,
  [Thurs3] INTEGER,
  [Fri1] INTEGER,
  [Fri2] INTEGER,
  [Fri3] INTEGER,
  [YobiNm] TEXT,
  [HyojiFlg] INTEGER,
  [FixFlg] INTEGER,
  [RangeF] TEXT,
  [RangeT] TEXT,
  [JikanwariNm] TEXT,
  [ClassId] TEXT
);
CREATE TABLE [M_JIKANWARI_JIDO] (
  [TeacherId] TEXT,
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [Weekday] INTEGER,
  [Time] INTEGER,
  [SubRenNo] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectSeqNo] INTEGER,
  [Minutes] DOUBLE,
  [Nen] INTEGER,
  [ClassId] TEXT
);
CREATE TABLE [M_JIKANWARI_KOMA] (
  [TeacherId] TEXT,
  [ClassId] TEXT,
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [Time] INTEGER,
  [Name] TEXT,
  [Minutes] INTEGER,
  [UseFlg] INTEGER,
  [JidoId] TEXT
);
CREATE TABLE [M_JIKANWARI_KOMA_JIDO] (
  [TeacherId] TEXT,
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [Time] INTEGER,
  [Name] TEXT,
  [Minutes] INTEGER,
  [UseFlg] INTEGER,
  [ClassId] TEXT
);
CREATE TABLE [M_JIKANWARI_KOMA_ZENKO] (
  [Nen] INTEGER,
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [Time] INTEGER,
  [Name] TEXT,
  [Minutes] INTEGER,
  [UseFlg] INTEGER,
  [TeacherId] TEXT
);
CREATE TABLE [M_JIKANWARI_NAME] (
  [TeacherId] TEXT,
  [ClassId] TEXT,
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [Name] TEXT,
  [RangeF] TEXT,
  [RangeT] TEXT,
  [UseFlg] INTEGER,
  [JidoId] TEXT,
  [Nen] INTEGER
);
CREATE TABLE [M_JIKANWARI_NAME_JIDO] (
  [TeacherId] TEXT,
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [Name] TEXT,
  [RangeF] TEXT,
  [RangeT] TEXT,
  [UseFlg] INTEGER,
  [ClassId] TEXT,
  [Nen] INTEGER
);
CREATE TABLE [M_JIKANWARI_NAME_ZENKO] (
  [Nen] INTEGER,
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [Name] TEXT,
  [RangeF] TEXT,
  [RangeT] TEXT,
  [UseFlg] INTEGER,
  [TeacherId] TEXT,
  [ClassId] TEXT,
  [JidoId] TEXT
);
CREATE TABLE [M_JIKANWARI_ZENKO] (
  [Nen] INTEGER,
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [Weekday] INTEGER,
  [Time] INTEGER,
  [SubRenNo] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectSeqNo] INTEGER,
  [Minutes] INTEGER,
  [TeacherId] TEXT,
  [ClassId] TEXT,
  [JidoId] TEXT
);
CREATE TABLE [M_JISUU] (
  [TeacherId] TEXT,
  [Nen] INTEGER,
  [SubjectSeqNo] INTEGER,
  [Default1] DOUBLE,
  [Default2] DOUBLE,
  [Default3] DOUBLE,
  [Tuki1] DOUBLE,
  [Tuki2] DOUBLE,
  [Tuki3] DOUBLE,
  [Tuki4] DOUBLE,
  [Tuki5] DOUBLE,
  [Tuki6] DOUBLE,
  [Tuki7] DOUBLE,
  [Tuki8] DOUBLE,
  [Tuki9] DOUBLE,
  [Tuki10] DOUBLE,
  [Tuki11] DOUBLE,
  [Tuki12] DOUBLE,
  [Nendo] INTEGER,
  [ClassId] TEXT
);
CREATE TABLE [M_JISUU_JIDO] (
  [Default1] DOUBLE,
  [Default2] DOUBLE,
  [Default3] DOUBLE,
  [Tuki1] DOUBLE,
  [Tuki2] DOUBLE,
  [Tuki3] DOUBLE,
  [Tuki4] DOUBLE,
  [Tuki5] DOUBLE,
  [Tuki6] DOUBLE,
  [Tuki7] DOUBLE,
  [Tuki8] DOUBLE,
  [Tuki9] DOUBLE,
  [Tuki10] DOUBLE,
  [Tuki11] DOUBLE,
  [Tuki12] DOUBLE,
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [JidoId] TEXT,
  [SubjectSeqNo] INTEGER,
  [ClassId] TEXT
);
CREATE TABLE [M_KANTEN] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [TangenKbn] INTEGER,
  [Nyujun] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Haiten] INTEGER,
  [HyokaA] INTEGER,
  [HyokaB] INTEGER,
  [HoryuFlg] INTEGER
);
CREATE TABLE [M_KANTEN_MINI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [MiniKbn] INTEGER,
  [TangenCd] TEXT,
  [Nyujun] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Haiten] INTEGER
);
CREATE TABLE [M_KOMOKU] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [RenNo] INTEGER,
  [Gkatsu] TEXT,
  [Jkatsu] TEXT,
  [Ckatsu] TEXT,
  [Gyoji] TEXT
);
CREATE TABLE [M_MACHINE] (
  [MachineId] TEXT,
  [TeacherId] TEXT
);
CREATE TABLE [M_MENUOPTION] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [MenuNo] INTEGER
);
CREATE TABLE [M_MSUBJECT_MASTER] (
  [TeacherId] TEXT,
  [Nen] INTEGER,
  [ClassId] TEXT,
  [SubjectSeqNo] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectNm] TEXT,
  [Kumi] TEXT,
  [ChildFlg] INTEGER
);
CREATE TABLE [M_NENKANSHIDOU_JUNKYO] (
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [TeacherId] TEXT,
  [JunkyoCd] TEXT,
  [ChiikiFlg] INTEGER,
  [TestNm] TEXT,
  [SyubetsuCd] TEXT
);
CREATE TABLE [M_NENKANSHIDOU_SUBJECT] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [ClassId] TEXT,
  [SubjectSeqNo] INTEGER,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectNm] TEXT,
  [PrintSubNm] TEXT,
  [ChangeFlg] DOUBLE,
  [Sort] INTEGER,
  [ParentSeqNo] INTEGER,
  [BaseFlg] INTEGER
);
CREATE TABLE [M_PERIOD] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Gakisei] INTEGER,
  [JidoSyuuan] INTEGER,
  [Period1F] TEXT,
  [Period1T] TEXT,
  [Period2F] TEXT,
  [Period2T] TEXT,
  [Period3F] TEXT,
  [Period3T] TEXT,
  [Period4F] TEXT,
  [Period4T] TEXT
);
CREATE TABLE [M_PERIOD_WEEK] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [WeekF] TEXT,
  [WeekT] TEXT,
  [Monday] TEXT,
  [Sunday] TEXT
);
CREATE TABLE [M_PLANS] (
  [TeacherId] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [M_PRINT_DEFAULT] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Title] TEXT,
  [S01] TEXT,
  [S02] TEXT,
  [S03] TEXT,
  [S04] TEXT,
  [S05] TEXT,
  [S06] TEXT,
  [S07] TEXT,
  [S08] TEXT,
  [S09] TEXT,
  [S10] TEXT,
  [S11] TEXT,
  [S12] TEXT,
  [S13] TEXT,
  [S14] TEXT,
  [S15] TEXT,
  [S16] TEXT,
  [S17] TEXT,
  [S18] TEXT,
  [S19] TEXT,
  [S20] TEXT,
  [S21] TEXT
);
CREATE TABLE [M_SAIYO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [TestCd] TEXT,
  [PHanFlg] INTEGER,
  [VHanFlg] INTEGER,
  [IchiritsuFlg] INTEGER,
  [NyuryokuKbn] INTEGER,
  [HojoboGengo] INTEGER,
  [KanA] INTEGER,
  [KanB] INTEGER,
  [KanC] INTEGER,
  [Manten] INTEGER,
  [HaneiFlg] INTEGER,
  [OmomiRitu] INTEGER,
  [Omomi] INTEGER,
  [POmomiFlg] INTEGER,
  [POmomiRitsu] INTEGER,
  [VOmomiFlg] INTEGER,
  [VOmomiRitsu] INTEGER
);
CREATE TABLE [M_SAIYO_KANTEN] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [TestKbn] INTEGER,
  [RitsuA] INTEGER,
  [RitsuB] INTEGER,
  [TestOmomi] DOUBLE,
  [HojoOmomi] DOUBLE
);
CREATE TABLE [M_SAIYO_MINI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [MiniKbn] INTEGER,
  [OmomiRitu] DOUBLE,
  [HaneiFlg] INTEGER,
  [PerA] INTEGER,
  [PerB] INTEGER
);
CREATE TABLE [M_SEIKATSU_YOSU_SAVE] (
  [SyoshikiMei] TEXT,
  [TeacherId] TEXT,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [RenNo] INTEGER,
  [Komoku] TEXT,
  [Yosu] TEXT,
  [HyojiFlg] INTEGER
);
CREATE TABLE [M_SENKA_TANTO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [KamokuId] INTEGER
);
CREATE TABLE [M_SENSEI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [TeacherNm] TEXT,
  [TeacherKbn] INTEGER,
  [Password] TEXT,
  [Gakisei] INTEGER,
  [F1] INTEGER,
  [T1] INTEGER,
  [F2] INTEGER,
  [T2] INTEGER,
  [F3] INTEGER,
  [T3] INTEGER,
  [Icon] TEXT,
  [SecretCd] INTEGER,
  [Answer] TEXT,
  [JidoIdSbn] INTEGER,
  [ClassIdSbn] INTEGER,
  [NiniHanei] INTEGER,
  [DataDel] INTEGER,
  [Security] INTEGER,
  [TimeStamp] INTEGER,
  [NGaki] INTEGER,
  [NowClassId] TEXT,
  [NowNen] INTEGER
);
CREATE TABLE [M_SENSEI_FNC] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [SenkaMode] INTEGER,
  [Syuseki] INTEGER,
  [RaderDisp1] TEXT,
  [RaderSort1] TEXT,
  [RaderDisp2] TEXT,
  [RaderSort2] TEXT,
  [RaderDisp3] TEXT,
  [RaderSort3] TEXT,
  [RaderDisp4] TEXT,
  [RaderSort4] TEXT,
  [RaderDisp5] TEXT,
  [RaderSort5] TEXT,
  [AHyoji] TEXT,
  [BHyoji] TEXT,
  [CHyoji] TEXT,
  [HojoHyokaFlg] INTEGER,
  [NenkanGakusyuFlg] INTEGER,
  [NenkanSeikatsuFlg] INTEGER,
  [NenkanCheckFlg] INTEGER,
  [SouFontControl] INTEGER,
  [GaiFontControl] INTEGER,
  [SknFontControl] INTEGER,
  [KouFontControl] INTEGER,
  [GksFontControl] INTEGER,
  [TksFontControl] INTEGER,
  [TkhFontControl] INTEGER,
  [TokFontControl] INTEGER,
  [SyuFontControl] INTEGER,
  [DtkFontControl] INTEGER,
  [YobFontControl11] INTEGER,
  [YobFontControl12] INTEGER,
  [YobFontControl13] INTEGER,
  [YobFontControl14] INTEGER,
  [YobFontControl15] INTEGER,
  [YobFontControl16] INTEGER,
  [YobFontControl17] INTEGER,
  [YobFontControl18] INTEGER,
  [YobFontControl19] INTEGER,
  [YobFontControl20] INTEGER
);
CREATE TABLE [M_SENTAKUTANGEN] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [SelectFlg] INTEGER
);
CREATE TABLE [M_SIDO_CSV] (
  [TeacherId] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [M_SIDO_HYOTEI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [HyoteiA] DOUBLE,
  [HyoteiB] DOUBLE,
  [Hyotei4] INTEGER,
  [Hyotei5] INTEGER,
  [AutoFlg] INTEGER
);
CREATE TABLE [M_SINDAN_BUNMATSU] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [Hyoka] TEXT,
  [Bunmatsu] TEXT
);
CREATE TABLE [M_SINDAN_KAN] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [TestCd] TEXT,
  [KantenCd] INTEGER,
  [Hyoka] TEXT,
  [Sindanbun] TEXT
);
CREATE TABLE [M_SJISUU] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [ClassId] TEXT,
  [Gaki] INTEGER,
  [Date] TEXT,
  [YojitsuKbn] INTEGER,
  [SubjectSeqNo] INTEGER,
  [Jisu] INTEGER
);
CREATE TABLE [M_SJISUU_JIDO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [JidoId] TEXT,
  [Gaki] INTEGER,
  [Date] TEXT,
  [YojitsuKbn] INTEGER,
  [SubjectSeqNo] INTEGER,
  [Jisu] INTEGER
);
CREATE TABLE [M_SUBJECT] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [ClassId] TEXT,
  [SubjectSeqNo] INTEGER,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectNm] TEXT,
  [PrintSubNm] TEXT,
  [ChangeFlg] DOUBLE,
  [Sort] INTEGER,
  [KeiHyojiFlg] DOUBLE,
  [KeiKbn] TEXT,
  [SenkaNen] INTEGER,
  [Kumi] TEXT,
  [ParentSeqNo] INTEGER,
  [BaseFlg] INTEGER
);
CREATE TABLE [M_SYOSETSU_GAKUTORE] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [Status] INTEGER,
  [Gengo] INTEGER
);
CREATE TABLE [M_SYOSIKI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [SyoshikiMei] TEXT
);
CREATE TABLE [M_SYUUAN] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [ClassId] TEXT,
  [Date] TEXT,
  [Time] INTEGER,
  [YojitsuKbn] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectSeqNo] INTEGER,
  [TangenCd] TEXT,
  [TangenNm] TEXT,
  [Minutes] DOUBLE,
  [Kaisuu] INTEGER,
  [Comment] TEXT,
  [Holiday] INTEGER,
  [SubRenNo] INTEGER
);
CREATE TABLE [M_SYUUAN_JIDO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [JidoId] TEXT,
  [Date] TEXT,
  [Time] INTEGER,
  [YojitsuKbn] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectSeqNo] INTEGER,
  [TangenCd] TEXT,
  [TangenNm] TEXT,
  [Minutes] INTEGER,
  [Kaisuu] INTEGER,
  [Comment] TEXT,
  [Holiday] INTEGER,
  [SubRenNo] INTEGER
);
CREATE TABLE [M_SYUUAN_JUNKYO] (
  [TeacherId] TEXT,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [Nendo] INTEGER,
  [ChiikiFlg] INTEGER,
  [SyubetsuCd] TEXT,
  [JunkyoCd] TEXT,
  [TestNm] TEXT
);
CREATE TABLE [M_SYUUAN_JUNKYO_ZENKO] (
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [TeacherId] TEXT,
  [ChiikiFlg] INTEGER,
  [SyubetsuCd] TEXT,
  [Nendo] INTEGER,
  [JunkyoCd] TEXT,
  [TestNm] TEXT
);
CREATE TABLE [M_SYUUAN_KOMA] (
  [TeacherId] TEXT,
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [Monday] TEXT,
  [YojitsuKbn] INTEGER,
  [Time] INTEGER,
  [Name] TEXT,
  [Minutes] INTEGER,
  [ClassId] TEXT
);
CREATE TABLE [M_SYUUAN_KOMA_JIDO] (
  [TeacherId] TEXT,
  [JidoId] TEXT,
  [Nendo] INTEGER,
  [Monday] TEXT,
  [YojitsuKbn] INTEGER,
  [Time] INTEGER,
  [Name] TEXT,
  [Minutes] INTEGER,
  [ClassId] TEXT
);
CREATE TABLE [M_SYUUAN_LOCK] (
  [TeacherId] TEXT
);
CREATE TABLE [M_SYUUAN_MEMO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [ClassId] TEXT,
  [Date] TEXT,
  [YMemo] TEXT,
  [JMemo] TEXT,
  [JidoId] TEXT
);
CREATE TABLE [M_SYUUAN_MEMO_JIDO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [JidoId] TEXT,
  [Date] TEXT,
  [YMemo] TEXT,
  [JMemo] TEXT,
  [ClassId] TEXT
);
CREATE TABLE [M_SYUUAN_OPEN] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [OpenFlg] INTEGER
);
CREATE TABLE [M_SYUUAN_SAVE] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [ClassId] TEXT,
  [Monday] TEXT,
  [YojitsuKbn] INTEGER,
  [YMemo] TEXT,
  [JMemo] TEXT,
  [YobiNm] TEXT,
  [MemoKbn] INTEGER,
  [KakuninFlg] INTEGER,
  [OptionFlg] INTEGER,
  [JidoId] TEXT
);
CREATE TABLE [M_SYUUAN_SAVE_JIDO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [JidoId] TEXT,
  [Monday] TEXT,
  [YojitsuKbn] INTEGER,
  [YMemo] TEXT,
  [JMemo] TEXT,
  [YobiNm] TEXT,
  [MemoKbn] INTEGER,
  [KakuninFlg] INTEGER,
  [OptionFlg] INTEGER,
  [ClassId] TEXT
);
CREATE TABLE [M_TAIRYOKU1] (
  [Sex] INTEGER,
  [Item] INTEGER,
  [Rank] TEXT,
  [Upper] DOUBLE
);
CREATE TABLE [M_TAIRYOKU2] (
  [Nen] INTEGER,
  [Rank] TEXT,
  [Upper] DOUBLE
);
CREATE TABLE [M_TANGEN] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [TangenNm] TEXT,
  [TangenKbn] INTEGER,
  [Status] INTEGER,
  [Gengo] INTEGER,
  [Omomiritsu] INTEGER,
  [HoryuFlg] INTEGER,
  [JisakuFlg] INTEGER,
  [TaidoFlg] INTEGER,
  [Sort] INTEGER,
  [MiniTestOmomi] INTEGER,
  [Nerai] TEXT
);
CREATE TABLE [M_TANGEN_FUKU] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [SyukeiCd] INTEGER
);
CREATE TABLE [M_TANGEN_HAI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [M_TANGEN_HOJO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [RenNo] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [KantenNm] TEXT,
  [Komoku] TEXT,
  [UseTest] INTEGER,
  [Sort] INTEGER,
  [Gengo] INTEGER
);
CREATE TABLE [M_TANGEN_HYOKA] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [KantenCd] INTEGER
);
CREATE TABLE [M_TANGEN_MINI] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [MiniKbn] INTEGER,
  [TangenCd] TEXT,
  [Gengo] INTEGER,
  [OmomiRitu] INTEGER
);
CREATE TABLE [M_TANGEN_SYO] (
  [TeacherId] TEXT,
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [RenNo] INTEGER,
  [Nyujun] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Haiten] INTEGER,
  [Daisetsu] TEXT,
  [Cyusetsu] TEXT,
  [Syosetsu] TEXT
);
CREATE TABLE [M_TOKUGAKU_YOSU_SAVE] (
  [SyoshikiMei] TEXT,
  [TeacherId] TEXT,
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectNm2] TEXT,
  [Komoku] TEXT,
  [KomokuMeyasu] TEXT,
  [HyokaMeyasu] TEXT,
  [HyojiFlg] INTEGER
);
CREATE TABLE [M_YOTEI] (
  [TeacherId] TEXT,
  [ClassId] TEXT,
  [Nendo] INTEGER,
  [Date] TEXT,
  [Yotei] TEXT,
  [KyujitsuFlg] INTEGER
);
CREATE TABLE [M_ZASEKI] (
  [ClassId] TEXT,
  [Haiti] INTEGER,
  [TukueTate] INTEGER,
  [TukueYoko] INTEGER,
  [KyoTak] INTEGER,
  [KyotakuIti] INTEGER
);
CREATE TABLE [S_AUTHENTICATION] (
  [TestCode] TEXT,
  [MiniCode] TEXT,
  [KaijoCode] TEXT
);
CREATE TABLE [S_AYUMI_HYOKANEN] (
  [GSKbn] INTEGER,
  [Gakisei] INTEGER,
  [RenNo] INTEGER,
  [Hyoka1] TEXT,
  [Hyoka2] TEXT,
  [Hyoka3] TEXT,
  [Hyoka9] TEXT
);
CREATE TABLE [S_BUNRUI_KOMOKU] (
  [NENDO] INTEGER,
  [ID] INTEGER,
  [NAME] TEXT,
  [A] INTEGER,
  [R] INTEGER,
  [G] INTEGER,
  [B] INTEGER
);
CREATE TABLE [S_CALN] (
  [Nendo] INTEGER,
  [Date] TEXT,
  [Color] INTEGER
);
CREATE TABLE [S_CLASS_SENKA] (
  [SenkaMode] INTEGER,
  [ClassRenNo] INTEGER,
  [ClassNm] TEXT
);
CREATE TABLE [S_COMMENT] (
  [Year] INTEGER,
  [Month] INTEGER,
  [Day1] INTEGER,
  [Day2] INTEGER,
  [Hour1] INTEGER,
  [Hour2] INTEGER,
  [Comment1] TEXT,
  [Comment2] TEXT
);
CREATE TABLE [S_DEFAULT_BUNMATSU] (
  [SubjectCd] INTEGER,
  [Hyoka] TEXT,
  [Bunmatsu] TEXT
);
CREATE TABLE [S_DEFAULT_FUKUNAME] (
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [SyukeiCd] INTEGER,
  [SyukeiNm] TEXT
);
CREATE TABLE [S_DEFAULT_JISUU] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [Gakisei] INTEGER,
  [SubjectCd] INTEGER,
  [Default1] DOUBLE,
  [Default2] DOUBLE,
  [Default3] DOUBLE,
  [Tuki1] DOUBLE,
  [Tuki2] DOUBLE,
  [Tuki3] DOUBLE,
  [Tuki4] DOUBLE,
  [Tuki5] DOUBLE,
  [Tuki6] DOUBLE,
  [Tuki7] DOUBLE,
  [Tuki8] DOUBLE,
  [Tuki9] DOUBLE,
  [Tuki10] DOUBLE,
  [Tuki11] DOUBLE,
  [Tuki12] DOUBLE
);
CREATE TABLE [S_DEFAULT_KOMOKU] (
  [RenNo] INTEGER,
  [Gkatsu] TEXT,
  [Jkatsu] TEXT,
  [Ckatsu] TEXT,
  [Gyoji] TEXT
);
CREATE TABLE [S_DEFAULT_SAIJITSU] (
  [Nendo] INTEGER,
  [Date] TEXT,
  [Yotei] TEXT
);
CREATE TABLE [S_DEFAULT_SUBJECT] (
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [Sort] INTEGER,
  [Nendo] INTEGER,
  [SubjectSeqNo] INTEGER,
  [SubjectNm] TEXT,
  [PrintSubNm] TEXT,
  [ChangeFlg] DOUBLE,
  [KeiHyojiFlg] DOUBLE,
  [ParentSeqNo] INTEGER
);
CREATE TABLE [S_DEFAULT_TAIRYOKU1] (
  [Sex] INTEGER,
  [Item] INTEGER,
  [Rank] TEXT,
  [Upper] DOUBLE
);
CREATE TABLE [S_DEFAULT_TAIRYOKU2] (
  [Nen] INTEGER,
  [Rank] TEXT,
  [Upper] DOUBLE
);
CREATE TABLE [S_DOTOKU_HOJOBO] (
  [DotokuCd] TEXT,
  [Gaki] INTEGER,
  [RenNo] INTEGER,
  [HyokaNm] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [S_DOTOKU_HYOKA] (
  [RenNo] INTEGER,
  [HyokaNm] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [S_DOTOKU_NAIYO_KOMOKU] (
  [NENDO] INTEGER,
  [NEN] INTEGER,
  [ID] INTEGER,
  [NERAI] TEXT,
  [NAME] TEXT,
  [NAME_SHORT] TEXT
);
CREATE TABLE [S_DOTOKU_NERAI] (
  [NENDO] INTEGER,
  [CODE] TEXT,
  [NERAI] TEXT
);
CREATE TABLE [S_FOLDER] (
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [JunkyoCd] TEXT,
  [MondaiKbn] INTEGER,
  [Folder] TEXT
);
CREATE TABLE [S_GAKI] (
  [Gaki] INTEGER,
  [Gakisei] INTEGER,
  [NmGaki] TEXT,
  [NmGakiOmit1] TEXT,
  [NmGakiOmit2] TEXT,
  [NmGakiSpace] TEXT
);
CREATE TABLE [S_GRAPH_COLOR] (
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Kubun] INTEGER,
  [R] INTEGER,
  [G] INTEGER,
  [B] INTEGER
);
CREATE TABLE [S_JUNKYO] (
  [JunkyoCd] TEXT,
  [JunkyoNm] TEXT
);
CREATE TABLE [S_JUNKYO_SORT] (
  [JunkyoCd] TEXT,
  [SubjectCd] INTEGER,
  [Sort] INTEGER
);
CREATE TABLE [S_KAMOKU] (
  [Sort] INTEGER,
  [SubjectCd] INTEGER,
  [SubjectNm] TEXT,
  [Kyokasho] INTEGER,
  [FORECOLOR_R] INTEGER,
  [FORECOLOR_G] INTEGER,
  [FORECOLOR_B] INTEGER,
  [BACKCOLOR_R] INTEGER,
  [BACKCOLOR_G] INTEGER,
  [BACKCOLOR_B] INTEGER,
  [Use1] INTEGER,
  [Use2] INTEGER,
  [Use3] INTEGER,
  [Use4] INTEGER,
  [Use5] INTEGER,
  [Use6] INTEGER,
  [Deleteable] INTEGER
);
CREATE TABLE [S_KANTEN] (
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [KantenNm] TEXT,
  [KantenRkNm] TEXT,
  [KantenSeiNm] TEXT
);
CREATE TABLE [S_MAKER] (
  [MakerCd] TEXT,
  [MakerNm] TEXT,
  [NoUse] INTEGER,
  [Sort] INTEGER
);
CREATE TABLE [S_MIMAMORI_TAG] (
  [TagName] TEXT,
  [RenNo] INTEGER,
  [SortNo] INTEGER
);
CREATE TABLE [S_MINI] (
  [SyuruiCd] INTEGER,
  [SyuruiNm] TEXT
);
CREATE TABLE [S_PASS] (
  [VerUpdate] TEXT
);
CREATE TABLE [S_SECRET] (
  [SecretCd] INTEGER,
  [SecretNm] TEXT
);
CREATE TABLE [S_SUBJECT] (
  [SubjectCd] INTEGER,
  [SubjectNm] TEXT
);
CREATE TABLE [S_SYUUAN_JUNKYO] (
  [JunkyoNm] TEXT,
  [JunkyoSeiNm] TEXT,
  [JunkyoCd] TEXT,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [Sort] INTEGER
);
CREATE TABLE [S_SYUUAN_JUNKYO_SORT] (
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [Sort] INTEGER,
  [JunkyoCd] TEXT
);
CREATE TABLE [S_TOKUGAKU_YOSU_SUBJECT_DEFAULT] (
  [Nen] INTEGER,
  [Gaki] INTEGER,
  [Yobi1] TEXT,
  [Sido] INTEGER
);

-- ---------------------------------------------------------------------------
-- 初期データ（はじめて起動したときに画面が読むマスタだけ。先生・学級は初回の登録で作る）
-- 教科コード: 1 国語 2 社会 3 算数 4 理科 5 生活 6 音楽 7 図画工作 8 家庭 9 体育 11 道徳 14 外国語
-- 観点: KantenCd が親観点、RyoikiCd が子観点（11 知識・技能 12 思考・判断・表現 13 主体的に学習に取り組む態度、
--       国語は 14 漢字 15 言葉）
-- ---------------------------------------------------------------------------

-- 認証コードは製品ごとのもの。ここには持たない（行は一つ要る: SY_AUTHENTICATION）
INSERT INTO S_AUTHENTICATION (TestCode, MiniCode, KaijoCode) VALUES (NULL, NULL, NULL);

-- 学期（Gakisei 0: 三学期制、1: 二学期制（前期・後期）、2: 二学期制（1学期・2学期）。学年（Gaki 9）は行を持たない：
-- 画面は FindList の学期ごとにその学期の欄を探し、年間は学期コンボが自分で足す）
INSERT INTO S_GAKI (Gakisei, Gaki, NmGaki, NmGakiOmit1, NmGakiOmit2, NmGakiSpace) VALUES
 (0, 1, '1学期', '1学期', '1', '１ 学 期'),
 (0, 2, '2学期', '2学期', '2', '２ 学 期'),
 (0, 3, '3学期', '3学期', '3', '３ 学 期'),
 (1, 1, '前期', '前期', '前', '前　　期'),
 (1, 2, '後期', '後期', '後', '後　　期'),
 (2, 1, '1学期', '1学期', '1', '１ 学 期'),
 (2, 2, '2学期', '2学期', '2', '２ 学 期');

-- 教科
INSERT INTO S_SUBJECT (SubjectCd, SubjectNm) VALUES
 (1, '国語'), (2, '社会'), (3, '算数'), (4, '理科'), (5, '生活'), (6, '音楽'),
 (7, '図画工作'), (8, '家庭'), (9, '体育'), (11, '道徳'), (14, '外国語');

-- 時間割・週案の科目（Use1〜Use6: その学年で使う）
INSERT INTO S_KAMOKU (Sort, SubjectCd, SubjectNm, Kyokasho, FORECOLOR_R, FORECOLOR_G, FORECOLOR_B, BACKCOLOR_R, BACKCOLOR_G, BACKCOLOR_B, Use1, Use2, Use3, Use4, Use5, Use6, Deleteable) VALUES
 (1, 1, '国語', 1, 0, 0, 0, 255, 230, 230, 1, 1, 1, 1, 1, 1, 0),
 (2, 2, '社会', 1, 0, 0, 0, 255, 240, 210, 0, 0, 1, 1, 1, 1, 0),
 (3, 3, '算数', 1, 0, 0, 0, 220, 235, 255, 1, 1, 1, 1, 1, 1, 0),
 (4, 4, '理科', 1, 0, 0, 0, 225, 250, 225, 0, 0, 1, 1, 1, 1, 0),
 (5, 5, '生活', 1, 0, 0, 0, 240, 255, 220, 1, 1, 0, 0, 0, 0, 0),
 (6, 6, '音楽', 1, 0, 0, 0, 250, 230, 250, 1, 1, 1, 1, 1, 1, 0),
 (7, 7, '図画工作', 1, 0, 0, 0, 255, 250, 215, 1, 1, 1, 1, 1, 1, 0),
 (8, 8, '家庭', 1, 0, 0, 0, 255, 235, 220, 0, 0, 0, 0, 1, 1, 0),
 (9, 9, '体育', 1, 0, 0, 0, 230, 245, 255, 1, 1, 1, 1, 1, 1, 0),
 (10, 11, '道徳', 1, 0, 0, 0, 245, 245, 235, 1, 1, 1, 1, 1, 1, 0),
 (11, 14, '外国語', 1, 0, 0, 0, 235, 235, 255, 0, 0, 0, 0, 1, 1, 0);

-- 観点
INSERT INTO S_KANTEN (SubjectCd, KantenCd, RyoikiCd, KantenNm, KantenRkNm, KantenSeiNm) VALUES
 (1, 11, 0, '知識・技能', '知技', '知識・技能'),
 (1, 12, 0, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (1, 13, 0, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (1, 11, 11, '知識・技能', '知技', '知識・技能'),
 (1, 11, 14, '漢字', '漢字', '知識・技能（漢字）'),
 (1, 11, 15, '言葉', '言葉', '知識・技能（言葉）'),
 (1, 12, 12, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (2, 11, 0, '知識・技能', '知技', '知識・技能'),
 (2, 12, 0, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (2, 13, 0, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (2, 11, 11, '知識・技能', '知技', '知識・技能'),
 (2, 12, 12, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (3, 11, 0, '知識・技能', '知技', '知識・技能'),
 (3, 12, 0, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (3, 13, 0, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (3, 11, 11, '知識・技能', '知技', '知識・技能'),
 (3, 12, 12, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (4, 11, 0, '知識・技能', '知技', '知識・技能'),
 (4, 12, 0, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (4, 13, 0, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (4, 11, 11, '知識・技能', '知技', '知識・技能'),
 (4, 12, 12, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (5, 11, 0, '知識・技能', '知技', '知識・技能'),
 (5, 12, 0, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (5, 13, 0, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (6, 11, 0, '知識・技能', '知技', '知識・技能'),
 (6, 12, 0, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (6, 13, 0, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (7, 11, 0, '知識・技能', '知技', '知識・技能'),
 (7, 12, 0, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (7, 13, 0, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (8, 11, 0, '知識・技能', '知技', '知識・技能'),
 (8, 12, 0, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (8, 13, 0, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (9, 11, 0, '知識・技能', '知技', '知識・技能'),
 (9, 12, 0, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (9, 13, 0, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (14, 11, 0, '知識・技能', '知技', '知識・技能'),
 (14, 12, 0, '思考・判断・表現', '思判表', '思考・判断・表現'),
 (14, 13, 0, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (14, 11, 11, '知識・技能', '知技', '知識・技能'),
 (14, 12, 12, '思考・判断・表現', '思判表', '思考・判断・表現');
-- 態度の子観点（補助簿の項目の観点。テストの設定は単元ごとに 51 粘り強さ・52 自己調整の項目を置き、補助簿の設定は
-- 親と子の揃う観点を選ばせる）
INSERT INTO S_KANTEN (SubjectCd, KantenCd, RyoikiCd, KantenNm, KantenRkNm, KantenSeiNm) VALUES
 (1, 13, 13, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (1, 13, 51, '粘り強さ', '粘り強さ', '主体的に学習に取り組む態度（粘り強さ）'),
 (1, 13, 52, '自己調整', '自己調整', '主体的に学習に取り組む態度（自己調整）'),
 (2, 13, 13, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (2, 13, 51, '粘り強さ', '粘り強さ', '主体的に学習に取り組む態度（粘り強さ）'),
 (2, 13, 52, '自己調整', '自己調整', '主体的に学習に取り組む態度（自己調整）'),
 (3, 13, 13, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (3, 13, 51, '粘り強さ', '粘り強さ', '主体的に学習に取り組む態度（粘り強さ）'),
 (3, 13, 52, '自己調整', '自己調整', '主体的に学習に取り組む態度（自己調整）'),
 (4, 13, 13, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (4, 13, 51, '粘り強さ', '粘り強さ', '主体的に学習に取り組む態度（粘り強さ）'),
 (4, 13, 52, '自己調整', '自己調整', '主体的に学習に取り組む態度（自己調整）'),
 (5, 13, 13, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (5, 13, 51, '粘り強さ', '粘り強さ', '主体的に学習に取り組む態度（粘り強さ）'),
 (5, 13, 52, '自己調整', '自己調整', '主体的に学習に取り組む態度（自己調整）'),
 (6, 13, 13, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (6, 13, 51, '粘り強さ', '粘り強さ', '主体的に学習に取り組む態度（粘り強さ）'),
 (6, 13, 52, '自己調整', '自己調整', '主体的に学習に取り組む態度（自己調整）'),
 (7, 13, 13, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (7, 13, 51, '粘り強さ', '粘り強さ', '主体的に学習に取り組む態度（粘り強さ）'),
 (7, 13, 52, '自己調整', '自己調整', '主体的に学習に取り組む態度（自己調整）'),
 (8, 13, 13, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (8, 13, 51, '粘り強さ', '粘り強さ', '主体的に学習に取り組む態度（粘り強さ）'),
 (8, 13, 52, '自己調整', '自己調整', '主体的に学習に取り組む態度（自己調整）'),
 (9, 13, 13, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (9, 13, 51, '粘り強さ', '粘り強さ', '主体的に学習に取り組む態度（粘り強さ）'),
 (9, 13, 52, '自己調整', '自己調整', '主体的に学習に取り組む態度（自己調整）'),
 (14, 13, 13, '主体的に学習に取り組む態度', '態度', '主体的に学習に取り組む態度'),
 (14, 13, 51, '粘り強さ', '粘り強さ', '主体的に学習に取り組む態度（粘り強さ）'),
 (14, 13, 52, '自己調整', '自己調整', '主体的に学習に取り組む態度（自己調整）');

-- メニューの吹き出し（Year 9999・Month 99・Day 99・Hour 99 はいつでも）
INSERT INTO S_COMMENT (Year, Month, Day1, Day2, Hour1, Hour2, Comment1, Comment2) VALUES
 (9999, 99, 99, 99, 0, 11, 'おはようございます！', '今日も一日よろしくお願いします。'),
 (9999, 99, 99, 99, 12, 23, 'おつかれさまです！', '今日の予定は確認しましたか？'),
 (9999, 99, 99, 99, 99, 99, '機能メニューから、', '使いたい機能を選んでください。');

-- 秘密の質問
INSERT INTO S_SECRET (SecretCd, SecretNm) VALUES
 (1, '母親の旧姓は？'),
 (2, '初めて飼ったペットの名前は？'),
 (3, '生まれた町の名前は？'),
 (4, '卒業した小学校の名前は？'),
 (5, '好きな食べ物は？');

-- 準拠（教科書の発行者）
INSERT INTO S_JUNKYO (JunkyoCd, JunkyoNm) VALUES
 ('01', '東書'), ('02', '光村'), ('03', '教出'), ('04', '学図'),
 ('05', '大日本'), ('06', '啓林'), ('07', '日文'), ('18', '大修');

INSERT INTO S_JUNKYO_SORT (JunkyoCd, SubjectCd, Sort) VALUES
 ('02', 1, 1), ('01', 1, 2), ('03', 1, 3),
 ('01', 2, 1), ('03', 2, 2), ('07', 2, 3),
 ('01', 3, 1), ('06', 3, 2), ('05', 3, 3), ('04', 3, 4), ('03', 3, 5), ('07', 3, 6),
 ('01', 4, 1), ('06', 4, 2), ('05', 4, 3), ('04', 4, 4), ('03', 4, 5);

-- 週案の教科書（3年 国語・算数）
INSERT INTO S_SYUUAN_JUNKYO (JunkyoCd, JunkyoNm, JunkyoSeiNm, Nen, SubjectCd, Sort) VALUES
 ('01', '東書', '東京書籍', NULL, NULL, 1),
 ('02', '光村', '光村図書出版', NULL, NULL, 2),
 ('06', '啓林', '新興出版社啓林館', NULL, NULL, 3);

INSERT INTO S_SYUUAN_JUNKYO_SORT (Nen, SubjectCd, Sort, JunkyoCd) VALUES
 (3, 1, 1, '02'), (3, 1, 2, '01'),
 (3, 3, 1, '01'), (3, 3, 2, '06');

-- テストの発行者
INSERT INTO S_MAKER (MakerCd, MakerNm, NoUse, Sort) VALUES
 ('01', '光文書院', 0, 1);

-- パワーアッププリントの DVD-ROM のフォルダ（学年・教科ごと。インストールはこのフォルダの PDF・PNG を写す）
INSERT INTO S_FOLDER (Nen, SubjectCd, JunkyoCd, MondaiKbn, Folder) VALUES
 (3, 1, '02', 1, 'POWERUP\3NEN\KOKUGO\');

-- グラフの色：観点ごと（知技・思判表・態度）と合計（99）の棒の色
INSERT INTO S_GRAPH_COLOR (SubjectCd, KantenCd, RyoikiCd, Kubun, R, G, B)
SELECT SubjectCd, KantenCd, 0, 0,
       CASE KantenCd WHEN 11 THEN 79 WHEN 12 THEN 247 ELSE 155 END,
       CASE KantenCd WHEN 11 THEN 129 WHEN 12 THEN 150 ELSE 187 END,
       CASE KantenCd WHEN 11 THEN 189 WHEN 12 THEN 70 ELSE 89 END
FROM S_KANTEN WHERE RyoikiCd = 0;
INSERT INTO S_GRAPH_COLOR (SubjectCd, KantenCd, RyoikiCd, Kubun, R, G, B)
SELECT SubjectCd, 99, 0, 0, 128, 128, 128 FROM S_SUBJECT;

-- 体力テストの項目別得点表（文部科学省 新体力テスト、6～11歳）。Sex 1 男子・2 女子、Item 1 握力 2 上体起こし
-- 3 長座体前屈 4 反復横とび 5 20mシャトルラン 6 50m走 7 立ち幅とび 8 ソフトボール投げ。Rank 1～9 の Upper を
-- 記録が超えると Rank + 1 点（50m走は Upper より速いと）、どれも超えなければ 1 点
INSERT INTO M_TAIRYOKU1 (Sex, Item, Rank, Upper) VALUES
 (1, 1, '1', 4), (1, 1, '2', 6), (1, 1, '3', 8), (1, 1, '4', 10), (1, 1, '5', 13), (1, 1, '6', 16), (1, 1, '7', 19), (1, 1, '8', 22), (1, 1, '9', 25),
 (1, 2, '1', 2), (1, 2, '2', 5), (1, 2, '3', 8), (1, 2, '4', 11), (1, 2, '5', 14), (1, 2, '6', 17), (1, 2, '7', 19), (1, 2, '8', 22), (1, 2, '9', 25),
 (1, 3, '1', 14), (1, 3, '2', 18), (1, 3, '3', 22), (1, 3, '4', 26), (1, 3, '5', 29), (1, 3, '6', 33), (1, 3, '7', 37), (1, 3, '8', 42), (1, 3, '9', 48),
 (1, 4, '1', 17), (1, 4, '2', 21), (1, 4, '3', 25), (1, 4, '4', 29), (1, 4, '5', 33), (1, 4, '6', 37), (1, 4, '7', 41), (1, 4, '8', 45), (1, 4, '9', 49),
 (1, 5, '1', 7), (1, 5, '2', 9), (1, 5, '3', 14), (1, 5, '4', 22), (1, 5, '5', 32), (1, 5, '6', 44), (1, 5, '7', 56), (1, 5, '8', 68), (1, 5, '9', 79),
 (1, 6, '1', 13.1), (1, 6, '2', 12.3), (1, 6, '3', 11.5), (1, 6, '4', 10.7), (1, 6, '5', 10.0), (1, 6, '6', 9.4), (1, 6, '7', 8.9), (1, 6, '8', 8.5), (1, 6, '9', 8.1),
 (1, 7, '1', 92), (1, 7, '2', 104), (1, 7, '3', 116), (1, 7, '4', 129), (1, 7, '5', 142), (1, 7, '6', 155), (1, 7, '7', 167), (1, 7, '8', 179), (1, 7, '9', 191),
 (1, 8, '1', 4), (1, 8, '2', 6), (1, 8, '3', 9), (1, 8, '4', 12), (1, 8, '5', 17), (1, 8, '6', 23), (1, 8, '7', 29), (1, 8, '8', 34), (1, 8, '9', 39),
 (2, 1, '1', 3), (2, 1, '2', 6), (2, 1, '3', 8), (2, 1, '4', 10), (2, 1, '5', 12), (2, 1, '6', 15), (2, 1, '7', 18), (2, 1, '8', 21), (2, 1, '9', 24),
 (2, 2, '1', 2), (2, 2, '2', 5), (2, 2, '3', 8), (2, 2, '4', 11), (2, 2, '5', 13), (2, 2, '6', 15), (2, 2, '7', 17), (2, 2, '8', 19), (2, 2, '9', 22),
 (2, 3, '1', 17), (2, 3, '2', 20), (2, 3, '3', 24), (2, 3, '4', 28), (2, 3, '5', 32), (2, 3, '6', 36), (2, 3, '7', 40), (2, 3, '8', 45), (2, 3, '9', 51),
 (2, 4, '1', 16), (2, 4, '2', 20), (2, 4, '3', 24), (2, 4, '4', 27), (2, 4, '5', 31), (2, 4, '6', 35), (2, 4, '7', 39), (2, 4, '8', 42), (2, 4, '9', 46),
 (2, 5, '1', 7), (2, 5, '2', 9), (2, 5, '3', 13), (2, 5, '4', 18), (2, 5, '5', 25), (2, 5, '6', 34), (2, 5, '7', 43), (2, 5, '8', 53), (2, 5, '9', 63),
 (2, 6, '1', 13.3), (2, 6, '2', 12.5), (2, 6, '3', 11.7), (2, 6, '4', 11.0), (2, 6, '5', 10.3), (2, 6, '6', 9.7), (2, 6, '7', 9.2), (2, 6, '8', 8.8), (2, 6, '9', 8.4),
 (2, 7, '1', 84), (2, 7, '2', 97), (2, 7, '3', 108), (2, 7, '4', 120), (2, 7, '5', 133), (2, 7, '6', 146), (2, 7, '7', 159), (2, 7, '8', 169), (2, 7, '9', 180),
 (2, 8, '1', 3), (2, 8, '2', 4), (2, 8, '3', 5), (2, 8, '4', 7), (2, 8, '5', 10), (2, 8, '6', 13), (2, 8, '7', 16), (2, 8, '8', 20), (2, 8, '9', 24);

-- 体力テストの総合評価（文部科学省 新体力テスト、6～11歳、男女共通）。Nen 1～6 年は 6～11 歳、Rank E～B の Upper は
-- その段階の得点合計の上限（合計が B の Upper を超えると A）
INSERT INTO M_TAIRYOKU2 (Nen, Rank, Upper) VALUES
 (1, 'E', 21), (1, 'D', 26), (1, 'C', 32), (1, 'B', 38),
 (2, 'E', 26), (2, 'D', 33), (2, 'C', 40), (2, 'B', 46),
 (3, 'E', 31), (3, 'D', 38), (3, 'C', 45), (3, 'B', 52),
 (4, 'E', 37), (4, 'D', 44), (4, 'C', 51), (4, 'B', 58),
 (5, 'E', 41), (5, 'D', 49), (5, 'C', 57), (5, 'B', 64),
 (6, 'E', 45), (6, 'D', 54), (6, 'C', 62), (6, 'B', 70);
