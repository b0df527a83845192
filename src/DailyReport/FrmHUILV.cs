/*
 * A fixed-size dialog whose one text box starts at 1. OK re-prompts with a message until the text
 * parses to a positive decimal, then stores it and closes with DialogResult.OK. Closing any other
 * way leaves huilv at its initial 1.
 */
using System;
using System.Windows.Forms;

namespace DailyReport.DailyReport
{
    /// <summary>
    /// Asks for the exchange rate that a collection converts with. ret is true and huilv holds the
    /// rate after OK; Cancel leaves ret false.
    /// </summary>
    public class FrmHUILV : ZhiBanCommon.Form
    {
        public int m_iType = 0;
        public bool ret = false;
        public decimal huilv = 1;

        private Label lblHuiLv;
        private TextBox txtHuiLv;
        private Button btnOK;
        private Button btnCancel;

        public FrmHUILV()
        {
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            this.lblHuiLv = new Label();
            this.txtHuiLv = new TextBox();
            this.btnOK = new Button();
            this.btnCancel = new Button();
            this.SuspendLayout();
            this.lblHuiLv.AutoSize = true;
            this.lblHuiLv.Location = new System.Drawing.Point(20, 24);
            this.lblHuiLv.Name = "lblHuiLv";
            this.lblHuiLv.Text = "汇率";
            this.txtHuiLv.Location = new System.Drawing.Point(80, 20);
            this.txtHuiLv.Name = "txtHuiLv";
            this.txtHuiLv.Size = new System.Drawing.Size(140, 21);
            this.txtHuiLv.Text = "1";
            this.btnOK.Location = new System.Drawing.Point(40, 60);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 26);
            this.btnOK.Text = "确定";
            this.btnOK.Click += new EventHandler(this.btnOK_Click);
            this.btnCancel.DialogResult = DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(130, 60);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 26);
            this.btnCancel.Text = "取消";
            this.AcceptButton = this.btnOK;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(250, 100);
            this.Controls.Add(this.lblHuiLv);
            this.Controls.Add(this.txtHuiLv);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnCancel);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmHUILV";
            this.Text = "汇率";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            decimal rate;
            // TryParse uses the current culture's decimal separator; text such as "0" or "-2"
            // parses but fails rate <= 0.
            if (!decimal.TryParse(txtHuiLv.Text, out rate) || rate <= 0)
            {
                MessageBox.Show(GetMsg("msg_FrmHUILV_Invalid"));
                return;
            }
            huilv = rate;
            ret = true;
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
    }
}
