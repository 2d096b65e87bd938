/*
 * Base for UIPs wrapped in the System context. The constructor sets that context and creates
 * default OK, Cancel and Apply commands, plus an empty list of extra menu commands that subclasses
 * add to and remove from.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Resources;

namespace PrireRel.CybeTor.Framework
{
	public abstract class SystemContextUIPBase : BaseUIP, ISystemContextUIP, IToolContextUIP
	{
		// Adding button for Ok, Cancel and apply
		private ICommand _cmdOK;
		private ICommand _cmdCancel;
		private ICommand _cmdApply;

		// Array to keeping track of dynamic menu items
		private ArrayList _emiarrDynamic;

		public SystemContextUIPBase()
		{
			setWrappingContext(enumUIPContext.System);

			_cmdOK = new CommandBase();
			_cmdCancel = new CommandBase();
			_cmdApply = new CommandBase();

			_emiarrDynamic = new ArrayList();
		}

		#region ISystemContextUIP Members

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
			// Copies the list into a new typed array on each read, so callers cannot change the
			// stored list through it.
			get { return (ICommand[])_emiarrDynamic.ToArray(typeof(ICommand)); }
		}

		public virtual bool ShowButtonsPanel { get {return true;}}

		protected virtual void AddDynamicMenuItem(ICommand cmd)
		{
			_emiarrDynamic.Add(cmd);
		}

		protected virtual void RemoveDynamicMenuItem(ICommand cmd)
		{
			_emiarrDynamic.Remove(cmd);
		}

		/// <summary>
		/// The base MinimumSize also returns the main control's size, so a UIP with a main control
		/// gets equal minimum and maximum sizes. Without one, it falls back to the base value,
		/// Size.Empty.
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
