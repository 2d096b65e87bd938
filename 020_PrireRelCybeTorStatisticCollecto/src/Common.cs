/*
 * Declares two internal enums that name kinds of counters and filters, and a progress-reporting
 * interface. The interface carries a status text and two separate counters, minor and major, each
 * reset to a maximum and then stepped.
 */
namespace PrireRel.CybeTor.StatisticCollector
{
    internal enum CounterType
    {
        SimpleCounter,
        ConstantCounter,
        ConstantCounterMaxOneEachDay,
        DistinctFacesCounter,
        DistinctToothCounter,
        ByPatientWeighted,
        ConstantCounterMaxOneEachDayToothCounter
    }

    internal enum FilterType
    {
        InterventionOnDiagnose,
        JournalContains,
        JournalContainsStartetFirstStatus,
        MaterialOnIntervention,
        PatientIsAtLeast,
        JournalContainsAndMaterialOnIntervention
    }

    public interface IProgressMonitor
    {
        void updateStatus(string status);
        void resetMinor(int max);
        void stepMinor();
        void resetMajor(int max);
        void stepMajor();
    }
}
