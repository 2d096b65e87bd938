/*
 * Base for UIPs wrapped in the Tool context, with OK, Cancel and Apply commands and a list of
 * extra menu commands. Unlike SystemContextUIPBase, it reads its button texts from resources, and
 * its add and remove methods are not virtual.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Resources;

namespace PrireRel.CybeTor.Framework
{
	public abstract class ToolContextUIPBase : BaseUIP, IToolContextUIP
	{
		// Adding button for Ok, Cancel and apply
		private ICommand _cmdOK;
		private ICommand _cmdCancel;
		private ICommand _cmdApply;

		// Array to keeping track of dynamic menu items
		private ArrayList _emiarrDynamic;

		#region Constructors and Initialization methods

		public ToolContextUIPBase()
		{
			_cmdCancel = new CommandBase();
			_cmdOK = new CommandBase();
			_cmdApply = new CommandBase();

			_emiarrDynamic = new ArrayList();

			setWrappingContext(enumUIPContext.Tool);

			// Setting default values for ok, cancel and apply button
			System.Resources.ResourceManager rm = new System.Resources.ResourceManager(typeof(ToolContextUIPBase));

			// Reads the texts from the resource set tied to this type; ResourceManager.GetString
			// returns null for a key that set lacks.
			_cmdOK.Text = rm.GetString("okButtonText");
			_cmdCancel.Text = rm.GetString("cancelButtonText");
			_cmdApply.Text = rm.GetString("applyButtonText");
		}

		/// <summary>
		/// These empty overrides mean a tool UIP that does not override them again does nothing
		/// when started.
		/// </summary>
		public override void startFunction() {}

		public override void startFunction(FunctionArguments args) {}

		#endregion


		#region IToolContextUIP Members

		public ICommand MenuItemOK
		{
			get {return _cmdOK;}
			set {_cmdOK = value;}
		}

		public ICommand MenuItemCancel
		{
			get {return _cmdCancel;}
			set {_cmdCancel = value;}
		}

		public ICommand MenuItemApply
		{
			get {return _cmdApply;}
			set {_cmdApply = value;}
		}

		public ICommand[] DynamicMenu
		{
			get { return (ICommand[])_emiarrDynamic.ToArray(typeof(ICommand)); }
		}

		public virtual bool ShowButtonsPanel { get {return true;}}

		protected void AddDynamicMenuItem(ICommand cmd)
		{
			_emiarrDynamic.Add(cmd);
		}

		/// <summary>
		/// ArrayList.Remove drops only the first match and ignores a command not in the list;
		/// AddDynamicMenuItem does not check for duplicates.
		/// </summary>
		protected void RemoveDynamicMenuItem(ICommand cmd)
		{
			_emiarrDynamic.Remove(cmd);
		}

		/// <summary>
		/// As in SystemContextUIPBase, the minimum and maximum sizes both follow the main control's
		/// size.
		/// </summary>
		public override Size MaximumSize {
			get
			{
				if (MainControl != null)
				{
					return MainControl.Size;
				}
				return base.MaximumSize;
			}
		}

		#endregion
	}
}
