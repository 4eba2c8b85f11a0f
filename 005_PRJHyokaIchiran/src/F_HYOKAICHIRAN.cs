/*
 * Builds a grid of test results with one line per shown subject viewpoint plus a total line per
 * subject, and one line per student in C_CL.L_JD_BASE.LIST, then prints it or writes it to Excel.
 * ProcSearch drives the build: GetKantenCount first rebuilds _SubjectKanten from the radio
 * buttons, and GetKantenPos, GetSubjectNm and the print code all read that map. The Cell and
 * Spread helpers take (viewpoint axis, student axis) positions and swap them when rdbTitle2 is
 * checked, so one fill routine serves both layouts. Printing reads values back from the grid,
 * while Excel output queries the results again. Radio choices are restored from TC_PRINT_DEFAULT
 * and saved back to it on close.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using ComClass;
using ComControl;
using ComDB;
using ComDialog;
using ComReport;
using ComShare;
using ComShare.CS;
using ComShare.MS;
using TaldeLix;
using ComTeacher;
using static ComDB.DBGlobal;
using static ComShare.GL.clsGlobal;
using Drawing = System.Drawing;
using Spread = FarPoint.Win.Spread;
using VB = Microsoft.VisualBasic.CompilerServices;
using Xls = AdvanceSoftware.ExcelCreator;

// ReSharper disable StringLiteralTypo
// ReSharper disable JoinDeclarationAndInitializer

/// <summary>
/// メニュー→帳簿→「テスト評価一覧表」
/// </summary>
namespace PRJ_HyokaIchiran {
    public partial class F_HYOKAICHIRAN : ComHimaFormC {
        #region "定 数"

        /// <summary>
        /// Pseudo viewpoint code that marks a subject's total line. GetKantenPos tests it only
        /// after the subject's real viewpoints have been scanned, and GetPrintDataU writes it into
        /// the KantenCd column of each total row.
        /// </summary>
        private readonly int SUM_KantenCd = 9;          //合計観点コード
        /// <summary>
        /// Label written into the viewpoint-name cell of every total line, on screen and in both
        /// Excel layouts.
        /// </summary>
        private readonly string SUM_KantenNm = "合　　計";    //合計観点名称

        private readonly int POS_MeiboNo = 0;           //名簿番号位置
        private readonly int POS_JidoNm = 1;            //児童名位置

        /// <summary>
        /// Indexes along the student axis, the second coordinate of the Cell helpers: slot 0 holds
        /// the subject name and slot 1 the viewpoint name. Both header pairs are 0 and 1, so data
        /// starts at index 2 on either axis, which is where GetJidoPos and GetKantenPos begin
        /// counting.
        /// </summary>
        private readonly int POS_SubjectNm = 0;         //教科名位置
        private readonly int POS_KantenNm = 1;          //観点名位置

        /// <summary>
        /// Sizes for the top layout, applied by SpreadSetSize: MeiboNo1 and JidoNm1 are the heights
        /// of rows 0 and 1, Kanten1 the height of every viewpoint row, SubjectNm1 and KantenNm1 the
        /// widths of columns 0 and 1, and Hyoka1 the width of every student column.
        /// </summary>
        private readonly int SIZE_MeiboNo1 = 17;        //名簿番号サイズ　上指定
        private readonly int SIZE_JidoNm1 = 114;        //児童名サイズ　　上指定
        private readonly int SIZE_Kanten1 = 17;         //観点サイズ　　　上指定
        private readonly int SIZE_SubjectNm1 = 24;      //教科名サイズ　　上指定
        private readonly int SIZE_KantenNm1 = 114;      //観点名サイズ　　上指定
        private readonly int SIZE_Hyoka1 = 30;          //評価サイズ　　　上指定

        /// <summary>
        /// Sizes for the left layout: MeiboNo2 and JidoNm2 are the widths of columns 0 and 1,
        /// Kanten2 the width of every viewpoint column, SubjectNm2 and KantenNm2 the heights of
        /// rows 0 and 1, and Hyoka2 the height of every student row.
        /// </summary>
        private readonly int SIZE_MeiboNo2 = 24;        //名簿番号サイズ　左指定
        private readonly int SIZE_JidoNm2 = 100;        //児童名サイズ　　左指定
        private readonly int SIZE_Kanten2 = 30;         //観点サイズ　　　左指定
        private readonly int SIZE_SubjectNm2 = 17;      //教科名サイズ　　左指定
        private readonly int SIZE_KantenNm2 = 114;      //観点名サイズ　　左指定
        private readonly int SIZE_Hyoka2 = 17;          //評価サイズ　　　左指定

        /// <summary>
        /// Colors shared by the grid, the reports (ProcPrint copies them over) and the Excel output
        /// (converted with clsUtil.ExlColorChg).
        /// </summary>
        private readonly Drawing.Color CLR_HED = clsCst.Color_強調タイトルベース;    //ヘッダ表示色
        private readonly Drawing.Color CLR_ALT = clsCst.Color_通常ベース_2;        //1人おき背景色
        private readonly Drawing.Color CLR_SUM = Drawing.Color.MistyRose;        //合計表示色

        /// <summary>
        /// Grade text colors. Only an exact "A" or "B" gets its own color, so any other grade text,
        /// an empty one included, is drawn in CLR_C.
        /// </summary>
        private readonly Drawing.Color CLR_A = Drawing.Color.Red;             //A評価表示色
        private readonly Drawing.Color CLR_B = Drawing.Color.Green;           //B評価表示色
        private readonly Drawing.Color CLR_C = Drawing.Color.Black;        //C評価表示色

        /// <summary>
        /// In rate mode CLR_RT colors each viewpoint's rate and CLR_RS the per-subject total rate.
        /// </summary>
        private readonly Drawing.Color CLR_RT = Drawing.Color.Black;        //到達率表示色
        private readonly Drawing.Color CLR_RS = Drawing.Color.Blue;           //到達率合計表示色

        /// <summary>
        /// Template names handed to clsUtil.ExcelSaveFileDialog; ProcExcel removes the layout
        /// character from them to form the suggested save name.
        /// </summary>
        private readonly string EXL_TMP_FILE_U = "テスト評価一覧表上.xlsx";      //フィックスファイル名
        private readonly string EXL_TMP_FILE_L = "テスト評価一覧表左.xlsx";      //フィックスファイル名

        /// <summary>
        /// One-based cell positions in the top-layout template, turned into A1 references by
        /// clsUtil.ExlR1C1ToA1. Attendance numbers go in row 2 and names in row 3, so viewpoint
        /// lines start at row 4.
        /// </summary>
        private readonly int EU_ROW_Title = 1;           //タイトル行
        private readonly int EU_ROW_MeiboNo = 2;        //名簿番号行
        private readonly int EU_ROW_JidoNm = 3;         //児童名行
        private readonly int EU_COL_Class = 11;          //学級列
        private readonly int EU_COL_Gaki = 14;          //学期列
        private readonly int EU_COL_Date = 49;          //出力日列

        /// <summary>
        /// Columns of the top-layout template: subject name in column 1 and viewpoint name over
        /// columns 2 to 3, so student columns start at column 4.
        /// </summary>
        private readonly int EU_COL_SubjectNm = 1;      //教科名列
        private readonly int EU_COL_KantenNm1 = 2;      //観点名列（開始）
        private readonly int EU_COL_KantenNm2 = 3;      //観点名列（終了）

        /// <summary>
        /// Rows of the left-layout template: subject names in row 2 and viewpoint names over rows 3
        /// to 4, which are merged per column, so student rows start at row 5.
        /// </summary>
        private readonly int EL_ROW_Title = 1;               //タイトル行
        private readonly int EL_ROW_SubjectNm = 2;          //教科名行
        private readonly int EL_ROW_KantenNm1 = 3;          //観点名行（開始）
        private readonly int EL_ROW_KantenNm2 = 4;          //観点名行（終了）

        /// <summary>
        /// Columns of the left-layout template: attendance number and name fill columns 1 and 2, so
        /// subject and viewpoint columns start at column 3.
        /// </summary>
        private readonly int EL_COL_Class = 11;          //学級列
        private readonly int EL_COL_Gaki = 13;          //学期列
        private readonly int EL_COL_Date = 27;          //出力日列
        private readonly int EL_COL_MeiboNo = 1;        //名簿番号列
        private readonly int EL_COL_JidoNm = 2;         //児童名列

        #endregion

        #region "列挙体"

        /// <summary>
        /// Logical axis for SpreadSetBackColor and CellSetMarge: 行 is the viewpoint axis and 列 the
        /// student axis, and those helpers map each to physical rows or columns by layout.
        /// </summary>
        public enum 行列 {
            行,
            列
        }

        #endregion

        #region "変 数"

        /// <summary>
        /// Viewpoints to show per subject code, keyed in GetSubjectList order. GetKantenCount
        /// replaces it on every call; list order fixes each viewpoint's line position, and a
        /// subject with an empty list still gets its total line.
        /// </summary>
        private Dictionary<int, List<SY_KANTEN>> _SubjectKanten; //教科 対 観点リスト

        #endregion

        /// <summary>
        /// Only creates the controls; the grid itself is built by ProcSearch.
        /// </summary>
        public F_HYOKAICHIRAN() {
            InitializeComponent();
        }

        #region "イベント処理"

        /// <summary>
        /// 教科開閉ボタン処理
        /// </summary>
        /// <remarks></remarks>
        private void rdbSubject_CheckedChanged(object sender, EventArgs e) {
            // Both subject buttons are wired to this handler, so one switch raises CheckedChanged
            // twice (one button unchecks, the other checks) and the grid is rebuilt twice. Nothing
            // happens while _LoadFlag is set.
            if (_LoadFlag) return;
            ProcSearch(画面表示理由.ボタン表示, null);        //データ取得
        }

        /// <summary>
        /// 評価表示切り替え
        /// </summary>
        /// <remarks></remarks>
        private void rdbDisp_CheckedChanged(object sender, EventArgs e) {
            // Switches between rates and grades; the rebuild also resets value-cell alignment
            // through CellSetInfo. As with the subject pair, both buttons are wired here, so one
            // switch rebuilds twice.
            if (_LoadFlag) return;
            ProcSearch(画面表示理由.ボタン表示, null);        //データ取得
        }

        /// <summary>
        /// 行列切り替え
        /// </summary>
        /// <remarks></remarks>
        private void rdbTitle_CheckedChanged(object sender, EventArgs e) {
            // Swaps the grid between viewpoints as rows and students as rows. ProcSearch restores
            // the old viewport and clamps the active cell to the new row and column counts.
            if (_LoadFlag) return;
            ProcSearch(画面表示理由.ボタン表示, null);        //データ取得
        }

        /// <summary>
        /// 観点区分
        /// </summary>
        /// <remarks></remarks>
        private void rdbKanten1_CheckedChanged(object sender, EventArgs e) {
            // Only rdbKanten1 is wired to this handler, but its CheckedChanged fires whether it
            // becomes checked or unchecked, so either choice rebuilds once. GetKantenCount reads
            // rdbKanten1 and rdbKanten2 to filter viewpoints.
            if (_LoadFlag) return;
            ProcSearch(画面表示理由.ボタン表示, null);        //データ取得
        }

        /// <summary>
        /// 態度区分
        /// </summary>
        /// <remarks></remarks>
        private void rdbTaido1_CheckedChanged(object sender, EventArgs e) {
            // Only rdbTaido1 is wired; it fires on both check and uncheck, so switching either way
            // rebuilds once and GetKantenCount applies the attitude filter.
            if (_LoadFlag) return;
            ProcSearch(画面表示理由.ボタン表示, null);        //データ取得
        }
        
        /// <summary>
        /// 画面評価基準の設定ボタン処理
        /// </summary>
        /// <remarks></remarks>
        private void btnHyoka_Click(object sender, EventArgs e) {
            // Hides this form while the settings dialog runs modally with this form as owner;
            // C_TCN and C_CL are passed in, so the dialog works on the same data objects.
            Hide();
            using (var newF = new ComSetteiritsu()) {        //設定画面をインスタンス化
                newF.IsSubDialog = true;
                newF.C_TCN = C_TCN;
                newF.C_CL = C_CL;
                newF.KidoMode = ComSetteiritsu.起動モード.評価一覧;
                // Cancel shows the form again and leaves the grid untouched; any other result
                // falls through to a rebuild.
                if (newF.ShowDialog(this) == DialogResult.Cancel) {
                    Show();
                    return;
                }
            }

            // The rebuild runs with _LoadFlag raised, so any CheckedChanged event raised during it
            // does not start a second, nested ProcSearch.
            _LoadFlag = true;                  //初期ロードフラグを立てる
            ProcSearch(画面表示理由.ボタン表示, null);        //データ取得
            _LoadFlag = false;                 //初期ロードフラグをリセット

            // The form reappears only after the grid has been rebuilt.
            Show();
        }

        #endregion

        #region "基本イベント処理"

        /// <summary>
        /// 印刷ボタン処理
        /// </summary>
        /// <remarks></remarks>
        protected override void OnPrintButton() {
            // Prints the grid as it stands; see ProcPrint.
            ProcPrint();
        }

        /// <summary>
        /// エクセルボタン処理
        /// </summary>
        /// <remarks></remarks>
        protected override void OnExcelButton() {
            // Writes the Excel file chosen in a save dialog; see ProcExcel.
            ProcExcel();
        }

        /// <summary>
        /// 閉じるボタン処理
        /// </summary>
        /// <remarks></remarks>
        protected override bool OnCloseButton() {
            // Saves the current radio choices before closing. It returns true only after the
            // commit, and a database exception propagates instead of returning false.
            return ProcExecute();
        }

        #endregion

        #region "共通処理"

        /// <summary>
        /// モジュール初期化
        /// </summary>
        /// <remarks></remarks>
        protected override void ModuleInitialize() {
            // 国社算理ボタン
            rdbSubject1.Text = G_Nen >= 5 ? "国社算理外" : "国社算理";

            // ミニテスト反映
            C_CL.MiniTestHanei();

            // 共通初期値取得
            var dt = G_TC.L_TC_PRINT_DEFAULT.FindData(Name);

            // コントロール値設定
            var val = dt.S01;
            // S01 to S05 map "1" and "2" to the first and second button of the subject, display,
            // layout, viewpoint and attitude pairs, the same mapping SetTC_PRINT_DEFAULT writes.
            // Any other value leaves the designer default; the VB comparison treats null as an
            // empty string, so a missing value matches neither.
            if (VB.Operators.CompareString(val, "1", false) == 0) {
                rdbSubject1.Checked = true;
            } else if (VB.Operators.CompareString(val, "2", false) == 0) {
                rdbSubject2.Checked = true;
            }
            // Setting Checked raises CheckedChanged on the buttons of a pair; whether that
            // rebuilds the grid depends on _LoadFlag at that moment.
            val = dt.S02;
            if (VB.Operators.CompareString(val, "1", false) == 0) {
                rdbDisp1.Checked = true;
            } else if (VB.Operators.CompareString(val, "2", false) == 0) {
                rdbDisp2.Checked = true;
            }
            val = dt.S03;
            if (VB.Operators.CompareString(val, "1", false) == 0) {
                rdbTitle1.Checked = true;
            } else if (VB.Operators.CompareString(val, "2", false) == 0) {
                rdbTitle2.Checked = true;
            }
            val = dt.S04;
            if (VB.Operators.CompareString(val, "1", false) == 0) {
                rdbKanten1.Checked = true;
            } else if (VB.Operators.CompareString(val, "2", false) == 0) {
                rdbKanten2.Checked = true;
            }
            val = dt.S05;
            if (VB.Operators.CompareString(val, "1", false) == 0) {
                rdbTaido1.Checked = true;
            } else if (VB.Operators.CompareString(val, "2", false) == 0) {
                rdbTaido2.Checked = true;
            }
        }

        /// <summary>
        /// データ取得＆表示
        /// </summary>
        /// <remarks></remarks>
        protected override void ProcSearch(画面表示理由 Reason, params object[] @params) {

            // Viewport and active cell are recorded only for a ボタン表示 rebuild, so a radio switch or
            // the settings dialog keeps the user near the same place; other reasons start at the
            // first data cell.
            int intViewTopRow = 0;                //再取得後使用する行位置
            int intViewLeftRow = 0;               //再取得後使用する列位置
            int intActiveRow = 0;                 //再取得後使用する行位置
            int intActiveCol = 0;                 //再取得後使用する列位置
            if (Reason == 画面表示理由.ボタン表示) {
                intViewTopRow = FpSpread1.GetViewportTopRow(0);            //FpSpread1行位置記録
                intViewLeftRow = FpSpread1.GetViewportLeftColumn(0);       //FpSpread1列位置記録
                intActiveRow = FpSpread1_Sheet1.ActiveRowIndex;     //FpSpread1行位置記録
                intActiveCol = FpSpread1_Sheet1.ActiveColumnIndex;  //FpSpread1列位置記録
            }

            // Resetting before every build keeps spans, colors and borders of the previous layout
            // from carrying over; the header visibility, focus renderer and scroll policy below
            // are therefore set again after it.
            FpSpread1.Reset();                    //再取得に備えてリセット

            FpSpread1_Sheet1.RowHeaderVisible = false;         //行ヘッダの表示
            FpSpread1_Sheet1.ColumnHeaderVisible = false;      //列ヘッダの表示

            FpSpread1.FocusRenderer = new Spread.DefaultFocusIndicatorRenderer(1);  //フォーカスの表示
            FpSpread1.ScrollBarTrackPolicy = Spread.ScrollBarTrackPolicy.Both;      //縦横スクロールバーを逐次更新にする

            // GetKantenCount must run before anything that calls GetKantenPos, because it rebuilds
            // _SubjectKanten from the current radios. It returns the viewpoint-axis length,
            // including one total line per subject.
            var zidoCnt = GetJidoCount();         //児童数の取得
            var kantenCnt = GetKantenCount();     //観点数の取得

            // Example: four subjects with three viewpoints each give kantenCnt 16, and with 30
            // students the call is SpreadSetCount(18, 32): 18 rows by 32 columns in the top
            // layout, 32 rows by 18 columns in the left one.
            SpreadSetCount(POS_KantenNm + 1 + kantenCnt, POS_JidoNm + 1 + zidoCnt);          //行列数の設定
            // Both helpers read RowCount and ColumnCount, so they have to follow SpreadSetCount.
            SpreadSetSize();                      //行列幅の設定
            CellSetInfo();                        //スプレッド情報の設定

            // Colors the two-by-two header corner, which is merged into a single cell near the
            // end.
            for (var i = POS_MeiboNo; i <= POS_JidoNm; i++) {
                for (var j = POS_SubjectNm; j <= POS_KantenNm; j++) {
                    CellSetBackColor(i, j, CLR_HED);               //行列名位置の背景色
                }
            }

            // A default Color is Color.Empty, used to return a student's line to the sheet's own
            // background.
            Drawing.Color clrNull = new();
            foreach (var jdBase in C_CL.L_JD_BASE.LIST) {
                // col is the student's index in the list plus 2.
                var col = GetJidoPos(jdBase.JidoId);

                CellSetValue(POS_MeiboNo, col, Convert.ToString(jdBase.MeiboNo));            //番号を表示
                CellSetValue(POS_JidoNm, col, jdBase.Name);                 //名前を表示

                // col - 2 + 1 is the 1-based student ordinal, so the 2nd, 4th and later even
                // students get CLR_ALT; for example col 3 is the second student.
                if ((col - (POS_KantenNm + 1) + 1) % 2 == 0) {
                    SpreadSetBackColor(行列.列, col, CLR_ALT);
                } else {
                    SpreadSetBackColor(行列.列, col, clrNull);
                }

                if ((col - (POS_KantenNm + 1) + 1) % 5 == 0 || // 5人毎の区切り線
                    col - (POS_KantenNm + 1) + 1 == zidoCnt    // 最終行は必ず
                ) {
                    CellSetBorder(POS_MeiboNo, col, POS_KantenNm + 1 + kantenCnt - 1, col, Drawing.Color.Black, 1, false, false, true, false);
                }
            }

            // Same list and order GetKantenCount used, so every code is a key of _SubjectKanten.
            var subjectList = GetSubjectList();  // 教科コード

            foreach (var subjectCd in subjectList) {
                var kantens = _SubjectKanten[subjectCd];  // 観点リスト

                var row = -1;  // 位置初期化
                // Master record that supplies the subject name for every line of this subject.
                var subject = G_SY.L_SY_SUBJECT.FindData(subjectCd);  // 教科マスタ

                // 教科の列単位
                var k = 1;
                // k is the 1-based viewpoint ordinal within the subject. It is stored with the
                // subject code as cell Tags, which GetPrintDataL reads back to choose the
                // character of the vertical subject label; total lines get no ordinal Tag.
                foreach (var kanten in kantens) {
                    row = GetKantenPos(subjectCd, kanten.KantenCd); // 列位置
                    // Tags are written straight to the sheet, not through a Cell helper, so each
                    // layout addresses its own cell.
                    if (true == rdbTitle1.Checked) { // 上
                        FpSpread1_Sheet1.Cells[row, POS_SubjectNm].Tag = subject.SubjectCd;
                        FpSpread1_Sheet1.Cells[row, POS_KantenNm].Tag = k;
                    }

                    if (true == rdbTitle2.Checked) { // 左
                        FpSpread1_Sheet1.Cells[POS_SubjectNm, row].Tag = subject.SubjectCd;
                        FpSpread1_Sheet1.Cells[POS_KantenNm, row].Tag = k;
                    }

                    CellSetValue(row, POS_SubjectNm, subject.SubjectNm);    // 教科名称
                    CellSetValue(row, POS_KantenNm, kanten.KantenNm);    // 観点名称

                    CellSetBackColor(row, POS_SubjectNm, CLR_HED);
                    // Bottom line under each viewpoint line across the subject and viewpoint name
                    // cells; in the left layout it becomes a right line.
                    CellSetBorder(row, POS_SubjectNm, row, POS_KantenNm, Drawing.Color.Black, 1, false, false, false, true);
                    k++;
                }

                // 合計列
                row = GetKantenPos(subjectCd, SUM_KantenCd);  // 列位置
                if (true == rdbTitle1.Checked) { // 上
                    FpSpread1_Sheet1.Cells[row, POS_SubjectNm].Tag = subject.SubjectCd;
                }

                if (true == rdbTitle2.Checked) { // 左
                    FpSpread1_Sheet1.Cells[POS_SubjectNm, row].Tag = subject.SubjectCd;
                }

                CellSetValue(row, POS_SubjectNm, subject.SubjectNm);          // 教科名称
                CellSetValue(row, POS_KantenNm, SUM_KantenNm);        // 合計名称
                CellSetBackColor(row, POS_SubjectNm, CLR_HED);                 // 教科色
                CellSetBackColor(row, POS_KantenNm, CLR_SUM);                  // 合計色

                // Unlike viewpoint lines, this line runs across all student cells too, separating
                // one subject block from the next.
                CellSetBorder(row, POS_SubjectNm, row, POS_JidoNm + 1 + zidoCnt - 1, Drawing.Color.Black, 1, false, false, false, true);
            }

            // Values are filled student by student and, within a student, in the same subject and
            // viewpoint order used for the headers.
            foreach (var jdBase in C_CL.L_JD_BASE.LIST) {
                foreach (var subjectCd in subjectList) {
                    var prmCol = GetJidoPos(jdBase.JidoId);         // 児童位置取得
                    var kantens = _SubjectKanten[subjectCd];  // 観点リスト

                    var row = -1;  // 位置初期化
                    foreach (var kanten in kantens) {
                        row = GetKantenPos(subjectCd, kanten.KantenCd); // 列位置
                        // Skips a viewpoint that GetKantenPos cannot place.
                        if (row == -1) continue;

                        JD_RESULT result = null;

                        // A viewpoint counts as attitude-type when its parent code is C_態度 or its
                        // child code is C_粘り強さ, C_自己調整 or C_その他; those results come from
                        // L_JD_TOKUTEN_HOJO and all others from PickupKanten. The Excel writers
                        // choose the same branch from kanten.Is態度 instead.
                        if (clsCst.C_態度 == clsUtil.GetPKanten(kanten.KantenCd) || clsCst.C_粘り強さ == clsUtil.GetCKanten(kanten.KantenCd) || clsCst.C_自己調整 == clsUtil.GetCKanten(kanten.KantenCd) || clsCst.C_その他 == clsUtil.GetCKanten(kanten.KantenCd)) {
                            result = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, jdBase.JidoId, subjectCd, kanten.KantenCd);
                        } else {
                            result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, jdBase.JidoId, G_Gaki, subjectCd, kanten.KantenCd, false);
                        }

                        // Rate mode shows "-" for attitude-type viewpoints and TotatuRitu passed
                        // through clsUtil.gfncEmptyCnvInt for the rest; every rate cell gets
                        // CLR_RT.
                        if (true == rdbDisp1.Checked) { // 到達率
                            if (clsCst.C_態度 == clsUtil.GetPKanten(kanten.KantenCd) || clsCst.C_粘り強さ == clsUtil.GetCKanten(kanten.KantenCd) || clsCst.C_自己調整 == clsUtil.GetCKanten(kanten.KantenCd) || clsCst.C_その他 == clsUtil.GetCKanten(kanten.KantenCd)) { //(態度)
                                CellSetValue(GetKantenPos(subjectCd, kanten.KantenCd), prmCol, "-");
                            } else {
                                CellSetValue(GetKantenPos(subjectCd, kanten.KantenCd), prmCol, clsUtil.gfncEmptyCnvInt(result.TotatuRitu));
                            }

                            CellSetForeColor(row, prmCol, CLR_RT);
                        } else if (true == rdbDisp2.Checked) { // 評価
                            // Grade mode shows Hyoka for every viewpoint, attitude-type included,
                            // colored by the grade rule.
                            CellSetValue(GetKantenPos(subjectCd, kanten.KantenCd), prmCol, result.Hyoka);
                            var strHyoka = result.Hyoka;
                            if (VB.Operators.CompareString(strHyoka, "A", false) == 0) {
                                CellSetForeColor(row, prmCol, CLR_A);
                            } else if (VB.Operators.CompareString(strHyoka, "B", false) == 0) {
                                CellSetForeColor(row, prmCol, CLR_B);
                            } else {
                                CellSetForeColor(row, prmCol, CLR_C);
                            }
                        }
                    }

                    // 合計列
                    row = GetKantenPos(subjectCd, SUM_KantenCd);
                    // The subject total comes from TotalSubject whatever the display mode, and is
                    // colored CLR_RS in rate mode.
                    var sumRslt = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, jdBase.JidoId, G_Gaki, subjectCd);
                    if (true == rdbDisp1.Checked) { // 到達率
                        CellSetValue(GetKantenPos(subjectCd, SUM_KantenCd), prmCol, clsUtil.gfncEmptyCnvInt(sumRslt.TotatuRitu));
                        CellSetForeColor(row, prmCol, CLR_RS);
                    } else if (true == rdbDisp2.Checked) { // 評価
                        CellSetValue(GetKantenPos(subjectCd, SUM_KantenCd), prmCol, sumRslt.Hyoka);
                        var strHyoka = sumRslt.Hyoka;
                        if (VB.Operators.CompareString(strHyoka, "A", false) == 0) {
                            CellSetForeColor(row, prmCol, CLR_A);
                        } else if (VB.Operators.CompareString(strHyoka, "B", false) == 0) {
                            CellSetForeColor(row, prmCol, CLR_B);
                        } else {
                            CellSetForeColor(row, prmCol, CLR_C);
                        }
                    }

                    // Total cells always get CLR_SUM as background, over the alternate student
                    // color of that line.
                    CellSetBackColor(row, prmCol, CLR_SUM);        // 合計色
                }
            }

            // Right and bottom lines around the header corner.
            CellSetBorder(POS_MeiboNo, POS_SubjectNm, POS_JidoNm, POS_KantenNm, Drawing.Color.Black, 1, false, false, true, true);
            CellSetBorder(POS_MeiboNo, POS_SubjectNm, POS_MeiboNo, POS_JidoNm + 1 + zidoCnt - 1, Drawing.Color.Black, 1, false, false, false, false);
            // Line under the student-name line across the whole student axis.
            CellSetBorder(POS_JidoNm, POS_SubjectNm, POS_JidoNm, POS_JidoNm + 1 + zidoCnt - 1, Drawing.Color.Black, 1, false, false, false, true);
            // Right lines of the subject-name slot and then the viewpoint-name slot, down to the
            // last total line.
            CellSetBorder(POS_MeiboNo, POS_SubjectNm, POS_KantenNm + 1 + kantenCnt - 1, POS_SubjectNm, Drawing.Color.Black, 1, false, false, true, false);
            CellSetBorder(POS_MeiboNo, POS_KantenNm, POS_KantenNm + 1 + kantenCnt - 1, POS_KantenNm, Drawing.Color.Black, 1, false, false, true, false);

            // Merges the corner: cell (0,0) spans two lines on each axis, and it is the same cell
            // in either layout.
            CellSetMarge(行列.行, POS_SubjectNm, POS_MeiboNo, POS_KantenNm - POS_SubjectNm + 1);
            CellSetMarge(行列.列, POS_SubjectNm, POS_MeiboNo, POS_JidoNm - POS_MeiboNo + 1);

            var subj = GetSubjectList();  // 教科コード

            foreach (var subjectCd in subj) {
                var kantens = _SubjectKanten[subjectCd];            // 観点リスト

                var rowCount = 0;            // 位置初期化
                var row = -1;                // 位置初期化

                foreach (var kanten in kantens) {
                    if (row == -1) {
                        row = GetKantenPos(subjectCd, kanten.KantenCd); // 列位置
                    }
                    rowCount++;
                }

                rowCount++; // 合計分
                // For a subject with no viewpoints, row is taken from the total line, so only the
                // total line is merged.
                if (row == -1) { row = GetKantenPos(subjectCd, SUM_KantenCd); } // 列位置
                CellSetMarge(行列.行, row, POS_SubjectNm, rowCount);
            }

            // Restores the saved viewport; the active cell is clamped first because the new layout
            // may have fewer rows or columns, for example 32 rows becoming 18 after a switch to
            // the top layout.
            if (Reason == 画面表示理由.ボタン表示) {
                FpSpread1.SetViewportTopRow(0, intViewTopRow);                  // FpSpread1行位置再設定
                FpSpread1.SetViewportLeftColumn(0, intViewLeftRow);             // FpSpread1列位置再設定

                // FpSpread1位置再設定
                if (intActiveRow > FpSpread1_Sheet1.RowCount - 1) { intActiveRow = FpSpread1_Sheet1.RowCount - 1; }
                if (intActiveCol > FpSpread1_Sheet1.ColumnCount - 1) { intActiveCol = FpSpread1_Sheet1.ColumnCount - 1; }
                FpSpread1.CustomSetActiveCell(intActiveRow, intActiveCol);
            } else {
                // Otherwise the cursor goes to the first row below the frozen header rows, in
                // column 2, the first data column.
                FpSpread1.CustomSetActiveCell(FpSpread1_Sheet1.FrozenRowCount, 2);
            }

            FpSpread1.Focus();
        }

        /// <summary>
        /// 印刷処理
        /// </summary>
        /// <remarks></remarks>
        private void ProcPrint() {
            // At most one layout button is checked, so one report is shown, and it matches the
            // grid's layout.
            if (true == rdbTitle1.Checked) {
                using (var rpt = new R_HyokaichiranU()) {
                    rpt.C_SY = G_SY;
                    rpt.C_TC = G_TC;
                    rpt.C_TCN = C_TCN;
                    rpt.C_CL = C_CL;
                    rpt.GakiNm = cmbGaki.Text;

                    // BreakPos is the number of lines that fit on the first page without splitting
                    // a subject, each subject taking its viewpoints plus a total. With 6, 7, 8 and
                    // 5 lines: 6, 13 and 21 fit, 21 + 5 = 26 exceeds 25, so BreakPos is 21. If
                    // every subject fits, BreakPos is not set here.
                    var wkCount = 0;
                    foreach (var subjectCd in _SubjectKanten.Keys) {
                        if (wkCount + (_SubjectKanten[subjectCd].Count + 1) > 25) {
                            rpt.BreakPos = wkCount;           // 改ページ位置設定
                            break;
                        }

                        wkCount += _SubjectKanten[subjectCd].Count + 1;
                    }

                    rpt.CLR_HED = CLR_HED;
                    rpt.CLR_ALT = CLR_ALT;
                    rpt.CLR_SUM = CLR_SUM;
                    rpt.CLR_A = CLR_A;
                    rpt.CLR_B = CLR_B;
                    rpt.CLR_C = CLR_C;
                    rpt.CLR_RT = CLR_RT;
                    rpt.CLR_RS = CLR_RS;

                    // DispMode "1" means rates and "2" grades, mirroring rdbDisp1 and rdbDisp2.
                    if (true == rdbDisp1.Checked) { // 到達率
                        rpt.DispMode = "1";
                    } else if (true == rdbDisp2.Checked) { // 評価
                        rpt.DispMode = "2";
                    }

                    // GetPrintDataU reads values back from the grid, so it relies on ProcSearch
                    // having built the top layout from the same radio state.
                    using (var dt = GetPrintDataU()) {
                        rpt.DataSource = dt;

                        // The viewer is modal; the DataTable and the report are disposed once it
                        // closes.
                        using (var frmViewer = new ComViewer()) {
                            frmViewer.Title = Title + SubTitle;
                            frmViewer.Report = rpt;
                            frmViewer.ShowDialog();
                        }
                    }
                }
            }

            // The left report also gets _SubjectKanten, the subject list and the viewpoint and
            // attitude flags, so it can lay out its own columns.
            if (true == rdbTitle2.Checked) {
                using (var rpt = new R_HyokaichiranL()) {
                    rpt.C_SY = G_SY;
                    rpt.C_TC = G_TC;
                    rpt.C_TCN = C_TCN;
                    rpt.C_CL = C_CL;

                    rpt.GakiNm = cmbGaki.Text;
                    rpt.態度 = rdbTaido1.Checked;
                    rpt.観点 = rdbKanten1.Checked;
                    rpt.SubjectKanten = _SubjectKanten;
                    rpt.CLR_HED = CLR_HED;
                    rpt.CLR_ALT = CLR_ALT;
                    rpt.CLR_SUM = CLR_SUM;
                    rpt.CLR_A = CLR_A;
                    rpt.CLR_B = CLR_B;
                    rpt.CLR_C = CLR_C;
                    rpt.CLR_RT = CLR_RT;
                    rpt.CLR_RS = CLR_RS;
                    rpt.SubjectList = GetSubjectList();

                    if (rdbDisp1.Checked) { // 到達率
                        rpt.DispMode = "1";
                    } else if (rdbDisp2.Checked) { // 評価
                        rpt.DispMode ="2";
                    }

                    // GetPrintDataL reads the left-layout grid, including the Tags ProcSearch
                    // stored on the header cells.
                    using (var dt = GetPrintDataL()) {
                        rpt.DataSource = dt;

                        using (var frmViewer = new ComViewer()) {
                            frmViewer.Title = Title + SubTitle;
                            frmViewer.Report = rpt;
                            frmViewer.ShowDialog();
                        }
                    }
                }
            }

        }

        /// <summary>
        /// エクセル出力処理
        /// </summary>
        /// <remarks></remarks>
        private void ProcExcel() {
            var tmpExcelFileName = string.Empty;
            var preserveExcelFileName = string.Empty;
            // Class prefix for the file name: for Nen 5 and Kumi 2 it reads 5年2組_.
            var classNm = Convert.ToString(C_CL.D_CL_INFO.Nen) + "年" + C_CL.D_CL_INFO.Kumi + "組_";

            // The suggested name is the class prefix, the term text in 【】 and the template name
            // without its layout character, so both layouts suggest 5年2組_【 + cmbGaki.Text +
            // 】テスト評価一覧表.xlsx.
            if (true == rdbTitle1.Checked) {
                // エクセルフォーマットパス
                tmpExcelFileName = EXL_TMP_FILE_U;

                // 保存ファイル名
                preserveExcelFileName = classNm + "【" + cmbGaki.Text + "】" + tmpExcelFileName.Replace("上", "");
            }

            if (true == rdbTitle2.Checked) {
                // エクセルフォーマットパス
                tmpExcelFileName = EXL_TMP_FILE_L;

                // 保存ファイル名
                preserveExcelFileName = classNm + "【" + cmbGaki.Text + "】" + tmpExcelFileName.Replace("左", "");
            }

            // An empty or null path means the dialog was cancelled; then no file is written and no
            // message is shown.
            var saveFilePath = clsUtil.ExcelSaveFileDialog(this, tmpExcelFileName, preserveExcelFileName);
            if (!string.IsNullOrEmpty(saveFilePath)) {
                // The writers recompute every value from the data instead of copying the grid.
                if (true == rdbTitle1.Checked) {
                    OutPutExcelU(saveFilePath);
                }

                if (true == rdbTitle2.Checked) {
                    OutPutExcelL(saveFilePath);
                }

                clsMsg.ShowMessage(this, clsMsg.メッセージID.エクセル完了);
            }
        }

        /// <summary>
        /// 印刷用データ作成処理（上指定）
        /// </summary>
        /// <returns></returns>
        private DataTable GetPrintDataU() {
            // One DataTable row per viewpoint line and per subject total, in grid order, for
            // R_HyokaichiranU.
            var dt = new DataTable();

            dt.Columns.Add("SubjectCd", Type.GetType("System.String"));
            dt.Columns.Add("KantenCd", Type.GetType("System.String"));
            dt.Columns.Add("Taido", Type.GetType("System.String"));
            dt.Columns.Add("SubjectNm", Type.GetType("System.String"));
            dt.Columns.Add("KantenNm", Type.GetType("System.String"));
            // Value1 to Value46 hold one student each, so the table takes at most 46 student
            // columns; a 47th would name a column that does not exist and the DataRow indexer
            // would throw.
            for (var i = 1; i <= 46; i++) {
                dt.Columns.Add("Value" + i.ToString(), Type.GetType("System.String"));  //評価
            }

            var subjectList = GetSubjectList(); // 教科コード

            foreach (var subjectCd in subjectList) {  // 教科単位
                var kantens = _SubjectKanten[subjectCd];  // 観点リスト
                var pos = -1;                             // 該当位置
                DataRow r = null;
                // i indexes the Value columns, nmIndex is the 1-based line within the subject
                // passed to GetSubjectNm, and k is the 0-based viewpoint number stored as KantenCd
                // in place of the real code.
                var i = 0;              // 値位置
                var nmIndex = 1;        // 教科名表示位置
                var k = 0;              // 観点単位

                foreach (var kanten in kantens) {
                    pos = GetKantenPos(subjectCd, kanten.KantenCd);   // データ位置

                    r = dt.NewRow();

                    r["SubjectCd"] = subjectCd.ToString();            // 教科コード
                    r["KantenCd"] = k.ToString();                     // 観点コード
                    // SubjectNm holds one character or an empty string, so the printed subject
                    // label reads vertically down the subject's lines.
                    r["SubjectNm"] = GetSubjectNm(subjectCd, nmIndex);  // 教科名称

                    // Viewpoint names are read back from the viewpoint-name cell of the top
                    // layout.
                    r["KantenNm"] = FpSpread1_Sheet1.Cells[pos, POS_KantenNm].Value;     // 観点名称

                    // Taido is "1" when kanten.Is態度 is true; total rows leave it unset.
                    if (true == kanten.Is態度)
                        r["Taido"] = "1";    // 態度=true
                    else
                        r["Taido"] = "0";    // 態度=false

                    i = 1;
                    nmIndex++;
                    k++;

                    // Copies each student column, from column 2 onward, into Value1, Value2 and so
                    // on, in order.
                    for (var j = POS_JidoNm + 1; j <= FpSpread1_Sheet1.ColumnCount - 1; j++) {
                        r["Value" + i] = FpSpread1_Sheet1.Cells[pos, j].Value;
                        i++;
                    }

                    dt.Rows.Add(r);
                }

                // 合計
                pos = GetKantenPos(subjectCd, SUM_KantenCd);         // データ位置

                r = dt.NewRow();

                r["SubjectCd"] = subjectCd.ToString();             // 教科コード
                // Total rows carry SUM_KantenCd, 9, as their code, while viewpoint rows carry 0,
                // 1, 2 and so on.
                r["KantenCd"] = SUM_KantenCd.ToString();          // 観点表示コード
                // nmIndex is now the viewpoint count plus 1, so the total line can also carry a
                // character of the label.
                r["SubjectNm"] = GetSubjectNm(subjectCd, nmIndex);   // 教科名称

                r["KantenNm"] = FpSpread1_Sheet1.Cells[pos, POS_KantenNm].Value;     // 観点名称

                i = 1;

                for (var j = POS_JidoNm + 1; j <= FpSpread1_Sheet1.ColumnCount - 1; j++) {
                    r["Value" + i] = FpSpread1_Sheet1.Cells[pos, j].Value;
                    i++;
                }

                dt.Rows.Add(r);
            }

            return dt;
        }

        /// <summary>
        /// 印刷用データ作成処理（左指定）
        /// </summary>
        /// <returns></returns>
        private DataTable GetPrintDataL() {
            // One row per student for R_HyokaichiranL, with a SubjectNm, KantenNm and Value group
            // for each grid column from column 2.
            var dt = new DataTable();

            dt.Columns.Add("MeiboNo", Type.GetType("System.String"));
            dt.Columns.Add("JidoNm", Type.GetType("System.String"));

            // 40 groups cover at most 40 viewpoint and total columns.
            for (var i = 1; i <= 40; i++) {
                dt.Columns.Add("SubjectNm" + i, Type.GetType("System.String"));
                dt.Columns.Add("KantenNm" + i, Type.GetType("System.String"));
                dt.Columns.Add("Value" + i, Type.GetType("System.String"));
            }

            // Student rows start at row 2 in the left layout.
            for (var rowPos = POS_JidoNm + 1; rowPos <= FpSpread1_Sheet1.RowCount - 1; rowPos++) {
                var r = dt.NewRow();

                r["MeiboNo"] = FpSpread1_Sheet1.Cells[rowPos, POS_MeiboNo].Value;     // 名簿出席番号
                r["JidoNm"] = FpSpread1_Sheet1.Cells[rowPos, POS_JidoNm].Value;       // 児童名称

                var i = 1;

                for (var colPos = POS_KantenNm + 1; colPos <= FpSpread1_Sheet1.ColumnCount - 1; colPos++) {
                    // The Tags are the subject code on row 0 and the viewpoint ordinal on row 1.
                    // Total columns have no ordinal Tag, and Convert.ToInt32 of null is 0, so
                    // GetSubjectNm gets index 0 for them.
                    r["SubjectNm" + i] = GetSubjectNm(Convert.ToInt32(FpSpread1_Sheet1.Cells[POS_SubjectNm, colPos].Tag), Convert.ToInt32(FpSpread1_Sheet1.Cells[POS_KantenNm, colPos].Tag));  // 教科名称
                    // The value is whatever the grid shows: a rate, "-" or a grade.
                    r["Value" + i] = FpSpread1_Sheet1.Cells[rowPos, colPos].Value;   // 値
                    i++;
                }

                dt.Rows.Add(r);
            }
            return dt;
        }

        /// <summary>
        /// 観点位置に応じて教科名の1文字を返す（教科欄の縦表示用）
        /// </summary>
        /// <param name="SubjectCd">教科コード</param>
        /// <param name="intIndex">観点位置（1始まり）</param>
        /// <returns>表示する1文字。該当しない位置は空文字</returns>
        private string GetSubjectNm(int SubjectCd, int intIndex) {
            // The character positions are centred on the subject's lines around wkPos = (viewpoint
            // count - 3) / 2, with integer division toward zero.
            SY_SUBJECT tarSubject = G_SY.L_SY_SUBJECT.FindData(SubjectCd);  // 教科マスタ
            var cntKanten = 0;          // 観点件数

            // SubjectCd must be a key of _SubjectKanten; the count excludes the total line.
            cntKanten = _SubjectKanten[SubjectCd].Count;
            var strRet = string.Empty;

            if (tarSubject.SubjectNm.Length == 2) {
                // With 0 or 1 viewpoints wkPos is -1, since -3/2 and -2/2 both give -1, so index
                // 0, which total columns receive from GetPrintDataL, matches the first character.
                var wkPos = (cntKanten - 3) / 2;

                if (intIndex == wkPos + 1) {
                    strRet = tarSubject.SubjectNm.Substring(0, 1);
                }

                if (intIndex == wkPos + 3) {
                    strRet = tarSubject.SubjectNm.Substring(1, 1);
                }
            }

            if (tarSubject.SubjectNm.Length == 3) {
                var wkPos = (cntKanten - 3) / 2;

                if (intIndex == wkPos + 1) {
                    strRet = tarSubject.SubjectNm.Substring(0, 1);
                }

                if (intIndex == wkPos + 2) {
                    strRet = tarSubject.SubjectNm.Substring(1, 1);
                }

                if (intIndex == wkPos + 3) {
                    strRet = tarSubject.SubjectNm.Substring(2, 1);
                }
            }

            return strRet;
        }

        /// <summary>
        /// エクセルをファイル出力
        /// </summary>
        /// <param name="SaveFilePath">保存ファイルパス</param>
        /// <remarks></remarks>
        private void OutPutExcelU(string SaveFilePath) {
            int i;
            int j;

            // GetKantenCount rebuilds _SubjectKanten from the current radios, so the sheet uses
            // the same viewpoint filter as the grid; cntKanten includes one total line per
            // subject.
            var cntJido = GetJidoCount();
            var cntKanten = GetKantenCount();

            j = 0;
            i = 0;

            // Opens the book at the path the save dialog returned; everything below writes into it
            // until CloseBook.
            XlsCreator1.OpenBook(SaveFilePath, string.Empty);                               // ブックオープン

            // Title row: class at column 11, term at column 14, and output date at column 49 in
            // yyyy/MM/dd form.
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_Title, EU_COL_Class)).Value = C_CL.D_CL_INFO.Nen.ToString() + " 年 " + C_CL.D_CL_INFO.Kumi + " 組";   // タイトルに学級
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_Title, EU_COL_Gaki)).Value = cmbGaki.Text;           // タイトルに学期
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_Title, EU_COL_Date)).Value = "出力日：" + DateTime.Now.ToString("yyyy/MM/dd"); // タイトルに出力日

            //１行目用位置設定
            i = EU_COL_KantenNm2 + 1;

            // Writes each student's number and name from column 4 onward, in list order, so column
            // i belongs to the (i - 3)th student.
            foreach (var jdBase in C_CL.L_JD_BASE.LIST) {
                XlsCreator1.set_IntValue(clsUtil.ExlR1C1ToA1(EU_ROW_MeiboNo, i), jdBase.MeiboNo.ToString());  // 出席番号
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_JidoNm, i)).Value = jdBase.Name.ToString();  // 児童名

                // Same rule as the grid: (i - 4 + 1) is the 1-based ordinal, so a solid thin line
                // follows every fifth student and the last one, and the other students get a
                // dashed line. The line runs from row 2 down to the last total row, 3 + cntKanten.
                if ((i - (EU_COL_KantenNm2 + 1) + 1) % 5 == 0 || // 5人毎の区切り線
                    i - (EU_COL_KantenNm2 + 1) + 1 == cntJido    // 最終行は必ず
                ) {
                    //５人ごとの区切り線
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_MeiboNo, i, EU_ROW_JidoNm + cntKanten, i)).Attr.LineRight(clsCst.ExcelLine細罫線, Xls.xlColor.Black);
                } else {
                    //通常の罫線
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_MeiboNo, i, EU_ROW_JidoNm + cntKanten, i)).Attr.LineRight(clsCst.ExcelLine細破線, Xls.xlColor.Black);
                }

                i = i + 1;
            }

            //教科コード１つ分
            j = EU_ROW_JidoNm + 1;

            var subjectList = GetSubjectList();  // 教科コード

            // Header pass: each viewpoint takes one row from row 4 down, with a dashed bottom line
            // across the whole width, and each subject ends with a total row under a solid line.
            foreach (var subjectCd in subjectList) {
                var kantens = _SubjectKanten[subjectCd];                          // 観点リスト
                var prm_SubjectNm = G_SY.L_SY_SUBJECT.FindData(subjectCd);     // 教科マスタ

                foreach (var kanten in kantens) {
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, EU_COL_SubjectNm)).Value = prm_SubjectNm.SubjectNm;                // 教科名称
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, EU_COL_KantenNm1)).Value = kanten.KantenNm;      // 観点名称
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, EU_COL_SubjectNm, j, EU_COL_KantenNm2 + cntJido)).Attr.LineBottom(clsCst.ExcelLine細破線, Xls.xlColor.Black);
                    j++;
                }

                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, EU_COL_SubjectNm)).Value = prm_SubjectNm.SubjectNm;              // 教科名称
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, EU_COL_KantenNm1)).Value = SUM_KantenNm;    // 観点名称
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, EU_COL_SubjectNm, j, EU_COL_KantenNm2 + cntJido)).Attr.LineBottom(clsCst.ExcelLine細罫線, Xls.xlColor.Black);
                j = j + 1;
            }

            // 児童と観点のループ
            i = EU_COL_KantenNm2 + 1;

            // Value pass: for every student column i the row counter restarts at row 4 and walks
            // the subjects and viewpoints in header order, so each value lands beside its header.
            foreach (var jdBase in C_CL.L_JD_BASE.LIST) {
                //教科コード１つ分
                j = EU_ROW_JidoNm + 1;

                foreach (var subjectCd in subjectList) {
                    var prmKanten = _SubjectKanten[subjectCd];  // 観点リスト
                    foreach (var kanten in prmKanten) {
                        JD_RESULT result = null;

                        // Branches on kanten.Is態度 to choose between L_JD_TOKUTEN_HOJO and
                        // PickupKanten.
                        if (kanten.Is態度) { // 態度
                            result = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, jdBase.JidoId, subjectCd, kanten.KantenCd);
                        } else {
                            result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, jdBase.JidoId, G_Gaki, subjectCd, kanten.KantenCd, false);
                        }

                        // Rate mode: attitude viewpoints show a centred "-", others a
                        // right-aligned value written with set_IntValue; both use CLR_RT.
                        if (true == rdbDisp1.Checked) { // 到達率
                            if (kanten.Is態度) {
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Value = "-";
                            } else {
                                XlsCreator1.set_IntValue(clsUtil.ExlR1C1ToA1(j, i), clsUtil.gfncEmptyCnvInt(result.TotatuRitu));
                            }

                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_RT);
                            if (kanten.Is態度) {
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Center;
                            } else {
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Right;
                            }
                        } else if (true == rdbDisp2.Checked) { // 評価
                            // Grade mode: the grade text is centred and colored through CLR_A,
                            // CLR_B or CLR_C.
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Value = result.Hyoka;
                            var strHyoka = result.Hyoka;  // 評価
                            if (VB.Operators.CompareString(strHyoka, "A", false) == 0) {
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_A);
                            } else if (VB.Operators.CompareString(strHyoka, "B", false) == 0) {
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_B);
                            } else {
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_C);
                            }

                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Center;
                        }

                        j++;
                    }

                    // The subject total takes the next row, whatever the viewpoint count.
                    var wkResult = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, jdBase.JidoId, G_Gaki, subjectCd);
                    if (true == rdbDisp1.Checked) { // 到達率
                        XlsCreator1.set_IntValue(clsUtil.ExlR1C1ToA1(j, i), clsUtil.gfncEmptyCnvInt(wkResult.TotatuRitu));
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_RS);
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Right;
                    } else if (true == rdbDisp2.Checked) { // 評価
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Value = wkResult.Hyoka;
                        var strHyoka = wkResult.Hyoka;
                        if (VB.Operators.CompareString(strHyoka, "A", false) == 0) {
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_A);
                        } else if (VB.Operators.CompareString(strHyoka, "B", false) == 0) {
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_B);
                        } else {
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_C);
                        }

                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Center;
                    }

                    j++;
                }

                i++;
            }

            // Frame lines: solid top of row 2, dashed top of the name row over student columns,
            // solid bottom of the name row, solid left of column 1, dashed left of column 2 on
            // data rows, and solid right of column 3 where student columns begin.
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_MeiboNo, EU_COL_SubjectNm, EU_ROW_MeiboNo, EU_COL_KantenNm2 + cntJido)).Attr.LineTop(clsCst.ExcelLine細罫線, Xls.xlColor.Black);
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_JidoNm, EU_COL_KantenNm2 + 1, EU_ROW_JidoNm, EU_COL_KantenNm2 + cntJido)).Attr.LineTop(clsCst.ExcelLine細破線, Xls.xlColor.Black);
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_JidoNm, EU_COL_SubjectNm, EU_ROW_JidoNm, EU_COL_KantenNm2 + cntJido)).Attr.LineBottom(clsCst.ExcelLine細罫線, Xls.xlColor.Black);
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_MeiboNo, EU_COL_SubjectNm, EU_ROW_JidoNm + cntKanten, EU_COL_SubjectNm)).Attr.LineLeft(clsCst.ExcelLine細罫線, Xls.xlColor.Black);
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_JidoNm + 1, EU_COL_KantenNm1, EU_ROW_JidoNm + cntKanten, EU_COL_KantenNm1)).Attr.LineLeft(clsCst.ExcelLine細破線, Xls.xlColor.Black);
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EU_ROW_MeiboNo, EU_COL_KantenNm2, EU_ROW_JidoNm + cntKanten, EU_COL_KantenNm2)).Attr.LineRight(clsCst.ExcelLine細罫線, Xls.xlColor.Black);

            j = EU_ROW_JidoNm + 1;

            // Merge pass: the subject name in column 1 is merged over the subject's viewpoint rows
            // plus its total. Starting at row 4 with 3 viewpoints, rows 4 to 7 merge and the next
            // subject starts at row 8; a subject with no viewpoints merges only its total row.
            foreach (var subjectCd in subjectList) {
                var kantens = _SubjectKanten[subjectCd];  // 観点リスト

                var cntRow = 0;     // 行カウント
                var rowPos = -1;    // 行位置初期

                foreach (var kanten in kantens) {
                    if (rowPos == -1) {
                        rowPos = j;  // 行位置
                    }

                    cntRow++;
                    j = j + 1;
                }

                if (rowPos == -1) { rowPos = j; }  // 行位置
                cntRow++; // 合計分
                j = j + 1;
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowPos, EU_COL_SubjectNm, rowPos + cntRow - 1, EU_COL_SubjectNm)).Attr.MergeCells = true;
            }

            // The sheet name is the class text passed through clsUtil.ExcelSheetNameChange.
            XlsCreator1.SheetName = clsUtil.ExcelSheetNameChange(C_CL.D_CL_INFO.Nen.ToString() + " 年 " + C_CL.D_CL_INFO.Kumi + " 組");
            // Closing comes last, after every cell, line and the sheet name are set.
            XlsCreator1.CloseBook(true);
        }


        /// <summary>
        /// エクセルをファイル出力
        /// </summary>
        /// <param name="SaveFilePath">保存ファイルパス</param>
        /// <remarks></remarks>
        private void OutPutExcelL(string SaveFilePath) {
            int i;
            int j;

            // Same preparation as the top layout: GetKantenCount rebuilds _SubjectKanten, and
            // cntKanten counts the viewpoint and total columns.
            var cntJido = GetJidoCount();
            var cntKanten = GetKantenCount();

            j = 0;
            i = 0;

            XlsCreator1.OpenBook(SaveFilePath, string.Empty);                               // ブックオープン

            // Title row: class at column 11, term at column 13, and output date at column 27.
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_Title, EL_COL_Class)).Value = C_CL.D_CL_INFO.Nen.ToString() + " 年 " + C_CL.D_CL_INFO.Kumi + " 組";   // タイトルに学級
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_Title, EL_COL_Gaki)).Value = cmbGaki.Text;           // タイトルに学期
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_Title, EL_COL_Date)).Value = "出力日：" + DateTime.Now.ToString("yyyy/MM/dd"); // タイトルに出力日

            //１列目用位置設定
            j = EL_ROW_KantenNm2 + 1;

            // Students fill rows from row 5 down; the number is right-aligned in column 1 and the
            // name goes in column 2.
            foreach (var jdBase in C_CL.L_JD_BASE.LIST) {
                XlsCreator1.set_IntValue(clsUtil.ExlR1C1ToA1(j, EL_COL_MeiboNo), jdBase.MeiboNo.ToString());  // 出席番号
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, EL_COL_MeiboNo)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Right;       // 出席番号
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, EL_COL_JidoNm)).Value = jdBase.Name.ToString();  // 児童名

                // (j - 5 + 1) is the 1-based ordinal: a solid line under every fifth and the last
                // student, a dashed line under the rest, running across columns 1 to 2 +
                // cntKanten.
                if ((j - (EL_ROW_KantenNm2 + 1) + 1) % 5 == 0 || // 5行毎の区切り線
                    j - (EL_ROW_KantenNm2 + 1) + 1 == cntJido    // 最終行は必ず
                ) {
                    //５人ごとの区切り線
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, EL_COL_MeiboNo, j, EL_COL_JidoNm + cntKanten)).Attr.LineBottom(clsCst.ExcelLine細罫線, Xls.xlColor.Black);
                } else {
                    //通常の罫線
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, EL_COL_MeiboNo, j, EL_COL_JidoNm + cntKanten)).Attr.LineBottom(clsCst.ExcelLine細破線, Xls.xlColor.Black);
                }

                j = j + 1;
            }

            //教科コード１つ分
            i = EL_COL_JidoNm + 1;

            var subjectList = GetSubjectList();
            // Header pass: each viewpoint takes a column from column 3, with a dashed right line
            // from row 2 to the last student row; each subject ends with a total column under a
            // solid right line.
            foreach (var subjectCd in subjectList) {
                var kantens = _SubjectKanten[subjectCd];                          // 観点リスト
                var prmSubject = G_SY.L_SY_SUBJECT.FindData(subjectCd);      // 教科マスタ

                foreach (var kanten in kantens) {
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_SubjectNm, i)).Value = prmSubject.SubjectNm;                // 教科名称
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_KantenNm1, i)).Value = kanten.KantenNm;      // 観点名称
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_SubjectNm, i, EL_ROW_KantenNm2 + cntJido, i)).Attr.LineRight(clsCst.ExcelLine細破線, Xls.xlColor.Black);

                    i = i + 1;
                }

                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_SubjectNm, i)).Value = prmSubject.SubjectNm;              // 教科名称
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_KantenNm1, i)).Value = SUM_KantenNm;    // 観点名称
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_SubjectNm, i, EL_ROW_KantenNm2 + cntJido, i)).Attr.LineRight(clsCst.ExcelLine細罫線, Xls.xlColor.Black);
                i = i + 1;
            }

            // 児童と観点のループ
            j = EL_ROW_KantenNm2 + 1;

            // Value pass: for each student row the column counter restarts at column 3 and follows
            // the header order.
            foreach (var jdBase in C_CL.L_JD_BASE.LIST) {
                //教科コード１つ分

                i = EL_COL_JidoNm + 1;
                foreach (var subjectCd in subjectList) {
                    var kantens = _SubjectKanten[subjectCd];
                    foreach (var kanten in kantens) {
                        JD_RESULT result = null;

                        if (kanten.Is態度) { // 態度
                            result = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, jdBase.JidoId, subjectCd, kanten.KantenCd);
                        } else {
                            result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, jdBase.JidoId, G_Gaki, subjectCd, kanten.KantenCd, false);
                        }

                        // Rate and grade cells are written and styled as in OutPutExcelU, with
                        // rows and columns swapped.
                        if (true == rdbDisp1.Checked) { // 到達率
                            if (kanten.Is態度)
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Value = "-";
                            else
                                XlsCreator1.set_IntValue(clsUtil.ExlR1C1ToA1(j, i), clsUtil.gfncEmptyCnvInt(result.TotatuRitu));

                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_RT);
                            if (kanten.Is態度)
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Center;
                            else
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Right;
                        } else if (true == rdbDisp2.Checked) { // 評価
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Value = result.Hyoka;
                            var strHyoka = result.Hyoka;  // 評価
                            if (VB.Operators.CompareString(strHyoka, "A", false) == 0) {
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_A);
                            } else if (VB.Operators.CompareString(strHyoka, "B", false) == 0) {
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_B);
                            } else {
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_C);
                            }

                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Center;
                        }

                        i = i + 1;
                    }

                    var wkResult = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, jdBase.JidoId, G_Gaki, subjectCd);
                    if (true == rdbDisp1.Checked) { // 到達率
                        XlsCreator1.set_IntValue(clsUtil.ExlR1C1ToA1(j, i), clsUtil.gfncEmptyCnvInt(wkResult.TotatuRitu));
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_RS);
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Right;
                    } else if (true == rdbDisp2.Checked) { // 評価
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Value = wkResult.Hyoka;
                        var strHyoka = wkResult.Hyoka;
                        if (VB.Operators.CompareString(strHyoka, "A", false) == 0) {
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_A);
                        } else if (VB.Operators.CompareString(strHyoka, "B", false) == 0) {
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_B);
                        } else {
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.FontColor = clsUtil.ExlColorChg(CLR_C);
                        }

                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(j, i)).Attr.HorizontalAlignment = Xls.HorizontalAlignment.Center;
                    }

                    i = i + 1;
                }

                j = j + 1;
            }

            // Frame lines: solid left of column 1, dashed left of the name column on student rows,
            // solid right of column 2, solid top of row 2, dashed top of row 3 over data columns,
            // and solid bottom of row 4 under the headers.
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_SubjectNm, EL_COL_MeiboNo, EL_ROW_KantenNm2 + cntJido, EL_COL_MeiboNo)).Attr.LineLeft(clsCst.ExcelLine細罫線, Xls.xlColor.Black);
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_KantenNm2 + 1, EL_COL_JidoNm, EL_ROW_KantenNm2 + cntJido, EL_COL_JidoNm)).Attr.LineLeft(clsCst.ExcelLine細破線, Xls.xlColor.Black);
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_SubjectNm, EL_COL_JidoNm, EL_ROW_KantenNm2 + cntJido, EL_COL_JidoNm)).Attr.LineRight(clsCst.ExcelLine細罫線, Xls.xlColor.Black);
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_SubjectNm, EL_COL_MeiboNo, EL_ROW_SubjectNm, EL_COL_JidoNm + cntKanten)).Attr.LineTop(clsCst.ExcelLine細罫線, Xls.xlColor.Black);
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_KantenNm1, EL_COL_JidoNm + 1, EL_ROW_KantenNm1, EL_COL_JidoNm + cntKanten)).Attr.LineTop(clsCst.ExcelLine細破線, Xls.xlColor.Black);
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_KantenNm2, EL_COL_MeiboNo, EL_ROW_KantenNm2, EL_COL_JidoNm + cntKanten)).Attr.LineBottom(clsCst.ExcelLine細罫線, Xls.xlColor.Black);

            i = EL_COL_JidoNm + 1;

            // Merge pass: each viewpoint and total column merges rows 3 to 4, and the subject name
            // in row 2 merges across the subject's columns. From column 3 with 4 viewpoints,
            // columns 3 to 7 merge and the next subject starts at column 8.
            foreach (var subjectCd in subjectList) {
                var kantens = _SubjectKanten[subjectCd];
                var rowPos = -1;
                var cntCol = 0;

                foreach (var kanten in kantens) {
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_KantenNm1, i, EL_ROW_KantenNm2, i)).Attr.MergeCells = true;  // マージ処理（観点）
                    if (rowPos == -1) {
                        rowPos = i;  // 列位置
                    }

                    cntCol++;
                    i = i + 1;
                }

                if (rowPos == -1) { rowPos = i; }  // 列位置
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_KantenNm1, i, EL_ROW_KantenNm2, i)).Attr.MergeCells = true;  // マージ処理（合計）
                cntCol++;
                i = i + 1;

                // rowPos is the first column of the subject. With no viewpoints it is the total
                // column, so only that column is merged.
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(EL_ROW_SubjectNm, rowPos, EL_ROW_SubjectNm, rowPos + cntCol - 1)).Attr.MergeCells = true; // マージ処理（教科）
            }

            // The sheet name is assigned as built, without the clsUtil.ExcelSheetNameChange step
            // used in OutPutExcelU.
            XlsCreator1.SheetName = C_CL.D_CL_INFO.Nen.ToString() + " 年 " + C_CL.D_CL_INFO.Kumi + " 組";
            XlsCreator1.CloseBook(true);
        }

        /// <summary>
        /// 終了時SQL
        /// </summary>
        /// <remarks></remarks>
        private bool ProcExecute() {
            // Returns true only after a commit; the TC_PRINT_DEFAULT row built by
            // SetTC_PRINT_DEFAULT is stored and written inside one transaction.
            var ret = false;
            try {
                G_DB.Connect();
                try {
                    G_DB.BeginTransaction();

                    // TC_PRINT_DEFAULTを更新
                    var row = SetTC_PRINT_DEFAULT();
                    G_TC.L_TC_PRINT_DEFAULT.SetData(row);
                    G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT();

                    G_DB.Commit();
                    ret = true;
                } catch (Exception) {
                    // Any failure inside the transaction rolls back and rethrows, so the caller
                    // gets the exception rather than false.
                    G_DB.RollBack();
                    throw;
                }
            }
            finally {
                // DisConnect runs in every case: after a commit, after a rollback, or after a
                // failed Connect.
                G_DB.DisConnect(true);
            }

            return ret;
        }

        #endregion

        #region "スプレッド"

        /// <summary>
        /// スプレッドの初期化
        /// </summary>
        /// <param name="intCount1">表示位置設定1</param>
        /// <param name="intCount2">表示位置設定2</param>
        /// <remarks></remarks>
        private void SpreadSetCount(int intCount1, int intCount2) {
            // intCount1 is the viewpoint-axis length and intCount2 the student-axis length; the
            // top layout uses them as rows and columns, the left layout the other way round. The
            // two header lines are frozen on both axes either way.
            if (true == rdbTitle1.Checked) {  // 上指定
                FpSpread1_Sheet1.RowCount = intCount1;                     // 行数合わせ
                FpSpread1_Sheet1.ColumnCount = intCount2;                 // 列数合わせ
                FpSpread1_Sheet1.FrozenRowCount = POS_KantenNm + 1;       // 固定行
                FpSpread1_Sheet1.FrozenColumnCount = POS_JidoNm + 1;      // 固定列
            } else if (true == rdbTitle2.Checked) { // 左指定
                FpSpread1_Sheet1.RowCount = intCount2;                     // 行数合わせ
                FpSpread1_Sheet1.ColumnCount = intCount1;                 // 列数合わせ
                FpSpread1_Sheet1.FrozenRowCount = POS_JidoNm + 1;         // 固定行
                FpSpread1_Sheet1.FrozenColumnCount = POS_KantenNm + 1;    // 固定列
            }
        }

        /// <summary>
        /// 行幅、列幅の設定
        /// </summary>
        /// <remarks></remarks>
        private void SpreadSetSize() {
            // Rows 0 and 1 and columns 0 and 1 get the header sizes; every later row and column
            // gets the data size from the constants of the current layout.
            if (true == rdbTitle1.Checked) {  // 上指定
                FpSpread1_Sheet1.Rows[POS_MeiboNo].Height = SIZE_MeiboNo1;              // 名簿幅
                FpSpread1_Sheet1.Rows[POS_JidoNm].Height = SIZE_JidoNm1;                // 児童名幅
                for (var i = POS_JidoNm + 1; i <= FpSpread1_Sheet1.RowCount - 1; i++) {
                    FpSpread1_Sheet1.Rows[i].Height = SIZE_Kanten1;                     // 観点幅
                }
                FpSpread1_Sheet1.Columns[POS_SubjectNm].Width = SIZE_SubjectNm1;        // 教科幅
                FpSpread1_Sheet1.Columns[POS_KantenNm].Width = SIZE_KantenNm1;          // 観点幅
                for (var i = POS_JidoNm + 1; i <= FpSpread1_Sheet1.ColumnCount - 1; i++) {
                    FpSpread1_Sheet1.Columns[i].Width = SIZE_Hyoka1;                    // 評価幅
                }
            } else if (true == rdbTitle2.Checked) { // 左指定
                FpSpread1_Sheet1.Columns[POS_MeiboNo].Width = SIZE_MeiboNo2;            // 名簿幅
                FpSpread1_Sheet1.Columns[POS_JidoNm].Width = SIZE_JidoNm2;              // 児童名幅
                for (var i = POS_JidoNm + 1; i <= FpSpread1_Sheet1.ColumnCount - 1; i++) {
                    FpSpread1_Sheet1.Columns[i].Width = SIZE_Kanten2;                   // 観点幅
                }
                FpSpread1_Sheet1.Rows[POS_SubjectNm].Height = SIZE_SubjectNm2;        // 教科幅
                FpSpread1_Sheet1.Rows[POS_KantenNm].Height = SIZE_KantenNm2;          // 観点幅
                for (var i = POS_JidoNm + 1; i <= FpSpread1_Sheet1.RowCount - 1; i++) {
                    FpSpread1_Sheet1.Rows[i].Height = SIZE_Hyoka2;                     // 評価幅
                }
            }
        }

        /// <summary>
        /// スプレッド色の設定
        /// </summary>
        /// <param name="BackColorType">指定行列</param>
        /// <param name="intBackPos">行列位置</param>
        /// <param name="Color">払いたい背景色</param>
        /// <remarks></remarks>
        private void SpreadSetBackColor(行列 BackColorType, int intBackPos, Drawing.Color Color) {
            // BackColorType is a logical axis: 列 colors a whole student line, which is a column in
            // the top layout and a row in the left layout.
            if (true == rdbTitle1.Checked) {  // 上指定
                switch (BackColorType) {
                    case 行列.行: FpSpread1_Sheet1.Rows[intBackPos].BackColor = Color; break;      // 行色指定
                    case 行列.列: FpSpread1_Sheet1.Columns[intBackPos].BackColor = Color; break;   // 列色指定
                }
            }

            if (true == rdbTitle2.Checked) {  // 左指定
                switch (BackColorType) {
                    case 行列.行: FpSpread1_Sheet1.Columns[intBackPos].BackColor = Color; break;   // 列色指定
                    case 行列.列: FpSpread1_Sheet1.Rows[intBackPos].BackColor = Color; break;      // 行色指定
                }
            }
        }

        /// <summary>
        /// スプレッド位置の設定
        /// </summary>
        /// <remarks></remarks>
        private void CellSetInfo() {
            // Value cells are right-aligned for rates and centred for grades; centring stays when
            // neither display button is checked.
            var prmAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center; // 評価セルの横位置
            if (true == rdbDisp1.Checked) { // 到達率
                prmAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right;
            } else if (true == rdbDisp2.Checked) { // 評価
                prmAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
            }

            // Top layout: the header corner, attendance numbers across row 0, each student name in
            // row 1 as vertical text, subject names in column 0 with top-down text, viewpoint
            // names left-aligned in column 1, and the value block from (2,2) to the sheet's end.
            if (true == rdbTitle1.Checked) {  // 上指定
                FpSpread1.CustomCellSetText(POS_MeiboNo, POS_SubjectNm, POS_JidoNm, POS_KantenNm, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, true, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, true, false);  //見出し
                FpSpread1.CustomCellSetText(POS_MeiboNo, POS_KantenNm + 1, POS_MeiboNo, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, true, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, true, false);  //名簿番号
                for (var i = POS_KantenNm + 1; i <= FpSpread1_Sheet1.ColumnCount - 1; i++) {
                    FpSpread1.CustomCellSetVertical(POS_JidoNm, i, FarPoint.Win.Spread.CellHorizontalAlignment.Center, false, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, true, false);  //児童名
                }
                FpSpread1.CustomCellSetText(POS_JidoNm + 1, POS_SubjectNm, FpSpread1_Sheet1.RowCount - 1, POS_SubjectNm, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextTopDownRTL, true, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Hiragana, true, false);        //教科名
                FpSpread1.CustomCellSetText(POS_JidoNm + 1, POS_KantenNm, FpSpread1_Sheet1.RowCount - 1, POS_KantenNm, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, true, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Hiragana, true, false);          //観点名
                FpSpread1.CustomCellSetText(POS_JidoNm + 1, POS_KantenNm + 1, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, prmAlign, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, true, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, true, false); //評価
            } else if (true == rdbTitle2.Checked) { // 左指定
                // Left layout: numbers right-aligned in column 0, names left-aligned in column 1,
                // subject names across row 0, viewpoint names in row 1 with top-down text aligned
                // to the top, and the same value block.
                FpSpread1.CustomCellSetText(POS_SubjectNm, POS_MeiboNo, POS_KantenNm, POS_JidoNm, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, true, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, true, false);  //見出し
                FpSpread1.CustomCellSetText(POS_KantenNm + 1, POS_MeiboNo, FpSpread1_Sheet1.RowCount - 1, POS_MeiboNo, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, true, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, true, false);  //名簿番号
                FpSpread1.CustomCellSetText(POS_KantenNm + 1, POS_JidoNm, FpSpread1_Sheet1.RowCount - 1, POS_JidoNm, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, false, false, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Hiragana, true, false);        //児童名
                FpSpread1.CustomCellSetText(POS_SubjectNm, POS_JidoNm + 1, POS_SubjectNm, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, true, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Hiragana, true, false);  //教科名
                FpSpread1.CustomCellSetText(POS_KantenNm, POS_JidoNm + 1, POS_KantenNm, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextTopDownRTL, true, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Hiragana, true, false);  //観点名
                FpSpread1.CustomCellSetText(POS_KantenNm + 1, POS_JidoNm + 1, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, prmAlign, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, true, true, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, true, false);                  //評価
            }
        }

        /// <summary>
        /// スプレッド情報の設定
        /// </summary>
        /// <param name="intPos1">位置設定1</param>
        /// <param name="intPos2">位置設定2</param>
        /// <param name="Value">値</param>
        /// <remarks></remarks>
        private void CellSetValue(int intPos1, int intPos2, string Value) {
            // intPos1 is the viewpoint-axis index and intPos2 the student-axis index; the left
            // layout swaps them, so (5, 3) is row 5, column 3 in the top layout and row 3, column
            // 5 in the left one.
            if (true == rdbTitle1.Checked) {  // 上
                FpSpread1_Sheet1.Cells[intPos1, intPos2].Value = Value;
            }

            if (true == rdbTitle2.Checked) { // 左
                FpSpread1_Sheet1.Cells[intPos2, intPos1].Value = Value;
            }
        }

        /// <summary>
        /// マージ行列
        /// </summary>
        /// <param name="MargeType">マージ行列</param>
        /// <param name="intSpanStart1">行列開始基準1</param>
        /// <param name="intSpanStart2">行列開始基準2</param>
        /// <param name="intSpanCount">行列マージ件数</param>
        /// <remarks></remarks>
        private void CellSetMarge(行列 MargeType, int intSpanStart1, int intSpanStart2, int intSpanCount) {
            // 行 spans along the viewpoint axis (RowSpan in the top layout, ColumnSpan in the
            // left), 列 along the student axis; the anchor cell is swapped as in CellSetValue.
            if (true == rdbTitle1.Checked) {  // 上
                switch (MargeType) {
                    case 行列.行: FpSpread1_Sheet1.Cells[intSpanStart1, intSpanStart2].RowSpan = intSpanCount; break;     // 行マージ
                    case 行列.列: FpSpread1_Sheet1.Cells[intSpanStart1, intSpanStart2].ColumnSpan = intSpanCount; break;  // 列マージ
                }
            }

            if (true == rdbTitle2.Checked) { // 左
                switch (MargeType) {
                    case 行列.行: FpSpread1_Sheet1.Cells[intSpanStart2, intSpanStart1].ColumnSpan = intSpanCount; break;  // 列マージ
                    case 行列.列: FpSpread1_Sheet1.Cells[intSpanStart2, intSpanStart1].RowSpan = intSpanCount; break;     // 行マージ
                }
            }
        }

        /// <summary>
        /// 前景色変更
        /// </summary>
        /// <param name="intPos1">位置設定1</param>
        /// <param name="intPos2">位置設定2</param>
        /// <param name="Color">払いたい前景色</param>
        /// <remarks></remarks>
        private void CellSetForeColor(int intPos1, int intPos2, Drawing.Color Color) {
            // Same coordinate swap as CellSetValue, applied to the text color.
            if (true == rdbTitle1.Checked) {  // 上
                FpSpread1_Sheet1.Cells[intPos1, intPos2].ForeColor = Color;
            }

            if (true == rdbTitle2.Checked) { // 左
                FpSpread1_Sheet1.Cells[intPos2, intPos1].ForeColor = Color;
            }
        }

        /// <summary>
        /// 背景色変更
        /// </summary>
        /// <param name="intPos1">位置設定1</param>
        /// <param name="intPos2">位置設定2</param>
        /// <param name="Color">払いたい背景色</param>
        /// <remarks></remarks>
        private void CellSetBackColor(int intPos1, int intPos2, Drawing.Color Color) {
            if (true == rdbTitle1.Checked) {  // 上
                FpSpread1_Sheet1.Cells[intPos1, intPos2].BackColor = Color;
            }

            if (true == rdbTitle2.Checked) { // 左
                FpSpread1_Sheet1.Cells[intPos2, intPos1].BackColor = Color;
            }
        }

        /// <summary>
        ///セル線
        /// </summary>
        /// <param name="intRow1">開始行</param>
        /// <param name="intCol1">開始列</param>
        /// <param name="intRow2">終了行</param>
        /// <param name="intCol2">終了列</param>
        /// <param name="Color">線の色</param>
        /// <param name="LineSize">線サイズ</param>
        /// <param name="blnLeft">左線</param>
        /// <param name="blnTop">上線</param>
        /// <param name="blnRight">右線</param>
        /// <param name="blnBottom">下線</param>
        /// <remarks></remarks>
        private void CellSetBorder(int intRow1, int intCol1, int intRow2, int intCol2, Drawing.Color Color, int LineSize, bool blnLeft, bool blnTop, bool blnRight, bool blnBottom) {
            // Arguments are given in top-layout terms. For the left layout the corners are
            // transposed and the sides swapped, left with top and right with bottom: a right line
            // after a student column becomes a bottom line under that student's row.
            var startRow = 0;
            var startCol = 0;
            var endRow = 0;
            var endCol = 0;
            var lineLeft = false;
            var lineTop = false;
            var lineRight = false;
            var lineBottom = false;

            if (true == rdbTitle1.Checked) {  // 上
                startRow = intRow1;
                startCol = intCol1;
                endRow = intRow2;
                endCol = intCol2;
                lineLeft = blnLeft;
                lineTop = blnTop;
                lineRight = blnRight;
                lineBottom = blnBottom;
            } else if (true == rdbTitle2.Checked) { // 左
                startRow = intCol1;
                startCol = intRow1;
                endRow = intCol2;
                endCol = intRow2;
                lineLeft = blnTop;
                lineTop = blnLeft;
                lineRight = blnBottom;
                lineBottom = blnRight;
            }

            // With neither layout button checked every value stays 0 or false, and the call names
            // cell (0,0) with no sides.
            FpSpread1.CustomCellSetLineOnly(startRow, startCol, endRow, endCol, Color, LineSize, lineLeft, lineTop, lineRight, lineBottom);
        }

        #endregion

        #region "共通関数"

        /// <summary>
        /// アクティブラジオボタンから教科コードリストを取得
        /// </summary>
        /// <returns>教科コードリスト</returns>
        private int[] GetSubjectList() {
            // rdbSubject1 gives the four core subjects, plus the foreign language from G_Nen 5
            // upward, matching the button text set in ModuleInitialize; any other state gives the
            // five other subjects. The IDs are converted to integers, and the array order fixes
            // the subject order everywhere.
            if (rdbSubject1.Checked==true) {
                if (G_Nen >= 5) {
                    return new[]{
                        VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.国語)),
                        VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.社会)),
                        VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.算数)),
                        VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.理科)),
                        VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.外国語))
                    };
                } else {
                    return new[]{
                        VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.国語)),
                        VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.社会)),
                        VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.算数)),
                        VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.理科))
                    };
                }

            }

            return new[]{
                VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.生活 )),
                VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.音楽 )),
                VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.図工 )),
                VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.家庭 )),
                VB.Conversions.ToInteger(InputCharTypeExtend.ToID(clsCst.教科コード.体育 ))
            };
        }

        /// <summary>
        /// 対象人数取得
        /// </summary>
        /// <returns>対象人数</returns>
        private int GetJidoCount() {
            return C_CL.L_JD_BASE.LIST.Count;
        }

        /// <summary>
        /// 対象観点数取得
        /// </summary>
        /// <returns>対象観点数</returns>
        private int GetKantenCount() {
            // Rebuilds _SubjectKanten on every call, so this is a setup step rather than a pure
            // count: ProcSearch and both Excel writers call it before using GetKantenPos or the
            // map.
            _SubjectKanten = new Dictionary<int, List<SY_KANTEN>>();          // 教科観点マップ
            var wkPos = 0;          // 配置位置

            // GetKantenList receives the viewpoint and attitude display choices directly; the two
            // passes below filter further.
            var dispKanten = rdbKanten1.Checked;  // 観点区分
            var dispTaido = rdbTaido1.Checked;    // 態度区分

            var subjectList = GetSubjectList();  // 教科コード

            foreach (var subjectCd in subjectList) {
                bool[] wkTangenStates = null;
                            
                // Unit-level input states are fetched only for 国語 with rdbKanten2 checked; the
                // first pass tests the same condition, so wkTangenStates is read only when it has
                // been set.
                if (VB.Operators.CompareString(subjectCd.ToString(), InputCharTypeExtend.ToID(clsCst.教科コード.国語), false) == 0 && true == rdbKanten2.Checked) {       // 国語か？
                    var taniList = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, subjectCd);
                    wkTangenStates = TCN.テスト入力方法チェック(taniList);               // 単元レベル記録状況だけ取得
                }

                var kantenList = G_SY.L_SY_KANTEN.GetKantenList(subjectCd, dispKanten, dispTaido, true);  // 教科に該当する観点一覧を取得

                // Loops run backward, so RemoveAt never shifts entries that are still to be
                // visited.
                for (var i = kantenList.Count - 1; i >= 0; i += -1) {
                    if (kantenList[i].Is態度 == false && VB.Operators.CompareString(subjectCd.ToString(), InputCharTypeExtend.ToID(clsCst.教科コード.国語), false) == 0 && true == rdbKanten2.Checked) {  // 国語か？
                        // If state [0] is true and [1] false, child codes 14 and 15 are dropped;
                        // if [0] is false and [1] true, child code 11 is dropped; when both states
                        // are equal, all stay.
                        if (wkTangenStates[0] == true && wkTangenStates[1] == false) {
                            if (kantenList[i].CKantenCd == 14 || kantenList[i].CKantenCd == 15) { kantenList.RemoveAt(i); }
                        } else if (wkTangenStates[0] == false && wkTangenStates[1] == true) {
                            if (kantenList[i].CKantenCd == 11) { kantenList.RemoveAt(i); }
                        }
                    }
                }

                for (var i = kantenList.Count - 1; i >= 0; i += -1) {
                    // For 国語 and 外国語 with rdbKanten2 checked, child codes 11 and 12 are kept only
                    // when C_TCN.L_TC_KANTEN has a record for the term, subject and viewpoint.
                    if (kantenList[i].Is態度 == false) {  // 知技・思判表・主体的
                        if (VB.Operators.CompareString(subjectCd.ToString(), InputCharTypeExtend.ToID(clsCst.教科コード.国語), false) == 0 || VB.Operators.CompareString(subjectCd.ToString(), InputCharTypeExtend.ToID(clsCst.教科コード.外国語), false) == 0) {
                            if (true == rdbKanten2.Checked) {
                                if (kantenList[i].CKantenCd == 11 || kantenList[i].CKantenCd == 12) {
                                    var findRslt = C_TCN.L_TC_KANTEN.FindList(G_Gaki, subjectCd, string.Empty, kantenList[i].KantenCd);
                                    if (findRslt.Count == 0) { kantenList.RemoveAt(i); }
                                }
                            }
                        }
                    } else if (true == rdbTaido2.Checked && false == C_CL.L_JD_TOKUTEN_HOJO.CheckDataExist(G_Gaki, subjectCd, string.Empty, kantenList[i].KantenCd)) {  // 表示区分を見て表示対象か？
                        // With rdbTaido2 checked, an attitude viewpoint is dropped when
                        // L_JD_TOKUTEN_HOJO holds no data for it in this term.
                        kantenList.RemoveAt(i);
                    }  // 表示対象にないものは除去
                }

                _SubjectKanten.Add(subjectCd, kantenList);
                // Each subject adds its viewpoints plus a total line: subjects with 4, 3 and 0
                // viewpoints give 5 + 4 + 1 = 10.
                wkPos = wkPos + (kantenList.Count + 1);
            }

            return wkPos;
        }

        /// <summary>
        /// スプレッドの児童位置を返す
        /// </summary>
        /// <param name="prmJidoId"></param>
        /// <returns>成功=列数</returns>
        /// <remarks></remarks>
        private int GetJidoPos(string prmJidoId) {
            // Linear scan: the first student whose JidoId matches gives its list index plus 2; an
            // unknown ID gives -1.
            var intPos = POS_JidoNm + 1;  // 実配列位置

            foreach (var jdBase in C_CL.L_JD_BASE.LIST) {
                if (VB.Operators.CompareString(jdBase.JidoId, prmJidoId, false) == 0) { // 児童コード指定
                    return intPos;
                }

                intPos = intPos + 1;
            }

            return -1;
        }

        /// <summary>
        /// スプレッドの観点位置を返す
        /// </summary>
        /// <param name="prmSubjectCd">教科コード</param>
        /// <param name="prmKantenCd">観点コード</param>
        /// <returns>成功=列数</returns>
        /// <remarks></remarks>
        private int GetKantenPos(int prmSubjectCd, int prmKantenCd) {
            // Walks subjects in GetSubjectList order, each taking its viewpoint count plus one
            // total position. With subject A of 3 viewpoints and B of 2: A's viewpoints at 2 to 4,
            // A's total at 5, B's at 6 and 7, B's total at 8. Unknown pairs give -1.
            var wkPos = POS_KantenNm + 1;           // 実配列位置

            var subjectList = GetSubjectList();      // 教科コード

            foreach (var subjectCd in subjectList) {
                // Every subject code must be a key of _SubjectKanten, so GetKantenCount has to run
                // first with the same subject choice.
                var kantens = _SubjectKanten[subjectCd];              // 観点リスト

                foreach (var kanten in kantens) {
                    if (subjectCd == prmSubjectCd && kanten.KantenCd == prmKantenCd) { // 該当教科かつ観点指定
                        return wkPos;
                    }

                    wkPos += 1;
                }

                if (subjectCd == prmSubjectCd && SUM_KantenCd == prmKantenCd) { // 該当教科かつ合計指定
                    return wkPos;
                }

                wkPos += 1;
            }

            return -1;
        }

        /// <summary>
        /// 画面設定値の保存データ作成
        /// </summary>
        /// <returns></returns>
        private TC_PRINT_DEFAULT SetTC_PRINT_DEFAULT() {
            // Starts from the stored row for this form's Name and overwrites the teacher, the
            // title and S01 to S05 with the same "1"/"2" codes ModuleInitialize reads.
            var row = G_TC.L_TC_PRINT_DEFAULT.FindData(Name);
            row.TeacherId = G_TeacherId;
            row.Title = Name;

            // コントロール値設定
            if (true == rdbSubject1.Checked) {
                row.S01 = "1";
            } else if (true == rdbSubject2.Checked) {
                row.S01 = "2";
            }
            if (true == rdbDisp1.Checked) {
                row.S02 = "1";
            } else if (true == rdbDisp2.Checked) {
                row.S02 = "2";
            }
            if (true == rdbTitle1.Checked) {
                row.S03 = "1";
            } else if (true == rdbTitle2.Checked) {
                row.S03 = "2";
            }
            if (true == rdbKanten1.Checked) {
                row.S04 = "1";
            } else if (true == rdbKanten2.Checked) {
                row.S04 = "2";
            }
            if (true == rdbTaido1.Checked) {
                row.S05 = "1";
            } else if (true == rdbTaido2.Checked) {
                row.S05 = "2";
            }

            return row;
        }

        #endregion
    }
}
