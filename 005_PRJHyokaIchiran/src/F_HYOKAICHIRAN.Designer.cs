using System;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic.CompilerServices;
#pragma warning disable 1591
// ReSharper disable StringLiteralTypo

namespace PRJ_HyokaIchiran {

    [DesignerGenerated()]
    public partial class F_HYOKAICHIRAN : ComControl.ComHimaFormC {
        //Form は Dispose を上書きしてコンポーネント一覧を消去します。
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing) {
            try {
                if (disposing && components is not null) {
                    components.Dispose();
                }
            }
            finally {
                base.Dispose(disposing);
            }
        }

        //Windows フォーム デザイナーで必要です。
        private System.ComponentModel.IContainer components;

        //メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
        //Windows フォーム デザイナーを使用して変更できます。  
        //コード エディターを使って変更しないでください。
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
            FarPoint.Win.ComplexBorder complexBorder1 = new FarPoint.Win.ComplexBorder(new FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DotLine));
            FarPoint.Win.ComplexBorder complexBorder2 = new FarPoint.Win.ComplexBorder(new FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DotLine), new FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DotLine), new FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), new FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0));
            FarPoint.Win.ComplexBorder complexBorder3 = new FarPoint.Win.ComplexBorder(new FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DotLine), new FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DotLine), new FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), new FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0));
            FarPoint.Win.ComplexBorder complexBorder4 = new FarPoint.Win.ComplexBorder(new FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DotLine), new FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DotLine), new FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), new FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0));
            System.Globalization.CultureInfo cultureInfo1 = new System.Globalization.CultureInfo("ja-JP", false);
            FarPoint.Win.Spread.DefaultScrollBarRenderer defaultScrollBarRenderer1 = new FarPoint.Win.Spread.DefaultScrollBarRenderer();
            FarPoint.Win.Spread.DefaultScrollBarRenderer defaultScrollBarRenderer2 = new FarPoint.Win.Spread.DefaultScrollBarRenderer();
            FarPoint.Win.Spread.CellType.TextCellType textCellType1 = new FarPoint.Win.Spread.CellType.TextCellType();
            FarPoint.Win.Spread.InputMap inputMapFocused = new FarPoint.Win.Spread.InputMap();
            FarPoint.Win.Spread.InputMap inputMapAncestor = new FarPoint.Win.Spread.InputMap();
            FpSpread1 = new ComSpread.ComSpread();
            FpSpread1_Sheet1 = new FarPoint.Win.Spread.SheetView();
            ComHimaSubPanel1 = new ComControl.ComHimaSubPanel();
            rdbSubject2 = new ComControl.ComRadioButton();
            rdbSubject1 = new ComControl.ComRadioButton();
            ComHimaSubPanel2 = new ComControl.ComHimaSubPanel();
            rdbDisp2 = new ComControl.ComRadioButton();
            rdbDisp1 = new ComControl.ComRadioButton();
            ComHimaSubPanel3 = new ComControl.ComHimaSubPanel();
            rdbTitle2 = new ComControl.ComRadioButton();
            rdbTitle1 = new ComControl.ComRadioButton();
            btnHyoka = new ComControl.ComHimaButton();
            ComHimaSubPanel4 = new ComControl.ComHimaSubPanel();
            rdbKanten2 = new ComControl.ComRadioButton();
            rdbKanten1 = new ComControl.ComRadioButton();
            ComHimaSubPanel5 = new ComControl.ComHimaSubPanel();
            rdbTaido2 = new ComControl.ComRadioButton();
            rdbTaido1 = new ComControl.ComRadioButton();
            pnlRight.SuspendLayout();
            this.pnlFill.SuspendLayout();
            this.pnlBase.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.picSubject6).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject7).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject8).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject4).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject9).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject1).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject2).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject3).BeginInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject5).BeginInit();
            ((System.ComponentModel.ISupportInitialize)FpSpread1).BeginInit();
            ((System.ComponentModel.ISupportInitialize)FpSpread1_Sheet1).BeginInit();
            ComHimaSubPanel1.SuspendLayout();
            ComHimaSubPanel2.SuspendLayout();
            ComHimaSubPanel3.SuspendLayout();
            ComHimaSubPanel4.SuspendLayout();
            ComHimaSubPanel5.SuspendLayout();
            SuspendLayout();
            // 
            // pnlRight
            // 
            pnlRight.ArrangeValue = 10;
            pnlRight.Controls.Add(ComHimaSubPanel5);
            pnlRight.Controls.Add(ComHimaSubPanel4);
            pnlRight.Controls.Add(btnHyoka);
            pnlRight.Controls.Add(ComHimaSubPanel3);
            pnlRight.Controls.Add(ComHimaSubPanel2);
            pnlRight.Controls.Add(ComHimaSubPanel1);
            // 
            // btnClose
            // 
            btnClose.ImageName = "メニューに戻る";
            // 
            // btnCancel
            // 
            btnCancel.Location = new System.Drawing.Point(850, 12);
            // 
            // pnlFill
            // 
            pnlFill.Controls.Add(FpSpread1);
            // 
            // cmbSubject
            // 
            cmbSubject.Location = new System.Drawing.Point(168, 7);
            // 
            // FpSpread1
            // 
            FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿\r\n番号";
            FpSpread1.AllowUserToTouchZoom = false;
            FpSpread1.AllowUserZoom = false;
            FpSpread1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            FpSpread1.BackColor = System.Drawing.Color.LightYellow;
            FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            FpSpread1.CellModified = false;
            FpSpread1.ClipboardPasteFlg = true;
            FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never;
            FpSpread1.EditCell = null;
            FpSpread1.EnterMove = true;
            FpSpread1.ExcelPaste = false;
            FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.SetActivePassing;
            FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.SetActivePassing;
            FpSpread1.FocusRenderer = new FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(128))))), 1);
            FpSpread1.Font = new System.Drawing.Font("ＭＳ ゴシック", 9F);
            FpSpread1.HorizontalScrollBar.Buttons = (new FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton"));
            FpSpread1.HorizontalScrollBar.Name = "";
            FpSpread1.HorizontalScrollBar.Renderer = defaultScrollBarRenderer1;
            FpSpread1.HorizontalScrollBar.TabIndex = 0;
            FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded;
            FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana;
            FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.Non;
            FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.Non;
            FpSpread1.Location = new System.Drawing.Point(6, 8);
            FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.Non;
            FpSpread1.Name = "FpSpread1";
            FpSpread1.PairSpread = null;
            FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled;
            FpSpread1.PasteFromExcel = false;
            FpSpread1.PasteNextSpread = null;
            FpSpread1.RetainSelectionBlock = false;
            FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never;
            FpSpread1.ScrollBarControl = true;
            FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both;
            FpSpread1.SetContextMenu = true;
            FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] { FpSpread1_Sheet1 });
            FpSpread1.ShowGrippersInEditingStatus = false;
            FpSpread1.Size = new System.Drawing.Size(861, 542);
            FpSpread1.SubjectWordWrapEndRow = null;
            FpSpread1.SubjectWordWrapPairMoveRow = -1;
            FpSpread1.SubjectWordWrapStaRow = null;
            FpSpread1.TabIndex = 0;
            FpSpread1.TangenWordWrapEndColumn = null;
            FpSpread1.TangenWordWrapStaColumn = null;
            FpSpread1.VerticalScrollBar.Buttons = (new FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton"));
            FpSpread1.VerticalScrollBar.Name = "";
            FpSpread1.VerticalScrollBar.Renderer = defaultScrollBarRenderer2;
            FpSpread1.VerticalScrollBar.TabIndex = 1;
            FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded;
            inputMapFocused.Put(new FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden);
            FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMapFocused);
            inputMapAncestor.Put(new FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction");
            FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMapAncestor);
            FpSpread1.SetViewportTopRow(0, 0, 1);
            FpSpread1.SetActiveViewport(0, -1, 0);
            // 
            // FpSpread1_Sheet1
            // 
            FpSpread1_Sheet1.Reset();
            FpSpread1_Sheet1.SheetName = "Sheet1";
            // Formulas and custom names must be loaded with R1C1 reference style
            FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
            FpSpread1_Sheet1.ColumnCount = 2;
            FpSpread1_Sheet1.ColumnHeader.RowCount = 0;
            FpSpread1_Sheet1.ColumnFooter.RowCount = 0;
            FpSpread1_Sheet1.RowCount = 2;
            FpSpread1_Sheet1.RowHeader.ColumnCount = 0;
            FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Lavender;
            FpSpread1_Sheet1.Cells.Get(0, 0).Border = complexBorder1;
            FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2;
            FpSpread1_Sheet1.Cells.Get(0, 0).Font = new System.Drawing.Font("ＭＳ ゴシック", 10F);
            FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
            FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana;
            FpSpread1_Sheet1.Cells.Get(0, 0).Locked = true;
            FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2;
            FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = false;
            FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Lavender;
            FpSpread1_Sheet1.Cells.Get(0, 1).Border = complexBorder2;
            FpSpread1_Sheet1.Cells.Get(0, 1).Font = new System.Drawing.Font("ＭＳ ゴシック", 10F);
            FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
            FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana;
            FpSpread1_Sheet1.Cells.Get(0, 1).Locked = true;
            FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = false;
            FpSpread1_Sheet1.Cells.Get(0, 1).Value = "出席\r\n番号";
            FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            FpSpread1_Sheet1.Cells.Get(1, 0).Border = complexBorder3;
            FpSpread1_Sheet1.Cells.Get(1, 0).Font = new System.Drawing.Font("ＭＳ ゴシック", 10F);
            FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
            FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable;
            FpSpread1_Sheet1.Cells.Get(1, 0).Locked = true;
            FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo = (System.IFormatProvider)cultureInfo1.NumberFormat.Clone();
            ((System.Globalization.NumberFormatInfo)FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo).NumberDecimalDigits = 0;
            FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatString = "n";
            FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = false;
            FpSpread1_Sheet1.Cells.Get(1, 0).Value = 1;
            FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            FpSpread1_Sheet1.Cells.Get(1, 1).Border = complexBorder4;
            FpSpread1_Sheet1.Cells.Get(1, 1).CellType = textCellType1;
            FpSpread1_Sheet1.Cells.Get(1, 1).Font = new System.Drawing.Font("ＭＳ ゴシック", 10F);
            FpSpread1_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Disable;
            FpSpread1_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            FpSpread1_Sheet1.ColumnFooter.RowCount = 0;
            FpSpread1_Sheet1.ColumnHeader.Visible = false;
            FpSpread1_Sheet1.Columns.Get(0).Width = 24F;
            FpSpread1_Sheet1.Columns.Get(1).Width = 100F;
            FpSpread1_Sheet1.FrozenRowCount = 1;
            FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = false;
            FpSpread1_Sheet1.RowHeader.Visible = false;
            FpSpread1_Sheet1.Rows.Get(0).Height = 18F;
            FpSpread1_Sheet1.Rows.Get(1).Height = 120F;
            FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
            // 
            // ComHimaSubPanel1
            // 
            ComHimaSubPanel1.ArrangeValue = 2;
            ComHimaSubPanel1.BackColor = System.Drawing.Color.White;
            ComHimaSubPanel1.Controls.Add(rdbSubject2);
            ComHimaSubPanel1.Controls.Add(rdbSubject1);
            ComHimaSubPanel1.Font = new System.Drawing.Font("メイリオ", 11F, System.Drawing.FontStyle.Bold);
            ComHimaSubPanel1.Location = new System.Drawing.Point(0, 0);
            ComHimaSubPanel1.Name = "ComHimaSubPanel1";
            ComHimaSubPanel1.Padding = new System.Windows.Forms.Padding(10);
            ComHimaSubPanel1.Size = new System.Drawing.Size(212, 86);
            ComHimaSubPanel1.TabIndex = 0;
            ComHimaSubPanel1.Title = "教科";
            // 
            // rdbSubject2
            // 
            rdbSubject2.AutoSize = true;
            rdbSubject2.Font = new System.Drawing.Font("ＭＳ ゴシック", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            rdbSubject2.Location = new System.Drawing.Point(20, 57);
            rdbSubject2.Name = "rdbSubject2";
            rdbSubject2.Size = new System.Drawing.Size(105, 19);
            rdbSubject2.TabIndex = 1;
            rdbSubject2.Text = "生音図家体";
            rdbSubject2.UseVisualStyleBackColor = true;
            // 
            // rdbSubject1
            // 
            rdbSubject1.AutoSize = true;
            rdbSubject1.Checked = true;
            rdbSubject1.Font = new System.Drawing.Font("ＭＳ ゴシック", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            rdbSubject1.Location = new System.Drawing.Point(20, 36);
            rdbSubject1.Name = "rdbSubject1";
            rdbSubject1.Size = new System.Drawing.Size(89, 19);
            rdbSubject1.TabIndex = 0;
            rdbSubject1.TabStop = true;
            rdbSubject1.Text = "国社算理";
            rdbSubject1.UseVisualStyleBackColor = true;
            // 
            // ComHimaSubPanel2
            // 
            ComHimaSubPanel2.ArrangeType = ComControl.ComHimaSubPanel.整列.間隔;
            ComHimaSubPanel2.ArrangeValue = 2;
            ComHimaSubPanel2.BackColor = System.Drawing.Color.White;
            ComHimaSubPanel2.Controls.Add(rdbDisp2);
            ComHimaSubPanel2.Controls.Add(rdbDisp1);
            ComHimaSubPanel2.Font = new System.Drawing.Font("メイリオ", 11F, System.Drawing.FontStyle.Bold);
            ComHimaSubPanel2.Location = new System.Drawing.Point(0, 96);
            ComHimaSubPanel2.Name = "ComHimaSubPanel2";
            ComHimaSubPanel2.Padding = new System.Windows.Forms.Padding(10);
            ComHimaSubPanel2.Size = new System.Drawing.Size(212, 65);
            ComHimaSubPanel2.TabIndex = 1;
            ComHimaSubPanel2.Title = "表示の切替";
            // 
            // rdbDisp2
            // 
            rdbDisp2.AutoSize = true;
            rdbDisp2.Checked = true;
            rdbDisp2.Font = new System.Drawing.Font("ＭＳ ゴシック", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            rdbDisp2.Location = new System.Drawing.Point(103, 36);
            rdbDisp2.Name = "rdbDisp2";
            rdbDisp2.Size = new System.Drawing.Size(73, 19);
            rdbDisp2.TabIndex = 1;
            rdbDisp2.TabStop = true;
            rdbDisp2.Text = "ＡＢＣ";
            rdbDisp2.UseVisualStyleBackColor = true;
            // 
            // rdbDisp1
            // 
            rdbDisp1.AutoSize = true;
            rdbDisp1.Font = new System.Drawing.Font("ＭＳ ゴシック", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            rdbDisp1.Location = new System.Drawing.Point(20, 36);
            rdbDisp1.Name = "rdbDisp1";
            rdbDisp1.Size = new System.Drawing.Size(73, 19);
            rdbDisp1.TabIndex = 0;
            rdbDisp1.Text = "到達率";
            rdbDisp1.UseVisualStyleBackColor = true;
            // 
            // ComHimaSubPanel3
            // 
            ComHimaSubPanel3.ArrangeType = ComControl.ComHimaSubPanel.整列.間隔;
            ComHimaSubPanel3.ArrangeValue = 2;
            ComHimaSubPanel3.BackColor = System.Drawing.Color.White;
            ComHimaSubPanel3.Controls.Add(rdbTitle2);
            ComHimaSubPanel3.Controls.Add(rdbTitle1);
            ComHimaSubPanel3.Font = new System.Drawing.Font("メイリオ", 11F, System.Drawing.FontStyle.Bold);
            ComHimaSubPanel3.Location = new System.Drawing.Point(0, 171);
            ComHimaSubPanel3.Name = "ComHimaSubPanel3";
            ComHimaSubPanel3.Padding = new System.Windows.Forms.Padding(10);
            ComHimaSubPanel3.Size = new System.Drawing.Size(212, 65);
            ComHimaSubPanel3.TabIndex = 2;
            ComHimaSubPanel3.Title = "児童名簿";
            // 
            // rdbTitle2
            // 
            rdbTitle2.AutoSize = true;
            rdbTitle2.Font = new System.Drawing.Font("ＭＳ ゴシック", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            rdbTitle2.Location = new System.Drawing.Point(87, 36);
            rdbTitle2.Name = "rdbTitle2";
            rdbTitle2.Size = new System.Drawing.Size(57, 19);
            rdbTitle2.TabIndex = 1;
            rdbTitle2.Text = "左側";
            rdbTitle2.UseVisualStyleBackColor = true;
            // 
            // rdbTitle1
            // 
            rdbTitle1.AutoSize = true;
            rdbTitle1.Checked = true;
            rdbTitle1.Font = new System.Drawing.Font("ＭＳ ゴシック", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            rdbTitle1.Location = new System.Drawing.Point(20, 36);
            rdbTitle1.Name = "rdbTitle1";
            rdbTitle1.Size = new System.Drawing.Size(57, 19);
            rdbTitle1.TabIndex = 0;
            rdbTitle1.TabStop = true;
            rdbTitle1.Text = "上側";
            rdbTitle1.UseVisualStyleBackColor = true;
            // 
            // btnHyoka
            // 
            btnHyoka.BackColor = System.Drawing.Color.Transparent;
            btnHyoka.ImageName = "画面評価基準の設定";
            btnHyoka.Location = new System.Drawing.Point(14, 530);
            btnHyoka.Name = "btnHyoka";
            btnHyoka.Size = new System.Drawing.Size(185, 33);
            btnHyoka.TabIndex = 3;
            // 
            // ComHimaSubPanel4
            // 
            ComHimaSubPanel4.ArrangeValue = 1;
            ComHimaSubPanel4.BackColor = System.Drawing.Color.White;
            ComHimaSubPanel4.Controls.Add(rdbKanten2);
            ComHimaSubPanel4.Controls.Add(rdbKanten1);
            ComHimaSubPanel4.Font = new System.Drawing.Font("メイリオ", 11F, System.Drawing.FontStyle.Bold);
            ComHimaSubPanel4.Location = new System.Drawing.Point(0, 246);
            ComHimaSubPanel4.Name = "ComHimaSubPanel4";
            ComHimaSubPanel4.Padding = new System.Windows.Forms.Padding(10);
            ComHimaSubPanel4.Size = new System.Drawing.Size(212, 86);
            ComHimaSubPanel4.TabIndex = 2703;
            ComHimaSubPanel4.Title = "観点";
            // 
            // rdbKanten2
            // 
            rdbKanten2.AutoSize = true;
            rdbKanten2.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 11.25F);
            rdbKanten2.ForeColor = System.Drawing.Color.Black;
            rdbKanten2.Location = new System.Drawing.Point(20, 57);
            rdbKanten2.Name = "rdbKanten2";
            rdbKanten2.Size = new System.Drawing.Size(185, 19);
            rdbKanten2.TabIndex = 1;
            rdbKanten2.Text = "評価領域別(技能別)表示";
            rdbKanten2.UseVisualStyleBackColor = true;
            // 
            // rdbKanten1
            // 
            rdbKanten1.AutoSize = true;
            rdbKanten1.Checked = true;
            rdbKanten1.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 11.25F);
            rdbKanten1.ForeColor = System.Drawing.Color.Black;
            rdbKanten1.Location = new System.Drawing.Point(20, 36);
            rdbKanten1.Name = "rdbKanten1";
            rdbKanten1.Size = new System.Drawing.Size(100, 19);
            rdbKanten1.TabIndex = 0;
            rdbKanten1.TabStop = true;
            rdbKanten1.Text = "観点別表示";
            rdbKanten1.UseVisualStyleBackColor = true;
            // 
            // ComHimaSubPanel5
            // 
            ComHimaSubPanel5.ArrangeValue = 1;
            ComHimaSubPanel5.BackColor = System.Drawing.Color.White;
            ComHimaSubPanel5.Controls.Add(rdbTaido2);
            ComHimaSubPanel5.Controls.Add(rdbTaido1);
            ComHimaSubPanel5.Font = new System.Drawing.Font("メイリオ", 11F, System.Drawing.FontStyle.Bold);
            ComHimaSubPanel5.Location = new System.Drawing.Point(0, 343);
            ComHimaSubPanel5.Name = "ComHimaSubPanel5";
            ComHimaSubPanel5.Padding = new System.Windows.Forms.Padding(10);
            ComHimaSubPanel5.Size = new System.Drawing.Size(212, 86);
            ComHimaSubPanel5.TabIndex = 2703;
            ComHimaSubPanel5.Title = "態度";
            // 
            // rdbTaido2
            // 
            rdbTaido2.AutoSize = true;
            rdbTaido2.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 11.25F);
            rdbTaido2.ForeColor = System.Drawing.Color.Black;
            rdbTaido2.Location = new System.Drawing.Point(20, 57);
            rdbTaido2.Name = "rdbTaido2";
            rdbTaido2.Size = new System.Drawing.Size(147, 19);
            rdbTaido2.TabIndex = 1;
            rdbTaido2.Text = "粘り強さ、自己調整";
            rdbTaido2.UseVisualStyleBackColor = true;
            // 
            // rdbTaido1
            // 
            rdbTaido1.AutoSize = true;
            rdbTaido1.Checked = true;
            rdbTaido1.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 11.25F);
            rdbTaido1.ForeColor = System.Drawing.Color.Black;
            rdbTaido1.Location = new System.Drawing.Point(20, 36);
            rdbTaido1.Name = "rdbTaido1";
            rdbTaido1.Size = new System.Drawing.Size(55, 19);
            rdbTaido1.TabIndex = 0;
            rdbTaido1.TabStop = true;
            rdbTaido1.Text = "態度";
            rdbTaido1.UseVisualStyleBackColor = true;
            // 
            // F_HYOKAICHIRAN
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(1134, 700);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            IconImage = ComControl.ComHimaForm.タイトルアイコン.普通;
            MenuNo = ComShare.CS.clsCst.メニューNO.再利用;
            Name = "F_HYOKAICHIRAN";
            Tag = "";
            Title = "テスト評価一覧表";
            全校年度コンボ使用 = false;
            学期コンボ種類 = ComControl.ComHimaFormB.学期種類.全学期;
            戻るボタン = ComControl.ComHimaFormB.クローズ種類.Disable;
            教科コンボ使用 = false;
            教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.リスト;
            pnlRight.ResumeLayout(false);
            this.pnlFill.ResumeLayout(false);
            this.pnlBase.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)this.picSubject6).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject7).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject8).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject4).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject9).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject1).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject2).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject3).EndInit();
            ((System.ComponentModel.ISupportInitialize)this.picSubject5).EndInit();
            ((System.ComponentModel.ISupportInitialize)FpSpread1).EndInit();
            ((System.ComponentModel.ISupportInitialize)FpSpread1_Sheet1).EndInit();
            ComHimaSubPanel1.ResumeLayout(false);
            ComHimaSubPanel1.PerformLayout();
            ComHimaSubPanel2.ResumeLayout(false);
            ComHimaSubPanel2.PerformLayout();
            ComHimaSubPanel3.ResumeLayout(false);
            ComHimaSubPanel3.PerformLayout();
            ComHimaSubPanel4.ResumeLayout(false);
            ComHimaSubPanel4.PerformLayout();
            ComHimaSubPanel5.ResumeLayout(false);
            ComHimaSubPanel5.PerformLayout();
            ResumeLayout(false);
        }

        internal virtual ComSpread.ComSpread FpSpread1 {
            get => _FpSpread1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set => _FpSpread1 = value;
        }
        internal virtual FarPoint.Win.Spread.SheetView FpSpread1_Sheet1 {
            get => _FpSpread1_Sheet1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set => _FpSpread1_Sheet1 = value;
        }
        internal virtual ComControl.ComHimaSubPanel ComHimaSubPanel1 {
            get => _ComHimaSubPanel1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set => _ComHimaSubPanel1 = value;
        }
        internal virtual ComControl.ComRadioButton rdbSubject2 {
            get => _rdbSubject2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set {
                var evEventHandler = new EventHandler(rdbSubject_CheckedChanged);
                if (_rdbSubject2 is not null) {
                    _rdbSubject2.CheckedChanged -= evEventHandler;
                }

                _rdbSubject2 = value;
                if (_rdbSubject2 is not null) {
                    _rdbSubject2.CheckedChanged += evEventHandler;
                }
            }
        }

        internal virtual ComControl.ComRadioButton rdbSubject1 {
            get => _rdbSubject1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set {
                var evEventHandler = new EventHandler(rdbSubject_CheckedChanged);
                if (_rdbSubject1 is not null) {
                    _rdbSubject1.CheckedChanged -= evEventHandler;
                }

                _rdbSubject1 = value;
                if (_rdbSubject1 is not null) {
                    _rdbSubject1.CheckedChanged += evEventHandler;
                }
            }
        }

        internal virtual ComControl.ComHimaSubPanel ComHimaSubPanel2 {
            get => _ComHimaSubPanel2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set => _ComHimaSubPanel2 = value;
        }
        internal virtual ComControl.ComHimaButton btnHyoka {
            get => _btnHyoka;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set {
                var evEventHandler = new EventHandler(btnHyoka_Click);
                if (_btnHyoka is not null) {
                    _btnHyoka.Click -= evEventHandler;
                }

                _btnHyoka = value;
                if (_btnHyoka is not null) {
                    _btnHyoka.Click += evEventHandler;
                }
            }
        }

        internal virtual ComControl.ComHimaSubPanel ComHimaSubPanel3 {
            get => _ComHimaSubPanel3;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set => _ComHimaSubPanel3 = value;
        }
        internal virtual ComControl.ComRadioButton rdbTitle2 {
            get => _rdbTitle2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set {
                var evEventHandler = new EventHandler(rdbTitle_CheckedChanged);
                if (_rdbTitle2 is not null) {
                    _rdbTitle2.CheckedChanged -= evEventHandler;
                }

                _rdbTitle2 = value;
                if (_rdbTitle2 is not null) {
                    _rdbTitle2.CheckedChanged += evEventHandler;
                }
            }
        }

        internal virtual ComControl.ComRadioButton rdbTitle1 {
            get => _rdbTitle1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set {
                var evEventHandler = new EventHandler(rdbTitle_CheckedChanged);
                if (_rdbTitle1 is not null) {
                    _rdbTitle1.CheckedChanged -= evEventHandler;
                }

                _rdbTitle1 = value;
                if (_rdbTitle1 is not null) {
                    _rdbTitle1.CheckedChanged += evEventHandler;
                }
            }
        }

        internal virtual ComControl.ComRadioButton rdbDisp2 {
            get => _rdbDisp2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set {
                var evEventHandler = new EventHandler(rdbDisp_CheckedChanged);
                if (_rdbDisp2 is not null) {
                    _rdbDisp2.CheckedChanged -= evEventHandler;
                }

                _rdbDisp2 = value;
                if (_rdbDisp2 is not null) {
                    _rdbDisp2.CheckedChanged += evEventHandler;
                }
            }
        }

        internal virtual ComControl.ComRadioButton rdbDisp1 {
            get => _rdbDisp1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set {
                var evEventHandler = new EventHandler(rdbDisp_CheckedChanged);
                if (_rdbDisp1 is not null) {
                    _rdbDisp1.CheckedChanged -= evEventHandler;
                }

                _rdbDisp1 = value;
                if (_rdbDisp1 is not null) {
                    _rdbDisp1.CheckedChanged += evEventHandler;
                }
            }
        }

        internal virtual ComControl.ComHimaSubPanel ComHimaSubPanel5 {
            get => _ComHimaSubPanel5;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set => _ComHimaSubPanel5 = value;
        }
        internal virtual ComControl.ComRadioButton rdbTaido2 {
            get => _rdbTaido2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set => _rdbTaido2 = value;
        }

        internal virtual ComControl.ComRadioButton rdbTaido1 {
            get => _rdbTaido1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set {
                var evEventHandler = new EventHandler(rdbTaido1_CheckedChanged);
                if (_rdbTaido1 is not null) {
                    _rdbTaido1.CheckedChanged -= evEventHandler;
                }

                _rdbTaido1 = value;
                if (_rdbTaido1 is not null) {
                    _rdbTaido1.CheckedChanged += evEventHandler;
                }
            }
        }

        internal virtual ComControl.ComHimaSubPanel ComHimaSubPanel4 {
            get => _ComHimaSubPanel4;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set => _ComHimaSubPanel4 = value;
        }
        internal virtual ComControl.ComRadioButton rdbKanten2 {
            get => _rdbKanten2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set => _rdbKanten2 = value;
        }

        internal virtual ComControl.ComRadioButton rdbKanten1 {
            get => _rdbKanten1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            [System.Diagnostics.DebuggerNonUserCode()]
            set {
                var evEventHandler = new EventHandler(rdbKanten1_CheckedChanged);
                if (_rdbKanten1 is not null) {
                    _rdbKanten1.CheckedChanged -= evEventHandler;
                }

                _rdbKanten1 = value;
                if (_rdbKanten1 is not null) {
                    _rdbKanten1.CheckedChanged += evEventHandler;
                }
            }
        }

        private ComControl.ComExcel XlsCreator1 = new ComControl.ComExcel();
        private ComSpread.ComSpread _FpSpread1;
        private FarPoint.Win.Spread.SheetView _FpSpread1_Sheet1;
        private ComControl.ComHimaSubPanel _ComHimaSubPanel1;
        private ComControl.ComRadioButton _rdbSubject2;
        private ComControl.ComRadioButton _rdbSubject1;
        private ComControl.ComHimaSubPanel _ComHimaSubPanel2;
        private ComControl.ComHimaButton _btnHyoka;
        private ComControl.ComHimaSubPanel _ComHimaSubPanel3;
        private ComControl.ComRadioButton _rdbTitle2;
        private ComControl.ComRadioButton _rdbTitle1;
        private ComControl.ComRadioButton _rdbDisp2;
        private ComControl.ComRadioButton _rdbDisp1;
        private ComControl.ComHimaSubPanel _ComHimaSubPanel5;
        private ComControl.ComRadioButton _rdbTaido2;
        private ComControl.ComRadioButton _rdbTaido1;
        private ComControl.ComHimaSubPanel _ComHimaSubPanel4;
        private ComControl.ComRadioButton _rdbKanten2;
        private ComControl.ComRadioButton _rdbKanten1;
    }
}
