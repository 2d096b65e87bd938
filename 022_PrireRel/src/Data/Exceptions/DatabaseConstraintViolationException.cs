/*
 * Wraps another exception under one fixed message saying that database constraints were violated.
 */
using System;

namespace PrireRel.Data.Exceptions
{
	public class DatabaseConstraintViolationException : PrireRel.Framework.Exceptions.DefaultException
	{
		public DatabaseConstraintViolationException (Exception innerException) : base ("Violation of Database Constraints", innerException)
		{}
	}
}
