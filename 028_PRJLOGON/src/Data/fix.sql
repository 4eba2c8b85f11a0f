-- このプログラムの教科書・テストの固定データベース（{Nendo}fixdata.db）
-- 読み取り専用。ビルド時に sqlite3 でこのファイルから作る（PRJLOGON.vbproj の MakeDataBases）。

CREATE TABLE [S_CHIRYO] (
  [TangenCd] TEXT,
  [SHyoka] TEXT,
  [Hyoka] TEXT,
  [ChiryoNm] TEXT,
  [Pdf1] TEXT,
  [Pdf2] TEXT,
  [Comment] TEXT
);
CREATE TABLE [S_DBUNREI] (
  [KomokuId] INTEGER,
  [NEN] INTEGER,
  [Point] INTEGER,
  [Bunrei] TEXT,
  [Id] INTEGER
);
CREATE TABLE [S_DBUNREI_KOMOKU] (
  [KomokuId] INTEGER,
  [KomokuNm] TEXT
);
CREATE TABLE [S_DBUNREI_NEN] (
  [KomokuId] INTEGER,
  [NEN] INTEGER,
  [HyoujiNm] TEXT
);
CREATE TABLE [S_DBUNREI_POINT] (
  [KomokuId] INTEGER,
  [NEN] INTEGER,
  [Point] INTEGER,
  [HyoujiNm] TEXT
);
CREATE TABLE [S_DEFAULT_KYOUKASHO_TANGEN] (
  [KyokashoTangenCd] TEXT,
  [TangenNm] TEXT,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [JunkyoCd] TEXT,
  [DefaultGaki3] INTEGER,
  [DefaultGaki2] INTEGER,
  [DefaultSort] INTEGER,
  [DefaultJisuu] DOUBLE,
  [Nendo] INTEGER
);
CREATE TABLE [S_DOTOKU] (
  [DotokuCd] TEXT,
  [MakerCd] TEXT,
  [Nen] INTEGER,
  [DotokuNm] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [S_DOTOKU_CHECKPOINT] (
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [CPNm] TEXT,
  [KeitouNo] INTEGER
);
CREATE TABLE [S_DOTOKU_KANTEN] (
  [Nendo] INTEGER,
  [RenNo] INTEGER,
  [KantenNm] TEXT,
  [R] INTEGER,
  [G] INTEGER,
  [B] INTEGER
);
CREATE TABLE [S_DOTOKU_KANTEN_NERAI] (
  [Nendo] INTEGER,
  [DotokuCd] TEXT,
  [KyozaiCd] TEXT,
  [RenNo] INTEGER,
  [Nerai] TEXT
);
CREATE TABLE [S_DOTOKU_KEITOU] (
  [Nendo] INTEGER,
  [KeitouNo] INTEGER,
  [KeitouNm] TEXT
);
CREATE TABLE [S_DOTOKU_KEITOU_COLOR] (
  [Nendo] INTEGER,
  [KeitouNo] INTEGER,
  [SortNo] INTEGER,
  [R] INTEGER,
  [G] INTEGER,
  [B] INTEGER
);
CREATE TABLE [S_DOTOKU_KOUSEI] (
  [DotokuCd] TEXT,
  [Gakisei] INTEGER,
  [Gaki] INTEGER,
  [RenNo] INTEGER,
  [KyozaiCd] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [S_DOTOKU_NAIYO] (
  [DotokuCd] TEXT,
  [ShitenCd] INTEGER,
  [NaiyoCd] INTEGER,
  [NaiyoNm] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [S_DOTOKU_SHITEN] (
  [DotokuCd] TEXT,
  [ShitenCd] INTEGER,
  [ShitenNm] TEXT,
  [Nendo] INTEGER
);
CREATE TABLE [S_DOTOKU_TANGEN] (
  [DotokuCd] TEXT,
  [KyozaiCd] TEXT,
  [KyozaiNm] TEXT,
  [ShitenCd] INTEGER,
  [NaiyoCd] INTEGER,
  [Nerai] TEXT,
  [JisakuFlg] INTEGER,
  [Nendo] INTEGER
);
CREATE TABLE [S_HYOKA] (
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [KantenCd] INTEGER,
  [KantenNm] TEXT
);
CREATE TABLE [S_KANTEN] (
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [Nyujun] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Haiten] INTEGER,
  [HyokaA] INTEGER,
  [HyokaB] INTEGER,
  [AvgAll] INTEGER,
  [Komoku1] TEXT,
  [Komoku2] TEXT,
  [Komoku3] TEXT,
  [Komoku4] TEXT,
  [Komoku5] TEXT
);
CREATE TABLE [S_KANTEN_GAKUTORE] (
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [HaitenA] INTEGER,
  [AvgA] INTEGER,
  [HaitenB] INTEGER,
  [AvgB] INTEGER
);
CREATE TABLE [S_KANTEN_HOJO] (
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [RenNo] INTEGER,
  [Komoku] TEXT,
  [UseTest] INTEGER
);
CREATE TABLE [S_MEATE] (
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [RenNo] INTEGER,
  [KyokasyoTangenCd] TEXT,
  [Meate] TEXT
);
CREATE TABLE [S_MINI_KANTEN] (
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [Nyujun] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Haiten] INTEGER
);
CREATE TABLE [S_MINI_TANGEN] (
  [TangenCd] TEXT,
  [MiniKbn] INTEGER,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [SyuruiCd] INTEGER,
  [JunkyoCd] TEXT,
  [Nendo] INTEGER,
  [Gaki] INTEGER,
  [RenNo] INTEGER,
  [TangenNm] TEXT
);
CREATE TABLE [S_PAGE] (
  [TangenCd] TEXT,
  [TestCd] TEXT,
  [Nendo] INTEGER,
  [RenNo] INTEGER
);
CREATE TABLE [S_PDF] (
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [MondaiKbn] INTEGER,
  [Pdf1] TEXT,
  [Pdf2] TEXT
);
CREATE TABLE [S_SINDAN_KAN_COMENT] (
  [Nendo] INTEGER,
  [SindanId] TEXT,
  [Sindanbun] TEXT
);
CREATE TABLE [S_SINDAN_KAN_ID] (
  [SindanId] TEXT,
  [TestCd] TEXT,
  [Nendo] INTEGER,
  [KantenCd] INTEGER,
  [Hyoka] TEXT
);
CREATE TABLE [S_SINDAN_TAN_COMENT] (
  [Nendo] INTEGER,
  [SindanId] TEXT,
  [Sindanbun] TEXT
);
CREATE TABLE [S_SINDAN_TAN_ID] (
  [SindanId] TEXT,
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [Hyoka] TEXT,
  [TaidoFlg] INTEGER
);
CREATE TABLE [S_SYOSETSUMON] (
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [RenNo] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Daisetsu] TEXT,
  [Cyusetsu] TEXT,
  [Syosetsu] TEXT,
  [Haiten] INTEGER,
  [SimenCd] TEXT,
  [SimenRenNo] INTEGER
);
CREATE TABLE [S_SYOSETSUMON_GAKUTORE] (
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [GakutoreCd] TEXT,
  [RenNo] INTEGER,
  [KantenCd] INTEGER,
  [RyoikiCd] INTEGER,
  [Daisetsu] TEXT,
  [Cyusetsu] TEXT,
  [Syosetsu] TEXT,
  [Haiten] INTEGER
);
CREATE TABLE [S_TANGEN] (
  [Nendo] INTEGER,
  [TangenCd] TEXT,
  [TangenNm] TEXT,
  [TangenKbn] INTEGER,
  [JisakuFlg] INTEGER,
  [AvgAll] INTEGER,
  [Jisuu] INTEGER,
  [Nerai] TEXT,
  [TaidoFlg] INTEGER
);
CREATE TABLE [S_TANGEN_GAKUTORE] (
  [Nendo] INTEGER,
  [Nen] INTEGER,
  [SubjectCd] INTEGER,
  [TangenCd] TEXT,
  [TangenNm] TEXT,
  [AvgAall] INTEGER,
  [AvgBall] INTEGER
);
CREATE TABLE [S_TEST] (
  [TestCd] TEXT,
  [Nen] INTEGER,
  [Nendo] INTEGER,
  [MakerCd] TEXT,
  [Gaki] INTEGER,
  [SubjectCd] INTEGER,
  [SyubetsuCd] TEXT,
  [JunkyoCd] TEXT,
  [Gakisei] INTEGER,
  [TestNm] TEXT,
  [PTestFlg] INTEGER,
  [VTestFlg] INTEGER
);

