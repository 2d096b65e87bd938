/*
 * Base class for bitmap-editor annotations that are written and read with XmlSerializer. It holds
 * the selection flag, the current position, index values that pair with position, rotation and
 * scale lists, and connector lists, all as plain get/set properties with no checks. Its hit and
 * connect tests always return false here, so each shape type must override them to be pickable or
 * connectable.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;
using System.Xml.Serialization;

namespace PrireRel.CybeTor.Controls.BitmapEditor
{
	/// <summary>
	/// The XmlInclude list lets XmlSerializer write and read these derived shapes when they are
	/// typed as Annotation, for example inside a collection of Annotation.
	/// </summary>
	[
	Serializable,
	XmlInclude(typeof(Freehand)),
	XmlInclude(typeof(Circle)),
	XmlInclude(typeof(Icon)),
	XmlInclude(typeof(Line)),
	XmlInclude(typeof(Text)),
	XmlInclude(typeof(Connector))
	]
	public class Annotation
	{
		[XmlIgnore]
		protected bool selected;

		[XmlIgnore]
		protected int positionIndex;
		[XmlIgnore]
		protected int rotationIndex;
		[XmlIgnore]
		protected int scaleIndex;

		[XmlIgnore]
        protected Point currentPosition;

		public bool Selected
		{
			get{return selected;}
			set{selected = value;}
		}
		
		public virtual int PositionIndex
		{
			get{return positionIndex;}
			set{positionIndex = value;}
		}

		public ArrayList PositionArray
		{
			get{return positionArray;}
			set{positionArray = value;}
		}
		
		public virtual int RotationIndex
		{
			get{return rotationIndex;}
			set{rotationIndex = value;}
		}
		
		public ArrayList RotationArray
		{
			get{return rotationArray;}
			set{rotationArray = value;}
		}
		
		public virtual int ScaleIndex
		{
			get{return scaleIndex;}
			set{scaleIndex = value;}
		}
		
		public ArrayList ScaleArray
		{
			get{return scaleArray;}
			set{scaleArray = value;}
		}

		public ArrayList ConnectorPoints
		{
			get{return connectorPoints;}
			set{connectorPoints = value;}
		}

		public ArrayList Connectors
		{
			get{return connectors;}
			set{connectors = value;}
		}

		public virtual Point CurrentPosition
		{
			get{return currentPosition;}
			set{currentPosition = value;}
		}

		/// <summary>
		/// The lists are created with the object, so their properties return an empty list rather
		/// than null unless a caller assigns null.
		/// </summary>
		[XmlIgnore]
		protected ArrayList	positionArray = new ArrayList();
		[XmlIgnore]
		protected ArrayList	rotationArray = new ArrayList();
		[XmlIgnore]
		protected ArrayList scaleArray = new ArrayList();
		
		protected ArrayList connectorPoints = new ArrayList();
		[XmlIgnore]
		protected ArrayList	connectors	= new ArrayList();

		public Annotation()
		{
		}

		/// <summary>
		/// Both overloads of each test return false, so a shape that does not override them is
		/// never hit or connected, with or without a Graphics.
		/// </summary>
		public virtual bool HitTest(Point point, Graphics g)
		{
			return false;
		}

		public virtual bool ConnectTest(Point point, Graphics g)
		{
			return false;
		}

		public virtual bool HitTest(Point point)
		{
			return false;
		}

		public virtual bool ConnectTest(Point point)
		{
			return false;
		}
	}
}
