/*
 * Shows a small window with one VOLTA button; clicking it writes 99 to ModMEMORIALLOTES.VIXTIPO
 * and then closes the window.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace MEMORIALLOTES
{
    public class Form1 : Form
    {
        private IContainer components;
        private Button _BTVOLTA;

        public Form1()
        {
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        private void InitializeComponent()
        {
            BTVOLTA = new Button();
            SuspendLayout();
            BTVOLTA.Location = new Point(131, 33);
            BTVOLTA.Name = "BTVOLTA";
            BTVOLTA.Size = new Size(138, 69);
            BTVOLTA.TabIndex = 0;
            BTVOLTA.Text = "VOLTA";
            BTVOLTA.UseVisualStyleBackColor = true;
            AutoScaleDimensions = new SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(284, 262);
            Controls.Add(BTVOLTA);
            Name = "Form1";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Form1";
            ResumeLayout(false);
        }

        internal virtual Button BTVOLTA
        {
            get { return _BTVOLTA; }
            // Unhooks the click handler from the old button before hooking the new one, so exactly
            // one button ever carries it.
            set
            {
                if (_BTVOLTA != null)
                    _BTVOLTA.Click -= BTVOLTA_Click;
                _BTVOLTA = value;
                if (_BTVOLTA != null)
                    _BTVOLTA.Click += BTVOLTA_Click;
            }
        }

        private void BTVOLTA_Click(object sender, EventArgs e)
        {
            // Set before Close, so the value is already stored when the window closes.
            ModMEMORIALLOTES.VIXTIPO = 99;
            Close();
        }
    }
}
