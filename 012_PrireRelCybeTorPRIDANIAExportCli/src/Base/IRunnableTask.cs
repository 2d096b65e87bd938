/*
 * A named task that can be run and returns a bool result.
 */
namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Base
{
    public interface IRunnableTask
    {
        bool Run();
        string Taskname
        {
            get;
            set;
        }
    }
}
