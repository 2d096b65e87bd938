/*
 * Holds a papil location and a marked flag. The location is four characters made of two
 * two-character tooth codes, each a '+' or '-' sign placed before or after a digit. Setting
 * Location checks the string with IsValidLocation and then derives LeftTooth and RightTooth from
 * where the signs sit; a rejected string throws ArgumentException and leaves the earlier values.
 * Changing IsMarked raises ValuesChanged, while changing Location does not.
 */
using System;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
    [Serializable]
    public class PapilObject : IPocheDataObject
    {

        private string _location;
        private bool _isMarked;
        [field: NonSerialized()]
        public event EventHandler ValuesChanged;

        private string _leftTooth;
        private string _rightTooth;

        public PapilObject(string location, bool marked)
        {
            Location = location;
            IsMarked = marked;
        }

        public string Location
        {
            get
            {
                return _location;
            }
            set
            {
                // Validation runs before anything is assigned, so a failure leaves the location
                // and both teeth unchanged.
                if (!IsValidLocation(value))
                {
                    throw new ArgumentException(string.Format("Papil location '{0}' is invalid", value));
                }
                _location = value;
                setLeftAndRightTeeth(_location);
            }
        }

        public bool IsMarked
        {
            get
            {
                return _isMarked;
            }
            set
            {
                _isMarked = value;
                OnValuesChanged();
            }
        }

        /// <summary>
        /// Any '+' means upper and otherwise any '-' means lower. A location with neither throws.
        /// </summary>
        public bool IsUpperMouth()
        {
            if (Location.IndexOf("+") > -1) { return true; }
            else if (Location.IndexOf("-") > -1) { return false; }
            else
                throw new ArgumentException("invalid location");
        }

        private void setLeftAndRightTeeth(string papilLocation)
        {
            if (papilLocation.Length != 4)
                throw new ArgumentException("invalid tooth names for papil"); ;

            string xcoord1 = papilLocation.Substring(0, 2);
            string xcoord2 = papilLocation.Substring(2, 2);

            int xval1 = GetLocationInt(xcoord1);
            int xval2 = GetLocationInt(xcoord2);

            // A position of 0 means the sign comes first, as in "+2", and a position of 1 means
            // the sign comes last, as in "2+".
            int index1 = xcoord1.IndexOfAny(new char[] { '+', '-' });
            int index2 = xcoord2.IndexOfAny(new char[] { '+', '-' });

            // With both signs first, the smaller digit is the left tooth. For example, "+2+3"
            // gives left "+2" and right "+3".
            if (index1 == 0 && index2 == 0)
            {
                if (xval1 < xval2) { _leftTooth = xcoord1; _rightTooth = xcoord2; }
                else { _leftTooth = xcoord2; _rightTooth = xcoord1; }
            }
            else if (index1 == 1 && index2 == 1)
            {
                // With both signs last, the larger digit is the left tooth. For example, "3+2+"
                // gives left "3+" and right "2+".
                if (xval1 < xval2) { _leftTooth = xcoord2; _rightTooth = xcoord1; }
                else { _leftTooth = xcoord1; _rightTooth = xcoord2; }
            }
            else if (xval1 == 1 && xval2 == 1)
            {
                // With mixed sign placement, both digits must be 1, and the code with its sign
                // last becomes the left tooth. Both "1++1" and "+11+" give left "1+" and right
                // "+1".
                _leftTooth = index1 == 1 ? xcoord1 : xcoord2;
                _rightTooth = index1 == 1 ? xcoord2 : xcoord1; ;
            }
            else
            {
                throw new ArgumentException("invalid tooth names for papil"); ;
            }

        }

        /// <summary>
        /// Accepts two adjacent codes on the same sign. Codes with the sign last must descend by
        /// one, as in "3+2+". Codes with the sign first must ascend by one, as in "+2+3". The only
        /// mixed forms accepted are the two 1 codes, as in "1++1" or "+11+".
        /// </summary>
        public static bool IsValidLocation(string location)
        {
            if (location.Length != 4)
            {
                return false;
            }
            string xcoord1 = location.Substring(0, 2);
            string xcoord2 = location.Substring(2, 2);
            int xval1 = GetLocationInt(xcoord1);
            int xval2 = GetLocationInt(xcoord2);
            // Codes whose digits both read as 0 are rejected here, before any sign checks.
            if (xval1 == 0 && xval2 == 0)
            {
                return false;
            }
            if (xcoord1.EndsWith("+"))
            {
                if (xcoord2.EndsWith("+"))
                {
                    return (xval1 - xval2 == 1);
                }
                else
                {
                    return (xcoord2.StartsWith("+") && (xval1 == 1 && xval2 == 1));
                }
            }
            if (xcoord1.StartsWith("+"))
            {
                if (xcoord2.EndsWith("+"))
                {
                    return (xval1 == 1 && xval2 == 1);
                }
                else
                {
                    return (xcoord2.StartsWith("+") && (xval2 - xval1 == 1));
                }
            }

            if (xcoord1.EndsWith("-"))
            {
                if (xcoord2.EndsWith("-"))
                {
                    return (xval1 - xval2 == 1);
                }
                else
                {
                    return (xcoord2.StartsWith("-") && (xval1 == 1 && xval2 == 1));
                }
            }
            if (xcoord1.StartsWith("-"))
            {
                if (xcoord2.EndsWith("-"))
                {
                    return (xval1 == 1 && xval2 == 1);
                }
                else
                {
                    return (xcoord2.StartsWith("-") && (xval2 - xval1 == 1));
                }
            }
            return false;
        }


        /// <summary>
        /// Reads the digit next to the sign. Anything outside 1 to 8, a missing sign or a parse
        /// failure gives 0.
        /// </summary>
        static int GetLocationInt(string location)
        {
            try
            {
                int val = 0;
                if (location.StartsWith("+") || location.StartsWith("-"))
                {
                    val = int.Parse(location.Substring(1, 1));
                }
                else if (location.EndsWith("+") || location.EndsWith("-"))
                {
                    val = int.Parse(location.Substring(0, 1));
                }
                if (val > 0 && val < 9)
                {
                    return val;
                }
            }
            catch (Exception) { }
            return 0;
        }

        /// <summary>
        /// Location is assigned before IsMarked, so the destination's teeth are already updated
        /// when its ValuesChanged fires. That event is raised even when the flag is unchanged.
        /// </summary>
        public virtual void CopyTo(object dest)
        {
            PapilObject to = dest as PapilObject;
            if (to != null)
            {
                to.Location = Location;
                to.IsMarked = IsMarked;
            }
        }

        public string GetHashKey()
        {
            return Location;
        }

        public string LeftTooth
        {
            get
            {
                return _leftTooth;
            }
        }
        public string RightTooth
        {
            get
            {
                return _rightTooth;
            }
        }

        /// <summary>
        /// Raised with null event args; handlers get only the sender.
        /// </summary>
        protected void OnValuesChanged()
        {
            if(ValuesChanged!=null)
            {
                ValuesChanged(this, null);
            }
        }
    }
}
