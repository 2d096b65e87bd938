using System;

namespace LorviLin
{
	/// <summary>
	/// Carries the exception that stopped a statistics run.
	/// </summary>
	public class ExceptionOccuredEventArgs
	{
		public Exception Exception
		{
			get
			{
				return exception;
			}
		}

		public ExceptionOccuredEventArgs(Exception exception)
		{
			this.exception = exception;
		}

		private Exception exception;
	}
}
