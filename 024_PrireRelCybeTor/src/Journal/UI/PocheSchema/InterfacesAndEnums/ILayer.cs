using System;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums
{
	/// <summary>
	/// One drawing layer; IComparable lets the manager sort layers, and ZOrder is available as the
	/// sort key.
	/// </summary>
	public interface ILayer : IDisposable, IComparable
	{
		event DataChangedEventHandler DataChanged;
		event RegionInvalidateEventHandler Invalidated;
		event CursorChangedEventHandler CursorChanged;

		/// <summary>
		/// Mouse, paint and resize calls are forwarded by the manager, not read from a control by
		/// the layer.
		/// </summary>
		void NotifyMouseUp(MouseEventArgs e);
		void NotifyMouseDown(MouseEventArgs e);
		void NotifyMouseMove(MouseEventArgs e);
		void NotifyMouseWheel(MouseEventArgs e);
		void NotifyPaint(PaintEventArgs e);

		void NotifyDataChange(DataChangedEventArgs e);
		void NotifyAction(ActionEventArgs e);
		void NotifyResize(EventArgs e);

		/// <summary>
		/// Called when the jaw view changes, so a layer can redraw for it.
		/// </summary>
		void NotifyViewChange(ViewType newView);

		/// <summary>
		/// Activation is separate from Visible; only the active layer is expected to take input.
		/// </summary>
		void Activate();
		void DeActivate();
		LayerType GetLayerType();
		Rectangle GetBounds();
		void SetCursor(Cursor c);
		/// <summary>
		/// Bounds are set by the manager in the host's coordinates.
		/// </summary>
		void SetBounds(Int32 x, Int32 y, Int32 w, Int32 h);

		Boolean Visible { get; set; }
		Boolean IsActive { get; set; }
		Boolean IsDirty { get; set; }
		/// <summary>
		/// The owning manager; settable so Add can attach the layer.
		/// </summary>
		ILayerManager Parent { get; set; }

		void InitializeLayer();
		MenuItem[] GetActionMenu();
		/// <summary>
		/// Identifies this layer instance apart from its LayerType.
		/// </summary>
		Guid InstanceId { get; }
		Int32 ZOrder { get; set; }
		/// <summary>
		/// Draws on a supplied Graphics, as used by NotifyPaint and printing.
		/// </summary>
		void Draw(System.Drawing.Graphics g);
		/// <summary>
		/// Commands are plain strings; a layer ignores ones it does not know.
		/// </summary>
		void InvokeCommand(String command);
		void Invalidate(Rectangle rect);
		void Invalidate(Region r);
	}

	/// <summary>
	/// Values are explicit, so they can be stored and compared; 0 means unassigned.
	/// </summary>
	public enum LayerType
	{
		Unassigned = 0,
		CementLine = 1,
		HorizontalGuideLines = 2,
		Teeth = 3,
		Papil = 4,
		Bridge = 5,
		Poche = 6,
		MargoGingival = 7,
		MucoGingival = 8,
		Holes = 9,
		Diastema = 10,
		ToothAction = 11
	}

	/// <summary>
	/// Enumerations 
	/// </summary>
	public enum ViewType
	{
		/// <summary>
		/// No explicit values; reordering changes stored view numbers.
		/// </summary>
		UpperJaw_FrontView,
		UpperJaw_RearView,
		LowerJaw_FrontView,
		LowerJaw_RearView
	}

	/// <summary>
	/// Explicit values from 0; Invalid is last at 15, so a range check on it must move if members
	/// are added.
	/// </summary>
	public enum PocheObjectTypes
	{
		Margo = 0,/**!< Margo Enum value*/
		Muco = 1, /**!< Muco Enum value */
		Poche = 2,/**!< Poche Enum value */
		Bridge = 3,/**!< Bridge Enum value */
		Tooth = 4,/**!< Tooth Enum value */
		Papil = 5,/**!< Papil Enum value */
		Diastema = 6,/**!< Diastema Enum value */
		ContourPoint = 7,/**!< ContourPoint Enum value */
		MovableObject = 8,/**!< Movable objects (papil, diastema, bridge and visual measurement points )Enum value */
		Losning = 9,/**!< Losning Enum value */
		Fastetab = 10,/**!< Fastetab Enum value */
		Blodning = 11,/**!< Blodning Enum value */
		Plak = 12,/**!< Plak Enum value */
		Pus = 13,/**!< Pus Enum value */
		Hole = 14,/**!< Hole Enum value */
		Invalid = 15/**!< Invalid Enum value */
	}
}
