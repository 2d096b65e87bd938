namespace LorviLin
{
	/// <summary>
	/// Summary description for RunWorkerCompletedEventArgs.
	/// </summary>
	public class RunWorkerCompletedEventArgs
	{
		/// <summary>
		/// Carries no data; handlers receive nothing beyond the event itself.
		/// </summary>
		public RunWorkerCompletedEventArgs()
		{
		}
	}
}
