namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	using System.Drawing;
	using System.ComponentModel;
	using System.Windows.Forms;

	using PrireRel.Controls;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
	using PrireRel.CybeTor.DynamicSchema.BM;

	using PrireRel.CybeTor.Framework;

	/// <summary>
	/// Hosts function "M70" inside a questionnaire.
	/// </summary>
	public class DynamicInputField : DynamicUIPHostBase
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public DynamicInputField()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			this.FunctionID = "M70";
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			// 
			// DynamicInputField
			// 
			this.Name = "DynamicInputField";
			this.Size = new System.Drawing.Size(500, 116);
		}
		#endregion

		/// <summary>
		/// The arguments are filled before the base launch so the function sees them.
		/// departmentJournal comes from the schema's data request.
		/// </summary>
		protected override IUIProcess LaunchFunction(string funcId, ScrollableControl viewPort, FunctionArguments args)
		{
			args["hidebuttons"] = false;
			args["departmentJournal"] = this.OnSchemaDataRequest("departmentJournal");
			return base.LaunchFunction (funcId, viewPort, args);
		}
	}
}
