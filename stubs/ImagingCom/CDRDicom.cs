// Stand-in for the CDR Dicom application object (COM ProgId CDRDicom.Application) and its exam
// document and patient (CDRDATALib), which plug-in 017 drives.
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace CDRDicom
{
    public interface Application
    {
        object CreateExamDocument();
    }

    /// <summary>
    /// An application without a window: each exam document it creates records what it is given.
    /// </summary>
    [ComVisible(true)]
    [ProgId("CDRDicom.Application")]
    public class ApplicationClass : Application
    {
        public object CreateExamDocument()
        {
            ImagingCom.StandInLog.Write("CDRDicom.Application", "CreateExamDocument");
            return new ExamDocument();
        }
    }

    /// <summary>
    /// LoadPatient finds patients for whom NewExam was started in this process; otherwise it
    /// answers false and leaves an empty current patient to be filled in.
    /// </summary>
    public class ExamDocument
    {
        private static readonly List<string> patientIds = new List<string>();
        private bool visible;

        public ExamDocument()
        {
            Patient = new CDRDATALib.CDRPatient();
        }

        public bool Visible
        {
            get { return visible; }
            set
            {
                visible = value;
                ImagingCom.StandInLog.Write("CDRDicom.ExamDocument", "Visible", value);
            }
        }

        /// <summary>
        /// The stand-in has no window, so its handle is 0.
        /// </summary>
        public int hWnd
        {
            get { return 0; }
        }

        public object Patient { get; private set; }

        public bool LoadPatient(string LastName, string FirstName, string IDNumber)
        {
            ImagingCom.StandInLog.Write("CDRDicom.ExamDocument", "LoadPatient", LastName, FirstName, IDNumber);
            lock (patientIds)
            {
                if (!patientIds.Contains(IDNumber))
                {
                    return false;
                }
            }
            CDRDATALib.CDRPatient patient = (CDRDATALib.CDRPatient)Patient;
            patient.LastName = LastName;
            patient.FirstName = FirstName;
            patient.IDNumber = IDNumber;
            return true;
        }

        public void NewExam(bool Prompt)
        {
            CDRDATALib.ICDRPatient patient = (CDRDATALib.ICDRPatient)Patient;
            ImagingCom.StandInLog.Write("CDRDicom.ExamDocument", "NewExam", Prompt, patient.LastName, patient.FirstName, patient.IDNumber);
            lock (patientIds)
            {
                if (!patientIds.Contains(patient.IDNumber))
                {
                    patientIds.Add(patient.IDNumber);
                }
            }
        }
    }
}

namespace CDRDATALib
{
    public interface ICDRPatient
    {
        string FirstName { get; set; }
        string LastName { get; set; }
        string IDNumber { get; set; }
    }

    internal class CDRPatient : ICDRPatient
    {
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string IDNumber { get; set; }
    }
}
