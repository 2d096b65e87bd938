using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.HelpText.DL;

namespace PrireRel.ObdeRa.Framework
{
	/// <summary>
	/// Finds the help text of a control of a window. The texts are read from the server once, on
	/// the first request, and kept by name.
	/// </summary>
	public class HelpManager
	{
		private readonly HelpTextDataManager _dataManager;
		private Dictionary<string, string> _texts;

		public HelpManager(HelpTextDataManager dataManager)
		{
			_dataManager = dataManager;
		}

		/// <summary>
		/// The name a help text is stored under: the function id and the control's name joined by
		/// a dot.
		/// </summary>
		public static string GenerateName(string functionId, Control c)
		{
			return functionId + "." + c.Name;
		}

		public static string GenerateName(BaseUIP uip, Control c)
		{
			return GenerateName(uip.FunctionID, c);
		}

		/// <summary>
		/// The help text of the control in the window, or null where there is none.
		/// </summary>
		public string GetHelpText(BaseUIP uip, Control c)
		{
			if (_texts == null)
			{
				_texts = new Dictionary<string, string>();
				foreach (HelpTextObject hto in _dataManager.GetDataList())
				{
					if (hto.Name != null)
					{
						_texts[hto.Name] = hto.Text;
					}
				}
			}
			string text;
			return _texts.TryGetValue(GenerateName(uip, c), out text) ? text : null;
		}
	}
}
