namespace PrireRel.Interfaces
{
    /// <summary>
    /// Personal details of an entity that is a person
    /// </summary>
    public interface IPerson : IEntity
    {
        string PersonFirstName { get; }

        string PersonLastName { get; }

        string PersonFullName { get; }

        string PersonAddress { get; }

        /// <summary>
        /// The civil registration number is kept as a string, not a number.
        /// </summary>
        string PersonCpr { get; }

        string PersonPrimaryPhone { get; }

        string PersonPrimaryEmail { get; }

        /// <summary>
        /// Null when no zip code is known.
        /// </summary>
        int? PersonZip { get; }

        /// <summary>
        /// These flags show which messaging channels the person can be reached on.
        /// </summary>
        bool PersonHasNemSMS { get; }

        bool PersonHasDigitalPost { get; }
    }
}
