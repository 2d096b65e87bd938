/*
 * Models a small draggable handle whose vertical pixel position stands for a millimetre value
 * measured from a zero line. The measurement is sign * MapPixel2MM(Y - ZeroPoint), where the sign
 * is +1 for the lower-jaw views and -1 otherwise. A bound TextBox is kept in sync both ways: Move
 * and UpdateToGrid write the value into the box, while typing in the box or LoadFromGrid moves Y.
 * The IsUpdating flag stops a value the code itself writes from being parsed back. Listeners learn
 * of changes through Moved and Invalidated, and instances sort by X.
 */
using System;
using System.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
	public class MovableObject: IComparable
	{
		private string _location;
		private int _x;
		private int _y;
		private bool _isSelected;
		/// <summary>
		/// Half the side of the square handle: at X=10, Y=20 Rect is (7, 17, 6, 6).
		/// </summary>
		private const int SIZE = 3;
		private System.Windows.Forms.TextBox _TextBox;
		/// <summary>
		/// True only while code writes into the TextBox, so tb_TextChanged returns without
		/// re-parsing that text.
		/// </summary>
		private bool IsUpdating;
		private ViewType _currentView;

		public event System.Windows.Forms.InvalidateEventHandler Invalidated;
		public event System.EventHandler Moved;

		public MovableObject(string location)
		{
			this.Location = location;
		}
	

		public string Location
		{
			get{return _location;}
			set{_location = value;}
		}


		public int X
		{
			get{return _x;}
			set{_x = value;}
		}


		public int Y
		{
			get{return _y;}
			set{_y = value;}
		}


		public bool IsSelected
		{
			get{return _isSelected;}
			set{_isSelected=value;}
		}

		/// <summary>
		/// Pixel Y that corresponds to a measurement of 0; changing it through ZeroPoint does not
		/// move Y.
		/// </summary>
		private int _zeroPoint = 90;
		/// <summary>
		/// The measurement is computed for the prospective Y; if its magnitude exceeds 15 the whole
		/// move is dropped, leaving Y unchanged and raising no event.
		/// </summary>
		public void Move(int delta) 
		{
			//upper jaw local coordinates are inverted
			int nmm = this.GetSign() * PocheUtils.MapPixel2MM(this.Y+delta-this._zeroPoint);
			//if value is too big, ignore
			if (Math.Abs(nmm) > 15) 
			{
				return;
			}
			this.Y += delta;
			OnMove();
			// The new value is written with IsUpdating set, so the TextChanged handler does not
			// feed it back into Y.
			if (this.TextBox !=null)
			{
				this.IsUpdating = true;
				this.TextBox.Text = nmm.ToString();
				this.IsUpdating = false;
			}
		}

		private void OnMove()
		{
			if (this.Moved != null)
				this.Moved(this, new EventArgs());
		}

		public int GetMeasurement()
		{
			return GetSign() * PocheUtils.MapPixel2MM(Y - this._zeroPoint);
		}

		/// <summary>
		/// Inverse of GetMeasurement: Y = sign * MapMM2Pixels(measure) + ZeroPoint; values beyond
		/// plus or minus 15 are ignored.
		/// </summary>
		public void SetMeasurement(int measure)
		{
			if (Math.Abs(measure) > 15) 
			{
				return;
			}
			int _y = this.GetSign() * PocheUtils.MapMM2Pixels(measure) + this._zeroPoint;
			this.Y = _y;
			OnMove();
		}

		private void debug(System.Windows.Forms.TextBox tb)
		{
			if (tb == null)
				return;
			System.Windows.Forms.Panel p = (System.Windows.Forms.Panel) tb.Parent;
			int count = 0;
			Console.WriteLine("{0} > {1}", this.CurrentView, this.TextBox);
			foreach (System.Windows.Forms.Control c in p.Controls)
			{
				if (c.Name.StartsWith("+8"))
				{
					Console.WriteLine("{0}: {1} : {2}: {3} ", ++count, c.Name, c, c.Tag);
				}
			}
		}

		public Point Point
		{
			get{return new Point(this.X, this.Y);}
		}
		/// <summary>
		/// A selected handle is filled aqua with a blue outline; otherwise only a black outline is
		/// drawn.
		/// </summary>
		public void Draw(System.Drawing.Graphics g) 
		{
			if (this.IsSelected) 
			{
				g.FillRectangle(Brushes.Aqua, this.Rect);
				g.DrawRectangle(Pens.Blue, this.Rect);
			}
			else 
			{
				g.DrawRectangle(Pens.Black, this.Rect);	
			}
						
		}

		public Rectangle Rect
		{
			get { return new Rectangle(this.X-SIZE, this.Y-SIZE, SIZE*2, SIZE*2);}
		}

		/// <summary>
		/// Detaches from any previously bound box first, so at most one box drives Y; passing null
		/// leaves the object unbound.
		/// </summary>
		public void DataBind(System.Windows.Forms.TextBox tb)
		{
			if (this.TextBox !=null)
			{
				this.TextBox.TextChanged -= new System.EventHandler(tb_TextChanged);
				this.TextBox = null;
			}
			
			if (tb == null) 
			{
				Console.WriteLine("MovableObject.DataBind is called with no textbox");
				return;
			}
			tb.TextChanged += new System.EventHandler(tb_TextChanged);
			this.TextBox = tb;
		}

		/// <summary>
		/// Parse failures such as empty or non-numeric text are caught and written to the console,
		/// and Y stays as it was.
		/// </summary>
		private void tb_TextChanged(object sender, EventArgs e)
		{
			//need to update Y to reflect changes made to tb
			try 
			{
				if (this.IsUpdating)
					return;

				//changes from textbox multiplied by sign ==> change in pixel
				int mm = PocheUtils.MapMM2Pixels (int.Parse(this.TextBox.Text) * GetSign());
				this.Y = mm+this._zeroPoint;
				this.Invalidate();
				
				if (this.Moved != null)
				{
					this.Moved(this, new EventArgs());
				}
			}
			catch (Exception er)
			{
				Console.Write(er);
			}
		}

		public System.Windows.Forms.TextBox TextBox
		{
			get{ return this._TextBox;}
			set{this._TextBox = value;}
		}

		/// <summary>
		/// The invalidated area is the handle's current Rect.
		/// </summary>
		public void Invalidate()
		{
			if (this.Invalidated != null) 
			{
				System.Windows.Forms.InvalidateEventArgs e = new System.Windows.Forms.InvalidateEventArgs(this.Rect);
				this.Invalidated(this, e);
			}		
		}

		public ViewType CurrentView
		{
			get { return this._currentView;}
			set { this._currentView = value;}
		}

		/// <summary>
		/// Lower-jaw views count downward as positive; all other views use -1, so their
		/// measurements are inverted.
		/// </summary>
		private int GetSign()
		{			
			if (this.CurrentView == ViewType.LowerJaw_FrontView ||
				this.CurrentView == ViewType.LowerJaw_RearView
				) 
			{
				return 1;
			}
			return -1;
		}

		/// <summary>
		/// Empty text puts the handle on the zero line; parse errors are caught and logged.
		/// </summary>
		public void LoadFromGrid()
		{
			if (this.TextBox != null) 
			{
				try 
				{
					int _y = 0;
					if (TextBox.Text.Length>0) 
					{
						_y = PocheUtils.MapMM2Pixels(int.Parse(this.TextBox.Text)* this.GetSign());
					}
					this.Y = _y+this._zeroPoint;
					this.Invalidate();
				}
				catch(Exception err)
				{
					Console.Write(err);
				}
			}
			else
				Console.WriteLine("MovableObject.LoadFromGrid is called without databinding properly.");
		}

		public void UpdateToGrid()
		{
			if (this.TextBox !=null)
			{
				try
				{
					this.IsUpdating = true;
					this.TextBox.Text = (this.GetSign() * PocheUtils.MapPixel2MM(Y - this._zeroPoint)).ToString();
					this.IsUpdating= false;
				}
				catch(Exception err)
				{
					Console.Write(err);
				}
			}
		}

		public int ZeroPoint
		{
			get{ return this._zeroPoint;}
			set {
				this._zeroPoint = value;
			}
		}
		#region IScaleableObject Members
				
		public PocheObjectTypes GetPocheType()
		{
			return PocheObjectTypes.MovableObject;
		}

		public object GetDataValue()
		{
			return this;
		}

		#endregion

		#region IComparable Members

		/// <summary>
		/// Orders by X ascending, so a sorted list runs left to right; the argument must be a
		/// MovableObject.
		/// </summary>
		public int CompareTo(object obj)
		{
			MovableObject o = (MovableObject)obj;
			return this.X.CompareTo(o.X);
		}

		#endregion
	}
}
