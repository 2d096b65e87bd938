/*
 * A drop-down-list combo box with a fixed font and flat styling, attached when its handle is
 * created. It has type-ahead search that matches the start of item text against keys typed within
 * one second of each other. Items come either from a bound DataList, which refills the box on
 * every change it reports and keeps the selection if that item survives, or from any sequence
 * passed to Populate. During a refill, SelectedIndexChanged and TextChanged are suppressed, so
 * listeners see only real selections.
 */
using System.Windows.Forms;
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using PrireRel.Data;
using PrireRel.Framework;
using System.ComponentModel;

namespace PrireRel.Controls
{
	/// <summary>
	/// Følgende skal være ændret i forhold til den den almindelig combobox's opførsel:
	/// *  ComboBox'en må kun acceptere bogstaver, tal og punktum som input.
	/// *  DropDownStyle skal være "DropDownList".
	/// *  ComboBox'en skal søge på de taste kombinationer brugeren lægger ind inden for ét sekund.
	/// </summary>
	[ToolboxItem(true),DesignTimeVisible(true)]
	public class ComboBox : System.Windows.Forms.ComboBox
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		private DataList _DataList;
		private string _PropertyNameToDisplay;
		private string _WildCardName;
		private bool skipSelectedIndexChangedFire = false;
		public void Bind(DataList DL, string PropertyNameToDisplay, string WildCardName)
		{
			// Detaches from the previously bound list first, so that after rebinding the box never
			// listens to two lists or to one list twice.
			if (_DataList != null)
			{
				_DataList.DataListChanged -= new EventHandler<DataListChangedEventArgs>(DataListChanged);
			}
			_DataList = DL;
			// Binding null leaves the box unbound, but it keeps its current items and the old
			// display and wildcard names.
			if (_DataList == null)
			{
				return;
			}
			_DataList.DataListChanged += new EventHandler<DataListChangedEventArgs>(DataListChanged);
			_WildCardName = WildCardName;
			_PropertyNameToDisplay = PropertyNameToDisplay;
			DataListChanged(null, null);
		}
		public void Bind(DataList DL, string PropertyNameToDisplay)
		{
			Bind(DL, PropertyNameToDisplay, null);
		}
		/// <summary>
		/// Shows the given items (unbinding any data list), each by its displayMember property,
		/// with SelectedValue read from its valueMember property.
		/// </summary>
		public void Populate(System.Collections.IEnumerable items, string displayMember, string valueMember)
		{
			Bind(null, null);
			// The items are copied into an ArrayList because DataSource accepts only IList or
			// IListSource, not a bare IEnumerable; the box then holds a snapshot of the sequence.
			System.Collections.ArrayList list = new System.Collections.ArrayList();
			foreach (object item in items)
			{
				list.Add(item);
			}
			DataSource = null;
			DisplayMember = displayMember;
			ValueMember = valueMember;
			DataSource = list;
		}
		private void DataListChanged(object sender, DataListChangedEventArgs args)
		{
			if (_DataList == null)
			{
				return;
			}
			skipSelectedIndexChangedFire = true;
			try
			{
				// Remembers the selection so it can be restored after the refill, but only if
				// Items.Contains still finds an equal object.
				object obj= SelectedItem;
				if (_WildCardName == null)
				{
					_DataList.Populate(this, _PropertyNameToDisplay);
				}
				else
				{
					_DataList.Populate(this, _PropertyNameToDisplay, _WildCardName);
				}
				if (obj != null)
				{
					if (Items.Count > 0)
					{
						if (Items.Contains(obj))
						{
							SelectedItem = obj;
						}
					}
				}
			}
			finally
			{
				// Resetting in finally keeps the events working again even if the refill throws.
				skipSelectedIndexChangedFire = false;
			}
		}
		protected override void OnSelectedIndexChanged(EventArgs e)
		{
			if (!skipSelectedIndexChangedFire)
			{
				base.OnSelectedIndexChanged(e);
			}
		}
		protected override void OnTextChanged(EventArgs e)
		{
			if (!skipSelectedIndexChangedFire)
			{
				base.OnTextChanged(e);
			}
		}
		#region private/static
		/// <summary>
		/// Type-ahead timer: each accepted key restarts it at 1000 ms, and its tick clears the
		/// search buffer, so keys typed less than a second apart build one search string.
		/// </summary>
		private System.Windows.Forms.Timer t = new System.Windows.Forms.Timer();
		[DllImport("user32.dll", EntryPoint = "SendMessage")]
		protected static extern int SendMessage(IntPtr hwnd, int wMsg, int wParam, int lParam);
		private string searchstring = "";
		#endregion
		#region Flat kode
		private Font internalBaseFont;
		public FlatControl ft;

