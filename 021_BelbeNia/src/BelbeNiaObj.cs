namespace BelbeNia
{
	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// The Arion x-ray object: log-in data, the client window it docks into and the active patient.
	/// </summary>
	public interface IBelbeNiaObj
	{
		string UserName { get; set; }
		string Password { get; set; }
		string ClientCaption { get; set; }
		string ArionPath { get; set; }
		int ClientHWND { get; set; }
		bool UserIsSysAdmin { get; set; }
		bool UserHasWriteAccess { get; set; }
		string CareGiverName { get; set; }
		void SetActivePatient(int PatientNr, bool ShowPatient);
		void LogOutArion();
	}

	/// <summary>
	/// The Arion object with its events, as its users hold it.
	/// </summary>
	public interface BelbeNiaObj : IBelbeNiaObj, IBelbeNiaObjEvents_Event
	{
	}

	/// <summary>
	/// A category an Arion picture is filed under.
	/// </summary>
	public interface IPictureCategories
	{
		string CategoryName { get; }
		int CategoryNr { get; }
	}

	/// <summary>
	/// A layer drawn on an Arion picture.
	/// </summary>
	public interface ILayerObject
	{
		string Name { get; }
	}

	/// <summary>
	/// The events Arion raises around saving and deleting pictures of the active patient.
	/// </summary>
	public interface IBelbeNiaObjEvents
	{
		void OnDeletePicture(int PatientNr, int PictureNr, string PictureName);
		void BeforeDeletePicture(int PatientNr, int PictureNr, string PictureName, ref bool CanDelete);
		void BeforeSavePicture(int PatientNr, int PictureNr, string PictureName, ref bool CanSave);
		void OnSavePicture(int PatientNr, int PictureNr, string PictureName, DateTime SaveTime, object Layers, object Categories);
	}

	public delegate void IBelbeNiaObjEvents_OnDeletePictureEventHandler(int PatientNr, int PictureNr, string PictureName);
	public delegate void IBelbeNiaObjEvents_BeforeDeletePictureEventHandler(int PatientNr, int PictureNr, string PictureName, ref bool CanDelete);
	public delegate void IBelbeNiaObjEvents_BeforeSavePictureEventHandler(int PatientNr, int PictureNr, string PictureName, ref bool CanSave);
	public delegate void IBelbeNiaObjEvents_OnSavePictureEventHandler(int PatientNr, int PictureNr, string PictureName, DateTime SaveTime, object Layers, object Categories);

	/// <summary>
	/// The events as .NET events. On a COM object the event provider connects them to its
	/// connection point; an object written in .NET raises them itself.
	/// </summary>
	[ComEventInterface(typeof(IBelbeNiaObjEvents), typeof(IBelbeNiaObjEvents_EventProvider))]
	public interface IBelbeNiaObjEvents_Event
	{
		event IBelbeNiaObjEvents_OnDeletePictureEventHandler OnDeletePicture;
		event IBelbeNiaObjEvents_BeforeDeletePictureEventHandler BeforeDeletePicture;
		event IBelbeNiaObjEvents_BeforeSavePictureEventHandler BeforeSavePicture;
		event IBelbeNiaObjEvents_OnSavePictureEventHandler OnSavePicture;
	}

	/// <summary>
	/// The sink advised on the connection point for one subscription: it hands each call on to
	/// the one delegate it was given.
	/// </summary>
	internal sealed class IBelbeNiaObjEvents_SinkHelper : IBelbeNiaObjEvents
	{
		public int m_dwCookie;
		public IBelbeNiaObjEvents_OnDeletePictureEventHandler m_OnDeletePictureDelegate;
		public IBelbeNiaObjEvents_BeforeDeletePictureEventHandler m_BeforeDeletePictureDelegate;
		public IBelbeNiaObjEvents_BeforeSavePictureEventHandler m_BeforeSavePictureDelegate;
		public IBelbeNiaObjEvents_OnSavePictureEventHandler m_OnSavePictureDelegate;

		public void OnDeletePicture(int PatientNr, int PictureNr, string PictureName)
		{
			if (m_OnDeletePictureDelegate != null)
			{
				m_OnDeletePictureDelegate(PatientNr, PictureNr, PictureName);
			}
		}

		public void BeforeDeletePicture(int PatientNr, int PictureNr, string PictureName, ref bool CanDelete)
		{
			if (m_BeforeDeletePictureDelegate != null)
			{
				m_BeforeDeletePictureDelegate(PatientNr, PictureNr, PictureName, ref CanDelete);
			}
		}

		public void BeforeSavePicture(int PatientNr, int PictureNr, string PictureName, ref bool CanSave)
		{
			if (m_BeforeSavePictureDelegate != null)
			{
				m_BeforeSavePictureDelegate(PatientNr, PictureNr, PictureName, ref CanSave);
			}
		}

		public void OnSavePicture(int PatientNr, int PictureNr, string PictureName, DateTime SaveTime, object Layers, object Categories)
		{
			if (m_OnSavePictureDelegate != null)
			{
				m_OnSavePictureDelegate(PatientNr, PictureNr, PictureName, SaveTime, Layers, Categories);
			}
		}
	}

	/// <summary>
	/// The events of the event interface, each added and removed through the provider's methods.
	/// </summary>
	internal sealed partial class IBelbeNiaObjEvents_EventProvider
	{
		event IBelbeNiaObjEvents_OnDeletePictureEventHandler IBelbeNiaObjEvents_Event.OnDeletePicture
		{
			add { add_OnDeletePicture(value); }
			remove { remove_OnDeletePicture(value); }
		}

		event IBelbeNiaObjEvents_BeforeDeletePictureEventHandler IBelbeNiaObjEvents_Event.BeforeDeletePicture
		{
			add { add_BeforeDeletePicture(value); }
			remove { remove_BeforeDeletePicture(value); }
		}

		event IBelbeNiaObjEvents_BeforeSavePictureEventHandler IBelbeNiaObjEvents_Event.BeforeSavePicture
		{
			add { add_BeforeSavePicture(value); }
			remove { remove_BeforeSavePicture(value); }
		}

		event IBelbeNiaObjEvents_OnSavePictureEventHandler IBelbeNiaObjEvents_Event.OnSavePicture
		{
			add { add_OnSavePicture(value); }
			remove { remove_OnSavePicture(value); }
		}
	}
}
