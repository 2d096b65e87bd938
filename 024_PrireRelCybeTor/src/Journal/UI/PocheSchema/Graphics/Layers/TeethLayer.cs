/*
 * Builds one ToothDrawing per tooth name of the current view from the active data set's
 * ToothObjects, lays them out in a row and draws them. Init rebuilds the table when the active
 * data set changes. AlignTeeth positions each tooth and reports the bounds to the manager through
 * OnToothBoundsChange, and other layers read those bounds back as ToothBounds. Implant and delete
 * actions set a flag on the tooth's ToothObject and invalidate only that tooth's rectangle.
 */
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Grid;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using System.Collections;
using System.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
	public class TeethLayer : BasicLayer
	{
		private Hashtable teeth;

		public TeethLayer(ILayerManager parent) : base (parent)
		{
			// Init runs before the event subscriptions, so teeth and their bounds exist as soon as
			// the layer is constructed.
			Init();

			// register for option changes
			parent.PocheDataManager.OptionsChanged += new OptionsChangedEventHandler(PocheDataManager_OptionsChanged);
			parent.PocheDataManager.ActiveDataSetChanged += new System.EventHandler(PocheDataManager_ActiveDataSetChanged);
		}

		private void PocheDataManager_ActiveDataSetChanged(object sender, System.EventArgs e)
		{
			// The table is rebuilt from scratch so it reflects the teeth of the new data set.
			Init();
		}

		private void PocheDataManager_OptionsChanged(object sender, OptionsChangedEventArgs e)
		{
		}

		public override void InitializeLayer()
		{
			AlignTeeth();
		}

		private void Init()
		{
			teeth = new Hashtable();
			foreach(string toothName in PocheUtils.GetToothNames(Parent.CurrentView))
			{
				AddTooth(toothName);
			}
			AlignTeeth();
		}
		
		private void AddTooth(string toothName)
		{
			// A name missing from ToothObjects reaches ToothDrawing as null.
			ToothDrawing tooth = new ToothDrawing((ToothObject)Parent.PocheDataManager.ActiveDataSet.ToothObjects[toothName], this);
			teeth[toothName] = tooth;
		}

		#region ILayer Members
	
		public override LayerType GetLayerType()
		{
			return LayerType.Teeth;
		}
		

		#endregion 
		
		#region IDrawable Members

		public override void Draw(System.Drawing.Graphics g)
		{
			foreach(ToothDrawing tooth in teeth.Values)
			{				
				tooth.Draw(g);
			}
		}
		#endregion	
		
		private void AlignTeeth()
		{
			string[] toothNames;			
			
			Hashtable htTeethBounds = new Hashtable();
			// The first tooth starts after the date, column-box and row-header columns plus 6, in
			// screen units, before mapping to world units.
			int left = GridConstants.dateColWidth + GridConstants.colBoxColWidth + GridConstants.rowHeaderColWidth + 6; 
			// conver to world space the coordinates
			left = Parent.DrawingHelper.MapLength(Transformation.World, left);
			toothNames = PocheUtils.GetToothNames(Parent.CurrentView);
                        
			// Each tooth spans three detail columns, less one. If a mapped column is 20, iwidth is
			// 59, the first centre is left + 29, and left then advances by 59.
			int iwidth = Parent.DrawingHelper.MapLength(Transformation.World, GridConstants.detColWidth) * 3 - 1; //width map length.
			for (int i = 0; i < toothNames.Length; i++)
			{
				
				string toothName = toothNames[i];
				ToothDrawing tooth = (ToothDrawing)teeth[toothName];
				// Only x varies: every tooth is centred at y 10.
				tooth.SetCenterLocation(left + iwidth / 2, 10);
				htTeethBounds[toothName] = tooth.GetClientRect();
				left += iwidth;
			}
			// notify the layer manager
			Parent.OnToothBoundsChange(htTeethBounds);
		}

		public override void NotifyResize(System.EventArgs e)
		{
			// Resizing changes the screen-to-world mapping, so positions and bounds are
			// recomputed.
			AlignTeeth();
		}

		public override void NotifyAction(ActionEventArgs e)
		{
			base.NotifyAction(e);

			// Unassigned acts as a broadcast target, so both the targeted and broadcast implant
			// actions are handled.
			if (e.Target == this.GetLayerType() || e.Target == LayerType.Unassigned)
			{
				// Both keys are checked independently, so one action can carry an implant and an
				// unimplant.
				if (e.ActionData.ContainsKey("implantTooth"))
				{
					string toothName = e.ActionData["implantTooth"] as string;
					OnToothImplant(toothName, true);
				}
				if (e.ActionData.ContainsKey("unimplantTooth"))
				{
					string toothName = e.ActionData["unimplantTooth"] as string;
					OnToothImplant(toothName, false);
				}				
			}
		}

		private void OnToothImplant(string toothName, bool isImplant)
		{
			ToothDrawing tooth = teeth[toothName] as ToothDrawing;
			// Unknown tooth names are ignored.
			if (tooth != null)
			{
				tooth.Tooth.IsImplant = isImplant;
				Invalidate(tooth.GetClientRect());
			}
		}

		protected override void OnToothDelete(string toothName, bool isDeleted)
		{
			ToothDrawing tooth = teeth[toothName] as ToothDrawing;
			if (tooth != null)
			{
				tooth.Tooth.IsDeleted = isDeleted;
				Invalidate(tooth.GetClientRect());
			}           
		}

		public ToothObject GetToothObject(string toothName)
		{
			// An unknown name gives a null entry and the property access throws.
			return ((ToothDrawing)teeth[toothName]).Tooth;
		}

		/// <summary>
		/// Disposes all tooth drawings.
		/// </summary>
		public override void Dispose()
		{
			base.Dispose ();
			// Each tooth drawing is disposed before the table is emptied.
			foreach(System.IDisposable td in teeth.Values)
			{
				td.Dispose();
			}
			teeth.Clear();
		}
	}
}
