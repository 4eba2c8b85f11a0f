/*
 * Builds an ActiveReports section report whose constructor subscribes its own ReportStart and
 * ReportEnd handlers, resets its settings fields (the C_ references, the CLR_ colors, DispMode,
 * GakiNm and BreakPos) and the LineNo counter, and then calls InitializeComponent. The private
 * Label fields include a few single heading labels and four numbered sets, lblJidoId, lblMeiboNo,
 * lblJidoNm and lblValue, each running from 1 to 46. SUM_KantenCd and SUM_KantenNm are a fixed
 * code and display text that are set once and never changed.
 */
using System;
using System.Drawing;

using GrapeCity.ActiveReports.SectionReportModel;

namespace PRJ_HyokaIchiran
{
    public partial class R_HyokaichiranU : GrapeCity.ActiveReports.SectionReport
    {
        #region 変数
        /// <summary>
        /// Fixed code 9, paired with SUM_KantenNm below; the constructor does not reassign it, so
        /// it stays 9 for the life of the instance.
        /// </summary>
        private readonly int SUM_KantenCd = 9;
        /// <summary>
        /// Text paired with SUM_KantenCd; the gaps between its two characters are full-width
        /// spaces, not ASCII spaces, so any comparison against it must use the same characters.
        /// </summary>
        private readonly string SUM_KantenNm = "合　　計";

        /// <summary>
        /// Running line counter kept per instance; the constructor sets it to 0, so every new
        /// report object starts counting from zero.
        /// </summary>
        int LineNo;
        #endregion

        #region コンストラクタ

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public R_HyokaichiranU()
        {
            // Subscribing here attaches R_HyokaichiranU_ReportStart to each instance as soon as it
            // is constructed; ActiveReports raises ReportStart when the report begins running.
            this.ReportStart += new EventHandler(R_HyokaichiranU_ReportStart);
            // ReportEnd is raised once the report finishes running, so R_HyokaichiranU_ReportEnd
            // runs after all sections have been processed.
            this.ReportEnd += new EventHandler(R_HyokaichiranU_ReportEnd);

            // These four references start as null, so any code that reads them before they are
            // assigned sees null.
            C_SY = null;
            C_TC = null;
            C_TCN = null;
            C_CL = null;

            // default(Color) equals Color.Empty, with ARGB 0 and IsEmpty true, not black, so a
            // color left unassigned can be told apart from one that was set by checking IsEmpty.
            CLR_HED = default(Color);
            CLR_ALT = default(Color);
            CLR_SUM = default(Color);
            CLR_A = default(Color);
            CLR_B = default(Color);
            CLR_C = default(Color);
            CLR_RT = default(Color);
            CLR_RS = default(Color);

            // Both strings start empty rather than null, so string operations on them do not throw
            // before they are set.
            DispMode = string.Empty;
            GakiNm = string.Empty;
            // BreakPos starts at -1 rather than 0, so its starting value cannot be mistaken for
            // position 0.
            BreakPos = -1;

            LineNo = 0;

            // Called only after every field above has its starting value, so the layout is built
            // on an instance whose state is already reset.
            InitializeComponent();
        }

        #endregion

        #region Fields

