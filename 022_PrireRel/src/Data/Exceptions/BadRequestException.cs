/*
 * Wraps a failure tied to a request XML document, using the document's full XML text as the
 * exception message.
 */
using System;
using PrireRel.Data;
using PrireRel.Framework.Exceptions;
using static PrireRel.Framework.Statics;

namespace PrireRel.Data.Exceptions
{
	public class BadRequestException : DefaultException
	{
		public BadRequestException (System.Xml.XmlDocument Request, Exception innerException) : base (Request.InnerXml, innerException)
		{}
	}

}
