/*
 * A Windows Forms window runs one month of statistics. The constructor lists the plugins from the
 * plugin manager's settings and copies the command-line values into the fields. logIn goes through
 * the engine and, only if the framework's current user is authenticated, enables the run button.
 * runPlugins works out the month's cut-off time and calls each checked plugin on the UI thread.
 * The form is handed to the engine and to every plugin as the progress monitor, and each monitor
 * method re-posts itself onto the window's thread when called from elsewhere. Check-box changes
 * are written into the manager's enabled flags, which saveSetup stores at the start of each run.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.StatisticCollector
{
    /// <summary>
    /// Main window: logs in to the application server, lets the user pick the month and the
    /// plugins to run, and runs each chosen plugin (before, runMonth, after) while showing the
    /// progress. Arguments (-user, -password, -month yyyy-MM) fill the fields; -run logs in, runs
    /// the plugins enabled in the settings and closes the window.
    /// </summary>
    public class StatisticCollectorMainForm : System.Windows.Forms.Form, IProgressMonitor
    {
        /// <summary>
        /// A single logger named after the form's type. runPlugins and opsaetningBt_Click hand this
        /// same instance to the plugins, so their messages go to the same log.
        /// </summary>
        private static log4net.ILog log =
            (log4net.LogManager.GetLogger
             (MethodBase.GetCurrentMethod().DeclaringType));

        private StatisticCollectorEngine engine;
        /// <summary>
        /// Holds the loaded plugins, the names in settings order, the enabled flags and the map
        /// from list rows to plugin names. Every lookup in this form goes through it.
        /// </summary>
        private PluginManager pluginManager;
        /// <summary>
        /// Looked up under the keys user, password, month and run. StringDictionary compares keys
        /// without regard to case.
        /// </summary>
        private StringDictionary arguments;

        private System.Windows.Forms.GroupBox loginGb;
        private System.Windows.Forms.Label brugernavnLb;
        private System.Windows.Forms.TextBox brugernavnTb;
        private System.Windows.Forms.Label kodeordLb;
        private System.Windows.Forms.TextBox kodeordTb;
        private System.Windows.Forms.Button logIndBt;
        private System.Windows.Forms.GroupBox periodeGb;
        private System.Windows.Forms.DateTimePicker maanedDtp;
        private System.Windows.Forms.GroupBox statistikGb;
        private System.Windows.Forms.CheckedListBox pluginsClb;
        private System.Windows.Forms.Button opsaetningBt;
        private System.Windows.Forms.Button koerBt;
        private System.Windows.Forms.Button lukBt;
        private System.Windows.Forms.ProgressBar majorPb;
        private System.Windows.Forms.ProgressBar minorPb;
        private System.Windows.Forms.StatusStrip statusStrip;
        private System.Windows.Forms.ToolStripStatusLabel statusLb;

        public StatisticCollectorMainForm(string[] args)
        {
            // Must run first, because every later step writes into controls that this call
            // creates.
            InitializeComponent();

            arguments = new Utils().parseArguments(args);
            engine = new StatisticCollectorEngine(this, this);
            pluginManager = new PluginManager();

            // The list box shows the plugins named in the settings, in that order.
            foreach (string name in pluginManager.pluginList)
            {
                AbstractStatisticPlugin plugin = findPlugin(name);
                // A name in the settings with no loaded plugin gets no row and no index entry. It
                // is skipped quietly.
                if (plugin == null)
                {
                    continue;
                }
                int index = pluginsClb.Items.Add(plugin.longname, pluginManager.pluginEnabled[name]);
                // Rows can differ from positions in pluginList. With settings A, B, C and B not
                // loaded, row 0 maps to A and row 1 maps to C.
                pluginManager.pluginListBoxIndex[index] = name;
            }
            // Attached only after the rows are filled, so the initial check states never fire the
            // handler back into pluginEnabled.
            pluginsClb.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(this.pluginsClb_ItemCheck);

            // The previous month by default. Any day in March gives a day in February, and runDate
            // uses only its year and month.
            maanedDtp.Value = DateTime.Today.AddMonths(-1);
            if (arguments.ContainsKey("user"))
            {
                brugernavnTb.Text = arguments["user"];
            }
            if (arguments.ContainsKey("password"))
            {
                kodeordTb.Text = arguments["password"];
            }
            if (arguments.ContainsKey("month"))
            {
                // ParseExact accepts only the yyyy-MM form, for example 2023-11, and gives the
                // first of that month. Any other text throws here, inside the constructor.
                maanedDtp.Value = DateTime.ParseExact(arguments["month"], "yyyy-MM", CultureInfo.InvariantCulture);
            }
            koerBt.Enabled = false;
            statusLb.Text = "Log ind";
        }

        private AbstractStatisticPlugin findPlugin(string name)
        {
            foreach (AbstractStatisticPlugin plugin in pluginManager.plugins)
            {
                if (plugin.name == name)
                {
                    return plugin;
                }
            }
            return null;
        }

        private void StatisticCollectorMainForm_Shown(object sender, EventArgs e)
        {
            // Shown fires once, after the window first appears, so an automatic run shows its
            // progress. Close is reached whether or not the login worked.
            if (arguments.ContainsKey("run"))
            {
                if (logIn())
                {
                    runPlugins();
                }
                Close();
            }
        }

        private bool logIn()
        {
            try
            {
                // Only the user name is trimmed; the password is passed exactly as typed.
                engine.SetupCybeTor(brugernavnTb.Text.Trim(), kodeordTb.Text);
            }
            catch (Exception ex)
            {
                log.Error("Login failed", ex);
                updateStatus("Log ind fejlede : " + ex.Message);
                // On an exception the run button keeps whatever state it had before.
                return false;
            }
            // Success is judged by the framework's static user, not by SetupCybeTor returning. A
            // repeated login that leaves no authenticated user disables the run button again.
            bool loggedIn = PrireRel.Framework.Statics.TMCUser != null &&
                            PrireRel.Framework.Statics.TMCUser.Authenticated;
            koerBt.Enabled = loggedIn;
            return loggedIn;
        }

        /// <summary>
        /// The month runs up to its last moment, or up to now for the current month.
        /// </summary>
        private DateTime runDate()
        {
            DateTime first = new DateTime(maanedDtp.Value.Year, maanedDtp.Value.Month, 1);
            // One second before the next month starts. Picking March gives the 1st at 00:00 and
            // the 31st at 23:59:59. While March is the current month, the result is the present
            // moment instead.
            DateTime last = first.AddMonths(1).AddSeconds(-1);
            return (last > DateTime.Now) ? DateTime.Now : last;
        }

        /// <summary>
        /// Runs the checked plugins one after the other; they share one cache of patients. A
        /// plugin that fails is logged and the next one runs.
        /// </summary>
        private void runPlugins()
        {
            DateTime date = runDate();
            List<AbstractStatisticPlugin> toRun = new List<AbstractStatisticPlugin>();
            foreach (int index in pluginsClb.CheckedIndices)
            {
                // CheckedIndices come in row order, so plugins run in settings order.
                toRun.Add(findPlugin(pluginManager.pluginListBoxIndex[index]));
            }

            // Saved before any plugin runs, so the enabled flags are stored even if a plugin
            // throws.
            pluginManager.saveSetup();

            // A new cache for each run, shared by that run's plugins only. Patients read by one
            // plugin can be reused by the next, but nothing carries over to a later run.
            Dictionary<int, PatientObject> patientCache = new Dictionary<int, PatientObject>();
            koerBt.Enabled = false;
            // The major bar allows two steps per plugin. Steps beyond the maximum are ignored by
            // stepMajor.
            resetMajor(toRun.Count * 2);
            log.Info("Kørsel for " + date.Month + "/" + date.Year + " med " + toRun.Count + " statistikker");

            foreach (AbstractStatisticPlugin plugin in toRun)
            {
                // Each plugin receives the monitor, the logger and the shared cache before
                // before() is called.
                plugin.mon = this;
                plugin.log = log;
                plugin.patientCache = patientCache;
                try
                {
                    // The three calls run in this order. An exception in any of them skips the
                    // rest for that plugin only.
                    plugin.before(date);
                    plugin.runMonth(date);
                    plugin.after(date);
                }
                catch (Exception ex)
                {
                    log.Error(plugin.longname + " : run failed", ex);
                    updateStatus("(" + plugin.longname + ") : Fejl : " + ex.Message);
                }
            }
            updateStatus("Kørsel afsluttet for " + date.Month + "/" + date.Year);
            // The run is synchronous on the UI thread, so the button comes back only after every
            // plugin has finished.
            koerBt.Enabled = true;
        }

        private void logIndBt_Click(object sender, EventArgs e)
        {
            logIn();
        }

        private void koerBt_Click(object sender, EventArgs e)
        {
            runPlugins();
        }

        private void pluginsClb_ItemCheck(object sender, ItemCheckEventArgs e)
        {
            // ItemCheck fires before the box changes, so the new state must come from NewValue
            // rather than from CheckedIndices.
            pluginManager.pluginEnabled[pluginManager.pluginListBoxIndex[e.Index]] =
                (e.NewValue == CheckState.Checked);
        }

        private void opsaetningBt_Click(object sender, EventArgs e)
        {
            if (pluginsClb.SelectedIndex < 0)
            {
                return;
            }
            AbstractStatisticPlugin plugin = findPlugin(pluginManager.pluginListBoxIndex[pluginsClb.SelectedIndex]);
            // The plugin gets the logger here because its setup dialog may open before any run has
            // set it.
            plugin.log = log;
            configureStatisticForm form = new configureStatisticForm(plugin);
            form.ShowDialog(this);
        }

        private void lukBt_Click(object sender, EventArgs e)
        {
            Close();
        }

        #region IProgressMonitor

        // The plugins' workers report from their own threads; those calls are passed on to the
        // window's thread.

        public void updateStatus(string status)
        {
            if (InvokeRequired)
            {
                // BeginInvoke queues the call and returns at once, so worker threads never wait on
                // the window. Queued updates run in the order they were posted.
                BeginInvoke(new Action<string>(updateStatus), status);
                return;
            }
            log.Info(status);
            statusLb.Text = status;
            // Forces a repaint now. Without it the label would not change while a synchronous run
            // keeps the UI thread busy.
            Update();
        }

        public void resetMinor(int max)
        {
            if (InvokeRequired)
            {
                BeginInvoke(new Action<int>(resetMinor), max);
                return;
            }
            // Value goes to 0 before the new maximum is set. A maximum of 0 leaves the bar empty,
            // and stepMinor then does nothing.
            minorPb.Value = 0;
            minorPb.Maximum = max;
        }

        public void stepMinor()
        {
            if (InvokeRequired)
            {
                BeginInvoke(new Action(stepMinor));
                return;
            }
            // Steps past the maximum are dropped instead of being assigned to the bar.
            if (minorPb.Value < minorPb.Maximum)
            {
                minorPb.Value++;
            }
        }

        public void resetMajor(int max)
        {
            if (InvokeRequired)
            {
                BeginInvoke(new Action<int>(resetMajor), max);
                return;
            }
            majorPb.Value = 0;
            majorPb.Maximum = max;
        }

        public void stepMajor()
        {
            if (InvokeRequired)
            {
                BeginInvoke(new Action(stepMajor));
                return;
            }
            if (majorPb.Value < majorPb.Maximum)
            {
                majorPb.Value++;
            }
        }

        #endregion

        /// <summary>
        /// Builds the layout. AcceptButton makes Enter log in, and the Shown handler that starts an
        /// automatic run is wired here.
        /// </summary>
        private void InitializeComponent()
        {
            this.loginGb = new System.Windows.Forms.GroupBox();
            this.brugernavnLb = new System.Windows.Forms.Label();
            this.brugernavnTb = new System.Windows.Forms.TextBox();
            this.kodeordLb = new System.Windows.Forms.Label();
            this.kodeordTb = new System.Windows.Forms.TextBox();
            this.logIndBt = new System.Windows.Forms.Button();
            this.periodeGb = new System.Windows.Forms.GroupBox();
            this.maanedDtp = new System.Windows.Forms.DateTimePicker();
            this.statistikGb = new System.Windows.Forms.GroupBox();
            this.pluginsClb = new System.Windows.Forms.CheckedListBox();
            this.opsaetningBt = new System.Windows.Forms.Button();
            this.koerBt = new System.Windows.Forms.Button();
            this.lukBt = new System.Windows.Forms.Button();
            this.majorPb = new System.Windows.Forms.ProgressBar();
            this.minorPb = new System.Windows.Forms.ProgressBar();
            this.statusStrip = new System.Windows.Forms.StatusStrip();
            this.statusLb = new System.Windows.Forms.ToolStripStatusLabel();
            this.loginGb.SuspendLayout();
            this.periodeGb.SuspendLayout();
            this.statistikGb.SuspendLayout();
            this.statusStrip.SuspendLayout();
            this.SuspendLayout();
            // 
            // loginGb
            // 
            this.loginGb.Controls.Add(this.brugernavnLb);
            this.loginGb.Controls.Add(this.brugernavnTb);
            this.loginGb.Controls.Add(this.kodeordLb);
            this.loginGb.Controls.Add(this.kodeordTb);
            this.loginGb.Controls.Add(this.logIndBt);
            this.loginGb.Location = new System.Drawing.Point(12, 12);
            this.loginGb.Name = "loginGb";
            this.loginGb.Size = new System.Drawing.Size(420, 80);
            this.loginGb.Text = "Log ind";
            // 
            // brugernavnLb
            // 
            this.brugernavnLb.Location = new System.Drawing.Point(10, 22);
            this.brugernavnLb.Name = "brugernavnLb";
            this.brugernavnLb.Size = new System.Drawing.Size(80, 20);
            this.brugernavnLb.Text = "Brugernavn";
            // 
            // brugernavnTb
            // 
            this.brugernavnTb.Location = new System.Drawing.Point(95, 20);
            this.brugernavnTb.Name = "brugernavnTb";
            this.brugernavnTb.Size = new System.Drawing.Size(200, 20);
            // 
            // kodeordLb
            // 
            this.kodeordLb.Location = new System.Drawing.Point(10, 50);
            this.kodeordLb.Name = "kodeordLb";
            this.kodeordLb.Size = new System.Drawing.Size(80, 20);
            this.kodeordLb.Text = "Kodeord";
            // 
            // kodeordTb
            // 
            this.kodeordTb.Location = new System.Drawing.Point(95, 48);
            this.kodeordTb.Name = "kodeordTb";
            this.kodeordTb.PasswordChar = '*';
            this.kodeordTb.Size = new System.Drawing.Size(200, 20);
            // 
            // logIndBt
            // 
            this.logIndBt.Location = new System.Drawing.Point(310, 46);
            this.logIndBt.Name = "logIndBt";
            this.logIndBt.Size = new System.Drawing.Size(100, 23);
            this.logIndBt.Text = "Log ind";
            this.logIndBt.Click += new System.EventHandler(this.logIndBt_Click);
            // 
            // periodeGb
            // 
            this.periodeGb.Controls.Add(this.maanedDtp);
            this.periodeGb.Location = new System.Drawing.Point(12, 98);
            this.periodeGb.Name = "periodeGb";
            this.periodeGb.Size = new System.Drawing.Size(420, 52);
            this.periodeGb.Text = "Måned";
            // 
            // maanedDtp
            // 
            this.maanedDtp.CustomFormat = "MMMM yyyy";
            this.maanedDtp.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.maanedDtp.Location = new System.Drawing.Point(10, 20);
            this.maanedDtp.Name = "maanedDtp";
            this.maanedDtp.ShowUpDown = true;
            this.maanedDtp.Size = new System.Drawing.Size(200, 20);
            // 
            // statistikGb
            // 
            this.statistikGb.Controls.Add(this.pluginsClb);
            this.statistikGb.Controls.Add(this.opsaetningBt);
            this.statistikGb.Location = new System.Drawing.Point(12, 156);
            this.statistikGb.Name = "statistikGb";
            this.statistikGb.Size = new System.Drawing.Size(420, 170);
            this.statistikGb.Text = "Statistikker";
            // 
            // pluginsClb
            // 
            this.pluginsClb.CheckOnClick = true;
            this.pluginsClb.Location = new System.Drawing.Point(10, 20);
            this.pluginsClb.Name = "pluginsClb";
            this.pluginsClb.Size = new System.Drawing.Size(400, 109);
            // 
            // opsaetningBt
            // 
            this.opsaetningBt.Location = new System.Drawing.Point(310, 136);
            this.opsaetningBt.Name = "opsaetningBt";
            this.opsaetningBt.Size = new System.Drawing.Size(100, 23);
            this.opsaetningBt.Text = "Opsætning...";
            this.opsaetningBt.Click += new System.EventHandler(this.opsaetningBt_Click);
            // 
            // majorPb
            // 
            this.majorPb.Location = new System.Drawing.Point(12, 334);
            this.majorPb.Name = "majorPb";
            this.majorPb.Size = new System.Drawing.Size(420, 16);
            // 
            // minorPb
            // 
            this.minorPb.Location = new System.Drawing.Point(12, 356);
            this.minorPb.Name = "minorPb";
            this.minorPb.Size = new System.Drawing.Size(420, 16);
            // 
            // koerBt
            // 
            this.koerBt.Location = new System.Drawing.Point(226, 380);
            this.koerBt.Name = "koerBt";
            this.koerBt.Size = new System.Drawing.Size(100, 23);
            this.koerBt.Text = "Kør";
            this.koerBt.Click += new System.EventHandler(this.koerBt_Click);
            // 
            // lukBt
            // 
            this.lukBt.Location = new System.Drawing.Point(332, 380);
            this.lukBt.Name = "lukBt";
            this.lukBt.Size = new System.Drawing.Size(100, 23);
            this.lukBt.Text = "Luk";
            this.lukBt.Click += new System.EventHandler(this.lukBt_Click);
            // 
            // statusStrip
            // 
            this.statusStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.statusLb });
            this.statusStrip.Name = "statusStrip";
            // 
            // statusLb
            // 
            this.statusLb.Name = "statusLb";
            // 
            // StatisticCollectorMainForm
            // 
            this.AcceptButton = this.logIndBt;
            this.ClientSize = new System.Drawing.Size(444, 436);
            this.Controls.Add(this.loginGb);
            this.Controls.Add(this.periodeGb);
            this.Controls.Add(this.statistikGb);
            this.Controls.Add(this.majorPb);
            this.Controls.Add(this.minorPb);
            this.Controls.Add(this.koerBt);
            this.Controls.Add(this.lukBt);
            this.Controls.Add(this.statusStrip);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "StatisticCollectorMainForm";
            this.Text = "LORVAFEN - Statistikopsamling";
            this.Shown += new System.EventHandler(this.StatisticCollectorMainForm_Shown);
            this.loginGb.ResumeLayout(false);
            this.loginGb.PerformLayout();
            this.periodeGb.ResumeLayout(false);
            this.statistikGb.ResumeLayout(false);
            this.statusStrip.ResumeLayout(false);
            this.statusStrip.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
