/*
 * Copies values between a subclass's coded properties and a journal intervention result tree,
 * using reflection. Each public property marked with SKSCodeAttribute is paired with the
 * sub-result whose ResultType equals that code. setFromResult reads the sub-results of the first
 * result into those properties and then clears hasChanges. getJournalInterventionResults goes the
 * other way, wrapping one sub-result per property under a single result typed by GetResultType.
 * Enum values travel as the SKS codes on their enum members, resolved through GetEnumType and
 * FindMemberByCode.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Reflection;

namespace PrireRel.Journal
{
    /// <summary>
    /// Subclasses supply GetResultType and declare the SKSCodeAttribute properties that both
    /// mapping methods walk.
    /// </summary>
    public abstract class JournalSchemaDataObject
    {
        #region Fields
        public JournalSchemaCourseObject _Course;
        private bool _hasChanges = false;
        protected JournalSchemaDataHeaderObject _Header;
        #endregion


        #region abstract and virtual Methods
        /*
         * get SKS result type string
         */
        protected abstract string GetResultType();

        public virtual void setFromResult(JournalInterventionResultObject[] JIRO)
        {

            // Only the first element is read, so the array must hold at least one result.
            JournalInterventionResultObject jiro = JIRO[0];

            List<JournalInterventionResultObject> subresults = jiro.SubResults;
            // Sorts the caller's list in place. When several sub-results carry the same code, the
            // one sorted last decides the property value.
            subresults.Sort(new InterventionResultSorter());

            // Only properties carrying the attribute directly take part; their first attribute's
            // code is the match key.
            IEnumerable<PropertyInfo> pi = this.GetType().GetProperties().Where(prop => prop.IsDefined(typeof(SKSCodeAttribute), false));

            foreach (JournalInterventionResultObject result in subresults)
            {
                foreach (PropertyInfo info in pi)
                {
                    SKSCodeAttribute[] act = (SKSCodeAttribute[])info.GetCustomAttributes(typeof(SKSCodeAttribute), false);
                    if (act[0].Code.Equals(result.ResultType))
                    {
                        Type enumType = GetEnumType(info.PropertyType);
                        if (enumType != null)
                        {
                            if (result.RinfoElements.Count > 0)
                            {
                                // The enum code comes from the first value of the first nested
                                // element. A code that matches no enum member leaves the property
                                // unchanged.
                                string code = result.RinfoElements[0].RinfoElements[0].Value;
                                if (!string.IsNullOrEmpty(code))
                                {
                                    MemberInfo member = FindMemberByCode(enumType, code);
                                    if (member != null)
                                    {
                                        // The matched member's name is parsed back into a value of
                                        // its enum, for example member Foo gives the value Foo.
                                        info.SetValue(this, Enum.Parse(member.DeclaringType, member.Name), null);
                                    }
                                }
                            }
                            // Enum properties are fully handled above and must not reach the
                            // type-code switch.
                            continue;
                        }

                        // Type.GetTypeCode reports Object for Nullable<T>, so nullable bool or
                        // DateTime properties match no case here and are not filled; other types
                        // are also skipped.
                        switch (Type.GetTypeCode(info.PropertyType))
                        {
                            case TypeCode.Boolean:
                                info.SetValue(this, (new ArcheTypes.BinarySimple(result)).BinaryValue, null);
                                break;
                            case TypeCode.String:
                                info.SetValue(this, (new ArcheTypes.StrSimple(result)).StringValue, null);
                                break;
                            case TypeCode.DateTime:
                                info.SetValue(this, (new ArcheTypes.DateSimple(result)).DateValue, null);
                                break;
                            case TypeCode.Object:
                                if (info.PropertyType == typeof(KlassString))
                                { info.SetValue(this, new KlassString((new ArcheTypes.KlassSimple(result)).KlassIdValue), null); }
                                    break;
                        }

                    }

                }
            }
            // Cleared last, so values that were just loaded do not count as edits.
            this.hasChanges = false;

        }

        /// <summary>
        /// Returns a one-element array. Its single result holds one sub-result per coded property
        /// that has a value.
        /// </summary>
        public virtual JournalInterventionResultObject[] getJournalInterventionResults()
        {
            JournalInterventionResultObject iro = new JournalInterventionResultObject();
            iro.ResultType = GetResultType();
            iro.SubResults = new List<JournalInterventionResultObject>();
            List<JournalInterventionResultObject> x = new List<JournalInterventionResultObject>();

            IEnumerable<PropertyInfo> pi = this.GetType().GetProperties().Where(prop => prop.IsDefined(typeof(SKSCodeAttribute), false));
            foreach (PropertyInfo info in pi )
            {
                SKSCodeAttribute[] act = (SKSCodeAttribute[])info.GetCustomAttributes(typeof(SKSCodeAttribute), false);

                Type myType = GetEnumType(info.PropertyType);
                if (myType != null)
                {
                    System.Enum enval = (System.Enum)info.GetValue(this, null);
                    // An unset nullable enum produces no sub-result.
                    if (enval == null)
                        continue;

                    // Finds the enum member by the value's name and emits its own SKS code. For
                    // example, property code A holding a member that carries code B gives
                    // KlassSimple(A, B).
                    var myName = myType.GetMember( enval.ToString());
                    SKSCodeAttribute[] act_new = (SKSCodeAttribute[])myName[0].GetCustomAttributes(typeof(SKSCodeAttribute), false);
                    SKSCodeAttribute atr = act_new[0];

                    x.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(act[0].Code, atr.Code).Result  );
                    continue;
                }

                // As in setFromResult, nullable bool and DateTime properties report
                // TypeCode.Object and are left out.
                switch (Type.GetTypeCode(info.PropertyType))
                {
                    case TypeCode.Boolean:
                        x.Add(new PrireRel.Journal.ArcheTypes.BinarySimple(act[0].Code, (bool)info.GetValue(this, null)).Result);
                        break;
                    case TypeCode.String:
                        x.Add(new PrireRel.Journal.ArcheTypes.StrSimple(act[0].Code, (string)info.GetValue(this, null)).Result);
                        break;
                    case TypeCode.DateTime:
                        x.Add(new PrireRel.Journal.ArcheTypes.DateSimple(act[0].Code, (DateTime)info.GetValue(this, null)).Result );
                        break;
                    case TypeCode.Object:
                        if (info.PropertyType == typeof(KlassString))
                        {  
                            KlassString klassstr = (KlassString)info.GetValue(this, null);
                            // A null KlassString is omitted rather than emitted empty.
                            if (klassstr != null)
                            {
                                x.Add(new PrireRel.Journal.ArcheTypes.KlassSimple(act[0].Code, klassstr.Value).Result );
                            }
                        }
                        break;

                    default:
                        break;
                }
            }
            iro.SubResults.AddRange(x);

            JournalInterventionResultObject[] journalInterventionResults = new JournalInterventionResultObject[] { iro };
            return journalInterventionResults;
        }


        #endregion

        #region Helpers

        /// <summary>
        /// Accepts both a plain enum and Nullable&lt;enum&gt;, returning the enum type; any other
        /// type gives null and takes the type-code path.
        /// </summary>
        private static Type GetEnumType(Type propertyType)
        {
            if (propertyType.IsEnum)
                return propertyType;

            Type underlying = Nullable.GetUnderlyingType(propertyType);
            if (underlying != null && underlying.IsEnum)
                return underlying;

            return null;
        }

        /// <summary>
        /// Scans the public members of the enum and returns the first whose SKS code equals code.
        /// It returns null when none matches.
        /// </summary>
        private static MemberInfo FindMemberByCode(Type enumType, string code)
        {
            foreach (MemberInfo member in enumType.GetMembers())
            {
                object[] attributes = member.GetCustomAttributes(typeof(SKSCodeAttribute), false);
                if (attributes.Length != 0 && code == ((SKSCodeAttribute)attributes[0]).Code)
                {
                    return member;
                }
            }
            return null;
        }

        #endregion

        #region Properties

        public JournalSchemaCourseObject Course
        { get { return _Course; } set { _Course = value; } }
        public bool hasChanges { get { return _hasChanges; } set { _hasChanges = value; } }
  
        public JournalSchemaDataHeaderObject Header
        { get { return _Header; } set { _Header = value; } }
        #endregion

        /// <summary>
        /// Lists every public property, coded or not, including Course, Header and hasChanges, one
        /// per line as "Name, value=..., type=...", with ", skscode=..." when one exists.
        /// </summary>
        public string GenerateContentString()
        {
            PropertyInfo[] properties = this.GetType().GetProperties();
            StringBuilder sb = new StringBuilder();
            foreach (PropertyInfo info in properties)
            {
                SKSCodeAttribute[] act = (SKSCodeAttribute[])info.GetCustomAttributes(typeof(SKSCodeAttribute), false);
                // An empty code marks a property without the attribute, and the skscode part is
                // left out for it.
                string skscode = "";
                if (act.Length != 0)
                {
                    skscode = act[0].Code;
                }

                sb.Append(info.Name);
                sb.Append(", value=" + info.GetValue(this, null));
                sb.Append(", type=" + info.PropertyType.Name);

                if (!string.IsNullOrEmpty(skscode))
                {
                    sb.Append(", skscode=" + skscode);
                }
                sb.AppendLine(" ");
            }

            return sb.ToString();
        }
    }
}
