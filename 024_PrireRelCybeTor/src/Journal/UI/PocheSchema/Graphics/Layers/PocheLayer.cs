/*
 * Owns the three poche lines, keyed by option index 0, 1 and 2, each with its own pen colour and
 * PocheOption. It keeps them following the margo line through three routes: NotifyDataChange from
 * the MargoGingival layer, OnMargoChange with a list of contour points, and MeasurementChanged on
 * the margo MeasureObject subscribed in DataBind. Every route passes the tooth's location and its
 * ".1", ".2" and ".3" points to each line's ApplyRootChange. DataBind must run again when the
 * active data set or view changes, so the subscription follows the current measure object.
 */
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Grid;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Options;
using System.Collections;
using System.Drawing;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
	public class PocheLayer : BasicLayer
	{
		private Hashtable htPocheLines;
		private MeasureObject _margoDataObject;
		
		public PocheLayer(ILayerManager parent) : base(parent)
		{
			// create 3 poche lines
			htPocheLines = new Hashtable(3);
			// The keys 0..2 are the same values stored in PocheOption.index, which lets
			// ApplyOption locate the line from an option.
			AddPocheLine(new System.Drawing.Pen(GridConstants.poche1Color), 0);
			AddPocheLine(new System.Drawing.Pen(GridConstants.poche2Color), 1);
			AddPocheLine(new System.Drawing.Pen(GridConstants.poche3Color), 2);
		}

		private void AddPocheLine(Pen drawingPen, int optionIndex)
		{
			// create a poche drawing, init and store it
			PocheLineDrawing pocheLine = new PocheLineDrawing(Parent, this);
			pocheLine.Pen = drawingPen;
			pocheLine.PocheOptionObject = new PocheOption(PocheObjectTypes.Poche);
			pocheLine.PocheOptionObject.index = optionIndex;
			// Hashtable.Add throws if the same index is added twice.
			htPocheLines.Add(optionIndex, pocheLine);
		}

		public void DataBind()
		{
			foreach (PocheLineDrawing pocheLine in htPocheLines.Values)
			{
				pocheLine.DataBind();
			}
			if (_margoDataObject != null)
			{
				// The handler is detached from the previously bound object before rebinding, so it
				// does not keep updating these lines.
				_margoDataObject.MeasurementChanged -= new MeasurementChangedEventHandler(margo_MeasurementChanged);
			}
			// The result is used without a null check, so the active data set must hold a margo
			// measure for the current view.
			_margoDataObject = Parent.PocheDataManager.ActiveDataSet.GetMeasureObject(PocheObjectTypes.Margo, Parent.CurrentView);
			_margoDataObject.MeasurementChanged += new MeasurementChangedEventHandler(margo_MeasurementChanged);

		}

		public void LoadFromGrid()
		{
			foreach (PocheLineDrawing pocheLine in htPocheLines.Values)
			{
				pocheLine.Refresh();
			}
		}

		public PocheLineDrawing GetPocheLine(int optionIndex)
		{
			// A missing key yields null from the Hashtable, and the cast passes null through.
			return (PocheLineDrawing)htPocheLines[optionIndex];
		}

		public void ApplyOption(PocheOption opt)
		{
			PocheLineDrawing pocheLine = GetPocheLine(opt.index);
			// Options whose index matches no line are ignored.
			if (pocheLine != null)
			{
				pocheLine.PocheOptionObject = opt;
			}
		}

		#region ILayer Members
	
		public override LayerType GetLayerType()
		{
			return LayerType.Poche;
		}

		public override void InitializeLayer()
		{			
			base.InitializeLayer();
		}

		protected override void OnToothDelete(string toothName, bool isDeleted)
		{
			base.OnToothDelete(toothName, isDeleted);
		}

		public override void NotifyDataChange(DataChangedEventArgs e)
		{
			// A null Layer passes this filter. Only events from a known non-margo layer are
			// skipped.
			if (e.Layer != null && e.Layer.GetLayerType() != LayerType.MargoGingival) 
			{ // we are interested in talking ONLY with margolayer
				return;
			}		    

			// Data of any other type, and contour points that are not teeth, leave the lines
			// unchanged.
			if (e.NewData is ContourPoint)
			{
				ContourPoint margo = (ContourPoint)e.NewData;
				if (margo.IsTooth())
				{
					foreach(System.Collections.DictionaryEntry deLine in htPocheLines)
					{
						((PocheLineDrawing)deLine.Value).ApplyRootChange(margo.Location, margo.GetPoint(margo.Location + ".1"), margo.GetPoint(margo.Location + ".2"), margo.GetPoint(margo.Location + ".3"));
					}
				}
			}
		}
		#endregion 

		/// <summary>
		/// This method handles all the necessary updates when the margo line changes
		/// </summary>
		/// <param name="alContourPoints"></param>
		public void OnMargoChange(ArrayList alContourPoints)
		{
			// A null list means no change.
			if (alContourPoints == null)
			{
				return;
			}

			foreach (ContourPoint cp in alContourPoints)
			{
				if (cp.IsTooth())
				{
					foreach(System.Collections.DictionaryEntry deLine in htPocheLines)
					{
						((PocheLineDrawing)deLine.Value).ApplyRootChange(cp.Location, cp.GetPoint(cp.Location + ".1"), cp.GetPoint(cp.Location + ".2"), cp.GetPoint(cp.Location + ".3"));
					}
				}
			}
		}
		
		#region IDrawable Members

		public override void Draw(System.Drawing.Graphics g)
		{
			// Draw the 3 poche lines
			foreach(PocheLineDrawing pocheLine in htPocheLines.Values)
			{
				pocheLine.Draw(g);
			}
		}
		
		/// <summary>
		/// Disposes all lines.
		/// </summary>
		public override void Dispose()
		{
			base.Dispose ();
			// The base layer is disposed first, then each line, and the table is emptied.
			foreach(System.IDisposable disposableLine in htPocheLines.Values)
			{
				disposableLine.Dispose();
			}
			htPocheLines.Clear();
		}
		
        /// <summary>
		/// Margo has been modified - update the poche lines.
        /// </summary>
		private void margo_MeasurementChanged(object sender, MeasurementChangedEventArgs e)
		{
			// This assumes Parent is a LayerManager whose MargoGingival layer is a GumContourLayer
			// holding a point for e.ToothName. Otherwise cpMargo is null and the next call throws.
			ContourPoint cpMargo = ((((LayerManager)this.Parent).layers.GetLayer(LayerType.MargoGingival) as GumContourLayer).htcp[e.ToothName]) as ContourPoint;
			foreach(System.Collections.DictionaryEntry deLine in htPocheLines)
			{
				((PocheLineDrawing)deLine.Value).ApplyRootChange(cpMargo.Location, cpMargo.GetPoint(cpMargo.Location + ".1"), cpMargo.GetPoint(cpMargo.Location + ".2"), cpMargo.GetPoint(cpMargo.Location + ".3"));
			}
		}

		#endregion
	}
}
