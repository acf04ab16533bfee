/*
 * Shows an ActiveReports report in a maximized, topmost preview window and adds PDF, Word (RTF)
 * and Excel export to the viewer toolbar. The constructor builds the designer components, relabels
 * the built-in toolbar tools and adds three export buttons, then runs the report and shows its
 * document. A click on an added button is matched by its Id; the handler asks for a path through
 * the one shared save dialog and writes the shown document with the matching exporter. Export
 * errors are shown in a message box.
 */
#region
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DataDynamics.ActiveReports.Viewer;
using DataDynamics.ActiveReports.Export.Pdf;
using DataDynamics.ActiveReports.Export.Xls;
using DataDynamics.ActiveReports.Export.Rtf;
using DataDynamics.ActiveReports.Toolbar;
#endregion

namespace Stock
{
    public class FrmPrintPreview : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components;
        private Viewer viewer1;
        private XlsExport xlsExport1;
        private ImageList imageList1;
        private RtfExport rtfExport1;
        private PdfExport pdfExport1;
        /// <summary>
        /// Shared by all three exports, so each branch of reportViewer_ToolClick resets FileName
        /// and Filter before showing it.
        /// </summary>
        private SaveFileDialog sfdSave;


        /// <summary>
        /// 清理所有正在使用的资源。
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if (components != null) 
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }

        #region Windows 窗体设计器生成的代码

        /// <summary>
        /// 设计器支持所需的方法 - 不要使用代码编辑器修改
        /// 此方法的内容。
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmPrintPreview));
            this.viewer1 = new DataDynamics.ActiveReports.Viewer.Viewer();
            this.xlsExport1 = new DataDynamics.ActiveReports.Export.Xls.XlsExport();
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.rtfExport1 = new DataDynamics.ActiveReports.Export.Rtf.RtfExport();
            this.pdfExport1 = new DataDynamics.ActiveReports.Export.Pdf.PdfExport();
            this.sfdSave = new System.Windows.Forms.SaveFileDialog();
            this.SuspendLayout();
            // 
            // viewer1
            // 
            this.viewer1.BackColor = System.Drawing.SystemColors.Control;
            this.viewer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.viewer1.Document = new DataDynamics.ActiveReports.Document.Document("打印预览");
            this.viewer1.Location = new System.Drawing.Point(0, 0);
            this.viewer1.Name = "viewer1";
            this.viewer1.ReportViewer.CurrentPage = 0;
            this.viewer1.ReportViewer.DisplayUnits = DataDynamics.ActiveReports.Viewer.DisplayUnits.Inches;
            this.viewer1.ReportViewer.MultiplePageCols = 3;
            this.viewer1.ReportViewer.MultiplePageRows = 2;
            this.viewer1.ReportViewer.ViewType = DataDynamics.ActiveReports.Viewer.ViewType.Page;
            this.viewer1.Size = new System.Drawing.Size(669, 488);
            this.viewer1.TabIndex = 1;
            this.viewer1.TableOfContents.Text = "文档结构图";
            this.viewer1.TableOfContents.Width = 240;
            this.viewer1.TabTitleLength = 35;
            this.viewer1.Toolbar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            // 
            // xlsExport1
            // 
            this.xlsExport1.DisplayGridLines = false;
            this.xlsExport1.MinColumnWidth = 0F;
            this.xlsExport1.MinRowHeight = 0F;
            this.xlsExport1.MultiSheet = true;
            this.xlsExport1.RemoveVerticalSpace = true;
            this.xlsExport1.Tweak = 0;
            this.xlsExport1.UseCellMerging = true;
            // 
            // imageList1
            // 
            this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
            this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
            this.imageList1.Images.SetKeyName(0, "Pdf.png");
            this.imageList1.Images.SetKeyName(1, "Word.png");
            this.imageList1.Images.SetKeyName(2, "Excel.png");
            // 
            // rtfExport1
            // 
            this.rtfExport1.EnableShapes = false;
            // 
            // pdfExport1
            // 
            this.pdfExport1.Options.Author = "示例公司";
            // 
            // sfdSave
            // 
            this.sfdSave.Title = "保存文件";
            // 
            // FrmPrintPreview
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(669, 488);
            this.Controls.Add(this.viewer1);
            this.Name = "FrmPrintPreview";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "打印预览";
            this.TopMost = true;
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.ResumeLayout(false);

        }
        #endregion


        public FrmPrintPreview(DataDynamics.ActiveReports.ActiveReport3 Rpt)
        {
            InitializeComponent();
            // Must follow InitializeComponent, because it reads viewer1's toolbar and the images
            // loaded into imageList1.
            ToChinese();

            // Run builds the report's pages first; assigning the document replaces the empty
            // placeholder document set in InitializeComponent.
            Rpt.Run();
            this.viewer1.Document = Rpt.Document;
        }
        
        void ToChinese()
        {

            // Tools are addressed by position in the viewer's built-in tool list, so a change to
            // that list would put these captions on the wrong tools.
            viewer1.Toolbar.Tools[0].Caption = "文档结构图";
            viewer1.Toolbar.Tools[0].ToolTip = "文档结构图";
            viewer1.Toolbar.Tools[2].Caption = "打印…";
            viewer1.Toolbar.Tools[2].ToolTip = "打印";
            viewer1.Toolbar.Tools[4].Caption = "复制";
            viewer1.Toolbar.Tools[4].ToolTip = "复制";
            viewer1.Toolbar.Tools[6].Caption = "查找";
            viewer1.Toolbar.Tools[6].ToolTip = "查找";
            viewer1.Toolbar.Tools[8].Caption = "单页查看";
            viewer1.Toolbar.Tools[8].ToolTip = "单页查看";
            viewer1.Toolbar.Tools[9].Caption = "多页查看";
            viewer1.Toolbar.Tools[9].ToolTip = "多页查看";
            viewer1.Toolbar.Tools[10].Caption = "连续查看";
            viewer1.Toolbar.Tools[10].ToolTip = "连续查看";
            viewer1.Toolbar.Tools[12].Caption = "缩小";
            viewer1.Toolbar.Tools[12].ToolTip = "缩小";
            viewer1.Toolbar.Tools[13].Caption = "放大";
            viewer1.Toolbar.Tools[13].ToolTip = "放大";
            viewer1.Toolbar.Tools[14].Caption = "自定义缩放";
            viewer1.Toolbar.Tools[14].ToolTip = "自定义缩放";
            viewer1.Toolbar.Tools[16].Caption = "上一页";
            viewer1.Toolbar.Tools[16].ToolTip = "上一页";
            viewer1.Toolbar.Tools[17].Caption = "下一页";
            viewer1.Toolbar.Tools[17].ToolTip = "下一页";
            viewer1.Toolbar.Tools[18].Caption = "当前页";
            viewer1.Toolbar.Tools[18].ToolTip = "当前页";
            viewer1.Toolbar.Tools[20].Caption = "后退";
            viewer1.Toolbar.Tools[20].ToolTip = "后退";
            viewer1.Toolbar.Tools[21].Caption = "前进";
            viewer1.Toolbar.Tools[21].ToolTip = "前进";
            // Tool 23 is hidden; its caption is still set but not shown.
            viewer1.Toolbar.Tools[23].Visible = false;
            viewer1.Toolbar.Tools[23].Caption = "评注";
            viewer1.Toolbar.Tools[23].ToolTip = "评注";

            //Pdf,Word,Excel顺序 参照Image
            this.viewer1.Toolbar.Images.Images.Add(this.imageList1.Images[0]);
            this.viewer1.Toolbar.Images.Images.Add(this.imageList1.Images[1]);
            this.viewer1.Toolbar.Images.Images.Add(this.imageList1.Images[2]);
            // The three images are appended after the toolbar's existing images; ImageIndex 14, 15
            // and 16 assume 14 images came before, so PDF, Word and Excel get imageList1's images
            // 0, 1 and 2.
            DataDynamics.ActiveReports.Toolbar.Button button1 = new DataDynamics.ActiveReports.Toolbar.Button();
            button1.Caption = "导出到PDF";
            button1.ToolTip = "导出到PDF";
            button1.ButtonStyle = ButtonStyle.Icon;
            button1.Tag = "ExportPDF";
            // The handler identifies this button only by Id 5001, so the Id must match the value
            // checked in reportViewer_ToolClick.
            button1.Id = 5001;
            button1.ImageIndex = 14;
            this.viewer1.Toolbar.Tools.Add(button1);

            DataDynamics.ActiveReports.Toolbar.Button button2 = new DataDynamics.ActiveReports.Toolbar.Button();
            button2.Caption = "导出到Word";
            button2.ToolTip = "导出到Word";
            button2.ButtonStyle = ButtonStyle.Icon;
            button2.Tag = "ExportWord";
            button2.Id = 5002;
            button2.ImageIndex = 15;
            this.viewer1.Toolbar.Tools.Add(button2);

            DataDynamics.ActiveReports.Toolbar.Button button3 = new DataDynamics.ActiveReports.Toolbar.Button();
            button3.Caption = "导出到Excel";
            button3.ToolTip = "导出到Excel";
            button3.ButtonStyle = ButtonStyle.Icon;
            button3.Tag = "ExportExcel";
            button3.Id = 5003;
            button3.ImageIndex = 16;
            this.viewer1.Toolbar.Tools.Add(button3);

            // Attached once per form, since ToChinese is called only from the constructor.
            this.viewer1.ToolClick += new ToolClickEventHandler(reportViewer_ToolClick);
     
        }

        /// <summary>
        /// Each branch tests a different Id, so at most one runs per click; built-in tools match
        /// none and get no handling here.
        /// </summary>
        private void reportViewer_ToolClick(object sender, ToolClickEventArgs e)
        {

            //导出到PDF
            if (e.Tool.Id == 5001)
            {
                // Clearing the name keeps an earlier export's path from being suggested; the
                // filter sets the offered extension.
                sfdSave.FileName = "";
                sfdSave.Filter = "PDF文件|*.pdf";
                // On Cancel nothing is exported.
                if (sfdSave.ShowDialog() == DialogResult.OK)
                {
                    try
                    {
                        // A failed write, such as a file held open elsewhere, is reported by its
                        // message and the preview stays open.
                        pdfExport1.Export(viewer1.Document, sfdSave.FileName);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.Message);
                    }
         
                }
            }

            //导出到Word
            if (e.Tool.Id == 5002)
            {
                sfdSave.FileName = "";
                // The Word button writes an RTF file through rtfExport1, so the offered extension
                // is .rtf.
                sfdSave.Filter = "Word文件|*.rtf";
                if (sfdSave.ShowDialog() == DialogResult.OK)
                {
                    try
                    {
                        rtfExport1.Export(viewer1.Document, sfdSave.FileName);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.Message);
                    }
           
                }
            }


            //导出到Excel
            if (e.Tool.Id == 5003)
            {
                sfdSave.FileName = "";
                sfdSave.Filter = "Excel文件|*.xls";
                if (sfdSave.ShowDialog() == DialogResult.OK)
                {
                    try
                    {
                        // The sheet uses the options set on xlsExport1 in InitializeComponent,
                        // such as MultiSheet and cell merging.
                        xlsExport1.Export(viewer1.Document, sfdSave.FileName);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.Message);
                    }

                }
            }
        }
        
        
    }
}
