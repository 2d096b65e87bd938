/*
 * Runs a small dialog that reduces a current-year and a last-year balance by an amount the user
 * enters, and hands the new balances back to the caller. startFunction(args) parses the two
 * balances and then calls startFunction(), which builds ctrlCalcBalance and wires its watcher, OK,
 * Cancel and Escape handlers. The first content change marks the dialog dirty and enables OK. OK
 * recomputes both balances and raises a Successful completion. Cancel or Escape goes through
 * QueryClose and raises a Canceled completion with the balances unchanged.
 */
using PrireRel.Controls;
using PrireRel.CybeTor.Framework;
using System;
using System.Windows.Forms;
using System.Drawing;

namespace PrireRel.CybeTor.Invoice.UI.PatientDataCard
{
			/// <summary>
			/// Summary description for CalcBalanceUIP.
			/// </summary>
			public class CalcBalanceUIP : PrireRel.CybeTor.Framework.ToolContextUIPBase
			{
				private ctrlCalcBalance ctrl;
				/// <summary>
				/// Both balances stay 0 when an argument is missing or cannot be parsed.
				/// buttonOk_Click changes them in place and returns them.
				/// </summary>
				double currYearBalance = 0;
				double lastYearBalance = 0;

				public CalcBalanceUIP() : base()
				{
					FunctionID = "M0010_B";
					FunctionName = "Nedskriv";
					setModalLevel(enumWindowModal.None);
					IsDirty = false;
				}

				/// <summary>
				/// Override MaximumSize
				/// </summary>
				public override Size MaximumSize
				{
					get
					{
						return new Size(251,121);
					}
				}

				public override bool ShowButtonsPanel
				{
					get
					{
						return false;
					}
				}

				public override void OnUIPActivated()
				{
					// Relies on startFunction having already created ctrl.
					ctrl.textBoxVal.Focus();
				}
				#region public override void startFunction()
				public override void startFunction()
				{
					base.startFunction ();
					ctrl = new ctrlCalcBalance();
					MainControl = ctrl;
					MenuItemApply = null;
					ctrl.guiWatcher.ContentChanged += new EventHandler(guiWatcher_ContentChanged);
					ctrl.buttonOk.Click +=new EventHandler(buttonOk_Click);
					ctrl.buttonCancel.Click +=new EventHandler(buttonCancel_Click);
					MenuItemEscapeKey = new CommandBase();
					MenuItemEscapeKey.Click += new EventHandler(this.buttonCancel_Click);
					MenuItemCancel = null;
					MenuItemApply = null;
					MenuItemOK = null;
					// OK stays disabled until guiWatcher_ContentChanged reports the first edit.
					ctrl.buttonOk.Enabled = false;
				}

