namespace PrireRel.CybeTor.Dentist.DL
{
    /// <summary>
    /// Tand versionen af DentistObjektet.
    /// </summary>
    public class DentistObject : PrireRel.General.DentistObject
    {
	}
}
