using System;

namespace PrireRel.ObdeRa.TemporaryCprNumber
{
    using PrireRel.ObdeRa.Data;

    /// <summary>
    /// Builds temporary CPR numbers whose day is raised by 60 and whose serial parity encodes sex,
    /// retrying until no child already holds the number.
    /// </summary>
    public class CprGenerator
    {
        private readonly Random _randomSerial;

        public CprGenerator()
        {
            _randomSerial = new Random();
        }

        /// <summary>
        /// Generates a temporary cpr number
        /// </summary>
        /// <param name="dateOfBirth">Format provided DDMMYY</param>
        /// <param name="isGirl">Boolean flag for chetcking whether child is girl or boy</param>
        /// <returns>Generated cpr number</returns>
        public string Generate(string dateOfBirth, bool isGirl)
        {
            // Input that is null, empty or not exactly six characters is returned unchanged rather
            // than rejected; non-digit six-character input makes int.Parse throw.
            if (string.IsNullOrEmpty(dateOfBirth) || dateOfBirth.Length != 6)
            {
                return dateOfBirth;
            }


            var day = int.Parse(dateOfBirth.Substring(0, 2));
            var month = int.Parse(dateOfBirth.Substring(2, 2));
            var year = int.Parse(dateOfBirth.Substring(4, 2));
            
            // Adding 60 marks the number as temporary, e.g. "050312" becomes day 65, giving
            // "650312" plus the serial.
            day += 60;

            var serialNumber = GenerateSerialNumber(isGirl, year);

            var result = $"{day:00}{month:00}{year:00}{serialNumber}";

            // Check if the generated number exists; if yes then regenerate it
            var existingCpr = DataManagerFactory.childDataManager.GetDataList(
                new PrireRel.Data.Filters.SingleFieldFilter("cpr", result));
            // Each collision recurses with a fresh random serial, so a fully used serial range for
            // one date would recurse without end.
            if (existingCpr.Count > 0)
            {
                
            return Generate(dateOfBirth, isGirl);
            }
            else
            {
                return result;
            }
        }


        /// <summary>
        /// Generates serial number for temporary cpr number
        /// </summary>
        /// <param name="isGirl">Boolean which decides whether serial number should be odd or even</param>
        /// <param name="year">Year of birth of a child which decides cutoff for lower limit of the serial number range</param>
        /// <returns>Generated serial number</returns>
        private int GenerateSerialNumber(bool isGirl, int year)
        {
            int lowerCutoff;
            int upperCutoff;

            // Two-digit years above 36 draw from 5000 to 8997, the rest from 4000 to 9997, because
            // Random.Next excludes its upper bound.
            if (year > 36)
            {
                lowerCutoff = 5000;
                upperCutoff = 8998;
            }
            else
            {
                lowerCutoff = 4000;
                upperCutoff = 9998;
            }

            var serialNumber = _randomSerial.Next(lowerCutoff, upperCutoff);

            // Make even if needed to be generated for girl child
            // Make odd if needed to be generated for boy child
            if (serialNumber % 2 == 0)
            {
                // Girls get even serials and boys odd ones; an odd draw of 8997 for a girl becomes
                // 8998, so results stay four digits.
                return isGirl ? serialNumber : serialNumber = serialNumber + 1;
            }
            return isGirl ? serialNumber = serialNumber + 1 : serialNumber;
        }
    }
}
