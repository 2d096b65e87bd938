/*
 * Wraps one annotation operation as a command object that can be run and reversed against a
 * BitmapEditor. Execute passes the stored action and annotation to the editor's Operation method.
 * UnExecute passes the opposite action, with the same annotation, to that same method, so
 * reversing a command depends on the editor handling each opposite action.
 */
using System;

namespace PrireRel.CybeTor.Controls.BitmapEditor {

	
	// The abstract command class
	internal abstract class Command {
		public abstract void Execute();
		public abstract void UnExecute();
	};


	// An operation on an annotation in a BitmapEditor.  
	// Operand is the target of the operation:  a BitmapEditor.Annotation

	internal class BitmapEditorCommand : Command {
		private Action action;
		private Annotation operand;
		private BitmapEditor bitmapEditor;
		public BitmapEditorCommand(BitmapEditor bitmapEditor, Action action, Annotation operand) {
			this.bitmapEditor = bitmapEditor;
			this.action = action;
			this.operand = operand;
		}

		/// <summary>
		/// Write-only: replacing the action changes what both Execute and UnExecute send to the
		/// editor.
		/// </summary>
		public Action Operator {
			set { action = value; }
		}
		public Annotation Operand {
			get { return operand; }
			set { operand = value; }
		}

		public override void Execute() {
			bitmapEditor.Operation(action, operand);
		}

		public override void UnExecute() {
			bitmapEditor.Operation(Undo(action), operand);
		}

		/// <summary>
		/// Maps each action to its partner in both directions, e.g. SCALEUP gives SCALEDN and
		/// SCALEDN gives SCALEUP; any unlisted value, including NONE, gives NONE.
		/// </summary>
		private Action Undo(Action action) {
			Action result;
			switch(action) {
				case Action.ADD:
					result = Action.DELETE;
					break;
				case Action.DELETE:
					result = Action.ADD;
					break;
				case Action.CHANGEPOS:
					result = Action.RESETPOS;
					break;
				case Action.RESETPOS:
					result = Action.CHANGEPOS;
					break;
				case Action.ROTATEFOR:
					result = Action.ROTATEBACK;
					break;
				case Action.ROTATEBACK:
					result = Action.ROTATEFOR;
					break;
				case Action.SCALEUP:
					result = Action.SCALEDN;
					break;
				case Action.SCALEDN:
					result = Action.SCALEUP;
					break;
				case Action.MIRROR:
					result = Action.MIRRORREV;
					break;
				case Action.MIRRORREV:
					result = Action.MIRROR;
					break;
				default:
					result = Action.NONE;
					break;
			}
			return result;
		}

	}

}
