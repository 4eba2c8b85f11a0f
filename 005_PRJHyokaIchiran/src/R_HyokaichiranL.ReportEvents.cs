/*
 * Lays out an evaluation list report at run time. The page header is filled once when the report
 * starts, and each detail row is styled as it is formatted. Both passes walk SubjectList in the
 * same order with a running column counter. Each subject gets one column per entry in
 * SubjectKanten plus one sum column, so header position N lines up with detail label lblValueN.
 * Unused positions up to 40 are hidden. DetailPos persists across Format calls and drives the row
 * striping, while DispMode chooses between numeric styling and A/B/other colouring.
 */
using System;
using System.Collections.Generic;

using TaldeLix;
using ComClass;
using GrapeCity.ActiveReports;
using GrapeCity.ActiveReports.SectionReportModel;
using GrapeCity.ActiveReports.Document.Section;
using Microsoft.VisualBasic;
using ComShare;
using ComShare.CS;

namespace PRJ_HyokaIchiran
{
    public partial class R_HyokaichiranL : SectionReport
    {
        private PageHeader PageHeader
        {
            get { return _PageHeader; }
            set { _PageHeader = value; }
        }

        /// <summary>
        /// The setter detaches Detail_Format from the section being replaced before attaching it to
        /// the new one, so swapping sections never leaves an old section still raising the handler.
        /// </summary>
        private Detail Detail
        {
            get { return _Detail; }
            set
            {
                if (_Detail != null)
                {
                    _Detail.Format -= Detail_Format;
                }
                _Detail = value;
                if (_Detail != null)
                {
                    _Detail.Format += Detail_Format;
                }
            }
        }

        private PageFooter PageFooter
        {
            get { return _PageFooter; }
            set { _PageFooter = value; }
        }

        private void R_HyokaichiranL_ReportStart(object sender, EventArgs e)
        {
            this.lblClass.Value = C_CL.D_CL_INFO.Nen + " 年 " + C_CL.D_CL_INFO.Kumi + " 組 ";
            this.lblGakki.Value = GakiNm;
            // The date uses the current culture's short date format, taken at the moment the
            // report starts.
            this.lblDate.Value = "出力日：" + DateTime.Now.ToShortDateString();
            this.lblSpace.BackColor = CLR_HED;

            // LBLPos is the 1-based index of the next free column, shared by the lblSubjectNmN and
            // lblKantenNmN label names.
            int LBLPos = 1;

            foreach (int SubjectCd in SubjectList)
            {
                // The kanten list's length decides how many columns this subject occupies, not
                // counting its sum column.
                List<SY_KANTEN> lKanten = SubjectKanten[SubjectCd];
                SY_SUBJECT sy_Subject = C_SY.L_SY_SUBJECT.FindData(SubjectCd);

                bool isFirst = false;

                // Hides the subject-name labels after the group's first one, because the first is
                // widened over them. Example: LBLPos 1 with 3 kanten hides positions 2, 3 and 4,
                // where 4 is the sum column.
                for (int i = 1, LoopTo1 = lKanten.Count; i <= LoopTo1; i++)
                {
                    Label lblName = (Label)PageHeader.Controls["lblSubjectNm" + (LBLPos + i)];

                    //教科名スペース区間を空白にする
                    lblName.DataField = "";
                    lblName.Visible = false;
                }

                Label lblSubject = (Label)PageHeader.Controls["lblSubjectNm" + LBLPos];

                //教科名を空白にする
                lblSubject.DataField = "";
                // Widens the label to count+1 times its own width, covering the kanten columns
                // plus the sum column. Three kanten give four widths.
                lblSubject.Width = lblSubject.Width * (lKanten.Count + 1);
                lblSubject.Value = sy_Subject.SubjectNmEx;

                foreach (SY_KANTEN ex in lKanten)
                {
                    ((Label)PageHeader.Controls["lblKantenNm" + LBLPos]).DataField = "";
                    ((Label)PageHeader.Controls["lblKantenNm" + LBLPos]).Value = ex.KantenNm;

                    //教科
                    ((Label)PageHeader.Controls["lblSubjectNm" + LBLPos]).BackColor = CLR_HED;
                    // isFirst marks the group's first column, which is also the widened label;
                    // only it gets a solid left border to separate subjects.
                    if (isFirst == false)
                    {
                        ((Label)PageHeader.Controls["lblSubjectNm" + LBLPos]).Border.LeftStyle = BorderLineStyle.Solid;

                        // The code is compared with the last element of SubjectList, so only the
                        // final subject's widened label gets a solid right edge.
                        if (SubjectCd == SubjectList[SubjectList.Length - 1])
                        {
                            ((Label)PageHeader.Controls["lblSubjectNm" + LBLPos]).Border.RightStyle = BorderLineStyle.Solid;
                        }
                        else
                        {
                            ((Label)PageHeader.Controls["lblSubjectNm" + LBLPos]).Border.RightStyle = BorderLineStyle.None;
                        }

                        isFirst = true;
                    }
                    else
                    {
                        ((Label)PageHeader.Controls["lblSubjectNm" + LBLPos]).Border.LeftStyle = BorderLineStyle.None;
                        ((Label)PageHeader.Controls["lblSubjectNm" + LBLPos]).Border.RightStyle = BorderLineStyle.None;
                    }
                    // Each kanten advances one column, so after the loop LBLPos points at the
                    // subject's sum column.
                    LBLPos++;
                }

                ((Label)PageHeader.Controls["lblSubjectNm" + LBLPos]).Value = GetSubjectNm(SubjectCd, SUM_KantenCd);
                ((Label)PageHeader.Controls["lblKantenNm" + LBLPos]).DataField = "";
                ((Label)PageHeader.Controls["lblKantenNm" + LBLPos]).Value = SUM_KantenNm;
                ((Label)PageHeader.Controls["lblSubjectNm" + LBLPos]).BackColor = CLR_HED;
                ((Label)PageHeader.Controls["lblKantenNm" + LBLPos]).BackColor = CLR_SUM;

                ((Label)PageHeader.Controls["lblSubjectNm" + LBLPos]).Border.LeftStyle = BorderLineStyle.None;
                ((Label)PageHeader.Controls["lblSubjectNm" + LBLPos]).Border.RightStyle = BorderLineStyle.Solid;

                // Moves past the sum column. A subject starting at 1 with 3 kanten uses 1 to 4,
                // and the next subject starts at 5.
                LBLPos++;
            }

            //余った観点と教科列を「非表示」にする
            for (int i = LBLPos; i <= 40; i++)
            {
                ((Label)PageHeader.Controls["lblSubjectNm" + i]).Visible = false;
                ((Label)PageHeader.Controls["lblKantenNm" + i]).Visible = false;
            }
        }

