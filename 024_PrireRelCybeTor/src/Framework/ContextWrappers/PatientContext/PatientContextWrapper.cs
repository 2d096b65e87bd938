/*
 * Extends the user context wrapper for UIPs that expose a patient. WrapUIP runs the base wrapping
 * and then requires IPatientContextUIP. It writes the patient name and CPR into the frame and its
 * title, and adds whichever patient menu items the UIP supplies to the frame's middle menu. A
 * KeyDown handler on the frame maps Ctrl shortcuts to clicks on those same menu items.
 */
using System.Windows.Forms;
using System.Reflection;

using log4net;

using PrireRel.CybeTor.Framework.ContextWrappers.BlankContext;
using PrireRel.CybeTor.Framework.ContextWrappers.UserContext;

namespace PrireRel.CybeTor.Framework.ContextWrappers.PatientContext
{
	/// <summary>
	/// Summary description for PatientContextWrapper.
	/// </summary>
	public class PatientContextWrapper : UserContextWrapper
	{
		private const string CONST_DATE_FORMAT_STRING = "globalDateFormatString";

		private IPatientContextUIP _iPCnt;


	    public PatientContextWrapper()
	    {
	        // Overwrites the Blank value set by the base constructor. That constructor has already
	        // run and assigned form, so the key handler can be attached here.
	        _enmMyContext = enumUIPContext.Patient;
	        form.KeyDown += new KeyEventHandler(form_KeyDown);
	    }

	    public override void WrapUIP( IUIProcess uip )
		{
			base.WrapUIP( uip );

            _iPCnt = uip as IPatientContextUIP;

			if( _iPCnt == null )
			{
				log.Fatal( "Client UIP does not implement the interface expected by the wrapper." );
				log.Fatal( "PatientContextWrapper expects client UIPs to implement: IPatientContextUIP" );
				log.Fatal( "But client UIP " + uip.GetType().ToString() + " did not implement it." );

				throw new ExpectedWrapperInterfaceNotImplementedException( 
					"Interface expected was not implemented by the client UIP [" +
					uip.FunctionID + ":" + uip.FunctionName + "]." 
					);
			}

            if( _iPCnt.PatientObject != null )
			{
				form.PatientName = _iPCnt.PatientObject.PersonFirstName + " " + _iPCnt.PatientObject.PersonLastName;
				form.CPRNo = _iPCnt.PatientObject.PersonCpr;
			}

			// Built even when PatientObject is null, in which case it uses whatever CPRNo and
			// PatientName the frame already holds, e.g. "[<cpr>: <first> <last>]".
			form.WindowTitle = "[" + form.CPRNo + ": " + form.PatientName + "]";

            // Items are added in this fixed order, Cave first, and null items are skipped.
            if (_iPCnt.MenuItemCave != null)
				form.AddMiddleMenuItem( _iPCnt.MenuItemCave );

            if (_iPCnt.MenuItemBesked != null )
				form.AddMiddleMenuItem( _iPCnt.MenuItemBesked );

			if( _iPCnt.MenuItemGenerelAnamnese != null )
				form.AddMiddleMenuItem( _iPCnt.MenuItemGenerelAnamnese );
            if (_iPCnt.MenuItemVisitation != null)
                form.AddMiddleMenuItem(_iPCnt.MenuItemVisitation);

            if( _iPCnt.MenuItemHelbredsskema != null )
                form.AddMiddleMenuItem( _iPCnt.MenuItemHelbredsskema );
        }

        private static readonly ILog log = LogManager.GetLogger(
			MethodBase.GetCurrentMethod().DeclaringType);


	    private void form_KeyDown(object sender, KeyEventArgs e)
	    {
	        // Only Ctrl combinations are handled. Cave has no shortcut, and ?. ignores any
	        // shortcut whose menu item is null.
	        if (e.Control)
	        {
	            switch (e.KeyCode)
	            {
	                case Keys.B:
	                    this._iPCnt.MenuItemBesked?.PerformClick();
	                    break;
	                case Keys.M:
	                    this._iPCnt.MenuItemGenerelAnamnese?.PerformClick();
	                    break;
	                case Keys.I:
	                    this._iPCnt.MenuItemVisitation?.PerformClick();
	                    break;
	                case Keys.H:
	                    this._iPCnt.MenuItemHelbredsskema?.PerformClick();
	                    break;
	            }
	        }
	    }
	}
}
