using PrireRel.ObdeRa.Parent.DL;
using PrireRel.Interfaces;
using System.Text;
using PrireRel.Framework;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart
{
    /// <summary>
    /// Wrapper af barnet der skal bruges i GUI.
    /// </summary>
    public class GrowthChartPersonWrapper
    {
        /// <summary>
        /// Person til wrapperen
        /// </summary>
        public IPerson PersonObject { get; set; }

        /// <summary>
        /// Null marks the wrapped person as a child; the parent constructor always sets it and the
        /// child constructor never does.
        /// </summary>
        private ParentType? type;
        /// <summary>
        /// Anden mere specifik type forældre eller hvad end vi skulle have af brug for. (Kun nødvendigt for ikke-børn)
        /// </summary>
        public ParentType ParentType
        {
            // Throws InvalidOperationException for a wrapped child, so check IsParent before
            // reading this.
            get { return type.Value; }
        }

        /// <summary>
        /// Konstruerer en brugbar forælder.
        /// </summary>
        public GrowthChartPersonWrapper(ParentObject parent, ParentType type)
        {
            PersonObject = parent;
            this.type = type;
        }

        /// <summary>
        /// Konstruerer et brugbart barn.
        /// </summary>
        /// <param name="child">Barnet der skal wrappes.</param>
        public GrowthChartPersonWrapper(ChildObject child)
        {
            PersonObject = child;
        }

        /// <summary>
        /// Egenskab der returnerer et pænt visningsnavn for personen.
        /// </summary>
        public string Display
        {
            // Passes the nullable type on, so a child gets no parent suffix.
            get { return GenerateNiceName(PersonObject, type); }
        }

        /// <summary>
        /// Genererer et pænt visning navn. Hvis type er angivet gives info om parent type.
        /// </summary>
        public static string GenerateNiceName(IPerson personObject, ParentType? type)
        {
            var sb = new StringBuilder();

            // The shape is formatted number, " - ", full name, then an optional " (Mor)" or "
            // (Far)".
            sb.Append(Formatter.MassageCPRString(personObject.PersonCpr));
            sb.Append(" - ");
            sb.Append(personObject.PersonFullName);

            // A parent type other than Mother or Father adds no suffix; only the number and name
            // are shown.
            if (type.HasValue)
                switch (type.Value)
                {
                    case ParentType.Mother:
                        sb.Append(" (Mor)");
                        break;
                    case ParentType.Father:
                        sb.Append(" (Far)");
                        break;
                }

            return sb.ToString();
        }

        /// <summary>
        /// Hvis true er wrapperen en forælder.
        /// </summary>
        public bool IsParent
        {
            // True only for objects built with the parent constructor.
            get { return type.HasValue; }
        }
    }
}
