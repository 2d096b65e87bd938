/*
 * Checks a CPR as exactly ten ASCII digits whose weighted sum, using weights 4,3,2,7,6,5,4,3,2,1,
 * is a multiple of 11.
 */
namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Tasks.Prisme
{
    static class PrismeTaskHelper
    {
        public static bool IsValidCPR(string cpr)
        {
            var cifferArray = new int[] { 4, 3, 2, 7, 6, 5, 4, 3, 2, 1 };
            if (cpr == null || cpr.Length != cifferArray.Length)
            {
                return false;
            }
            int sum = 0;
            for (int i = 0; i < cpr.Length; i++)
            {
                // Null, a wrong length or any non-digit returns false before int.Parse sees it.
                if (cpr[i] < '0' || cpr[i] > '9')
                {
                    return false;
                }
                sum += int.Parse(cpr[i].ToString()) * cifferArray[i];
            }
            // Example: 1000000007 gives 1·4 + 7·1 = 11, which passes.
            if (sum % 11 == 0)
            {
                return true;
            }
            return false;
        }
    }
}
