/*
 * Fills an ActiveReports section report that lays out a class evaluation grid, with one column per
 * student in C_CL.L_JD_BASE.LIST and one detail row per data record. Callers set the public
 * properties (class, colours, DispMode, GakiNm, BreakPos) before the report runs, because both
 * event handlers read them. ReportStart fills the page header once: class, term, date and each
 * student's number and vertically stacked name. Detail_Format then runs per record, choosing row
 * borders and background from the record's KantenCd, styling each student's value cell and forcing
 * a page break every BreakPos rows.
 */
using Microsoft.VisualBasic;
using System;
using GrapeCity.ActiveReports;
using GrapeCity.ActiveReports.SectionReportModel;
using GrapeCity.ActiveReports.Document.Section;
using System.Drawing;

namespace PRJ_HyokaIchiran
{
	/// <summary>
	/// R_HyokaIchiranU の概要の説明です。
	/// </summary>
	public partial class R_HyokaichiranU : GrapeCity.ActiveReports.SectionReport
	{
		public TaldeLix.SY C_SY
		{
			get { return _C_SY; }
			set { _C_SY = value; }
		}
		public ComTeacher.TC C_TC
		{
			get { return _C_TC; }
			set { _C_TC = value; }
		}
		public ComTeacher.TCN C_TCN
		{
			get { return _C_TCN; }
			set { _C_TCN = value; }
		}
		public ComClass.CL C_CL
		{
			get { return _C_CL; }
			set { _C_CL = value; }
		}
		/// <summary>
		/// CLR_HED, CLR_ALT and CLR_SUM are background colours: the header cells, even-numbered
		/// student columns and the row whose KantenCd equals SUM_KantenCd.
		/// </summary>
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
		/// <summary>
		/// CLR_A, CLR_B and CLR_C are fore colours used only when DispMode is "2", chosen by a cell
		/// text of "A", "B" or anything else.
		/// </summary>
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
		/// <summary>
		/// CLR_RT and CLR_RS are fore colours used only when DispMode is "1": CLR_RS on the summary
		/// row, CLR_RT on all other rows.
		/// </summary>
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
		/// <summary>
		/// Only "1" and "2" are handled in Detail_Format; any other value, including null, leaves
		/// cell fore colour and alignment as designed.
		/// </summary>
		public string DispMode
		{
			get { return _DispMode; }
			set { _DispMode = value; }
		}
		public string GakiNm
		{
			get { return _GakiNm; }
			set { _GakiNm = value; }
		}

		/// <summary>
		/// Row count per page: the detail row whose running count equals this value gets a page
		/// break after it.
		/// </summary>
		public int BreakPos
		{
			get { return _BreakPos; }
			set { _BreakPos = value; }
		}

		private GrapeCity.ActiveReports.SectionReportModel.PageHeader PageHeader
		{
			get { return _PageHeader; }
			set { _PageHeader = value; }
		}

		private GrapeCity.ActiveReports.SectionReportModel.Detail Detail
		{
			get { return _Detail; }
			set
			{
				// The handler is detached from the old section before the swap, so Format is never
				// wired to two sections or added twice to the same one.
				EventHandler handler = Detail_Format;
				if (_Detail != null)
				{
					_Detail.Format -= handler;
				}
				_Detail = value;
				if (_Detail != null)
				{
					_Detail.Format += handler;
				}
			}
		}

		private GrapeCity.ActiveReports.SectionReportModel.PageFooter PageFooter
		{
			get { return _PageFooter; }
			set { _PageFooter = value; }
		}



