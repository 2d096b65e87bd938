/*
 * Handles tooth commands. InvokeCommand stores a command name. Mouse moves hit-test the manager's
 * ToothBounds to track and outline the tooth under the cursor. A mouse-up on that tooth sends an
 * ActionEventArgs through the manager that flips its deleted or implant state. Nothing happens
 * unless the layer is active, and moves are ignored until a command has been stored.
 */
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
	public class ToothActionLayer : BasicLayer
	{
		private string selectedToothName;
		private string activeCommand;

		public ToothActionLayer(ILayerManager parent) : base(parent)
		{
		}

		public override void InvokeCommand(string command)
		{			
			activeCommand = command;					
		}

		public override void NotifyMouseUp(System.Windows.Forms.MouseEventArgs e)
		{			
			if (!IsActive)
			{
				return;
			}

			if (selectedToothName != null)
			{
				// The action key is chosen from the tooth's current state, so each click reverses
				// it.
				if (activeCommand.Equals("cmddeleteTooth"))
				{
					ActionEventArgs args = new ActionEventArgs();
					if (Parent.IsToothDeleted(selectedToothName))
					{
						args.ActionData["undeleteTooth"] = selectedToothName;
					}
					else
					{
						args.ActionData["deleteTooth"] = selectedToothName;						
					}
					Parent.InvokeAction(args);
				}
				if (activeCommand.Equals("cmdimplantTooth"))
				{
					ActionEventArgs args = new ActionEventArgs();
					if (Parent.IsToothImplant(selectedToothName))
					{
						args.ActionData["unimplantTooth"] = selectedToothName;
					}
					else
					{
						args.ActionData["implantTooth"] = selectedToothName;						
					}
					Parent.InvokeAction(args);
				}
			}
		}

		public override void NotifyMouseMove(System.Windows.Forms.MouseEventArgs e)
		{
			if (!IsActive || activeCommand == null)
			{
				return;
			}
			// A null result means the pointer is over no tooth.
			string toothName = HitTest(e.X, e.Y);
			// Repaint only when the tooth under the mouse changes, including moving straight from
			// one tooth to a touching one.
			if (selectedToothName != toothName)
			{
				// invalidate selected
				Rectangle rcOver = (Rectangle)Parent.ToothBounds[selectedToothName == null ? toothName : selectedToothName];
				// When moving straight between teeth, both rectangles need a repaint.
				if (selectedToothName != null && toothName != null)
				{
					Invalidate((Rectangle)Parent.ToothBounds[toothName]);
				}
				selectedToothName = toothName;
				Invalidate(rcOver);
			}
			if (toothName != null)
			{
				SetCursor(Cursors.Hand);
			}
			else
			{
				SetCursor(Cursors.Arrow);
			}
		}

		#region ILayer Members
	
		public override LayerType GetLayerType()
		{
			return LayerType.ToothAction;
		}


		/// <summary>
		/// The first rectangle containing the point wins, in Hashtable enumeration order.
		/// </summary>
		private string HitTest(int x, int y)
		{
			foreach (DictionaryEntry entry in Parent.ToothBounds)
			{
				if (PocheUtils.ContainsPoint((Rectangle)entry.Value, x,y))
				{
                    return (string)entry.Key;
				}
			}
			return null;
		}
		
		
		#endregion 
		
		#region IDrawable Members

		public override void Draw(System.Drawing.Graphics g)
		{
			if (IsActive && selectedToothName != null)
			{
				// get the value from the list
				Rectangle rc = (Rectangle)Parent.ToothBounds[selectedToothName];
				// Shrinking by 1 on each side keeps the highlight inside the tooth's bounds.
				rc.Inflate(-1,-1);
				Pen p = Parent.DrawingHelper.CreatePen(DrawingTypes.ToothMouseOver);
				g.DrawRectangle(p, rc);
				p.Dispose();
			}
		}
		#endregion
	}
}
