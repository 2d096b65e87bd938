/*
 * Shows the application's modal dialogs through MessageBox. Each caption is the configured form
 * text followed by a localized title from the shared resource pool, and each body is localized
 * text whose slots are filled with blank lines and names. Yes/No questions come back as bool,
 * while the save prompts return the DialogResult as an int so callers can tell Cancel apart.
 * ShowMessage shows a plain OK box, and the class keeps no state beyond its fixed class name.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using static PrireRel.Configuration.Statics;

namespace PrireRel.Framework
{
	/// <summary>
	/// Summary description for MessageHandler.
	/// </summary>
	public class MessageHandler : IDisposable
    {
        #region IMemberClass
        /// <summary>
        /// Fixed identifier returned by ClassName, set once in the constructor.
        /// </summary>
        private string _Name;

        private const int IDI_APPLICATION = 32512;
        private const int IDI_HAND = 32513;
        private const int IDI_QUESTION = 32514;
        private const int IDI_EXCLAMATION = 32515;
        private const int IDI_ASTERISK = 32516;
        private const int IDI_WINLOGO = 32517;

        #endregion

        #region ImportedMethods

#pragma warning disable 612, 618
        [DllImport("user32", EntryPoint = "LoadIconA")]
        private extern static IntPtr TweakedLoadIcon(int hInstance, int lpIconName);
#pragma warning restore 612, 618


        #endregion




		#region Constructors

		public MessageHandler()
		{
            _Name = "TMTUIMessageHandler";
		}

		#endregion

		#region Properties
		public string ClassName
		{
			get
			{
				return this._Name;
			}
		}
		#endregion

		#region Methods
		/// <summary>
		/// Only suppresses finalization, since the instance holds nothing that needs releasing.
		/// </summary>
		public void Dispose()
		{
			GC.SuppressFinalize(this);
		}


		#endregion

		#region PublicHandlers

		public bool LoadClinicEvents(string ClinicId, string ClinicName)
		{
			string WindowsCaption = TMCGeneralConfig.FormText + Statics.TMCResourcePool.GetString("WTL_LOAD_CLINIC_EVENTS");

			// The {0} slot gets two line breaks and then the clinic as name and id, so name North
			// and id 7 give a blank line followed by North (7).
			return MessageBox.Show(string.Format(
                Statics.TMCResourcePool.GetString("MSG_LOAD_CLINIC_EVENTS"),
                Environment.NewLine + Environment.NewLine + ClinicName + " (" + ClinicId + ")"),
                WindowsCaption,
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Asterisk).Equals(DialogResult.Yes);
		}


		public bool SearchWithoutCriteria()
		{
			string WindowsCaption = TMCGeneralConfig.FormText + Statics.TMCResourcePool.GetString("WTL_NO_PATIENT_SEARCH_CRITERIA");

            // The resource text has two slots, {0} and {1}, and each gets a blank-line break.
            return MessageBox.Show(string.Format(Statics.TMCResourcePool.GetString("MSG_NO_PATIENT_SEARCH_CRITERIA"), Environment.NewLine + Environment.NewLine, Environment.NewLine + Environment.NewLine),
                WindowsCaption,
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Exclamation).Equals(DialogResult.Yes);
		}

		public int ShouldSaveChanges()
		{
			string WindowsCaption = TMCGeneralConfig.FormText + Statics.TMCResourcePool.GetString("WTL_SAVE_CHANGES");

			// This casts the DialogResult, so Yes gives 6, No gives 7 and Cancel gives 2, and
			// callers compare against those values.
			return (int) MessageBox.Show(string.Format(Statics.TMCResourcePool.GetString("MSG_SAVE_CHANGES"), Environment.NewLine + Environment.NewLine), 
                WindowsCaption, 
                MessageBoxButtons.YesNoCancel,
                MessageBoxIcon.Exclamation);
		}


        public int ShouldSaveEventChanges()
        {
            string WindowsCaption = TMCGeneralConfig.FormText + Statics.TMCResourcePool.GetString("WTL_PATIENTEVENTS_NOT_SAVED");

            return (int)MessageBox.Show(string.Format(Statics.TMCResourcePool.GetString("MSG_PATIENTEVENTS_NOT_SAVED"), Environment.NewLine + Environment.NewLine),
                WindowsCaption,
                MessageBoxButtons.YesNoCancel,
                MessageBoxIcon.Exclamation);
        }

		public bool ShouldQuitApp()
		{
			string WindowsCaption = TMCGeneralConfig.FormText + Statics.TMCResourcePool.GetString("WTL_QUIT_APP");

			return MessageBox.Show(String.Format(Statics.TMCResourcePool.GetString("MSG_QUIT_APP"), Environment.NewLine + Environment.NewLine), WindowsCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes;
		}

		

		public void ShowMessage(string  sErr, string sHeader, int ErrorType  )
		{
			sHeader = TMCGeneralConfig.FormText + sHeader;
			// ErrorType must be a MessageBoxIcon value, such as 16 for the error icon, 48 for a
			// warning or 64 for information; the header gets the form text in front of it first.
			MessageBox.Show(sErr, sHeader, MessageBoxButtons.OK, (MessageBoxIcon) ErrorType);
		}


		public void ShowMessageAndError(string sMsg, Exception Ex, int Icon)
		{
            throw new NotSupportedException();
        }



		#endregion 
	}
}
