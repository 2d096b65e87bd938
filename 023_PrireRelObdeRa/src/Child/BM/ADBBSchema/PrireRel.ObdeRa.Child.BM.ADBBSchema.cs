/*
 * Numbers schema types from 1, so ADBB1 is 1 and ADBB6 is 6.
 */
namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
    public enum ADBBSchemaTypes
    {
        ADBB1 = 1,
        ADBB2,
        ADBB3,
        ADBB4,
        ADBB5,
        ADBB6
    }   
}