        private void R_HyokaichiranL_ReportEnd(object sender, EventArgs e)
        {

        }

        private void Detail_Format(object sender, EventArgs e)
        {
            // The parity of DetailPos picks the stripe colour, and it is incremented once at the
            // end of each Format call, so consecutive rows alternate.
            if (DetailPos % 2 == 0)
            {
                this.lblMeiboNo.BackColor = CLR_ALT;
                this.lblJidoNm.BackColor = CLR_ALT;
            }
            else
            {
                this.lblMeiboNo.BackColor = System.Drawing.Color.White;
                this.lblJidoNm.BackColor = System.Drawing.Color.White;
            }

            // A dotted divider between the number and the name cells, set again on every row.
            this.lblMeiboNo.Border.RightStyle = BorderLineStyle.Dot;
            this.lblJidoNm.Border.LeftStyle = BorderLineStyle.Dot;


            // Restarts at 1 for every row so that detail columns follow the same numbering the
            // header used.
            int LBLPos = 1;

            Label lblControl = null;

            foreach (int SubjectCd in SubjectList)
            {
                List<SY_KANTEN> lKanten = SubjectKanten[SubjectCd];

                bool isFirst = false;

                foreach (SY_KANTEN kanten in lKanten)
                {
                    lblControl = (Label)Detail.Controls["lblValue" + LBLPos];

                    //縞々を付ける
                    if (DetailPos % 2 == 0)
                    {
                        lblControl.BackColor = CLR_ALT;
                    }
                    else
                    {
                        lblControl.BackColor = System.Drawing.Color.White;
                    }

                    // Mode "1" styles numeric values and mode "2" styles letter grades. Any other
                    // DispMode leaves fore colour and alignment as the label already had them.
                    switch (DispMode)
                    {
                        case "1":
                            lblControl.ForeColor = CLR_RT;

                            // Kanten whose PKantenCd equals the attitude constant are centred, and
                            // all others are right-aligned.
                            if (kanten.PKantenCd == clsCst.C_態度)
                            {
                                lblControl.Alignment = TextAlignment.Center;
                            }
                            else
                            {
                                lblControl.Alignment = TextAlignment.Right;
                            }

                            
                            break;
                        case "2":
                            // Reads the label's current Text, so it depends on the value being in
                            // place before Format runs. "A" and "B" get their own colours, and
                            // anything else, including empty text, gets CLR_C.
                            switch (lblControl.Text)
                            {
                                case "A":
                                    lblControl.ForeColor = CLR_A;
                                    break;
                                case "B":
                                    lblControl.ForeColor = CLR_B;
                                    break;
                                default:
                                    lblControl.ForeColor = CLR_C;
                                    break;
                            }
                            lblControl.Alignment = TextAlignment.Center;
                            break;
                    }

                    // Mirrors the header: a solid left border on a subject's first column, and
                    // dotted dividers between the remaining kanten columns.
                    if (isFirst == false)
                    {
                        lblControl.Border.LeftStyle = BorderLineStyle.Solid;
                        lblControl.Border.RightStyle = BorderLineStyle.None;

                        isFirst = true;
                    }
                    else
                    {
                        lblControl.Border.LeftStyle = BorderLineStyle.Dot;
                        lblControl.Border.RightStyle = BorderLineStyle.Dot;
                    }

                    LBLPos++;
                }

                // After the kanten loop LBLPos is the sum column. It gets the fixed CLR_SUM
                // background and is never striped.
                lblControl = (Label)Detail.Controls["lblValue" + LBLPos];
                lblControl.BackColor = CLR_SUM;

                switch (DispMode)
                {
                    case "1":
                        lblControl.ForeColor = CLR_RS;
                        lblControl.Alignment = TextAlignment.Right;
                        
                        break;
                    case "2":
                        switch (lblControl.Text)
                        {
                            case "A":
                                lblControl.ForeColor = CLR_A;
                                break;
                            case "B":
                                lblControl.ForeColor = CLR_B;
                                break;
                            default:
                                lblControl.ForeColor = CLR_C;
                                break;
                        }
                        lblControl.Alignment = TextAlignment.Center;
                        break;
                }

                // A solid right border closes each subject group, and the left edge is left open
                // so it joins the dotted kanten columns.
                lblControl.Border.LeftStyle = BorderLineStyle.None;
                lblControl.Border.RightStyle = BorderLineStyle.Solid;

                LBLPos++;
            }

            //余った観点と教科列を「非表示」にする
            for (int i = LBLPos; i <= 40; i++)
            {
                ((Label)Detail.Controls["lblValue" + i]).Visible = false;
            }

            // Must stay after all styling, since the next row's stripe colour depends on this
            // increment.
            DetailPos++;
        }

