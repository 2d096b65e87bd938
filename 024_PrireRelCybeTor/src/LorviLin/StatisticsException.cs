using System;
namespace LorviLin
{
	/// <summary>
	/// Summary description for StatisticsException.
	/// </summary>
	public class StatisticsException : Exception
	{
		public StatisticsException() : base()
		{    
		}


		public StatisticsException(string msg) : base(msg)
		{    		
		}

		/// <summary>
		/// Keeps the causing exception as InnerException for callers catching the statistics type.
		/// </summary>
		public StatisticsException(string msg, Exception innerException)
			: base(msg, innerException)
		{
		}
	
	}

	/// <summary>
	/// Summary description for StatisticsConfigReadException.
	/// </summary>
	public class StatisticsConfigReadException : StatisticsException
	{
		/// <summary>
		/// Only a message constructor exists, so this type cannot wrap a cause.
		/// </summary>
		public StatisticsConfigReadException(string msg) : base(msg)
		{    
		}
	}
}