        /// <summary>
        /// Single heading labels; unlike the numbered sets below, each of these appears only once.
        /// </summary>
        private Label lblReportName;
        private Label lblClass;
        private Label lblDate;
        private Label lblGakki;
        /// <summary>
        /// First of the 46 lblJidoId labels; lblSpace and lblMeiboNo1 come between it and
        /// lblJidoId2 in declaration order, but the numbers still run unbroken from 1 to 46.
        /// </summary>
        private Label lblJidoId1;
        private Label lblSpace;
        private Label lblMeiboNo1;
        private Label lblJidoId2;
        private Label lblJidoId3;
        private Label lblJidoId4;
        private Label lblJidoId5;
        private Label lblJidoId6;
        private Label lblJidoId7;
        private Label lblJidoId8;
        private Label lblJidoId9;
        private Label lblJidoId10;
        private Label lblJidoId11;
        private Label lblJidoId12;
        private Label lblJidoId13;
        private Label lblJidoId14;
        private Label lblJidoId15;
        private Label lblJidoId16;
        private Label lblJidoId17;
        private Label lblJidoId18;
        private Label lblJidoId19;
        private Label lblJidoId20;
        private Label lblJidoId21;
        private Label lblJidoId22;
        private Label lblJidoId23;
        private Label lblJidoId24;
        private Label lblJidoId25;
        private Label lblJidoId26;
        private Label lblJidoId27;
        private Label lblJidoId28;
        private Label lblJidoId29;
        private Label lblJidoId30;
        private Label lblJidoId31;
        private Label lblJidoId32;
        private Label lblJidoId33;
        private Label lblJidoId34;
        private Label lblJidoId35;
        private Label lblJidoId36;
        private Label lblJidoId37;
        private Label lblJidoId38;
        private Label lblJidoId39;
        private Label lblJidoId40;
        private Label lblJidoId41;
        private Label lblJidoId42;
        private Label lblJidoId43;
        private Label lblJidoId44;
        private Label lblJidoId45;
        private Label lblJidoId46;
        /// <summary>
        /// lblMeiboNo2 through lblMeiboNo46 complete the 46-label set that lblMeiboNo1 starts.
        /// </summary>
        private Label lblMeiboNo2;
        private Label lblMeiboNo3;
        private Label lblMeiboNo4;
        private Label lblMeiboNo5;
        private Label lblMeiboNo6;
        private Label lblMeiboNo7;
        private Label lblMeiboNo8;
        private Label lblMeiboNo9;
        private Label lblMeiboNo10;
        private Label lblMeiboNo11;
        private Label lblMeiboNo12;
        private Label lblMeiboNo13;
        private Label lblMeiboNo14;
        private Label lblMeiboNo15;
        private Label lblMeiboNo16;
        private Label lblMeiboNo17;
        private Label lblMeiboNo18;
        private Label lblMeiboNo19;
        private Label lblMeiboNo20;
        private Label lblMeiboNo21;
        private Label lblMeiboNo22;
        private Label lblMeiboNo23;
        private Label lblMeiboNo24;
        private Label lblMeiboNo25;
        private Label lblMeiboNo26;
        private Label lblMeiboNo27;
        private Label lblMeiboNo28;
        private Label lblMeiboNo29;
        private Label lblMeiboNo30;
        private Label lblMeiboNo31;
        private Label lblMeiboNo32;
        private Label lblMeiboNo33;
        private Label lblMeiboNo34;
        private Label lblMeiboNo35;
        private Label lblMeiboNo36;
        private Label lblMeiboNo37;
        private Label lblMeiboNo38;
        private Label lblMeiboNo39;
        private Label lblMeiboNo40;
        private Label lblMeiboNo41;
        private Label lblMeiboNo42;
        private Label lblMeiboNo43;
        private Label lblMeiboNo44;
        private Label lblMeiboNo45;
        private Label lblMeiboNo46;
        /// <summary>
        /// 46 lblJidoNm labels, numbered 1 to 46 like the lblJidoId and lblMeiboNo sets.
        /// </summary>
        private Label lblJidoNm1;
        private Label lblJidoNm2;
        private Label lblJidoNm3;
        private Label lblJidoNm4;
        private Label lblJidoNm5;
        private Label lblJidoNm6;
        private Label lblJidoNm7;
        private Label lblJidoNm8;
        private Label lblJidoNm9;
        private Label lblJidoNm10;
        private Label lblJidoNm11;
        private Label lblJidoNm12;
        private Label lblJidoNm13;
        private Label lblJidoNm14;
        private Label lblJidoNm15;
        private Label lblJidoNm16;
        private Label lblJidoNm17;
        private Label lblJidoNm18;
        private Label lblJidoNm19;
        private Label lblJidoNm20;
        private Label lblJidoNm21;
        private Label lblJidoNm22;
        private Label lblJidoNm23;
        private Label lblJidoNm24;
        private Label lblJidoNm25;
        private Label lblJidoNm26;
        private Label lblJidoNm27;
        private Label lblJidoNm28;
        private Label lblJidoNm29;
        private Label lblJidoNm30;
        private Label lblJidoNm31;
        private Label lblJidoNm32;
        private Label lblJidoNm33;
        private Label lblJidoNm34;
        private Label lblJidoNm35;
        private Label lblJidoNm36;
        private Label lblJidoNm37;
        private Label lblJidoNm38;
        private Label lblJidoNm39;
        private Label lblJidoNm40;
        private Label lblJidoNm41;
        private Label lblJidoNm42;
        private Label lblJidoNm43;
        private Label lblJidoNm44;
        private Label lblJidoNm45;
        private Label lblJidoNm46;
        /// <summary>
        /// These two are single labels with no number suffix, unlike the sets around them.
        /// </summary>
        private Label lblSubjectNm;
        private Label lblKantenNm;
        /// <summary>
        /// 46 lblValue labels numbered 1 to 46, so all four numbered sets are the same size and
        /// share the same suffixes.
        /// </summary>
        private Label lblValue1;
        private Label lblValue2;
        private Label lblValue3;
        private Label lblValue4;
        private Label lblValue5;
        private Label lblValue6;
        private Label lblValue7;
        private Label lblValue8;
        private Label lblValue9;
        private Label lblValue10;
        private Label lblValue11;
        private Label lblValue12;
        private Label lblValue13;
        private Label lblValue14;
        private Label lblValue15;
        private Label lblValue16;
        private Label lblValue17;
        private Label lblValue18;
        private Label lblValue19;
        private Label lblValue20;
        private Label lblValue21;
        private Label lblValue22;
        private Label lblValue23;
        private Label lblValue24;
        private Label lblValue25;
        private Label lblValue26;
        private Label lblValue27;
        private Label lblValue28;
        private Label lblValue29;
        private Label lblValue30;
        private Label lblValue31;
        private Label lblValue32;
        private Label lblValue33;
        private Label lblValue34;
        private Label lblValue35;
        private Label lblValue36;
        private Label lblValue37;
        private Label lblValue38;
        private Label lblValue39;
        private Label lblValue40;
        private Label lblValue41;
        private Label lblValue42;
        private Label lblValue43;
        private Label lblValue44;
        private Label lblValue45;
        private Label lblValue46;
        /// <summary>
        /// Last Label field; the constructor body does not assign any of these Label fields itself.
        /// </summary>
        private Label lblButtom;
        #endregion
    }
}