        /// <summary>
        /// Returns one character for the given subject and kanten code, and an empty string when
        /// the subject is not listed or the kanten code has no entry for it. The result is shown as
        /// the subject label of a sum column.
        /// </summary>
        private string GetSubjectNm(int SubjectCd, int KantenCd)
        {
            string strShortNm = "";

            // The code is matched by its string form against each subject's ToID value, so the
            // first matching case wins.
            switch (SubjectCd.ToString())
            {
                case var @case when @case == clsCst.教科コード.国語.ToID():
                    switch (KantenCd)
                    {
                        case 2:
                            strShortNm = "国";
                            break;

                        case 5:
                            strShortNm = "語";
                            break;
                    }

                    break;

                case var case1 when case1 == clsCst.教科コード.社会.ToID():
                    switch (KantenCd)
                    {
                        case 1:
                            strShortNm = "社";
                            break;

                        case 3:
                            strShortNm = "会";
                            break;
                    }

                    break;

                case var case2 when case2 == clsCst.教科コード.算数.ToID():
                    switch (KantenCd)
                    {
                        case 1:
                            strShortNm = "算";
                            break;

                        case 3:
                            strShortNm = "数";
                            break;
                    }

                    break;

                case var case3 when case3 == clsCst.教科コード.理科.ToID():
                    switch (KantenCd)
                    {
                        case 1:
                            strShortNm = "理";
                            break;

                        case 3:
                            strShortNm = "科";
                            break;
                    }

                    break;

                case var case4 when case4 == clsCst.教科コード.生活.ToID():
                    switch (KantenCd)
                    {
                        case 1:
                            strShortNm = "生";
                            break;

                        case 2:
                            strShortNm = "活";
                            break;
                    }

                    break;

                case var case5 when case5 == clsCst.教科コード.音楽.ToID():
                    switch (KantenCd)
                    {
                        case 1:
                            strShortNm = "音";
                            break;

                        case 3:
                            strShortNm = "楽";
                            break;
                    }

                    break;

                case var case6 when case6 == clsCst.教科コード.図工.ToID():
                    switch (KantenCd)
                    {
                        case 1:
                            strShortNm = "図";
                            break;

                        case 3:
                            strShortNm = "工";
                            break;
                    }

                    break;

                case var case7 when case7 == clsCst.教科コード.家庭.ToID():
                    switch (KantenCd)
                    {
                        case 1:
                            strShortNm = "家";
                            break;

                        case 3:
                            strShortNm = "庭";
                            break;
                    }

                    break;

                case var case8 when case8 == clsCst.教科コード.体育.ToID():
                    switch (KantenCd)
                    {
                        case 1:
                            strShortNm = "体";
                            break;

                        case 3:
                            strShortNm = "育";
                            break;
                    }

                    break;
            }

            return strShortNm;
        }
    }
}