-- ---------------------------------------------------------------------------
-- 初期データ: 3年 国語（光村）・算数（東書）の単元テスト（発行者 01、三学期制）
-- 教科コード 1 国語 3 算数。観点は KantenCd（親）11 知識・技能 12 思考・判断・表現、RyoikiCd（子）は同じ値
-- 国語は知識・技能を漢字（子 14）と言葉（子 15）に分けても入力できる（分けたときの配点の和が知識・技能の配点）
-- AvgAll は全国の平均点（配点と同じ尺度：配点 50 の観点で 41 なら到達率 82%）
-- ---------------------------------------------------------------------------
INSERT INTO S_TEST (TestCd, Nen, Nendo, MakerCd, Gaki, SubjectCd, SyubetsuCd, JunkyoCd, Gakisei, TestNm, PTestFlg, VTestFlg) VALUES
 ('01301020101', 3, 2024, '01', 1, 1, '01', '02', 0, '国語 3年 1学期', 0, 0),
 ('01301020201', 3, 2024, '01', 2, 1, '01', '02', 0, '国語 3年 2学期', 0, 0),
 ('01301020301', 3, 2024, '01', 3, 1, '01', '02', 0, '国語 3年 3学期', 0, 0),
 ('01303010101', 3, 2024, '01', 1, 3, '01', '01', 0, '算数 3年 1学期', 0, 0),
 ('01303010201', 3, 2024, '01', 2, 3, '01', '01', 0, '算数 3年 2学期', 0, 0),
 ('01303010301', 3, 2024, '01', 3, 3, '01', '01', 0, '算数 3年 3学期', 0, 0);