        private void R_HyokaichiranU_ReportStart(object sender, EventArgs e)
		{
            // Builds the class caption from year and class number, e.g. Nen 3 and Kumi 2 give "3 年
            // 2 組 ".
            lblClass.Value = global::Microsoft.VisualBasic.CompilerServices.Conversions.ToString(C_CL.D_CL_INFO.Nen) + " 年 " + C_CL.D_CL_INFO.Kumi + " 組 " ;
            lblGakki.Value = GakiNm;
            lblDate.Value = "出力日：" + DateTime.Now.ToShortDateString();

			lblSpace.BackColor = CLR_HED;


			// i is the 1-based student column and matches the numeric suffix of the header control
			// names, so list order decides column order.
			int i = 1;
			foreach (ComClass.JD_BASE Row in C_CL.L_JD_BASE.LIST)
			{
				string strWordData = string.Empty;
				{
					// Stacks the name vertically by putting a line break between characters, e.g.
					// "ABC" becomes "A", CRLF, "B", CRLF, "C", so it fits a narrow column.
					var loopTo = Row.Name.Length - 1;
					for (int j = 0; j <= loopTo; j++)
					{
						if (j != 0)
						{
							strWordData = strWordData + Constants.vbCrLf;
						}
						strWordData = strWordData + Microsoft.VisualBasic.Strings.Mid(Row.Name, j + 1, 1);
					}
				}
				((Label)PageHeader.Controls["lblMeiboNo" + i]).Value = Row.MeiboNo;
				((Label)PageHeader.Controls["lblJidoNm" + i]).Value = strWordData;
				// Even-numbered columns get CLR_ALT, which produces the striped pattern that
				// Detail_Format repeats on the value cells.
				if (i % 2 == 0)
				{
					((Label)PageHeader.Controls["lblMeiboNo" + i]).BackColor = CLR_ALT;
					((Label)PageHeader.Controls["lblJidoId" + i]).BackColor = CLR_ALT;
				}
                ((ARControl)((Label)PageHeader.Controls["lblMeiboNo" + i])).Border.BottomStyle = BorderLineStyle.Dot;
                ((ARControl)((Label)PageHeader.Controls["lblJidoId" + i])).Border.TopStyle = BorderLineStyle.Dot;
				i += 1;
			}
			// Hides header columns after the last student up to 46; with 30 students, i ends at
			// 31, so columns 31 to 46 are hidden.
			var loopTo1 = 46;
			for (int i2 = i; i2 <= loopTo1; i2++)
			{
                ((ARControl)((Label)PageHeader.Controls["lblMeiboNo" + i2])).Visible = false;
                ((ARControl)((Label)PageHeader.Controls["lblJidoId" + i2])).Visible = false;
			}
		}
        private void R_HyokaichiranU_ReportEnd(object sender, EventArgs e)
		{
		}

