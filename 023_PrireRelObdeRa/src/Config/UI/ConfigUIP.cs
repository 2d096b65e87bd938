/*
 * Runs the client configuration screen: it finds every IConfigControl type, shows one page per
 * control in a navigator list, and writes all settings through ConfigFactory on save. The type
 * list is found once and kept in a static field, but fresh control instances are created on each
 * start. Edits reported by a control's GUIWatcher mark the screen as changed and enable the save
 * button, and saving clears that state again.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using log4net;
using System.Reflection;
using PrireRel.ObdeRa.Framework;
using PrireRel.Framework;

namespace PrireRel.ObdeRa.Config.UI
{
	/// <summary>
	/// Summary description for ConfigUIP.
	/// </summary>
	public class ConfigUIP : BaseUIP 
	{
		private static ILog 
			log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
		ctrlConfig 
			ctrl;
		/// <summary>
		/// Shared by all instances and filled once, so assemblies added after the first start are
		/// not picked up.
		/// </summary>
		private static List<object> _controlTypes; 

		public ConfigUIP() 
		{
			FunctionID = "F99888";
			FunctionName = "Client configuration";
		}	

		/// <summary>
		/// 
		/// </summary>
		/// <param name="args"></param>
		public override void startFunction(FunctionArguments args)
		{
			if (_controlTypes == null)
			{
				object[] configControlTypes = ClassLoader.LoadTypes("PrireRel.ObdeRa*.dll", typeof (IConfigControl));
				_controlTypes = new List<object>();
				_controlTypes.AddRange(configControlTypes);
			}

			List<IConfigControl> controls = new List<IConfigControl>();
			foreach (object c in _controlTypes)
			{
				IConfigControl config = (IConfigControl) (Activator.CreateInstance((Type)c));
				controls.Add(config);
			}

			ctrl = new ctrlConfig();
			ctrl.Enabled = false;
			MainControl = ctrl;
			ctrl.listBoxNavigator.Items.Clear();
			List<wrapper> list = new List<wrapper>();
			// Pages appear in ascending position order; a control without a watcher never enables
			// the save button.
			foreach (IConfigControl c in controls.OrderBy(r => r.position))
			{
				list.Add(new wrapper(c));
				if (c.GUIWatcher != null)
				{
					c.GUIWatcher.ContentChanged += new EventHandler(watcher_ContentChanged);
				}
			}

			Populator.Populate(ctrl.listBoxNavigator, list, "title", "title");
			// With no pages, the handlers are never attached and the save button stays disabled.
			if (ctrl.listBoxNavigator.Items.Count == 0)
			{
				HasChanges = false;
				ctrl.buttonSave.Enabled = false;
				return;
			}

			ctrl.listBoxNavigator.SelectedIndexChanged += new EventHandler(listBoxNavigator_SelectedIndexChanged);
			ctrl.buttonSave.Click += new EventHandler(buttonSave_Click);

			ctrl.listBoxNavigator.SelectedIndex = 0;
			listBoxNavigator_SelectedIndexChanged(null, null);
			// Cleared after the first page is shown, so the screen opens with no pending changes.
			HasChanges = false;
			ctrl.buttonSave.Enabled = false;
		}

		public override void startFunction()
		{
			this.startFunction(null);
		}

		public override bool Save()
		{
			// Each page copies its edits into its config object first, because ConfigFactory.save
			// serializes those objects.
			foreach (object o in ctrl.listBoxNavigator.Items)
			{
				((IConfigControl)((wrapper)o).control).populateMemory();
			}

			ConfigFactory.save();
			HasChanges = false;
			ctrl.buttonSave.Enabled = false;

			return true;
		}

		private void buttonSave_Click(object sender, EventArgs e)
		{
			this.Save();
		}

		private void listBoxNavigator_SelectedIndexChanged(object sender, EventArgs e)
		{
			Control c = ((wrapper)ctrl.listBoxNavigator.SelectedItem).control;
			ctrl.groupBoxContent.Controls.Clear();
			ctrl.groupBoxContent.Controls.Add(c);
			c.Dock = DockStyle.Fill;
			ctrl.groupBoxContent.Text = ((wrapper)ctrl.listBoxNavigator.SelectedItem).title;
		}

		private void watcher_ContentChanged(object sender, EventArgs e)
		{
			this.HasChanges = true;
			ctrl.buttonSave.Enabled = true;
		}

		private class wrapper
		{
			private Control _c;
			private string _title;

			public Control control
			{
				get { return _c;}
			}

			public string title
			{
				get { return _title; }
			}

			public wrapper(IConfigControl c)
			{
				// The cast requires every IConfigControl to also be a Control.
				_c = (Control)c;
				_title = c.title;
			}
		}
	}
}
