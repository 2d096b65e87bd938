/*
 * Lets the user draw annotations over a background image and edit them with undo. A tool strip
 * sets the current mode or acts on the selected annotation; the canvas mouse handlers turn clicks
 * and drags into new annotations or moves, with a live preview while dragging. Every change goes
 * through Do, which builds a command with this editor, the action and the annotation, executes it
 * and pushes it on the undo stack; Operation carries out each action on the list or the
 * annotation, repaints and raises OperationDone. Init loads state from an input object or its XML
 * form and clears the undo stack, and Save writes the current list back into that same input and
 * serializes it.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Windows.Forms;
using System.Xml.Serialization;
using static PrireRel.Configuration.Statics;

namespace PrireRel.CybeTor.Controls.BitmapEditor
{
	/// <summary>
	/// Draws annotations (freehand strokes, circles, lines, connectors, texts and icons) over a
	/// background image. Every change runs as a command, so it can be undone, and raises
	/// OperationDone. The whole input, annotations included, is saved as one XML string.
	/// Background and icon images are image files named after the BackImage and Icons values in
	/// the client's config folder.
	/// </summary>
	public class BitmapEditor : UserControl
	{
		/// <summary>
		/// Tried in this order and the first existing file wins, so a .png hides a .bmp of the same
		/// name.
		/// </summary>
		private static readonly string[] ImageExtensions = { ".png", ".bmp", ".gif", ".jpg", ".jpeg" };

		/// <summary>
		/// Settings object that Save writes the annotations into and that Init with empty text
		/// reuses.
		/// </summary>
		private BitmapEditorInput input = new BitmapEditorInput();
		/// <summary>
		/// Annotations in drawing order: later entries are painted on top and are found first by
		/// hit testing.
		/// </summary>
		private ArrayList annotations = new ArrayList();
		/// <summary>
		/// Executed commands, newest on top; Init clears it so undo never reaches into a previously
		/// loaded input.
		/// </summary>
		private Stack<Command> undoStack = new Stack<Command>();
		private AnnotMode mode = AnnotMode.NONE;
		private Image backImage;
		/// <summary>
		/// Set by an icon menu item; ICON mode adds nothing while it is null.
		/// </summary>
		private string iconName;

		/// <summary>
		/// The single selected annotation, or null; it is the target of the delete, rotate, scale
		/// and mirror buttons and of moves.
		/// </summary>
		private Annotation selected;
		/// <summary>
		/// Press position; MouseUp measures moves and draws lines, connectors and circles from it.
		/// </summary>
		private Point dragStart;
		/// <summary>
		/// Latest mouse position during a drag, used only by the preview in canvas_Paint.
		/// </summary>
		private Point dragPosition;
		private List<Point> stroke;
		/// <summary>
		/// True between a press that started something and the MouseUp that must finish it.
		/// </summary>
		private bool dragging;

		private ToolStrip toolStrip;
		private ToolStripDropDownButton iconButton;
		private CanvasPanel canvas;

		public event EventHandler OperationDone;

		/// <summary>
		/// Mode buttons only switch the mode; the action buttons act on the selection, and apart
		/// from delete only when it is an Icon.
		/// </summary>
		public BitmapEditor()
		{
			toolStrip = new ToolStrip();
			toolStrip.GripStyle = ToolStripGripStyle.Hidden;
			AddModeButton("Markér", AnnotMode.NONE);
			AddModeButton("Frihånd", AnnotMode.FREEHAND);
			AddModeButton("Cirkel", AnnotMode.CIRCLE);
			AddModeButton("Linje", AnnotMode.LINE);
			AddModeButton("Forbindelse", AnnotMode.CONNECTOR);
			AddModeButton("Tekst", AnnotMode.TEXT);
			iconButton = new ToolStripDropDownButton("Ikon");
			toolStrip.Items.Add(iconButton);
			toolStrip.Items.Add(new ToolStripSeparator());
			AddButton("Slet", delegate { if (selected != null) Do(Action.DELETE, selected); });
			AddButton("Fortryd", delegate { Undo(); });
			AddButton("Roter", delegate { if (selected is Icon) Do(Action.ROTATEFOR, selected); });
			AddButton("Større", delegate { if (selected is Icon) Do(Action.SCALEUP, selected); });
			AddButton("Mindre", delegate { if (selected is Icon) Do(Action.SCALEDN, selected); });
			// The mirror button toggles: a mirrored icon gets MIRRORREV, otherwise MIRROR, so each
			// press is one undoable step.
			AddButton("Spejl", delegate { if (selected is Icon) Do(((Icon)selected).Mirrored ? Action.MIRRORREV : Action.MIRROR, selected); });

			canvas = new CanvasPanel();
			canvas.Dock = DockStyle.Fill;
			canvas.BackColor = Color.White;
			canvas.Paint += new PaintEventHandler(canvas_Paint);
			canvas.MouseDown += new MouseEventHandler(canvas_MouseDown);
			canvas.MouseMove += new MouseEventHandler(canvas_MouseMove);
			canvas.MouseUp += new MouseEventHandler(canvas_MouseUp);

			// The filling canvas is added before the tool strip, so the strip docks to the top
			// first and the canvas takes the remaining space.
			Controls.Add(canvas);
			Controls.Add(toolStrip);
		}

		private void AddModeButton(string text, AnnotMode buttonMode)
		{
			// The delegate captures buttonMode per call, so each button keeps its own mode.
			AddButton(text, delegate { mode = buttonMode; });
		}

		private void AddButton(string text, EventHandler click)
		{
			ToolStripButton button = new ToolStripButton(text);
			button.Click += click;
			toolStrip.Items.Add(button);
		}

		/// <summary>
		/// Takes the settings (background, pen, icons) and the annotations of the input.
		/// </summary>
		public void Init(BitmapEditorInput input)
		{
			// The list is a new copy of the input's array, so adding or removing annotations
			// changes only this list until Save writes it back.
			this.input = input;
			annotations = new ArrayList();
			if (input.Annotations != null)
			{
				annotations.AddRange(input.Annotations);
			}
			undoStack.Clear();
			selected = null;
			// An empty name, missing config or missing file leaves backImage null, and only the
			// white canvas shows behind the annotations.
			backImage = LoadImage(input.BackImage);

			iconButton.DropDownItems.Clear();
			iconName = null;
			// Icons is a comma-separated list; names are trimmed and empty entries skipped, so a,
			// ,b gives two menu items. Each item's handler captures its own name because name is
			// declared inside the loop.
			if (!string.IsNullOrEmpty(input.Icons))
			{
				foreach (string icon in input.Icons.Split(','))
				{
					string name = icon.Trim();
					if (name == string.Empty) continue;
					ToolStripMenuItem item = new ToolStripMenuItem(name, LoadImage(name));
					item.Click += delegate { iconName = name; mode = AnnotMode.ICON; };
					iconButton.DropDownItems.Add(item);
				}
			}
			canvas.Invalidate();
		}

		/// <summary>
		/// Takes a saved editor (see Save). An empty text clears the annotations and keeps the
		/// settings.
		/// </summary>
		public void Init(string savedInput)
		{
			// Empty text keeps the current settings object and only drops its annotations before
			// the normal Init.
			if (string.IsNullOrEmpty(savedInput))
			{
				input.Annotations = null;
				Init(input);
				return;
			}
			using (StringReader reader = new StringReader(savedInput))
			{
				// A deserialization failure is not caught here and reaches the caller.
				Init((BitmapEditorInput)CreateSerializer().Deserialize(reader));
			}
		}

		public string Save()
		{
			// The current list is copied into the input as a typed array first, so the XML carries
			// what is on the canvas.
			input.Annotations = (Annotation[])annotations.ToArray(typeof(Annotation));
			using (StringWriter writer = new StringWriter())
			{
				CreateSerializer().Serialize(writer, input);
				return writer.ToString();
			}
		}

		private static XmlSerializer CreateSerializer()
		{
			// The position, rotation and scale histories are array lists of these types.
			return new XmlSerializer(typeof(BitmapEditorInput), new Type[] { typeof(Point), typeof(float) });
		}

		private static Image LoadImage(string name)
		{
			// Returns null before touching any file when the name is empty or TMCGeneralConfig is
			// not set.
			if (string.IsNullOrEmpty(name) || TMCGeneralConfig == null) return null;
			foreach (string extension in ImageExtensions)
			{
				string file = Path.Combine(TMCGeneralConfig.ConfigFolder, name + extension);
				if (File.Exists(file))
				{
					// The loaded image is copied into a new Bitmap and disposed at once; GDI+
					// keeps a file opened by Image.FromFile locked while that image lives, so the
					// copy leaves the file free.
					using (Image image = Image.FromFile(file))
					{
						return new Bitmap(image);
					}
				}
			}
			return null;
		}

		private void Do(Action action, Annotation operand)
		{
			// The command is pushed only after Execute returns, so one that throws never lands on
			// the undo stack.
			Command command = new BitmapEditorCommand(this, action, operand);
			command.Execute();
			undoStack.Push(command);
		}

		private void Undo()
		{
			// Undo on an empty stack does nothing; an undone command is dropped, so there is no
			// redo.
			if (undoStack.Count > 0)
			{
				undoStack.Pop().UnExecute();
			}
		}

		/// <summary>
		/// Carries out one action on an annotation. Position, rotation and scale keep their
		/// history in the annotation's arrays; the index points at the current entry.
		/// </summary>
		internal void Operation(Action action, Annotation operand)
		{
			// icon is null for non-icon annotations; the toolbar sends rotate, scale and mirror
			// actions only when the selection is an Icon.
			Icon icon = operand as Icon;
			switch (action)
			{
				case Action.ADD:
					annotations.Add(operand);
					break;
				case Action.DELETE:
					annotations.Remove(operand);
					if (selected == operand) selected = null;
					break;
				case Action.CHANGEPOS:
					// Steps forward in the position history and moves there: with array [p0, p1]
					// and index 0 the annotation moves to p1 and the index becomes 1. RESETPOS
					// steps back the same way.
					operand.PositionIndex++;
					MoveTo(operand, (Point)operand.PositionArray[operand.PositionIndex]);
					break;
				case Action.RESETPOS:
					operand.PositionIndex--;
					MoveTo(operand, (Point)operand.PositionArray[operand.PositionIndex]);
					break;
				case Action.ROTATEFOR:
					// Quarter turns kept within 0 to 359: 270 becomes 0. Adding 270 turns a
					// quarter back without going negative: 0 becomes 270.
					icon.Rotation = (icon.Rotation + 90) % 360;
					break;
				case Action.ROTATEBACK:
					icon.Rotation = (icon.Rotation + 270) % 360;
					break;
				case Action.SCALEUP:
					// Scaling up and down by the same factor cancel out: 1 becomes 1.25 and
					// returns to 1 within float rounding.
					icon.Scale = icon.Scale * 1.25f;
					break;
				case Action.SCALEDN:
					icon.Scale = icon.Scale / 1.25f;
					break;
				case Action.MIRROR:
					icon.Mirrored = true;
					break;
				case Action.MIRRORREV:
					icon.Mirrored = false;
					break;
				// Any other action returns before the repaint and the event.
				default:
					return;
			}
			canvas.Invalidate();
			if (OperationDone != null)
			{
				OperationDone(this, EventArgs.Empty);
			}
		}

		private static void MoveTo(Annotation annotation, Point position)
		{
			// The move is the difference to the current position: from (10, 10) to (25, 5) gives
			// dx 15 and dy -5.
			Point current = annotation.CurrentPosition;
			int dx = position.X - current.X;
			int dy = position.Y - current.Y;
			// Point-based annotations move by offsetting each of their points; every other kind
			// just gets the new CurrentPosition.
			Point[] points = annotation is Freehand ? ((Freehand)annotation).Points
				: annotation is Line ? ((Line)annotation).Points
				: annotation is Connector ? ((Connector)annotation).Points
				: null;
			if (points != null)
			{
				for (int i = 0; i < points.Length; i++)
				{
					// Offset is called on the array element itself; Point is a struct, so a copy
					// taken through foreach would leave the array unchanged.
					points[i].Offset(dx, dy);
				}
			}
			else
			{
				annotation.CurrentPosition = position;
			}
		}

		private Annotation HitAnnotation(Point point, Graphics g)
		{
			// Searches from the end so that the annotation painted last, on top, wins where
			// several overlap; both HitTest overloads are tried, with and without the Graphics.
			for (int i = annotations.Count - 1; i >= 0; i--)
			{
				Annotation annotation = (Annotation)annotations[i];
				if (annotation.HitTest(point, g) || annotation.HitTest(point))
				{
					return annotation;
				}
			}
			return null;
		}

		private bool ConnectsAnything(Point point, Graphics g)
		{
			foreach (Annotation annotation in annotations)
			{
				// Connectors are skipped, so an end counts as connected only when it touches some
				// other kind of annotation.
				if (!(annotation is Connector) && (annotation.ConnectTest(point, g) || annotation.ConnectTest(point)))
				{
					return true;
				}
			}
			return false;
		}

		private void canvas_MouseDown(object sender, MouseEventArgs e)
		{
			// Only the left button selects or draws; other buttons leave all state unchanged.
			if (e.Button != MouseButtons.Left) return;
			dragStart = e.Location;
			dragPosition = e.Location;
			switch (mode)
			{
				case AnnotMode.NONE:
					// Clears every selection flag, then selects the topmost annotation under the
					// mouse; dragging starts only when something was hit, which lets MouseUp turn
					// the drag into a move.
					foreach (Annotation annotation in annotations) annotation.Selected = false;
					using (Graphics g = canvas.CreateGraphics())
					{
						selected = HitAnnotation(e.Location, g);
					}
					if (selected != null) selected.Selected = true;
					dragging = selected != null;
					canvas.Invalidate();
					break;
				case AnnotMode.FREEHAND:
					stroke = new List<Point>();
					stroke.Add(e.Location);
					dragging = true;
					break;
				case AnnotMode.CIRCLE:
				case AnnotMode.LINE:
				case AnnotMode.CONNECTOR:
					dragging = true;
					break;
				case AnnotMode.TEXT:
					// TEXT and ICON add their annotation on the press itself and do not set
					// dragging, so MouseUp ignores them; an empty or cancelled text adds nothing.
					string text = AskText();
					if (!string.IsNullOrEmpty(text))
					{
						Text annotation = new Text();
						annotation.Color = input.PenColor;
						annotation.FontName = Font.Name;
						annotation.FontSize = Font.Size;
						annotation.TextData = text;
						using (Graphics g = canvas.CreateGraphics())
						using (Font font = new Font(annotation.FontName, annotation.FontSize))
						{
							// The box is the measured text size rounded up, with its corner at the
							// click.
							annotation.Rect = new Rectangle(e.Location, Size.Ceiling(g.MeasureString(text, font)));
						}
						Add(annotation);
					}
					break;
				case AnnotMode.ICON:
					if (iconName != null)
					{
						Icon icon = new Icon();
						icon.Label = iconName;
						Image image = LoadImage(iconName);
						// Without an image file the icon gets a 24 by 24 box, and Draw shows its
						// label in place of the picture.
						icon.OW = image != null ? image.Width : 24;
						icon.OH = image != null ? image.Height : 24;
						icon.Rect = new Rectangle(e.Location, new Size(icon.OW, icon.OH));
						Add(icon);
					}
					break;
			}
		}

		private void canvas_MouseMove(object sender, MouseEventArgs e)
		{
			// Plain mouse moves without an active drag do nothing.
			if (!dragging) return;
			dragPosition = e.Location;
			if (mode == AnnotMode.FREEHAND)
			{
				stroke.Add(e.Location);
			}
			canvas.Invalidate();
		}

		private void canvas_MouseUp(object sender, MouseEventArgs e)
		{
			if (!dragging) return;
			dragging = false;
			Point end = e.Location;
			switch (mode)
			{
				case AnnotMode.NONE:
					// A click without movement records no move.
					if (selected != null && end != dragStart)
					{
						Point current = selected.CurrentPosition;
						// The target is the current position shifted by the drag: at (100, 50), a
						// drag from (10, 10) to (30, 5) gives (120, 45).
						Point target = new Point(current.X + end.X - dragStart.X, current.Y + end.Y - dragStart.Y);
						// Later positions of an undone move are dropped before the new one is added.
						if (selected.PositionArray.Count == 0) selected.PositionArray.Add(current);
						// With array [p0, p1, p2] and index 0 this removes two entries, leaving
						// [p0] before the target is appended.
						selected.PositionArray.RemoveRange(selected.PositionIndex + 1, selected.PositionArray.Count - selected.PositionIndex - 1);
						selected.PositionArray.Add(target);
						Do(Action.CHANGEPOS, selected);
					}
					break;
				case AnnotMode.FREEHAND:
					// A stroke needs at least two points, which DrawCurve also needs; a click
					// without moving adds nothing.
					if (stroke.Count > 1)
					{
						Freehand freehand = new Freehand();
						freehand.Color = input.PenColor;
						freehand.LineWidth = input.PenWidth;
						freehand.Points = stroke.ToArray();
						Add(freehand);
					}
					break;
				case AnnotMode.CIRCLE:
					// Zero width or height, from a click or a purely horizontal or vertical drag,
					// adds no circle.
					Rectangle rect = NormalizedRectangle(dragStart, end);
					if (rect.Width > 0 && rect.Height > 0)
					{
						Circle circle = new Circle();
						circle.Color = input.PenColor;
						circle.LineWidth = input.PenWidth;
						circle.Rect = rect;
						Add(circle);
					}
					break;
				case AnnotMode.LINE:
					if (end != dragStart)
					{
						Line line = new Line();
						line.Color = input.PenColor;
						line.LineWidth = input.PenWidth;
						line.Points = new Point[] { dragStart, end };
						Add(line);
					}
					break;
				case AnnotMode.CONNECTOR:
					if (end != dragStart)
					{
						Connector connector = new Connector();
						connector.Color = input.PenColor;
						connector.LineWidth = input.PenWidth;
						connector.Points = new Point[] { dragStart, end };
						using (Graphics g = canvas.CreateGraphics())
						{
							// Each end is marked by whether it touches a non-connector annotation
							// at the moment of release.
							connector.NB1 = ConnectsAnything(dragStart, g);
							connector.NB2 = ConnectsAnything(end, g);
						}
						Add(connector);
					}
					break;
			}
			canvas.Invalidate();
		}

		private void Add(Annotation annotation)
		{
			// PositionArray gets the starting position as its first entry, before any move is
			// appended.
			annotation.PositionArray.Add(annotation.CurrentPosition);
			Do(Action.ADD, annotation);
		}

		private static Rectangle NormalizedRectangle(Point a, Point b)
		{
			// Orders the corners so width and height are never negative: (50, 40) and (20, 10)
			// give x 20, y 10, width 30, height 30.
			return new Rectangle(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Abs(a.X - b.X), Math.Abs(a.Y - b.Y));
		}

		private string AskText()
		{
			using (Form form = new Form())
			using (TextBox textBox = new TextBox())
			using (Button ok = new Button())
			{
				form.Text = "Tekst";
				form.FormBorderStyle = FormBorderStyle.FixedDialog;
				form.StartPosition = FormStartPosition.CenterParent;
				form.ClientSize = new Size(260, 60);
				textBox.SetBounds(10, 8, 240, 20);
				ok.Text = "OK";
				ok.DialogResult = DialogResult.OK;
				ok.SetBounds(175, 32, 75, 23);
				form.Controls.Add(textBox);
				form.Controls.Add(ok);
				form.AcceptButton = ok;
				// Shown modally over the editor; Enter triggers OK through AcceptButton, and
				// closing any other way returns null.
				return form.ShowDialog(this) == DialogResult.OK ? textBox.Text : null;
			}
		}

		private void canvas_Paint(object sender, PaintEventArgs e)
		{
			Graphics g = e.Graphics;
			g.SmoothingMode = SmoothingMode.AntiAlias;
			if (backImage != null)
			{
				// The background is drawn at its own size from the top left corner, not scaled to
				// the canvas.
				g.DrawImage(backImage, 0, 0, backImage.Width, backImage.Height);
			}
			foreach (Annotation annotation in annotations)
			{
				Draw(g, annotation);
			}
			// While a new shape is dragged, a preview in the pen colour follows dragPosition; a
			// move in NONE mode shows no preview and the object jumps on release.
			if (dragging && mode != AnnotMode.NONE)
			{
				using (Pen pen = new Pen(Color.FromArgb(input.PenColor), input.PenWidth))
				{
					if (mode == AnnotMode.FREEHAND && stroke.Count > 1) g.DrawLines(pen, stroke.ToArray());
					if (mode == AnnotMode.CIRCLE) g.DrawEllipse(pen, NormalizedRectangle(dragStart, dragPosition));
					if (mode == AnnotMode.LINE || mode == AnnotMode.CONNECTOR) g.DrawLine(pen, dragStart, dragPosition);
				}
			}
		}

		private static void Draw(Graphics g, Annotation annotation)
		{
			// A selected annotation is drawn in red in place of its own colour.
			Color selectionColor = Color.Red;
			if (annotation is Freehand)
			{
				Freehand freehand = (Freehand)annotation;
				using (Pen pen = new Pen(annotation.Selected ? selectionColor : Color.FromArgb(freehand.Color), freehand.LineWidth))
				{
					g.DrawCurve(pen, freehand.Points);
				}
			}
			else if (annotation is Circle)
			{
				Circle circle = (Circle)annotation;
				using (Pen pen = new Pen(annotation.Selected ? selectionColor : Color.FromArgb(circle.Color), circle.LineWidth))
				{
					g.DrawEllipse(pen, circle.Rect);
				}
			}
			else if (annotation is Line)
			{
				Line line = (Line)annotation;
				using (Pen pen = new Pen(annotation.Selected ? selectionColor : Color.FromArgb(line.Color), line.LineWidth))
				{
					g.DrawLines(pen, line.Points);
				}
			}
			else if (annotation is Connector)
			{
				Connector connector = (Connector)annotation;
				using (Pen pen = new Pen(annotation.Selected ? selectionColor : Color.FromArgb(connector.Color), connector.LineWidth))
				{
					g.DrawLines(pen, connector.Points);
				}
			}
			else if (annotation is Text)
			{
				Text text = (Text)annotation;
				using (Font font = new Font(text.FontName, text.FontSize))
				using (Brush brush = new SolidBrush(annotation.Selected ? selectionColor : Color.FromArgb(text.Color)))
				{
					g.DrawString(text.TextData, font, brush, text.Rect.Location);
				}
			}
			else if (annotation is Icon)
			{
				Icon icon = (Icon)annotation;
				// The icon file is loaded on every paint and disposed right after drawing.
				Image image = LoadImage(icon.Label);
				GraphicsState state = g.Save();
				Rectangle rect = icon.Rect;
				// Transforms about the icon's centre: move there, rotate, then scale with a
				// negative x factor for mirroring, and draw the original OW by OH size centred on
				// the origin. Save and Restore keep these transforms from reaching the next
				// annotation.
				g.TranslateTransform(rect.X + rect.Width / 2f, rect.Y + rect.Height / 2f);
				g.RotateTransform(icon.Rotation);
				g.ScaleTransform(icon.Mirrored ? -icon.Scale : icon.Scale, icon.Scale);
				Rectangle drawRect = new Rectangle(-icon.OW / 2, -icon.OH / 2, icon.OW, icon.OH);
				if (image != null)
				{
					g.DrawImage(image, drawRect);
					image.Dispose();
				}
				else
				{
					g.DrawString(icon.Label, SystemFonts.DefaultFont, Brushes.Black, drawRect.Location);
				}
				if (annotation.Selected)
				{
					g.DrawRectangle(Pens.Red, drawRect);
				}
				g.Restore(state);
			}
		}

		/// <summary>
		/// A double-buffered drawing surface.
		/// </summary>
		private class CanvasPanel : Panel
		{
			public CanvasPanel()
			{
				// User painting with optimized double buffering draws each frame off-screen, so
				// the repeated repaints during a drag do not flicker.
				SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.OptimizedDoubleBuffer, true);
			}
		}
	}
}