		public ComboBox()
		{
			base.Font = this.CreateFontInternal();
			this.DropDownStyle = ComboBoxStyle.DropDownList;
			t.Tick+=new EventHandler(t_Tick);
			MaxDropDownItems=25;
		}

		public virtual Color CreateBorderColor()
		{
			return Color.FromArgb(55, 188, 254);
		}
		protected virtual Font CreateFont()
		{
			return new Font("Verdana", 8.0f, FontStyle.Regular);
		}
		private Font CreateFontInternal()
		{
			// CreateFont is called once and its result is cached. The first call comes from the
			// constructor, so an override runs before a derived class's constructor body.
			return internalBaseFont ?? (internalBaseFont = CreateFont());
		}
		public virtual Color CreateComboBoxButtonColor()
		{
			return Color.FromArgb(223, 243, 251);
		}
		public virtual Color CreateComboBoxButtonPressedColor()
		{
			return Color.FromArgb(182, 238, 255);
		}
		public virtual Color CreateComboBoxButtonGlyphColor()
		{
			return Color.FromArgb(28, 162, 231);
		}
		public virtual Color CreateComboBoxButtonGlyphColorSelected()
		{
			return Color.FromArgb(28, 162, 231);
		}

		public override Font Font
		{
			get
			{
				return base.Font;
			}
			set
			{
				// Any assigned font is ignored and the cached font is put back, so a different
				// look needs an override of CreateFont.
				base.Font = this.CreateFontInternal();
			}
		}

		protected override void CreateHandle()
		{
			base.CreateHandle();

			// The FlatControl is built and attached only on the first handle creation; when the
			// handle is recreated, only the border color is read again.
			if (ft == null)
			{
				ft = new FlatControl();

				ft.Style = FlatControl.FlatControlStyle.FlatStylePrireRelDentist;

				ft.GlyphColor = CreateComboBoxButtonGlyphColor();
				ft.GlyphColorSelected = CreateComboBoxButtonGlyphColorSelected();
				ft.ButtonColor = CreateComboBoxButtonColor();
				ft.ButtonPressedColor = CreateComboBoxButtonPressedColor();
				ft.BorderColor = CreateBorderColor();
				ft.Attach(this);
			}
			else
			{
				ft.BorderColor = CreateBorderColor();
			}
		}
		