INSERT INTO S_PAGE (Nendo, TestCd, RenNo, TangenCd) VALUES
 (2024, '01301020101', 1, '3010201'),
 (2024, '01301020101', 2, '3010202'),
 (2024, '01301020101', 3, '3010203'),
 (2024, '01301020201', 1, '3010204'),
 (2024, '01301020201', 2, '3010205'),
 (2024, '01301020301', 1, '3010206'),
 (2024, '01301020301', 2, '3010207'),
 (2024, '01303010101', 1, '3030101'),
 (2024, '01303010101', 2, '3030102'),
 (2024, '01303010101', 3, '3030103'),
 (2024, '01303010101', 4, '3030104'),
 (2024, '01303010201', 1, '3030105'),
 (2024, '01303010201', 2, '3030106'),
 (2024, '01303010201', 3, '3030107'),
 (2024, '01303010301', 1, '3030108'),
 (2024, '01303010301', 2, '3030109'),
 (2024, '01303010301', 3, '3030110');

INSERT INTO S_TANGEN (Nendo, TangenCd, TangenNm, TangenKbn, JisakuFlg, AvgAll, Jisuu, Nerai, TaidoFlg) VALUES
 (2024, '3010201', 'きつつきの商売', 0, 0, 80, 8, '場面の様子や登場人物の行動を読み取る。', 0),
 (2024, '3010202', 'こまを楽しむ', 0, 0, 80, 8, '段落の中心となる語や文をとらえて読む。', 0),
 (2024, '3010203', 'まいごのかぎ', 0, 0, 80, 8, '登場人物の気持ちの変化を想像して読む。', 0),
 (2024, '3010204', 'ちいちゃんのかげおくり', 0, 0, 80, 10, '場面の移り変わりと登場人物の気持ちを読み取る。', 0),
 (2024, '3010205', 'すがたをかえる大豆', 0, 0, 80, 10, '事例の書き方の工夫を考えて読む。', 0),
 (2024, '3010206', 'ありの行列', 0, 0, 80, 8, '段落どうしの関係に気をつけて読む。', 0),
 (2024, '3010207', 'モチモチの木', 0, 0, 80, 12, '登場人物の性格や気持ちの変化を読む。', 0),
 (2024, '3030101', 'かけ算', 0, 0, 80, 10, 'かけ算のきまりを調べ、計算に生かす。', 0),
 (2024, '3030102', '時こくと時間のもとめ方', 0, 0, 80, 4, '時刻や時間を求める。', 0),
 (2024, '3030103', 'わり算', 0, 0, 80, 10, 'わり算の意味を知り、計算する。', 0),
 (2024, '3030104', 'たし算とひき算の筆算', 0, 0, 80, 10, '3けたの数のたし算とひき算を筆算でする。', 0),
 (2024, '3030105', 'あまりのあるわり算', 0, 0, 80, 8, 'あまりのあるわり算の意味を知り、計算する。', 0),
 (2024, '3030106', '大きい数のしくみ', 0, 0, 80, 9, '万の位までの数のしくみを知る。', 0),
 (2024, '3030107', '円と球', 0, 0, 80, 8, '円と球の性質を知り、コンパスを使ってかく。', 0),
 (2024, '3030108', '小数', 0, 0, 80, 10, '小数の意味と表し方を知る。', 0),
 (2024, '3030109', '分数', 0, 0, 80, 9, '分数の意味と表し方を知る。', 0),
 (2024, '3030110', '三角形と角', 0, 0, 80, 8, '二等辺三角形や正三角形の性質を知る。', 0);

