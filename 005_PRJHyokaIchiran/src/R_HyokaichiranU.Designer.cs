using System.Drawing;

using GrapeCity.ActiveReports.SectionReportModel;

namespace PRJ_HyokaIchiran
{
    public partial class R_HyokaichiranU
    {
        private TaldeLix.SY _C_SY;
        private ComTeacher.TC _C_TC;
        private ComTeacher.TCN _C_TCN;
        private ComClass.CL _C_CL;
        private Color _CLR_HED;
        private Color _CLR_ALT;
        private Color _CLR_SUM;
        private Color _CLR_A;
        private Color _CLR_B;
        private Color _CLR_C;
        private Color _CLR_RT;
        private Color _CLR_RS;
        private string _DispMode;
        private string _GakiNm;
        private int _BreakPos;

        private GrapeCity.ActiveReports.SectionReportModel.PageHeader _PageHeader;
        private GrapeCity.ActiveReports.SectionReportModel.Detail _Detail;
        private GrapeCity.ActiveReports.SectionReportModel.PageFooter _PageFooter;

        #region ActiveReports デザイナで生成されたコード

        /// <summary>
        /// 評価一覧表（上指定）：児童が上に横並び（46人分）、教科・観点が左に縦並び
        /// </summary>
        private void InitializeComponent()
        {
            this.PageHeader = new GrapeCity.ActiveReports.SectionReportModel.PageHeader();
            this.Detail = new GrapeCity.ActiveReports.SectionReportModel.Detail();
            this.PageFooter = new GrapeCity.ActiveReports.SectionReportModel.PageFooter();

            this.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4;
            this.PageSettings.Orientation = global::GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape;
            this.PageSettings.Margins.Left = 0.3F;
            this.PageSettings.Margins.Right = 0.3F;
            this.PageSettings.Margins.Top = 0.3F;
            this.PageSettings.Margins.Bottom = 0.3F;

            // PageHeader
            this.lblReportName = NewLabel("lblReportName", 0F, 0F, 4F, 0.3F, "", 14F, false);
            this.lblReportName.Value = "テスト評価一覧表";
            this.lblClass = NewLabel("lblClass", 4F, 0.05F, 1.5F, 0.25F, "", 11F, false);
            this.lblGakki = NewLabel("lblGakki", 5.5F, 0.05F, 1.5F, 0.25F, "", 11F, false);
            this.lblDate = NewLabel("lblDate", 8.59F, 0.05F, 2.5F, 0.25F, "", 9F, false);
            this.lblDate.Alignment = global::GrapeCity.ActiveReports.Document.Section.TextAlignment.Right;
            this.lblSpace = NewLabel("lblSpace", 0F, 0.35F, COL_LEFT, 1.2F, "", 9F, true);
            this.PageHeader.Controls.AddRange(new GrapeCity.ActiveReports.SectionReportModel.ARControl[] {
                this.lblReportName, this.lblClass, this.lblGakki, this.lblDate, this.lblSpace });

            for (int i = 1; i <= 46; i++)
            {
                float left = COL_LEFT + COL_W * (i - 1);
                Label lblMeiboNo = NewLabel("lblMeiboNo" + i, left, 0.35F, COL_W, 0.2F, "", 7F, true);
                Label lblJidoId = NewLabel("lblJidoId" + i, left, 0.55F, COL_W, 1.0F, "", 7F, true);
                Label lblJidoNm = NewLabel("lblJidoNm" + i, left, 0.55F, COL_W, 1.0F, "", 7F, false);
                lblMeiboNo.Alignment = global::GrapeCity.ActiveReports.Document.Section.TextAlignment.Center;
                lblJidoNm.Alignment = global::GrapeCity.ActiveReports.Document.Section.TextAlignment.Center;
                lblJidoNm.VerticalAlignment = global::GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Top;
                this.PageHeader.Controls.AddRange(new GrapeCity.ActiveReports.SectionReportModel.ARControl[] { lblMeiboNo, lblJidoId, lblJidoNm });
            }
            this.PageHeader.Height = 1.6F;

            // Detail
            this.lblSubjectNm = NewLabel("lblSubjectNm", 0F, 0F, 0.3F, ROW_H, "SubjectNm", 9F, true);
            this.lblSubjectNm.Alignment = global::GrapeCity.ActiveReports.Document.Section.TextAlignment.Center;
            this.lblKantenNm = NewLabel("lblKantenNm", 0.3F, 0F, COL_LEFT - 0.3F, ROW_H, "KantenNm", 8F, true);
            this.Detail.Controls.AddRange(new GrapeCity.ActiveReports.SectionReportModel.ARControl[] { this.lblSubjectNm, this.lblKantenNm });
            for (int i = 1; i <= 46; i++)
            {
                Label lblValue = NewLabel("lblValue" + i, COL_LEFT + COL_W * (i - 1), 0F, COL_W, ROW_H, "Value" + i, 7F, true);
                this.Detail.Controls.Add(lblValue);
            }
            this.Detail.Height = ROW_H;
            this.Detail.CanGrow = false;

            // PageFooter
            this.lblButtom = NewLabel("lblButtom", 0F, 0F, COL_LEFT + COL_W * 46, 0.05F, "", 7F, false);
            this.PageFooter.Controls.Add(this.lblButtom);
            this.PageFooter.Height = 0.1F;

            this.Sections.Add(this.PageHeader);
            this.Sections.Add(this.Detail);
            this.Sections.Add(this.PageFooter);
        }

        #endregion

        private const float COL_LEFT = 1.5F;
        private const float COL_W = 0.21F;
        private const float ROW_H = 0.2F;

        private static Label NewLabel(string name, float left, float top, float width, float height, string dataField, float fontSize, bool border)
        {
            Label lbl = new Label();
            lbl.Name = name;
            lbl.Left = left;
            lbl.Top = top;
            lbl.Width = width;
            lbl.Height = height;
            lbl.DataField = dataField;
            lbl.Font = new Font("ＭＳ ゴシック", fontSize);
            lbl.VerticalAlignment = global::GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle;
            if (border)
            {
                lbl.Border.LeftStyle = BorderLineStyle.Solid;
                lbl.Border.RightStyle = BorderLineStyle.Solid;
                lbl.Border.TopStyle = BorderLineStyle.Solid;
                lbl.Border.BottomStyle = BorderLineStyle.Solid;
            }
            return lbl;
        }
    }
}
