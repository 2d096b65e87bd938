using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

/// <summary>
/// Hosts one optional header control above a scrolling area of stacked controls. The header panel
/// is docked to the top and the repeater fills the rest.
/// </summary>
public class ControlHolder : System.Windows.Forms.UserControl
{
	


	#region Windows Form Designer generated code
	internal System.Windows.Forms.Panel PanelHeader;
	internal System.Windows.Forms.Panel PanelRepeater;

	private System.ComponentModel.IContainer components = null;

	public ControlHolder()
	{
		//This call is required by the Windows.Forms Designer.
		InitializeComponent();

		// Runs after InitializeComponent because it changes panels that are created there.
		Init();
	}

	//Form overrides dispose to clean up the component list.
	protected override void Dispose(bool disposing)
	{
		if (disposing)
		{
			if (components != null)
			{
				components.Dispose();
			}
		}
		base.Dispose(disposing);
	}

	//Required by the Windows Form Designer
	//NOTE: The following procedure is required by the Windows Form Designer
	//It can be modified using the Windows Form Designer.  
	//Do not modify it using the code editor.
	[System.Diagnostics.DebuggerStepThrough()]
	private void InitializeComponent()
	{
		this.PanelHeader = new System.Windows.Forms.Panel();
		this.PanelRepeater = new System.Windows.Forms.Panel();
		this.SuspendLayout();
		//
		//PanelHeader
		//
		this.PanelHeader.BackColor = System.Drawing.Color.Transparent;
		this.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top;
		this.PanelHeader.Location = new System.Drawing.Point(0, 0);
		this.PanelHeader.Name = "PanelHeader";
		this.PanelHeader.Size = new System.Drawing.Size(592, 24);
		this.PanelHeader.TabIndex = 0;
		//
		//PanelRepeater
		//
		this.PanelRepeater.AutoScroll = true;
		this.PanelRepeater.BackColor = System.Drawing.Color.Transparent;
		this.PanelRepeater.Dock = System.Windows.Forms.DockStyle.Fill;
		this.PanelRepeater.Location = new System.Drawing.Point(0, 24);
		this.PanelRepeater.Name = "PanelRepeater";
		this.PanelRepeater.Size = new System.Drawing.Size(592, 360);
		this.PanelRepeater.TabIndex = 1;
		//
		//ControlHolder
		//
		this.BackColor = System.Drawing.SystemColors.Control;
		this.Controls.Add(this.PanelRepeater);
		this.Controls.Add(this.PanelHeader);
		this.Name = "ControlHolder";
		this.Size = new System.Drawing.Size(592, 384);
		this.ResumeLayout(false);
	}

	#endregion

	private void Init()
	{
		// The header takes no space until a header control is assigned.
		PanelHeader.Height = 0;
		PanelRepeater.AutoScroll = true;
	}



	/// <summary>
	/// Only the first control in the header panel counts as the header. The getter returns null
	/// when there is none.
	/// </summary>
	public System.Windows.Forms.Control HeaderControl
	{
		get
		{
			if (this.PanelHeader.Controls.Count > 0)
			{
				return this.PanelHeader.Controls[0];
			}
			else
			{
				return null;
			}
		}
		set
		{ 
			// Hvis der ikke er nogen, og vaerdien er null, goer vi ingenting
			if (this.PanelHeader.Controls.Count == 0)
			{
				if (value == null)
				{
					return;
				}
			}
			else
			// Hvis vaerdien er den samme, goer vi ingenting
			{
				// Assigning the current header again does nothing, so its layout is not reset.
				if (value == this.PanelHeader.Controls[0])
				{
					return;
				}
			}

			// Set
			if (value == null)
			{
				// Drop header
				this.PanelHeader.Controls.Clear();
				// Collapses the header area so the repeater moves up to the top.
				this.PanelHeader.Height = 0;
			}
			else
			{
				// Tilfoej vaerdien
				this.PanelHeader.Controls.Clear();
				this.PanelHeader.Controls.Add(value);
				// The height is read before docking. Setting DockStyle.Fill first would size the
				// control to the panel's current height, which can be 0.
				this.PanelHeader.Height = value.Height;
				value.Dock = DockStyle.Fill;
			}
		}
	}

	public Control.ControlCollection RepeatedControls
	{
		get
		{
			return this.PanelRepeater.Controls;
		}
		// Replaces all repeated controls in one layout pass. Unlike AddControl, controls added
		// here keep their own Dock setting.
		set
		{
			// Tving scrollbaren fra
			this.PanelRepeater.SuspendLayout();
			Control[] items = new Control[value.Count];
			value.CopyTo(items, 0);
			this.PanelRepeater.Controls.Clear();

			foreach (Control c in items)
			{
				this.PanelRepeater.Controls.Add(c);
			}

			this.PanelRepeater.ResumeLayout();
		}
	}

	public void AddControl(Control c)
	{
		this.PanelRepeater.Controls.Add(c);
		// Docking to Top stacks the repeated controls vertically, so the repeater scrolls instead
		// of overlapping them.
		c.Dock = DockStyle.Top;
	}
	public void RemoveControl(Control c)
	{
		// Removing a control that is not in the repeater does nothing.
		if (PanelRepeater.Controls.Contains(c))
		{
			PanelRepeater.Controls.Remove(c);
		}
	}
	public void RemoveControlAt(int i)
	{
		// An index past the last control does nothing.
		if (!(i > PanelRepeater.Controls.Count - 1))
		{
			PanelRepeater.Controls.RemoveAt(i);
		}
	}
}