				public override void startFunction(FunctionArguments args)
				{
					// A parse failure is swallowed, so the balance keeps its previous value, which
					// is 0 at first.
					if (args["currYearBalance"]!=null)
					{
						try
						{
							currYearBalance = double.Parse(args["currYearBalance"].ToString());
						}
						catch
						{}
					}
					if (args["lastYearBalance"]!=null)
					{
						try
						{
							lastYearBalance = double.Parse(args["lastYearBalance"].ToString());
						}
						catch
						{}
					}
					// The parameterless overload runs after both balances are parsed, so the
					// control is only built at the end.
					startFunction ();
				}
				#endregion
				#region private void guiWatcher_ContentChanged(object sender, System.EventArgs e)
				private void guiWatcher_ContentChanged(object sender, EventArgs e)
				{
					IsDirty = true;
					ctrl.buttonOk.Enabled = true;
				}
				#endregion
				#region public override bool QueryClose()
				/// <summary>
				/// Yes saves through buttonOk_Click and lets the dialog close, No discards and
				/// closes, and Cancel keeps it open. A clean dialog defers to the base class.
				/// </summary>
				public override bool QueryClose()
				{
					if (IsDirty)
					{
						DialogResult result = 
							MessageBox.Show("Skal ændringen gemmes?", "", MessageBoxButtons.YesNoCancel);
						if (result == DialogResult.Yes)
						{
							buttonOk_Click(this, null);
							return true;
						}
						else if (result == DialogResult.No)
						{
							return true;
						}
						else
						{
							return false;
						}
					}
					else
					{
						return base.QueryClose();
					}
				}
				#endregion
				#region private void buttonOk_Click(object sender, System.EventArgs e)
				private void buttonOk_Click(object sender, EventArgs e)
				{
					// Every branch parses the entered text before assigning anything. Non-numeric
					// input therefore lands in the empty catch, leaves both balances unchanged,
					// raises no completion, and keeps the dialog open.
					try
					{
						// Example with current 100 and last 50: entering 30 gives last 20.
						// Entering 80 gives current 150-80=70 and last 0. Entering 200 zeroes both
						// and reports 150 with difference 50.
						if (ctrl.checkBoxCountLastYearBalance.Checked)
						{
							if (double.Parse(ctrl.textBoxVal.Text) > currYearBalance+lastYearBalance)
							{
								double realBalance = 0;
								double difference = 0;
								realBalance = currYearBalance+lastYearBalance;
								difference = double.Parse(ctrl.textBoxVal.Text)-(currYearBalance+lastYearBalance);
								currYearBalance = 0;
								lastYearBalance = 0;
								MessageBox.Show("Tandkonto nedskrevet med " + realBalance + " kr, difference: " + difference, "", MessageBoxButtons.OK);
							}
							else if (double.Parse(ctrl.textBoxVal.Text) < lastYearBalance)
							{
								lastYearBalance -= double.Parse(ctrl.textBoxVal.Text);
							}
							else
							{
								currYearBalance = currYearBalance+lastYearBalance - double.Parse(ctrl.textBoxVal.Text);
								lastYearBalance = 0;
							}
						}
						else
						{
							// Here last year is untouched. With current 100, entering 30 leaves
							// 70, and entering 120 sets current to 0 and reports 100 with
							// difference 20.
							if (double.Parse(ctrl.textBoxVal.Text) > currYearBalance)
							{
								double realBalance = 0;
								double difference = 0;
								realBalance = currYearBalance;
								difference = double.Parse(ctrl.textBoxVal.Text)-(currYearBalance);
								currYearBalance = 0;
								MessageBox.Show("Tandkonto nedskrevet med " + realBalance + " kr, difference: " + difference, "", MessageBoxButtons.OK);
							}
							else
							{
								currYearBalance -= double.Parse(ctrl.textBoxVal.Text);
							}
						}
						// Set the values
						FunctionArguments returnArgs = new FunctionArguments();
						returnArgs["currYearBalance"] = currYearBalance;
						returnArgs["lastYearBalance"] = lastYearBalance;
						// IsDirty is cleared before completing. buttonCancel_Click reads this to
						// tell whether QueryClose's Yes path already saved.
						IsDirty = false;
						OnFunctionCompletion(this,
							new FunctionCompleteEventArgs(
							enumFunctionCompletionStatus.Successful, returnArgs));
					}
					catch
					{}
				}
				#endregion
				#region private void buttonCancel_Click(object sender, System.EventArgs e)
				/// <summary>
				/// Returns the current balances with Canceled status, and only if QueryClose allows
				/// closing without the change having been saved.
				/// </summary>
				private void buttonCancel_Click(object sender, EventArgs e)
				{
					// When QueryClose answers Yes, buttonOk_Click has already raised Successful
					// and cleared IsDirty, so the early return prevents a second, Canceled
					// completion. If that save failed to parse, IsDirty stays true and Canceled is
					// raised with the old balances.
					bool wasDirty = IsDirty;
					if (QueryClose())
					{
						if (wasDirty && !IsDirty)
						{
							return;
						}
						FunctionArguments retArgs = new FunctionArguments();
						retArgs["currYearBalance"] = currYearBalance;
						retArgs["lastYearBalance"] = lastYearBalance;
						OnFunctionCompletion(this,
							new FunctionCompleteEventArgs(
							enumFunctionCompletionStatus.Canceled, retArgs));
					}
				}
				#endregion
			}
}
