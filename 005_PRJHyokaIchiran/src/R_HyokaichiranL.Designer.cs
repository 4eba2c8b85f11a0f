using System.Drawing;

using GrapeCity.ActiveReports.SectionReportModel;

namespace PRJ_HyokaIchiran
{
    public partial class R_HyokaichiranL
    {
        #region ActiveReports デザイナで生成されたコード

        /// <summary>
        /// 評価一覧表（左指定）：児童が左に縦並び、教科・観点が上に横並び（40列分）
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
            this.lblSpace = NewLabel("lblSpace", 0F, 0.35F, COL_LEFT, 1.45F, "", 9F, true);
            this.PageHeader.Controls.AddRange(new GrapeCity.ActiveReports.SectionReportModel.ARControl[] {
                this.lblReportName, this.lblClass, this.lblGakki, this.lblDate, this.lblSpace });

            for (int i = 1; i <= 40; i++)
            {
                float left = COL_LEFT + COL_W * (i - 1);
                Label lblSubjectNm = NewLabel("lblSubjectNm" + i, left, 0.35F, COL_W, 0.25F, "SubjectNm" + i, 8F, true);
                Label lblKantenNm = NewLabel("lblKantenNm" + i, left, 0.6F, COL_W, 1.2F, "KantenNm" + i, 7F, true);
                lblSubjectNm.Alignment = global::GrapeCity.ActiveReports.Document.Section.TextAlignment.Center;
                lblKantenNm.Alignment = global::GrapeCity.ActiveReports.Document.Section.TextAlignment.Center;
                this.PageHeader.Controls.AddRange(new GrapeCity.ActiveReports.SectionReportModel.ARControl[] { lblSubjectNm, lblKantenNm });
            }
            this.PageHeader.Height = 1.8F;

            // Detail
            this.lblMeiboNo = NewLabel("lblMeiboNo", 0F, 0F, 0.3F, ROW_H, "MeiboNo", 8F, true);
            this.lblMeiboNo.Alignment = global::GrapeCity.ActiveReports.Document.Section.TextAlignment.Right;
            this.lblJidoNm = NewLabel("lblJidoNm", 0.3F, 0F, COL_LEFT - 0.3F, ROW_H, "JidoNm", 8F, true);
            this.Detail.Controls.AddRange(new GrapeCity.ActiveReports.SectionReportModel.ARControl[] { this.lblMeiboNo, this.lblJidoNm });
            for (int i = 1; i <= 40; i++)
            {
                this.Detail.Controls.Add(NewLabel("lblValue" + i, COL_LEFT + COL_W * (i - 1), 0F, COL_W, ROW_H, "Value" + i, 8F, true));
            }
            this.Detail.Height = ROW_H;
            this.Detail.CanGrow = false;

            this.PageFooter.Height = 0.1F;

            this.Sections.Add(this.PageHeader);
            this.Sections.Add(this.Detail);
            this.Sections.Add(this.PageFooter);
        }

        #endregion

        private const float COL_LEFT = 1.5F;
        private const float COL_W = 0.245F;
        private const float ROW_H = 0.22F;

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
