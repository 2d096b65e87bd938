/*
 * Lists nine input validation kinds; Undefined is zero and therefore the default.
 */
namespace PrireRel.CybeTor.Controls
{
	public enum ValidationMethod
	{
		Undefined = 0,
		CPR = 1,
		PartialCPR = 2,
		Email = 3,
		Blank = 4,
		Integer = 5,
		ZIPCode = 6,
		Phone = 7,
		ToothLocation = 8,
	}
}
