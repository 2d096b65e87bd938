/*
 * Wraps a BitmapEditor as an answer control. Whatever the editor's Save returns is stored as the
 * value of a single Answer keyed by SKSCode. Initialize reads size and drawing settings from the
 * DQAnswer's property table into a BitmapEditorInput and hands it to the editor. SetAnswer later
 * passes a stored value's string form back to the editor's Init. Each finished editor operation
 * raises DirtyStateChanged, and input is always reported valid.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	using System;
	using System.Drawing;
	using System.Collections;
	using System.ComponentModel;
	using System.Windows.Forms;

	using PrireRel.Controls;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
	using PrireRel.CybeTor.DynamicSchema.BM;
	using PrireRel.CybeTor.Controls.BitmapEditor;
	
	public class DynamicBitmapEditor : AnswerControlBase
	{
		private PrireRel.CybeTor.Controls.BitmapEditor.BitmapEditor bitmapEditor;

		/// <summary>
		/// Set by Initialize, either from the SKSCode property (which is also copied back onto the
		/// DQAnswer) or from the DQAnswer itself.
		/// </summary>
		public string SKSCode;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public DynamicBitmapEditor()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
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
			this.bitmapEditor = new PrireRel.CybeTor.Controls.BitmapEditor.BitmapEditor();
			this.SuspendLayout();
			// 
			// bitmapEditor
			// 
			this.bitmapEditor.BackColor = System.Drawing.Color.PaleTurquoise;
			this.bitmapEditor.Dock = System.Windows.Forms.DockStyle.Fill;
			this.bitmapEditor.DockPadding.All = 1;
			this.bitmapEditor.Location = new System.Drawing.Point(0, 0);
			this.bitmapEditor.Name = "bitmapEditor";
			this.bitmapEditor.Size = new System.Drawing.Size(496, 368);
			this.bitmapEditor.TabIndex = 0;
			this.bitmapEditor.OperationDone += new System.EventHandler(this.bitmapEditor_OperationDone);
			// 
			// DynamicBitmapEditor
			// 
			this.Controls.Add(this.bitmapEditor);
			this.Name = "DynamicBitmapEditor";
			this.Size = new System.Drawing.Size(496, 368);
			this.ResumeLayout(false);

		}
		#endregion

		public override Hashtable GetAnswers()
		{
			Answer ansr = new Answer();
			ansr.Key = SKSCode;
			ansr.SKSCode = SKSCode;
			ansr.Value = this.bitmapEditor.Save();
			return new Hashtable(){{ansr.Key, ansr}} ;
		}

		public override void SetAnswer(Answer answer)
		{
			// A null Value throws here. The editor receives the ToString result of Value.
			bitmapEditor.Init(answer.Value.ToString());
		}

		public override bool IsInputValid()
		{
			return true;
		}

		public override void Initialize(DQAnswer ans)
		{
            if (ans.AnswerControlProperties["SKSCode"] != null)
            {
                try
                {
                    this.SKSCode = (string)ans.AnswerControlProperties["SKSCode"];
                    ans.SKSCode = this.SKSCode;
                }
                catch (Exception e) { }
            }
            else
            {
                this.SKSCode = ans.SKSCode;
            }

		    // Each optional setting is parsed on its own. A missing or unparsable entry leaves
		    // that setting at its current or default value and does not stop the rest.
		    if (ans.AnswerControlProperties["Width"] != null)
			{
				try
				{
					System.Int32 width = System.Int32.Parse((string)ans.AnswerControlProperties["Width"]);
					this.Width = width;
				}
				catch(Exception e) {}
			}

			if (ans.AnswerControlProperties["Height"] != null)
			{
				try
				{
					System.Int32 height = System.Int32.Parse((string)ans.AnswerControlProperties["Height"]);
					this.Height = height;
				}
				catch(Exception e) {}
			}

            BitmapEditorInput inp = new BitmapEditorInput();

			if (ans.AnswerControlProperties["BackImage"] != null)
			{
				try
				{
					inp.BackImage = (string)ans.AnswerControlProperties["BackImage"];
				}
				catch(Exception e) {}
			}
			else
			{
				// Without a BackImage property, the editor is given the fixed image name
				// "diagram1".
				inp.BackImage = "diagram1";
			}

			if (ans.AnswerControlProperties["PenWidth"] != null)
			{
				try
				{
					System.Int32 penWidth = System.Int32.Parse((string)ans.AnswerControlProperties["PenWidth"]);
					inp.PenWidth = penWidth;
				}
				catch(Exception e) {}
			}

			if(ans.AnswerControlProperties["Icons"] != null)
			{
				try
				{
					inp.Icons = (string)ans.AnswerControlProperties["Icons"];
				}
				catch(Exception e) {}
			}

			if(ans.AnswerControlProperties["PenColor"] != null)
			{
				try
				{
					// PenColor is read as a plain integer and passed to the editor unchanged.
					System.Int32 penColor = System.Int32.Parse((string)ans.AnswerControlProperties["PenColor"]);
					inp.PenColor = penColor;
				}
				catch(Exception e) {}
			}

			// Runs after all settings are gathered, because the editor receives them in this one
			// call.
			bitmapEditor.Init(inp);
		}

		private void bitmapEditor_OperationDone(object sender, System.EventArgs e)
		{
			OnDirtyStateChange();
		}
	}
}
