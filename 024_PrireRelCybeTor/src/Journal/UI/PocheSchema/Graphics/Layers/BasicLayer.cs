using System;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{			
	/// <summary>
	/// Base for chart layers. Every hook does nothing by default, and bounds follow the parent
	/// container.
	/// </summary>
	public abstract class BasicLayer: ILayer
	{
		public event DataChangedEventHandler DataChanged;
		public event RegionInvalidateEventHandler Invalidated;
		public event CursorChangedEventHandler CursorChanged;

		private int _oldZOrder;

		private bool _visible;		
		private bool _isActive;
		private bool _isDirty;
		private ILayerManager _parent;
		private int _zOrder;
		
		private int _x;
		private int _y;
		private int _width;
		private int _height;
		private System.Guid _instanceId;

		/// <summary>
		/// Every instance gets a fresh Guid, because the public constructor chains to this one.
		/// </summary>
		private  BasicLayer() 
		{
			_instanceId = System.Guid.NewGuid();
		}

		public BasicLayer(ILayerManager parent) : this()
		{
			Parent = parent;
			// Layers start visible but inactive.
			Visible = true;
		}

		#region Event Notification Code. Override when necessary.

		public virtual void NotifyMouseUp(System.Windows.Forms.MouseEventArgs e)
		{

		}
		public virtual void NotifyMouseDown(System.Windows.Forms.MouseEventArgs e)
		{

		}

		public virtual void NotifyMouseMove(System.Windows.Forms.MouseEventArgs e)
		{

		}

		public virtual void NotifyMouseWheel(System.Windows.Forms.MouseEventArgs e)
		{

		}

		/// <summary>
		/// Draws whether or not the layer is visible; LayerCollection filters on Visible.
		/// </summary>
		public void NotifyPaint(System.Windows.Forms.PaintEventArgs e)
		{
			Draw(e.Graphics);			
		}

		public virtual void NotifyDataChange(DataChangedEventArgs e)
		{

		}

		public virtual void NotifyAction(ActionEventArgs e)
		{
			//action can be targeted against layer-type or specific layer instance
			//check if action was for this layer.
			if (e.Target == this.GetLayerType() || e.Target == LayerType.Unassigned)
			{
				if (e.ActionData.ContainsKey("deleteTooth"))
				{
					string tooth = e.ActionData["deleteTooth"] as String;
					this.OnToothDelete(tooth, true);
				}
				if (e.ActionData.ContainsKey("undeleteTooth"))
				{
					string tooth = e.ActionData["undeleteTooth"] as String;
					this.OnToothDelete(tooth, false);
				}
			}
		}

		/// <summary>
		/// Bounds always fill the container from its origin, so Parent and Parent.Container must be
		/// set.
		/// </summary>
		public virtual void NotifyResize(EventArgs e)
		{
			int w = this.Parent.Container.Width ;
			int h = this.Parent.Container.Height ;
			this.SetBounds(0,0,w,h);
		}
		#endregion

		public virtual void NotifyViewChange(ViewType newView) 
		{
		}


		/// <summary>
		/// ZOrder 1000 puts the active layer above the others once sorted. The saved order is kept
		/// only when it is not already 1000, so calling Activate twice does not lose it.
		/// </summary>
		public virtual void Activate()
		{
			IsActive = true;
			if (ZOrder != 1000) 
				_oldZOrder = ZOrder;
			ZOrder = 1000;
		}

		public virtual void DeActivate()
		{			
			IsActive = false;
			// Restores the saved order. If none was saved (0), the current ZOrder stays.
			ZOrder = (this._oldZOrder >0 ? this._oldZOrder : this.ZOrder);
		}

		public virtual LayerType GetLayerType()
		{
			return LayerType.Unassigned;
		}

		public virtual Rectangle GetBounds()
		{
			return new Rectangle(X,Y,Width,Height);
		}

		public virtual void SetBounds(int x, int y, int w, int h)
		{
			X = x;
			Y = y;
			Width = w;
			Height =h;
		}

		public virtual bool Visible
		{
			get{return _visible;}
			set
			{
				_visible = value;
			}
		}

		public virtual bool IsActive
		{
			get{return _isActive;}
			set
			{
				_isActive = value;
			}
		}

		public bool IsDirty
		{
			get{return _isDirty;}
			set{_isDirty=value;}
		}

		public ILayerManager Parent
		{
			get{return _parent;}
			set{_parent = value;}
		}
		virtual public void InitializeLayer() 
		{
			//do nothing
		}

		public virtual MenuItem[] GetActionMenu() { return null;}

		public System.Guid InstanceId
		{
			get {return this._instanceId;}
		}

		public int ZOrder 
		{
			get {return _zOrder; }
			set {_zOrder = value;}
		}

		public virtual void Draw(System.Drawing.Graphics g)
		{

		}

		public virtual  void InvokeCommand(string command)
		{
		}

		protected void OnDataChange()
		{
			if (DataChanged!=null) 
			{
				DataChangedEventArgs e = new DataChangedEventArgs();
				DataChanged(this,e);
			}
		}
		protected virtual void OnToothDelete(String toothName, bool isDeleted) 
		{
		}



		public int X
		{
			get{ return this._x;}
			set{this._x = value;}
		}


		public int Y
		{
			get{return _y;}
			set{_y=value;}
		}


		public int Width
		{
			get{return _width;}
			set{_width=value;}
		}

		public int Height
		{
			get{return _height;}
			set{_height = value;}
		}
	
		public virtual void Dispose()
		{
		}

		/// <summary>
		/// Called by the Layer to update with layermanager that
		/// it needs to be redrawn. Will be responded to by the LayerManager by calling invalidate?
		/// </summary>
		/// <param name="rect">The bounds of the invalidated region</param>
		public void Invalidate(Rectangle rect)
		{
			if(Invalidated != null)
			{
				Invalidated(this,new RegionInvalidateEventArgs(rect));
			}
		}

		/// <summary>
		/// Called by the Layer to update with layermanager that
		/// it needs to be redrawn. Will be responded to by the LayerManager by calling invalidate?
		/// </summary>
		protected void Invalidate()
		{			
			if(Invalidated != null)
			{
				Invalidated(this,new RegionInvalidateEventArgs());
			}
		}
		/// <summary>
		/// Called by the Layer to update with layermanager that
		/// it needs to be redrawn. Will be responded to by the LayerManager by calling invalidate?
		/// </summary>
		/// <param name="r">The invalidated region</param>
		public void Invalidate(Region r)
		{
			if(Invalidated != null)
			{
				Invalidated(this,new RegionInvalidateEventArgs(r));
			}
		}

		/// <summary>
		/// Called by the Layer to update that cursor has changed. 
		/// The LayerManager responds to this event and changes the cursor
		/// shape to the new one.
		/// </summary>
		/// <param name="c">New cursor.</param>
		public void SetCursor(Cursor c)
		{			
			if (CursorChanged != null) 
			{
				CursorChanged(this,new CursorChangedEventArgs(c));
			}
		}

		public virtual void NotifyToothPisitionChange()
		{
		}

		#region IComparable Members

		/// <summary>
		/// Anything that is not an ILayer compares as equal.
		/// </summary>
		public int CompareTo(object obj)
		{
			ILayer l = obj as ILayer;
			if (l != null) 
			{
				return this.ZOrder.CompareTo(l.ZOrder);
			}
			return 0;
		}
		#endregion
	}
}