INSERT INTO S_KANTEN (Nendo, TangenCd, Nyujun, KantenCd, RyoikiCd, Haiten, HyokaA, HyokaB, AvgAll) VALUES
 (2024, '3010201', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3010201', 2, 11, 14, 25, 20, 13, 20),
 (2024, '3010201', 3, 11, 15, 25, 20, 13, 20),
 (2024, '3010201', 4, 12, 12, 50, 40, 25, 38),
 (2024, '3010202', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3010202', 2, 11, 14, 25, 20, 13, 20),
 (2024, '3010202', 3, 11, 15, 25, 20, 13, 20),
 (2024, '3010202', 4, 12, 12, 50, 40, 25, 38),
 (2024, '3010203', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3010203', 2, 11, 14, 25, 20, 13, 20),
 (2024, '3010203', 3, 11, 15, 25, 20, 13, 20),
 (2024, '3010203', 4, 12, 12, 50, 40, 25, 38),
 (2024, '3010204', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3010204', 2, 11, 14, 25, 20, 13, 20),
 (2024, '3010204', 3, 11, 15, 25, 20, 13, 20),
 (2024, '3010204', 4, 12, 12, 50, 40, 25, 38),
 (2024, '3010205', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3010205', 2, 11, 14, 25, 20, 13, 20),
 (2024, '3010205', 3, 11, 15, 25, 20, 13, 20),
 (2024, '3010205', 4, 12, 12, 50, 40, 25, 38),
 (2024, '3010206', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3010206', 2, 11, 14, 25, 20, 13, 20),
 (2024, '3010206', 3, 11, 15, 25, 20, 13, 20),
 (2024, '3010206', 4, 12, 12, 50, 40, 25, 38),
 (2024, '3010207', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3010207', 2, 11, 14, 25, 20, 13, 20),
 (2024, '3010207', 3, 11, 15, 25, 20, 13, 20),
 (2024, '3010207', 4, 12, 12, 50, 40, 25, 38),
 (2024, '3030101', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3030101', 2, 12, 12, 50, 40, 25, 38),
 (2024, '3030102', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3030102', 2, 12, 12, 50, 40, 25, 38),
 (2024, '3030103', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3030103', 2, 12, 12, 50, 40, 25, 38),
 (2024, '3030104', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3030104', 2, 12, 12, 50, 40, 25, 38),
 (2024, '3030105', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3030105', 2, 12, 12, 50, 40, 25, 38),
 (2024, '3030106', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3030106', 2, 12, 12, 50, 40, 25, 38),
 (2024, '3030107', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3030107', 2, 12, 12, 50, 40, 25, 38),
 (2024, '3030108', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3030108', 2, 12, 12, 50, 40, 25, 38),
 (2024, '3030109', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3030109', 2, 12, 12, 50, 40, 25, 38),
 (2024, '3030110', 1, 11, 11, 50, 40, 25, 41),
 (2024, '3030110', 2, 12, 12, 50, 40, 25, 38);

-- パワーアッププリント（3年 国語 1学期の 2 単元）: PDF は DVD-ROM（の代わりの stubs/PowerupROM）からインストールする。
-- S_CHIRYO は観点の評価（Hyoka: 観点の評価をつないだもの、SHyoka: 総合評価）ごとのおすすめプリント、S_PDF は単元のプリント
INSERT INTO S_CHIRYO (TangenCd, SHyoka, Hyoka, ChiryoNm, Pdf1, Pdf2, Comment) VALUES
 ('3010201', 'C', 'CC', 'きつつきの商売のふくしゅう', 'P3010201.pdf', '', '場面の様子と登場人物の行動をたしかめます。'),
 ('3010202', 'C', 'CC', 'こまを楽しむのふくしゅう', 'P3010202.pdf', '', '段落の中心となる文をたしかめます。');

INSERT INTO S_PDF (Nendo, TangenCd, MondaiKbn, Pdf1, Pdf2) VALUES
 (2024, '3010201', 1, 'P3010201.pdf', ''),
 (2024, '3010202', 1, 'P3010202.pdf', '');

-- 小設問（「きつつきの商売」だけ）: 観点ごとの配点の和が単元の観点の配点。SimenCd・SimenRenNo は CLIP 採点の CSV の
-- シメコード（13 列目）と得点の列（23 列目から 1, 2, …）
INSERT INTO S_SYOSETSUMON (Nendo, TangenCd, RenNo, KantenCd, RyoikiCd, Daisetsu, Cyusetsu, Syosetsu, Haiten, SimenCd, SimenRenNo) VALUES
 (2024, '3010201', 1, 11, 14, '1', '', '(1)', 15, '3010201', 1),
 (2024, '3010201', 2, 11, 14, '1', '', '(2)', 10, '3010201', 2),
 (2024, '3010201', 3, 11, 15, '2', '', '(1)', 15, '3010201', 3),
 (2024, '3010201', 4, 11, 15, '2', '', '(2)', 10, '3010201', 4),
 (2024, '3010201', 5, 12, 12, '3', '', '(1)', 25, '3010201', 5),
 (2024, '3010201', 6, 12, 12, '3', '', '(2)', 25, '3010201', 6);

-- 週案の教科書単元（DefaultGaki3: 三学期制の学期、DefaultGaki2: 二学期制の学期）
INSERT INTO S_DEFAULT_KYOUKASHO_TANGEN (KyokashoTangenCd, TangenNm, Nen, SubjectCd, JunkyoCd, DefaultGaki3, DefaultGaki2, DefaultSort, DefaultJisuu, Nendo) VALUES
 ('243010201', 'きつつきの商売', 3, 1, '02', 1, 1, 1, 8, 2024),
 ('243010202', 'こまを楽しむ', 3, 1, '02', 1, 1, 2, 8, 2024),
 ('243010203', 'まいごのかぎ', 3, 1, '02', 1, 1, 3, 8, 2024),
 ('243010204', 'ちいちゃんのかげおくり', 3, 1, '02', 2, 2, 4, 10, 2024),
 ('243010205', 'すがたをかえる大豆', 3, 1, '02', 2, 2, 5, 10, 2024),
 ('243010206', 'ありの行列', 3, 1, '02', 3, 2, 6, 8, 2024),
 ('243010207', 'モチモチの木', 3, 1, '02', 3, 2, 7, 12, 2024),
 ('243030101', 'かけ算', 3, 3, '01', 1, 1, 1, 10, 2024),
 ('243030102', '時こくと時間のもとめ方', 3, 3, '01', 1, 1, 2, 4, 2024),
 ('243030103', 'わり算', 3, 3, '01', 1, 1, 3, 10, 2024),
 ('243030104', 'たし算とひき算の筆算', 3, 3, '01', 1, 1, 4, 10, 2024),
 ('243030105', 'あまりのあるわり算', 3, 3, '01', 2, 2, 5, 8, 2024),
 ('243030106', '大きい数のしくみ', 3, 3, '01', 2, 2, 6, 9, 2024),
 ('243030107', '円と球', 3, 3, '01', 2, 2, 7, 8, 2024),
 ('243030108', '小数', 3, 3, '01', 3, 2, 8, 10, 2024),
 ('243030109', '分数', 3, 3, '01', 3, 2, 9, 9, 2024),
 ('243030110', '三角形と角', 3, 3, '01', 3, 2, 10, 8, 2024);

-- 道徳の教科書（3年）: 年間35回の教材構成。教材名は回の番号、内容項目は学習指導要領の第3学年及び第4学年のもの
-- S_DOTOKU_KOUSEI の Gakisei は 3 が三学期制、2 が二学期制。RenNo は学期ごとの並び順
INSERT INTO S_DOTOKU (DotokuCd, MakerCd, Nen, DotokuNm, Nendo) VALUES
 ('0301', '01', 3, 'どうとく 3年', 2024);

INSERT INTO S_DOTOKU_SHITEN (DotokuCd, ShitenCd, ShitenNm, Nendo) VALUES
 ('0301', 1, 'A 主として自分自身に関すること', 2024),
 ('0301', 2, 'B 主として人との関わりに関すること', 2024),
 ('0301', 3, 'C 主として集団や社会との関わりに関すること', 2024),
 ('0301', 4, 'D 主として生命や自然、崇高なものとの関わりに関すること', 2024);

INSERT INTO S_DOTOKU_NAIYO (DotokuCd, ShitenCd, NaiyoCd, NaiyoNm, Nendo) VALUES
 ('0301', 1, 1, '善悪の判断、自律、自由と責任', 2024),
 ('0301', 1, 2, '正直、誠実', 2024),
 ('0301', 1, 3, '節度、節制', 2024),
 ('0301', 1, 4, '個性の伸長', 2024),
 ('0301', 1, 5, '希望と勇気、努力と強い意志', 2024),
 ('0301', 2, 6, '親切、思いやり', 2024),
 ('0301', 2, 7, '感謝', 2024),
 ('0301', 2, 8, '礼儀', 2024),
 ('0301', 2, 9, '友情、信頼', 2024),
 ('0301', 2, 10, '相互理解、寛容', 2024),
 ('0301', 3, 11, '規則の尊重', 2024),
 ('0301', 3, 12, '公正、公平、社会正義', 2024),
 ('0301', 3, 13, '勤労、公共の精神', 2024),
 ('0301', 3, 14, '家族愛、家庭生活の充実', 2024),
 ('0301', 3, 15, 'よりよい学校生活、集団生活の充実', 2024),
 ('0301', 3, 16, '伝統と文化の尊重、国や郷土を愛する態度', 2024),
 ('0301', 3, 17, '国際理解、国際親善', 2024),
 ('0301', 4, 18, '生命の尊さ', 2024),
 ('0301', 4, 19, '自然愛護', 2024),
 ('0301', 4, 20, '感動、畏敬の念', 2024);

INSERT INTO S_DOTOKU_TANGEN (DotokuCd, KyozaiCd, KyozaiNm, ShitenCd, NaiyoCd, JisakuFlg, Nendo) VALUES
 ('0301', '030101', '第1回', 1, 1, 0, 2024),
 ('0301', '030102', '第2回', 1, 2, 0, 2024),
 ('0301', '030103', '第3回', 1, 3, 0, 2024),
 ('0301', '030104', '第4回', 1, 4, 0, 2024),
 ('0301', '030105', '第5回', 1, 5, 0, 2024),
 ('0301', '030106', '第6回', 2, 6, 0, 2024),
 ('0301', '030107', '第7回', 2, 7, 0, 2024),
 ('0301', '030108', '第8回', 2, 8, 0, 2024),
 ('0301', '030109', '第9回', 2, 9, 0, 2024),
 ('0301', '030110', '第10回', 2, 10, 0, 2024),
 ('0301', '030111', '第11回', 3, 11, 0, 2024),
 ('0301', '030112', '第12回', 3, 12, 0, 2024),
 ('0301', '030113', '第13回', 3, 13, 0, 2024),
 ('0301', '030114', '第14回', 3, 14, 0, 2024),
 ('0301', '030115', '第15回', 3, 15, 0, 2024),
 ('0301', '030116', '第16回', 3, 16, 0, 2024),
 ('0301', '030117', '第17回', 3, 17, 0, 2024),
 ('0301', '030118', '第18回', 4, 18, 0, 2024),
 ('0301', '030119', '第19回', 4, 19, 0, 2024),
 ('0301', '030120', '第20回', 4, 20, 0, 2024),
 ('0301', '030121', '第21回', 1, 1, 0, 2024),
 ('0301', '030122', '第22回', 1, 2, 0, 2024),
 ('0301', '030123', '第23回', 1, 3, 0, 2024),
 ('0301', '030124', '第24回', 1, 4, 0, 2024),
 ('0301', '030125', '第25回', 1, 5, 0, 2024),
 ('0301', '030126', '第26回', 2, 6, 0, 2024),
 ('0301', '030127', '第27回', 2, 7, 0, 2024),
 ('0301', '030128', '第28回', 2, 8, 0, 2024),
 ('0301', '030129', '第29回', 2, 9, 0, 2024),
 ('0301', '030130', '第30回', 2, 10, 0, 2024),
 ('0301', '030131', '第31回', 3, 11, 0, 2024),
 ('0301', '030132', '第32回', 3, 12, 0, 2024),
 ('0301', '030133', '第33回', 3, 13, 0, 2024),
 ('0301', '030134', '第34回', 3, 14, 0, 2024),
 ('0301', '030135', '第35回', 3, 15, 0, 2024);

INSERT INTO S_DOTOKU_KOUSEI (DotokuCd, Gakisei, Gaki, RenNo, KyozaiCd, Nendo) VALUES
 ('0301', 3, 1, 1, '030101', 2024),
 ('0301', 3, 1, 2, '030102', 2024),
 ('0301', 3, 1, 3, '030103', 2024),
 ('0301', 3, 1, 4, '030104', 2024),
 ('0301', 3, 1, 5, '030105', 2024),
 ('0301', 3, 1, 6, '030106', 2024),
 ('0301', 3, 1, 7, '030107', 2024),
 ('0301', 3, 1, 8, '030108', 2024),
 ('0301', 3, 1, 9, '030109', 2024),
 ('0301', 3, 1, 10, '030110', 2024),
 ('0301', 3, 1, 11, '030111', 2024),
 ('0301', 3, 1, 12, '030112', 2024),
 ('0301', 3, 2, 1, '030113', 2024),
 ('0301', 3, 2, 2, '030114', 2024),
 ('0301', 3, 2, 3, '030115', 2024),
 ('0301', 3, 2, 4, '030116', 2024),
 ('0301', 3, 2, 5, '030117', 2024),
 ('0301', 3, 2, 6, '030118', 2024),
 ('0301', 3, 2, 7, '030119', 2024),
 ('0301', 3, 2, 8, '030120', 2024),
 ('0301', 3, 2, 9, '030121', 2024),
 ('0301', 3, 2, 10, '030122', 2024),
 ('0301', 3, 2, 11, '030123', 2024),
 ('0301', 3, 2, 12, '030124', 2024),
 ('0301', 3, 2, 13, '030125', 2024),
 ('0301', 3, 2, 14, '030126', 2024),
 ('0301', 3, 3, 1, '030127', 2024),
 ('0301', 3, 3, 2, '030128', 2024),
 ('0301', 3, 3, 3, '030129', 2024),
 ('0301', 3, 3, 4, '030130', 2024),
 ('0301', 3, 3, 5, '030131', 2024),
 ('0301', 3, 3, 6, '030132', 2024),
 ('0301', 3, 3, 7, '030133', 2024),
 ('0301', 3, 3, 8, '030134', 2024),
 ('0301', 3, 3, 9, '030135', 2024),
 ('0301', 2, 1, 1, '030101', 2024),
 ('0301', 2, 1, 2, '030102', 2024),
 ('0301', 2, 1, 3, '030103', 2024),
 ('0301', 2, 1, 4, '030104', 2024),
 ('0301', 2, 1, 5, '030105', 2024),
 ('0301', 2, 1, 6, '030106', 2024),
 ('0301', 2, 1, 7, '030107', 2024),
 ('0301', 2, 1, 8, '030108', 2024),
 ('0301', 2, 1, 9, '030109', 2024),
 ('0301', 2, 1, 10, '030110', 2024),
 ('0301', 2, 1, 11, '030111', 2024),
 ('0301', 2, 1, 12, '030112', 2024),
 ('0301', 2, 1, 13, '030113', 2024),
 ('0301', 2, 1, 14, '030114', 2024),
 ('0301', 2, 1, 15, '030115', 2024),
 ('0301', 2, 1, 16, '030116', 2024),
 ('0301', 2, 1, 17, '030117', 2024),
 ('0301', 2, 2, 1, '030118', 2024),
 ('0301', 2, 2, 2, '030119', 2024),
 ('0301', 2, 2, 3, '030120', 2024),
 ('0301', 2, 2, 4, '030121', 2024),
 ('0301', 2, 2, 5, '030122', 2024),
 ('0301', 2, 2, 6, '030123', 2024),
 ('0301', 2, 2, 7, '030124', 2024),
 ('0301', 2, 2, 8, '030125', 2024),
 ('0301', 2, 2, 9, '030126', 2024),
 ('0301', 2, 2, 10, '030127', 2024),
 ('0301', 2, 2, 11, '030128', 2024),
 ('0301', 2, 2, 12, '030129', 2024),
 ('0301', 2, 2, 13, '030130', 2024),
 ('0301', 2, 2, 14, '030131', 2024),
 ('0301', 2, 2, 15, '030132', 2024),
 ('0301', 2, 2, 16, '030133', 2024),
 ('0301', 2, 2, 17, '030134', 2024),
 ('0301', 2, 2, 18, '030135', 2024);

-- 文例集の選択肢（項目・学年・区分）: 項目は clsCst.C_文例_* の番号、ポイントは項目の中の区分
-- （ComShare ToID(文例区分) が "項目2桁ポイント2桁" を返す）。文例は先生が文例集に登録する（S_DBUNREI は空）
INSERT INTO S_DBUNREI_KOMOKU (KomokuId, KomokuNm) VALUES
 (1, '総合所見'), (2, '総合的な学習の時間'), (3, '外国語活動'), (4, '外国語'),
 (5, '道徳'), (6, '学習所見'), (7, '教科別所見'), (8, '交流級所見');

WITH RECURSIVE nen(n) AS (SELECT 1 UNION ALL SELECT n + 1 FROM nen WHERE n < 6)
INSERT INTO S_DBUNREI_NEN (KomokuId, NEN, HyoujiNm)
SELECT k.KomokuId, nen.n, nen.n || '年' FROM S_DBUNREI_KOMOKU k, nen;

WITH RECURSIVE nen(n) AS (SELECT 1 UNION ALL SELECT n + 1 FROM nen WHERE n < 6),
 pt(KomokuId, Point, HyoujiNm) AS (VALUES
  (1, 1, '所見'), (2, 1, '学習活動'), (2, 2, '観点'), (2, 3, '評価'),
  (3, 1, '慣れ親しみ'), (3, 2, '気付き'), (3, 3, '所見'), (3, 4, 'その他'),
  (4, 1, '聞くこと'), (4, 2, '話すこと'), (4, 3, '読むこと'), (4, 4, '書くこと'),
  (5, 1, '所見'), (6, 1, '所見'), (7, 1, '所見'), (8, 1, '所見'))
INSERT INTO S_DBUNREI_POINT (KomokuId, NEN, Point, HyoujiNm)
SELECT pt.KomokuId, nen.n, pt.Point, pt.HyoujiNm FROM pt, nen;
