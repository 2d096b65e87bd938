/*
 * Hosts a debug panel that shows log4net output and traffic from XMLRequest. The constructor wires
 * everything up: it sets up the log filter, registers a DebugLogAppender that writes coloured
 * lines into richTextBoxLog, and subscribes to the three static XMLRequest events. Each request
 * creates a CommandWrapper. The wrapper is kept in the commands Hashtable by request Guid, so the
 * later response and parse events can find it and update its list row. A second tab lists the
 * objects in TMCDataManagers, and its context menu clears their caches or switches their protocol.
 * Dispose undoes the event subscriptions and removes the appender.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Diagnostics;
using System.Windows.Forms;

using log4net;
using log4net.Core;
using log4net.Appender;
using log4net.Config;
using log4net.Repository.Hierarchy;
using log4net.Layout;
using PrireRel.Controls;
using PrireRel.Data;
using static PrireRel.Data.Statics;
using System.Xml;

namespace PrireRel.Framework {
	public partial class ctrlDebug : System.Windows.Forms.UserControl {
		private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Created in the constructor and fed by log4net. The filter combo changes its Threshold,
		/// and Dispose detaches it from the root logger.
		/// </summary>
		private DebugLogAppender appender;
		/// <summary>
		/// Set after the first tab switch, so groupBoxRequest is sized to half of groupBoxPanel1
		/// only once there; OnResize keeps it at half afterwards.
		/// </summary>
		private bool sized = false;
		/// <summary>
		/// Set the first time a tab switch finds commands in the list, so the last command is
		/// selected automatically only on that first occasion.
		/// </summary>
		private bool first = false;
		/// <summary>
		/// Maps each request Guid to its CommandWrapper. The response and parse events use it to
		/// find the row to update. It is replaced with an empty table when the command list is
		/// cleared.
		/// </summary>
		private Hashtable commands = new Hashtable();

		public ctrlDebug() {
			InitializeComponent();

			comboBoxFilter.Items.Add("None");
			comboBoxFilter.Items.Add("Debug");
			comboBoxFilter.Items.Add("Info");
			comboBoxFilter.Items.Add("Warn");
			comboBoxFilter.Items.Add("Error");
			comboBoxFilter.Items.Add("Fatal");
			// Index 2 matches Level.Info, the appender's starting threshold. At this point
			// appender is still null, so the SelectedIndexChanged handler skips it.
			comboBoxFilter.SelectedIndex = 2;

			appender = new DebugLogAppender(richTextBoxLog, Level.Info);
			BasicConfigurator.Configure(appender);

			//add SendingRequest method as event for the xmlrequest SendingRequestDelegate
			XMLRequest.SendingRequest += XMLRequest_SendingRequest;

			//add ReceivedResponse method as event for the xmlrequest RecievedResultDelegate
			XMLRequest.RecievedResponse += XMLRequest_RecievedResponse;
			
			//add ParsedResponse method as event for the xmlrequest ParsedResultDelegate
			XMLRequest.ParsedResponse += XMLRequest_ParsedResponse;
			
			// Wired here, not in the designer, so Dispose can detach it together with the
			// XMLRequest handlers.
			listViewCommands.SelectedIndexChanged += listViewCommands_SelectedIndexChanged;
			
			menuItemClearCommandList.Click += menuItemClearCommandList_Click;
			

			// refresh datamanagerlist
			menuItemRefreshDataManagerList.Click += menuItemRefreshDataManagerList_Click;
			
			// Keeps the selected command highlighted while focus is in the request or response
			// text boxes.
			listViewCommands.HideSelection = false;
			populateDMList();
			// Puts the details labels into the "-" state so the designer's sample values are not
			// shown.
			clear();
		}

		/// <summary>
		/// Write-only. It maps a log4net Level to the matching combo index, and setting
		/// SelectedIndex fires comboBoxFilter_SelectedIndexChanged, which updates the appender. A
		/// level outside these six leaves the selection and the threshold unchanged.
		/// </summary>
		public Level FilterLevel {
			set {
				if (value == Level.Off) {
					comboBoxFilter.SelectedIndex = 0;
				} else if (value == Level.Debug) {
					comboBoxFilter.SelectedIndex = 1;
				} else if (value == Level.Info) {
					comboBoxFilter.SelectedIndex = 2;
				} else if (value == Level.Warn) {
					comboBoxFilter.SelectedIndex = 3;
				} else if (value == Level.Error) {
					comboBoxFilter.SelectedIndex = 4;
				} else if (value == Level.Fatal) {
					comboBoxFilter.SelectedIndex = 5;
				}
			}
		}
		#region GUI Events and settings 

		/// <summary>
		/// On the first tab switch, splits the request/response area in half, for example a
		/// 434-pixel panel gives a 217-pixel request box. It also selects the newest command the
		/// first time any commands exist.
		/// </summary>
		private void tabControlMain_SelectedIndexChanged(object sender, System.EventArgs e) {
			if (!sized) {
				groupBoxRequest.Height = groupBoxPanel1.Height / 2;
				sized = true;
			}

			if (listViewCommands.Items.Count > 0) {
				if (!first) {
					first = true;
					// Items are appended as requests are sent, so the last index holds the most
					// recent request.
					listViewCommands.Items[listViewCommands.Items.Count - 1].Selected = true;
					listViewCommands.Select();
				}
			}
		}

		/// <summary>
		/// Re-splits the request and response boxes evenly every time the control is resized.
		/// </summary>
		protected override void OnResize(EventArgs e) {
			groupBoxRequest.Height = groupBoxPanel1.Height / 2;
			base.OnResize(e);
		}

		/// <summary>
		/// Detaches every handler attached in the constructor, so later XMLRequest events no longer
		/// reach this control. It then disposes the appender, which removes it from the root
		/// logger.
		/// </summary>
		protected override void Dispose(bool disposing) {
			menuItemClearCommandList.Click -= menuItemClearCommandList_Click;
			menuItemRefreshDataManagerList.Click -= menuItemRefreshDataManagerList_Click;
			listViewCommands.SelectedIndexChanged -= listViewCommands_SelectedIndexChanged;
			XMLRequest.SendingRequest -= XMLRequest_SendingRequest;
			XMLRequest.RecievedResponse -= XMLRequest_RecievedResponse;
			XMLRequest.ParsedResponse -= XMLRequest_ParsedResponse;
			appender.Dispose();

			if (disposing) {
			}

			base.Dispose(disposing);
		}

		/// <summary>
		/// Wired to the "Clear" item of the log context menu; menuItem1_Click_1 handles "Select
		/// all".
		/// </summary>
		private void menuItem1_Click(object sender, System.EventArgs e) {
			richTextBoxLog.Clear();
		}
		#endregion

		#region Debug Appender class
		/// <summary>
		/// A log4net appender that writes each event as one coloured line into a RichTextBox and
		/// scrolls to the end.
		/// </summary>
		public class DebugLogAppender : AppenderSkeleton, IDisposable {

            private PrireRel.Controls.RichTextBox _rtb;
            /// <summary>
            /// The Win32 vertical-scroll message and its scroll-to-bottom code, which pair with the
            /// SendMessage import below.
            /// </summary>
            private const int WM_VSCROLL = 277;
            private const int SB_BOTTOM = 7;
			

            [DllImport("user32.dll", EntryPoint = "SendMessage")]
            public static extern IntPtr SendMessage(IntPtr window, int message, int wparam, int lparam);

            public DebugLogAppender(PrireRel.Controls.RichTextBox rtb, Level defaultLevel) {
                this.Layout = new PatternLayout("%time [%thread] %-5level %logger - %message%newline");
                this.Threshold = defaultLevel;

                // Attaches the appender to the root logger as soon as it is built.
                BasicConfigurator.Configure(this);

                _rtb = rtb;
                // Hides the selection while the box is unfocused, so appended text does not show a
                // selected range.
                _rtb.HideSelection = true;
            }

            /// <summary>
            /// Builds the line field by field instead of through Layout: timestamp, thread, level
            /// name, class.method and the rendered message.
            /// </summary>
            protected override void Append(LoggingEvent loggingEvent) {
                // Write to the Output Window.
                try {
                    int textLength = _rtb.TextLength;

                    string log = "";
                    log     += loggingEvent.TimeStamp;
                    log     += " ";
                    log     += "[" + loggingEvent.ThreadName + "]";
                    log     += " ";
                    log     += loggingEvent.Level.Name;
                    log     += " ";
                    log     += loggingEvent.LocationInformation.ClassName;
                    log     += ".";
                    log     += loggingEvent.LocationInformation.MethodName;
                    log     += " - ";
                    log     += loggingEvent.RenderedMessage;

                    // Set Color
                    if (loggingEvent.Level.Value >= log4net.Core.Level.Warn.Value) {
                        _rtb.AppendText(log, System.Drawing.Color.Red);
                    } else {
                        _rtb.AppendText(log, System.Drawing.Color.Black);
                    }
					
                    _rtb.AppendText(System.Environment.NewLine);
                    _rtb.ScrollToBottom();
                } catch  {
                }
            }


            /// <summary>
            /// Removes the appender from the root logger only if it is attached, then closes it.
            /// </summary>
            public void Dispose() {
                Hierarchy hierarchy = (Hierarchy)LogManager.GetRepository();

				if (hierarchy.Root.Appenders.Contains(this)) {
					hierarchy.Root.RemoveAppender(this);
                }

                this.Close();
            }

        }


		#endregion

		#region Command Wrapper class
        /// <summary>
        /// ListViewItem Tag helper class
        /// </summary>
		private class CommandWrapper {

			/// <summary>
			/// responseTime stays at its default until SetResponse runs.
			/// </summary>
			private DateTime requestTime;
			private DateTime responseTime;
			private Guid id;
			/// <summary>
			/// Assigned only when LVI is read. SetResponse uses it, so LVI must be read before a
			/// response arrives, as XMLRequest_SendingRequest does.
			/// </summary>
			private ListViewItem lvi;
			private string requestText = "";
			/// <summary>
			/// The text shown in the response box until SetParsedResponse stores the parsed
			/// content.
			/// </summary>
			private string responseText = "N/A";
			private string commandName = "";
			private bool binary = false;
			private bool zipped = false;
			private long responseSize = 0;
			private long requestSize = 0;
			private TimeSpan timeSpan = new TimeSpan();

			public CommandWrapper(XmlDocument oXMLRequest, Guid passedId) {
				id = passedId;
				requestTime = DateTime.Now;
				// This is the character count of InnerXml, which is shown as the request length.
				requestSize = oXMLRequest.InnerXml.Length;
				requestText = oXMLRequest.InnerXml;
				commandName = GetCommandNameFromXmlRequest(oXMLRequest);
			}

			public DateTime RequestTime {
				get {
					return requestTime;
				}
			}

			public DateTime ResponseTime {
				get {
					return responseTime;
				}
			}

			public long ResponseSize {
				get {
					return responseSize;
				}
			}

			public long RequestSize {
				get {
					return requestSize;
				}
			}

			public string CommandName {
				get {
					return commandName;
				}
			}

			public Guid Id {
				get {
					return id;
				}
			}

			public bool Zipped {
				get {
					return zipped;
				}
			}

			public string ResponseText {
				get {
					return responseText;
				}
			}

			public string RequestText {
				get {
					return requestText;
				}
			}

			public bool Binary {
				get {
					return binary;
				}
			}

			public TimeSpan TimeSpan {
				get {
					return timeSpan;
				}
			}


			/// <summary>
			/// Records the response stats and fills the row's duration, response-length, binary and
			/// zipped columns (sub-items 2, 4, 5 and 6). For example, a request at 12:00:00.000
			/// answered at 12:00:01.250 shows a duration of 1.25.
			/// </summary>
			public void SetResponse(bool iszipped, bool isbinary, long size) {

				responseTime = DateTime.Now;

				binary = isbinary;
				zipped = iszipped;
				responseSize = size;

				TimeSpan diff = responseTime.Subtract(requestTime);
				timeSpan = diff;

                // if on different thread, invoke
                if (lvi.ListView.InvokeRequired) {
                    // Events may come from a worker thread, so each cell update is marshalled to
                    // the ListView's UI thread.
                    lvi.ListView.Invoke(new SetSubItemText(this.OnSetSubItemText), new object[] { lvi.SubItems[2], diff.TotalSeconds.ToString() });
                    lvi.ListView.Invoke(new SetSubItemText(this.OnSetSubItemText), new object[] { lvi.SubItems[4], responseSize.ToString() });
                    lvi.ListView.Invoke(new SetSubItemText(this.OnSetSubItemText), new object[] { lvi.SubItems[5], binary.ToString() });
                    lvi.ListView.Invoke(new SetSubItemText(this.OnSetSubItemText), new object[] { lvi.SubItems[6], zipped.ToString() });
                }else {
                    lvi.SubItems[2].Text = diff.TotalSeconds.ToString();
                    lvi.SubItems[4].Text = responseSize.ToString();
                    lvi.SubItems[5].Text = binary.ToString();
                    lvi.SubItems[6].Text = zipped.ToString();
                }
				// This resets the response text. Parsed content only survives if SetParsedResponse
				// runs after this call.
				responseText = "N/A";
			}

			/// <summary>
			/// Stores the parsed response text; listViewCommands_SelectedIndexChanged copies it
			/// into textBoxResponse.
			/// </summary>
			public void SetParsedResponse(string content) {
				responseText = content;
			}
			#region sizes and formating
            private delegate void SetSubItemText(System.Windows.Forms.ListViewItem.ListViewSubItem lvsi, string text);
            /// <summary>
            /// The target of the Invoke calls in SetResponse, running on the UI thread.
            /// </summary>
            private void OnSetSubItemText(System.Windows.Forms.ListViewItem.ListViewSubItem lvsi, string text) {
                lvsi.Text = text;
            }
			#endregion

			/// <summary>
			/// Builds a new row on each read and remembers it in the lvi field, so only the most
			/// recently built row receives response updates.
			/// </summary>
			public ListViewItem LVI {
				get {
					ListViewItem lvi = new ListViewItem();
					
					//time of the request
					lvi.Text = requestTime.ToString("HH:mm:ss fff");
					
					//the name of the command
					lvi.SubItems.Add(commandName);
					
					//the response in seconds
					lvi.SubItems.Add("N/A");

					//the request length in bytes
					lvi.SubItems.Add(requestSize.ToString());
					
					//the response length in bytes
					lvi.SubItems.Add("N/A");

					// The binary and zipped columns stay "N/A" until SetResponse fills them.
					lvi.SubItems.Add("N/A");
					lvi.SubItems.Add("N/A");
					// The Tag links the row back to this wrapper, which the selection handler and
					// the commands table rely on.
					lvi.Tag = this;

					this.lvi = lvi;

					return lvi;
				}
			}

			#region private funcitons

			/// <summary>
			/// Returns the text of the first "command" element. If there is none, Item(0) yields
			/// null and the resulting exception is caught, so the name falls back to "?".
			/// </summary>
			private string GetCommandNameFromXmlRequest(XmlDocument req) {
				string cmd = "?";

				try {
					cmd = req.GetElementsByTagName("command").Item(0).InnerText;
				}catch{}

				return cmd;
			}
			#endregion
		}
		#endregion

		#region Datamanager wrapper class
        /// <summary>
        /// ListViewItem Tag helper class
        /// </summary>
        private class DataManagerWrapper {

			public DataManagerWrapper(DataManagerBase DataManager) {
				dm = DataManager;
			}

			public DataManagerBase dm;

			/// <summary>
			/// Builds a one-time snapshot row with name, cached count, timeout and protocol flag.
			/// The row does not update itself, so populateDMList rebuilds the list after any
			/// change.
			/// </summary>
			public ListViewItem LVI {
				get {
					ListViewItem lvi = new ListViewItem();
				
					//the name of the datamanager
					lvi.Text = dm.GetType().Name;
					
					//the count of cached objects
					lvi.SubItems.Add(dm.Count.ToString());
					
					//the lifetime in seconds
					lvi.SubItems.Add(dm.GetTimeOutValue().ToString());

					//If binary is used instead of XML
					lvi.SubItems.Add(dm.UseBinaryProtocol.ToString());

					lvi.Tag = this;

					return lvi;
				}
			}
		}
		#endregion

		#region XMLRequest events
		/// <summary>
		/// Loggs the event for when the xmlrequest starts sending the request.
		/// </summary>
		/// <param name="oXMLRequest"></param>
		/// <param name="id"></param>
		private void XMLRequest_SendingRequest(XmlDocument oXMLRequest, Guid id) {
			// create a new object that represents the lvi representation of the request
			ListViewItem lvi = new CommandWrapper(oXMLRequest, id).LVI;
			
			// add the items to list
			if (listViewCommands.InvokeRequired) listViewCommands.Invoke(new AddCommandLVI(this.OnAddCommandLVI), new object[] {lvi});
			else listViewCommands.Items.Add(lvi);

			// add commands to hashtable (stored so for repopulation of listview)
			if (!commands.Contains(id)) commands.Add(id, lvi.Tag);
		}

		private delegate void AddCommandLVI(ListViewItem lvi);

		private void OnAddCommandLVI(ListViewItem lvi) {
			listViewCommands.Items.Add(lvi);
		}

		/// <summary>
		/// Loggs the event for when the xmlrequest has recieved the response.
		/// </summary>
		/// <param name="id"></param>
		/// <param name="zipped"></param>
		/// <param name="binary"></param>
		/// <param name="size"></param>
		private void XMLRequest_RecievedResponse(Guid id, bool zipped, bool binary, long size) {
			// set the attribute of the command wrapper so that we can see the statistics (duration and size) for the response
			if (commands.Contains(id)) {
				CommandWrapper cmd = (CommandWrapper) commands[id];
				cmd.SetResponse(zipped, binary, size);
			}
		}

		/// <summary>
		/// Loggs the event for when the response has been parsed.
		/// </summary>
		/// <param name="id"></param>
		/// <param name="content"></param>
		private void XMLRequest_ParsedResponse(Guid id, string content) {
			// we set the attribute for the command wrapper's response so we can view it in the responsebox
			if (commands.Contains(id)) {
				CommandWrapper cmd = (CommandWrapper) commands[id];
				cmd.SetParsedResponse(content);
			}
		}
		#endregion

		//sets the textboxes to clear
		private void clear() {
			textBoxRequest.Text = "";
			textBoxResponse.Text = "";
			labelZipped.Text = "-";
			labelBinary.Text = "-";
			labelTime.Text = "-";
			labelResponseSize.Text = "-";
			labelRequestSize.Text = "-";
			labelDuration.Text = "-";
			labelCommand.Text = "-";
			labelTotalTime.Text = "-";
		}

		//shows the information in the details groupbox
		private void listViewCommands_SelectedIndexChanged(object sender, System.EventArgs e) {
			clear(); //reset everything

			switch (listViewCommands.SelectedItems.Count){
				case 0:
					break;

				case 1: 
					CommandWrapper cmd = (CommandWrapper) listViewCommands.SelectedItems [0].Tag;
				
					// display request and response
					textBoxRequest.Text		= cmd.RequestText;
					textBoxResponse.Text	= cmd.ResponseText;
				
					// zipped, binary and filesize
					labelZipped.Text		= cmd.Zipped.ToString();
					labelBinary.Text		= cmd.Binary.ToString();
					labelTime.Text			= cmd.RequestTime.ToString("HH:mm:ss fff");
					
					//sizes
					labelResponseSize.Text	= cmd.ResponseSize.ToString();
					labelRequestSize.Text	= cmd.RequestSize.ToString();
				
					labelDuration.Text		= cmd.TimeSpan.TotalSeconds.ToString();
				
					//command 
					labelCommand.Text		= cmd.CommandName;

					break;
			
				default:
					textBoxRequest.Text = "";
					textBoxResponse.Text = "";

					TimeSpan totalTime = new TimeSpan();
					// Each selected object is cast to CommandWrapper, the type placed in every
					// command row's Tag.
					foreach(CommandWrapper c in listViewCommands.SelectedObjects) {
						totalTime = totalTime.Add(c.TimeSpan);
					}

					labelTotalTime.Text = totalTime.TotalSeconds.ToString();
					break;
			}
		}

		#region events
		void menuItem1_Click_1(object sender, EventArgs e) {
			richTextBoxLog.Focus();
			richTextBoxLog.SelectAll();
		}

		//clears the listboxes
		private void menuItemClearCommandList_Click(object sender, System.EventArgs e) {
			textBoxRequest.Text = "";
			textBoxResponse.Text = "";
			listViewCommands.Items.Clear();
			// A new table means late responses for the cleared requests find no wrapper and are
			// dropped.
			commands = new Hashtable();
		}

		private void menuItemRefreshDataManagerList_Click(object sender, System.EventArgs e) {
			populateDMList();
		}



		/// <summary>
		/// Rebuilds every row from TMCDataManagers.Values so counts, timeouts and protocol flags
		/// are current.
		/// </summary>
		private void populateDMList() {
			listViewDataManagers.Items.Clear();
           foreach (DataManagerBase dm in TMCDataManagers.Values) {
                ctrlDebug.DataManagerWrapper wrapper = new DataManagerWrapper(dm);
				listViewDataManagers.Items.Add(wrapper.LVI);
			}
		}

		private void comboBoxFilter_SelectedIndexChanged(object sender, System.EventArgs e) {
			// The guard covers the constructor, where SelectedIndex is set before the appender
			// exists.
			if (appender != null) {
				switch (comboBoxFilter.SelectedIndex) {
					case 0:
						appender.Threshold = Level.Off;
						break;
					case 1:
						appender.Threshold = Level.Debug;
						break;
					case 2:
						appender.Threshold = Level.Info;
						break;
					case 3:
						appender.Threshold = Level.Warn;
						break;
					case 4:
						appender.Threshold = Level.Error;
						break;
					case 5:
						appender.Threshold = Level.Fatal;
						break;
				}
			}
		}

		private void textBoxRequest_KeyDown(object sender, KeyEventArgs e) {
			if (e.Control && e.KeyCode == Keys.A) {
				textBoxRequest.SelectAll();
			}
		}

		private void textBoxResponse_KeyDown(object sender, KeyEventArgs e) {
			if (e.Control && e.KeyCode == Keys.A) {
				textBoxResponse.SelectAll();
			}
		}

		/// <summary>
		/// Clear cache, Force binary and Force xml all act on the selection, so they are disabled
		/// when no data manager is selected; Refresh stays enabled.
		/// </summary>
		private void contextMenuDataManagerList_Popup(object sender, EventArgs e) {
			if (listViewDataManagers.SelectedItems.Count == 0) {
				menuItemClearDataManagerCache.Enabled = false;
				menuItemForceBinary.Enabled = false;
				menuItemForceXml.Enabled = false;
			} else {
				menuItemClearDataManagerCache.Enabled = true;
				menuItemForceBinary.Enabled = true;
				menuItemForceXml.Enabled = true;
			}
		}

		private void menuItemClearDataManagerCache_Click(object sender, EventArgs e) {
			foreach (DataManagerWrapper dmW in listViewDataManagers.SelectedObjects) {
				dmW.dm.ClearCache();
			}
			// After the caches are cleared the list is rebuilt, so the new counts show. Those
			// counts may still be above zero, as the message says.
			MessageBox.Show("Cache cleared. It is normal that the datamanagers still contains objects though.");
			populateDMList();
		}

		/// <summary>
		/// Switches every selected data manager to the binary protocol, then rebuilds the list so
		/// the Binary column shows the change.
		/// </summary>
		private void menuItemForceBinary_Click(object sender, EventArgs e) {
			foreach (DataManagerWrapper dmW in listViewDataManagers.SelectedObjects) {
				dmW.dm.UseBinaryProtocol = true;
			}
			populateDMList();
		}

		/// <summary>
		/// Switches every selected data manager back to XML, then rebuilds the list so the Binary
		/// column reads False.
		/// </summary>
		private void menuItemForceXml_Click(object sender, EventArgs e) {
			foreach (DataManagerWrapper dmW in listViewDataManagers.SelectedObjects) {
				dmW.dm.UseBinaryProtocol = false;
			}
			populateDMList();
		}
		#endregion
	}
}
