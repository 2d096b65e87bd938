using System;
using System.Windows.Forms;

using PrireRel.Interfaces;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Options;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema
{
	/// <summary>
	/// The whole periodontal chart of screen M4003: a tool bar above the four PocheDiagrams (upper
	/// jaw facial and lingual, lower jaw lingual and facial), all sharing one PocheDataManager.
	/// Patient and Intervention are set, then Initialize makes the data manager and InitDiagrams
	/// builds the diagrams.
	/// </summary>
	public class CombinePocheDiagram : UserControl
	{
		private readonly ToolStrip toolBar;
		private readonly Panel panelDiagrams;
		private readonly PocheDiagram[] diagrams;
		private PocheDataManager _pocheDataManager;

		public CombinePocheDiagram()
		{
			toolBar = new ToolStrip();
			toolBar.Dock = DockStyle.Top;
			AddButton("Bro", ToolBarEventType.Bridge);
			AddButton("Papil", ToolBarEventType.Papil);
			AddButton("Diastema", ToolBarEventType.Diastema);
			AddButton("Furkatur", ToolBarEventType.Holes);
			AddButton("Margo", ToolBarEventType.Margo);
			AddButton("Muco", ToolBarEventType.Muco);
			AddButton("Slet tand", ToolBarEventType.DeleteTooth);
			AddButton("Implantat", ToolBarEventType.Implant);
			AddButton("Valg", ToolBarEventType.Options);
			AddButton("Nulstil", ToolBarEventType.Reset);

			panelDiagrams = new Panel();
			panelDiagrams.Dock = DockStyle.Fill;
			panelDiagrams.AutoScroll = true;

			ViewType[] views = { ViewType.UpperJaw_FrontView, ViewType.UpperJaw_RearView, ViewType.LowerJaw_RearView, ViewType.LowerJaw_FrontView };
			diagrams = new PocheDiagram[views.Length];
			for (int i = 0; i < views.Length; i++)
			{
				diagrams[i] = new PocheDiagram();
				diagrams[i].CurrentView = views[i];
				diagrams[i].Name = "pocheDiagram" + views[i];
			}
			// Docked controls stack from the last added, so they are added bottom up.
			for (int i = diagrams.Length - 1; i >= 0; i--)
			{
				diagrams[i].Dock = DockStyle.Top;
				panelDiagrams.Controls.Add(diagrams[i]);
			}

			Controls.Add(panelDiagrams);
			Controls.Add(toolBar);
		}

		private void AddButton(string text, ToolBarEventType eventType)
		{
			ToolStripButton button = new ToolStripButton(text);
			button.Tag = eventType;
			button.Click += new EventHandler(toolBarButton_Click);
			toolBar.Items.Add(button);
		}

		#region Properties

		public IPatient Patient { get; set; }

		public InterventionItem Intervention { get; set; }

		public PocheDataManager PocheDataManager
		{
			get { return _pocheDataManager; }
			set
			{
				_pocheDataManager = value;
				foreach (PocheDiagram diagram in diagrams)
					diagram.PocheDataManager = value;
			}
		}

		#endregion

		/// <summary>
		/// Makes the data manager of the patient's poche results under Intervention.
		/// </summary>
		public void Initialize(IPatient patient)
		{
			Patient = patient;
			PocheDataManager = new PocheDataManager(patient, Intervention);
		}

		/// <summary>
		/// Builds the layers and grids of the four diagrams and shows them with the default
		/// display settings.
		/// </summary>
		public void InitDiagrams()
		{
			foreach (PocheDiagram diagram in diagrams)
				diagram.Init();
			if (PocheDataManager != null)
			{
				OptionsChangedEventArgs ea = new OptionsChangedEventArgs();
				ea.NewDisplaySettings = OptionUtils.GetDefaultOptions();
				PocheDataManager.OnOptionsChange(ea);
			}
		}

		/// <summary>
		/// Saves the active data set as a poche result.
		/// </summary>
		public void SavePoche()
		{
			if (PocheDataManager != null)
				PocheDataManager.CommitChanges();
		}

		private void toolBarButton_Click(object sender, EventArgs e)
		{
			ToolBarEventArgs ea = new ToolBarEventArgs();
			ea.EventType = (ToolBarEventType)((ToolStripItem)sender).Tag;
			switch (ea.EventType)
			{
				case ToolBarEventType.Options:
					ShowOptions();
					break;
				default:
					foreach (PocheDiagram diagram in diagrams)
						diagram.toolBarEventHandler(this, ea);
					break;
			}
		}

		private void ShowOptions()
		{
			if (PocheDataManager == null)
				return;
			using (dlgPocheOptions dlg = new dlgPocheOptions())
			{
				dlg.PocheDataManager = PocheDataManager;
				dlg.DisplaySettings = PocheDataManager.ActiveDisplaySettings;
				dlg.ShowDialog(FindForm());
			}
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && _pocheDataManager != null)
			{
				_pocheDataManager.Dispose();
				_pocheDataManager = null;
			}
			base.Dispose(disposing);
		}
	}
}
