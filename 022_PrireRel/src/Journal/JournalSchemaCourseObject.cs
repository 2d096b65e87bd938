/*
 * Wraps one journal entry as a treatment course and converts between the CourseStatus enum and the
 * stored intervention status class ids, in both directions. getStatus reads the entry's stored id
 * back into the enum. SetStatus checks the requested change against the current stored status and
 * then writes the new course status through JournalUtils. For Completed and Rejected it also sends
 * a separate diagnosis status change to the shared journal entry manager.
 */
using System;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;

namespace PrireRel.Journal
{
    public class JournalSchemaCourseObject
    {
        /// <summary>
        /// The entry whose InterventionStatusClassId is the course status; getJournalEntryObject
        /// hands out this same reference.
        /// </summary>
        protected JournalEntryObject _JEO;

        /// <summary>
        /// The declaration order matches the numeric suffix of the class ids: Intended is TMTABB01,
        /// and so on up to Completed as TMTABB10.
        /// </summary>
        public enum CourseStatus
        {
            Intended, //Indstillet
            Cancelled, //Aflyst
            Suggested, //Foreslået
            Regretted, //Fortrudt
            Rejected, //Afvist
            Paused, //sat på pause
            Confirmed, //Bekræftet
            Terminated, //Afsluttet

            InProgress, //Igangværende
            Completed, //Komplet
        };

        public JournalSchemaCourseObject(JournalEntryObject JEO) {
            _JEO = JEO;
        }

        /// <summary>
        /// This function converts a coursestatus enumeration to its respective
        /// Local TMTABB klasseid. It will throw an exception in the event of
        /// an invalid
        /// </summary>
        /// <param name="Status"></param>
        /// <returns></returns>
        public static string courseStatusToKlassId(CourseStatus Status)
        {
            // Each of the ten members maps to its own code, so default is reached only by an
            // integer cast into CourseStatus that names no member.
            switch (Status)
            {
                case CourseStatus.Intended: return "TMTABB01";
                case CourseStatus.Cancelled: return "TMTABB02";
                case CourseStatus.Suggested: return "TMTABB03";
                case CourseStatus.Regretted: return "TMTABB04";
                case CourseStatus.Rejected: return "TMTABB05";
                case CourseStatus.Paused: return "TMTABB06";
                case CourseStatus.Confirmed: return "TMTABB07";
                case CourseStatus.Terminated: return "TMTABB08";
                case CourseStatus.InProgress: return "TMTABB09";
                case CourseStatus.Completed: return "TMTABB10";
                default: throw new InvalidOperationException("Unsupported status type for coursestatus : " + Status.ToString());
            }
        }

        /// <summary>
        /// This is the inverse of courseStatusToKlassId and needs an exact, case-sensitive match;
        /// for example "TMTABB06" gives Paused. A null or unknown string falls to default and
        /// throws.
        /// </summary>
        public static CourseStatus KlassIdToStatus(string KlassID) {
            switch (KlassID)
            {
                case "TMTABB01": return CourseStatus.Intended;
                case "TMTABB02": return CourseStatus.Cancelled;
                case "TMTABB03": return CourseStatus.Suggested;
                case "TMTABB04": return CourseStatus.Regretted;
                case "TMTABB05": return CourseStatus.Rejected;
                case "TMTABB06": return CourseStatus.Paused;
                case "TMTABB07": return CourseStatus.Confirmed;
                case "TMTABB08": return CourseStatus.Terminated;
                case "TMTABB09": return CourseStatus.InProgress;
                case "TMTABB10": return CourseStatus.Completed;
                default: throw new InvalidOperationException("Unsupported klassid or status : " + KlassID);
            }
        }

        public JournalEntryObject getJournalEntryObject()
        {
            return _JEO;
        }

        public CourseStatus getStatus() {
            // Throws if the entry holds an id outside TMTABB01 to TMTABB10.
            return KlassIdToStatus(_JEO.InterventionStatusClassId);
        }

        /// <summary>
        /// The class id is computed and the transition checks run before anything is written, so a
        /// refused change leaves the entry untouched.
        /// </summary>
        public void SetStatus(int DeciderID, CourseStatus Status) {
            string klassId = courseStatusToKlassId(Status);
            // Only the Completed and Rejected cases give this a value. It stays empty for every
            // other status, and the diagnosis status is then left alone.
            string diagnosenodeStatus = "";

            switch (Status)
            {
                //Afsluttet
                case CourseStatus.Completed:
                    diagnosenodeStatus = "TMTABA05";
                    break;
                case CourseStatus.InProgress:
                    // A course can be resumed only when its stored status is TMTABB06 (Paused);
                    // for example, Confirmed to InProgress throws.
                    if (_JEO.InterventionStatusClassId != "TMTABB06")
                    {
                        throw new InvalidOperationException("Du kan kun fortsætte 'pausede' forløb");
                    }
                    break;
                case CourseStatus.Paused:
                    // Pausing is allowed only from TMTABB09 (InProgress).
                    if (_JEO.InterventionStatusClassId != "TMTABB09")
                        throw new InvalidOperationException("Du kan kun pause aktive forløb");
                    break;
                    //Spejlvendt status fra diagnosentry dealbrudt
                case CourseStatus.Rejected:
                    diagnosenodeStatus = "TMTABA02";
                    break;
            }

            if (klassId == "")
            {
                throw new InvalidOperationException("Kan ikke sætte forløbets status. Ukendt status sat. (" + Status.ToString() + ")");
            }

            JournalUtils.SetSequenceStatus(DeciderID, klassId, _JEO);

            if (diagnosenodeStatus != "")
            {
                // A fresh object carries only the diagnosis id, the decider, the current user as
                // documenter, the new diagnosis status and the patient id, and is passed to the
                // manager's SetStatus.
                JournalEntryObject changer = new JournalEntryObject();
                changer.DiagnosisGepjId = _JEO.DiagnosisGepjId;
                changer.DiagnosisStatusDecidedBy = DeciderID;
                changer.DiagnosisStatusDocumentedBy = Framework.Statics.TMCUser.UserId;
                changer.DiagnosisStatusClassId = diagnosenodeStatus;
                changer.PatientId = _JEO.PatientId;
                Statics.TMCJournalEntryManager.SetStatus(changer);
            }

            return;
        }
    }
}
