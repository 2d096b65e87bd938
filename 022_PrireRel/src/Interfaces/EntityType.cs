namespace PrireRel.Interfaces
{
    /// <summary>
    /// The kinds of entities known to the system
    /// </summary>
    public enum EntityType
    {
        /// <summary>
        /// Values are explicit and start at 1, so default(EntityType), which is 0, matches no
        /// member.
        /// </summary>
        Child = 1,
        Parent = 2,
        Class = 3,
        Institution = 4,
        Group = 5,
        Patient = 6,
        TSPatient = 7,
        ContactPerson = 8,
        Team = 9,
        PatientRecord = 10,
        Person = 11,

        // Other names callers use for the same kinds.
        CHILD = Child,
        GUARDIAN = Parent,
        CLASS = Class,
        ClassType = Class,
        INSTITUTION = Institution,
        InstitutionType = Institution,
    }
}
