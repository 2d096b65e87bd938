/*
 * Hosts a UIP in a MainFrame window as the root-level blank context. WrapUIP hands the UIP to the
 * base wrapper, then fills the frame's date line, size, viewport and user fields. The
 * LoggedOnUserChanged event keeps the user fields current. Subclasses reuse form and _enmMyContext
 * and overwrite the context in their own constructors, which run after this one.
 */
using System;
using System.Reflection;

using log4net;

using PrireRel.Interfaces;

namespace PrireRel.CybeTor.Framework.ContextWrappers.BlankContext
{
    /// <summary>
    /// Summary description for BlankContextWrapper.
    /// </summary>
    public class BlankContextWrapper : ContextWrapperBase
    {
		protected MainFrame form;
		protected enumUIPContext _enmMyContext;

		private IBlankContextUIP _iBCnt;


        public BlankContextWrapper()
        {
            // Subclasses overwrite this after this constructor has run.
            _enmMyContext = enumUIPContext.Blank;
            ModalLevel = enumWindowModal.None;

            form = (MainFrame)WrapperWindow;
        }

        public override void WrapUIP( IUIProcess uip )
        {
            base.WrapUIP( uip );

			form.CurrentContext = MyContext;

			// Indsat "\d." for at få tallet med punktum som fremgår af mockups
			string str = DateTime.Today.ToString( "dddd \\d. d. MMMM" );
			// Appends the week number, using the current culture's calendar week rule and first
			// weekday. In the format above, the \d escape gives a literal d, so the text reads
			// weekday, "d.", day, ".", month name, then "Uge" and the week.
			str += " Uge " + System.Windows.Forms.Application.CurrentCulture.Calendar.GetWeekOfYear(
				System.DateTime.Now.Date, 
				System.Windows.Forms.Application.CurrentCulture.DateTimeFormat.CalendarWeekRule, 
				System.Windows.Forms.Application.CurrentCulture.DateTimeFormat.FirstDayOfWeek );
			// Capitalises only the first character, because culture weekday names may start
			// lowercase.
			str = str.Substring( 0, 1 ).ToUpper() + str.Substring( 1 );
			form.DateString = str;

			form.SetFormSize( uip.MainControl.Size, uip.MinimumSize, uip.MaximumSize );
			form.DisplayInViewPort( uip.MainControl );

			_iBCnt = uip as IBlankContextUIP;
			
			
			form.UserName = uip.LoggedUserProfile.UserName;
			form.UserRolle = uip.LoggedUserProfile.RolleNames;

			uip.LoggedOnUserChanged += new EventHandler( uip_LoggedOnUserChanged );

			if( _iBCnt == null )
			{
				log.Fatal( "Client UIP does not implement the interface expected by the wrapper." );
				log.Fatal( "BlankContextWrapper expects client UIPs to implement: IBlankContextUIP" );
				log.Fatal( "But client UIP " + uip.GetType().ToString() + " did not implement it." );

				throw new ExpectedWrapperInterfaceNotImplementedException( 
					"Interface expected was not implemented by the client UIP [" +
					uip.ToString() + "]."
					);
			}
		}


		protected override ContextWrapperWindowBase CreateContextWrapperWindow()
		{
			return new MainFrame();
		}

		public override bool IsRootLevelWrapper
		{
			get
			{
				return true;
			}
		}

		public virtual enumUIPContext MyContext
		{
			get
			{
				return _enmMyContext;
			}
		}

		/// <summary>
		/// Re-reads name and roles from the wrapped UIP each time it reports a user change.
		/// </summary>
		private void uip_LoggedOnUserChanged( object sender, EventArgs e)
		{
			form.UserName = WrappedUIP.LoggedUserProfile.UserName;
			form.UserRolle = WrappedUIP.LoggedUserProfile.RolleNames;
		}

        private static readonly ILog log = LogManager.GetLogger(
			MethodBase.GetCurrentMethod().DeclaringType);
    }
}
