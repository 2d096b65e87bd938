/*
 * Declares the owner of the schema's drawing layers. Layers are added to it, it is attached to a
 * container control, and layers are activated by LayerType. It holds the current jaw view and
 * passes data changes and actions on. It keeps tooth bounds in a Hashtable updated through
 * OnToothBoundsChange, and answers tooth queries such as implant, deleted and valid poche mark.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.Drawing;

using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Options;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums
{
	public interface ILayerManager : IDisposable
	{
		void Add(BasicLayer layer);
		void Attach(Control container);
		void SetView(ViewType view);

		Control Container { get; set; }

		void NotifyDataChange(DataChangedEventArgs e);
		void ActivateLayer(LayerType type);

		ViewType CurrentView { get; set; }
		void InvokeAction(ActionEventArgs action);
		void OnToothBoundsChange(Hashtable toothLocations);

		Hashtable ToothBounds { get; }

		Boolean IsToothImplant(String toothName);

		Boolean IsToothDeleted(String toothName);
		Boolean IsValidPocheMark(Int32 measurement);
		Point MapToothPointToLayer(Point pt, String toothName);
		PocheDataManager PocheDataManager { get; }

		void Invalidate(Region regio);

		DrawingHelper DrawingHelper { get; }
	}
}
