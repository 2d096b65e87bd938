/*
 * Shows a dialog for one statistic plugin. It copies the plugin's database server, name, user,
 * password and thread setting into the controls when constructed, and writes the trimmed values
 * back and calls saveConfiguration only when Gem og luk is pressed. Other buttons test a
 * connection built from the current text fields, start the plugin's table backup, or export its
 * table to a CSV file the user picks. Every handler reports progress through the status strip item
 * looked up by the name statusstripLb, so that Name set in InitializeComponent must stay
 * unchanged.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor;
using System.Data.SqlClient;

namespace PrireRel.CybeTor.StatisticCollector
{
    public class configureStatisticForm : System.Windows.Forms.Form
    {
        /// <summary>
        /// The plugin whose settings are shown and edited; set once in the constructor and used by
        /// every handler.
        /// </summary>
        private AbstractStatisticPlugin selectedPlugin;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.TextBox databaseServerTb;
        private System.Windows.Forms.TextBox databaseTb;
        private System.Windows.Forms.TextBox brugernavnTb;
        private System.Windows.Forms.TextBox kodeordTb;
        private System.Windows.Forms.Button afproevForbindelseBt;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.Button gemDataBt;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Button sikkerhedsKopiBt;
        private System.Windows.Forms.Button gemOgLukBt;
        private System.Windows.Forms.Button lukBt;
        private System.Windows.Forms.StatusStrip statusStrip;
        private System.Windows.Forms.ToolStripSplitButton statusstripLb;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel1;
        private System.Windows.Forms.SaveFileDialog saveFileDialogOutput;
        private System.Windows.Forms.GroupBox groupBox3;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.TextBox databasePortTb;
        private System.Windows.Forms.CheckBox useThreadsCb;


        /// <summary>
        /// InitializeComponent must run first, because the controls filled below are created there.
        /// </summary>
        public configureStatisticForm(AbstractStatisticPlugin plugin)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            selectedPlugin = plugin;
            
            this.Text = selectedPlugin.longname;

            //Indlæser databaseconfiguration
            databaseServerTb.Text = selectedPlugin.databaseServer;
            databaseTb.Text = selectedPlugin.databaseName;
            brugernavnTb.Text = selectedPlugin.databaseUser;
            kodeordTb.Text = selectedPlugin.databasePassword;
            useThreadsCb.Checked = selectedPlugin.useThreads;
            statusStrip.Items["statusstripLb"].Text = "Ok";
        }


        /// <summary>
        /// Closes without copying the text fields back, so edits made in the dialog do not reach
        /// the plugin.
        /// </summary>
        private void lukBt_Click(object sender, System.EventArgs e)
        {
            statusStrip.Items["statusstripLb"].Text = "Luk";
            Close();
        }

        /// <summary>
        /// The plugin fields are updated before saveConfiguration is called, so the saved
        /// configuration holds the values typed in the dialog.
        /// </summary>
        private void gemOgLukBt_Click(object sender, System.EventArgs e)
        {
            //Gemmer databaseindstillingerne
            selectedPlugin.databaseServer = databaseServerTb.Text.Trim();
            selectedPlugin.databaseName = databaseTb.Text.Trim();
            selectedPlugin.databaseUser = brugernavnTb.Text.Trim();
            selectedPlugin.databasePassword = kodeordTb.Text.Trim();
            selectedPlugin.useThreads = useThreadsCb.Checked;
             
            statusStrip.Items["statusstripLb"].Text = "Gemmer konfigurationen";
            //Kalder funktionen saveConfiguration for at gemme indstillingerne.
            selectedPlugin.saveConfiguration();
            Close();
        }

        /// <summary>
        /// Tests the values currently typed in the dialog, not the plugin's saved ones, using a
        /// 15-second connection timeout.
        /// </summary>
        private void afproevForbindelseBt_Click(object sender, System.EventArgs e)
        {
            //Klargøring
            SqlConnection conn = new SqlConnection();

            //Opsæt databaseforbindelse
            String connectionString;
            connectionString = "user id="
                + brugernavnTb.Text.Trim()
                + ";password="
                + kodeordTb.Text.Trim()
                + ";server="
                + databaseServerTb.Text.Trim()
                + ";database="
                + databaseTb.Text.Trim()
                + ";connection timeout=15";         
            conn.ConnectionString = connectionString;

            //Opdater statuslinien
            statusStrip.Items["statusstripLb"].Text = "Forsøger at opnå forbindelse";
            // Update repaints the form so the waiting text shows before the blocking Open call.
            this.Update();

            //Afprøv databaseforbindelsen.
            try
            {
                // Only SqlException is turned into the error text; other exceptions pass out of
                // the handler.
                conn.Open();                    // if this succeeds !!!
                statusStrip.Items["statusstripLb"].Text = "Forbindelse ok!";
            }
            catch (SqlException)
            {
                statusStrip.Items["statusstripLb"].Text = "Fejl!";
            }
        }

        /// <summary>
        /// copyTables runs on the UI thread, so the form does not respond until it returns; Update
        /// makes the start message visible first.
        /// </summary>
        private void sikkerhedsKopiBt_Click(object sender, System.EventArgs e)
        {
            statusStrip.Items["statusstripLb"].Text = "Startet sikkerhedskopi";
            this.Update();
            selectedPlugin.copyTables();
            statusStrip.Items["statusstripLb"].Text = "Sikkerhedskopi afsluttet";
        }

        private void gemDataBt_Click(object sender, System.EventArgs e)
        {
            
            statusStrip.Items["statusstripLb"].Text = "Startet udlæsning til fil";
            // Suggests the plugin name plus .csv. Cancelling returns with the start message still
            // shown.
            saveFileDialogOutput.FileName = selectedPlugin.name + ".csv";
            if (saveFileDialogOutput.ShowDialog() != DialogResult.OK)
            {
                return;
            }
            // The count returned by saveTableToFile is shown as the number of lines exported.
            int l = selectedPlugin.saveTableToFile(saveFileDialogOutput.FileName);
            statusStrip.Items["statusstripLb"].Text = "Afsluttet udlæsning til fil : antal linier " + l;

        }


        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }
        private void InitializeComponent()
        {
            this.databaseServerTb = new System.Windows.Forms.TextBox();
            this.databaseTb = new System.Windows.Forms.TextBox();
            this.brugernavnTb = new System.Windows.Forms.TextBox();
            this.kodeordTb = new System.Windows.Forms.TextBox();
            this.afproevForbindelseBt = new System.Windows.Forms.Button();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.label5 = new System.Windows.Forms.Label();
            this.databasePortTb = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.sikkerhedsKopiBt = new System.Windows.Forms.Button();
            this.gemDataBt = new System.Windows.Forms.Button();
            this.gemOgLukBt = new System.Windows.Forms.Button();
            this.lukBt = new System.Windows.Forms.Button();
            this.statusStrip = new System.Windows.Forms.StatusStrip();
            this.toolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.statusstripLb = new System.Windows.Forms.ToolStripSplitButton();
            this.saveFileDialogOutput = new System.Windows.Forms.SaveFileDialog();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.useThreadsCb = new System.Windows.Forms.CheckBox();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.statusStrip.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.SuspendLayout();
            // 
            // databaseServerTb
            // 
            this.databaseServerTb.Location = new System.Drawing.Point(111, 27);
            this.databaseServerTb.Name = "databaseServerTb";
            this.databaseServerTb.Size = new System.Drawing.Size(100, 20);
            this.databaseServerTb.TabIndex = 0;
            
            // 
            // databaseTb
            // 
            this.databaseTb.Location = new System.Drawing.Point(111, 86);
            this.databaseTb.Name = "databaseTb";
            this.databaseTb.Size = new System.Drawing.Size(100, 20);
            this.databaseTb.TabIndex = 1;
           
            // 
            // brugernavnTb
            // 
            this.brugernavnTb.Location = new System.Drawing.Point(111, 116);
            this.brugernavnTb.Name = "brugernavnTb";
            this.brugernavnTb.Size = new System.Drawing.Size(100, 20);
            this.brugernavnTb.TabIndex = 2;
           
            // 
            // kodeordTb
            // 
            this.kodeordTb.Location = new System.Drawing.Point(111, 146);
            this.kodeordTb.Name = "kodeordTb";
            this.kodeordTb.Size = new System.Drawing.Size(100, 20);
            this.kodeordTb.TabIndex = 3;
            
            // 
            // afproevForbindelseBt
            // 
            this.afproevForbindelseBt.Location = new System.Drawing.Point(59, 176);
            this.afproevForbindelseBt.Name = "afproevForbindelseBt";
            this.afproevForbindelseBt.Size = new System.Drawing.Size(137, 23);
            this.afproevForbindelseBt.TabIndex = 6;
            this.afproevForbindelseBt.Text = "Afprøv forbindelse";
            this.afproevForbindelseBt.UseVisualStyleBackColor = true;
            this.afproevForbindelseBt.Click += new System.EventHandler(this.afproevForbindelseBt_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.databasePortTb);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.databaseServerTb);
            this.groupBox1.Controls.Add(this.afproevForbindelseBt);
            this.groupBox1.Controls.Add(this.databaseTb);
            this.groupBox1.Controls.Add(this.brugernavnTb);
            this.groupBox1.Controls.Add(this.kodeordTb);
            this.groupBox1.Location = new System.Drawing.Point(12, 12);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(267, 203);
            this.groupBox1.TabIndex = 7;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Database opsætning";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(26, 64);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(26, 13);
            this.label5.TabIndex = 12;
            this.label5.Text = "Port";
            // 
            // databasePortTb
            // 
            this.databasePortTb.Location = new System.Drawing.Point(111, 57);
            this.databasePortTb.Name = "databasePortTb";
            this.databasePortTb.Size = new System.Drawing.Size(100, 20);
            this.databasePortTb.TabIndex = 11;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(26, 153);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(47, 13);
            this.label4.TabIndex = 10;
            this.label4.Text = "Kodeord";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(26, 123);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(62, 13);
            this.label3.TabIndex = 9;
            this.label3.Text = "Brugernavn";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(26, 93);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(53, 13);
            this.label2.TabIndex = 8;
            this.label2.Text = "Database";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(26, 32);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(82, 13);
            this.label1.TabIndex = 7;
            this.label1.Text = "Databaseserver";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.sikkerhedsKopiBt);
            this.groupBox2.Controls.Add(this.gemDataBt);
            this.groupBox2.Location = new System.Drawing.Point(289, 12);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(193, 105);
            this.groupBox2.TabIndex = 8;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Administration";
            // 
            // sikkerhedsKopiBt
            // 
            this.sikkerhedsKopiBt.Location = new System.Drawing.Point(14, 67);
            this.sikkerhedsKopiBt.Name = "sikkerhedsKopiBt";
            this.sikkerhedsKopiBt.Size = new System.Drawing.Size(158, 23);
            this.sikkerhedsKopiBt.TabIndex = 7;
            this.sikkerhedsKopiBt.Text = "Sikkerhedskopi af tabellen";
            this.sikkerhedsKopiBt.UseVisualStyleBackColor = true;
            this.sikkerhedsKopiBt.Click += new System.EventHandler(this.sikkerhedsKopiBt_Click);
            // 
            // gemDataBt
            // 
            this.gemDataBt.Location = new System.Drawing.Point(13, 27);
            this.gemDataBt.Name = "gemDataBt";
            this.gemDataBt.Size = new System.Drawing.Size(159, 23);
            this.gemDataBt.TabIndex = 6;
            this.gemDataBt.Text = "Eksport til fil";
            this.gemDataBt.UseVisualStyleBackColor = true;
            this.gemDataBt.Click += new System.EventHandler(this.gemDataBt_Click);
            // 
            // gemOgLukBt
            // 
            this.gemOgLukBt.Location = new System.Drawing.Point(303, 232);
            this.gemOgLukBt.Name = "gemOgLukBt";
            this.gemOgLukBt.Size = new System.Drawing.Size(75, 23);
            this.gemOgLukBt.TabIndex = 9;
            this.gemOgLukBt.Text = "Gem og luk";
            this.gemOgLukBt.UseVisualStyleBackColor = true;
            this.gemOgLukBt.Click += new System.EventHandler(this.gemOgLukBt_Click);
            // 
            // lukBt
            // 
            this.lukBt.Location = new System.Drawing.Point(123, 232);
            this.lukBt.Name = "lukBt";
            this.lukBt.Size = new System.Drawing.Size(75, 23);
            this.lukBt.TabIndex = 10;
            this.lukBt.Text = "Luk";
            this.lukBt.UseVisualStyleBackColor = true;
            this.lukBt.Click += new System.EventHandler(this.lukBt_Click);
            // 
            // statusStrip
            // 
            this.statusStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripStatusLabel1,
            this.statusstripLb});
            this.statusStrip.Location = new System.Drawing.Point(0, 266);
            this.statusStrip.Name = "statusStrip";
            this.statusStrip.Size = new System.Drawing.Size(533, 22);
            this.statusStrip.TabIndex = 11;
            this.statusStrip.Text = "statusStrip1";
            // 
            // toolStripStatusLabel1
            // 
            this.toolStripStatusLabel1.Name = "toolStripStatusLabel1";
            this.toolStripStatusLabel1.Size = new System.Drawing.Size(393, 17);
            this.toolStripStatusLabel1.Spring = true;
            // 
            // statusstripLb
            // 
            this.statusstripLb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.statusstripLb.Name = "statusstripLb";
            this.statusstripLb.Size = new System.Drawing.Size(125, 20);
            this.statusstripLb.Text = "toolStripStatusLabel1";
            // 
            // saveFileDialogOutput
            // 
            this.saveFileDialogOutput.Title = "Gem output";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.useThreadsCb);
            this.groupBox3.Location = new System.Drawing.Point(289, 128);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(193, 87);
            this.groupBox3.TabIndex = 12;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Statistik parameter";
            // 
            // useThreadsCb
            // 
            this.useThreadsCb.AutoSize = true;
            this.useThreadsCb.Location = new System.Drawing.Point(14, 24);
            this.useThreadsCb.Name = "useThreadsCb";
            this.useThreadsCb.Size = new System.Drawing.Size(92, 17);
            this.useThreadsCb.TabIndex = 24;
            this.useThreadsCb.Text = "Benytter tråde";
            this.useThreadsCb.UseVisualStyleBackColor = true;
            // 
            // configureStatisticForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(533, 288);
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.statusStrip);
            this.Controls.Add(this.lukBt);
            this.Controls.Add(this.gemOgLukBt);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
            this.Name = "configureStatisticForm";
            this.Text = "configureStatisticFrom";
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.statusStrip.ResumeLayout(false);
            this.statusStrip.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
}
