/*
 * Holds the state of one part of an ActiveReports section report. It stores four helper object
 * references, eight colours, subject data, two flags and two strings, plus three groups of fifteen
 * labels numbered 26 to 40. Every member is a plain field or property with no logic, so values
 * come in only through the setters and nothing here checks them.
 */
using System.Collections.Generic;
using System.Drawing;
using GrapeCity.ActiveReports;
using GrapeCity.ActiveReports.Document.Section;
using GrapeCity.ActiveReports.SectionReportModel;
using TaldeLix;
using ComTeacher;
using ComClass;
using ComLib;

namespace PRJ_HyokaIchiran
{
	/// <summary>
	/// R_HyokaichiranL の概要の説明です。
	/// </summary>
	public partial class R_HyokaichiranL : GrapeCity.ActiveReports.SectionReport
	{
		/// <summary>
		/// The four helper references start null and are set only through the public properties
		/// below, which store whatever reference is passed, null included.
		/// </summary>
		private SY _C_SY;
		private TC _C_TC;
		private TCN _C_TCN;
		private CL _C_CL;

		/// <summary>
		/// Each colour starts as new Color(), the empty default (IsEmpty is true, alpha 0), until
		/// its setter replaces it. Color is a struct, so the setter stores a copy.
		/// </summary>
		private Color _CLR_HED = new Color();
		private Color _CLR_ALT = new Color();
		private Color _CLR_SUM = new Color();
		private Color _CLR_A = new Color();
		private Color _CLR_B = new Color();
		private Color _CLR_C = new Color();
		private Color _CLR_RT = new Color();
		private Color _CLR_RS = new Color();

		#region プロパティー
		// SY クラス用プロパティ
		public SY C_SY
		{
			get { return _C_SY; }
			set { _C_SY = value; }
		}
		// ComTeacher クラス用プロパティ
		public TC C_TC
		{
			get { return _C_TC; }
			set { _C_TC = value; }
		}
		public TCN C_TCN
		{
			get { return _C_TCN; }
			set { _C_TCN = value; }
		}
		// CL クラス用プロパティ
		public CL C_CL
		{
			get { return _C_CL; }
			set { _C_CL = value; }
		}

		public Color CLR_HED
		{
			get { return _CLR_HED; }
			set { _CLR_HED = value; }
		}
		public Color CLR_ALT
		{
			get { return _CLR_ALT; }
			set { _CLR_ALT = value; }
		}
		public Color CLR_SUM
		{
			get { return _CLR_SUM; }
			set { _CLR_SUM = value; }
		}
		public Color CLR_A
		{
			get { return _CLR_A; }
			set { _CLR_A = value; }
		}
		public Color CLR_B
		{
			get { return _CLR_B; }
			set { _CLR_B = value; }
		}
		public Color CLR_C
		{
			get { return _CLR_C; }
			set { _CLR_C = value; }
		}
		public Color CLR_RT
		{
			get { return _CLR_RT; }
			set { _CLR_RT = value; }
		}
		public Color CLR_RS
		{
			get { return _CLR_RS; }
			set { _CLR_RS = value; }
		}
		#endregion

		#region プロパティー定義

		/// <summary>
		/// Kept by reference with no copy or null check, so it is null unless assigned.
		/// </summary>
		public int[] SubjectList { get; set; }

		/// <summary>
		/// Maps each int key to a list of SY_KANTEN. It is held by reference, so later changes the
		/// caller makes to the dictionary or its lists show here.
		/// </summary>
		public Dictionary <int, List<SY_KANTEN>> SubjectKanten { get; set; }

        /// <summary>
        /// Both flags are false until set.
        /// </summary>
        public bool 観点 { get; set; }
        public bool 態度 { get; set; }

		/// <summary>
		/// Both strings are null until set.
		/// </summary>
		public string DispMode { get; set; }
		public string GakiNm { get; set; }
		#endregion

		#region コントロール
		/// <summary>
		/// These labels have no initializer, so each is null until other code in the class assigns
		/// it.
		/// </summary>
		private Label lblSubjectNm26 { get; set; }
		private Label lblSubjectNm27 { get; set; }
		private Label lblSubjectNm28 { get; set; }
		private Label lblSubjectNm29 { get; set; }
		private Label lblSubjectNm30 { get; set; }
		private Label lblSubjectNm31 { get; set; }
		private Label lblSubjectNm32 { get; set; }
		private Label lblSubjectNm33 { get; set; }
		private Label lblSubjectNm34 { get; set; }
		private Label lblSubjectNm35 { get; set; }
		private Label lblSubjectNm36 { get; set; }
		private Label lblSubjectNm37 { get; set; }
		private Label lblSubjectNm38 { get; set; }
		private Label lblSubjectNm39 { get; set; }
		private Label lblSubjectNm40 { get; set; }

		/// <summary>
		/// Fifteen value labels, numbered 26 to 40 to line up with the subject-name labels above.
		/// </summary>
		private Label lblValue26 { get; set; }
		private Label lblValue27 { get; set; }
		private Label lblValue28 { get; set; }
		private Label lblValue29 { get; set; }
		private Label lblValue30 { get; set; }
		private Label lblValue31 { get; set; }
		private Label lblValue32 { get; set; }
		private Label lblValue33 { get; set; }
		private Label lblValue34 { get; set; }
		private Label lblValue35 { get; set; }
		private Label lblValue36 { get; set; }
		private Label lblValue37 { get; set; }
		private Label lblValue38 { get; set; }
		private Label lblValue39 { get; set; }
		private Label lblValue40 { get; set; }

		/// <summary>
		/// Same numbering for the fifteen kanten-name labels, also null until assigned.
		/// </summary>
		private Label lblKantenNm26 { get; set; }
		private Label lblKantenNm27 { get; set; }
		private Label lblKantenNm28 { get; set; }
		private Label lblKantenNm29 { get; set; }
		private Label lblKantenNm30 { get; set; }
		private Label lblKantenNm31 { get; set; }
		private Label lblKantenNm32 { get; set; }
		private Label lblKantenNm33 { get; set; }
		private Label lblKantenNm34 { get; set; }
		private Label lblKantenNm35 { get; set; }
		private Label lblKantenNm36 { get; set; }
		private Label lblKantenNm37 { get; set; }
		private Label lblKantenNm38 { get; set; }
		private Label lblKantenNm39 { get; set; }
		private Label lblKantenNm40 { get; set; }
		#endregion

	}
}