		private void Detail_Format(object sender, EventArgs e)
		{
			lblSubjectNm.BackColor = CLR_HED;


			// The summary row, where KantenCd equals SUM_KantenCd, gets CLR_SUM; every other row
			// gets a fully transparent background.
			if(Fields["KantenCd"].Value.ToString() == SUM_KantenCd.ToString())
			{
				lblKantenNm.BackColor = CLR_SUM;
			}
			else
			{
				lblKantenNm.BackColor = Color.FromArgb(0, 0, 0, 0);
			}

            // KantenCd "0" opens a subject block with a solid top line, the summary row closes it
            // with a solid bottom line, and rows in between are separated by dotted lines on the
            // KantenCd label only.
            switch (Fields["KantenCd"].Value.ToString())
            {
                case "0":
                    ((ARControl)lblSubjectNm).Border.TopStyle = BorderLineStyle.Solid;
                    ((ARControl)lblSubjectNm).Border.BottomStyle = BorderLineStyle.None;
                    ((ARControl)lblKantenNm).Border.TopStyle = BorderLineStyle.Solid;
                    ((ARControl)lblKantenNm).Border.BottomStyle = BorderLineStyle.None;
                    break;

                default:
                    if (Fields["KantenCd"].Value.ToString() == SUM_KantenCd.ToString())
                    {
                        ((ARControl)lblSubjectNm).Border.TopStyle = BorderLineStyle.None;
                        ((ARControl)lblSubjectNm).Border.BottomStyle = BorderLineStyle.Solid;
                        ((ARControl)lblKantenNm).Border.TopStyle = BorderLineStyle.None;
                        ((ARControl)lblKantenNm).Border.BottomStyle = BorderLineStyle.Solid;
                    }
                    else
                    {
                        ((ARControl)lblSubjectNm).Border.TopStyle = BorderLineStyle.None;
                        ((ARControl)lblSubjectNm).Border.BottomStyle = BorderLineStyle.None;
                        ((ARControl)lblKantenNm).Border.TopStyle = BorderLineStyle.Dot;
                        ((ARControl)lblKantenNm).Border.BottomStyle = BorderLineStyle.Dot;
                    }
                    break;
            }

			Label lbl = default;
			int i = 1;
			// Value cells are styled once per student in list order, so cell lblValue{i} lines up
			// with header column i set in ReportStart.
			foreach (ComClass.JD_BASE Row in C_CL.L_JD_BASE.LIST)
			{
				lbl = (Label)Detail.Controls["lblValue" + i];


				// Background priority: summary colour first, then the even-column stripe,
				// otherwise transparent.
				if(Fields["KantenCd"].Value.ToString() == SUM_KantenCd.ToString())
				{
					lbl.BackColor = CLR_SUM;
				}
				else if(i % 2 == 0)
				{
					lbl.BackColor = CLR_ALT;
				}
				else
				{
					lbl.BackColor = Color.FromArgb(0, 0, 0, 0);
				}


                switch (DispMode ?? "")
                {
                    case "1":
                        if (Fields["KantenCd"].Value.ToString() == SUM_KantenCd.ToString())
                        {
                            lbl.ForeColor = CLR_RS;
                        }
                        else
                        {
                            lbl.ForeColor = CLR_RT;
                        }

                        // When Taido is "1", the value is centred; otherwise it is right-aligned.
                        if (Fields["Taido"].Value.ToString() == "1")
                        {
                            lbl.Alignment = TextAlignment.Center;
                        }
                        else
                        {
                            lbl.Alignment = TextAlignment.Right;
                        }
                        break;

                    case "2":
                        // Reads the cell's current text, so the colour reflects the value already
                        // bound to the cell: "A" and "B" get their own colours and any other text
                        // gets CLR_C.
                        switch (lbl.Text ?? "")
                        {
                            case "A":
                                lbl.ForeColor = CLR_A;
                                break;
                            case "B":
                                lbl.ForeColor = CLR_B;
                                break;
                            default:
                                lbl.ForeColor = CLR_C;
                                break;
                        }
                        lbl.Alignment = TextAlignment.Center;
                        break;
                }


                // Same border rule as the row labels, except that ordinary rows get dotted lines
                // on both edges of every value cell.
                switch (Fields["KantenCd"].Value.ToString())
                {
                    case "0":
                        ((ARControl)lbl).Border.TopStyle = BorderLineStyle.Solid;
                        ((ARControl)lbl).Border.BottomStyle = BorderLineStyle.None;
                        break;

                    default:
                        if (Fields["KantenCd"].Value.ToString() == SUM_KantenCd.ToString())
                        {
                            ((ARControl)lbl).Border.TopStyle = BorderLineStyle.None;
                            ((ARControl)lbl).Border.BottomStyle = BorderLineStyle.Solid;
                        }
                        else
                        {
                            ((ARControl)lbl).Border.TopStyle = BorderLineStyle.Dot;
                            ((ARControl)lbl).Border.BottomStyle = BorderLineStyle.Dot;
                        }
                        break;
                }
				
				i += 1;
			}
			// Hides value cells after the last student, matching the hidden header columns.
			var loopTo1 = 46;
			for (int i2 = i; i2 <= loopTo1; i2++)
			{
				((Label)Detail.Controls["lblValue" + i2]).Visible = false;
			}

			// LineNo counts rows across calls; e.g. with BreakPos 10, the 10th row gets
			// NewPage.After and the counter restarts at 0, so each page holds 10 rows. Every other
			// row explicitly resets NewPage to None because the setting stays on the shared Detail
			// section.
			LineNo += 1;
			if(LineNo == BreakPos)
			{
				Detail.NewPage = NewPage.After;
				LineNo = 0;
			}
			else
			{
				Detail.NewPage = NewPage.None;
			}
		}



	}
}