		protected override void Dispose(bool disposing)
		{
			if (_DataList != null)
			{
				_DataList.DataListChanged -= new EventHandler<DataListChangedEventArgs>(DataListChanged);
			}
			base.Dispose(disposing);

			if (disposing)
			{
				if (ft != null) ft.Detach();
				if (t != null)
				{
					t.Stop();
					t.Dispose();
					t = null;
				}
				ft = null;
			}
		}
		#endregion
		private void t_Tick(object sender, EventArgs e)
		{
			searchstring="";
			t.Stop();
		}
		protected override void OnKeyPress(KeyPressEventArgs e)
		{
			int ctrlstate = Keyboard.GetKeyState(Keyboard.VirtualKeyStates.VK_LCONTROL);
			int ctrlstatee = Keyboard.GetKeyState(Keyboard.VirtualKeyStates.VK_RCONTROL);
			// When either Ctrl key reads -127 or -128 and the key is S, the press is marked
			// handled and passed on without touching the search buffer.
			if ((ctrlstate==-127 || ctrlstate==-128 || ctrlstatee==-127 || ctrlstatee==-128) && (e.KeyChar=='S' || e.KeyChar=='s'))
			{
				e.Handled=true;
				base.OnKeyPress(e);
			}
			else
			{
				if (this.DropDownStyle == ComboBoxStyle.DropDownList)
				{
	
					// Only digits, letters, space and . , / | - take part in type-ahead; other
					// keys reach the base handler unhandled.
					if (char.IsNumber(e.KeyChar) | char.IsLetter(e.KeyChar) | e.KeyChar == char.Parse(" ") | e.KeyChar == char.Parse(".") | e.KeyChar == char.Parse(",") | e.KeyChar == char.Parse("/") | e.KeyChar == char.Parse("|") | e.KeyChar == char.Parse("-"))
					{
						e.Handled = true;
						t.Stop();
						t.Interval = 1000;
						t.Start();
						searchstring+=e.KeyChar.ToString();
						// omdan til tekstfelt til sammenligning med søgestreng
						if (DataSource != null)
						{
							foreach (object o in Items)
							{
								System.Reflection.PropertyInfo p=null;
								// Item text comes from the property named by DisplayMember, then
								// from a property called Text, then from one called ToString; if
								// none of these exists, the item's ToString() is used.
								p=o.GetType().GetProperty(this.DisplayMember);
								if (p==null)
								{
									p=o.GetType().GetProperty("Text");
								}
								if (p==null)
								{
									p=o.GetType().GetProperty("ToString");
								}
								if (p!=null)
								{
									object propertyValue=p.GetValue(o,null);
									// The match is a case-insensitive prefix test, and the first
									// match in list order wins. With Bar, Beta and Best, typing
									// "b" selects Bar and then "e" selects Beta. If nothing
									// matches, the selection is unchanged.
									if (propertyValue != null && propertyValue.ToString().ToLower().StartsWith(searchstring.ToLower()))
									{
										this.SelectedItem=o;
										break;
									}
								}
								else if (o.ToString().ToLower().StartsWith(searchstring.ToLower()))
								{
									this.SelectedItem=o;
									break;
								}
							}
						}
						else
						{
							foreach (object o in Items)
							{
								string s=o.ToString();
								if (s.ToLower().StartsWith(searchstring.ToLower()))
								{
									this.SelectedItem=o;
									break;
								}
							}
						}
					}
				}
				base.OnKeyPress(e);
			}
		}
		/// <returns>true if an item's ValueMember equals value</returns>
		public bool ContainsValue(object value)
		{
			// An empty list returns false before the DataSource check, so an empty unbound box
			// does not throw.
			if (this.Items.Count == 0)
			{
				return false;
			}
			if (this.DataSource == null)
			{
				throw new NotSupportedException("please only use this function if the DataSource is set.");
			}
			// The ValueMember property is looked up by exact name on the first item's type and
			// used for every item, so all items must be of that type or derive from it, or
			// GetValue throws.
			System.Type type = this.Items[0].GetType();
			System.Reflection.PropertyInfo propertyInfo_ValueMember = null;
			foreach (System.Reflection.PropertyInfo pi in type.GetProperties())
			{
				if (pi.Name.Equals(this.ValueMember))
				{
					propertyInfo_ValueMember = pi;
					break;
				}
			}
			if (propertyInfo_ValueMember == null)
			{
				throw new NullReferenceException("Unable to get the correct propertyinfo handle from the valuename of the combobox via the first bound object.");
			}
			foreach (object o in this.Items)
			{
				// Uses the member value's Equals, so the types must agree: a boxed int 5 equals 5
				// but not 5L.
				if (propertyInfo_ValueMember.GetValue(o, null).Equals(value))
				{
					return true;
				}
			}
			return false;
		}
	}
}
