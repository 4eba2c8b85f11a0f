/*
 * Declares the layout of a GrapeCity ActiveReports section report with page header, detail and
 * page footer sections, and numbered label fields in three groups (subject names, view-point names
 * and values), numbered 1 to 40. A fixed view-point code and name are held for use as replacement
 * settings, and a dictionary keyed by an int can hold lists of TaldeLix.SY_KANTEN entries. The
 * constructor attaches the report's start and end handlers, resets the report's state members, and
 * only then calls InitializeComponent. Labels 1 to 25 and labels 26 to 40 are declared in separate
 * groups with different naming.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using GrapeCity.ActiveReports;
using GrapeCity.ActiveReports.Document.Section;
using GrapeCity.ActiveReports.SectionReportModel;

namespace PRJ_HyokaIchiran
{
    /// <summary>
    /// 評価一覧リストレポートのデザインクラス
    /// </summary>
    public partial class R_HyokaichiranL : GrapeCity.ActiveReports.SectionReport
    {
        /// <summary>表示位置レイアウト</summary>
        private int DetailPos = 1;

        #region 置き換え用観点設定
        /// <summary>観点：合計観点コード</summary>
        readonly int SUM_KantenCd = 9;

        /// <summary>観点：合計観点名称</summary>
        readonly string SUM_KantenNm = "合　　計";

        /// <summary>科目備考格納用観点毎保持Dictionary</summary>
        private Dictionary<int, List<TaldeLix.SY_KANTEN>> _SubjectKanten;
        #endregion

        /// <summary>
        /// Fields with no access modifier are private by default in C#, so these later-numbered
        /// labels have the same access as labels 1 to 25. They differ only in their
        /// leading-underscore naming. Subject-name labels 26 to 40 continue the lblSubjectNm1 to 25
        /// sequence.
        /// </summary>
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm26;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm27;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm28;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm29;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm30;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm31;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm32;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm33;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm34;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm35;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm36;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm37;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm38;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm39;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblSubjectNm40;

        /// <summary>
        /// Value labels 26 to 40 continue the lblValue1 to 25 sequence, so one row's slots run from
        /// 1 to 40 across both groups.
        /// </summary>
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue26;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue27;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue28;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue29;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue30;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue31;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue32;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue33;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue34;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue35;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue36;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue37;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue38;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue39;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblValue40;

        /// <summary>
        /// View-point name labels 26 to 40 continue the lblKantenNm1 to 25 sequence. Keep the three
        /// numbered groups the same length, so that index n in each group refers to the same
        /// column.
        /// </summary>
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm26;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm27;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm28;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm29;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm30;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm31;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm32;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm33;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm34;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm35;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm36;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm37;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm38;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm39;
        GrapeCity.ActiveReports.SectionReportModel.Label _lblKantenNm40;

        /// <summary>
        /// The report's three bands: page header, detail and page footer. The detail band repeats
        /// for each data row, and the header and footer repeat on each page.
        /// </summary>
        private PageHeader _PageHeader;
        private Detail _Detail;
        private PageFooter _PageFooter;
        /// <summary>
        /// Single labels for the report title, the class, the date and the term name. They hold
        /// per-report text rather than per-column text.
        /// </summary>
        private GrapeCity.ActiveReports.SectionReportModel.Label lblReportName;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblClass;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblDate;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblGakki;
        /// <summary>
        /// The first view-point name label. Labels 2 to 24 follow it directly, but label 25 is
        /// declared after the subject-name labels, so the declaration order does not match the
        /// numbering.
        /// </summary>
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm1;
        /// <summary>
        /// A label with no number. It is not part of any numbered column group.
        /// </summary>
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSpace;
        /// <summary>
        /// The first subject-name label. Labels 2 to 25 follow after the view-point labels.
        /// </summary>
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm1;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm2;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm3;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm4;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm5;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm6;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm7;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm8;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm9;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm10;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm11;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm12;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm13;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm14;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm15;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm16;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm17;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm18;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm19;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm20;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm21;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm22;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm23;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm24;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm2;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm3;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm4;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm5;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm6;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm7;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm8;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm9;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm10;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm11;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm12;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm13;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm14;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm15;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm16;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm17;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm18;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm19;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm20;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm21;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm22;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm23;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm24;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblSubjectNm25;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblKantenNm25;
        /// <summary>
        /// Two un-numbered labels that sit beside the numbered value columns, then value labels 1
        /// to 25 in order.
        /// </summary>
        private GrapeCity.ActiveReports.SectionReportModel.Label lblMeiboNo;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblJidoNm;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue1;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue2;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue3;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue4;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue5;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue6;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue7;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue8;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue9;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue10;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue11;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue12;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue13;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue14;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue15;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue16;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue17;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue18;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue19;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue20;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue21;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue22;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue23;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue24;
        private GrapeCity.ActiveReports.SectionReportModel.Label lblValue25;

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public R_HyokaichiranL()
        {
            // Attaches the handlers for the report's start and end events. Subscribing in the
            // constructor means they are in place before the report can be run. Each `+=` adds a
            // handler, so running this code twice would call each handler twice.
            this.ReportStart += new EventHandler(R_HyokaichiranL_ReportStart);
            this.ReportEnd += new EventHandler(R_HyokaichiranL_ReportEnd);

            // Clears the four object references so the report starts with no data sources
            // attached. Anything that reads them must assign them first.
            C_SY = null;
            C_TC = null;
            C_TCN = null;
            C_CL = null;
            // default(Color) equals Color.Empty, so IsEmpty is true for each of these eight
            // colours until they are set. Code that sets colours from these fields should assign
            // real colours before rendering, or it will use an empty colour.
            CLR_HED = default(Color);
            CLR_ALT = default(Color);
            CLR_SUM = default(Color);
            CLR_A = default(Color);
            CLR_B = default(Color);
            CLR_C = default(Color);
            CLR_RT = default(Color);
            CLR_RS = default(Color);
            // The subject list starts as null, not as an empty list. A loop over it before
            // assignment would throw rather than do nothing.
            SubjectList = null;
            // Both flags start as false, so neither mode is enabled unless set later.
            観点 = false;
            態度 = false;
            // The display-mode and term-name strings start as empty strings rather than null.
            DispMode = string.Empty;
            GakiNm = string.Empty;

            // Creates and lays out the designer controls and sections. It runs after the resets
            // above, so any value it assigns to these members is kept rather than overwritten.
            // Moving it earlier would let the resets replace designer-set values.
            InitializeComponent();
        }
    }
}
